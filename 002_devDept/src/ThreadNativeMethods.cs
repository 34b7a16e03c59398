/// <summary>
/// Exposes kernel32's GetCurrentThreadId, returning the calling thread's native Windows identifier.
/// </summary>
internal sealed class ThreadNativeMethods
{
    [System.Runtime.InteropServices.DllImport("kernel32", EntryPoint = "GetCurrentThreadId")]
    public static extern uint GetCurrentThreadId();

}
