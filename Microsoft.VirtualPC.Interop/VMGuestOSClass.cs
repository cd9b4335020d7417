/*
 * Imported COM class for guest operating system operations. It generates no class interface, so
 * calls route through IVMGuestOS and VMGuestOS. Shutdown, Restart and Logoff hand back a VMTask
 * interface. SetParameter and GetParameter exchange named string values as BSTRs.
 * ComConversionLoss marks that some type-library information could not be expressed in these
 * managed signatures.
 */
namespace Microsoft.VirtualPC.Interop {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ComConversionLoss()]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("B8F18AB3-250A-4B83-BB01-4278D4176CFA")]
    [ComImport()]
    public class VMGuestOSClass : IVMGuestOS, VMGuestOS {
        
        /// <summary>
        /// The bool argument is marshaled using the COM default for booleans, and the returned
        /// VMTask arrives as an interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743810)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern VMTask Shutdown([In()] bool inForced);
        
        /// <summary>
        /// The result is a raw IntPtr rather than a marshaled structure, so reading it needs manual
        /// marshaling.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743813)]
        public virtual extern System.IntPtr GetOsVersionInfo();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743809)]
        public virtual extern void SetParameter([In(), MarshalAs(UnmanagedType.BStr)] string inParameterName, [In(), MarshalAs(UnmanagedType.BStr)] string inParameterValue);
        
        /// <summary>
        /// Both the name and the result cross as BSTRs, and the returned BSTR is converted into a
        /// managed string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743834)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetParameter([In(), MarshalAs(UnmanagedType.BStr)] string inParameterName);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743811)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern VMTask Restart([In()] bool inForced);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743812)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern VMTask Logoff();

        /// <summary>
        /// The int argument passes through unchanged, and the bool result is converted from the COM
        /// return value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743837)]
        public virtual extern bool IsUserLoggedOn([In()] int inRailSession);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743808)]
        public virtual extern void InstallIntegrationComponents();
        
    }
}
