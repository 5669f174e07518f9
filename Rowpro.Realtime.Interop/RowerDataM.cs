/*
 * Wraps a native player profile for one rower: a name, a movement model, and model and skin names.
 * The constructor copies each string into a temporary ANSI buffer, allocates 36 bytes, builds the
 * profile in place, and frees the buffers once construction is done. The lane constructor and
 * SetInternetRaceData pass further values to that same profile. GetRealObject exposes the pointer
 * that SessionGraphicM.SetField hands to the graphic.
 */
namespace Rowpro.Realtime.Interop
{
	using Microsoft.VisualC;
	using Rowpro.Realtime.Datasource;
	using System;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;

	public class RowerDataM
	{

		/// <summary>
		/// Native profile built by the constructor. It stays null if the allocation returned null.
		/// </summary>
		protected unsafe PlayerProfile* m_realObj;

		public unsafe RowerDataM(string name, MovementModelM movementModel, string rowerModel, string rowerSkin, string boatSkin, string oarSkin, string oarlockSkin)
		{
			sbyte* nameAnsi = (sbyte*)Marshal.StringToHGlobalAnsi(name).ToPointer();
			sbyte* rowerModelAnsi = (sbyte*)Marshal.StringToHGlobalAnsi(rowerModel).ToPointer();
			sbyte* rowerSkinAnsi = (sbyte*)Marshal.StringToHGlobalAnsi(rowerSkin).ToPointer();
			sbyte* boatSkinAnsi = (sbyte*)Marshal.StringToHGlobalAnsi(boatSkin).ToPointer();
			sbyte* oarSkinAnsi = (sbyte*)Marshal.StringToHGlobalAnsi(oarSkin).ToPointer();
			sbyte* oarlockSkinAnsi = (sbyte*)Marshal.StringToHGlobalAnsi(oarlockSkin).ToPointer();
			PlayerProfile* playerProfilePointer = (PlayerProfile*)Module.@new(36u);
			PlayerProfile* profile = null;
			bool constructed = false;
			// If construction throws, constructed stays false and the finally block deletes the
			// raw allocation; the exception still propagates.
			try
			{
				// A null allocation skips construction but still counts as constructed, leaving
				// m_realObj null.
				if (playerProfilePointer != null)
				{
					profile = Module.ConstructPlayerProfile(playerProfilePointer, nameAnsi, movementModel.GetRealModel(), rowerModelAnsi, rowerSkinAnsi, boatSkinAnsi, oarSkinAnsi, oarlockSkinAnsi);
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
			m_realObj = profile;
			// The native constructor has already run, so the string buffers can go; the order of
			// these frees does not matter.
			Marshal.FreeHGlobal(new IntPtr((void*)nameAnsi));
			Marshal.FreeHGlobal(new IntPtr((void*)rowerSkinAnsi));
			Marshal.FreeHGlobal(new IntPtr((void*)rowerModelAnsi));
			Marshal.FreeHGlobal(new IntPtr((void*)boatSkinAnsi));
			Marshal.FreeHGlobal(new IntPtr((void*)oarSkinAnsi));
			Marshal.FreeHGlobal(new IntPtr((void*)oarlockSkinAnsi));
		}

		/// <summary>
		/// The same rower for the given lane of the field.
		/// </summary>
		public unsafe RowerDataM(string name, MovementModelM movementModel, string rowerModel, string rowerSkin, string boatSkin, string oarSkin, string oarlockSkin, int lane)
			: this(name, movementModel, rowerModel, rowerSkin, boatSkin, oarSkin, oarlockSkin)
		{
			// Runs after the full base constructor, so the profile (if any) already exists.
			Module.PlayerProfile_SetLane(m_realObj, lane);
		}

		public unsafe void SetInternetRaceData(string computerName, int locationIndex, int playerNo, int ergIndex)
		{
			sbyte* computerNameAnsi = (sbyte*)Marshal.StringToHGlobalAnsi(computerName).ToPointer();
			Module.InitializePlayerProfile(m_realObj, computerNameAnsi, locationIndex, playerNo, ergIndex);
			Marshal.FreeHGlobal(new IntPtr((void*)computerNameAnsi));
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
