namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// A running host task, as the long operations return it.
    /// </summary>
    public interface VMTask : IVMTask
    {
    }
}
