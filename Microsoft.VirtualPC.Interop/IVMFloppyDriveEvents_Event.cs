namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// The media events of a floppy drive, as a .NET caller subscribes to them.
    /// </summary>
    public interface IVMFloppyDriveEvents_Event
    {
        event IVMFloppyDriveEvents_OnMediaInsertEventHandler OnMediaInsert;
        event IVMFloppyDriveEvents_OnMediaEjectEventHandler OnMediaEject;
    }
}
