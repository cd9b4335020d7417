/*
 * Configures a virtual serial port from a VMSerialPortType, a port name and a connect flag, and
 * reports the port's identifier through a hidden, restricted _ID method.
 */
namespace Microsoft.VirtualPC.Interop
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("2CE4460D-1D3F-4458-BF8B-44084B816815"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IVMSerialPort
    {
        [DispId(0x60020000), MethodImpl(MethodImplOptions.InternalCall)]
        void Configure([In, ComAliasName("Microsoft.VirtualPC.Interop.VMSerialPortType")] VMSerialPortType portType, [In, MarshalAs(UnmanagedType.BStr)] string portName, [In] bool vmConnectImmediately);
        /// <summary>
        /// Here _ID comes after Configure, and its vtable slot comes from that order, so swapping
        /// the two members would send calls to the wrong slot.
        /// </summary>
        [DispId(0x60020001), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FRestricted | TypeLibFuncFlags.FHidden)]
        void _ID([Out] out int portID);
    }
}
