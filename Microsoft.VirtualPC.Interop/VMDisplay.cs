namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// The display of a machine.
    /// </summary>
    public interface VMDisplay : IVMDisplay
    {
    }
}
