namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// A hard disk attached to a bus and device of a machine.
    /// </summary>
    public interface VMHardDiskConnection : IVMHardDiskConnection
    {
    }
}
