/*
 * A session graphic backed by a native 3D pane manager that keeps managed references to the field,
 * course and director. SetCourse creates a default oarsman director if none exists, then goes
 * through SetDirector, which attaches the course profile to the director. SetUpGraphic then hands
 * both native pointers to Graphic_SetScene, using null for a missing one. SetScene applies field,
 * course and then director, so the scene is pushed several times and the explicit director
 * replaces the default. The media and texture paths are only stored here.
 */
namespace Rowpro.Realtime.Interop
{
	using Microsoft.VisualC;
	using std;
	using System.Collections;
	using System.Runtime.CompilerServices;

	public partial class C3DGraphicM : SessionGraphicM
	{

		protected ArrayList m_rowerList;

		protected CourseM m_course;

		protected DirectorM m_director;

		protected unsafe PlayerProfileVector* m_players;

		protected string m_mediaPath;

		protected string m_texturePath;

		public unsafe C3DGraphicM()
		{
			m_realObj = (Rowpro.Realtime.Display.WidgetManager*)Module.ConstructC3DPaneManager((Rowpro.Realtime.Display.C3DPaneManager*)Module.@new(GraphicSize));
		}

		public override void SetField(ArrayList rowerList)
		{
			// Kept so GetField can return it; the base call rebuilds the native field.
			m_rowerList = rowerList;
			base.SetField(rowerList);
		}

		/// <summary>
		/// Hands the course and its director to the native pane manager.
		/// </summary>
		protected virtual unsafe void SetUpGraphic()
		{
			Module.Graphic_SetScene(m_realObj, m_course == null ? null : m_course.GetRealObj(), m_director == null ? null : m_director.GetRealObj());
		}

		public virtual ArrayList GetField()
		{
			return m_rowerList;
		}

		public virtual CourseM GetCourse()
		{
			return m_course;
		}

		public virtual DirectorM GetDirector()
		{
			return m_director;
		}

		public virtual void SetCourse(CourseM course)
		{
			m_course = course;
			if (null == m_director)
			{
				m_director = new DirectorOarsmanM();
			}
			SetDirector(m_director);
			SetUpGraphic();
		}

		public virtual unsafe void SetDirector(DirectorM director)
		{
			m_director = director;
			// Once a course is set, director must be non-null, because its native object is read
			// here.
			if (null != m_course)
			{
				Module.AttachCourseProfile(m_course.GetRealObj(), director.GetRealObj());
			}
			SetUpGraphic();
		}

		public virtual void SetScene(ArrayList rowerList, CourseM course, DirectorM director)
		{
			SetField(rowerList);
			SetCourse(course);
			SetDirector(director);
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
