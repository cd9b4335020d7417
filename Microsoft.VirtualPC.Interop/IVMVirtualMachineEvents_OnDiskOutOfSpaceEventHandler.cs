/*
 * Delegate type for OnDiskOutOfSpace, receiving the criticallyLow flag the event passes.
 */
using System.Runtime.InteropServices;

namespace Microsoft.VirtualPC.Interop
{
	[ComVisible(false)]
	public delegate void IVMVirtualMachineEvents_OnDiskOutOfSpaceEventHandler([In] bool criticallyLow);
}
