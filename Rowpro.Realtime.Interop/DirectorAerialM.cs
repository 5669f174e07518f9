/*
 * Builds a native aerial director in DirectorSize bytes, passing isInternet to its constructor,
 * and stores it as the base director.
 */
namespace Rowpro.Realtime.Interop
{
	using Microsoft.VisualC;
	using System.Runtime.CompilerServices;

	public class DirectorAerialM : DirectorM
	{
		public unsafe DirectorAerialM(bool isInternet)
		{
			m_realObj = (Rowpro.Realtime.Display3D.Director*)Module.ConstructDirectorAerial((Rowpro.Realtime.Display3D.DirectorAerial*)Module.@new(DirectorSize), isInternet);
		}
	}
}
