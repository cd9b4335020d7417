namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// A USB device of the host.
    /// </summary>
    public interface VMUSBDevice : IVMUSBDevice
    {
    }
}
