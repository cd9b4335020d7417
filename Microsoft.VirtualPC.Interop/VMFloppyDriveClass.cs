/*
 * Wraps the COM coclass for a virtual machine floppy drive and has the same shape as the DVD
 * wrapper: image attach and release, host drive attach and release, read-only state properties,
 * and insert and eject events. Calls are extern InternalCall members that the runtime forwards to
 * the COM object by DispId. Unlike the DVD drive, it has no bus location, and DriveNumber is the
 * only position value it exposes.
 */
namespace Microsoft.VirtualPC.Interop {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// DispIds differ from VMDVDDriveClass for methods with the same name. AttachImage is
    /// 1610743808 here and 1610743811 there, so never copy them across.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("3A2E7C18-33E8-4102-BE39-8D5C96C8CED5")]
    [ComSourceInterfaces("Microsoft.VirtualPC.Interop.IVMFloppyDriveEvents\0\0")]
    [ComImport()]
    public class VMFloppyDriveClass : IVMFloppyDrive, VMFloppyDrive, IVMFloppyDriveEvents_Event {
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743808)]
        public virtual extern void AttachImage([In(), MarshalAs(UnmanagedType.BStr)] string mediaImagePath);
        
        /// <summary>
        /// These DispIds also differ from the DVD class: AttachHostDrive is 1610743811 here but
        /// 1610743814 there, and ReleaseHostDrive is 1610743812 here against 1610743815.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743811)]
        public virtual extern void AttachHostDrive([In(), MarshalAs(UnmanagedType.BStr)] string driveLetter);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743809)]
        public virtual extern void ReleaseImage();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743812)]
        public virtual extern void ReleaseHostDrive();
        
        public virtual extern int DriveNumber { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        
        public virtual extern VMFloppyDriveAttachmentType Attachment { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        
        public virtual extern string ImageFile { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        
        public virtual extern string HostDriveLetter { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        
        public virtual extern event IVMFloppyDriveEvents_OnMediaInsertEventHandler OnMediaInsert;
        
        public virtual extern event IVMFloppyDriveEvents_OnMediaEjectEventHandler OnMediaEject;
    }
}
