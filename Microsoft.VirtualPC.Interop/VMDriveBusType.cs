/*
 * Drive bus kinds. Invalid is -1, so the default value zero is IDE, not Invalid.
 */
namespace Microsoft.VirtualPC.Interop {
    using System;
    using System.Runtime.InteropServices;
    
    
    [Guid("6657ECEE-2A47-421B-9488-7F75D6588BCA")]
    public enum VMDriveBusType {
        
        vmDriveBusType_Invalid = -1,
        
        vmDriveBusType_IDE = 0,
        
        vmDriveBusType_SCSI = 1,
    }
}
