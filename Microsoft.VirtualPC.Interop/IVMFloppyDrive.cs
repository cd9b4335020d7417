/*
 * Wraps one virtual floppy drive over COM. The drive can attach or release an image file or a host
 * drive, and read-only properties report its drive number, attachment kind, image path and host
 * drive letter.
 */
namespace Microsoft.VirtualPC.Interop
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("661ABEE6-112A-4ED9-BABF-3C874969F10E"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IVMFloppyDrive
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020000)]
        void AttachImage([In, MarshalAs(UnmanagedType.BStr)] string mediaImagePath);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020001)]
        void ReleaseImage();
        [DispId(0x60020003), MethodImpl(MethodImplOptions.InternalCall)]
        void AttachHostDrive([In, MarshalAs(UnmanagedType.BStr)] string driveLetter);
        [DispId(0x60020004), MethodImpl(MethodImplOptions.InternalCall)]
        void ReleaseHostDrive();
        /// <summary>
        /// In a ComImport interface each member's vtable slot follows declaration order, so moving
        /// or inserting a member shifts the slot of every member after it.
        /// </summary>
        int DriveNumber { get; }
        VMFloppyDriveAttachmentType Attachment { get; }
        string ImageFile { get; }
        string HostDriveLetter { get; }
    }
}
