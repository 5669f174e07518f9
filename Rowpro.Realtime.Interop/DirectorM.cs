namespace Rowpro.Realtime.Interop
{
	using Microsoft.VisualC;
	using Rowpro.Realtime.Display3D;
	using System.Runtime.CompilerServices;

	/// <summary>
	/// Managed handle over a native camera director; subclasses supply the pointer.
	/// </summary>
	public class DirectorM
	{

		protected unsafe Director* m_realObj;

		/// <summary>
		/// Bytes a subclass allocates for its native director before constructing it in place.
		/// </summary>
		protected const uint DirectorSize = 16;

		protected DirectorM()
		{
		}

		public unsafe Director* GetRealObj()
		{
			return m_realObj;
		}

	}
}
