/*
 * Drives a virtual machine's mouse buttons over COM. GetButton reads whether a button is down,
 * SetButton presses or releases it, and Click acts on a button in a single call.
 */
namespace Microsoft.VirtualPC.Interop
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("AC903F6D-6346-4F29-8875-5D511A13895E"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IVMMouse
    {
        /// <summary>
        /// Buttons are chosen by the VMMouseButton enum, and ComAliasName ties the parameter back
        /// to that type library name.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020000)]
        bool GetButton([In, ComAliasName("Microsoft.VirtualPC.Interop.VMMouseButton")] VMMouseButton buttonIndex);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020001)]
        void SetButton([In, ComAliasName("Microsoft.VirtualPC.Interop.VMMouseButton")] VMMouseButton buttonIndex, [In] bool down);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020002)]
        void Click([In, ComAliasName("Microsoft.VirtualPC.Interop.VMMouseButton")] VMMouseButton buttonIndex);
    }
}
