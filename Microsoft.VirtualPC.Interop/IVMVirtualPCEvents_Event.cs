namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// The events of Virtual PC itself, as a .NET caller subscribes to them.
    /// </summary>
    public interface IVMVirtualPCEvents_Event
    {
        event IVMVirtualPCEvents_OnServiceEventEventHandler OnServiceEvent;
        event IVMVirtualPCEvents_OnVMStateChangeEventHandler OnVMStateChange;
        event IVMVirtualPCEvents_OnEventLoggedEventHandler OnEventLogged;
        event IVMVirtualPCEvents_OnHeartbeatStoppedEventHandler OnHeartbeatStopped;
    }
}
