namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// A mouse button of the guest's mouse.
    /// </summary>
    public enum VMMouseButton
    {
    }
}
