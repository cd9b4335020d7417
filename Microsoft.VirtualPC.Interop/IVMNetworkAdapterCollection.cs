/*
 * Presents a virtual machine's network adapters as a COM collection that can be counted, indexed
 * and enumerated.
 */
namespace Microsoft.VirtualPC.Interop
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("EBAEAFE9-EBCD-47CF-866E-AD87D735E479"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IVMNetworkAdapterCollection : IEnumerable
    {
        /// <summary>
        /// DispId -4 marks the new-enum member. The custom marshaler wraps the returned
        /// IEnumVARIANT as an IEnumerator, and new replaces the inherited IEnumerable.GetEnumerator
        /// so that foreach uses it.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FRestricted), MethodImpl(MethodImplOptions.InternalCall), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
        [DispId(0x60020000)]
        int Count { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020000)] get; }
        /// <summary>
        /// DispId 0 makes this indexer the collection's default member, named Item.
        /// </summary>
        [DispId(0), IndexerName("Item")]
        VMNetworkAdapter this[[In] int index] { [DispId(0), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
    }
}
