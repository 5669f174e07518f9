namespace Rowpro.Realtime.Interop
{
	using Microsoft.VisualC;
	using System.Runtime.CompilerServices;

	public class ConconiSessionM : SessionM
	{

		protected int m_maxHeartRate;

		/// <summary>
		/// A step test: the session ends through either command, and the steps rise towards the
		/// rower's maximum heart rate.
		/// </summary>
		public unsafe ConconiSessionM(Callback.CommandM cmdFinished, Callback.CommandM cmdAborted, string startMessage, int maxHeartRate)
		{
			SetSessionFinishedCallback(cmdFinished);
			SetSessionAbortedCallback(cmdAborted);
			SetStartMessage(startMessage);
			m_maxHeartRate = maxHeartRate;
			Module.RowSession_SetMaxHeartRate(m_realObj, maxHeartRate);
		}

	}
}
