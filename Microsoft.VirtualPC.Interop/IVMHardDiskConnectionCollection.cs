/*
 * Lists a virtual machine's hard disk connections as a COM collection that offers Count, an Item
 * indexer and foreach enumeration.
 */
namespace Microsoft.VirtualPC.Interop
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("B9F2CAF4-0AEB-4085-B105-CEDDB90DBF62"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IVMHardDiskConnectionCollection : IEnumerable
    {
        /// <summary>
        /// The indexer is DispId 0, the COM default member, so late-bound callers can omit the Item
        /// name. It is declared first, which fixes its vtable slot ahead of GetEnumerator and
        /// Count.
        /// </summary>
        [DispId(0), IndexerName("Item")]
        VMHardDiskConnection this[[In] int index] { [MethodImpl(MethodImplOptions.InternalCall), DispId(0)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// The COM new-enum id -4 returns an IEnumVARIANT, and the custom marshaler adapts it to
        /// IEnumerator so that foreach works over the connections.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FRestricted), MethodImpl(MethodImplOptions.InternalCall), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
        [DispId(0x60020000)]
        int Count { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020000)] get; }
    }
}
