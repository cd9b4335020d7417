// Stand-in for Windows Virtual PC (see StandInHost.cs).
namespace Microsoft.VirtualPC.Interop
{
    /// <summary>
    /// Virtual PC as a class, so that a Visual Basic wrapper can inherit it.
    /// </summary>
    public class VMVirtualPC
    {
    }
}
