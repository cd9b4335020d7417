// Stand-in for Windows Virtual PC (see StandInHost.cs).
namespace Microsoft.VirtualPC.Interop
{
    using System;
    using System.Linq;

    /// <summary>
    /// The host computer's devices, read from the shared host each time they are asked for.
    /// </summary>
    public class VMHostInfo : IVMHostInfo
    {
        public object DVDDrives => StandInHost.DVDDrives.Select(letter => (object)(int)char.ToUpperInvariant(letter[0])).ToArray();
        public object FloppyDrives => StandInHost.FloppyDrives.Select(letter => (object)(int)char.ToUpperInvariant(letter[0])).ToArray();
        public string ParallelPort => StandInHost.ParallelPort;

        // No job of the program reaches these.
        public int LogicalProcessorCount => throw StandInHost.Lacks(nameof(LogicalProcessorCount));
        /// <summary>
        /// Like the members below it, this throws NotSupportedException, whereas Virtual PC answers
        /// with the host's processor, memory, operating system, clock, network or serial port
        /// details.
        /// </summary>
        public int PhysicalProcessorCount => throw StandInHost.Lacks(nameof(PhysicalProcessorCount));
        public string ProcessorFeaturesString => throw StandInHost.Lacks(nameof(ProcessorFeaturesString));
        public string ProcessorManufacturerString => throw StandInHost.Lacks(nameof(ProcessorManufacturerString));
        public int ProcessorSpeed => throw StandInHost.Lacks(nameof(ProcessorSpeed));
        public string ProcessorSpeedString => throw StandInHost.Lacks(nameof(ProcessorSpeedString));
        public string ProcessorVersionString => throw StandInHost.Lacks(nameof(ProcessorVersionString));
        public bool MMX => throw StandInHost.Lacks(nameof(MMX));
        public bool ThreeDNow => throw StandInHost.Lacks(nameof(ThreeDNow));
        public bool SSE => throw StandInHost.Lacks(nameof(SSE));
        public bool SSE2 => throw StandInHost.Lacks(nameof(SSE2));
        public object Memory => throw StandInHost.Lacks(nameof(Memory));
        public string MemoryTotalString => throw StandInHost.Lacks(nameof(MemoryTotalString));
        public object MemoryAvail => throw StandInHost.Lacks(nameof(MemoryAvail));
        public string MemoryAvailString => throw StandInHost.Lacks(nameof(MemoryAvailString));
        public string OperatingSystem => throw StandInHost.Lacks(nameof(OperatingSystem));
        public int OSMajorVersion => throw StandInHost.Lacks(nameof(OSMajorVersion));
        public int OSMinorVersion => throw StandInHost.Lacks(nameof(OSMinorVersion));
        public string OSServicePackString => throw StandInHost.Lacks(nameof(OSServicePackString));
        public string OSVersionString => throw StandInHost.Lacks(nameof(OSVersionString));
        public DateTime UTCTime => throw StandInHost.Lacks(nameof(UTCTime));
        public object NetworkAdapters => throw StandInHost.Lacks(nameof(NetworkAdapters));
        public object NetworkAddresses => throw StandInHost.Lacks(nameof(NetworkAddresses));
        public string SerialPorts => throw StandInHost.Lacks(nameof(SerialPorts));
    }
}
