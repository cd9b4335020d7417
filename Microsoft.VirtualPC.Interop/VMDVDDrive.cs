namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// A DVD drive of a machine, with its media events.
    /// </summary>
    public interface VMDVDDrive : IVMDVDDrive, IVMDVDDriveEvents_Event
    {
    }
}
