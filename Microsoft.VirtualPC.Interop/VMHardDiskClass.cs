/*
 * Wraps the COM coclass for a virtual hard disk image and exposes its file path, two sizes, type
 * and parent disk as read-only properties. Merge, MergeTo, Compact and Convert each start work on
 * the COM side and return a VMTask interface pointer, so the caller gets a task object rather than
 * a finished result. Parent returns another VMHardDisk, so a chain of disks can be followed one
 * link at a time.
 */
namespace Microsoft.VirtualPC.Interop {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Every disk operation here returns a VMTask interface rather than a result value.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("788EC54B-4555-4AA0-9E70-0D5380172AC5")]
    [ComImport()]
    public class VMHardDiskClass : IVMHardDisk, VMHardDisk {
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743808)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern VMTask Merge();
        
        /// <summary>
        /// The target type goes out as its int value: 0 dynamic, 1 fixed size, 2 differencing.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743811)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern VMTask Convert([In(), MarshalAs(UnmanagedType.BStr)] string convertedDiskImagePath, [In(), ComAliasName("Microsoft.VirtualPC.Interop.VMHardDiskType")] VMHardDiskType convertedDiskImageType);
        
        /// <summary>
        /// Merge takes no arguments, while MergeTo names a new image path and a disk type, both
        /// marshaled the same way as in Convert.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743809)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern VMTask MergeTo([In(), MarshalAs(UnmanagedType.BStr)] string newDiskImagePath, [In(), ComAliasName("Microsoft.VirtualPC.Interop.VMHardDiskType")] VMHardDiskType newDiskImageType);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743810)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern VMTask Compact();
        
        public virtual extern string File { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        
        /// <summary>
        /// Both sizes are 64-bit longs, so values beyond the int range fit without overflow.
        /// </summary>
        public virtual extern long SizeOnHost { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        
        public virtual extern long SizeInGuest { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        
        public virtual extern VMHardDiskType Type { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        
        public virtual extern VMHardDisk Parent { [MethodImpl(MethodImplOptions.InternalCall)] get; }
    }
}
