namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// The mouse of a machine.
    /// </summary>
    public interface VMMouseDevice : IVMMouse
    {
    }
}
