/*
 * Delegate type for OnAdditionsAvailable events; takes no arguments and returns nothing.
 */
using System.Runtime.InteropServices;

namespace Microsoft.VirtualPC.Interop
{
	[ComVisible(false)]
	public delegate void IVMVirtualMachineEvents_OnAdditionsAvailableEventHandler();
}
