/*
 * Names the two DVD drive events; numbering starts at 1, so zero matches neither.
 */
namespace Microsoft.VirtualPC.Interop {
    using System;
    using System.Runtime.InteropServices;
    
    
    [Guid("27834185-E110-4DBF-9A99-CA56E6BFF436")]
    public enum VMDVDDriveEvent {
        
        vmDVDDriveEvent_OnInsert = 1,
        
        vmDVDDriveEvent_OnEject = 2,
    }
}
