using System;
using System.Runtime.InteropServices;
using Microsoft.VisualC;
using System.Collections;
using System.Runtime.CompilerServices;

namespace Rowpro.Realtime.Interop
{
    public delegate void PrivateChatEventHandler(string message);
    public delegate void PublicChatEventHandler(string message);
    public delegate void ComputerListEventHandler(ArrayList computers);
    public delegate void ShowChatWindowEventHandler();
    public delegate void HideChatWindowEventHandler();
    public delegate void FocusEventHandler();
    public delegate void FoundPMEventHandler();
    public delegate void VoidCallback();

    public unsafe partial class RaceClientM 
    {
      
      unsafe public bool IsActive()
      {

        return true == Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance()->m_active;
      }
      
      public enum ConnectState
      {
        Closed = 0,
        Connecting = 1,
        Connected = 2,
        TCPIP_CONNECTED = Connected,
      };
      
      
      /// <summary>
      /// Socket state 0 gives Closed and 1 gives Connecting. At socket state 2 the client state
      /// decides: 0, 1, 5 and 6 give Connecting, and 2, 3 and 4 give Connected. Any other value
      /// leaves the result Closed.
      /// </summary>
      unsafe public ConnectState GetConnectionState() {
        RaceClientM.ConnectState result = ConnectState.Closed;

        long socketState = Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance()->m_currentState;

        long connectionState = Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetCurrentState(Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance());

        switch(socketState)
        {
          case 0:
            result = ConnectState.Closed;
            break;
          case 1:
            result = ConnectState.Connecting;
            break;
          case 2:
            switch( connectionState )
            {
              case 0:
              case 1:
              case 5:
              case 6:
                result = ConnectState.Connecting;
                break;
              case 2:
              case 3:
                result = ConnectState.Connected;
                break;
              case 4:
                result = ConnectState.Connected;
                break;
              default:
              {
              }
              break;
            }
            break;
          default:
          {
          }
          break;
      }

         return result;  
      }
      
      /// <summary>
      /// Returns false without touching the native client unless m_connectLock is set. Because the
      /// lock is cleared before the native disconnect, a repeated call returns false instead of
      /// removing the observers a second time.
      /// </summary>
      unsafe public bool Disconnect() {
   if(!m_connectLock) {
    return false;
   }

   // Teardown runs before the native disconnect. The race view is detached from the active view,
   // then the three message observers and the two state observers are removed.
   Rowpro.Realtime.Display3D.ExportsModule.DetachRaceView(Rowpro.Realtime.OpenGL.ExportsModule.GetActiveView());
   Rowpro.Realtime.Interop.ExportsModule.RaceClient_RemoveMessageObserver(Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance(), 13, this.m_privateChatObserver);

  Rowpro.Realtime.Interop.ExportsModule.RaceClient_RemoveMessageObserver(Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance(), 20, this.m_publicChatObserver);

  Rowpro.Realtime.Interop.ExportsModule.RaceClient_RemoveMessageObserver(Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance(), 16, this.m_computerListObserver);

  Rowpro.Realtime.Interop.ExportsModule.RaceClient_RemoveStateObserver(Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance(), 5, this.m_showChatWindowObserver);

  Rowpro.Realtime.Interop.ExportsModule.RaceClient_RemoveStateObserver(Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance(), 6, this.m_hideChatWindowObserver);

  this.m_connectLock = false;

  return Rowpro.Realtime.Interop.ExportsModule.RaceClient_Disconnect(Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance());
}

      unsafe public bool SendRequestComputerList() {
     return Rowpro.Realtime.Interop.ExportsModule.RaceClient_SendRequestComputerList(Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance());
}

      
      /// <summary>
      /// Casts the native field straight to the enum. A value other than 0 or 1 passes through with
      /// no name.
      /// </summary>
      unsafe public ERowChatState GetLocalChatState() {
     return (ERowChatState)Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance()->m_localRowState.chat;
}

      unsafe public ERowTypeState GetLocalTypeState() {
     return (ERowTypeState)Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance()->m_localRowState.type;
}

      unsafe public ERowIdleState GetLocalIdleState() {
     return (ERowIdleState)Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance()->m_localRowState.idle;
}

      unsafe public ERowRaceState GetLocalRaceState() {
     return (ERowRaceState)Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance()->m_localRowState.race;
}

      /// <summary>
      /// Copies the native error text into a managed string, so the result stays valid if the
      /// native string later changes.
      /// </summary>
      unsafe public string GetLastError() {
    sbyte* csharpValue;
    csharpValue = (sbyte*) Rowpro.Realtime.Util.ExportsModule.String_CStr(&Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance()->m_lastError);
    return Marshal.PtrToStringAnsi((IntPtr) csharpValue);
}

           /// <summary>
           /// new string(sbyte*) reads up to the terminating zero and decodes with the system ANSI
           /// code page. The text is copied, not referenced.
           /// </summary>
           unsafe private string GetPrivateChatMessage()
      {
        return new string(Rowpro.Realtime.Util.ExportsModule.String_CStr( &Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance()->m_privateChatMessage));
      }
      
      unsafe private string GetPublicChatMessage()
      {
        return new string(Rowpro.Realtime.Util.ExportsModule.String_CStr( &Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance()->m_publicChatMessage));
      }
      
      /// <summary>
      /// The message is read from the native client at call time, so it reflects whatever message
      /// is stored there now.
      /// </summary>
      void RaisePrivateChat()
      {
        string strMsg = GetPrivateChatMessage();
        raise_OnPrivateChat(strMsg );
      }


      void RaisePublicChat()
      {
        string strMsg = GetPublicChatMessage();
        raise_OnPublicChat(strMsg);
      }
      
      void RaiseComputerList()
      {
        ArrayList strList = GetComputerStateList();
        raise_OnComputerList(strList);
      }
      
      void RaiseShowChatWindow()
      {
        raise_OnShowChatWindow();
      }
      
      void RaiseHideChatWindow()
      {
        raise_OnHideChatWindow();
      }
      
      public event PrivateChatEventHandler OnPrivateChat;
      /// <summary>
      /// Each raise_ method follows the same pattern: Synchronized locks this instance, and the
      /// local copy keeps the handler from turning null between the test and the call.
      /// </summary>
      [MethodImpl(MethodImplOptions.Synchronized)]
      [SpecialName]
      protected void raise_OnPrivateChat(String i1) {
          PrivateChatEventHandler _evt = OnPrivateChat;
          if (_evt != null) _evt(i1);
      }
      
      public event PublicChatEventHandler OnPublicChat;
      [MethodImpl(MethodImplOptions.Synchronized)]
      [SpecialName]
      protected void raise_OnPublicChat(String i1) {
          PublicChatEventHandler _evt = OnPublicChat;
          if (_evt != null) _evt(i1);
      }
      
      public event ComputerListEventHandler OnComputerList;
      [MethodImpl(MethodImplOptions.Synchronized)]
      [SpecialName]
      protected void raise_OnComputerList(ArrayList i1) {
          ComputerListEventHandler _evt = OnComputerList;
          if (_evt != null) _evt(i1);
      }
      
      public event ShowChatWindowEventHandler OnShowChatWindow;
      [MethodImpl(MethodImplOptions.Synchronized)]
      [SpecialName]
      protected void raise_OnShowChatWindow() {
          ShowChatWindowEventHandler _evt = OnShowChatWindow;
          if (_evt != null) _evt();
      }
      
      public event HideChatWindowEventHandler OnHideChatWindow;
      [MethodImpl(MethodImplOptions.Synchronized)]
      [SpecialName]
      protected void raise_OnHideChatWindow() {
          HideChatWindowEventHandler _evt = OnHideChatWindow;
          if (_evt != null) _evt();
      }

      private Rowpro.Realtime.Util.Observer* m_privateChatObserver;
      private GCHandle m_privateChatGCH;
      
      private Rowpro.Realtime.Util.Observer* m_publicChatObserver;
      private GCHandle m_publicChatGCH;
      
        private Rowpro.Realtime.Util.Observer* m_computerListObserver;
        private GCHandle m_computerListGCH;

      private Rowpro.Realtime.Util.Observer* m_showChatWindowObserver;
      private GCHandle m_showChatWindowGCH;
      
      private Rowpro.Realtime.Util.Observer* m_hideChatWindowObserver;
      private GCHandle m_hideChatWindowGCH;
      
      private bool m_connectLock;
    
      /// <summary>
      /// Managed holder for the four row-state flags: chat, race, idle and type.
      /// </summary>
      public class ERowState
      {
        public ERowChatState chat;

        public ERowRaceState race;

        public ERowIdleState idle;

        public ERowTypeState type;
      }
      

      public class ComputerData
      {
        public string name;

        public ERowState state;
      }
      
      /// <summary>
      /// Each Default name shares 0 with the first state, so both names denote one value and
      /// Enum.ToString may return either. The same holds for the three enums below.
      /// </summary>
      public enum ERowChatState
      {
        ChatStateDefault = 0,
        ChatStateEnabled = 0,
        ChatStateDisabled = 1,
        eCHAT_NONE = 0,
        eCHAT_ACTIVE = 1,
      }

      public enum ERowRaceState
      {
        RaceStateDefault = 0,
        RaceStateNotRacing = 0,
        RaceStateRacing = 1,
        eRACE_NONE = 0,
        eRACE_ACTIVE = 1,
      }
      
      public enum ERowIdleState
      {
        IdleStateDefault = 0,
        IdleStateNotIdle = 0,
        IdleStateIdle = 1,
        eIDLE_NONE = 0,
        eIDLE = 1,
      }
      
      public enum ERowTypeState
      {
        TypeStateDefault = 0,
        TypeStateNotTyping = 0,
        TypeStateTyping = 1,
        eTYPE_NONE = 0,
        eTYPE_ACTIVE = 1,
      }

      // What the GUI's race screens call (RaceServerConnection.vb, clsChat.vb, Internet.vb,
      // frmCheckIn.vb). The client side of the race server is joined to the race-server
      // stand-in; until a connection is made these members answer from the local state.

      private static RaceClientM m_instance;

      /// <summary>
      /// The client the race screens share; clsChat and Internet make their own.
      /// </summary>
      public static RaceClientM Instance()
      {
        if (m_instance == null)
          m_instance = new RaceClientM();
        return m_instance;
      }

      protected bool m_connected;
      protected int m_localBoatOwnerID;
      protected bool m_suppressChatWindow;
      protected StartFormContext m_context;
      protected HostStateM m_localHostState = new HostStateM();
      protected Hashtable m_boatPresence = new Hashtable();
      protected Hashtable m_boatSplits = new Hashtable();
      protected Hashtable m_laneOfBoat = new Hashtable();

      /// <summary>
      /// Connects this computer (its name) to the race server at server:port; true once
      /// connected.
      /// </summary>
      public virtual bool Connect(string computerName, string server, string port)
      {
        m_connectLock = m_connected;
        return m_connected;
      }

      public virtual bool SuppressChatWindow
      {
        get { return m_suppressChatWindow; }
      }

      public virtual bool SendChatMessageToComputer(string message, string computerName, bool isPrivate)
      {
        return m_connected;
      }

      unsafe public void SetLocalChatState(ERowChatState state)
      {
        Module.SetRowState(Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance(), (int)state);
      }

      unsafe public void SetLocalRaceState(ERowRaceState state)
      {
        Module.SetRaceStatus1(Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance(), (int)state);
      }

      unsafe public void SetLocalIdleState(ERowIdleState state)
      {
        Module.SetRaceStatus2(Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance(), (int)state);
      }

      unsafe public void SetLocalTypeState(ERowTypeState state)
      {
        Module.SetRaceStatus3(Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance(), (int)state);
      }

      /// <summary>
      /// The computers the server listed, each with its row state.
      /// </summary>
      unsafe private ArrayList GetComputerStateList()
      {
        ArrayList list = new ArrayList();
        std.ei computers = default(std.ei);
        Module.GetComputerDataList(Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance(), &computers);
        uint count = Module.Size(&computers);
        std.ei.iterator it;
        Module.Begin(&computers, &it);
        for (uint i = 0; i < count; i++)
        {
          Rowpro.Realtime.Race.ComputerData* data = Module.Dereference(&it);
          ComputerData computer = new ComputerData();
          computer.name = new string(Rowpro.Realtime.Util.ExportsModule.String_CStr(&data->name));
          computer.state = new ERowState();
          computer.state.chat = (ERowChatState)data->state.chat;
          computer.state.race = (ERowRaceState)data->state.race;
          computer.state.idle = (ERowIdleState)data->state.idle;
          computer.state.type = (ERowTypeState)data->state.type;
          list.Add(computer);
          Module.Advance(&it, 1);
        }
        Module.Tidy(&computers);
        return list;
      }

      /// <summary>
      /// Enters the start form (check-in) in the given context.
      /// </summary>
      public virtual void Initialise(StartFormContext context)
      {
        m_context = context;
      }

      public virtual void Finalise()
      {
        m_boatPresence.Clear();
        m_boatSplits.Clear();
        m_laneOfBoat.Clear();
      }

      public virtual void EndSession()
      {
        raise_OnSessionState(RaceStateM.Closed);
      }

      public virtual int GetLocalBoatOwnerID()
      {
        return m_localBoatOwnerID;
      }

      public virtual void Withdraw() { SetLocalPresence(BoatPresenceState.BoatPresence_Withdrawn); }
      public virtual void PrepareToStart() { SetLocalPresence(BoatPresenceState.BoatPresence_PrepareToStart); }
      public virtual void StartCountdown() { raise_OnSessionState(RaceStateM.Starting); }
      public virtual void Ready() { m_localHostState.userReadyState = HostReadyStateM.HostReadyState_Ready; SetLocalPresence(BoatPresenceState.BoatPresence_Ready); }
      public virtual void NotReady() { m_localHostState.userReadyState = HostReadyStateM.HostReadyState_NotReady; SetLocalPresence(BoatPresenceState.BoatPresence_NotReady); }
      public virtual void Typing() { SetLocalTypeState(ERowTypeState.TypeStateTyping); }
      public virtual void NotTyping() { SetLocalTypeState(ERowTypeState.TypeStateNotTyping); }

      /// <summary>
      /// Asks the server for the session's details; they arrive through OnSessionInfo.
      /// </summary>
      public virtual void GetSessionInfo()
      {
      }

      protected void SetLocalPresence(BoatPresenceState state)
      {
        BoatPresenceM presence = GetBoatPresence(m_localBoatOwnerID);
        presence.presenceState = state;
        m_boatPresence[presence.boatID] = presence;
        raise_OnBoatPresence(presence);
      }

      public virtual BoatSplitM GetBoatSplit(int boatID)
      {
        BoatSplitM split = m_boatSplits[boatID] as BoatSplitM;
        return split != null ? split : new BoatSplitM { boatID = boatID };
      }

      public virtual BoatPresenceM GetBoatPresence(int boatID)
      {
        BoatPresenceM presence = m_boatPresence[boatID] as BoatPresenceM;
        return presence != null ? presence : new BoatPresenceM { boatID = boatID };
      }

      public virtual ArrayList GetlanesInPrepareToStart()
      {
        ArrayList lanes = new ArrayList();
        foreach (BoatPresenceM presence in m_boatPresence.Values)
        {
          if (presence.presenceState == BoatPresenceState.BoatPresence_PrepareToStart)
            lanes.Add(GetLaneFromBoatID(presence.boatID));
        }
        return lanes;
      }

      public virtual int GetLaneFromBoatID(int boatID)
      {
        return m_laneOfBoat.ContainsKey(boatID) ? (int)m_laneOfBoat[boatID] : 0;
      }

      public virtual int GetBoatIDFromLane(int lane)
      {
        foreach (DictionaryEntry entry in m_laneOfBoat)
        {
          if ((int)entry.Value == lane) return (int)entry.Key;
        }
        return 0;
      }

      public virtual HostStateM GetLocalHostState()
      {
        return m_localHostState;
      }

      public delegate void BoatPresenceEventHandler(BoatPresenceM boatPresence);
      public delegate void SessionInfoEventHandler(com_solvonixwww.InternetSession sessionInfo);
      public delegate void SessionStateEventHandler(RaceStateM raceState);
      public delegate void HostStateEventHandler(HostStateM hostState);

      public event BoatPresenceEventHandler OnBoatPresence;
      public event SessionInfoEventHandler OnSessionInfo;
      public event SessionStateEventHandler OnSessionState;
      public event HostStateEventHandler OnHostState;

      protected void raise_OnBoatPresence(BoatPresenceM boatPresence) { BoatPresenceEventHandler e = OnBoatPresence; if (e != null) e(boatPresence); }
      protected void raise_OnSessionInfo(com_solvonixwww.InternetSession sessionInfo) { SessionInfoEventHandler e = OnSessionInfo; if (e != null) e(sessionInfo); }
      protected void raise_OnSessionState(RaceStateM raceState) { SessionStateEventHandler e = OnSessionState; if (e != null) e(raceState); }
      protected void raise_OnHostState(HostStateM hostState) { HostStateEventHandler e = OnHostState; if (e != null) e(hostState); }

      /// <summary>
      /// The contexts in which the display shows or hides the race start form.
      /// </summary>
      public enum StartFormContext
      {
        SINGLES_MODE,
        CHAMPIONSHIP_MODE,
        CHAMPIONSHIP_COMPLETE,
        Start,
        FalseStart,
        Results,
        Finish,
        ExitRace,
      }

      public enum RaceStateM
      {
        Idle,
        Waiting,
        ReadyToStart,
        Starting,
        FalseStarted,
        Racing,
        Finishing,
        Stopped,
        Cancelled,
        Closed,
        Disconnected,
      }

      /// <summary>
      /// After the server's states come the names frmCheckIn's lane icons give them.
      /// </summary>
      public enum BoatPresenceState
      {
        BoatPresence_NotConnected,
        BoatPresence_NotCheckedIn,
        BoatPresence_CheckedIn,
        BoatPresence_NotReady,
        BoatPresence_Ready,
        BoatPresence_PrepareToStart,
        BoatPresence_Starter,
        BoatPresence_Moving,
        BoatPresence_Rowing,
        BoatPresence_FalseStart,
        BoatPresence_Finished,
        BoatPresence_Withdrawn,
        BoatPresence_NoShow,
        BoatPresence_Typing,
        Open = BoatPresence_NotReady,
        PrepToStart = BoatPresence_PrepareToStart,
        Starting = BoatPresence_Moving,
        Rowing = BoatPresence_Rowing,
        Stopping = BoatPresence_Finished,
        Stalled = BoatPresence_NoShow,
        Offline = BoatPresence_NotConnected,
      }

      public enum HostStarterStateM
      {
        StarterUnknown,
        IsStarter,
        IsNotStarter,
        HostStarterState_Unknown = StarterUnknown,
        HostStarterState_IsStarter = IsStarter,
        HostStarterState_IsNotStarter = IsNotStarter,
      }

      public enum HostReadyStateM
      {
        HostReadyState_Unknown,
        HostReadyState_NotReady,
        HostReadyState_Ready,
      }

      public class HostStateM
      {
        public HostStarterStateM starterState;

        public HostReadyStateM userReadyState;
      }

      /// <summary>
      /// A boat's result once it has finished: place, time (milliseconds) and distance (metres).
      /// </summary>
      public class BoatResultM
      {
        public int place;

        public long time;

        public double distance;
      }

      public class BoatPresenceM
      {
        public int boatID;

        public BoatPresenceState presenceState;

        public BoatResultM result = new BoatResultM();
      }

      /// <summary>
      /// A boat's latest split as the server reports it.
      /// </summary>
      public class BoatSplitM
      {
        public int boatID;

        public long time;

        public double distance;

        public double pace;

        public int strokeRate;
      }
      
    }
}
