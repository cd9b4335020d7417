namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// A floppy drive of a machine, with its media events.
    /// </summary>
    public interface VMFloppyDrive : IVMFloppyDrive, IVMFloppyDriveEvents_Event
    {
    }
}
