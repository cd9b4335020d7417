/*
 * Declares the hidden COM dual interface for one virtual machine. It covers power and state
 * commands, adding and removing hard disks, DVD drives and network adapters, attaching USB
 * devices, key/value configuration and activation stores, a host-guest communication channel, and
 * properties for hardware and identity settings. Startup, Startup2, TurnOff, Save, Reset and
 * MergeUndoDisks return a VMTask, while the other commands return nothing. DefaultMember marks
 * Name as the type's default member. For a ComImport interface, declaration order fixes each
 * member's vtable slot, so members must not be reordered or inserted.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.CustomMarshalers;

namespace Microsoft.VirtualPC.Interop
{
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
	[Guid("F7092AA1-33ED-4F78-A59F-C00ADFC2EDD7")]
	[DefaultMember("Name")]
	public interface IVMVirtualMachine
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743817)]
		[return: MarshalAs(UnmanagedType.Interface)]
		VMTask Startup();

		/// <summary>
		/// ComAliasName only records the type library's alias for the enum; it does not change how
		/// the VMStartupOption value is marshalled.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743818)]
		[return: MarshalAs(UnmanagedType.Interface)]
		VMTask Startup2([In] [ComAliasName("Microsoft.VirtualPC.Interop.VMStartupOption")] VMStartupOption startupOption);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743819)]
		[return: MarshalAs(UnmanagedType.Interface)]
		VMTask TurnOff();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743820)]
		[return: MarshalAs(UnmanagedType.Interface)]
		VMTask Save();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743821)]
		[return: MarshalAs(UnmanagedType.Interface)]
		VMTask Reset();

		/// <summary>
		/// DiscardSavedState, Pause and Resume return void, so unlike Save and Reset they give the
		/// caller no VMTask object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743822)]
		void DiscardSavedState();

		[DispId(1610743823)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Pause();

		[DispId(1610743824)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Resume();

		/// <summary>
		/// The path is sent as a BSTR and the bus and device numbers as 32-bit integers; the
		/// returned connection has the type that RemoveHardDiskConnection takes.
		/// </summary>
		[DispId(1610743839)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		VMHardDiskConnection AddHardDiskConnection([MarshalAs(UnmanagedType.BStr)] [In] string hardDiskPath, [MarshalAs(UnmanagedType.I4)] [In] int BusNumber, [MarshalAs(UnmanagedType.I4)] [In] int DeviceNumber);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743840)]
		void RemoveHardDiskConnection([MarshalAs(UnmanagedType.Interface)] [In] VMHardDiskConnection hardDiskConnection);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743842)]
		[return: MarshalAs(UnmanagedType.Interface)]
		VMTask MergeUndoDisks();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743843)]
		void DiscardUndoDisks();

		/// <summary>
		/// Like AddHardDiskConnection, this takes a bus and device number, and its VMDVDDrive
		/// result has the type that RemoveDVDROMDrive takes.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743848)]
		[return: MarshalAs(UnmanagedType.Interface)]
		VMDVDDrive AddDVDROMDrive([MarshalAs(UnmanagedType.I4)] [In] int BusNumber, [MarshalAs(UnmanagedType.I4)] [In] int DeviceNumber);

		[DispId(1610743849)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void RemoveDVDROMDrive([MarshalAs(UnmanagedType.Interface)] [In] VMDVDDrive dvdDrive);

		/// <summary>
		/// Takes no arguments; the VMNetworkAdapter it returns has the type that
		/// RemoveNetworkAdapter takes.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743852)]
		[return: MarshalAs(UnmanagedType.Interface)]
		VMNetworkAdapter AddNetworkAdapter();

		[DispId(1610743853)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void RemoveNetworkAdapter([MarshalAs(UnmanagedType.Interface)] [In] VMNetworkAdapter networkAdapter);

		/// <summary>
		/// Attach and Detach both take a VMUSBDevice interface pointer, for example one read from
		/// an IVMUSBDeviceCollection.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743863)]
		void AttachUSBDevice([MarshalAs(UnmanagedType.Interface)] [In] VMUSBDevice inUSBDevice);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743864)]
		void DetachUSBDevice([MarshalAs(UnmanagedType.Interface)] [In] VMUSBDevice inUSBDevice);

		/// <summary>
		/// UnmanagedType.Struct marshals the value as a VARIANT, so the result arrives as a boxed
		/// object that the caller must cast; the key is sent as a BSTR.
		/// </summary>
		[DispId(1610743870)]
		[return: MarshalAs(UnmanagedType.Struct)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		object GetConfigurationValue([MarshalAs(UnmanagedType.BStr)] [In] string configurationKey);

		/// <summary>
		/// Any object convertible to a VARIANT can be stored; RemoveConfigurationValue takes the
		/// same BSTR key.
		/// </summary>
		[DispId(1610743871)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void SetConfigurationValue([MarshalAs(UnmanagedType.BStr)] [In] string configurationKey, [MarshalAs(UnmanagedType.Struct)] [In] object configurationValue);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743872)]
		void RemoveConfigurationValue([MarshalAs(UnmanagedType.BStr)] [In] string configurationKey);

		/// <summary>
		/// The activation store works like the configuration store: get, set and remove by BSTR
		/// key, with VARIANT values.
		/// </summary>
		[DispId(1610743873)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object GetActivationValue([MarshalAs(UnmanagedType.BStr)] [In] string activationKey);

		[DispId(1610743874)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void SetActivationValue([MarshalAs(UnmanagedType.BStr)] [In] string activationKey, [MarshalAs(UnmanagedType.Struct)] [In] object activationValue);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743875)]
		void RemoveActivationValue([MarshalAs(UnmanagedType.BStr)] [In] string activationKey);

		/// <summary>
		/// Host and guest each get an endpoint type and a BSTR name, passed in host-then-guest
		/// order.
		/// </summary>
		[DispId(1610743876)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void StartCommunicationChannel([In] [ComAliasName("Microsoft.VirtualPC.Interop.VMEndpointType")] VMEndpointType inHostEndpointType, [MarshalAs(UnmanagedType.BStr)] [In] string inHostEndPointName, [In] [ComAliasName("Microsoft.VirtualPC.Interop.VMEndpointType")] VMEndpointType inGuestEndpointType, [MarshalAs(UnmanagedType.BStr)] [In] string inGuestEndpointName);

		/// <summary>
		/// AttachedDriveTypes is typed object, so callers must cast it; under its slot layout, bus
		/// 1 device 1 is slot 1 * 2 + 1 = 3.
		/// </summary>
		VMAccountant Accountant { get; }
		/// <summary>
		/// The kind of device in each IDE slot, bus * 2 + device: 0 none, 1 hard disk, 2 DVD drive.
		/// </summary>
		object AttachedDriveTypes { get; }
		string BaseBoardSerialNumber { get; set; }
		string BIOSGUID { get; set; }
		string BIOSSerialNumber { get; set; }
		string ChassisAssetTag { get; set; }
		string ChassisSerialNumber { get; set; }
		string ConfigID { get; }
		VMDisplay Display { get; }
		IVMDVDDriveCollection DVDROMDrives { get; }
		string File { get; }
		IVMFloppyDriveCollection FloppyDrives { get; }
		VMGuestOS GuestOS { get; }
		IVMHardDiskConnectionCollection HardDiskConnections { get; }
		bool Has3DNow { get; }
		bool HasMMX { get; }
		bool HasSSE { get; }
		bool HasSSE2 { get; }
		VMKeyboard Keyboard { get; }
		int Memory { get; set; }
		VMMouseDevice Mouse { get; }
		string Name { get; set; }
		IVMNetworkAdapterCollection NetworkAdapters { get; }
		string Notes { get; set; }
		IVMParallelPortCollection ParallelPorts { get; }
		int ProcessorSpeed { get; }
		string RdpPipeName { get; }
		string SavedStateFilePath { get; }
		IVMSerialPortCollection SerialPorts { get; }
		VMShutdownAction ShutdownActionOnQuit { get; set; }
		/// <summary>
		/// IVMVirtualMachineEvents.OnStateChange passes a value of the same VMVMState type.
		/// </summary>
		VMVMState State { get; }
		bool Undoable { get; set; }
		VMUndoAction UndoAction { get; set; }
	}
}
