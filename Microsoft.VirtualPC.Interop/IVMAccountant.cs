namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// The resource accountant of a machine; the program only stores it.
    /// </summary>
    public interface IVMAccountant
    {
    }
}
