/*
 * Declares the dispatch-only COM source interface for virtual-machine notifications. These cover
 * state changes, shutdown and reset requests, triple faults, heartbeat loss, configuration and
 * video-mode changes, additions status, guest shutdown and logoff, and low disk space. Because the
 * interface is InterfaceIsIDispatch, calls arrive through IDispatch by DispId, so ids 1 to 12 must
 * match the COM side, while member order does not matter. Each method has a delegate type with the
 * same signature in this namespace.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Microsoft.VirtualPC.Interop
{
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FDispatchable)]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[Guid("9D84F560-BB67-4961-BD12-A4DA780C67E4")]
	public interface IVMVirtualMachineEvents
	{
		[DispId(1)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void OnStateChange([In] [ComAliasName("Microsoft.VirtualPC.Interop.VMVMState")] VMVMState virtualMachineState);

		[DispId(2)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void OnRequestShutdown();

		[DispId(3)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void OnReset();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(4)]
		void OnTripleFault();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(5)]
		void OnHeartbeatStopped();

		/// <summary>
		/// configData arrives as a VARIANT-marshalled object that the handler must cast.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(6)]
		void OnConfigurationChanged([MarshalAs(UnmanagedType.BStr)] [In] string configKey, [MarshalAs(UnmanagedType.Struct)] [In] object configData);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(7)]
		void OnEnhancedVideoModeChanged([In] bool enhancedVideoMode);

		[DispId(8)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void OnAdditionsUninstalled();

		[DispId(9)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void OnAdditionsAvailable();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(10)]
		void OnGuestShutdown();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(11)]
		void OnGuestLogoff([In] [ComAliasName("Microsoft.VirtualPC.Interop.VMLogoffType")] VMLogoffType logoffType);

		[DispId(12)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void OnDiskOutOfSpace([In] bool criticallyLow);
	}
}
