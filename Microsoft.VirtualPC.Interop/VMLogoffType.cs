namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// How a guest logged off, as OnGuestLogoff reports it.
    /// </summary>
    public enum VMLogoffType
    {
    }
}
