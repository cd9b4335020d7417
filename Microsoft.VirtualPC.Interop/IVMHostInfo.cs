namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// What Virtual PC reports of the host computer.
    /// </summary>
    public interface IVMHostInfo
    {
        int LogicalProcessorCount { get; }
        int PhysicalProcessorCount { get; }
        string ProcessorFeaturesString { get; }
        string ProcessorManufacturerString { get; }
        int ProcessorSpeed { get; }
        string ProcessorSpeedString { get; }
        string ProcessorVersionString { get; }
        bool MMX { get; }
        bool ThreeDNow { get; }
        bool SSE { get; }
        bool SSE2 { get; }
        object Memory { get; }
        string MemoryTotalString { get; }
        object MemoryAvail { get; }
        string MemoryAvailString { get; }
        /// <summary>
        /// The host's DVD drives, one character code a drive (68 for D).
        /// </summary>
        object DVDDrives { get; }
        /// <summary>
        /// The host's floppy drives, one character code a drive (65 for A).
        /// </summary>
        object FloppyDrives { get; }
        string OperatingSystem { get; }
        int OSMajorVersion { get; }
        int OSMinorVersion { get; }
        string OSServicePackString { get; }
        string OSVersionString { get; }
        System.DateTime UTCTime { get; }
        object NetworkAdapters { get; }
        object NetworkAddresses { get; }
        string ParallelPort { get; }
        string SerialPorts { get; }
    }
}
