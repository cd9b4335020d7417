namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// A support driver of the host.
    /// </summary>
    public interface VMSupportDriver
    {
    }
}
