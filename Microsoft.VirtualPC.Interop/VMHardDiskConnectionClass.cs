/*
 * Wraps the COM coclass that ties a VMHardDisk to a virtual machine bus position. SetBusLocation
 * sets the position, BusNumber and DeviceNumber read it back, and HardDisk returns the connected
 * disk as the interface wrapped by VMHardDiskClass.
 */
namespace Microsoft.VirtualPC.Interop {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("67D6604F-30FD-48E3-B57B-395BDB06E6BB")]
    [ComImport()]
    public class VMHardDiskConnectionClass : IVMHardDiskConnection, VMHardDiskConnection {
        
        /// <summary>
        /// Bus and device numbers go out as plain ints, with no range check on this side.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743810)]
        public virtual extern void SetBusLocation([In()] int vmBusNumber, [In()] int vmDeviceNumber);
        
        /// <summary>
        /// SetBusLocation here uses DispId 1610743810, not the 1610743808 used by the DVD class.
        /// </summary>
        public virtual extern int BusNumber { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        
        public virtual extern int DeviceNumber { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        
        public virtual extern VMHardDisk HardDisk { [MethodImpl(MethodImplOptions.InternalCall)] get; }
    }
}
