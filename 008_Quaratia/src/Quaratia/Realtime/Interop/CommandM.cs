using System.Runtime.InteropServices;

namespace Rowpro.Realtime.Interop
{
/// <summary>
/// The callback assembly's CommandM (004) under the name the newer build gives it; its members
/// (Execute, the GC handle to itself) are the ones 004 holds.
/// </summary>
public abstract class CommandM : Rowpro.Realtime.Callback.CommandM
{
}
}
