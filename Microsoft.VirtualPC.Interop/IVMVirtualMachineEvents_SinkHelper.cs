/*
 * Forwards the callbacks of a COM connection-point event source for a virtual machine to .NET
 * delegates. The event provider weakly holds the source's connection-point container, finds the
 * connection point on the first subscription, and shares that connection point and one list of
 * sink helpers across all twelve events. Each subscription creates its own sink helper, advises it
 * on the connection point, and stores the returned cookie and the one handler in it. A helper's
 * callback method forwards only when its own delegate field is set. Each unsubscription unadvises
 * one matching helper by its cookie and releases the connection point once no helper is left.
 */
namespace Microsoft.VirtualPC.Interop {
  /// <summary>
  /// ClassInterfaceType.None means no class interface is generated for COM, so the COM source
  /// reaches a helper only through the event interface it implements; FHidden marks the type as
  /// hidden in type-library browsers.
  /// </summary>
  [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None), global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
  public sealed class IVMVirtualMachineEvents_SinkHelper : IVMVirtualMachineEvents {
    /// <summary>
    /// Cookie that Advise returns for this helper; remove_ passes it to Unadvise, so it must stay
    /// unchanged while the helper is in the provider's list.
    /// </summary>
    public int m_dwCookie;

    /// <summary>
    /// The provider's add_ accessors set exactly one of these twelve fields on each helper, so a
    /// helper answers one event and ignores the other eleven.
    /// </summary>
    public IVMVirtualMachineEvents_OnStateChangeEventHandler m_OnStateChangeDelegate;
    public IVMVirtualMachineEvents_OnRequestShutdownEventHandler m_OnRequestShutdownDelegate;
    public IVMVirtualMachineEvents_OnResetEventHandler m_OnResetDelegate;
    public IVMVirtualMachineEvents_OnTripleFaultEventHandler m_OnTripleFaultDelegate;
    public IVMVirtualMachineEvents_OnHeartbeatStoppedEventHandler m_OnHeartbeatStoppedDelegate;
    public IVMVirtualMachineEvents_OnConfigurationChangedEventHandler m_OnConfigurationChangedDelegate;
    public IVMVirtualMachineEvents_OnEnhancedVideoModeChangedEventHandler m_OnEnhancedVideoModeChangedDelegate;
    public IVMVirtualMachineEvents_OnAdditionsUninstalledEventHandler m_OnAdditionsUninstalledDelegate;
    public IVMVirtualMachineEvents_OnAdditionsAvailableEventHandler m_OnAdditionsAvailableDelegate;
    public IVMVirtualMachineEvents_OnGuestShutdownEventHandler m_OnGuestShutdownDelegate;
    public IVMVirtualMachineEvents_OnGuestLogoffEventHandler m_OnGuestLogoffDelegate;
    public IVMVirtualMachineEvents_OnDiskOutOfSpaceEventHandler m_OnDiskOutOfSpaceDelegate;

    /// <summary>
    /// Passes the reported state to the subscriber unchanged; helpers made for other events leave
    /// this field null and drop the call.
    /// </summary>
    public void OnStateChange(VMVMState state) {
      // The null check lets a helper advised for another event, or one whose delegate is not yet
      // assigned, receive this callback without throwing.
      if (m_OnStateChangeDelegate != null) {
        m_OnStateChangeDelegate(state);
      }
    }

    /// <summary>
    /// Callback with no arguments; forwards only if this helper was created by
    /// add_OnRequestShutdown.
    /// </summary>
    public void OnRequestShutdown() {
      if (m_OnRequestShutdownDelegate != null) {
        m_OnRequestShutdownDelegate();
      }
    }

    /// <summary>
    /// Same null-guarded forwarding pattern, for the reset callback.
    /// </summary>
    public void OnReset() {
      if (m_OnResetDelegate != null) {
        m_OnResetDelegate();
      }
    }

    /// <summary>
    /// Forwards the triple-fault callback only when this helper holds that delegate.
    /// </summary>
    public void OnTripleFault() {
      if (m_OnTripleFaultDelegate != null) {
        m_OnTripleFaultDelegate();
      }
    }

    /// <summary>
    /// Forwards the heartbeat-stopped callback only when this helper holds that delegate.
    /// </summary>
    public void OnHeartbeatStopped() {
      if (m_OnHeartbeatStoppedDelegate != null) {
        m_OnHeartbeatStoppedDelegate();
      }
    }

    /// <summary>
    /// Both the setting name and the boxed value go to the handler exactly as the COM source
    /// supplied them, with no conversion or checking here.
    /// </summary>
    public void OnConfigurationChanged(string settingName, object value) {
      if (m_OnConfigurationChangedDelegate != null) {
        m_OnConfigurationChangedDelegate(settingName, value);
      }
    }

    /// <summary>
    /// The flag is passed through as received; a false value is forwarded just like true.
    /// </summary>
    public void OnEnhancedVideoModeChanged(bool enabled) {
      if (m_OnEnhancedVideoModeChangedDelegate != null) {
        m_OnEnhancedVideoModeChangedDelegate(enabled);
      }
    }

    /// <summary>
    /// Forwards only on helpers created by add_OnAdditionsUninstalled.
    /// </summary>
    public void OnAdditionsUninstalled() {
      if (m_OnAdditionsUninstalledDelegate != null) {
        m_OnAdditionsUninstalledDelegate();
      }
    }

    /// <summary>
    /// Forwards only on helpers created by add_OnAdditionsAvailable.
    /// </summary>
    public void OnAdditionsAvailable() {
      if (m_OnAdditionsAvailableDelegate != null) {
        m_OnAdditionsAvailableDelegate();
      }
    }

    /// <summary>
    /// Forwards only on helpers created by add_OnGuestShutdown.
    /// </summary>
    public void OnGuestShutdown() {
      if (m_OnGuestShutdownDelegate != null) {
        m_OnGuestShutdownDelegate();
      }
    }

    /// <summary>
    /// The logoff type value is handed to the handler as received.
    /// </summary>
    public void OnGuestLogoff(VMLogoffType logoffType) {
      if (m_OnGuestLogoffDelegate != null) {
        m_OnGuestLogoffDelegate(logoffType);
      }
    }

    /// <summary>
    /// The flag is forwarded whether it reports the disk as out of space or not.
    /// </summary>
    public void OnDiskOutOfSpace(bool isOutOfSpace) {
      if (m_OnDiskOutOfSpaceDelegate != null) {
        m_OnDiskOutOfSpaceDelegate(isOutOfSpace);
      }
    }

    /// <summary>
    /// Internal, so helpers are created inside this assembly, where the add_ accessors create them;
    /// a new helper starts with cookie 0 and every delegate null until its add_ call fills in the
    /// cookie and one delegate.
    /// </summary>
    internal IVMVirtualMachineEvents_SinkHelper() {
      m_dwCookie = 0;

      m_OnStateChangeDelegate = null;
      m_OnRequestShutdownDelegate = null;
      m_OnResetDelegate = null;
      m_OnTripleFaultDelegate = null;
      m_OnHeartbeatStoppedDelegate = null;
      m_OnConfigurationChangedDelegate = null;
      m_OnEnhancedVideoModeChangedDelegate = null;
      m_OnAdditionsUninstalledDelegate = null;
      m_OnAdditionsAvailableDelegate = null;
      m_OnGuestShutdownDelegate = null;
      m_OnGuestLogoffDelegate = null;
      m_OnDiskOutOfSpaceDelegate = null;
    }
  }

  internal sealed partial class IVMVirtualMachineEvents_EventProvider : IVMVirtualMachineEvents_Event, global::System.IDisposable {
    /// <summary>
    /// Weak reference to the container, so the provider does not by itself keep the COM object
    /// alive; Init reads its Target each time it runs.
    /// </summary>
    private global::System.WeakReference m_wkConnectionPointContainer;
    /// <summary>
    /// Every helper currently advised on m_ConnectionPoint, in subscription order. It is null
    /// before the first add_ and again after the last helper is removed, and it is null exactly
    /// when m_ConnectionPoint is null.
    /// </summary>
    private global::System.Collections.ArrayList m_aEventSinkHelpers;
    /// <summary>
    /// Shared by all twelve events. A null value is what tells an add_ accessor to run Init.
    /// </summary>
    private global::System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

    /// <summary>
    /// Called only from the add_ accessors, under the lock and only when m_ConnectionPoint is null.
    /// It resets both shared fields together, which keeps them in step.
    /// </summary>
    private void Init() {
      // Reads the weak target at this moment; the cast assumes the container is still reachable
      // through the weak reference.
      global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer iConnectionPointContainer = (global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)m_wkConnectionPointContainer.Target;

      // Find the right connection point.
      global::System.Guid IID_IVMVirtualMachineEvents;
      global::System.Runtime.InteropServices.ComTypes.IConnectionPoint iConnectionPoint = null;
      // The 16 bytes form the interface ID of the event interface; FindConnectionPoint looks the
      // connection point up by this ID, so it must match what the container exposes.
      IID_IVMVirtualMachineEvents = new global::System.Guid(new byte[16] {0x60, 0xf5, 0x84, 0x9d, 0x67, 0xbb, 0x61, 0x49, 0xbd, 0x12, 0xa4, 0xda, 0x78, 0x0c, 0x67, 0xe4});
      // The found connection point is kept for every later Advise and Unadvise until the last
      // subscriber is removed.
      iConnectionPointContainer.FindConnectionPoint(ref IID_IVMVirtualMachineEvents, out iConnectionPoint);
      m_ConnectionPoint = iConnectionPoint;

      // And create the sink helpers array.
      m_aEventSinkHelpers = new global::System.Collections.ArrayList();
    }

    /// <summary>
    /// An event can be subscribed using the += operator with a delegate. This is 
    /// called 0 or more times by wrapper.
    /// </summary>
    public void add_OnStateChange(IVMVirtualMachineEvents_OnStateChangeEventHandler handler) {
      // lockTaken records whether Monitor.Enter succeeded, so finally calls Exit only when the
      // lock is really held.
      bool lockTaken = false;
      try {
        // Locks on the provider itself. Every add_ and remove_ accessor takes this same lock, so
        // changes to the shared connection point and list happen one at a time.
        global::System.Threading.Monitor.Enter(this, ref lockTaken);
        // The first subscription to any event, or the first one after the list was emptied, sets
        // up the connection point and a new list.
        if (m_ConnectionPoint == null) {
          Init();
        }
        // Each subscription gets its own helper and cookie, even when the same handler is added
        // twice.
        IVMVirtualMachineEvents_SinkHelper vmVirtualMachineEvents_SinkHelper = new IVMVirtualMachineEvents_SinkHelper();
        int dwCookie = 0;
        // The helper is advised before its delegate is set; a callback arriving in between finds
        // the field null and is dropped. If Advise throws, the helper never enters the list and
        // the lock is still released by finally.
        m_ConnectionPoint.Advise(vmVirtualMachineEvents_SinkHelper, out dwCookie);
        vmVirtualMachineEvents_SinkHelper.m_dwCookie = dwCookie;
        // Setting only this field makes the helper respond to state changes alone.
        vmVirtualMachineEvents_SinkHelper.m_OnStateChangeDelegate = handler;
        // Stored so the matching remove_ can find it and its cookie later.
        m_aEventSinkHelpers.Add(vmVirtualMachineEvents_SinkHelper);
      } finally {
        // Releases the lock on both normal and exceptional exit.
        if (lockTaken) {
          global::System.Threading.Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// An event can be unsubscribed using the -= operator with a delegate. 
    /// This method is called 0 or more times by wrapper.
    /// </summary>
    public void remove_OnStateChange(IVMVirtualMachineEvents_OnStateChangeEventHandler handler) {
      // Same lockTaken pattern as the add_ accessors, so removal cannot interleave with a
      // subscription.
      bool lockTaken = false;
      try {
        global::System.Threading.Monitor.Enter(this, ref lockTaken);
        // Null list means nothing is subscribed, or everything already was removed, so the call
        // does nothing.
        if (m_aEventSinkHelpers != null) {
          // iMax is the count before any removal; the loop breaks right after RemoveAt, so the
          // shifted indices are never read.
          int iMax = m_aEventSinkHelpers.Count;
          for (int i = 0; i < iMax; ++i) {
            IVMVirtualMachineEvents_SinkHelper vmVirtualMachineEvents_SinkHelper = (IVMVirtualMachineEvents_SinkHelper)m_aEventSinkHelpers[i];
            // Delegate Equals compares target and method, so a handler equal to the one added
            // matches. Helpers for other events have this field null and are skipped. A null
            // handler matches nothing.
            if (vmVirtualMachineEvents_SinkHelper.m_OnStateChangeDelegate != null && vmVirtualMachineEvents_SinkHelper.m_OnStateChangeDelegate.Equals(handler)) {
              // The helper leaves the list before Unadvise runs, so even if Unadvise throws, the
              // list no longer holds it.
              m_aEventSinkHelpers.RemoveAt(i);
              // The stored cookie identifies this particular advise on the connection point.
              m_ConnectionPoint.Unadvise(vmVirtualMachineEvents_SinkHelper.m_dwCookie);

              // Cleanup if needed.
              if (iMax <= 1) {
                // iMax of 1 means the list held only this helper and is now empty. For example,
                // with two subscribers iMax is 2 and the connection point stays; removing the
                // remaining one later gives iMax 1 and releases it.
                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                // Both shared fields go back to null together, so the next add_ calls Init again.
                m_aEventSinkHelpers = null;
              }

              // Only the first matching helper is removed; if one handler was added twice, two
              // remove_ calls are needed.
              break;
            }
          }
        }
      } finally {
        if (lockTaken) {
          global::System.Threading.Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// An event can be subscribed using the += operator with a delegate. This is 
    /// called 0 or more times by wrapper.
    /// </summary>
    public void add_OnRequestShutdown(IVMVirtualMachineEvents_OnRequestShutdownEventHandler handler) {
      // Holds the same lock as every other accessor, keeping the shared connection point and list
      // consistent across events.
      bool lockTaken = false;
      try {
        global::System.Threading.Monitor.Enter(this, ref lockTaken);
        // The connection point is shared, so it may already exist from a subscription to another
        // event.
        if (m_ConnectionPoint == null) {
          Init();
        }
        IVMVirtualMachineEvents_SinkHelper vmVirtualMachineEvents_SinkHelper = new IVMVirtualMachineEvents_SinkHelper();
        int dwCookie = 0;
        // Advise on the shared connection point hands back a cookie unique to this helper.
        m_ConnectionPoint.Advise(vmVirtualMachineEvents_SinkHelper, out dwCookie);
        vmVirtualMachineEvents_SinkHelper.m_dwCookie = dwCookie;
        // This helper will react to shutdown requests only.
        vmVirtualMachineEvents_SinkHelper.m_OnRequestShutdownDelegate = handler;
        m_aEventSinkHelpers.Add(vmVirtualMachineEvents_SinkHelper);
      } finally {
        if (lockTaken) {
          global::System.Threading.Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// An event can be unsubscribed using the -= operator with a delegate. 
    /// This method is called 0 or more times by wrapper.
    /// </summary>
    public void remove_OnRequestShutdown(IVMVirtualMachineEvents_OnRequestShutdownEventHandler handler) {
      // Same removal pattern as remove_OnStateChange, matching on the shutdown-request delegate.
      bool lockTaken = false;
      try {
        global::System.Threading.Monitor.Enter(this, ref lockTaken);
        if (m_aEventSinkHelpers != null) {
          int iMax = m_aEventSinkHelpers.Count;
          for (int i = 0; i < iMax; ++i) {
            IVMVirtualMachineEvents_SinkHelper vmVirtualMachineEvents_SinkHelper = (IVMVirtualMachineEvents_SinkHelper)m_aEventSinkHelpers[i];
            // Helpers made for other events hold null here and are skipped.
            if (vmVirtualMachineEvents_SinkHelper.m_OnRequestShutdownDelegate != null && vmVirtualMachineEvents_SinkHelper.m_OnRequestShutdownDelegate.Equals(handler)) {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(vmVirtualMachineEvents_SinkHelper.m_dwCookie);

              // Cleanup if needed.
              if (iMax <= 1) {
                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
              }

              break;
            }
          }
        }
      } finally {
        if (lockTaken) {
          global::System.Threading.Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// An event can be subscribed using the += operator with a delegate. This is 
    /// called 0 or more times by wrapper.
    /// </summary>
    public void add_OnReset(IVMVirtualMachineEvents_OnResetEventHandler handler) {
      bool lockTaken = false;
      try {
        global::System.Threading.Monitor.Enter(this, ref lockTaken);
        // Lazily sets up the shared state, as in the other add_ accessors.
        if (m_ConnectionPoint == null) {
          Init();
        }
        IVMVirtualMachineEvents_SinkHelper vmVirtualMachineEvents_SinkHelper = new IVMVirtualMachineEvents_SinkHelper();
        int dwCookie = 0;
        // The cookie is written into the helper before the helper is added to the list.
        m_ConnectionPoint.Advise(vmVirtualMachineEvents_SinkHelper, out dwCookie);
        vmVirtualMachineEvents_SinkHelper.m_dwCookie = dwCookie;
        // This helper will react to resets only.
        vmVirtualMachineEvents_SinkHelper.m_OnResetDelegate = handler;
        m_aEventSinkHelpers.Add(vmVirtualMachineEvents_SinkHelper);
      } finally {
        if (lockTaken) {
          global::System.Threading.Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// An event can be unsubscribed using the -= operator with a delegate. 
    /// This method is called 0 or more times by wrapper.
    /// </summary>
    public void remove_OnReset(IVMVirtualMachineEvents_OnResetEventHandler handler) {
      bool lockTaken = false;
      try {
        global::System.Threading.Monitor.Enter(this, ref lockTaken);
        // Nothing to remove when no helper list exists.
        if (m_aEventSinkHelpers != null) {
          int iMax = m_aEventSinkHelpers.Count;
          for (int i = 0; i < iMax; ++i) {
            IVMVirtualMachineEvents_SinkHelper vmVirtualMachineEvents_SinkHelper = (IVMVirtualMachineEvents_SinkHelper)m_aEventSinkHelpers[i];
            // Matches on the reset delegate only.
            if (vmVirtualMachineEvents_SinkHelper.m_OnResetDelegate != null && vmVirtualMachineEvents_SinkHelper.m_OnResetDelegate.Equals(handler)) {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(vmVirtualMachineEvents_SinkHelper.m_dwCookie);

              // Cleanup if needed.
              if (iMax <= 1) {
                // Releases the runtime callable wrapper reference once the last helper of any
                // event is gone.
                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
              }

              break;
            }
          }
        }
      } finally {
        if (lockTaken) {
          global::System.Threading.Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// An event can be subscribed using the += operator with a delegate. This is 
    /// called 0 or more times by wrapper.
    /// </summary>
    public void add_OnTripleFault(IVMVirtualMachineEvents_OnTripleFaultEventHandler handler) {
      bool lockTaken = false;
      try {
        global::System.Threading.Monitor.Enter(this, ref lockTaken);
        // A first subscription to this event reuses an existing connection point if another event
        // already set one up.
        if (m_ConnectionPoint == null) {
          Init();
        }
        IVMVirtualMachineEvents_SinkHelper vmVirtualMachineEvents_SinkHelper = new IVMVirtualMachineEvents_SinkHelper();
        int dwCookie = 0;
        // A new advise per subscription, even for a handler already present.
        m_ConnectionPoint.Advise(vmVirtualMachineEvents_SinkHelper, out dwCookie);
        vmVirtualMachineEvents_SinkHelper.m_dwCookie = dwCookie;
        // This helper will react to triple faults only.
        vmVirtualMachineEvents_SinkHelper.m_OnTripleFaultDelegate = handler;
        m_aEventSinkHelpers.Add(vmVirtualMachineEvents_SinkHelper);
      } finally {
        if (lockTaken) {
          global::System.Threading.Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// An event can be unsubscribed using the -= operator with a delegate. 
    /// This method is called 0 or more times by wrapper.
    /// </summary>
    public void remove_OnTripleFault(IVMVirtualMachineEvents_OnTripleFaultEventHandler handler) {
      bool lockTaken = false;
      try {
        global::System.Threading.Monitor.Enter(this, ref lockTaken);
        // Nothing happens when no helper list exists.
        if (m_aEventSinkHelpers != null) {
          int iMax = m_aEventSinkHelpers.Count;
          for (int i = 0; i < iMax; ++i) {
            IVMVirtualMachineEvents_SinkHelper vmVirtualMachineEvents_SinkHelper = (IVMVirtualMachineEvents_SinkHelper)m_aEventSinkHelpers[i];
            // Matches on the triple-fault delegate only.
            if (vmVirtualMachineEvents_SinkHelper.m_OnTripleFaultDelegate != null && vmVirtualMachineEvents_SinkHelper.m_OnTripleFaultDelegate.Equals(handler)) {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(vmVirtualMachineEvents_SinkHelper.m_dwCookie);

              // Cleanup if needed.
              if (iMax <= 1) {
                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
              }

              break;
            }
          }
        }
      } finally {
        if (lockTaken) {
          global::System.Threading.Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// An event can be subscribed using the += operator with a delegate. This is 
    /// called 0 or more times by wrapper.
    /// </summary>
    public void add_OnHeartbeatStopped(IVMVirtualMachineEvents_OnHeartbeatStoppedEventHandler handler) {
      bool lockTaken = false;
      try {
        global::System.Threading.Monitor.Enter(this, ref lockTaken);
        // Same lazy setup as the other add_ accessors.
        if (m_ConnectionPoint == null) {
          Init();
        }
        IVMVirtualMachineEvents_SinkHelper vmVirtualMachineEvents_SinkHelper = new IVMVirtualMachineEvents_SinkHelper();
        int dwCookie = 0;
        // Advise takes the helper as the sink object.
        m_ConnectionPoint.Advise(vmVirtualMachineEvents_SinkHelper, out dwCookie);
        vmVirtualMachineEvents_SinkHelper.m_dwCookie = dwCookie;
        // This helper will react to a stopped heartbeat only.
        vmVirtualMachineEvents_SinkHelper.m_OnHeartbeatStoppedDelegate = handler;
        m_aEventSinkHelpers.Add(vmVirtualMachineEvents_SinkHelper);
      } finally {
        if (lockTaken) {
          global::System.Threading.Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// An event can be unsubscribed using the -= operator with a delegate. 
    /// This method is called 0 or more times by wrapper.
    /// </summary>
    public void remove_OnHeartbeatStopped(IVMVirtualMachineEvents_OnHeartbeatStoppedEventHandler handler) {
      bool lockTaken = false;
      try {
        global::System.Threading.Monitor.Enter(this, ref lockTaken);
        // Nothing happens when no helper list exists.
        if (m_aEventSinkHelpers != null) {
          int iMax = m_aEventSinkHelpers.Count;
          for (int i = 0; i < iMax; ++i) {
            IVMVirtualMachineEvents_SinkHelper vmVirtualMachineEvents_SinkHelper = (IVMVirtualMachineEvents_SinkHelper)m_aEventSinkHelpers[i];
            // Matches on the heartbeat-stopped delegate only.
            if (vmVirtualMachineEvents_SinkHelper.m_OnHeartbeatStoppedDelegate != null && vmVirtualMachineEvents_SinkHelper.m_OnHeartbeatStoppedDelegate.Equals(handler)) {
              m_aEventSinkHelpers.RemoveAt(i);
              // Unadvise uses the cookie recorded when this helper was added.
              m_ConnectionPoint.Unadvise(vmVirtualMachineEvents_SinkHelper.m_dwCookie);

              // Cleanup if needed.
              if (iMax <= 1) {
                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
              }

              break;
            }
          }
        }
      } finally {
        if (lockTaken) {
          global::System.Threading.Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// An event can be subscribed using the += operator with a delegate. This is 
    /// called 0 or more times by wrapper.
    /// </summary>
    public void add_OnConfigurationChanged(IVMVirtualMachineEvents_OnConfigurationChangedEventHandler handler) {
      bool lockTaken = false;
      try {
        global::System.Threading.Monitor.Enter(this, ref lockTaken);
        // Same lazy setup as the other add_ accessors.
        if (m_ConnectionPoint == null) {
          Init();
        }
        IVMVirtualMachineEvents_SinkHelper vmVirtualMachineEvents_SinkHelper = new IVMVirtualMachineEvents_SinkHelper();
        int dwCookie = 0;
        // A new cookie for this subscription.
        m_ConnectionPoint.Advise(vmVirtualMachineEvents_SinkHelper, out dwCookie);
        vmVirtualMachineEvents_SinkHelper.m_dwCookie = dwCookie;
        // This helper will react to configuration changes only.
        vmVirtualMachineEvents_SinkHelper.m_OnConfigurationChangedDelegate = handler;
        m_aEventSinkHelpers.Add(vmVirtualMachineEvents_SinkHelper);
      } finally {
        if (lockTaken) {
          global::System.Threading.Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// An event can be unsubscribed using the -= operator with a delegate. 
    /// This method is called 0 or more times by wrapper.
    /// </summary>
    public void remove_OnConfigurationChanged(IVMVirtualMachineEvents_OnConfigurationChangedEventHandler handler) {
      bool lockTaken = false;
      try {
        global::System.Threading.Monitor.Enter(this, ref lockTaken);
        // Nothing happens when no helper list exists.
        if (m_aEventSinkHelpers != null) {
          int iMax = m_aEventSinkHelpers.Count;
          for (int i = 0; i < iMax; ++i) {
            IVMVirtualMachineEvents_SinkHelper vmVirtualMachineEvents_SinkHelper = (IVMVirtualMachineEvents_SinkHelper)m_aEventSinkHelpers[i];
            // Matches on the configuration-changed delegate only.
            if (vmVirtualMachineEvents_SinkHelper.m_OnConfigurationChangedDelegate != null && vmVirtualMachineEvents_SinkHelper.m_OnConfigurationChangedDelegate.Equals(handler)) {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(vmVirtualMachineEvents_SinkHelper.m_dwCookie);

              // Cleanup if needed.
              if (iMax <= 1) {
                // Released only after the final helper of any event is removed.
                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
              }

              break;
            }
          }
        }
      } finally {
        if (lockTaken) {
          global::System.Threading.Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// An event can be subscribed using the += operator with a delegate. This is 
    /// called 0 or more times by wrapper.
    /// </summary>
    public void add_OnEnhancedVideoModeChanged(IVMVirtualMachineEvents_OnEnhancedVideoModeChangedEventHandler handler) {
      bool lockTaken = false;
      try {
        global::System.Threading.Monitor.Enter(this, ref lockTaken);
        // Same lazy setup as the other add_ accessors.
        if (m_ConnectionPoint == null) {
          Init();
        }
        IVMVirtualMachineEvents_SinkHelper vmVirtualMachineEvents_SinkHelper = new IVMVirtualMachineEvents_SinkHelper();
        int dwCookie = 0;
        // A new advise for each subscription.
        m_ConnectionPoint.Advise(vmVirtualMachineEvents_SinkHelper, out dwCookie);
        vmVirtualMachineEvents_SinkHelper.m_dwCookie = dwCookie;
        // This helper will react to enhanced video mode changes only.
        vmVirtualMachineEvents_SinkHelper.m_OnEnhancedVideoModeChangedDelegate = handler;
        m_aEventSinkHelpers.Add(vmVirtualMachineEvents_SinkHelper);
      } finally {
        if (lockTaken) {
          global::System.Threading.Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// An event can be unsubscribed using the -= operator with a delegate. 
    /// This method is called 0 or more times by wrapper.
    /// </summary>
    public void remove_OnEnhancedVideoModeChanged(IVMVirtualMachineEvents_OnEnhancedVideoModeChangedEventHandler handler) {
      bool lockTaken = false;
      try {
        global::System.Threading.Monitor.Enter(this, ref lockTaken);
        // Nothing happens when no helper list exists.
        if (m_aEventSinkHelpers != null) {
          int iMax = m_aEventSinkHelpers.Count;
          for (int i = 0; i < iMax; ++i) {
            IVMVirtualMachineEvents_SinkHelper vmVirtualMachineEvents_SinkHelper = (IVMVirtualMachineEvents_SinkHelper)m_aEventSinkHelpers[i];
            // Matches on the enhanced-video-mode delegate only.
            if (vmVirtualMachineEvents_SinkHelper.m_OnEnhancedVideoModeChangedDelegate != null && vmVirtualMachineEvents_SinkHelper.m_OnEnhancedVideoModeChangedDelegate.Equals(handler)) {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(vmVirtualMachineEvents_SinkHelper.m_dwCookie);

              // Cleanup if needed.
              if (iMax <= 1) {
                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                // A null list marks the provider as holding no subscriptions.
                m_aEventSinkHelpers = null;
              }

              break;
            }
          }
        }
      } finally {
        if (lockTaken) {
          global::System.Threading.Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// An event can be subscribed using the += operator with a delegate. This is 
    /// called 0 or more times by wrapper.
    /// </summary>
    public void add_OnAdditionsUninstalled(IVMVirtualMachineEvents_OnAdditionsUninstalledEventHandler handler) {
      bool lockTaken = false;
      try {
        global::System.Threading.Monitor.Enter(this, ref lockTaken);
        // Same lazy setup as the other add_ accessors.
        if (m_ConnectionPoint == null) {
          Init();
        }
        IVMVirtualMachineEvents_SinkHelper vmVirtualMachineEvents_SinkHelper = new IVMVirtualMachineEvents_SinkHelper();
        int dwCookie = 0;
        // A new advise and cookie for this helper.
        m_ConnectionPoint.Advise(vmVirtualMachineEvents_SinkHelper, out dwCookie);
        vmVirtualMachineEvents_SinkHelper.m_dwCookie = dwCookie;
        // This helper will react to additions being uninstalled only.
        vmVirtualMachineEvents_SinkHelper.m_OnAdditionsUninstalledDelegate = handler;
        m_aEventSinkHelpers.Add(vmVirtualMachineEvents_SinkHelper);
      } finally {
        if (lockTaken) {
          global::System.Threading.Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// An event can be unsubscribed using the -= operator with a delegate. 
    /// This method is called 0 or more times by wrapper.
    /// </summary>
    public void remove_OnAdditionsUninstalled(IVMVirtualMachineEvents_OnAdditionsUninstalledEventHandler handler) {
      bool lockTaken = false;
      try {
        global::System.Threading.Monitor.Enter(this, ref lockTaken);
        // Nothing happens when no helper list exists.
        if (m_aEventSinkHelpers != null) {
          int iMax = m_aEventSinkHelpers.Count;
          for (int i = 0; i < iMax; ++i) {
            IVMVirtualMachineEvents_SinkHelper vmVirtualMachineEvents_SinkHelper = (IVMVirtualMachineEvents_SinkHelper)m_aEventSinkHelpers[i];
            // Matches on the additions-uninstalled delegate only.
            if (vmVirtualMachineEvents_SinkHelper.m_OnAdditionsUninstalledDelegate != null && vmVirtualMachineEvents_SinkHelper.m_OnAdditionsUninstalledDelegate.Equals(handler)) {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(vmVirtualMachineEvents_SinkHelper.m_dwCookie);

              // Cleanup if needed.
              if (iMax <= 1) {
                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
              }

              break;
            }
          }
        }
      } finally {
        if (lockTaken) {
          global::System.Threading.Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// An event can be subscribed using the += operator with a delegate. This is 
    /// called 0 or more times by wrapper.
    /// </summary>
    public void add_OnAdditionsAvailable(IVMVirtualMachineEvents_OnAdditionsAvailableEventHandler handler) {
      bool lockTaken = false;
      try {
        global::System.Threading.Monitor.Enter(this, ref lockTaken);
        // Same lazy setup as the other add_ accessors.
        if (m_ConnectionPoint == null) {
          Init();
        }
        IVMVirtualMachineEvents_SinkHelper vmVirtualMachineEvents_SinkHelper = new IVMVirtualMachineEvents_SinkHelper();
        int dwCookie = 0;
        // A new advise and cookie for this helper.
        m_ConnectionPoint.Advise(vmVirtualMachineEvents_SinkHelper, out dwCookie);
        vmVirtualMachineEvents_SinkHelper.m_dwCookie = dwCookie;
        // This helper will react to additions becoming available only.
        vmVirtualMachineEvents_SinkHelper.m_OnAdditionsAvailableDelegate = handler;
        m_aEventSinkHelpers.Add(vmVirtualMachineEvents_SinkHelper);
      } finally {
        if (lockTaken) {
          global::System.Threading.Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// An event can be unsubscribed using the -= operator with a delegate. 
    /// This method is called 0 or more times by wrapper.
    /// </summary>
    public void remove_OnAdditionsAvailable(IVMVirtualMachineEvents_OnAdditionsAvailableEventHandler handler) {
      bool lockTaken = false;
      try {
        global::System.Threading.Monitor.Enter(this, ref lockTaken);
        // Nothing happens when no helper list exists.
        if (m_aEventSinkHelpers != null) {
          int iMax = m_aEventSinkHelpers.Count;
          for (int i = 0; i < iMax; ++i) {
            IVMVirtualMachineEvents_SinkHelper vmVirtualMachineEvents_SinkHelper = (IVMVirtualMachineEvents_SinkHelper)m_aEventSinkHelpers[i];
            // Matches on the additions-available delegate only.
            if (vmVirtualMachineEvents_SinkHelper.m_OnAdditionsAvailableDelegate != null && vmVirtualMachineEvents_SinkHelper.m_OnAdditionsAvailableDelegate.Equals(handler)) {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(vmVirtualMachineEvents_SinkHelper.m_dwCookie);

              // Cleanup if needed.
              if (iMax <= 1) {
                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
              }

              break;
            }
          }
        }
      } finally {
        if (lockTaken) {
          global::System.Threading.Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// An event can be subscribed using the += operator with a delegate. This is 
    /// called 0 or more times by wrapper.
    /// </summary>
    public void add_OnGuestShutdown(IVMVirtualMachineEvents_OnGuestShutdownEventHandler handler) {
      bool lockTaken = false;
      try {
        global::System.Threading.Monitor.Enter(this, ref lockTaken);
        // Same lazy setup as the other add_ accessors.
        if (m_ConnectionPoint == null) {
          Init();
        }
        IVMVirtualMachineEvents_SinkHelper vmVirtualMachineEvents_SinkHelper = new IVMVirtualMachineEvents_SinkHelper();
        int dwCookie = 0;
        // A new advise and cookie for this helper.
        m_ConnectionPoint.Advise(vmVirtualMachineEvents_SinkHelper, out dwCookie);
        vmVirtualMachineEvents_SinkHelper.m_dwCookie = dwCookie;
        // This helper will react to guest shutdown only.
        vmVirtualMachineEvents_SinkHelper.m_OnGuestShutdownDelegate = handler;
        m_aEventSinkHelpers.Add(vmVirtualMachineEvents_SinkHelper);
      } finally {
        if (lockTaken) {
          global::System.Threading.Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// An event can be unsubscribed using the -= operator with a delegate. 
    /// This method is called 0 or more times by wrapper.
    /// </summary>
    public void remove_OnGuestShutdown(IVMVirtualMachineEvents_OnGuestShutdownEventHandler handler) {
      bool lockTaken = false;
      try {
        global::System.Threading.Monitor.Enter(this, ref lockTaken);
        // Nothing happens when no helper list exists.
        if (m_aEventSinkHelpers != null) {
          int iMax = m_aEventSinkHelpers.Count;
          for (int i = 0; i < iMax; ++i) {
            IVMVirtualMachineEvents_SinkHelper vmVirtualMachineEvents_SinkHelper = (IVMVirtualMachineEvents_SinkHelper)m_aEventSinkHelpers[i];
            // Matches on the guest-shutdown delegate only.
            if (vmVirtualMachineEvents_SinkHelper.m_OnGuestShutdownDelegate != null && vmVirtualMachineEvents_SinkHelper.m_OnGuestShutdownDelegate.Equals(handler)) {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(vmVirtualMachineEvents_SinkHelper.m_dwCookie);

              // Cleanup if needed.
              if (iMax <= 1) {
                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
              }

              break;
            }
          }
        }
      } finally {
        if (lockTaken) {
          global::System.Threading.Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// An event can be subscribed using the += operator with a delegate. This is 
    /// called 0 or more times by wrapper.
    /// </summary>
    public void add_OnGuestLogoff(IVMVirtualMachineEvents_OnGuestLogoffEventHandler handler) {
      bool lockTaken = false;
      try {
        global::System.Threading.Monitor.Enter(this, ref lockTaken);
        // Same lazy setup as the other add_ accessors.
        if (m_ConnectionPoint == null) {
          Init();
        }
        IVMVirtualMachineEvents_SinkHelper vmVirtualMachineEvents_SinkHelper = new IVMVirtualMachineEvents_SinkHelper();
        int dwCookie = 0;
        // A new advise and cookie for this helper.
        m_ConnectionPoint.Advise(vmVirtualMachineEvents_SinkHelper, out dwCookie);
        vmVirtualMachineEvents_SinkHelper.m_dwCookie = dwCookie;
        // This helper will react to guest logoff only.
        vmVirtualMachineEvents_SinkHelper.m_OnGuestLogoffDelegate = handler;
        m_aEventSinkHelpers.Add(vmVirtualMachineEvents_SinkHelper);
      } finally {
        if (lockTaken) {
          global::System.Threading.Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// An event can be unsubscribed using the -= operator with a delegate. 
    /// This method is called 0 or more times by wrapper.
    /// </summary>
    public void remove_OnGuestLogoff(IVMVirtualMachineEvents_OnGuestLogoffEventHandler handler) {
      bool lockTaken = false;
      try {
        global::System.Threading.Monitor.Enter(this, ref lockTaken);
        // Nothing happens when no helper list exists.
        if (m_aEventSinkHelpers != null) {
          int iMax = m_aEventSinkHelpers.Count;
          for (int i = 0; i < iMax; ++i) {
            IVMVirtualMachineEvents_SinkHelper vmVirtualMachineEvents_SinkHelper = (IVMVirtualMachineEvents_SinkHelper)m_aEventSinkHelpers[i];
            // Matches on the guest-logoff delegate only.
            if (vmVirtualMachineEvents_SinkHelper.m_OnGuestLogoffDelegate != null && vmVirtualMachineEvents_SinkHelper.m_OnGuestLogoffDelegate.Equals(handler)) {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(vmVirtualMachineEvents_SinkHelper.m_dwCookie);

              // Cleanup if needed.
              if (iMax <= 1) {
                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
              }

              break;
            }
          }
        }
      } finally {
        if (lockTaken) {
          global::System.Threading.Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// An event can be subscribed using the += operator with a delegate. This is 
    /// called 0 or more times by wrapper.
    /// </summary>
    public void add_OnDiskOutOfSpace(IVMVirtualMachineEvents_OnDiskOutOfSpaceEventHandler handler) {
      bool lockTaken = false;
      try {
        global::System.Threading.Monitor.Enter(this, ref lockTaken);
        // Same lazy setup as the other add_ accessors.
        if (m_ConnectionPoint == null) {
          Init();
        }
        IVMVirtualMachineEvents_SinkHelper vmVirtualMachineEvents_SinkHelper = new IVMVirtualMachineEvents_SinkHelper();
        int dwCookie = 0;
        // A new advise and cookie for this helper.
        m_ConnectionPoint.Advise(vmVirtualMachineEvents_SinkHelper, out dwCookie);
        vmVirtualMachineEvents_SinkHelper.m_dwCookie = dwCookie;
        // This helper will react to disk space reports only.
        vmVirtualMachineEvents_SinkHelper.m_OnDiskOutOfSpaceDelegate = handler;
        m_aEventSinkHelpers.Add(vmVirtualMachineEvents_SinkHelper);
      } finally {
        if (lockTaken) {
          global::System.Threading.Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// An event can be unsubscribed using the -= operator with a delegate. 
    /// This method is called 0 or more times by wrapper.
    /// </summary>
    public void remove_OnDiskOutOfSpace(IVMVirtualMachineEvents_OnDiskOutOfSpaceEventHandler handler) {
      bool lockTaken = false;
      try {
        global::System.Threading.Monitor.Enter(this, ref lockTaken);
        // Nothing happens when no helper list exists.
        if (m_aEventSinkHelpers != null) {
          int iMax = m_aEventSinkHelpers.Count;
          for (int i = 0; i < iMax; ++i) {
            IVMVirtualMachineEvents_SinkHelper vmVirtualMachineEvents_SinkHelper = (IVMVirtualMachineEvents_SinkHelper)m_aEventSinkHelpers[i];
            // Matches on the disk-out-of-space delegate only.
            if (vmVirtualMachineEvents_SinkHelper.m_OnDiskOutOfSpaceDelegate != null && vmVirtualMachineEvents_SinkHelper.m_OnDiskOutOfSpaceDelegate.Equals(handler)) {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(vmVirtualMachineEvents_SinkHelper.m_dwCookie);

              // Cleanup if needed.
              if (iMax <= 1) {
                // After this release, a later add_ of any event finds m_ConnectionPoint null and
                // calls Init again.
                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
              }

              break;
            }
          }
        }
      } finally {
        if (lockTaken) {
          global::System.Threading.Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// Only stores a weak reference; nothing is looked up or advised until the first add_ call.
    /// </summary>
    public IVMVirtualMachineEvents_EventProvider(object connectionPointContainer) {
      // The cast to IConnectionPointContainer happens here, so an object that does not implement
      // that interface fails at construction rather than at the first subscription.
      m_wkConnectionPointContainer = new global::System.WeakReference((global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)connectionPointContainer, false);
    }

    #region IDisposable Members

    /// <summary>
    /// Unlike the add_ and remove_ accessors, Dispose takes no lock on the provider.
    /// </summary>
    public void Dispose() {
      // Finalize this object.
      Finalize();

      // Suppress finalization to prevent it from being called twice.
      global::System.GC.SuppressFinalize(this);
    }
    #endregion
  }
}
// Microsoft.VirtualPC.Interop
