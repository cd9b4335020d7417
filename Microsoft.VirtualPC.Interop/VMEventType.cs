/*
 * Enumerates twelve event codes, numbered consecutively from 0. They cover the service starting
 * and stopping, virtual machine lifecycle transitions such as launch, save, restore, reset and
 * power-off, missing heartbeats, processor errors and host disk-space problems.
 */
namespace Microsoft.VirtualPC.Interop {
    using System;
    using System.Runtime.InteropServices;
    
    
    [Guid("24E65079-6DC8-4655-802B-0BAFF6352998")]
    public enum VMEventType {
        
        vmEvent_VirtualPCStarted = 0,
        
        vmEvent_VirtualPCStopped = 1,
        
        vmEvent_VirtualMachineLaunched = 2,
        
        vmEvent_VirtualMachineStateRestored = 3,
        
        vmEvent_VirtualMachineStateSaved = 4,
        
        vmEvent_VirtualMachineTurnedOff = 5,
        
        vmEvent_VirtualMachineTurnedOffByGuest = 6,
        
        vmEvent_VirtualMachineReset = 7,
        
        vmEvent_VirtualMachineNoHeartbeat = 8,
        
        vmEvent_VirtualMachineProcessorError = 9,
        
        /// <summary>
        /// Warning (10) and error (11) are separate codes for the host disk-space condition at two
        /// severities.
        /// </summary>
        vmEvent_VirtualMachineHostDiskSpaceWarning = 10,
        
        vmEvent_VirtualMachineHostDiskSpaceError = 11,
    }
}
