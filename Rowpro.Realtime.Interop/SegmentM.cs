/*
 * Base wrapper around a native session segment. Subclasses allocate SegmentSize bytes, construct
 * their native segment and store it in m_realObj, while this class keeps the session, an optional
 * target and arbitrary user data. Target and user data are held as GC handles, and the getters
 * return null while a handle is unallocated. Result queries convert the native results into a
 * SegmentResults that is also remembered in m_results as the latest one. The nested classes are
 * plain public-field data holders for totals, splits, strokes and target ranges.
 */
namespace Rowpro.Realtime.Interop
{
	using Microsoft.VisualC;
	using Rowpro.Realtime.Datasource;
	using Rowpro.Realtime.Session;
	using System.Collections;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;

	public partial class SegmentM
	{

		/// <summary>
		/// Handle to the SegmentTarget; GetTarget casts its object back.
		/// </summary>
		protected GCHandle m_target;

		protected SessionM m_session;

		protected SegmentM.SegmentResults m_results;

		protected GCHandle m_userData;

		/// <summary>
		/// Native form of the target, which subclass constructors pass to their native segment
		/// constructors.
		/// </summary>
		protected unsafe SegmentTargetU* m_targetU;

		protected unsafe Segment* m_realObj;

		public virtual void SetUserData(object userData)
		{
			// The previous handle is freed first, so repeated calls keep only one handle alive.
			if (m_userData.IsAllocated)
			{
				m_userData.Free();
			}
			m_userData = GCHandle.Alloc(userData);
			m_userData.Target = userData;
		}

		public virtual object GetUserData()
		{
			object target;
			if (m_userData.IsAllocated)
			{
				target = m_userData.Target;
			}
			else
			{
				target = null;
			}
			return target;
		}

		public virtual SegmentM.SegmentTarget GetTarget()
		{
			SegmentM.SegmentTarget target;
			if (m_target.IsAllocated)
			{
				// The cast throws if the handle holds an object that is not a SegmentTarget.
				target = (SegmentM.SegmentTarget)m_target.Target;
			}
			else
			{
				target = null;
			}
			return target;
		}

		public virtual unsafe void SetRealObject(Segment* segment)
		{
			// Replaces the native pointer only; it neither frees nor destroys the segment held
			// before.
			m_realObj = segment;
		}

		public virtual unsafe Segment* GetRealObject()
		{
			return m_realObj;
		}

		/// <summary>
		/// Bytes a subclass allocates for its native segment before constructing it in place.
		/// </summary>
		protected const uint SegmentSize = 16;

		/// <summary>
		/// The segment's totals, splits and strokes as rowed on erg ergNo (0: the erg of a
		/// single-erg session).
		/// </summary>
		public virtual unsafe SegmentM.SegmentResults GetResults(int ergNo)
		{
			// Each call overwrites m_results with the conversion for the erg asked for, so
			// m_results reflects only the latest query.
			m_results = Module.ToSegmentResults(Module.Segment_GetResults(m_realObj, ergNo));
			return m_results;
		}

		/// <summary>
		/// The same for the boat in lane laneNo, whatever drives it.
		/// </summary>
		public virtual unsafe SegmentM.SegmentResults GetBoatResults(int laneNo)
		{
			// Shares m_results with GetResults; whichever call ran last determines its contents.
			m_results = Module.ToSegmentResults(Module.Segment_GetBoatResults(m_realObj, laneNo));
			return m_results;
		}

		/// <summary>
		/// The colour (ARGB) the display gives the segment.
		/// </summary>
		public virtual unsafe void SetColor(int argb)
		{
			Module.Segment_SetColor(m_realObj, argb);
		}

		[MiscellaneousBits(1)]
		public class SegmentResults
		{

			/// <summary>
			/// StartTime and Time are raw 64-bit values copied from the native results.
			/// </summary>
			public long StartTime;

			public long Time;

			public double Distance;

			public double Pace;

			public double Watts;

			public double Calph;

			public double Calories;

			public int StrokeRate;

			public int HeartRate;

			public double DutyCycle;

			public ArrayList SplitList;

			public ArrayList StrokeList;

			public SegmentResults()
			{
			}
		}

		[MiscellaneousBits(1)]
		public class SegmentSplit
		{

			public long StartTime;

			public long Time;

			public double Distance;

			public double Pace;

			public double Watts;

			public double Calph;

			public double Calories;

			public int StrokeRate;

			public int HeartRate;

			public double DutyCycle;

			public SegmentSplit()
			{
			}
		}

		[MiscellaneousBits(1)]
		public class SegmentStroke
		{

			public long Time;

			public double Distance;

			public double Pace;

			public double Watts;

			public double Calph;

			public double Calories;

			public int StrokeRate;

			public int HeartRate;

			public double DutyCycle;

			public SegmentStroke()
			{
			}
		}

		[MiscellaneousBits(1)]
		public class SegmentTarget
		{

			/// <summary>
			/// Target bounds are doubles even for stroke and heart rate; HeartRateText is carried
			/// alongside as plain text.
			/// </summary>
			public double PaceLo;

			public double PaceHi;

			public double StrokeRateLo;

			public double StrokeRateHi;

			public double HeartRateLo;

			public double HeartRateHi;

			public string HeartRateText;

			public SegmentTarget()
			{
			}
		}
	}
}
