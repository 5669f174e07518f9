using System.Runtime.InteropServices;

namespace Quaratia.Realtime.Interop
{
public abstract class CommandM
{
public abstract void Execute();
public CommandM()
{
// Each command holds a GC handle to itself from construction, so native code can refer to it.
m_gch = GCHandle.Alloc(this);
}

public GCHandle GetGCHandle()
{
if (!m_gch.IsAllocated)
{
GCHandle forceInit = GCHandle.Alloc(this);
}
return m_gch;
}
protected GCHandle m_gch;
}
}
