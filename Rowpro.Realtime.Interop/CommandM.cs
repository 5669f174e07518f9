using System.Runtime.InteropServices;

namespace Rowpro.Realtime.Interop
{
/// <summary>
/// The callback assembly's CommandM (Rowpro.Realtime.Callback) under the name the newer build gives it; its members
/// (Execute, the GC handle to itself) are the ones that one holds.
/// </summary>
public abstract class CommandM : Rowpro.Realtime.Callback.CommandM
{
}
}
