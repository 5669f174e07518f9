namespace Rowpro.Realtime.Interop
{
	using Microsoft.VisualC;
	using Rowpro.Realtime.Datasource;
	using System.Runtime.CompilerServices;

	/// <summary>
	/// Base for boat movement models; the native model pointer stays null until a subclass assigns
	/// it.
	/// </summary>
	public class MovementModelM
	{

		protected unsafe MovementModel* m_realModel;

		protected unsafe MovementModelM()
		{
			m_realModel = null;
		}

		/// <summary>
		/// Bytes a subclass allocates for its native model before constructing it in place.
		/// </summary>
		protected const uint ModelSize = 16;

		/// <summary>
		/// The share of each stroke spent in the drive (0.4 for 40 percent).
		/// </summary>
		public virtual unsafe void SetDutyCycle(double dutyCycle)
		{
			Module.MovementModel_SetDutyCycle(m_realModel, dutyCycle);
		}

		public virtual unsafe MovementModel* GetRealModel()
		{
			return m_realModel;
		}

	}
}
