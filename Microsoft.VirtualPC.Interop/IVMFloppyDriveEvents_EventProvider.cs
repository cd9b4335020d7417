namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// The other half of the provider: the events that .NET callers add and remove, handed to the
    /// add_ and remove_ methods, and the Finalize that Dispose calls.
    /// </summary>
    internal sealed partial class IVMFloppyDriveEvents_EventProvider
    {
        event IVMFloppyDriveEvents_OnMediaInsertEventHandler IVMFloppyDriveEvents_Event.OnMediaInsert
        {
            add { add_OnMediaInsert(value); }
            remove { remove_OnMediaInsert(value); }
        }

        event IVMFloppyDriveEvents_OnMediaEjectEventHandler IVMFloppyDriveEvents_Event.OnMediaEject
        {
            add { add_OnMediaEject(value); }
            remove { remove_OnMediaEject(value); }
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
                    foreach (IVMFloppyDriveEvents_SinkHelper sinkHelper in m_aEventSinkHelpers)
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
