namespace Microsoft.VirtualPC.Interop
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Declares the callbacks a floppy drive raises when media is inserted or ejected, and each
    /// callback passes the media path as a BSTR.
    /// </summary>
    [ComImport, Guid("A9ED3401-4E09-4177-86EC-A13BF9FA7D4E"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface IVMFloppyDriveEvents
    {
        /// <summary>
        /// The interface is IDispatch-only, so calls arrive by DispId rather than by vtable slot,
        /// and ids 1 and 2 must stay paired with these two methods.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
        void OnMediaInsert([In, MarshalAs(UnmanagedType.BStr)] string mediaPath);
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall)]
        void OnMediaEject([In, MarshalAs(UnmanagedType.BStr)] string mediaPath);
    }
}
