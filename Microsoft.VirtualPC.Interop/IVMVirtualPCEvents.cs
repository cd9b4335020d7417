/*
 * Declares the IDispatch callback interface through which a COM source reports service events,
 * logged messages, stopped heartbeats and virtual machine state changes. It also declares two
 * delegates whose shape matches the integer-ID callbacks. Calls are routed by DispId, not by the
 * order of the methods.
 */
namespace Microsoft.VirtualPC.Interop {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [Guid("EFED1EF1-3C09-41F7-A9C2-7E29FA286C9D")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IVMVirtualPCEvents {
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        void OnServiceEvent([In()] int logMessageID);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        void OnEventLogged([In()] int logMessageID);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        void OnHeartbeatStopped([In(), MarshalAs(UnmanagedType.BStr)] string virtualMachineConfig);
        
        /// <summary>
        /// OnVMStateChange has DispId 2 even though it is listed last, so moving it within the
        /// interface does not change which call reaches it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        void OnVMStateChange([In(), MarshalAs(UnmanagedType.BStr)] string virtualMachineConfig, [In(), ComAliasName("Microsoft.VirtualPC.Interop.VMVMState")] VMVMState virtualMachineState);
    }
    
    /// <summary>
    /// The signature matches OnEventLogged, and ComVisible(false) keeps the delegate out of COM's
    /// view.
    /// </summary>
    [ComVisible(false)]
    public delegate void IVMVirtualPCEvents_OnEventLoggedEventHandler([In()] int logMessageID);
    
    [ComVisible(false)]
    public delegate void IVMVirtualPCEvents_OnServiceEventEventHandler([In()] int logMessageID);
}
