/*
 * Wraps a COM coclass for a virtual machine DVD drive so managed code can call it directly. Each
 * member is extern with InternalCall, so the runtime forwards the call to the COM object and no
 * managed body runs. SetBusLocation places the drive, and BusNumber and DeviceNumber report its
 * position. Media is handled in two ways: an image file (AttachImage, ReleaseImage, ImageFile) or
 * a host drive (AttachHostDrive, ReleaseHostDrive, HostDriveLetter), and Attachment returns a
 * VMDVDDriveAttachmentType value. Insert and eject notifications come through the two events.
 */
namespace Microsoft.VirtualPC.Interop {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// The extern members bind by DispId, not by method order. The source-interface list is
    /// NUL-separated and ends in two NULs.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("30AC1778-42D6-4FF8-8F4B-7475282E1B49")]
    [ComSourceInterfaces("Microsoft.VirtualPC.Interop.IVMDVDDriveEvents\0\0")]
    [ComImport()]
    public class VMDVDDriveClass : IVMDVDDrive, VMDVDDrive, IVMDVDDriveEvents_Event {
        
        /// <summary>
        /// Both numbers cross as plain ints, with no range check in managed code.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743808)]
        public virtual extern void SetBusLocation([In()] int BusNumber, [In()] int DeviceNumber);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743812)]
        public virtual extern void ReleaseImage();
        
        /// <summary>
        /// driveLetter goes out as a BSTR; a null string crosses as a null BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743814)]
        public virtual extern void AttachHostDrive([In(), MarshalAs(UnmanagedType.BStr)] string driveLetter);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743815)]
        public virtual extern void ReleaseHostDrive();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743811)]
        public virtual extern void AttachImage([In(), MarshalAs(UnmanagedType.BStr)] string imagePath);
        
        public virtual extern int BusNumber { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        
        public virtual extern int DeviceNumber { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        
        public virtual extern VMDVDDriveAttachmentType Attachment { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        
        public virtual extern string ImageFile { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        
        public virtual extern string HostDriveLetter { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        
        /// <summary>
        /// Adding or removing a handler goes through the runtime's COM event wiring for
        /// IVMDVDDriveEvents, not through a managed delegate field.
        /// </summary>
        public virtual extern event IVMDVDDriveEvents_OnMediaInsertEventHandler OnMediaInsert;
        
        public virtual extern event IVMDVDDriveEvents_OnMediaEjectEventHandler OnMediaEject;
    }
}
