namespace Rowpro.Realtime.Interop
{
	using Microsoft.VisualC;
	using Rowpro.Realtime.Datasource;
	using System.Runtime.CompilerServices;

	/// <summary>
	/// A boat driven live by one or more ergs (their numbers as the device manager gives them;
	/// erg 0 is the erg of a single-erg session).
	/// </summary>
	public class ErgM : MovementModelM
	{
		public ErgM() : this(0, -1)
		{
		}

		/// <summary>
		/// boatId is the race server's id of the boat the erg rows in, -1 outside an online race.
		/// </summary>
		public unsafe ErgM(int ergNo, int boatId)
		{
			Live* live = Module.ConstructLive((Live*)Module.@new(ModelSize), null);
			Module.Live_AddErg(live, ergNo);
			Module.Live_SetBoat(live, boatId);
			m_realModel = (MovementModel*)live;
		}

		/// <summary>
		/// A crew boat: every erg of the list drives it.
		/// </summary>
		public unsafe ErgM(System.Collections.ArrayList ergNos, int boatId)
		{
			Live* live = Module.ConstructLive((Live*)Module.@new(ModelSize), null);
			foreach (object ergNo in ergNos)
			{
				Module.Live_AddErg(live, System.Convert.ToInt32(ergNo));
			}
			Module.Live_SetBoat(live, boatId);
			m_realModel = (MovementModel*)live;
		}
	}
}
