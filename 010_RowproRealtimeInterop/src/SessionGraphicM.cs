namespace Rowpro.Realtime.Interop
{
	using Microsoft.VisualC;
	using Rowpro.Realtime.Display;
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
			WidgetManager* ptr = m_realObj;
			return ptr;
		}

		public enum HeartRateDisplayMode
		{
			Online,
			Watch,
			None
		}
	}
}
