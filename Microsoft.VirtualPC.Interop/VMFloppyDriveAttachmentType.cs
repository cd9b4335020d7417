/*
 * Floppy drive attachment kinds, numbered like the DVD attachment enum: 0 for none, 1 for an
 * image, 2 for a host drive.
 */
namespace Microsoft.VirtualPC.Interop {
    using System;
    using System.Runtime.InteropServices;
    
    
    [Guid("6AF87B8A-9078-4993-99FC-86C0895F6B9C")]
    public enum VMFloppyDriveAttachmentType {
        
        vmFloppyDrive_None = 0,
        
        vmFloppyDrive_Image = 1,
        
        vmFloppyDrive_HostDrive = 2,
    }
}
