// Stand-in for Windows Virtual PC, which cannot run here (it needs Windows and COM). It plays
// the host for the interop types: its machines and devices live in memory, read from a machines
// file, and the work the program asks for is done on them and on the disk files they name.
namespace Microsoft.VirtualPC.Interop
{
    using System;
    using System.Collections.Generic;
    using System.IO;
    using System.Linq;

    /// <summary>
    /// The host's state, shared by every instance: its machines and its DVD drives, floppy drives
    /// and parallel port. They come from the machines file that VPC_STANDIN_FILE names, else from
    /// the sample VirtualPC/machines.txt beside this assembly; a file is read again only when the
    /// variable names another one.
    /// </summary>
    internal static class StandInHost
    {
        internal static readonly List<VMVirtualMachine> Machines = new List<VMVirtualMachine>();
        internal static string[] DVDDrives = new string[0];
        internal static string[] FloppyDrives = new string[0];
        internal static string ParallelPort;
        private static string loadedFile;

        /// <summary>
        /// Reads the machines file: "key = value" lines, host keys first (dvd, floppy: drive
        /// letters; parallel: the port's name), then one [name] section a machine (state, ide0 to
        /// ide3, floppy, parallel). Paths are relative to the file's folder.
        /// </summary>
        internal static void Load()
        {
            string file = Environment.GetEnvironmentVariable("VPC_STANDIN_FILE");
            if (string.IsNullOrEmpty(file))
            {
                file = Path.Combine(Path.GetDirectoryName(typeof(StandInHost).Assembly.Location), "VirtualPC", "machines.txt");
            }
            if (file == loadedFile)
            {
                return;
            }
            Machines.Clear();
            DVDDrives = FloppyDrives = new string[0];
            ParallelPort = null;
            string folder = Path.GetDirectoryName(Path.GetFullPath(file));
            VMVirtualMachine machine = null;
            foreach (string text in File.ReadAllLines(file))
            {
                string line = text.Trim();
                if (line.Length == 0 || line.StartsWith("#"))
                {
                    continue;
                }
                if (line.StartsWith("["))
                {
                    machine = new VMVirtualMachine(line.Trim('[', ']'));
                    Machines.Add(machine);
                    continue;
                }
                int equals = line.IndexOf('=');
                string key = line.Substring(0, equals).Trim(), value = line.Substring(equals + 1).Trim();
                if (machine != null)
                {
                    machine.Configure(key, value, folder);
                }
                else if (key == "parallel")
                {
                    ParallelPort = value;
                }
                else
                {
                    string[] letters = value.Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries);
                    if (key == "dvd") DVDDrives = letters; else FloppyDrives = letters;
                }
            }
            loadedFile = file;
        }

        /// <summary>
        /// The path as it is on disk, or null when there is no such file or folder. The host is
        /// Windows, where "\" separates folders and case does not matter.
        /// </summary>
        internal static string Resolve(string path)
        {
            if (string.IsNullOrEmpty(path))
            {
                return null;
            }
            path = Path.GetFullPath(path.Replace('\\', '/'));
            if (File.Exists(path) || Directory.Exists(path))
            {
                return path;
            }
            string parent = Resolve(Path.GetDirectoryName(path));
            if (parent == null || !Directory.Exists(parent))
            {
                return null;
            }
            return Directory.GetFileSystemEntries(parent).FirstOrDefault(entry => string.Equals(Path.GetFileName(entry), Path.GetFileName(path), StringComparison.OrdinalIgnoreCase));
        }

        /// <summary>
        /// An image file that exists, as the host refuses any other.
        /// </summary>
        internal static string Image(string path)
        {
            string file = Resolve(path);
            if (file == null || !File.Exists(file))
            {
                throw new FileNotFoundException("The image file " + path + " was not found.", path);
            }
            return file;
        }

        /// <summary>
        /// A host drive letter without its colon, from the host's drives of that kind.
        /// </summary>
        internal static string HostDrive(string[] drives, string driveLetter)
        {
            string letter = (driveLetter ?? "").TrimEnd(':').ToUpperInvariant();
            if (!drives.Contains(letter, StringComparer.OrdinalIgnoreCase))
            {
                throw new ArgumentException("The host has no drive " + driveLetter + ".");
            }
            return letter;
        }

        internal static NotSupportedException Lacks(string member)
        {
            return new NotSupportedException("The Virtual PC stand-in lacks " + member + ".");
        }
    }
}
