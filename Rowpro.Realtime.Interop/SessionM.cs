namespace Rowpro.Realtime.Interop
{
	using Microsoft.VisualC;
	using Rowpro.Realtime.Callback;
	using Rowpro.Realtime.Display;
	using Rowpro.Realtime.Session;
	using System;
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

		public SessionM(Callback.CommandM cmdFinished)
		{
			Init();
			SetSessionFinishedCallback(cmdFinished);
		}

		/// <summary>
		/// The course argument is not stored here.
		/// </summary>
		public SessionM(Callback.CommandM cmdFinished, string startMessage, CourseM course)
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
			return m_realObj != null && Module.RowSession_IsRunning(m_realObj) != 0;
		}

		/// <summary>
		/// The native status integer is cast directly to SessionStatusCode, so both enums must keep
		/// the same order.
		/// </summary>
		public virtual unsafe SessionM.SessionStatusCode GetStatusCode()
		{
			return (SessionM.SessionStatusCode)Module.RowSession_GetStatusCode(m_realObj);
		}

		public virtual SessionGraphicM GetGraphic()
		{
			return m_graphic;
		}

		public virtual unsafe RowSession* GetRealObject()
		{
			return m_realObj;
		}

		public virtual ArrayList GetPlaylist()
		{
			return m_playList;
		}

		/// <summary>
		/// The 176-byte native session is allocated and then constructed in place; the raw block is
		/// freed if the constructor throws.
		/// </summary>
		protected unsafe void Init()
		{
			m_dm = Module.GetDisplayMediator();
			RowSession* rowSessionPointer = (RowSession*)Module.@new(176u);
			RowSession* rowSession = null;
			bool constructed = false;
			try
			{
				if (rowSessionPointer != null)
				{
					rowSession = Module.ConstructRowSession(rowSessionPointer);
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
			Module.ShowSession(m_dm, m_realObj);
		}

		/// <summary>
		/// The names after the native ones are those the GUI's ended-commands test, each on the
		/// native code it names: a session stopped by Abort or Stop Row ends as
		/// RP_SESSION_ABORTED (Ended, CANCELLED_BY_USER, scsDeleted); one whose playlist is done as
		/// RP_SESSION_FINISHED (FINISHED, scsComplete); one closed with the display as
		/// RP_SESSION_SHUTDOWN (Aborted, USER_TERMINATED, scsAborted).
		/// </summary>
		public enum SessionStatusCode
		{
			RP_SESSION_NOTSTARTED,
			RP_SESSION_RUNNING,
			RP_SESSION_ABORTED,
			RP_SESSION_FINISHED,
			RP_SESSION_SHUTDOWN,
			RP_SESSION_ERROR,
			RP_SESSION_PAUSED,
			NotStarted = RP_SESSION_NOTSTARTED,
			Running = RP_SESSION_RUNNING,
			InProgress = RP_SESSION_RUNNING,
			Ended = RP_SESSION_ABORTED,
			CANCELLED_BY_USER = RP_SESSION_ABORTED,
			scsDeleted = RP_SESSION_ABORTED,
			FINISHED = RP_SESSION_FINISHED,
			scsComplete = RP_SESSION_FINISHED,
			Aborted = RP_SESSION_SHUTDOWN,
			USER_TERMINATED = RP_SESSION_SHUTDOWN,
			scsAborted = RP_SESSION_SHUTDOWN,
			Failed = RP_SESSION_ERROR,
			MODEL_ERROR = RP_SESSION_ERROR,
			Paused = RP_SESSION_PAUSED
		}

		/// <summary>
		/// The command runs when the session ends, whatever its status; the native session holds
		/// its GC handle.
		/// </summary>
		public virtual unsafe void SetSessionFinishedCallback(Callback.CommandM cmdFinished)
		{
			m_finishedCommand = cmdFinished.GetGCHandle();
			Module.RowSession_SetFinishedCallback(m_realObj, ((IntPtr)m_finishedCommand).ToPointer());
		}

		public virtual unsafe void SetSessionAbortedCallback(Callback.CommandM cmdAborted)
		{
			m_abortedCommand = cmdAborted.GetGCHandle();
			Module.RowSession_SetAbortedCallback(m_realObj, ((IntPtr)m_abortedCommand).ToPointer());
		}

		/// <summary>
		/// The graphic shows the session; a graphic with no native object (none set up) leaves the
		/// session without one.
		/// </summary>
		public virtual unsafe void SetGraphic(SessionGraphicM graphic)
		{
			m_graphic = graphic;
			Module.RowSession_SetGraphic(m_realObj, graphic == null ? null : graphic.GetRealObj());
		}

		/// <summary>
		/// The segments run in list order; each was built for this session.
		/// </summary>
		public virtual unsafe void SetPlaylist(ArrayList playList)
		{
			m_playList = playList;
			Module.RowSession_ClearPlaylist(m_realObj);
			foreach (object item in playList)
			{
				SegmentM segment = item as SegmentM;
				if (segment != null)
				{
					Module.RowSession_AddSegment(m_realObj, segment.GetRealObject());
				}
			}
		}

		public virtual unsafe void SetStartCountDown(int seconds)
		{
			Module.RowSession_SetStartCountDown(m_realObj, seconds);
		}

		/// <summary>
		/// Ends a running session; its finished command then runs from the mediator's command
		/// processing, as for any other end.
		/// </summary>
		public virtual unsafe void Abort()
		{
			if (m_realObj != null)
			{
				Module.RowSession_Abort(m_realObj);
			}
		}

		/// <summary>
		/// Frees the native session; a second call does nothing.
		/// </summary>
		public virtual unsafe void Dispose()
		{
			if (m_disposed)
			{
				return;
			}
			m_disposed = true;
			if (m_realObj != null)
			{
				Module.RowSession_Destroy(m_realObj);
				Module.delete((void*)m_realObj);
				m_realObj = null;
			}
		}
	}
}
