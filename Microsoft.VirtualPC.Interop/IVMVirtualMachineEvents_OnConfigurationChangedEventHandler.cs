/*
 * Delegate type for OnConfigurationChanged, receiving the key as a BSTR string and the value as a
 * VARIANT object.
 */
using System.Runtime.InteropServices;

namespace Microsoft.VirtualPC.Interop
{
	[ComVisible(false)]
	public delegate void IVMVirtualMachineEvents_OnConfigurationChangedEventHandler([MarshalAs(UnmanagedType.BStr)] [In] string configKey, [MarshalAs(UnmanagedType.Struct)] [In] object configData);
}
