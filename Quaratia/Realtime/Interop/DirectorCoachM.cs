/*
 * A DirectorM subclass with an empty body; everything comes from DirectorM.
 */
namespace Quaratia.Realtime.Interop
{
public class DirectorCoachM : DirectorM
{
}
}
