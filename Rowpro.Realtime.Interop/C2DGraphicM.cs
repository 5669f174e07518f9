/*
 * Wraps a native 2D pane manager, built in place in GraphicSize bytes, and keeps managed copies of
 * the rower list and media paths beside it.
 */
namespace Rowpro.Realtime.Interop
{
	using Microsoft.VisualC;
	using std;
	using System.Collections;
	using System.Runtime.CompilerServices;

	/// <summary>
	/// 2D session graphic holding the rower list, course, director and media paths used to build
	/// the display.
	/// </summary>
	public class C2DGraphicM : SessionGraphicM
	{

		protected ArrayList m_rowerList;

		protected CourseM m_course;

		protected DirectorM m_director;

		protected unsafe PlayerProfileVector* m_players;

		protected string m_mediaPath;

		protected string m_texturePath;

		public unsafe C2DGraphicM(bool isInternet)
		{
			// isInternet goes straight to the native constructor, and the result becomes the
			// base's widget manager pointer.
			m_realObj = (Rowpro.Realtime.Display.WidgetManager*)Module.ConstructC2DPaneManager((Rowpro.Realtime.Display.C2DPaneManager*)Module.@new(GraphicSize), isInternet);
		}

		public override void SetField(ArrayList rowerList)
		{
			// The list is stored before the base call clears and refills the native field, so
			// GetField returns this same list reference.
			m_rowerList = rowerList;
			base.SetField(rowerList);
		}

		public virtual ArrayList GetField()
		{
			return m_rowerList;
		}

		public virtual void SetMediaPath(string path)
		{
			m_mediaPath = path;
		}

		public virtual void SetTexturePath(string path)
		{
			m_texturePath = path;
		}

	}
}
