namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// What happens to a machine's undo disks when it is turned off.
    /// </summary>
    public enum VMUndoAction
    {
    }
}
