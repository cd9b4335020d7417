namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// The keyboard of a machine; the program only stores it.
    /// </summary>
    public interface IVMKeyboard
    {
    }
}
