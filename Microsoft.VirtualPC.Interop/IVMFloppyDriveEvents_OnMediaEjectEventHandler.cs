using System.Runtime.InteropServices;

namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// Handler for a floppy image or disk taken out of the drive.
    /// </summary>
    [ComVisible(false)]
    public delegate void IVMFloppyDriveEvents_OnMediaEjectEventHandler([MarshalAs(UnmanagedType.BStr), In] string mediaPath);
}
