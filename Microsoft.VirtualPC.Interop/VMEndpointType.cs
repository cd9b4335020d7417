/*
 * Two endpoint kinds: named pipe at 0, which is also the default, and TCP/IP at 1.
 */
namespace Microsoft.VirtualPC.Interop {
    using System;
    using System.Runtime.InteropServices;
    
    
    [Guid("2AF36EC0-CFE5-11DD-AD8B-0800200C9A66")]
    public enum VMEndpointType {
        
        vmEndpoint_NamedPipe = 0,
        
        vmEndpoint_TCPIP = 1,
    }
}
