/*
 * Allocates CourseSize bytes, constructs a native coach course profile in them, and exposes it
 * through CourseM's base pointer.
 */
namespace Rowpro.Realtime.Interop
{
	using Microsoft.VisualC;
	using Rowpro.Realtime.Display3D;
	using System.Runtime.CompilerServices;

	public class CoachCourseM : CourseM
	{

		private unsafe CoachCourseProfile* m_realCP;

		public unsafe CoachCourseM()
		{
			m_realCP = Module.ConstructCoachCourseProfile((CoachCourseProfile*)Module.@new(CourseSize));
			m_realObj = (CourseProfile*)m_realCP;
		}

	}
}
