/*
 * Imported COM class for a display. It generates no class interface, so callers reach its members
 * through IVMDisplay and VMDisplay.
 */
namespace Microsoft.VirtualPC.Interop {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("F11CE62B-39C0-4692-A805-C88DAD27E038")]
    [ComImport()]
    public class VMDisplayClass : IVMDisplay, VMDisplay {
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743808)]
        public virtual extern void SetDimensions([In()] int displayPixelWidth, [In()] int displayPixelHeight);
        
        /// <summary>
        /// Hidden and restricted in the type library. The marshaler treats the native output buffer
        /// as 3072 uint elements and copies them back into thumbnailImage.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743813)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted | TypeLibFuncFlags.FHidden)]
        public virtual extern void _GenerateThumbnail([Out(), MarshalAs(UnmanagedType.LPArray, SizeConst=3072)] uint[] thumbnailImage);
    }
}
