/*
 * Delegate type for OnGuestLogoff, receiving the VMLogoffType value the event passes; it is not
 * exposed to COM.
 */
using System.Runtime.InteropServices;

namespace Microsoft.VirtualPC.Interop
{
	[ComVisible(false)]
	public delegate void IVMVirtualMachineEvents_OnGuestLogoffEventHandler([In] [ComAliasName("Microsoft.VirtualPC.Interop.VMLogoffType")] VMLogoffType logoffType);
}
