namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// A parallel port of a machine (the type library spells it in lower case).
    /// </summary>
    public interface vmParallelPort : IVMParallelPort
    {
    }
}
