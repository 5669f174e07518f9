namespace Rowpro.Realtime.Interop
{
	using Microsoft.VisualC;
	using Rowpro.Realtime.Display3D;
	using System.Runtime.CompilerServices;

	/// <summary>
	/// Managed handle over a native course profile; subclasses supply the pointer, so the base
	/// constructor leaves it unset.
	/// </summary>
	public class CourseM
	{

		protected unsafe CourseProfile* m_realObj;

		/// <summary>
		/// Bytes a subclass allocates for its native course profile before constructing it in place.
		/// </summary>
		protected const uint CourseSize = 16;

		protected CourseM()
		{
		}

		public unsafe CourseProfile* GetRealObj()
		{
			return m_realObj;
		}

	}
}
