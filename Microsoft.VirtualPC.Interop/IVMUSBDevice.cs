namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// A USB device of the host; the program only stores it.
    /// </summary>
    public interface IVMUSBDevice
    {
    }
}
