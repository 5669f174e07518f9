namespace Rowpro.Realtime.Interop
{
	using Microsoft.VisualC;
	using Rowpro.Realtime.Display;
	using System.Collections;
	using System.Runtime.CompilerServices;

	/// <summary>
	/// Base for display graphics, wrapping a native widget manager that starts out null until a
	/// subclass assigns it.
	/// </summary>
	public class SessionGraphicM
	{

		protected unsafe WidgetManager* m_realObj;

		protected unsafe SessionGraphicM()
		{
			m_realObj = null;
		}

		public virtual unsafe WidgetManager* GetRealObj()
		{
			return m_realObj;
		}

		/// <summary>
		/// The field: one rower per lane, in the lane each rower's data names (else by list
		/// position from lane 1).
		/// </summary>
		public virtual unsafe void SetField(ArrayList rowerList)
		{
			Module.Graphic_ClearField(m_realObj);
			int position = 0;
			foreach (object item in rowerList)
			{
				position++;
				RowerDataM rower = item as RowerDataM;
				if (rower != null)
				{
					Module.Graphic_AddRower(m_realObj, -position, rower.GetRealObject());
				}
			}
		}

		/// <summary>
		/// Puts a boat into a lane of a field that is already showing (a boat that joins a race).
		/// </summary>
		public virtual unsafe void AddBoat(int lane, RowerDataM rower)
		{
			Module.Graphic_AddRower(m_realObj, lane, rower.GetRealObject());
		}

		public virtual unsafe void RemoveBoat(int lane)
		{
			Module.Graphic_RemoveRower(m_realObj, lane);
		}

		/// <summary>
		/// DONT_CHANGE leaves the mode as it is.
		/// </summary>
		public virtual unsafe void SetHeartRateDisplayMode(HeartRateDisplayMode mode)
		{
			if (mode != HeartRateDisplayMode.DONT_CHANGE)
			{
				Module.Graphic_SetHeartRateDisplayMode(m_realObj, (int)mode);
			}
		}

		/// <summary>
		/// Bytes a subclass allocates for its native pane manager before constructing it in place.
		/// </summary>
		protected const uint GraphicSize = 16;

		/// <summary>
		/// After the three native modes come the names the GUI's callers give them, and the
		/// heart rate figures (maximum, above or below target, percent of maximum) it asks for.
		/// </summary>
		public enum HeartRateDisplayMode
		{
			Online,
			Watch,
			None,
			HRMax,
			HRPlusMinus,
			HRPercent,
			DONT_CHANGE = -1,
			HR_BELT = Online,
			HR_WATCH = Watch,
			HR_OFF = None,
			Bars = Online,
			Number = Watch,
			SHOW_HR_MONITOR = Online,
			SHOW_SIMULATION = Watch
		}
	}
}
