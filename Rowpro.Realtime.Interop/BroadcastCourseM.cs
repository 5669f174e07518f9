namespace Rowpro.Realtime.Interop
{
	/// <summary>
	/// The block course under the name the GUI's broadcast view gives it: blocks of scenery,
	/// buoys and lanes, set through BlockCourseM.
	/// </summary>
	public class BroadcastCourseM : BlockCourseM
	{
	}
}
