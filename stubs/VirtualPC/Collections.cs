// Stand-in for Windows Virtual PC (see StandInHost.cs).
namespace Microsoft.VirtualPC.Interop
{
    using System.Collections;
    using System.Collections.Generic;
    using System.Linq;

    /// <summary>
    /// A live view of a list of the host's objects, numbered from 1 as Virtual PC numbers them.
    /// Enumerating takes a copy, so a caller may remove what it finds while it goes.
    /// </summary>
    internal class Collection<T> : IEnumerable
    {
        private readonly List<T> items;

        internal Collection(List<T> items)
        {
            this.items = items;
        }

        public int Count => items.Count;
        public T this[int index] => items[index - 1];
        public IEnumerator GetEnumerator() => items.ToList().GetEnumerator();
    }

    internal sealed class VirtualMachineCollection : Collection<VMVirtualMachine>, IVMVirtualMachineCollection
    {
        internal VirtualMachineCollection(List<VMVirtualMachine> items) : base(items) { }
    }

    internal sealed class HardDiskConnectionCollection : Collection<VMHardDiskConnection>, IVMHardDiskConnectionCollection
    {
        internal HardDiskConnectionCollection(List<VMHardDiskConnection> items) : base(items) { }
    }

    internal sealed class DVDDriveCollection : Collection<VMDVDDrive>, IVMDVDDriveCollection
    {
        internal DVDDriveCollection(List<VMDVDDrive> items) : base(items) { }
    }

    internal sealed class FloppyDriveCollection : Collection<VMFloppyDrive>, IVMFloppyDriveCollection
    {
        internal FloppyDriveCollection(List<VMFloppyDrive> items) : base(items) { }
    }

    internal sealed class ParallelPortCollection : Collection<vmParallelPort>, IVMParallelPortCollection
    {
        internal ParallelPortCollection(List<vmParallelPort> items) : base(items) { }
    }
}
