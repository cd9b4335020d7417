namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// A serial port of a machine.
    /// </summary>
    public interface VMSerialPort : IVMSerialPort
    {
    }
}
