/*
 * Exposes a virtual machine's parallel ports as a COM collection with a count, an indexer and
 * foreach enumeration.
 */
namespace Microsoft.VirtualPC.Interop
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("27C3E036-198F-430C-8735-6E652F7203FD"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IVMParallelPortCollection : IEnumerable
    {
        [DispId(0x60020000)]
        int Count { [DispId(0x60020000), MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// DispId 0 marks the default member, so the collection can be indexed without naming Item.
        /// Each element comes back as an interface pointer.
        /// </summary>
        [IndexerName("Item"), DispId(0)]
        vmParallelPort this[[In] int index] { [DispId(0), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// The standard new-enum id -4 returns an IEnumVARIANT, which the custom marshaler turns
        /// into an IEnumerator for foreach.
        /// </summary>
        [DispId(-4), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
    }
}
