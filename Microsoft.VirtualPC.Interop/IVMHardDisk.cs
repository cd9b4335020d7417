namespace Microsoft.VirtualPC.Interop
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// COM interop view of a virtual hard disk; each long-running disk operation returns a task
    /// object.
    /// </summary>
    [ComImport, Guid("FFA14AE6-48F5-42A4-8A22-186F2E5C7DB0"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IVMHardDisk
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020000)]
        [return: MarshalAs(UnmanagedType.Interface)]
        VMTask Merge();
        /// <summary>
        /// The new image type is passed as the VMHardDiskType enumeration, aliased for the type
        /// library.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020001)]
        [return: MarshalAs(UnmanagedType.Interface)]
        VMTask MergeTo([In, MarshalAs(UnmanagedType.BStr)] string newDiskImagePath, [In, ComAliasName("Microsoft.VirtualPC.Interop.VMHardDiskType")] VMHardDiskType newDiskImageType);
        [DispId(0x60020002), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        VMTask Compact();
        [DispId(0x60020003), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        VMTask Convert([In, MarshalAs(UnmanagedType.BStr)] string convertedDiskImagePath, [In, ComAliasName("Microsoft.VirtualPC.Interop.VMHardDiskType")] VMHardDiskType convertedDiskImageType);
        string File { get; }
        /// <summary>
        /// Bytes that the file takes on the host.
        /// </summary>
        long SizeOnHost { get; }
        /// <summary>
        /// Bytes of the disk as the guest sees it.
        /// </summary>
        long SizeInGuest { get; }
        VMHardDiskType Type { get; }
        /// <summary>
        /// The parent of a differencing disk; null for the other types.
        /// </summary>
        VMHardDisk Parent { get; }
    }
}
