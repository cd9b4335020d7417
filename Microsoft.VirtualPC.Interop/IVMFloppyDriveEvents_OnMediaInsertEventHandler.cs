using System.Runtime.InteropServices;

namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// Handler for a floppy image or disk put into the drive.
    /// </summary>
    [ComVisible(false)]
    public delegate void IVMFloppyDriveEvents_OnMediaInsertEventHandler([MarshalAs(UnmanagedType.BStr), In] string mediaPath);
}
