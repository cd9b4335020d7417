/*
 * Connects the twelve event subscriptions to the add_ and remove_ methods, and tears down what
 * those methods set up. Each add creates one advised sink holding one handler and keeps it in
 * m_aEventSinkHelpers. Finalize walks that list, unadvises every cookie still held, releases the
 * connection point and clears both fields. With both fields null, a later remove finds no list and
 * returns, and a later add calls Init again.
 */
namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// The other half of the provider: the events that .NET callers add and remove, handed to the
    /// add_ and remove_ methods, and the Finalize that Dispose calls.
    /// </summary>
    internal sealed partial class IVMVirtualMachineEvents_EventProvider
    {
        /// <summary>
        /// Because the implementation is explicit, these events are reached only through the
        /// interface. Each accessor forwards the delegate unchanged.
        /// </summary>
        event IVMVirtualMachineEvents_OnStateChangeEventHandler IVMVirtualMachineEvents_Event.OnStateChange
        {
            add { add_OnStateChange(value); }
            remove { remove_OnStateChange(value); }
        }

        event IVMVirtualMachineEvents_OnRequestShutdownEventHandler IVMVirtualMachineEvents_Event.OnRequestShutdown
        {
            add { add_OnRequestShutdown(value); }
            remove { remove_OnRequestShutdown(value); }
        }

        event IVMVirtualMachineEvents_OnResetEventHandler IVMVirtualMachineEvents_Event.OnReset
        {
            add { add_OnReset(value); }
            remove { remove_OnReset(value); }
        }

        event IVMVirtualMachineEvents_OnTripleFaultEventHandler IVMVirtualMachineEvents_Event.OnTripleFault
        {
            add { add_OnTripleFault(value); }
            remove { remove_OnTripleFault(value); }
        }

        event IVMVirtualMachineEvents_OnHeartbeatStoppedEventHandler IVMVirtualMachineEvents_Event.OnHeartbeatStopped
        {
            add { add_OnHeartbeatStopped(value); }
            remove { remove_OnHeartbeatStopped(value); }
        }

        event IVMVirtualMachineEvents_OnConfigurationChangedEventHandler IVMVirtualMachineEvents_Event.OnConfigurationChanged
        {
            add { add_OnConfigurationChanged(value); }
            remove { remove_OnConfigurationChanged(value); }
        }

        event IVMVirtualMachineEvents_OnEnhancedVideoModeChangedEventHandler IVMVirtualMachineEvents_Event.OnEnhancedVideoModeChanged
        {
            add { add_OnEnhancedVideoModeChanged(value); }
            remove { remove_OnEnhancedVideoModeChanged(value); }
        }

        event IVMVirtualMachineEvents_OnAdditionsUninstalledEventHandler IVMVirtualMachineEvents_Event.OnAdditionsUninstalled
        {
            add { add_OnAdditionsUninstalled(value); }
            remove { remove_OnAdditionsUninstalled(value); }
        }

        event IVMVirtualMachineEvents_OnAdditionsAvailableEventHandler IVMVirtualMachineEvents_Event.OnAdditionsAvailable
        {
            add { add_OnAdditionsAvailable(value); }
            remove { remove_OnAdditionsAvailable(value); }
        }

        event IVMVirtualMachineEvents_OnGuestShutdownEventHandler IVMVirtualMachineEvents_Event.OnGuestShutdown
        {
            add { add_OnGuestShutdown(value); }
            remove { remove_OnGuestShutdown(value); }
        }

        event IVMVirtualMachineEvents_OnGuestLogoffEventHandler IVMVirtualMachineEvents_Event.OnGuestLogoff
        {
            add { add_OnGuestLogoff(value); }
            remove { remove_OnGuestLogoff(value); }
        }

        event IVMVirtualMachineEvents_OnDiskOutOfSpaceEventHandler IVMVirtualMachineEvents_Event.OnDiskOutOfSpace
        {
            add { add_OnDiskOutOfSpace(value); }
            remove { remove_OnDiskOutOfSpace(value); }
        }

        /// <summary>
        /// Unadvises every sink that is still advised and releases the connection point.
        /// </summary>
        public void Finalize()
        {
            // This takes the same lock as every add_ and remove_, so teardown never overlaps an
            // Advise or Unadvise on the same connection point.
            System.Threading.Monitor.Enter(this);
            try
            {
                // A null connection point means no sink is advised, so calling Dispose a second
                // time does nothing.
                if (m_ConnectionPoint != null)
                {
                    foreach (IVMVirtualMachineEvents_SinkHelper sinkHelper in m_aEventSinkHelpers)
                    {
                        // Each cookie is the one Advise returned for that sink. The list is not
                        // changed inside the loop, as the foreach enumeration requires.
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                    }
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                    // Clearing both fields together restores the state from before the first add,
                    // keeping them null or non-null as a pair.
                    m_ConnectionPoint = null;
                    m_aEventSinkHelpers = null;
                }
            }
            finally
            {
                // This also runs if Unadvise or ReleaseComObject throws, and in that case both
                // fields keep their old values.
                System.Threading.Monitor.Exit(this);
            }
        }
    }
}
