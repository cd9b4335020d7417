/*
 * Declares the hidden COM dual interface for an operation object that a caller can wait on or
 * cancel; WaitForCompletion sends its timeout as a 32-bit integer.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.CustomMarshalers;

namespace Microsoft.VirtualPC.Interop
{
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
	[Guid("AB72B222-6E9C-48AE-AA54-85E3E635767C")]
	public interface IVMTask
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743808)]
		void WaitForCompletion([MarshalAs(UnmanagedType.I4)] [In] int timeout);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743809)]
		void Cancel();
	}
}
