/*
 * Declares the COM dual interface for a virtual machine's display. Managed code uses it to set the
 * display's pixel size and to fill a thumbnail buffer, and each call goes to the COM object
 * through the vtable slot given by declaration order.
 */
namespace Microsoft.VirtualPC.Interop
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("960895E9-F743-4498-96AA-261F867E7FC5"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IVMDisplay
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020000)]
        void SetDimensions([In] int displayPixelWidth, [In] int displayPixelHeight);
        /// <summary>
        /// The thumbnail comes back through a uint array that the caller supplies. It is marshaled
        /// as a C-style array of 0xc00 elements, so pass an array of that length.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FRestricted | TypeLibFuncFlags.FHidden), DispId(0x60020005)]
        void _GenerateThumbnail([Out, MarshalAs(UnmanagedType.LPArray, SizeConst=0xc00)] uint[] thumbnailImage);
    }
}
