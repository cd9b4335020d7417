/*
 * Delegate type for OnEnhancedVideoModeChanged, receiving the mode flag the event passes.
 */
using System.Runtime.InteropServices;

namespace Microsoft.VirtualPC.Interop
{
	[ComVisible(false)]
	public delegate void IVMVirtualMachineEvents_OnEnhancedVideoModeChangedEventHandler([In] bool enhancedVideoMode);
}
