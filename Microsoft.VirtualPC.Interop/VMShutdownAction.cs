namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// What a machine does when Virtual PC quits.
    /// </summary>
    public enum VMShutdownAction
    {
    }
}
