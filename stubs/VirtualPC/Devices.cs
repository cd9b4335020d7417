// Stand-in for Windows Virtual PC (see StandInHost.cs).
namespace Microsoft.VirtualPC.Interop
{
    using System;
    using System.IO;
    using System.Text;

    /// <summary>
    /// A hard disk at a bus and device of a machine.
    /// </summary>
    internal sealed class HardDiskConnection : VMHardDiskConnection
    {
        internal HardDiskConnection(VMHardDisk hardDisk, int busNumber, int deviceNumber)
        {
            HardDisk = hardDisk;
            BusNumber = busNumber;
            DeviceNumber = deviceNumber;
        }

        public VMHardDisk HardDisk { get; }
        public int BusNumber { get; }
        public int DeviceNumber { get; }
        public void SetBusLocation(int vmBusNumber, int vmDeviceNumber) => throw StandInHost.Lacks(nameof(SetBusLocation));
    }

    /// <summary>
    /// A VHD file. Its size in the guest, its type and its parent come from the file's footer and,
    /// for a differencing disk, from its dynamic disk header.
    /// </summary>
    internal sealed class HardDisk : VMHardDisk
    {
        internal HardDisk(string file)
        {
            File = file;
        }

        public string File { get; }
        public long SizeOnHost => new FileInfo(File).Length;
        public long SizeInGuest => BigEndian(Footer(), 48, 8);

        public VMHardDiskType Type
        {
            get
            {
                switch (BigEndian(Footer(), 60, 4))
                {
                    case 2: return VMHardDiskType.vmDiskType_FixedSize;
                    case 4: return VMHardDiskType.vmDiskType_Differencing;
                    default: return VMHardDiskType.vmDiskType_Dynamic;
                }
            }
        }

        /// <summary>
        /// The parent's file name is in the dynamic disk header (UTF-16, big-endian); the parent
        /// is looked for beside this disk.
        /// </summary>
        public VMHardDisk Parent
        {
            get
            {
                if (Type != VMHardDiskType.vmDiskType_Differencing)
                {
                    return null;
                }
                string name = Encoding.BigEndianUnicode.GetString(Read(BigEndian(Footer(), 16, 8) + 64, 512)).TrimEnd('\0');
                string path = Path.Combine(Path.GetDirectoryName(File), Path.GetFileName(name.Replace('\\', '/')));
                return new HardDisk(StandInHost.Resolve(path) ?? path);
            }
        }

        private byte[] Footer() => Read(SizeOnHost - 512, 512);

        private byte[] Read(long offset, int count)
        {
            byte[] bytes = new byte[count];
            using (FileStream file = System.IO.File.OpenRead(File))
            {
                file.Seek(offset, SeekOrigin.Begin);
                file.Read(bytes, 0, count);
            }
            return bytes;
        }

        private static long BigEndian(byte[] bytes, int offset, int count)
        {
            long value = 0;
            for (int i = 0; i < count; i++)
            {
                value = value << 8 | bytes[offset + i];
            }
            return value;
        }

        public VMTask Merge() => throw StandInHost.Lacks(nameof(Merge));
        public VMTask MergeTo(string newDiskImagePath, VMHardDiskType newDiskImageType) => throw StandInHost.Lacks(nameof(MergeTo));
        public VMTask Compact() => throw StandInHost.Lacks(nameof(Compact));
        public VMTask Convert(string convertedDiskImagePath, VMHardDiskType convertedDiskImageType) => throw StandInHost.Lacks(nameof(Convert));
    }

    /// <summary>
    /// What a DVD or floppy drive holds: nothing (0), an image file (1) or one of the host's drives
    /// (2). A drive that holds something refuses to attach more (VM_E_DRIVE_IN_USE); releasing
    /// empties it.
    /// </summary>
    internal abstract class Drive
    {
        protected int attachment;
        public string ImageFile { get; private set; } = "";
        public string HostDriveLetter { get; private set; } = "";
        protected abstract string[] HostDrives { get; }
        protected abstract void Inserted(string media);
        protected abstract void Ejected(string media);

        public void AttachImage(string imagePath) => Inserted(Hold(1, StandInHost.Image(imagePath), ""));
        public void AttachHostDrive(string driveLetter) => Inserted(Hold(2, "", StandInHost.HostDrive(HostDrives, driveLetter)));
        public void ReleaseImage() => Ejected(Hold(0, "", ""));
        public void ReleaseHostDrive() => Ejected(Hold(0, "", ""));

        private string Hold(int kind, string imageFile, string hostDriveLetter)
        {
            if (kind != 0 && attachment != 0)
            {
                throw new InvalidOperationException("A host drive or image is already attached to this drive.");
            }
            string released = attachment == 1 ? ImageFile : HostDriveLetter;
            attachment = kind;
            ImageFile = imageFile;
            HostDriveLetter = hostDriveLetter;
            return kind == 0 ? released : imageFile + hostDriveLetter;
        }
    }

    internal sealed class DVDDrive : Drive, VMDVDDrive
    {
        internal DVDDrive(int busNumber, int deviceNumber)
        {
            BusNumber = busNumber;
            DeviceNumber = deviceNumber;
        }

        public int BusNumber { get; }
        public int DeviceNumber { get; }
        public VMDVDDriveAttachmentType Attachment => (VMDVDDriveAttachmentType)attachment;
        public event IVMDVDDriveEvents_OnMediaInsertEventHandler OnMediaInsert;
        public event IVMDVDDriveEvents_OnMediaEjectEventHandler OnMediaEject;
        protected override string[] HostDrives => StandInHost.DVDDrives;
        protected override void Inserted(string media) => OnMediaInsert?.Invoke(media);
        protected override void Ejected(string media) => OnMediaEject?.Invoke(media);
        public void SetBusLocation(int BusNumber, int DeviceNumber) => throw StandInHost.Lacks(nameof(SetBusLocation));
    }

    internal sealed class FloppyDrive : Drive, VMFloppyDrive
    {
        public int DriveNumber => 0;
        public VMFloppyDriveAttachmentType Attachment => (VMFloppyDriveAttachmentType)attachment;
        public event IVMFloppyDriveEvents_OnMediaInsertEventHandler OnMediaInsert;
        public event IVMFloppyDriveEvents_OnMediaEjectEventHandler OnMediaEject;
        protected override string[] HostDrives => StandInHost.FloppyDrives;
        protected override void Inserted(string media) => OnMediaInsert?.Invoke(media);
        protected override void Ejected(string media) => OnMediaEject?.Invoke(media);
    }

    /// <summary>
    /// A parallel port, connected to the host's port by its name or disconnected by "". A
    /// disconnected port has no name: it reads as null, as an empty BSTR may come through COM.
    /// </summary>
    internal sealed class ParallelPort : vmParallelPort
    {
        private string name = "";

        public string Name
        {
            get => name == "" ? null : name;
            set
            {
                if (!string.IsNullOrEmpty(value) && !string.Equals(value, StandInHost.ParallelPort, StringComparison.OrdinalIgnoreCase))
                {
                    throw new ArgumentException("The host has no parallel port " + value + ".");
                }
                name = value ?? "";
            }
        }

        public void _ID(out int portID) => throw StandInHost.Lacks(nameof(_ID));
    }
}
