/*
 * Lists a virtual machine's serial ports as a COM collection that managed code can count, index
 * and walk with foreach.
 */
namespace Microsoft.VirtualPC.Interop
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("DD3C6175-1F04-4341-9F85-104074880289"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IVMSerialPortCollection : IEnumerable
    {
        [DispId(0x60020000)]
        int Count { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020000)] get; }
        /// <summary>
        /// The indexer is DispId 0, the default COM member, exposed as Item. Each VMSerialPort
        /// comes back marshaled as an interface pointer.
        /// </summary>
        [IndexerName("Item"), DispId(0)]
        VMSerialPort this[[In] int index] { [DispId(0), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// DispId -4 is the COM new-enum member. Its IEnumVARIANT result is adapted to IEnumerator
        /// by the custom marshaler, and new hides IEnumerable.GetEnumerator.
        /// </summary>
        [DispId(-4), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
    }
}
