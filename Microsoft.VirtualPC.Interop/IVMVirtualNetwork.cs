/*
 * Declares the hidden COM dual interface for a virtual network; its only member, _ID, is
 * restricted and hidden, and returns its value through an out VARIANT parameter.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Microsoft.VirtualPC.Interop
{
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
	[Guid("431CB7A1-2469-4563-B94E-38B987ADCA63")]
	public interface IVMVirtualNetwork
	{
		[DispId(1610743808)]
		[TypeLibFunc(TypeLibFuncFlags.FRestricted | TypeLibFuncFlags.FHidden)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void _ID([MarshalAs(UnmanagedType.Struct)] out object virtualNetworkID);
	}
}
