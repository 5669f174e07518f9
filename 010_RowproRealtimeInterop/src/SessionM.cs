namespace Rowpro.Realtime.Interop
{
	using Microsoft.VisualC;
	using Rowpro.Realtime.Callback;
	using Rowpro.Realtime.Display;
	using Rowpro.Realtime.Session;
	using System.Collections;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;

	public partial class SessionM
	{

		protected unsafe DisplayMediator* m_dm;

		protected RowerDataM m_liveRower;

		protected ArrayList m_playList;

		protected ArrayList m_rowerList;

		protected CourseM m_course;

		protected unsafe RowSession* m_realObj;

		protected SessionGraphicM m_graphic;

		protected GCHandle m_finishedCommand;

		protected GCHandle m_abortedCommand;

		protected bool m_disposed;

		protected bool m_wasStarted;

		protected SessionM()
		{
			Init();
		}

		public SessionM(CommandM cmdFinished)
		{
			Init();
			SetSessionFinishedCallback(cmdFinished);
		}

		/// <summary>
		/// The course argument is not stored here.
		/// </summary>
		public SessionM(CommandM cmdFinished, string startMessage, CourseM course)
		{
			Init();
			SetSessionFinishedCallback(cmdFinished);
			SetStartMessage(startMessage);
		}

		/// <summary>
		/// A null native session counts as not running.
		/// </summary>
		public virtual unsafe bool IsRunning()
		{
			bool flag;
			if (m_realObj != null)
			{
				if (Module.anj(m_realObj) != 0)
				{
					flag = true;
				}
				else
				{
					flag = false;
				}
			}
			else
			{
				flag = false;
			}
			return flag;
		}

		/// <summary>
		/// The native status integer is cast directly to SessionStatusCode, so both enums must keep
		/// the same order.
		/// </summary>
		public virtual unsafe SessionM.SessionStatusCode GetStatusCode()
		{
			SessionM.SessionStatusCode sessionStatusCode = (SessionM.SessionStatusCode)Module.ank(m_realObj);
			return sessionStatusCode;
		}

		public virtual SessionGraphicM GetGraphic()
		{
			SessionGraphicM sessionGraphicM = m_graphic;
			return sessionGraphicM;
		}

		public virtual unsafe RowSession* GetRealObject()
		{
			RowSession* rowSessionPointer = m_realObj;
			return rowSessionPointer;
		}

		public virtual ArrayList GetPlaylist()
		{
			ArrayList playList = m_playList;
			return playList;
		}

		/// <summary>
		/// The 176-byte native session is allocated and then constructed in place; the raw block is
		/// freed if the constructor throws.
		/// </summary>
		protected unsafe void Init()
		{
			m_dm = Module.alf();
			RowSession* rowSessionPointer = (RowSession*)Module.@new((uint)176);
			RowSession* rowSession = null;
			bool constructed = false;
			try
			{
				if (rowSessionPointer != null)
				{
					rowSession = Module.anh(rowSessionPointer);
				}
				constructed = true;
			}
			finally
			{
				if (!constructed)
				{
					Module.delete((void*)rowSessionPointer);
				}
			}
			m_realObj = rowSession;
			m_liveRower = null;
			m_disposed = false;
			m_wasStarted = false;
		}

		public virtual unsafe void Start()
		{
			Module.ani(m_dm, m_realObj);
		}

		public enum SessionStatusCode
		{
			RP_SESSION_NOTSTARTED,
			RP_SESSION_RUNNING,
			RP_SESSION_ABORTED,
			RP_SESSION_FINISHED,
			RP_SESSION_SHUTDOWN,
			RP_SESSION_ERROR
		}
	}
}
