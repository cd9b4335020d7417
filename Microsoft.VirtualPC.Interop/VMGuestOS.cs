namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// The guest operating system of a machine.
    /// </summary>
    public interface VMGuestOS : IVMGuestOS
    {
    }
}
