namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// The other half of the provider: the events that .NET callers add and remove, handed to the
    /// add_ and remove_ methods, and the Finalize that Dispose calls.
    /// </summary>
    internal sealed partial class IVMVirtualPCEvents_EventProvider
    {
        event IVMVirtualPCEvents_OnServiceEventEventHandler IVMVirtualPCEvents_Event.OnServiceEvent
        {
            add { add_OnServiceEvent(value); }
            remove { remove_OnServiceEvent(value); }
        }

        event IVMVirtualPCEvents_OnVMStateChangeEventHandler IVMVirtualPCEvents_Event.OnVMStateChange
        {
            add { add_OnVMStateChange(value); }
            remove { remove_OnVMStateChange(value); }
        }

        event IVMVirtualPCEvents_OnEventLoggedEventHandler IVMVirtualPCEvents_Event.OnEventLogged
        {
            add { add_OnEventLogged(value); }
            remove { remove_OnEventLogged(value); }
        }

        event IVMVirtualPCEvents_OnHeartbeatStoppedEventHandler IVMVirtualPCEvents_Event.OnHeartbeatStopped
        {
            add { add_OnHeartbeatStopped(value); }
            remove { remove_OnHeartbeatStopped(value); }
        }

        /// <summary>
        /// Unadvises every sink that is still advised and releases the connection point.
        /// </summary>
        public void Finalize()
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint != null)
                {
                    foreach (IVMVirtualPCEvents_SinkHelper sinkHelper in m_aEventSinkHelpers)
                    {
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                    }
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                    m_ConnectionPoint = null;
                    m_aEventSinkHelpers = null;
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
    }
}
