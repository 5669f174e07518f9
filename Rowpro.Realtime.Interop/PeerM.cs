namespace Rowpro.Realtime.Interop
{
	using Microsoft.VisualC;
	using System.Runtime.CompilerServices;

	public class PeerM : MovementModelM
	{

		private int m_location;

		/// <summary>
		/// A boat of another computer in an online race, moved by what the race server reports for
		/// boat boatId.
		/// </summary>
		public unsafe PeerM(string boatName, int boatId, string rowerName)
		{
			m_location = boatId;
			m_realModel = (Rowpro.Realtime.Datasource.MovementModel*)Module.ConstructPeer((Rowpro.Realtime.Datasource.Peer*)Module.@new(ModelSize), boatId, 0);
		}

		public unsafe PeerM(string serialNo, int boatNo, string rowerName, int splitTime)
		{
			m_location = boatNo;
			m_realModel = (Rowpro.Realtime.Datasource.MovementModel*)Module.ConstructPeer((Rowpro.Realtime.Datasource.Peer*)Module.@new(ModelSize), boatNo, splitTime);
		}

	}
}
