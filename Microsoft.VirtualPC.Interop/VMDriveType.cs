/*
 * Drive types, where the default value zero is vmDriveType_Null, followed by hard disk and DVD.
 */
namespace Microsoft.VirtualPC.Interop {
    using System;
    using System.Runtime.InteropServices;
    
    
    [Guid("A21F0A07-10BF-494F-A9B5-F5C6B3A646FE")]
    public enum VMDriveType {
        
        vmDriveType_Null = 0,
        
        vmDriveType_HardDisk = 1,
        
        vmDriveType_DVD = 2,
    }
}
