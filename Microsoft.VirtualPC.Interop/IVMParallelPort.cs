namespace Microsoft.VirtualPC.Interop
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// COM interop view of a parallel port, exposing only a hidden identifier.
    /// </summary>
    [ComImport, Guid("097BEECB-0A02-474F-ABD6-298B22293FC6"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IVMParallelPort
    {
        [TypeLibFunc(TypeLibFuncFlags.FRestricted | TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020000)]
        void _ID([Out] out int portID);
        /// <summary>
        /// The host port that the port is connected to, such as "LPT1"; "" disconnects it.
        /// </summary>
        string Name { get; set; }
    }
}
