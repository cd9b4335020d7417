/*
 * Forwards COM connection-point events into .NET delegates and declares the COM interfaces for DVD
 * drives. Each event provider holds its connection point container by weak reference and finds the
 * connection point on the first add_ call. Every add_ call registers a fresh sink helper with
 * Advise, stores the cookie and the handler in it, and appends it to a list that all events of
 * that provider share. COM calls the sink, which forwards to its one delegate. A remove_ call
 * unregisters the first matching sink and releases the connection point when the last sink goes.
 */
namespace Microsoft.VirtualPC.Interop
{
 using System;
 using System.Runtime.CompilerServices;
 using System.Runtime.InteropServices;
 /// <summary>
 /// ClassInterfaceType.None exposes only the implemented event interface to COM, so the server
 /// reaches these forwarding methods through that interface alone.
 /// </summary>
 [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
 public sealed class IVMVirtualPCEvents_SinkHelper : IVMVirtualPCEvents
 {
  /// <summary>
  /// The provider sets exactly one of these four delegates on each sink and leaves the other three
  /// null. Every sink advised on the connection point receives every event of the interface. For
  /// example, with one service sink and one heartbeat sink, an OnHeartbeatStopped call reaches
  /// both, and only the second forwards it.
  /// </summary>
  public IVMVirtualPCEvents_OnServiceEventEventHandler m_OnServiceEventDelegate;
  public IVMVirtualPCEvents_OnVMStateChangeEventHandler m_OnVMStateChangeDelegate;
  public IVMVirtualPCEvents_OnEventLoggedEventHandler m_OnEventLoggedDelegate;
  public IVMVirtualPCEvents_OnHeartbeatStoppedEventHandler m_OnHeartbeatStoppedDelegate;
  /// <summary>
  /// Cookie returned by IConnectionPoint.Advise. The provider passes it back to Unadvise to detach
  /// exactly this sink, and it stays zero until the provider assigns it.
  /// </summary>
  public int m_dwCookie;
  /// <summary>
  /// Forwards only when this sink was created for service events. Otherwise the null check turns
  /// the call into a no-op.
  /// </summary>
  public void OnServiceEvent(int serviceEvent)
  {
   if (m_OnServiceEventDelegate != null)
   {
    m_OnServiceEventDelegate(serviceEvent);
   }
  }
  /// <summary>
  /// The name and the VMVMState value are passed to the handler unchanged.
  /// </summary>
  public void OnVMStateChange(string vmName, VMVMState vmState)
  {
   if (m_OnVMStateChangeDelegate != null)
   {
    m_OnVMStateChangeDelegate(vmName, vmState);
   }
  }
  /// <summary>
  /// Ignored unless the provider attached an event-logged handler to this sink.
  /// </summary>
  public void OnEventLogged(int eventId)
  {
   if (m_OnEventLoggedDelegate != null)
   {
    m_OnEventLoggedDelegate(eventId);
   }
  }
  /// <summary>
  /// Ignored unless this sink was created by add_OnHeartbeatStopped.
  /// </summary>
  public void OnHeartbeatStopped(string vmName)
  {
   if (m_OnHeartbeatStoppedDelegate != null)
   {
    m_OnHeartbeatStoppedDelegate(vmName);
   }
  }
  /// <summary>
  /// The constructor is internal, so callers outside this assembly cannot create sinks. The
  /// provider fills in the cookie and then one delegate after Advise succeeds.
  /// </summary>
  internal IVMVirtualPCEvents_SinkHelper()
  {
   m_dwCookie = 0;
   m_OnServiceEventDelegate = null;
   m_OnVMStateChangeDelegate = null;
   m_OnEventLoggedDelegate = null;
   m_OnHeartbeatStoppedDelegate = null;
  }
 }
 internal sealed partial class IVMVirtualPCEvents_EventProvider : IVMVirtualPCEvents_Event, IDisposable
 {
  /// <summary>
  /// A short weak reference (resurrection is not tracked), so the provider does not keep the
  /// container alive by itself. Init reads Target and needs the object to be still alive at that
  /// point.
  /// </summary>
  private System.WeakReference m_wkConnectionPointContainer;
  /// <summary>
  /// Sinks for all four events share this list, so its Count is the total number of registrations
  /// on the connection point. It is null before Init and after the last sink is removed.
  /// </summary>
  private System.Collections.ArrayList m_aEventSinkHelpers;
  /// <summary>
  /// The add_ methods treat null here as the signal to call Init. The field is null before the
  /// first add_ and again after the last remove_.
  /// </summary>
  private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
  /// <summary>
  /// Looks up the connection point for the IID built below and starts an empty sink list. Only add_
  /// methods call it, under the provider lock, so running it again after a teardown yields a fresh
  /// connection point and list.
  /// </summary>
  private void Init()
  {
   System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint;
   System.Guid IID_IVMVirtualPCEvents;
   connectionPoint = null;
   IID_IVMVirtualPCEvents = new System.Guid(new byte[] {241, 30, 237, 239, 9, 60, 247, 65, 169, 194, 126, 41, 250, 40, 108, 157});
   ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(m_wkConnectionPointContainer.Target)).FindConnectionPoint(ref IID_IVMVirtualPCEvents, out connectionPoint);
   // This is assigned only after FindConnectionPoint returns. If the lookup throws, both fields
   // stay as they were and the next add_ tries Init again.
   m_ConnectionPoint = connectionPoint;
   m_aEventSinkHelpers = new System.Collections.ArrayList();
  }
  /// <summary>
  /// Registers a new sink on every call, even for a handler that is already registered. Adding the
  /// same handler twice therefore yields two sinks and two invocations per event.
  /// </summary>
  public void add_OnServiceEvent(IVMVirtualPCEvents_OnServiceEventEventHandler handler)
  {
   IVMVirtualPCEvents_SinkHelper sinkHelper = null;
   int dwCookie = 0;
   // Locks on the provider instance. The same lock guards every add_ and remove_ method, which
   // keeps the Init check, the connection point and the shared list consistent.
   System.Threading.Monitor.Enter(this);
   try
   {
    if (m_ConnectionPoint == null)
    {
     Init();
    }
    sinkHelper = new IVMVirtualPCEvents_SinkHelper();
    dwCookie = 0;
    // If Advise throws, the sink is never listed, the list is unchanged, and the finally block
    // still releases the lock.
    m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
    sinkHelper.m_dwCookie = dwCookie;
    sinkHelper.m_OnServiceEventDelegate = handler;
    // Listing the sink keeps it reachable from managed code and lets remove_ find its cookie
    // later.
    m_aEventSinkHelpers.Add(sinkHelper);
   }
   finally
   {
    System.Threading.Monitor.Exit(this);
   }
  }
  /// <summary>
  /// Removes at most one registration: the first sink, in add order, whose service delegate equals
  /// the handler. If no sink matches, or the list is null, nothing changes.
  /// </summary>
  public void remove_OnServiceEvent(IVMVirtualPCEvents_OnServiceEventEventHandler handler)
  {
   int numListeners;
   int index;
   IVMVirtualPCEvents_SinkHelper sinkHelper;
   System.Threading.Monitor.Enter(this);
   try
   {
    if (m_aEventSinkHelpers != null)
    {
     // Total across all event kinds, captured before any removal. It decides below whether the
     // connection point is still in use.
     numListeners = m_aEventSinkHelpers.Count;
     index = 0;
     if (index < numListeners)
     {
      do
      {
       sinkHelper = (IVMVirtualPCEvents_SinkHelper)(m_aEventSinkHelpers[index]);
       // Delegate equality compares the target and the method, so a separately created delegate
       // for the same object and method still matches. Sinks made for other events hold a null
       // service delegate and are skipped.
       if ((sinkHelper.m_OnServiceEventDelegate != null) && (sinkHelper.m_OnServiceEventDelegate.Equals(handler)))
       {
        m_aEventSinkHelpers.RemoveAt(index);
        // Detaches only this sink, using the cookie that its Advise call returned.
        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
        // numListeners is the count before RemoveAt, so a value above 1 means other sinks remain.
        // Example: one service sink plus one VM-state sink gives 2; removing the service handler
        // breaks here and leaves the VM-state sink connected.
        if (numListeners > 1)
        {
         break;
        }
        // The removed sink was the only one. Releasing the runtime callable wrapper and clearing
        // both fields makes the next add_ call Init afresh.
        System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
        m_ConnectionPoint = null;
        m_aEventSinkHelpers = null;
        break;
       }
       // Reached only when there was no match. Every removal breaks out at once, so the index
       // never runs past the shortened list.
       index = index + 1;
      }
      while (index < numListeners);
     }
    }
   }
   finally
   {
    System.Threading.Monitor.Exit(this);
   }
  }
  /// <summary>
  /// Works like add_OnServiceEvent, but the new sink carries only the VM state-change handler.
  /// </summary>
  public void add_OnVMStateChange(IVMVirtualPCEvents_OnVMStateChangeEventHandler handler)
  {
   IVMVirtualPCEvents_SinkHelper sinkHelper = null;
   int dwCookie = 0;
   System.Threading.Monitor.Enter(this);
   try
   {
    if (m_ConnectionPoint == null)
    {
     Init();
    }
    sinkHelper = new IVMVirtualPCEvents_SinkHelper();
    dwCookie = 0;
    m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
    sinkHelper.m_dwCookie = dwCookie;
    sinkHelper.m_OnVMStateChangeDelegate = handler;
    m_aEventSinkHelpers.Add(sinkHelper);
   }
   finally
   {
    System.Threading.Monitor.Exit(this);
   }
  }
  /// <summary>
  /// Searches the shared list for a sink whose state-change delegate equals the handler. Sinks for
  /// the other three events count toward numListeners and keep the connection point alive.
  /// </summary>
  public void remove_OnVMStateChange(IVMVirtualPCEvents_OnVMStateChangeEventHandler handler)
  {
   int numListeners;
   int index;
   IVMVirtualPCEvents_SinkHelper sinkHelper;
   System.Threading.Monitor.Enter(this);
   try
   {
    if (m_aEventSinkHelpers != null)
    {
     numListeners = m_aEventSinkHelpers.Count;
     index = 0;
     if (index < numListeners)
     {
      do
      {
       sinkHelper = (IVMVirtualPCEvents_SinkHelper)(m_aEventSinkHelpers[index]);
       if ((sinkHelper.m_OnVMStateChangeDelegate != null) && (sinkHelper.m_OnVMStateChangeDelegate.Equals(handler)))
       {
        m_aEventSinkHelpers.RemoveAt(index);
        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
        if (numListeners > 1)
        {
         break;
        }
        System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
        m_ConnectionPoint = null;
        m_aEventSinkHelpers = null;
        break;
       }
       index = index + 1;
      }
      while (index < numListeners);
     }
    }
   }
   finally
   {
    System.Threading.Monitor.Exit(this);
   }
  }
  /// <summary>
  /// Each call advises one more sink that forwards only logged-event notifications.
  /// </summary>
  public void add_OnEventLogged(IVMVirtualPCEvents_OnEventLoggedEventHandler handler)
  {
   IVMVirtualPCEvents_SinkHelper sinkHelper = null;
   int dwCookie = 0;
   System.Threading.Monitor.Enter(this);
   try
   {
    if (m_ConnectionPoint == null)
    {
     Init();
    }
    sinkHelper = new IVMVirtualPCEvents_SinkHelper();
    dwCookie = 0;
    m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
    sinkHelper.m_dwCookie = dwCookie;
    sinkHelper.m_OnEventLoggedDelegate = handler;
    m_aEventSinkHelpers.Add(sinkHelper);
   }
   finally
   {
    System.Threading.Monitor.Exit(this);
   }
  }
  /// <summary>
  /// Removing the last event-logged handler releases the connection point only if no sinks for
  /// other events remain in the list.
  /// </summary>
  public void remove_OnEventLogged(IVMVirtualPCEvents_OnEventLoggedEventHandler handler)
  {
   int numListeners;
   int index;
   IVMVirtualPCEvents_SinkHelper sinkHelper;
   System.Threading.Monitor.Enter(this);
   try
   {
    if (m_aEventSinkHelpers != null)
    {
     numListeners = m_aEventSinkHelpers.Count;
     index = 0;
     if (index < numListeners)
     {
      do
      {
       sinkHelper = (IVMVirtualPCEvents_SinkHelper)(m_aEventSinkHelpers[index]);
       if ((sinkHelper.m_OnEventLoggedDelegate != null) && (sinkHelper.m_OnEventLoggedDelegate.Equals(handler)))
       {
        m_aEventSinkHelpers.RemoveAt(index);
        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
        if (numListeners > 1)
        {
         break;
        }
        System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
        m_ConnectionPoint = null;
        m_aEventSinkHelpers = null;
        break;
       }
       index = index + 1;
      }
      while (index < numListeners);
     }
    }
   }
   finally
   {
    System.Threading.Monitor.Exit(this);
   }
  }
  /// <summary>
  /// Same pattern as the other add_ methods. The handler receives the VM name from
  /// OnHeartbeatStopped.
  /// </summary>
  public void add_OnHeartbeatStopped(IVMVirtualPCEvents_OnHeartbeatStoppedEventHandler handler)
  {
   IVMVirtualPCEvents_SinkHelper sinkHelper = null;
   int dwCookie = 0;
   System.Threading.Monitor.Enter(this);
   try
   {
    if (m_ConnectionPoint == null)
    {
     Init();
    }
    sinkHelper = new IVMVirtualPCEvents_SinkHelper();
    dwCookie = 0;
    m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
    sinkHelper.m_dwCookie = dwCookie;
    sinkHelper.m_OnHeartbeatStoppedDelegate = handler;
    m_aEventSinkHelpers.Add(sinkHelper);
   }
   finally
   {
    System.Threading.Monitor.Exit(this);
   }
  }
  /// <summary>
  /// Only the first matching heartbeat sink is unadvised. A handler added twice needs two remove
  /// calls.
  /// </summary>
  public void remove_OnHeartbeatStopped(IVMVirtualPCEvents_OnHeartbeatStoppedEventHandler handler)
  {
   int numListeners;
   int index;
   IVMVirtualPCEvents_SinkHelper sinkHelper;
   System.Threading.Monitor.Enter(this);
   try
   {
    if (m_aEventSinkHelpers != null)
    {
     numListeners = m_aEventSinkHelpers.Count;
     index = 0;
     if (index < numListeners)
     {
      do
      {
       sinkHelper = (IVMVirtualPCEvents_SinkHelper)(m_aEventSinkHelpers[index]);
       if ((sinkHelper.m_OnHeartbeatStoppedDelegate != null) && (sinkHelper.m_OnHeartbeatStoppedDelegate.Equals(handler)))
       {
        m_aEventSinkHelpers.RemoveAt(index);
        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
        if (numListeners > 1)
        {
         break;
        }
        System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
        m_ConnectionPoint = null;
        m_aEventSinkHelpers = null;
        break;
       }
       index = index + 1;
      }
      while (index < numListeners);
     }
    }
   }
   finally
   {
    System.Threading.Monitor.Exit(this);
   }
  }
  /// <summary>
  /// Only stores the container. The cast throws InvalidCastException if the object does not
  /// implement IConnectionPointContainer, and the connection point is looked up later, by the first
  /// add_.
  /// </summary>
  public IVMVirtualPCEvents_EventProvider(object ConnectionPointContainer)
  {
   m_wkConnectionPointContainer = new System.WeakReference((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)ConnectionPointContainer, false);
  }
  /// <summary>
  /// Calls Finalize directly and then SuppressFinalize, so the runtime does not finalize this
  /// object a second time.
  /// </summary>
  public void Dispose()
  {
   Finalize();
   System.GC.SuppressFinalize(this);
  }
 }
 /// <summary>
 /// Forwards media insert and eject callbacks for a DVD drive. The provider sets one of the two
 /// delegates per sink, so a sink made for inserts ignores ejects, and vice versa.
 /// </summary>
 [TypeLibType(TypeLibTypeFlags.FHidden), ClassInterface(ClassInterfaceType.None)]
 public sealed class IVMDVDDriveEvents_SinkHelper : IVMDVDDriveEvents
 {
  public IVMDVDDriveEvents_OnMediaInsertEventHandler m_OnMediaInsertDelegate;
  public IVMDVDDriveEvents_OnMediaEjectEventHandler m_OnMediaEjectDelegate;
  /// <summary>
  /// Set from Advise's out value and later handed to Unadvise.
  /// </summary>
  public int m_dwCookie;
  /// <summary>
  /// The media path is passed through unchanged, and only insert sinks forward it.
  /// </summary>
  public void OnMediaInsert(string mediaPath)
  {
   if (m_OnMediaInsertDelegate != null)
   {
    m_OnMediaInsertDelegate(mediaPath);
   }
  }
  /// <summary>
  /// Only sinks created by add_OnMediaEject have this delegate set.
  /// </summary>
  public void OnMediaEject(string mediaPath)
  {
   if (m_OnMediaEjectDelegate != null)
   {
    m_OnMediaEjectDelegate(mediaPath);
   }
  }
  /// <summary>
  /// Starts with no cookie and no handlers; the provider fills both in after Advise.
  /// </summary>
  internal IVMDVDDriveEvents_SinkHelper()
  {
   m_dwCookie = 0;
   m_OnMediaInsertDelegate = null;
   m_OnMediaEjectDelegate = null;
  }
 }
 internal sealed partial class IVMDVDDriveEvents_EventProvider : IVMDVDDriveEvents_Event, IDisposable
 {
  /// <summary>
  /// These fields have the same roles as in the VM events provider. The shared list's Count covers
  /// both insert and eject registrations.
  /// </summary>
  private System.WeakReference m_wkConnectionPointContainer;
  private System.Collections.ArrayList m_aEventSinkHelpers;
  private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
  /// <summary>
  /// Finds the connection point for the DVD drive event interface and resets the sink list. It runs
  /// lazily from an add_ method while the provider lock is held.
  /// </summary>
  private void Init()
  {
   System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint;
   System.Guid IID_IVMDVDDriveEvents;
   connectionPoint = null;
   IID_IVMDVDDriveEvents = new System.Guid(new byte[] {233, 216, 167, 194, 108, 231, 184, 78, 148, 247, 113, 165, 18, 45, 36, 155});
   ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(m_wkConnectionPointContainer.Target)).FindConnectionPoint(ref IID_IVMDVDDriveEvents, out connectionPoint);
   m_ConnectionPoint = connectionPoint;
   m_aEventSinkHelpers = new System.Collections.ArrayList();
  }
  /// <summary>
  /// Advises a new sink per call and records it in the shared list. Init runs first if there is no
  /// connection point yet.
  /// </summary>
  public void add_OnMediaInsert(IVMDVDDriveEvents_OnMediaInsertEventHandler handler)
  {
   IVMDVDDriveEvents_SinkHelper sinkHelper = null;
   int dwCookie = 0;
   System.Threading.Monitor.Enter(this);
   try
   {
    if (m_ConnectionPoint == null)
    {
     Init();
    }
    sinkHelper = new IVMDVDDriveEvents_SinkHelper();
    dwCookie = 0;
    m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
    sinkHelper.m_dwCookie = dwCookie;
    sinkHelper.m_OnMediaInsertDelegate = handler;
    m_aEventSinkHelpers.Add(sinkHelper);
   }
   finally
   {
    System.Threading.Monitor.Exit(this);
   }
  }
  /// <summary>
  /// Example: with one insert sink and one eject sink, numListeners is 2, so removing the insert
  /// handler unadvises it and keeps the connection point for the eject sink.
  /// </summary>
  public void remove_OnMediaInsert(IVMDVDDriveEvents_OnMediaInsertEventHandler handler)
  {
   int numListeners;
   int index;
   IVMDVDDriveEvents_SinkHelper sinkHelper;
   System.Threading.Monitor.Enter(this);
   try
   {
    if (m_aEventSinkHelpers != null)
    {
     numListeners = m_aEventSinkHelpers.Count;
     index = 0;
     if (index < numListeners)
     {
      do
      {
       sinkHelper = (IVMDVDDriveEvents_SinkHelper)(m_aEventSinkHelpers[index]);
       if ((sinkHelper.m_OnMediaInsertDelegate != null) && (sinkHelper.m_OnMediaInsertDelegate.Equals(handler)))
       {
        m_aEventSinkHelpers.RemoveAt(index);
        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
        if (numListeners > 1)
        {
         break;
        }
        System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
        m_ConnectionPoint = null;
        m_aEventSinkHelpers = null;
        break;
       }
       index = index + 1;
      }
      while (index < numListeners);
     }
    }
   }
   finally
   {
    System.Threading.Monitor.Exit(this);
   }
  }
  /// <summary>
  /// The eject counterpart of add_OnMediaInsert: it registers one sink per handler.
  /// </summary>
  public void add_OnMediaEject(IVMDVDDriveEvents_OnMediaEjectEventHandler handler)
  {
   IVMDVDDriveEvents_SinkHelper sinkHelper = null;
   int dwCookie = 0;
   System.Threading.Monitor.Enter(this);
   try
   {
    if (m_ConnectionPoint == null)
    {
     Init();
    }
    sinkHelper = new IVMDVDDriveEvents_SinkHelper();
    dwCookie = 0;
    m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
    sinkHelper.m_dwCookie = dwCookie;
    sinkHelper.m_OnMediaEjectDelegate = handler;
    m_aEventSinkHelpers.Add(sinkHelper);
   }
   finally
   {
    System.Threading.Monitor.Exit(this);
   }
  }
  /// <summary>
  /// When the eject sink being removed was the only entry, the connection point is released and
  /// both fields are nulled.
  /// </summary>
  public void remove_OnMediaEject(IVMDVDDriveEvents_OnMediaEjectEventHandler handler)
  {
   int numListeners;
   int index;
   IVMDVDDriveEvents_SinkHelper sinkHelper;
   System.Threading.Monitor.Enter(this);
   try
   {
    if (m_aEventSinkHelpers != null)
    {
     numListeners = m_aEventSinkHelpers.Count;
     index = 0;
     if (index < numListeners)
     {
      do
      {
       sinkHelper = (IVMDVDDriveEvents_SinkHelper)(m_aEventSinkHelpers[index]);
       if ((sinkHelper.m_OnMediaEjectDelegate != null) && (sinkHelper.m_OnMediaEjectDelegate.Equals(handler)))
       {
        m_aEventSinkHelpers.RemoveAt(index);
        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
        if (numListeners > 1)
        {
         break;
        }
        System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
        m_ConnectionPoint = null;
        m_aEventSinkHelpers = null;
        break;
       }
       index = index + 1;
      }
      while (index < numListeners);
     }
    }
   }
   finally
   {
    System.Threading.Monitor.Exit(this);
   }
  }
  /// <summary>
  /// Holds the container weakly. Nothing is advised until the first handler is added.
  /// </summary>
  public IVMDVDDriveEvents_EventProvider(object ConnectionPointContainer)
  {
   m_wkConnectionPointContainer = new System.WeakReference((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)ConnectionPointContainer, false);
  }
  /// <summary>
  /// Suppressing finalization after the direct Finalize call prevents the runtime from running it
  /// again.
  /// </summary>
  public void Dispose()
  {
   Finalize();
   System.GC.SuppressFinalize(this);
  }
 }
 /// <summary>
 /// Floppy counterpart of the DVD sink: the provider sets either the insert delegate or the eject
 /// delegate, never both.
 /// </summary>
 [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
 public sealed class IVMFloppyDriveEvents_SinkHelper : IVMFloppyDriveEvents
 {
  public IVMFloppyDriveEvents_OnMediaInsertEventHandler m_OnMediaInsertDelegate;
  public IVMFloppyDriveEvents_OnMediaEjectEventHandler m_OnMediaEjectDelegate;
  /// <summary>
  /// Advise cookie; Unadvise uses it to detach this sink.
  /// </summary>
  public int m_dwCookie;
  /// <summary>
  /// Does nothing unless this sink was created for media inserts.
  /// </summary>
  public void OnMediaInsert(string mediaPath)
  {
   if (m_OnMediaInsertDelegate != null)
   {
    m_OnMediaInsertDelegate(mediaPath);
   }
  }
  /// <summary>
  /// Forwards the ejected media path only on eject sinks.
  /// </summary>
  public void OnMediaEject(string mediaPath)
  {
   if (m_OnMediaEjectDelegate != null)
   {
    m_OnMediaEjectDelegate(mediaPath);
   }
  }
  /// <summary>
  /// Reachable only from this assembly; the provider assigns the cookie and the delegate
  /// afterwards.
  /// </summary>
  internal IVMFloppyDriveEvents_SinkHelper()
  {
   m_dwCookie = 0;
   m_OnMediaInsertDelegate = null;
   m_OnMediaEjectDelegate = null;
  }
 }
 internal sealed partial class IVMFloppyDriveEvents_EventProvider : IVMFloppyDriveEvents_Event, IDisposable
 {
  /// <summary>
  /// Same layout as the DVD provider: a weakly held container, one sink list shared by insert and
  /// eject handlers, and a lazily found connection point.
  /// </summary>
  private System.WeakReference m_wkConnectionPointContainer;
  private System.Collections.ArrayList m_aEventSinkHelpers;
  private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
  /// <summary>
  /// Looks up the floppy drive event connection point and starts an empty sink list. It is called
  /// only when the connection point is null.
  /// </summary>
  private void Init()
  {
   System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint;
   System.Guid IID_IVMFloppyDriveEvents;
   connectionPoint = null;
   IID_IVMFloppyDriveEvents = new System.Guid(new byte[] {1, 52, 237, 169, 9, 78, 119, 65, 134, 236, 161, 59, 249, 250, 125, 78});
   ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(m_wkConnectionPointContainer.Target)).FindConnectionPoint(ref IID_IVMFloppyDriveEvents, out connectionPoint);
   m_ConnectionPoint = connectionPoint;
   m_aEventSinkHelpers = new System.Collections.ArrayList();
  }
  /// <summary>
  /// Each call adds an independently advised sink, so one event reaches every registered insert
  /// handler once per registration.
  /// </summary>
  public void add_OnMediaInsert(IVMFloppyDriveEvents_OnMediaInsertEventHandler handler)
  {
   IVMFloppyDriveEvents_SinkHelper sinkHelper = null;
   int dwCookie = 0;
   System.Threading.Monitor.Enter(this);
   try
   {
    if (m_ConnectionPoint == null)
    {
     Init();
    }
    sinkHelper = new IVMFloppyDriveEvents_SinkHelper();
    dwCookie = 0;
    m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
    sinkHelper.m_dwCookie = dwCookie;
    sinkHelper.m_OnMediaInsertDelegate = handler;
    m_aEventSinkHelpers.Add(sinkHelper);
   }
   finally
   {
    System.Threading.Monitor.Exit(this);
   }
  }
  /// <summary>
  /// Removes the first insert sink whose delegate equals the handler. Handlers that were never
  /// added leave the list untouched.
  /// </summary>
  public void remove_OnMediaInsert(IVMFloppyDriveEvents_OnMediaInsertEventHandler handler)
  {
   int numListeners;
   int index;
   IVMFloppyDriveEvents_SinkHelper sinkHelper;
   System.Threading.Monitor.Enter(this);
   try
   {
    if (m_aEventSinkHelpers != null)
    {
     numListeners = m_aEventSinkHelpers.Count;
     index = 0;
     if (index < numListeners)
     {
      do
      {
       sinkHelper = (IVMFloppyDriveEvents_SinkHelper)(m_aEventSinkHelpers[index]);
       if ((sinkHelper.m_OnMediaInsertDelegate != null) && (sinkHelper.m_OnMediaInsertDelegate.Equals(handler)))
       {
        m_aEventSinkHelpers.RemoveAt(index);
        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
        if (numListeners > 1)
        {
         break;
        }
        System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
        m_ConnectionPoint = null;
        m_aEventSinkHelpers = null;
        break;
       }
       index = index + 1;
      }
      while (index < numListeners);
     }
    }
   }
   finally
   {
    System.Threading.Monitor.Exit(this);
   }
  }
  /// <summary>
  /// Advises a sink holding only the eject handler and appends it to the shared list.
  /// </summary>
  public void add_OnMediaEject(IVMFloppyDriveEvents_OnMediaEjectEventHandler handler)
  {
   IVMFloppyDriveEvents_SinkHelper sinkHelper = null;
   int dwCookie = 0;
   System.Threading.Monitor.Enter(this);
   try
   {
    if (m_ConnectionPoint == null)
    {
     Init();
    }
    sinkHelper = new IVMFloppyDriveEvents_SinkHelper();
    dwCookie = 0;
    m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
    sinkHelper.m_dwCookie = dwCookie;
    sinkHelper.m_OnMediaEjectDelegate = handler;
    m_aEventSinkHelpers.Add(sinkHelper);
   }
   finally
   {
    System.Threading.Monitor.Exit(this);
   }
  }
  /// <summary>
  /// Teardown happens only when the count taken before removal was exactly 1, meaning the list is
  /// now empty.
  /// </summary>
  public void remove_OnMediaEject(IVMFloppyDriveEvents_OnMediaEjectEventHandler handler)
  {
   int numListeners;
   int index;
   IVMFloppyDriveEvents_SinkHelper sinkHelper;
   System.Threading.Monitor.Enter(this);
   try
   {
    if (m_aEventSinkHelpers != null)
    {
     numListeners = m_aEventSinkHelpers.Count;
     index = 0;
     if (index < numListeners)
     {
      do
      {
       sinkHelper = (IVMFloppyDriveEvents_SinkHelper)(m_aEventSinkHelpers[index]);
       if ((sinkHelper.m_OnMediaEjectDelegate != null) && (sinkHelper.m_OnMediaEjectDelegate.Equals(handler)))
       {
        m_aEventSinkHelpers.RemoveAt(index);
        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
        if (numListeners > 1)
        {
         break;
        }
        System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
        m_ConnectionPoint = null;
        m_aEventSinkHelpers = null;
        break;
       }
       index = index + 1;
      }
      while (index < numListeners);
     }
    }
   }
   finally
   {
    System.Threading.Monitor.Exit(this);
   }
  }
  /// <summary>
  /// The constructor does no COM calls; the connection point is found later, when the first handler
  /// is added.
  /// </summary>
  public IVMFloppyDriveEvents_EventProvider(object ConnectionPointContainer)
  {
   m_wkConnectionPointContainer = new System.WeakReference((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)ConnectionPointContainer, false);
  }
  /// <summary>
  /// Runs the finalization logic immediately and removes the object from the finalization queue.
  /// </summary>
  public void Dispose()
  {
   Finalize();
   System.GC.SuppressFinalize(this);
  }
 }
 /// <summary>
 /// Dual DVD drive interface. Late-bound callers reach the methods through the listed DispIds, and
 /// early-bound calls go through the vtable.
 /// </summary>
 [ComImport, Guid("B96328F6-6732-437D-A00D-FFA47E43971C"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
 public interface IVMDVDDrive
 {
  [DispId(0x60020000), MethodImpl(MethodImplOptions.InternalCall)]
  void SetBusLocation([In] int BusNumber, [In] int DeviceNumber);
  /// <summary>
  /// The path is marshaled as a BSTR. ReleaseImage is the matching call that takes no arguments.
  /// </summary>
  [DispId(0x60020003), MethodImpl(MethodImplOptions.InternalCall)]
  void AttachImage([MarshalAs(UnmanagedType.BStr), In] string imagePath);
  [DispId(0x60020004), MethodImpl(MethodImplOptions.InternalCall)]
  void ReleaseImage();
  /// <summary>
  /// The drive letter is passed as a BSTR string; ReleaseHostDrive takes no arguments.
  /// </summary>
  [DispId(0x60020006), MethodImpl(MethodImplOptions.InternalCall)]
  void AttachHostDrive([MarshalAs(UnmanagedType.BStr), In] string driveLetter);
  [DispId(0x60020007), MethodImpl(MethodImplOptions.InternalCall)]
  void ReleaseHostDrive();
  int BusNumber { get; }
  int DeviceNumber { get; }
  VMDVDDriveAttachmentType Attachment { get; }
  string ImageFile { get; }
  string HostDriveLetter { get; }
 }
 /// <summary>
 /// Collection of DVD drives. Count and the indexer are read-only.
 /// </summary>
 [ComImport, Guid("BC86E297-E55F-4742-9614-AD11D3131F68"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
 public interface IVMDVDDriveCollection : System.Collections.IEnumerable
 {
  [DispId(0x60020000)]
  int Count {
   [DispId(0x60020000), MethodImpl(MethodImplOptions.InternalCall)]
   get;
  }
  /// <summary>
  /// DispId 0 makes the indexer the default member, so late-bound callers can index the collection
  /// directly.
  /// </summary>
  [DispId(0)]
  VMDVDDrive this[[In] int index] {
   [DispId(0), MethodImpl(MethodImplOptions.InternalCall)]
   [return: MarshalAs(UnmanagedType.Interface)]
   get;
  }
  /// <summary>
  /// DispId -4 is DISPID_NEWENUM. The custom marshaler wraps the COM enumerator as a .NET
  /// IEnumerator so that foreach works, and FRestricted hides this member from late-bound browsing.
  /// </summary>
  [TypeLibFunc(TypeLibFuncFlags.FRestricted), DispId(-4), MethodImpl(MethodImplOptions.InternalCall)]
  [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
  new System.Collections.IEnumerator GetEnumerator();
 }
 /// <summary>
 /// Dispatch-only interface: the server calls OnMediaInsert as DispId 1 and OnMediaEject as DispId
 /// 2. IVMDVDDriveEvents_SinkHelper implements it.
 /// </summary>
 [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("C2A7D8E9-E76C-4EB8-94F7-71A5122D249B"), TypeLibType(TypeLibTypeFlags.FDispatchable)]
 public interface IVMDVDDriveEvents
 {
  [DispId(1), MethodImpl(MethodImplOptions.InternalCall)]
  void OnMediaInsert([MarshalAs(UnmanagedType.BStr), In] string mediaPath);
  [DispId(2), MethodImpl(MethodImplOptions.InternalCall)]
  void OnMediaEject([MarshalAs(UnmanagedType.BStr), In] string mediaPath);
 }
 /// <summary>
 /// Handler types for DVD media events. ComVisible(false) keeps them out of COM type export because
 /// only managed code uses them.
 /// </summary>
 [ComVisible(false)]
 public delegate void IVMDVDDriveEvents_OnMediaEjectEventHandler([MarshalAs(UnmanagedType.BStr), In] string mediaPath);
 [ComVisible(false)]
 public delegate void IVMDVDDriveEvents_OnMediaInsertEventHandler([MarshalAs(UnmanagedType.BStr), In] string mediaPath);
}
