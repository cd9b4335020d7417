namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// A virtual hard disk file.
    /// </summary>
    public interface VMHardDisk : IVMHardDisk
    {
    }
}
