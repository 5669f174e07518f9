/*
 * Builds a native coach director in DirectorSize bytes and stores it as the base director pointer.
 */
namespace Rowpro.Realtime.Interop
{
	using Microsoft.VisualC;
	using System.Runtime.CompilerServices;

	public class DirectorCoachM : DirectorM
	{
		public unsafe DirectorCoachM()
		{
			m_realObj = (Rowpro.Realtime.Display3D.Director*)Module.ConstructDirectorCoach((Rowpro.Realtime.Display3D.DirectorCoach*)Module.@new(DirectorSize));
		}
	}
}
