/*
 * Wraps a native block-manager course profile. The constructor allocates CourseSize bytes, builds
 * the profile in place, and stores the result both in its own typed field and in the base class's
 * CourseProfile pointer, so GetRealObj callers see the same object. Each setter forwards one value
 * to that native profile. Strings go through a temporary unmanaged ANSI buffer that is freed right
 * after the native call.
 */
namespace Rowpro.Realtime.Interop
{

	using Microsoft.VisualC;
	using Rowpro.Realtime.Display3D;
	using System;
	using System.Collections;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;

	public class BlockCourseM : CourseM
	{

		/// <summary>
		/// Typed view of the same native object that the base m_realObj holds; the constructor sets
		/// both, and they must stay in step.
		/// </summary>
		private unsafe BlockManagerCourseProfile* m_realCP;

		public unsafe BlockCourseM()
		{
			m_realCP = Module.ConstructBlockManagerCourseProfile((BlockManagerCourseProfile*)Module.@new(CourseSize));
			m_realObj = (CourseProfile*)m_realCP;
		}

		public unsafe void SetBlockNames(ArrayList nameList)
		{
			IEnumerator enumerator = nameList.GetEnumerator();
			// An empty list makes no native call. Otherwise each item is passed separately, in
			// list order, through the same text setter; an item that is not a string becomes null
			// through the as cast.
			if (enumerator.MoveNext())
			{
				do
				{
					string text = enumerator.Current as string;
					sbyte* textAnsi = (sbyte*)Marshal.StringToHGlobalAnsi(text).ToPointer();
					Module.SetCourseProfileText(m_realCP, textAnsi);
					// The ANSI buffer lives only for the duration of the native call and is
					// released at once.
					Marshal.FreeHGlobal(new IntPtr((void*)textAnsi));
				}
				while (enumerator.MoveNext());
			}
		}

		public unsafe void SetBlockLength(double length)
		{
			Module.SetCourseProfileValue(m_realCP, length);
		}

		public unsafe void SetNormalBuoyName(string name)
		{
			sbyte* nameAnsi = (sbyte*)Marshal.StringToHGlobalAnsi(name).ToPointer();
			Module.SetCourseProfileText2(m_realCP, nameAnsi);
			Marshal.FreeHGlobal(new IntPtr((void*)nameAnsi));
		}

		public unsafe void SetBuoyInterval(double interval)
		{
			Module.SetCourseProfileValue2(m_realCP, interval);
		}

		public unsafe void SetSpecialBuoyName(string name)
		{
			sbyte* nameAnsi = (sbyte*)Marshal.StringToHGlobalAnsi(name).ToPointer();
			Module.SetCourseProfileText3(m_realCP, nameAnsi);
			Marshal.FreeHGlobal(new IntPtr((void*)nameAnsi));
		}

		public unsafe void SetSpecialBuoyInterval(double interval)
		{
			Module.SetCourseProfileValue3(m_realCP, interval);
		}

		public unsafe void SetNumberOfLanes(int lanes)
		{
			Module.SetCourseProfileIndex(m_realCP, lanes);
		}

	}
}
