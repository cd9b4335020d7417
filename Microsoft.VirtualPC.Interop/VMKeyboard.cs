namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// The keyboard of a machine.
    /// </summary>
    public interface VMKeyboard : IVMKeyboard
    {
    }
}
