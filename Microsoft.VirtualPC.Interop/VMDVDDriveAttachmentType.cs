/*
 * Enumerates how a DVD drive is attached: 0 for none, 1 for an image, 2 for a host drive.
 */
namespace Microsoft.VirtualPC.Interop {
    using System;
    using System.Runtime.InteropServices;
    
    
    [Guid("739BD96F-00E0-45B3-938D-C9A3026E0145")]
    public enum VMDVDDriveAttachmentType {
        
        vmDVDDrive_None = 0,
        
        vmDVDDrive_Image = 1,
        
        vmDVDDrive_HostDrive = 2,
    }
}
