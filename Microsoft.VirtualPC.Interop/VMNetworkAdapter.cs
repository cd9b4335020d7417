namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// A network adapter of a machine.
    /// </summary>
    public interface VMNetworkAdapter : IVMNetworkAdapter
    {
    }
}
