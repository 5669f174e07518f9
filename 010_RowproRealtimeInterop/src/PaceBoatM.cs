namespace Rowpro.Realtime.Interop
{
	using Microsoft.VisualC;
	using std;
	using System.Runtime.CompilerServices;

	public class PaceBoatM : MovementModelM
	{

		protected unsafe dv* m_paceData;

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
