namespace Rowpro.Realtime.Interop
{
	using Microsoft.VisualC;
	using System.Runtime.CompilerServices;

	public class DirectorOarsmanM : DirectorM
	{
		public unsafe DirectorOarsmanM()
		{
			m_realObj = (Rowpro.Realtime.Display3D.Director*)Module.ConstructDirectorOarsman((Rowpro.Realtime.Display3D.DirectorOarsman*)Module.@new(DirectorSize));
		}

		/// <summary>
		/// The oarsman's view is the same for a local and an online race.
		/// </summary>
		public DirectorOarsmanM(bool isInternet) : this()
		{
		}
	}
}
