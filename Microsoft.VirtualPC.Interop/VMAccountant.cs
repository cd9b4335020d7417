namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// The resource accountant of a machine.
    /// </summary>
    public interface VMAccountant : IVMAccountant
    {
    }
}
