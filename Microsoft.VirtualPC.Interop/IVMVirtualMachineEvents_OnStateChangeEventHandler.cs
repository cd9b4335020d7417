/*
 * Delegate type for OnStateChange, receiving the VMVMState value the event passes; it is not
 * exposed to COM.
 */
using System.Runtime.InteropServices;

namespace Microsoft.VirtualPC.Interop
{
	[ComVisible(false)]
	public delegate void IVMVirtualMachineEvents_OnStateChangeEventHandler([In] [ComAliasName("Microsoft.VirtualPC.Interop.VMVMState")] VMVMState virtualMachineState);
}
