/*
 * Virtual hard disk kinds: dynamic is 0 and the default value, followed by fixed size and
 * differencing.
 */
namespace Microsoft.VirtualPC.Interop {
    using System;
    using System.Runtime.InteropServices;
    
    
    [Guid("1A075387-A2D1-47EA-AAAD-B64288CC7D42")]
    public enum VMHardDiskType {
        
        vmDiskType_Dynamic = 0,
        
        vmDiskType_FixedSize = 1,
        
        vmDiskType_Differencing = 2,
    }
}
