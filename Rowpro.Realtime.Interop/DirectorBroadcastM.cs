namespace Rowpro.Realtime.Interop
{
/// <summary>
/// Camera director that cuts between views as a broadcast would.
/// </summary>
public class DirectorBroadcastM : DirectorM
{
public unsafe DirectorBroadcastM(bool isInternet)
{
m_realObj = Module.ConstructDirectorBroadcast((Rowpro.Realtime.Display3D.Director*)Module.@new(DirectorSize), isInternet);
}
}
}
