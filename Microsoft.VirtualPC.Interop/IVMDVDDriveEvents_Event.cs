namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// The media events of a DVD drive, as a .NET caller subscribes to them.
    /// </summary>
    public interface IVMDVDDriveEvents_Event
    {
        event IVMDVDDriveEvents_OnMediaInsertEventHandler OnMediaInsert;
        event IVMDVDDriveEvents_OnMediaEjectEventHandler OnMediaEject;
    }
}
