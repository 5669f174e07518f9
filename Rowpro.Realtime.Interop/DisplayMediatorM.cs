/*
 * Managed front for the single native display mediator. On its first call, Instance initializes
 * the native runtime, starts delivery and builds the one instance; later calls return that same
 * object. The constructor fetches the native mediator and attaches two observer bridges whose
 * callbacks raise OnFoundPM and OnRowingStarted. Most methods forward to a Module.Mediator_
 * function on m_realObj, while the PM queries call global native functions. GUI commands are held
 * as GC handles: RunCallback maps a native callback number to one of them, and the handle is
 * passed to the native dispatcher only if it is allocated.
 */
namespace Rowpro.Realtime.Interop
{

	using Microsoft.VisualC;
	using Rowpro.Realtime.Callback;
	using Rowpro.Realtime.Display;
	using Rowpro.Realtime.Util;
	using System;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;
	using System.Windows.Forms;

	public class DisplayMediatorM : IWin32Window
	{

		protected unsafe DisplayMediator* m_realObj;

		/// <summary>
		/// Each command handle stays default, and therefore unallocated, until a command is
		/// assigned; the call methods skip unallocated handles, so an unset command simply does not
		/// run.
		/// </summary>
		protected GCHandle m_setupCommand;

		protected GCHandle m_controlCentreCommand;

		protected GCHandle m_coachingClinicCommand;

		protected GCHandle m_displayClosedCommand;

		protected GCHandle m_helpCommand;

		protected GCHandle m_adjustFPSCommand;

		protected GCHandle m_errorCommand;

		protected GCHandle m_setupFinishedCommand;

		protected ManagedObserverBridge m_foundPMObserver;

		/// <summary>
		/// Backing delegate for OnFoundPM; it changes only inside the synchronized accessors.
		/// </summary>
		private FoundPMEventHandler OnFoundPMEvent;

		private FocusEventHandler OnFocusEvent;

		/// <summary>
		/// The single instance, null until Instance first runs.
		/// </summary>
		private static DisplayMediatorM m_instance;

		private unsafe DisplayMediatorM()
		{
			m_setupCommand = default(GCHandle);
			m_controlCentreCommand = default(GCHandle);
			m_coachingClinicCommand = default(GCHandle);
			m_displayClosedCommand = default(GCHandle);
			m_helpCommand = default(GCHandle);
			m_adjustFPSCommand = default(GCHandle);
			m_errorCommand = default(GCHandle);
			m_setupFinishedCommand = default(GCHandle);
			OnFoundPMEvent = null;
			OnFocusEvent = null;
			m_realObj = Module.GetDisplayMediator();
			// Each bridge attaches a native observer to one of the numbered observables; a
			// notification runs the given method, which raises the matching managed event.
			VoidCallback callback = new VoidCallback(UpdateFoundPM);
			Observable* subject = Module.GetObservable(16);
			m_foundPMObserver = new ManagedObserverBridge(subject, callback);
			m_rowingStartedObserver = new ManagedObserverBridge(Module.GetObservable(17), new VoidCallback(UpdateRowingStarted));
		}

		public static DisplayMediatorM Instance()
		{
			// The native runtime is initialized and delivery is started before the constructor
			// queries the native mediator and observables; later calls skip all three steps.
			if (m_instance == null)
			{
				Module.__crt_dll_initialize();
				Module.StartDelivery();
				m_instance = new DisplayMediatorM();
			}
			return m_instance;
		}

		public static void Terminate()
		{
			// Terminates only the native runtime. m_instance is not cleared, so a later Instance
			// call returns the existing object without reinitializing.
			Module.__crt_dll_terminate();
		}

		public unsafe void Show(Callback.CommandM command)
		{
			Module.Mediator_Show(m_realObj);
		}

		public unsafe void Hide()
		{
			Module.Mediator_Hide(m_realObj);
		}

		public unsafe bool IsVisible()
		{
			return Module.Mediator_IsVisible(m_realObj) != 0;
		}

		public unsafe DisplayMediatorM.HelpContext GetHelpContext()
		{
			// Reads the help context straight from a fixed byte offset inside the native mediator
			// rather than through a call, so it depends on that native layout.
			return (DisplayMediatorM.HelpContext)(*(int*)((byte*)m_realObj + 7644));
		}

		public unsafe void EnableButtons(DisplayMediatorM.ButtonCode buttoncode)
		{
			// Flags are OR-ed by the caller: EXIT | HELP is 2 | 32 = 34. ALL (-1) cast to uint
			// sets every bit.
			Module.Mediator_EnableButtons(m_realObj, (uint)buttoncode);
		}

		public unsafe void DisableButtons(DisplayMediatorM.ButtonCode buttoncode)
		{
			Module.Mediator_DisableButtons(m_realObj, (uint)buttoncode);
		}

		public unsafe void SetCommPort(int port)
		{
			Module.Mediator_SetCommPort(m_realObj, port);
		}

		public unsafe void RedrawOn()
		{
			Module.Mediator_RedrawOn(m_realObj);
		}

		public unsafe void RedrawOff()
		{
			Module.Mediator_RedrawOff(m_realObj);
		}

		public unsafe double QueryFPS()
		{
			return Module.Mediator_QueryFPS(m_realObj);
		}

		public unsafe string GetErrorMessage()
		{
			// The native text is copied into a new managed string; a null native pointer yields
			// null.
			return Marshal.PtrToStringAnsi(new IntPtr((void*)Module.Mediator_GetErrorMessage(m_realObj)));
		}

		public unsafe string GetErrorFileAndLine()
		{
			return Marshal.PtrToStringAnsi(new IntPtr((void*)Module.Mediator_GetErrorFileAndLine(m_realObj)));
		}

		public unsafe void SetWindowTitle(string title)
		{
			sbyte* titleAnsi = (sbyte*)Marshal.StringToHGlobalAnsi(title).ToPointer();
			Module.Mediator_SetWindowTitle(m_realObj, titleAnsi);
			Marshal.FreeHGlobal(new IntPtr((void*)titleAnsi));
		}

		public unsafe void HideMessagePane()
		{
			Module.Mediator_HideMessagePane(m_realObj);
		}

		public unsafe void TakeFocus()
		{
			Module.Mediator_TakeFocus(m_realObj);
		}

		public unsafe string GetPMLabel()
		{
			// The native null-terminated text is copied using the system ANSI code page; the same
			// applies to the other PM getters.
			return new string(Module.GetPMLabel());
		}

		public unsafe string GetPMHardwareVersion()
		{
			return new string(Module.GetPMHardwareVersion());
		}

		public unsafe string GetPMFirmwareVersion()
		{
			return new string(Module.GetPMFirmwareVersion());
		}

		public unsafe string GetPMScreenContentVersion()
		{
			return new string(Module.GetPMScreenContentVersion());
		}

		public unsafe string GetPMSerialNumber()
		{
			return new string(Module.GetPMSerialNumber());
		}

		public int GetPMStatus()
		{
			return Module.GetPMStatus();
		}

		public void StopDiscovery()
		{
			Module.StopDiscovery();
		}

		public void StartDiscovery()
		{
			Module.StartDiscovery();
		}

		public unsafe void SetChallengeMode(bool state)
		{
			Module.Mediator_SetChallengeMode(m_realObj, state);
		}

		public virtual unsafe IntPtr Handle
		{
			get
			{
				// Implements IWin32Window, so Windows Forms can use the display window as a dialog
				// owner.
				return new IntPtr((void*)Module.MediatorGetWindow(m_realObj));
			}
		}

		public unsafe void SetDistanceLimit(double distance)
		{
			Module.Mediator_SetDistanceLimit(m_realObj, distance);
		}

		public unsafe void ProcessCommands()
		{
			// One pass of native command and engine-event processing, with its four native calls
			// in this fixed order; commands sent to RunCallback and observer notifications arrive
			// during such passes.
			Module.NativeRoutine4();
			Module.Mediator_ProcessCommands(m_realObj);
			Module.NativeRoutine3();
			Module.RunEngineEvents();
		}

		public void SetHelpCallback(Callback.CommandM command)
		{
			// The handle comes from the command object itself; this class only stores it and
			// replaces it on the next call.
			m_helpCommand = command.GetGCHandle();
		}

		public void SetErrorCallback(Callback.CommandM command)
		{
			m_errorCommand = command.GetGCHandle();
		}

		/// <summary>
		/// The command runs once the display has finished setting up.
		/// </summary>
		public void SetSetupFinishedCallback(Callback.CommandM command)
		{
			m_setupFinishedCommand = command.GetGCHandle();
		}

		/// <summary>
		/// The display measures its frame rate and runs the command to have the detail adjusted.
		/// </summary>
		public unsafe void AdjustFPS(Callback.CommandM command)
		{
			m_adjustFPSCommand = command.GetGCHandle();
			Module.Mediator_AdjustFPS(m_realObj);
		}

		/// <summary>
		/// Stops the session that is rowing; its finished command then runs.
		/// </summary>
		public unsafe void StopRow()
		{
			Module.Mediator_StopRow(m_realObj);
		}

		/// <summary>
		/// Any mode but SINGLES_MODE sets the challenge (the GUI also passes its Boolean, True as -1).
		/// </summary>
		public unsafe void SetChallengeMode(DisplayMediatorM.ChallengeModeM mode)
		{
			Module.Mediator_SetChallengeMode(m_realObj, mode != DisplayMediatorM.ChallengeModeM.SINGLES_MODE);
		}

		/// <summary>
		/// Runs the command the native mediator asks for (the order of its callback numbers).
		/// </summary>
		internal void RunCallback(int which)
		{
			// Numbers outside 0 to 7 do nothing. For example, 4 runs the help command if one was
			// set.
			switch (which)
			{
				case 0: CallSessionSetUp(); break;
				case 1: CallControlCentre(); break;
				case 2: CallCommand(m_coachingClinicCommand); break;
				case 3: CallDisplayClosed(); break;
				case 4: CallCommand(m_helpCommand); break;
				case 5: CallCommand(m_adjustFPSCommand); break;
				case 6: CallCommand(m_errorCommand); break;
				case 7: CallCommand(m_setupFinishedCommand); break;
			}
		}

		protected unsafe void CallCommand(GCHandle command)
		{
			if (command.IsAllocated)
			{
				// The handle itself, not the command object, is converted to a pointer and passed
				// to the native dispatcher, which resolves it back to the command.
				Module.DisplayMediatorMCallback(((IntPtr)command).ToPointer());
			}
		}

		internal void RaiseStartForm(bool show, int context)
		{
			if (show)
			{
				// context is cast without a range check, so a number with no StartFormContext name
				// passes through unchanged.
				raise_OnShowStartForm((RaceClientM.StartFormContext)context);
			}
			else
			{
				raise_OnHideStartForm((RaceClientM.StartFormContext)context);
			}
		}

		protected unsafe void CallSessionSetUp()
		{
			if (m_setupCommand.IsAllocated)
			{
				Module.DisplayMediatorMCallback(((IntPtr)m_setupCommand).ToPointer());
			}
		}

		protected unsafe void CallControlCentre()
		{
			if (m_controlCentreCommand.IsAllocated)
			{
				Module.DisplayMediatorMCallback(((IntPtr)m_controlCentreCommand).ToPointer());
			}
		}

		protected unsafe void CallDisplayClosed()
		{
			if (m_displayClosedCommand.IsAllocated)
			{
				Module.DisplayMediatorMCallback(((IntPtr)m_displayClosedCommand).ToPointer());
			}
		}

		protected void UpdateFoundPM()
		{
			raise_OnFoundPM();
		}

		protected ManagedObserverBridge m_rowingStartedObserver;

		/// <summary>
		/// Runs from the rowing-started observer bridge and raises OnRowingStarted only when a
		/// handler is subscribed.
		/// </summary>
		protected void UpdateRowingStarted()
		{
			if (OnRowingStarted != null)
			{
				OnRowingStarted();
			}
		}

		/// <summary>
		/// The rower has taken the first stroke of a session.
		/// </summary>
		public event VoidCallback OnRowingStarted;

		public delegate void StartFormEventHandler(RaceClientM.StartFormContext context);

		/// <summary>
		/// The display asks for the race start form (check-in) of a race session, and to hide it.
		/// </summary>
		public event StartFormEventHandler OnShowStartForm;

		public event StartFormEventHandler OnHideStartForm;

		protected void raise_OnShowStartForm(RaceClientM.StartFormContext context)
		{
			if (OnShowStartForm != null)
			{
				OnShowStartForm(context);
			}
		}

		protected void raise_OnHideStartForm(RaceClientM.StartFormContext context)
		{
			if (OnHideStartForm != null)
			{
				OnHideStartForm(context);
			}
		}

		/// <summary>
		/// The Synchronized accessors lock on this instance, and raise_OnFoundPM takes the same
		/// lock, so adding or removing a handler cannot interleave with raising.
		/// </summary>
		public event FoundPMEventHandler OnFoundPM
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				OnFoundPMEvent = (FoundPMEventHandler)Delegate.Combine(OnFoundPMEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				OnFoundPMEvent = (FoundPMEventHandler)Delegate.Remove(OnFoundPMEvent, value);
			}
		}

		[SpecialName]
		[MethodImpl(MethodImplOptions.Synchronized)]
		protected void raise_OnFoundPM()
		{
			if (OnFoundPMEvent != null)
			{
				OnFoundPMEvent();
			}
		}

		/// <summary>
		/// Same locking scheme as OnFoundPM, applied to the focus handlers and raise_OnFocus.
		/// </summary>
		public event FocusEventHandler OnFocus
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				OnFocusEvent = (FocusEventHandler)Delegate.Combine(OnFocusEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				OnFocusEvent = (FocusEventHandler)Delegate.Remove(OnFocusEvent, value);
			}
		}

		[SpecialName]
		[MethodImpl(MethodImplOptions.Synchronized)]
		protected void raise_OnFocus()
		{
			if (OnFocusEvent != null)
			{
				OnFocusEvent();
			}
		}

		static DisplayMediatorM()
		{
			m_instance = null;
		}

		/// <summary>
		/// Values are single-bit flags (2 to 1024) meant to be combined; value 1 is not used.
		/// </summary>
		public enum ButtonCode
		{
			/// <summary>
			/// -1 has every bit set, so it covers all the single-bit flags below, including any
			/// combination of them.
			/// </summary>
			ALL = -1,
			EXIT = 2,
			SESSION_SETUP = 4,
			CONTROL_CENTRE = 8,
			COACHING_CLINIC = 16,
			HELP = 32,
			STOP_ROW = 64,
			MainRow = 128,
			WarmUp = 256,
			MainRowControls = 512,
			RowerStatistics = 1024
		}

		/// <summary>
		/// After the native contexts come the names the GUI's help handlers give them, each set to
		/// the context whose help page they open; ProgramRowDesigner is the session setup screen.
		/// </summary>
		public enum HelpContext
		{
			HelpButton,
			InRow,
			CoachingClinic,
			InternetStart,
			ProgramRowDesigner,
			Home = HelpButton,
			InRowDisplayScreen = InRow,
			InRowDisplayHelp = InRow,
			Concept2Help = CoachingClinic,
			RaceLobbyHelp = InternetStart
		}

		/// <summary>
		/// SINGLES_MODE: each boat rows its own race; CHALLENGE_MODE: the display's challenge.
		/// </summary>
		public enum ChallengeModeM
		{
			SINGLES_MODE,
			CHALLENGE_MODE
		}
	}
}
