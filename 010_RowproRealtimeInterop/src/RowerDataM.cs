namespace Rowpro.Realtime.Interop
{
	using Microsoft.VisualC;
	using Rowpro.Realtime.Datasource;
	using System;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;

	/// <summary>
	/// Managed rower whose native player profile is built from the name, movement model and skin
	/// names.
	/// </summary>
	public class RowerDataM
	{

		protected unsafe PlayerProfile* m_realObj;

		public unsafe RowerDataM(string name, MovementModelM movementModel, string rowerModel, string rowerSkin, string boatSkin, string oarSkin, string oarlockSkin)
		{
			IntPtr intPtr = Marshal.StringToHGlobalAnsi(name);
			sbyte* ptr = (sbyte*)intPtr.ToPointer();
			IntPtr intPtr2 = Marshal.StringToHGlobalAnsi(rowerModel);
			sbyte* ptr2 = (sbyte*)intPtr2.ToPointer();
			IntPtr intPtr3 = Marshal.StringToHGlobalAnsi(rowerSkin);
			sbyte* ptr3 = (sbyte*)intPtr3.ToPointer();
			IntPtr intPtr4 = Marshal.StringToHGlobalAnsi(boatSkin);
			sbyte* ptr4 = (sbyte*)intPtr4.ToPointer();
			IntPtr intPtr5 = Marshal.StringToHGlobalAnsi(oarSkin);
			sbyte* ptr5 = (sbyte*)intPtr5.ToPointer();
			IntPtr intPtr6 = Marshal.StringToHGlobalAnsi(oarlockSkin);
			sbyte* ptr6 = (sbyte*)intPtr6.ToPointer();
			// Raw storage of 36 bytes is allocated first and then constructed in place; if
			// construction throws, the finally block releases the raw storage so it does not leak.
			PlayerProfile* playerProfilePointer = (PlayerProfile*)Module.@new((uint)36);
			PlayerProfile* profile = null;
			bool constructed = false;
			try
			{
				if (playerProfilePointer != null)
				{
					// If the allocation returned null, construction is skipped and m_realObj ends
					// up null.
					profile = Module.ConstructPlayerProfile(playerProfilePointer, ptr, movementModel.GetRealModel(), ptr2, ptr3, ptr4, ptr5, ptr6);
				}
				constructed = true;
			}
			finally
			{
				if (!constructed)
				{
					Module.delete((void*)playerProfilePointer);
				}
			}
			// All six ANSI copies are freed only after construction, so the native constructor
			// must copy any text it keeps.
			m_realObj = profile;
			IntPtr intPtr7 = new IntPtr((void*)ptr);
			Marshal.FreeHGlobal(intPtr7);
			IntPtr intPtr8 = new IntPtr((void*)ptr3);
			Marshal.FreeHGlobal(intPtr8);
			IntPtr intPtr9 = new IntPtr((void*)ptr2);
			Marshal.FreeHGlobal(intPtr9);
			IntPtr intPtr10 = new IntPtr((void*)ptr4);
			Marshal.FreeHGlobal(intPtr10);
			IntPtr intPtr11 = new IntPtr((void*)ptr5);
			Marshal.FreeHGlobal(intPtr11);
			IntPtr intPtr12 = new IntPtr((void*)ptr6);
			Marshal.FreeHGlobal(intPtr12);
		}

		/// <summary>
		/// The same rower for the given lane of the field.
		/// </summary>
		public unsafe RowerDataM(string name, MovementModelM movementModel, string rowerModel, string rowerSkin, string boatSkin, string oarSkin, string oarlockSkin, int lane)
			: this(name, movementModel, rowerModel, rowerSkin, boatSkin, oarSkin, oarlockSkin)
		{
			Module.PlayerProfile_SetLane(m_realObj, lane);
		}

		/// <summary>
		/// The computer name buffer is freed once the call returns.
		/// </summary>
		public unsafe void SetInternetRaceData(string computerName, int locationIndex, int playerNo, int ergIndex)
		{
			IntPtr intPtr = Marshal.StringToHGlobalAnsi(computerName);
			sbyte* ptr = (sbyte*)intPtr.ToPointer();
			Module.InitializePlayerProfile(m_realObj, ptr, locationIndex, playerNo, ergIndex);
			IntPtr intPtr2 = new IntPtr((void*)ptr);
			Marshal.FreeHGlobal(intPtr2);
		}

		public unsafe MovementModel* GetMovementModel()
		{
			return Module.GetMovementModel(m_realObj);
		}

		public virtual unsafe PlayerProfile* GetRealObject()
		{
			return m_realObj;
		}

	}
}
