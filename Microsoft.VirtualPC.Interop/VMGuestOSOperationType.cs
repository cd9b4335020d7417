/*
 * Guest OS operation kinds: shutdown is 0 and the default, log off is 1, reboot is 2.
 */
namespace Microsoft.VirtualPC.Interop {
    using System;
    using System.Runtime.InteropServices;
    
    
    [Guid("6A21E5E1-8A1F-4D79-A6CD-65332D187F75")]
    public enum VMGuestOSOperationType {
        
        vmGuestOS_Shutdown = 0,
        
        vmGuestOS_LogOff = 1,
        
        vmGuestOS_Reboot = 2,
    }
}
