/*
 * Lists the twelve virtual machine events that .NET code subscribes to with += and -=.
 * IVMVirtualMachineEvents_EventProvider implements each one explicitly, so every subscription
 * becomes an add_ or remove_ call that advises or unadvises a separate sink on the machine's
 * connection point.
 */
namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// The events of a virtual machine, as a .NET caller subscribes to them.
    /// </summary>
    public interface IVMVirtualMachineEvents_Event
    {
        /// <summary>
        /// Handlers receive the VMVMState that the sink is given, passed on unchanged.
        /// </summary>
        event IVMVirtualMachineEvents_OnStateChangeEventHandler OnStateChange;
        event IVMVirtualMachineEvents_OnRequestShutdownEventHandler OnRequestShutdown;
        event IVMVirtualMachineEvents_OnResetEventHandler OnReset;
        event IVMVirtualMachineEvents_OnTripleFaultEventHandler OnTripleFault;
        event IVMVirtualMachineEvents_OnHeartbeatStoppedEventHandler OnHeartbeatStopped;
        event IVMVirtualMachineEvents_OnConfigurationChangedEventHandler OnConfigurationChanged;
        event IVMVirtualMachineEvents_OnEnhancedVideoModeChangedEventHandler OnEnhancedVideoModeChanged;
        event IVMVirtualMachineEvents_OnAdditionsUninstalledEventHandler OnAdditionsUninstalled;
        event IVMVirtualMachineEvents_OnAdditionsAvailableEventHandler OnAdditionsAvailable;
        event IVMVirtualMachineEvents_OnGuestShutdownEventHandler OnGuestShutdown;
        event IVMVirtualMachineEvents_OnGuestLogoffEventHandler OnGuestLogoff;
        event IVMVirtualMachineEvents_OnDiskOutOfSpaceEventHandler OnDiskOutOfSpace;
    }
}
