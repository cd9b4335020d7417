using System.Runtime.InteropServices;

namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// Handler for a machine whose state changed.
    /// </summary>
    [ComVisible(false)]
    public delegate void IVMVirtualPCEvents_OnVMStateChangeEventHandler([MarshalAs(UnmanagedType.BStr), In] string virtualMachineConfig, [In] VMVMState virtualMachineState);
}
