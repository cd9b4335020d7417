/*
 * Attaches a virtual network adapter to a VMVirtualNetwork or detaches it from one, and reports
 * the adapter's identifier through a hidden method.
 */
namespace Microsoft.VirtualPC.Interop
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("E32E4165-22B8-4DC0-8D57-850171AE207A"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IVMNetworkAdapter
    {
        /// <summary>
        /// _ID is restricted and hidden in the type library, and it hands the identifier back
        /// through an out parameter instead of a return value.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FRestricted | TypeLibFuncFlags.FHidden), DispId(0x60020000), MethodImpl(MethodImplOptions.InternalCall)]
        void _ID([Out] out int identifier);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020002)]
        void AttachToVirtualNetwork([In, MarshalAs(UnmanagedType.Interface)] VMVirtualNetwork virtualNetwork);
        [DispId(0x60020003), MethodImpl(MethodImplOptions.InternalCall)]
        void DetachFromVirtualNetwork();
    }
}
