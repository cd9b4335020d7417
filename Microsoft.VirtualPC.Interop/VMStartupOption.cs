namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// How Startup2 starts a machine.
    /// </summary>
    public enum VMStartupOption
    {
    }
}
