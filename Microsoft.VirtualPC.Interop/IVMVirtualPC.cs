/*
 * Declares what the top-level Virtual PC object offers: creating disk and floppy images, creating,
 * registering, finding and deleting machines, reading and writing named configuration values, the
 * host's details and per-machine limits, and collections of machines, networks, tasks and devices.
 * The three hard-disk creators return a VMTask, while the floppy creator returns nothing.
 */
namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// Virtual PC itself: its machines, networks, disks and settings.
    /// </summary>
    public interface IVMVirtualPC
    {
        VMTask CreateDifferencingVirtualHardDisk(string imagePath, string parentPath);
        /// <summary>
        /// The size is a plain int whose unit the declaration does not fix; the fixed-disk creator
        /// below takes the same parameter.
        /// </summary>
        VMTask CreateDynamicVirtualHardDisk(string imagePath, int size);
        VMTask CreateFixedVirtualHardDisk(string imagePath, int size);
        void CreateFloppyDiskImage(string imagePath, VMFloppyDiskImageType imageType);
        VMVirtualMachine CreateVirtualMachine(string configurationName, string configurationPath);
        string DefaultVMConfigurationPath { get; set; }
        void DeleteVirtualMachine(VMVirtualMachine VirtualMachine);
        /// <summary>
        /// The registered machine of that name, or null.
        /// </summary>
        VMVirtualMachine FindVirtualMachine(string configurationName);
        VMVirtualNetwork FindVirtualNetwork(string virtualNetworkName);
        /// <summary>
        /// GetConfigurationValue, SetConfigurationValue and RemoveConfigurationValue share the same
        /// preferenceKey, with values passed untyped as object.
        /// </summary>
        object GetConfigurationValue(string preferenceKey);
        /// <summary>
        /// The extra search paths and the returned file list are both typed object, so callers cast
        /// them to the concrete types the object uses.
        /// </summary>
        object GetDVDFiles(object inAdditionalSearchPaths);
        object GetFloppyDiskFiles(object inAdditionalSearchPaths);
        VMFloppyDiskImageType GetFloppyDiskImageType(string imagePath);
        VMHardDisk GetHardDisk(string imagePath);
        object GetHardDiskFiles(object inAdditionalSearchPaths);
        object GetVirtualMachineFiles(object inAdditionalSearchPaths, bool inExcludedRegisteredVMs);
        VMHostInfo HostInfo { get; }
        int MaximumFloppyDrivesPerVM { get; }
        /// <summary>
        /// MinimumMemoryPerVM, MaximumMemoryPerVM and SuggestedMaximumMemoryPerVM give the memory
        /// range for one machine.
        /// </summary>
        int MaximumMemoryPerVM { get; }
        int MaximumNetworkAdaptersPerVM { get; }
        int MaximumNumberOfIDEBuses { get; }
        int MaximumParallelPortsPerVM { get; }
        int MaximumSerialPortsPerVM { get; }
        int MinimumMemoryPerVM { get; }
        string Name { get; }
        VMVirtualMachine RegisterVirtualMachine(string configurationName, string configurationPath);
        void RemoveConfigurationValue(string preferenceKey);
        object SearchPaths { get; set; }
        void SetConfigurationValue(string preferenceKey, object preferenceValue);
        int SuggestedMaximumMemoryPerVM { get; }
        IVMSupportDriverCollection SupportDrivers { get; }
        IVMTaskCollection Tasks { get; }
        IVMNetworkAdapterCollection UnconnectedNetworkAdapters { get; }
        void UnregisterVirtualMachine(VMVirtualMachine VirtualMachine);
        int UpTime { get; }
        IVMUSBDeviceCollection USBDeviceCollection { get; }
        string Version { get; }
        IVMVirtualMachineCollection VirtualMachines { get; }
        IVMVirtualNetworkCollection VirtualNetworks { get; }
    }
}
