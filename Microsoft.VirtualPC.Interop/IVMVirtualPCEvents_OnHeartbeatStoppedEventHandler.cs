using System.Runtime.InteropServices;

namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// Handler for a machine whose heartbeat stopped.
    /// </summary>
    [ComVisible(false)]
    public delegate void IVMVirtualPCEvents_OnHeartbeatStoppedEventHandler([MarshalAs(UnmanagedType.BStr), In] string virtualMachineConfig);
}
