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

		public virtual unsafe MovementModel* GetRealModel()
		{
			MovementModel* ptr = m_realModel;
			return ptr;
		}

	}
}
