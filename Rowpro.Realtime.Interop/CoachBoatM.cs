namespace Rowpro.Realtime.Interop
{
	using Microsoft.VisualC;
	using System.Runtime.CompilerServices;

	/// <summary>
	/// The coach's boat of the Coaching Clinic and the rower studio's preview.
	/// </summary>
	public class CoachBoatM : MovementModelM
	{
		public unsafe CoachBoatM()
		{
			m_realModel = (Rowpro.Realtime.Datasource.MovementModel*)Module.ConstructCoachBoat((Rowpro.Realtime.Datasource.CoachBoat*)Module.@new(ModelSize));
		}
	}
}
