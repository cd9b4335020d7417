/*
 * Enumerates guest display modes, from text mode at 0 through CGA and VGA up to SVGA at 3.
 */
namespace Microsoft.VirtualPC.Interop {
    using System;
    using System.Runtime.InteropServices;
    
    
    [Guid("4C1FE6AF-54DC-4C06-9EFC-CF59819CBD47")]
    public enum VMDisplayVideoMode {
        
        vmVideoMode_TextMode = 0,
        
        vmVideoMode_CGAMode = 1,
        
        vmVideoMode_VGAMode = 2,
        
        vmVideoMode_SVGAMode = 3,
    }
}
