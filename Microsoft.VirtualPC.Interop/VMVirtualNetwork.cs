namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// A virtual network of the host.
    /// </summary>
    public interface VMVirtualNetwork : IVMVirtualNetwork
    {
    }
}
