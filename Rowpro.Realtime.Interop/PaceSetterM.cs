namespace Rowpro.Realtime.Interop
{
	using Microsoft.VisualC;
	using System.Runtime.CompilerServices;

	/// <summary>
	/// A boat that holds the pace the current segment targets.
	/// </summary>
	public class PaceSetterM : MovementModelM
	{
		public unsafe PaceSetterM(double dutyCycle)
		{
			m_realModel = (Rowpro.Realtime.Datasource.MovementModel*)Module.ConstructPaceSetter((Rowpro.Realtime.Datasource.PaceSetter*)Module.@new(ModelSize), dutyCycle);
		}
	}
}
