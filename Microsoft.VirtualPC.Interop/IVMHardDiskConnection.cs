/*
 * Describes where a hard disk is attached on the virtual machine: the bus and device numbers,
 * which SetBusLocation changes together, and the VMHardDisk connected at that spot.
 */
namespace Microsoft.VirtualPC.Interop
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("AEFA36A5-463A-46AE-9E6C-A1FB4E12E671"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IVMHardDiskConnection
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020002)]
        void SetBusLocation([In] int vmBusNumber, [In] int vmDeviceNumber);
        int BusNumber { get; }
        int DeviceNumber { get; }
        VMHardDisk HardDisk { get; }
    }
}
