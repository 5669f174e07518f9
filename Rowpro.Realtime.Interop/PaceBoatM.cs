namespace Rowpro.Realtime.Interop
{
	using Microsoft.VisualC;
	using Rowpro.Realtime.Datasource;
	using std;
	using System.Runtime.CompilerServices;

	public class PaceBoatM : MovementModelM
	{

		protected unsafe PaceDataList* m_paceData;

		/// <summary>
		/// A boat that rows the given PaceBoatSplitM splits in turn, each at its pace (seconds per
		/// metre) for its distance or time.
		/// </summary>
		public unsafe PaceBoatM(System.Collections.ArrayList splits)
		{
			m_paceData = null;
			PaceBoat* paceBoat = Module.ConstructPaceBoat((PaceBoat*)Module.@new(ModelSize), null);
			foreach (PaceBoatSplitM split in splits)
			{
				Module.PaceBoat_AddSplit(paceBoat, split.pace, split.strokeRate, split.dutyCycle, split.distance, split.time);
			}
			m_realModel = (MovementModel*)paceBoat;
		}

		/// <summary>
		/// One split of a pace boat's pacing plan.
		/// </summary>
		[MiscellaneousBits(1)]
		public struct PaceBoatSplitM
		{
			public double pace;

			public int strokeRate;

			public double dutyCycle;

			public double distance;

			public double time;
		}
	}
}
