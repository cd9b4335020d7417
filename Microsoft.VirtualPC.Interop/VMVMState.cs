namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// The state of a virtual machine, as IVMVirtualMachine.State reports it.
    /// </summary>
    public enum VMVMState
    {
        vmVMState_Invalid,
        vmVMState_TurnedOff,
        vmVMState_Saved,
        vmVMState_TurningOn,
        vmVMState_Restoring,
        vmVMState_Running,
        vmVMState_Paused,
        vmVMState_Saving,
        vmVMState_TurningOff,
        vmVMState_MergingDrives,
        vmVMState_DeleteMachine,
    }
}
