// Stand-in for Windows Virtual PC (see StandInHost.cs).
namespace Microsoft.VirtualPC.Interop
{
    using System;
    using System.Collections.Generic;
    using System.IO;

    /// <summary>
    /// A virtual machine of the host: its state, its hard disks and DVD drives on IDE buses 0 and
    /// 1 (devices 0 and 1 on each), floppy drive 0 and one parallel port.
    /// </summary>
    public class VMVirtualMachine : IVMVirtualMachine
    {
        private readonly List<VMHardDiskConnection> hardDiskConnections = new List<VMHardDiskConnection>();
        private readonly List<VMDVDDrive> dvdDrives = new List<VMDVDDrive>();
        private readonly List<VMFloppyDrive> floppyDrives = new List<VMFloppyDrive> { new FloppyDrive() };
        private readonly List<vmParallelPort> parallelPorts = new List<vmParallelPort> { new ParallelPort() };

        /// <summary>
        /// For classes that wrap a machine; the host's own machines are made from its machines file.
        /// </summary>
        public VMVirtualMachine()
        {
        }

        internal VMVirtualMachine(string name)
        {
            Name = name;
        }

        /// <summary>
        /// One line of the machine's section: state (a VMVMState without its prefix), ide0 to ide3
        /// ("hd FILE", "dvd", "dvd image FILE", "dvd host LETTER"), floppy ("none", "image FILE",
        /// "host LETTER") and parallel (the host port, or nothing).
        /// </summary>
        internal void Configure(string key, string value, string folder)
        {
            string[] words = value.Split(new[] { ' ' }, 2);
            string rest = words.Length > 1 ? words[1] : "";
            if (key == "state")
            {
                State = (VMVMState)Enum.Parse(typeof(VMVMState), "vmVMState_" + value);
            }
            else if (key == "parallel")
            {
                parallelPorts[0].Name = value;
            }
            else if (key == "floppy")
            {
                Insert(value, folder, floppyDrives[0].AttachImage, floppyDrives[0].AttachHostDrive);
            }
            else if (words[0] == "hd")
            {
                AddHardDiskConnection(Path.Combine(folder, rest), (key[3] - '0') / 2, (key[3] - '0') % 2);
            }
            else
            {
                VMDVDDrive drive = AddDVDROMDrive((key[3] - '0') / 2, (key[3] - '0') % 2);
                Insert(rest, folder, drive.AttachImage, drive.AttachHostDrive);
            }
        }

        private static void Insert(string media, string folder, Action<string> attachImage, Action<string> attachHostDrive)
        {
            string[] words = media.Split(new[] { ' ' }, 2);
            if (words[0] == "image")
            {
                attachImage(Path.Combine(folder, words[1]));
            }
            else if (words[0] == "host")
            {
                attachHostDrive(words[1]);
            }
        }

        public string Name { get; set; }
        public VMVMState State { get; private set; }
        public IVMHardDiskConnectionCollection HardDiskConnections => new HardDiskConnectionCollection(hardDiskConnections);
        public IVMDVDDriveCollection DVDROMDrives => new DVDDriveCollection(dvdDrives);
        public IVMFloppyDriveCollection FloppyDrives => new FloppyDriveCollection(floppyDrives);
        public IVMParallelPortCollection ParallelPorts => new ParallelPortCollection(parallelPorts);

        public object AttachedDriveTypes
        {
            get
            {
                int[] types = new int[4];
                hardDiskConnections.ForEach(connection => types[connection.BusNumber * 2 + connection.DeviceNumber] = 1);
                dvdDrives.ForEach(drive => types[drive.BusNumber * 2 + drive.DeviceNumber] = 2);
                return types;
            }
        }

        /// <summary>
        /// The host refuses a bus or device out of range, and one that already holds a drive.
        /// </summary>
        private void TakeSlot(int BusNumber, int DeviceNumber)
        {
            if (BusNumber < 0 || BusNumber > 1 || DeviceNumber < 0 || DeviceNumber > 1 || ((int[])AttachedDriveTypes)[BusNumber * 2 + DeviceNumber] != 0)
            {
                throw new InvalidOperationException("IDE bus " + BusNumber + " device " + DeviceNumber + " is not free.");
            }
        }

        public VMHardDiskConnection AddHardDiskConnection(string hardDiskPath, int BusNumber, int DeviceNumber)
        {
            TakeSlot(BusNumber, DeviceNumber);
            // The stub only resolves the disk file and keeps the connection in this machine's
            // in-memory list, whereas Virtual PC records the attachment in the machine's own
            // configuration.
            VMHardDiskConnection connection = new HardDiskConnection(new HardDisk(StandInHost.Image(hardDiskPath)), BusNumber, DeviceNumber);
            hardDiskConnections.Add(connection);
            return connection;
        }

        public void RemoveHardDiskConnection(VMHardDiskConnection hardDiskConnection)
        {
            hardDiskConnections.Remove(hardDiskConnection);
        }

        public VMDVDDrive AddDVDROMDrive(int BusNumber, int DeviceNumber)
        {
            TakeSlot(BusNumber, DeviceNumber);
            // As with hard disks, the drive exists only in this in-memory list, whereas Virtual PC
            // adds it to the machine's configuration.
            VMDVDDrive drive = new DVDDrive(BusNumber, DeviceNumber);
            dvdDrives.Add(drive);
            return drive;
        }

        public void RemoveDVDROMDrive(VMDVDDrive dvdDrive)
        {
            dvdDrives.Remove(dvdDrive);
        }

        // The program only stores these.
        public VMAccountant Accountant => null;
        public VMDisplay Display => null;
        public VMGuestOS GuestOS => null;
        public VMKeyboard Keyboard => null;
        public VMMouseDevice Mouse => null;
        public IVMNetworkAdapterCollection NetworkAdapters => null;
        public IVMSerialPortCollection SerialPorts => null;

        // No job of the program reaches these.
        public VMTask Startup() => throw StandInHost.Lacks(nameof(Startup));
        /// <summary>
        /// From here down the stub throws NotSupportedException for each member, where Virtual PC
        /// starts, stops, saves, pauses or resets the machine, merges or discards undo disks,
        /// changes its devices and settings, or reports the value asked for.
        /// </summary>
        public VMTask Startup2(VMStartupOption startupOption) => throw StandInHost.Lacks(nameof(Startup2));
        public VMTask TurnOff() => throw StandInHost.Lacks(nameof(TurnOff));
        public VMTask Save() => throw StandInHost.Lacks(nameof(Save));
        public VMTask Reset() => throw StandInHost.Lacks(nameof(Reset));
        public void DiscardSavedState() => throw StandInHost.Lacks(nameof(DiscardSavedState));
        public void Pause() => throw StandInHost.Lacks(nameof(Pause));
        public void Resume() => throw StandInHost.Lacks(nameof(Resume));
        public VMTask MergeUndoDisks() => throw StandInHost.Lacks(nameof(MergeUndoDisks));
        public void DiscardUndoDisks() => throw StandInHost.Lacks(nameof(DiscardUndoDisks));
        public VMNetworkAdapter AddNetworkAdapter() => throw StandInHost.Lacks(nameof(AddNetworkAdapter));
        public void RemoveNetworkAdapter(VMNetworkAdapter networkAdapter) => throw StandInHost.Lacks(nameof(RemoveNetworkAdapter));
        public void AttachUSBDevice(VMUSBDevice inUSBDevice) => throw StandInHost.Lacks(nameof(AttachUSBDevice));
        public void DetachUSBDevice(VMUSBDevice inUSBDevice) => throw StandInHost.Lacks(nameof(DetachUSBDevice));
        public object GetConfigurationValue(string configurationKey) => throw StandInHost.Lacks(nameof(GetConfigurationValue));
        public void SetConfigurationValue(string configurationKey, object configurationValue) => throw StandInHost.Lacks(nameof(SetConfigurationValue));
        public void RemoveConfigurationValue(string configurationKey) => throw StandInHost.Lacks(nameof(RemoveConfigurationValue));
        public object GetActivationValue(string activationKey) => throw StandInHost.Lacks(nameof(GetActivationValue));
        public void SetActivationValue(string activationKey, object activationValue) => throw StandInHost.Lacks(nameof(SetActivationValue));
        public void RemoveActivationValue(string activationKey) => throw StandInHost.Lacks(nameof(RemoveActivationValue));
        public void StartCommunicationChannel(VMEndpointType inHostEndpointType, string inHostEndPointName, VMEndpointType inGuestEndpointType, string inGuestEndpointName) => throw StandInHost.Lacks(nameof(StartCommunicationChannel));
        public string BaseBoardSerialNumber { get => throw StandInHost.Lacks(nameof(BaseBoardSerialNumber)); set => throw StandInHost.Lacks(nameof(BaseBoardSerialNumber)); }
        public string BIOSGUID { get => throw StandInHost.Lacks(nameof(BIOSGUID)); set => throw StandInHost.Lacks(nameof(BIOSGUID)); }
        public string BIOSSerialNumber { get => throw StandInHost.Lacks(nameof(BIOSSerialNumber)); set => throw StandInHost.Lacks(nameof(BIOSSerialNumber)); }
        public string ChassisAssetTag { get => throw StandInHost.Lacks(nameof(ChassisAssetTag)); set => throw StandInHost.Lacks(nameof(ChassisAssetTag)); }
        public string ChassisSerialNumber { get => throw StandInHost.Lacks(nameof(ChassisSerialNumber)); set => throw StandInHost.Lacks(nameof(ChassisSerialNumber)); }
        public string ConfigID => throw StandInHost.Lacks(nameof(ConfigID));
        public string File => throw StandInHost.Lacks(nameof(File));
        public bool Has3DNow => throw StandInHost.Lacks(nameof(Has3DNow));
        public bool HasMMX => throw StandInHost.Lacks(nameof(HasMMX));
        public bool HasSSE => throw StandInHost.Lacks(nameof(HasSSE));
        public bool HasSSE2 => throw StandInHost.Lacks(nameof(HasSSE2));
        public int Memory { get => throw StandInHost.Lacks(nameof(Memory)); set => throw StandInHost.Lacks(nameof(Memory)); }
        public string Notes { get => throw StandInHost.Lacks(nameof(Notes)); set => throw StandInHost.Lacks(nameof(Notes)); }
        public int ProcessorSpeed => throw StandInHost.Lacks(nameof(ProcessorSpeed));
        public string RdpPipeName => throw StandInHost.Lacks(nameof(RdpPipeName));
        public string SavedStateFilePath => throw StandInHost.Lacks(nameof(SavedStateFilePath));
        public VMShutdownAction ShutdownActionOnQuit { get => throw StandInHost.Lacks(nameof(ShutdownActionOnQuit)); set => throw StandInHost.Lacks(nameof(ShutdownActionOnQuit)); }
        public bool Undoable { get => throw StandInHost.Lacks(nameof(Undoable)); set => throw StandInHost.Lacks(nameof(Undoable)); }
        public VMUndoAction UndoAction { get => throw StandInHost.Lacks(nameof(UndoAction)); set => throw StandInHost.Lacks(nameof(UndoAction)); }
    }
}
