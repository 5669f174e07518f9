/*
 * Builds a native minimal course profile and forwards lane, block and buoy settings to it, with
 * each setter calling one native function on m_realCP. Text arguments are copied to temporary ANSI
 * buffers that are freed right after each call.
 */
namespace Rowpro.Realtime.Interop
{

	using Microsoft.VisualC;
	using Rowpro.Realtime.Display3D;
	using System;
	using System.Collections;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;

	public class MinimalCourseM : CourseM
	{

		/// <summary>
		/// Points to the same object as the base m_realObj, kept with its own type so the setters
		/// need no cast.
		/// </summary>
		private unsafe MinimalCourseProfile* m_realCP;

		public unsafe MinimalCourseM()
		{
			m_realCP = Module.ConstructMinimalCourseProfile((MinimalCourseProfile*)Module.@new(CourseSize));
			m_realObj = (CourseProfile*)m_realCP;
		}

		/// <summary>
		/// lanes goes to the native side unchecked.
		/// </summary>
		public unsafe void SetNumberOfLanes(int lanes)
		{
			Module.SetMinimalProfileIndex(m_realCP, lanes);
		}

		public unsafe void SetBlockNames(ArrayList nameList)
		{
			IEnumerator enumerator = nameList.GetEnumerator();
			// Each name is sent in its own call, in list order; an empty list makes no call, and a
			// non-string element becomes null through the as cast.
			if (enumerator.MoveNext())
			{
				do
				{
					string text = enumerator.Current as string;
					sbyte* textAnsi = (sbyte*)Marshal.StringToHGlobalAnsi(text).ToPointer();
					Module.SetMinimalProfileText(m_realCP, textAnsi);
					Marshal.FreeHGlobal(new IntPtr((void*)textAnsi));
				}
				while (enumerator.MoveNext());
			}
		}

		public unsafe void SetBlockLength(double length)
		{
			Module.SetMinimalProfileValue(m_realCP, length);
		}

		public unsafe void SetNormalBuoyName(string name)
		{
			sbyte* nameAnsi = (sbyte*)Marshal.StringToHGlobalAnsi(name).ToPointer();
			Module.SetMinimalProfileText2(m_realCP, nameAnsi);
			Marshal.FreeHGlobal(new IntPtr((void*)nameAnsi));
		}

		public unsafe void SetBuoyInterval(double interval)
		{
			Module.SetMinimalProfileValue2(m_realCP, interval);
		}

		public unsafe void SetSpecialBuoyName(string name)
		{
			sbyte* nameAnsi = (sbyte*)Marshal.StringToHGlobalAnsi(name).ToPointer();
			Module.SetMinimalProfileText3(m_realCP, nameAnsi);
			Marshal.FreeHGlobal(new IntPtr((void*)nameAnsi));
		}

		public unsafe void SetSpecialBuoyInterval(double interval)
		{
			Module.SetMinimalProfileValue3(m_realCP, interval);
		}

	}
}
