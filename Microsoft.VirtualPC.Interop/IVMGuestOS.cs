/*
 * Controls a virtual machine's guest operating system over COM. It can install integration
 * components, read and write named string parameters and check whether a user is logged on.
 * Shutdown, Restart and Logoff each return a VMTask interface.
 */
namespace Microsoft.VirtualPC.Interop
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("99FEA0DB-4880-499A-B6D8-73DFF9BC91BE"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable), ComConversionLoss]
    public interface IVMGuestOS
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020000)]
        void InstallIntegrationComponents();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020001)]
        void SetParameter([In, MarshalAs(UnmanagedType.BStr)] string inParameterName, [In, MarshalAs(UnmanagedType.BStr)] string inParameterValue);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020002)]
        [return: MarshalAs(UnmanagedType.Interface)]
        VMTask Shutdown([In] bool inForced);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020003)]
        [return: MarshalAs(UnmanagedType.Interface)]
        VMTask Restart([In] bool inForced);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020004)]
        [return: MarshalAs(UnmanagedType.Interface)]
        VMTask Logoff();
        /// <summary>
        /// The result is a bare IntPtr, and nothing here describes the memory it points to, so the
        /// caller must know its layout and who frees it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020005)]
        IntPtr GetOsVersionInfo();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6002001A)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetParameter([In, MarshalAs(UnmanagedType.BStr)] string inParameterName);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6002001D)]
        bool IsUserLoggedOn([In] int inRailSession);
    }
}
