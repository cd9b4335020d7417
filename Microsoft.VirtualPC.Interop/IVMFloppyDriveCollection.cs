/*
 * Exposes a virtual machine's floppy drives as a COM collection that managed code can count, index
 * and walk with foreach.
 */
namespace Microsoft.VirtualPC.Interop
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("8BA70A25-F698-4EE5-85CE-3CC93A925516"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IVMFloppyDriveCollection : IEnumerable
    {
        /// <summary>
        /// DispId -4 is the standard COM new-enum member. The custom marshaler turns the
        /// IEnumVARIANT it returns into an IEnumerator, and new hides IEnumerable.GetEnumerator so
        /// that foreach binds to this one.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FRestricted), MethodImpl(MethodImplOptions.InternalCall), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
        [DispId(0x60020000)]
        int Count { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020000)] get; }
        /// <summary>
        /// DispId 0 makes the indexer the default member, and IndexerName exposes it to COM callers
        /// as Item.
        /// </summary>
        [DispId(0), IndexerName("Item")]
        VMFloppyDrive this[[In] int index] { [DispId(0), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
    }
}
