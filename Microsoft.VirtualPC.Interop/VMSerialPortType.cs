namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// What a serial port is connected to.
    /// </summary>
    public enum VMSerialPortType
    {
    }
}
