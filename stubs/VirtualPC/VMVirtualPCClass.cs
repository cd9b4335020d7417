// Stand-in for Windows Virtual PC (see StandInHost.cs).
namespace Microsoft.VirtualPC.Interop
{
    using System;
    using System.IO;

    /// <summary>
    /// Virtual PC as the program creates it. Every instance sees the one shared host.
    /// </summary>
    public class VMVirtualPCClass : VMVirtualPC, IVMVirtualPC
    {
        public VMVirtualPCClass()
        {
            StandInHost.Load();
        }

        public IVMVirtualMachineCollection VirtualMachines => new VirtualMachineCollection(StandInHost.Machines);

        public VMVirtualMachine FindVirtualMachine(string configurationName)
        {
            return StandInHost.Machines.Find(machine => string.Equals(machine.Name, configurationName, StringComparison.OrdinalIgnoreCase));
        }

        public VMHostInfo HostInfo => new VMHostInfo();

        /// <summary>
        /// Writes a blank image: 1,474,560 bytes for a 2HD disk, 737,280 for a 2DD one. An
        /// existing file is not overwritten.
        /// </summary>
        public void CreateFloppyDiskImage(string imagePath, VMFloppyDiskImageType imageType)
        {
            long size = imageType == VMFloppyDiskImageType.vmFloppyDiskImage_HighDensity ? 1474560
                : imageType == VMFloppyDiskImageType.vmFloppyDiskImage_LowDensity ? 737280
                : throw StandInHost.Lacks("floppy images of type " + imageType);
            string path = imagePath.Replace('\\', '/');
            string folder = StandInHost.Resolve(Path.GetDirectoryName(Path.GetFullPath(path)));
            if (folder == null)
            {
                throw new DirectoryNotFoundException("The folder of " + imagePath + " was not found.");
            }
            using (FileStream image = new FileStream(Path.Combine(folder, Path.GetFileName(path)), FileMode.CreateNew))
            {
                image.SetLength(size);
            }
        }

        // The program only stores these.
        public IVMVirtualNetworkCollection VirtualNetworks => null;
        /// <summary>
        /// These return null in this stub, where Virtual PC returns live collection objects, so any
        /// member access on them would throw a NullReferenceException.
        /// </summary>
        public IVMUSBDeviceCollection USBDeviceCollection => null;
        public IVMTaskCollection Tasks => null;

        // No job of the program reaches these.
        public VMTask CreateDifferencingVirtualHardDisk(string imagePath, string parentPath) => throw StandInHost.Lacks(nameof(CreateDifferencingVirtualHardDisk));
        /// <summary>
        /// Each member from here down throws the exception built by StandInHost.Lacks, where
        /// Virtual PC carries out the operation or returns the value.
        /// </summary>
        public VMTask CreateDynamicVirtualHardDisk(string imagePath, int size) => throw StandInHost.Lacks(nameof(CreateDynamicVirtualHardDisk));
        public VMTask CreateFixedVirtualHardDisk(string imagePath, int size) => throw StandInHost.Lacks(nameof(CreateFixedVirtualHardDisk));
        public VMVirtualMachine CreateVirtualMachine(string configurationName, string configurationPath) => throw StandInHost.Lacks(nameof(CreateVirtualMachine));
        public string DefaultVMConfigurationPath { get => throw StandInHost.Lacks(nameof(DefaultVMConfigurationPath)); set => throw StandInHost.Lacks(nameof(DefaultVMConfigurationPath)); }
        public void DeleteVirtualMachine(VMVirtualMachine VirtualMachine) => throw StandInHost.Lacks(nameof(DeleteVirtualMachine));
        public VMVirtualNetwork FindVirtualNetwork(string virtualNetworkName) => throw StandInHost.Lacks(nameof(FindVirtualNetwork));
        public object GetConfigurationValue(string preferenceKey) => throw StandInHost.Lacks(nameof(GetConfigurationValue));
        public object GetDVDFiles(object inAdditionalSearchPaths) => throw StandInHost.Lacks(nameof(GetDVDFiles));
        public object GetFloppyDiskFiles(object inAdditionalSearchPaths) => throw StandInHost.Lacks(nameof(GetFloppyDiskFiles));
        public VMFloppyDiskImageType GetFloppyDiskImageType(string imagePath) => throw StandInHost.Lacks(nameof(GetFloppyDiskImageType));
        public VMHardDisk GetHardDisk(string imagePath) => throw StandInHost.Lacks(nameof(GetHardDisk));
        public object GetHardDiskFiles(object inAdditionalSearchPaths) => throw StandInHost.Lacks(nameof(GetHardDiskFiles));
        public object GetVirtualMachineFiles(object inAdditionalSearchPaths, bool inExcludedRegisteredVMs) => throw StandInHost.Lacks(nameof(GetVirtualMachineFiles));
        public int MaximumFloppyDrivesPerVM => throw StandInHost.Lacks(nameof(MaximumFloppyDrivesPerVM));
        public int MaximumMemoryPerVM => throw StandInHost.Lacks(nameof(MaximumMemoryPerVM));
        public int MaximumNetworkAdaptersPerVM => throw StandInHost.Lacks(nameof(MaximumNetworkAdaptersPerVM));
        public int MaximumNumberOfIDEBuses => throw StandInHost.Lacks(nameof(MaximumNumberOfIDEBuses));
        public int MaximumParallelPortsPerVM => throw StandInHost.Lacks(nameof(MaximumParallelPortsPerVM));
        public int MaximumSerialPortsPerVM => throw StandInHost.Lacks(nameof(MaximumSerialPortsPerVM));
        public int MinimumMemoryPerVM => throw StandInHost.Lacks(nameof(MinimumMemoryPerVM));
        public string Name => throw StandInHost.Lacks(nameof(Name));
        public VMVirtualMachine RegisterVirtualMachine(string configurationName, string configurationPath) => throw StandInHost.Lacks(nameof(RegisterVirtualMachine));
        public void RemoveConfigurationValue(string preferenceKey) => throw StandInHost.Lacks(nameof(RemoveConfigurationValue));
        public object SearchPaths { get => throw StandInHost.Lacks(nameof(SearchPaths)); set => throw StandInHost.Lacks(nameof(SearchPaths)); }
        public void SetConfigurationValue(string preferenceKey, object preferenceValue) => throw StandInHost.Lacks(nameof(SetConfigurationValue));
        public int SuggestedMaximumMemoryPerVM => throw StandInHost.Lacks(nameof(SuggestedMaximumMemoryPerVM));
        public IVMSupportDriverCollection SupportDrivers => throw StandInHost.Lacks(nameof(SupportDrivers));
        public IVMNetworkAdapterCollection UnconnectedNetworkAdapters => throw StandInHost.Lacks(nameof(UnconnectedNetworkAdapters));
        public void UnregisterVirtualMachine(VMVirtualMachine VirtualMachine) => throw StandInHost.Lacks(nameof(UnregisterVirtualMachine));
        public int UpTime => throw StandInHost.Lacks(nameof(UpTime));
        public string Version => throw StandInHost.Lacks(nameof(Version));
    }
}
