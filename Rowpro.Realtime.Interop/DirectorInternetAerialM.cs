/*
 * Builds a native internet aerial director in DirectorSize bytes; its constructor already returns
 * a base Director pointer.
 */
namespace Rowpro.Realtime.Interop
{
	using Microsoft.VisualC;
	using System.Runtime.CompilerServices;

	public class DirectorInternetAerialM : DirectorM
	{
		public unsafe DirectorInternetAerialM(bool isInternet)
		{
			m_realObj = Module.ConstructDirectorInternetAerial((Rowpro.Realtime.Display3D.Director*)Module.@new(DirectorSize), isInternet);
		}
	}
}
