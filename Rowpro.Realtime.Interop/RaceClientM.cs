/*
 * Bridges the native race client to the managed GUI in two ways. The chat part reads the native
 * client's fields directly (active flag, connection state, local row flags, last error, chat
 * messages, computer list) and turns them into .NET events. The race part sends and receives
 * RACE.* text messages over NetClientM. Incoming messages fill hashtables of each boat's presence,
 * split, lane and owner, and drive the engine through the DllImport entry points. The usual order
 * is: Instance() subscribes OnRaceMessage; Initialise sends RACE.JOIN; RACE.INFO supplies the
 * owners that LocalBoat needs; RACE.COUNTDOWN starts the engine and a half-second progress timer;
 * EndSession or Withdraw stops that timer.
 */
using System;
using System.Runtime.InteropServices;
using Microsoft.VisualC;
using System.Collections;
using System.Runtime.CompilerServices;

namespace Rowpro.Realtime.Interop
{
    /// <summary>
    /// Handler shapes for the chat, computer-list and chat-window events raised further down. The
    /// chat handlers get the message text; the computer-list handler gets an ArrayList of
    /// ComputerData.
    /// </summary>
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
      
      /// <summary>
      /// Reads m_active from the native singleton on every call; nothing is cached on the managed
      /// side.
      /// </summary>
      unsafe public bool IsActive()
      {

        return true == Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance()->m_active;
      }
      
      /// <summary>
      /// TCPIP_CONNECTED is another name for Connected (2), so the two compare equal and ToString
      /// of 2 may give either name.
      /// </summary>
      public enum ConnectState
      {
        Closed = 0,
        Connecting = 1,
        Connected = 2,
        TCPIP_CONNECTED = Connected,
      };
      
      
      /// <summary>
      /// Combines two native values: the socket state in m_currentState, and the state
      /// RaceClient_GetCurrentState returns. Any pair not matched below keeps the Closed set here.
      /// For example, socket 3 gives Closed, and socket 2 with state 7 also gives Closed.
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
            // The second value decides only when the socket value is 2. 0, 1, 5 and 6 read as
            // Connecting, while 2, 3 and 4 read as Connected.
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
      /// Does nothing and returns false unless m_connectLock is set. Otherwise it detaches the race
      /// view from the active OpenGL view and removes the five observers held in the m_…Observer
      /// fields under their ids (13, 20, 16 as message observers, 5 and 6 as state observers). It
      /// then returns what the native disconnect reports.
      /// </summary>
      unsafe public bool Disconnect() {
   if(!m_connectLock) {
    return false;
   }

   Rowpro.Realtime.Display3D.ExportsModule.DetachRaceView(Rowpro.Realtime.OpenGL.ExportsModule.GetActiveView());
   Rowpro.Realtime.Interop.ExportsModule.RaceClient_RemoveMessageObserver(Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance(), 13, this.m_privateChatObserver);

  Rowpro.Realtime.Interop.ExportsModule.RaceClient_RemoveMessageObserver(Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance(), 20, this.m_publicChatObserver);

  Rowpro.Realtime.Interop.ExportsModule.RaceClient_RemoveMessageObserver(Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance(), 16, this.m_computerListObserver);

  Rowpro.Realtime.Interop.ExportsModule.RaceClient_RemoveStateObserver(Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance(), 5, this.m_showChatWindowObserver);

  Rowpro.Realtime.Interop.ExportsModule.RaceClient_RemoveStateObserver(Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance(), 6, this.m_hideChatWindowObserver);

  // The lock is cleared before the native disconnect, so a repeated call returns false at once,
  // whatever RaceClient_Disconnect returned.
  this.m_connectLock = false;

  return Rowpro.Realtime.Interop.ExportsModule.RaceClient_Disconnect(Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance());
}

      /// <summary>
      /// Returns what the native client reports for sending the request.
      /// </summary>
      unsafe public bool SendRequestComputerList() {
     return Rowpro.Realtime.Interop.ExportsModule.RaceClient_SendRequestComputerList(Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance());
}

      
      /// <summary>
      /// Each getter casts a raw native int to its enum with no range check, so an unknown value
      /// comes back as that number. Several values have more than one name (chat 1 is both
      /// ChatStateDisabled and eCHAT_ACTIVE).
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
      /// String_CStr gives the native error string's character pointer, which PtrToStringAnsi
      /// copies into a managed string.
      /// </summary>
      unsafe public string GetLastError() {
    sbyte* lastError;
    lastError = Rowpro.Realtime.Util.ExportsModule.String_CStr(&Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance()->m_lastError);
    return Marshal.PtrToStringAnsi((IntPtr) lastError);
}

           /// <summary>
           /// new string(sbyte*) copies the native message at call time, so the result does not
           /// change if the native buffer changes later.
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
      /// Reads whatever private message the native client holds when this runs, then raises
      /// OnPrivateChat with it.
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
      
      /// <summary>
      /// Builds a fresh list on each call, so handlers of different raises never share a list.
      /// </summary>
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
      /// Synchronized locks on this instance, so raises of the chat-side events are serialised.
      /// Copying the delegate to a local first means an unsubscribe between the null test and the
      /// call cannot leave a null to invoke.
      /// </summary>
      [MethodImpl(MethodImplOptions.Synchronized)]
      [SpecialName]
      protected void raise_OnPrivateChat(String message) {
          PrivateChatEventHandler _evt = OnPrivateChat;
          if (_evt != null) _evt(message);
      }
      
      public event PublicChatEventHandler OnPublicChat;
      [MethodImpl(MethodImplOptions.Synchronized)]
      [SpecialName]
      protected void raise_OnPublicChat(String message) {
          PublicChatEventHandler _evt = OnPublicChat;
          if (_evt != null) _evt(message);
      }
      
      public event ComputerListEventHandler OnComputerList;
      [MethodImpl(MethodImplOptions.Synchronized)]
      [SpecialName]
      protected void raise_OnComputerList(ArrayList computers) {
          ComputerListEventHandler _evt = OnComputerList;
          if (_evt != null) _evt(computers);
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

      /// <summary>
      /// Native observer pointers, each with a GCHandle field beside it, one pair per notification;
      /// Disconnect removes these observers from the native client.
      /// </summary>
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
      
      /// <summary>
      /// Gates Disconnect: it does its work only while this is true. Connect and Disconnect both
      /// clear it.
      /// </summary>
      private bool m_connectLock;
    
      /// <summary>
      /// Managed copy of one computer's four row flags, filled by GetComputerStateList.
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
      /// Each row-state enum gives two or three names to one value; code that compares works on the
      /// numbers, but ToString may return any of the aliases.
      /// </summary>
      public enum ERowChatState
      {
        ChatStateDefault = 0,
        ChatStateEnabled = 0,
        ChatStateDisabled = 1,
        eCHAT_ACTIVE = 1,
      }

      public enum ERowRaceState
      {
        RaceStateDefault = 0,
        RaceStateNotRacing = 0,
        RaceStateRacing = 1,
        eRACE_ACTIVE = 1,
      }
      
      public enum ERowIdleState
      {
        IdleStateDefault = 0,
        IdleStateNotIdle = 0,
        IdleStateIdle = 1,
        eIDLE_NONE = 0,
      }
      
      public enum ERowTypeState
      {
        TypeStateDefault = 0,
        TypeStateNotTyping = 0,
        TypeStateTyping = 1,
        eTYPE_ACTIVE = 1,
      }

      // What the GUI's race screens call (RaceServerConnection.vb, frmCheckIn.vb), as a stand-in
      // for the engine's race client: the race messages go over NetClientM's connection to the
      // race server stand-in (RACE.* lines of stubs/Race/RaceLine.cs), and the engine stand-in
      // (stubs/native) is told when the race starts, asked for the local boat's progress, shown
      // the other boats and told when the race ends. The old computer chat (Connect,
      // SendChatMessageToComputer, used by clsChat and Internet) has no server here: it never connects.

      private static RaceClientM m_instance;

      /// <summary>
      /// The client the race screens share; clsChat and Internet make their own.
      /// </summary>
      public static RaceClientM Instance()
      {
        // The first call creates the shared client and subscribes its OnRaceMessage to
        // NetClientM's RaceMessage; later calls return the same object without subscribing again.
        if (m_instance == null)
        {
          m_instance = new RaceClientM();
          NetClientM.Instance().RaceMessage += m_instance.OnRaceMessage;
        }
        return m_instance;
      }

      /// <summary>
      /// Race tables keyed by boat id: presence holds BoatPresenceM, splits holds BoatSplitM, and
      /// lane and owner hold ints from the last RACE.INFO. OnRaceMessage fills them and Finalise
      /// empties them.
      /// </summary>
      protected StartFormContext m_context;
      protected HostStateM m_localHostState = new HostStateM();
      protected Hashtable m_boatPresence = new Hashtable();
      protected Hashtable m_boatSplits = new Hashtable();
      protected Hashtable m_laneOfBoat = new Hashtable();
      protected Hashtable m_ownerOfBoat = new Hashtable();
      /// <summary>
      /// Keeps the results from opening more than once per race; RACE.COUNTDOWN clears it again.
      /// </summary>
      protected bool m_resultsShown;
      /// <summary>
      /// The progress timer StartProgress creates; null while no race runs.
      /// </summary>
      private System.Threading.Timer m_progress;

      /// <summary>
      /// The old computer chat's connection to the race server at server:port: no server serves
      /// it here, so it never connects and its messages are not sent.
      /// </summary>
      public virtual bool Connect(string computerName, string server, string port)
      {
        // Clearing the lock means a later Disconnect returns false without touching the native
        // client.
        m_connectLock = false;
        return false;
      }

      public virtual bool SuppressChatWindow
      {
        get { return false; }
      }

      /// <summary>
      /// Returns false for every message.
      /// </summary>
      public virtual bool SendChatMessageToComputer(string message, string computerName, bool isPrivate)
      {
        return false;
      }

      /// <summary>
      /// Each setter hands its enum's raw number to a native setter: chat state to SetRowState,
      /// idle state to SetRaceStatus2, type state to SetRaceStatus3.
      /// </summary>
      unsafe public void SetLocalChatState(ERowChatState state)
      {
        Module.SetRowState(Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance(), (int)state);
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
        // Copies the native vector into managed objects. The names become managed strings before
        // Module.Tidy is called on the vector, so the returned list holds no native pointers. A
        // count of 0 gives an empty list.
        ArrayList list = new ArrayList();
        std.ComputerDataVector computers = default(std.ComputerDataVector);
        Module.GetComputerDataList(Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance(), &computers);
        uint count = Module.Size(&computers);
        std.ComputerDataVector.iterator it;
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
      /// Enters the start form (check-in) in the given context: this computer checks in to the
      /// race of the session its boats were entered in, and hears its state, boats and starter.
      /// </summary>
      public virtual void Initialise(StartFormContext context)
      {
        // The context is stored before RACE.JOIN goes out; the replies come back through
        // OnRaceMessage.
        m_context = context;
        Send("RACE.JOIN");
      }

      /// <summary>The start form is left: what this client knew of the race is forgotten.</summary>
      public virtual void Finalise()
      {
        // Only the four boat tables are cleared; the host state, the results flag and any running
        // progress timer are left as they are.
        m_boatPresence.Clear();
        m_boatSplits.Clear();
        m_laneOfBoat.Clear();
        m_ownerOfBoat.Clear();
      }

      /// <summary>The race is over for this computer: it leaves the race and the engine ends the session.</summary>
      public virtual void EndSession()
      {
        // The timer is stopped first so that no further RACE.SPLIT is sent after RACE.END.
        StopProgress();
        Send("RACE.END");
        RaceClient_End();
      }

      /// <summary>The id the race server knows this user by; its boats carry it as their owner.</summary>
      public virtual int GetLocalBoatOwnerID()
      {
        // LocalBoat compares each boat's owner with this id.
        return NetClientM.Instance().UserID;
      }

      /// <summary>This computer's boats leave the race: as after EndSession, the engine ends the session.</summary>
      public virtual void Withdraw() { StopProgress(); Send("RACE.WITHDRAW"); RaceClient_End(); }
      /// <summary>
      /// Each of these sends a single-field message with no arguments.
      /// </summary>
      public virtual void PrepareToStart() { Send("RACE.PREPARE"); }
      public virtual void StartCountdown() { Send("RACE.START"); }
      public virtual void Ready() { Send("RACE.READY"); }
      public virtual void NotReady() { Send("RACE.NOTREADY"); }
      public virtual void Typing() { Send("RACE.TYPING"); }
      public virtual void NotTyping() { Send("RACE.NOTTYPING"); }

      /// <summary>
      /// Asks the server for the session's details; they arrive through OnSessionInfo, followed by
      /// each boat's presence.
      /// </summary>
      public virtual void GetSessionInfo()
      {
        Send("RACE.INFO");
      }

      /// <summary>
      /// Never returns null. An unknown boat gives a new split holding only its id, with zero time,
      /// distance, pace and rate. That split is not stored.
      /// </summary>
      public virtual BoatSplitM GetBoatSplit(int boatID)
      {
        BoatSplitM split = m_boatSplits[boatID] as BoatSplitM;
        return split != null ? split : new BoatSplitM { boatID = boatID };
      }

      /// <summary>
      /// An unknown boat gives a new presence in BoatPresence_NotConnected (the enum's 0), with
      /// place, time and distance all 0; it is not stored.
      /// </summary>
      public virtual BoatPresenceM GetBoatPresence(int boatID)
      {
        BoatPresenceM presence = m_boatPresence[boatID] as BoatPresenceM;
        return presence != null ? presence : new BoatPresenceM { boatID = boatID };
      }

      /// <summary>
      /// Lanes follow the hashtable's enumeration order, not lane order. A boat with no known lane
      /// adds 0.
      /// </summary>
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

      /// <summary>The lane of a boat as the session details last listed it (0: none).</summary>
      public virtual int GetLaneFromBoatID(int boatID)
      {
        return m_laneOfBoat.ContainsKey(boatID) ? (int)m_laneOfBoat[boatID] : 0;
      }

      /// <summary>
      /// Linear search of the lane table. The first match in enumeration order wins, and 0 comes
      /// back when no boat has the lane.
      /// </summary>
      public virtual int GetBoatIDFromLane(int lane)
      {
        foreach (DictionaryEntry entry in m_laneOfBoat)
        {
          if ((int)entry.Value == lane) return (int)entry.Key;
        }
        return 0;
      }

      /// <summary>
      /// Returns the one shared object that RACE.HOST updates in place, so callers holding it see
      /// later changes.
      /// </summary>
      public virtual HostStateM GetLocalHostState()
      {
        return m_localHostState;
      }

      /// <summary>
      /// The fields go on to NetClientM.Send in order. For example, Send("RACE.SPLIT", 12000L,
      /// 48.5, 123.7, 0) passes five fields.
      /// </summary>
      private static void Send(params object[] fields)
      {
        NetClientM.Instance().Send(fields);
      }

      /// <summary>What the race server says of the race this computer is in.</summary>
      private void OnRaceMessage(string[] f)
      {
        // f[0] names the message and any other name is ignored. The later fields are read by fixed
        // index, and Enum.Parse throws when a state name matches no member.
        switch (f[0])
        {
          case "RACE.STATE":
            RaceStateM state = (RaceStateM)Enum.Parse(typeof(RaceStateM), f[1]);
            // A closed race stops the progress timer before the screens hear the state.
            if (state == RaceStateM.Closed) StopProgress();
            raise_OnSessionState(state);
            break;
          case "RACE.HOST":
            // The shared host state is updated in place, then raised.
            m_localHostState.starterState = (HostStarterStateM)Enum.Parse(typeof(HostStarterStateM), f[1]);
            m_localHostState.userReadyState = (HostReadyStateM)Enum.Parse(typeof(HostReadyStateM), f[2]);
            raise_OnHostState(m_localHostState);
            break;
          case "RACE.INFO":
            com_solvonixwww.InternetSession session = RaceLine.FromXml<com_solvonixwww.InternetSession>(f[1]);
            // The lanes are the ones the screens already hold while they handle the new list.
            raise_OnSessionInfo(session);
            // Both tables are rebuilt from the new list, so a boat missing from it loses its lane
            // and owner. A null boat list leaves them empty, and a repeated id keeps its last
            // entry.
            m_laneOfBoat.Clear();
            m_ownerOfBoat.Clear();
            foreach (com_solvonixwww.InternetBoat boat in session.boats ?? new com_solvonixwww.InternetBoat[0])
            {
              m_laneOfBoat[boat.Id] = boat.Lane;
              m_ownerOfBoat[boat.Id] = boat.OwnerUserId;
            }
            break;
          case "RACE.PRESENCE":
            // Field layout: f[1] boat id, f[3] state name, f[4] place, f[5] time in ms, f[6]
            // distance; f[2] is not read. For example, f[5] = "123456" gives a result time of
            // 123.456 s.
            BoatPresenceM presence = new BoatPresenceM { boatID = RaceLine.Int(f[1]), presenceState = (BoatPresenceState)Enum.Parse(typeof(BoatPresenceState), f[3]) };
            presence.result.place = RaceLine.Int(f[4]);
            presence.result.time = RaceLine.Long(f[5]) / 1000.0;
            presence.result.distance = RaceLine.Double(f[6]);
            // Stored before the event is raised, so a handler calling GetBoatPresence sees this
            // new presence.
            m_boatPresence[presence.boatID] = presence;
            raise_OnBoatPresence(presence);
            // Until RACE.INFO has listed owners, no boat counts as local.
            bool local = LocalBoat(presence.boatID);
            // A local boat asked to prepare to start comes through at once.
            if (local && presence.presenceState == BoatPresenceState.BoatPresence_PrepareToStart)
              Send("RACE.PREPARED");
            // The local boat's place is known: the display shows the results.
            if (local && presence.presenceState == BoatPresenceState.BoatPresence_Finished && presence.result.place > 0 && !m_resultsShown)
            {
              // Set so that later Finished presences for the boat do not open the results again
              // before the next countdown.
              m_resultsShown = true;
              ShowStartForm(true, StartFormContext.CHAMPIONSHIP_COMPLETE);
            }
            break;
          case "RACE.COUNTDOWN":
            // The start form gives way to the display, which counts down and starts the race.
            m_resultsShown = false;
            // The countdown arrives in ms and goes to the engine in seconds: "3000" becomes 3.0.
            // The progress timer starts right after.
            ShowStartForm(false, StartFormContext.Finish);
            RaceClient_Start(RaceLine.Int(f[1]) / 1000.0);
            StartProgress();
            break;
          case "RACE.SPLIT":
            // Field layout: f[1] id, f[3] time kept as the raw long, f[4] distance, f[5] pace,
            // f[6] stroke rate. The split is stored and the engine moves that boat, but no event
            // is raised.
            BoatSplitM split = new BoatSplitM { boatID = RaceLine.Int(f[1]), time = RaceLine.Long(f[3]), distance = RaceLine.Double(f[4]), pace = RaceLine.Double(f[5]), strokeRate = RaceLine.Int(f[6]) };
            m_boatSplits[split.boatID] = split;
            RaceClient_SetPeerDistance(split.boatID, split.distance);
            break;
        }
      }

      private bool LocalBoat(int boatID)
      {
        // False when the boat's owner is unknown.
        return m_ownerOfBoat.ContainsKey(boatID) && (int)m_ownerOfBoat[boatID] == GetLocalBoatOwnerID();
      }

      /// <summary>Every half second while the race runs, the local boat's time and distance go to the server, and its finish.</summary>
      private void StartProgress()
      {
        // Disposes any earlier timer first, so a second countdown does not leave two timers
        // sending.
        StopProgress();
        m_progress = new System.Threading.Timer(_ =>
        {
          double ms, metres;
          // A negative result skips the tick, 1 means the local boat has finished, and any other
          // value means it is still rowing.
          int done = RaceClient_Progress(out ms, out metres);
          if (done < 0) return;
          // Pace is seconds per 500 m: 120000 ms over 500 m gives 120. With no distance the pace
          // is sent as 0. Time is truncated to a long, and the stroke rate is always sent as 0.
          double pace = metres > 0 ? ms / 1000.0 / metres * 500.0 : 0;
          Send("RACE.SPLIT", (long)ms, metres, pace, 0);
          if (done == 1)
          {
            // After the finish the timer stops itself from within its own callback.
            Send("RACE.FINISH", (long)ms, metres);
            StopProgress();
          }
        }, null, 500, 500);
      }

      private void StopProgress()
      {
        // The field is cleared before Dispose, so it never refers to a disposed timer.
        System.Threading.Timer timer = m_progress;
        m_progress = null;
        if (timer != null) timer.Dispose();
      }

      /// <summary>Shows or hides the start form through the engine, which raises it on the display's thread.</summary>
      private static unsafe void ShowStartForm(bool show, StartFormContext context)
      {
        // The context goes over as its enum number: CHAMPIONSHIP_COMPLETE is 2 and Finish is 6.
        Mediator_StartForm(Module.GetDisplayMediator(), show ? 1 : 0, (int)context);
      }

      /// <summary>
      /// Entry points in the library named by Module.Lib, declared with the signatures the calls
      /// above use.
      /// </summary>
      [DllImport(Module.Lib)] private static extern unsafe void Mediator_StartForm(void* mediator, int show, int context);
      [DllImport(Module.Lib)] private static extern void RaceClient_Start(double seconds);
      [DllImport(Module.Lib)] private static extern int RaceClient_Progress(out double ms, out double metres);
      [DllImport(Module.Lib)] private static extern void RaceClient_End();
      [DllImport(Module.Lib)] private static extern void RaceClient_SetPeerDistance(int boatID, double metres);

      public delegate void BoatPresenceEventHandler(BoatPresenceM boatPresence);
      public delegate void SessionInfoEventHandler(com_solvonixwww.InternetSession sessionInfo);
      public delegate void SessionStateEventHandler(RaceStateM raceState);
      public delegate void HostStateEventHandler(HostStateM hostState);

      public event BoatPresenceEventHandler OnBoatPresence;
      public event SessionInfoEventHandler OnSessionInfo;
      public event SessionStateEventHandler OnSessionState;
      public event HostStateEventHandler OnHostState;

      /// <summary>
      /// Unlike the chat raises, these are not Synchronized. They run on whatever thread raises
      /// NetClientM's RaceMessage.
      /// </summary>
      protected void raise_OnBoatPresence(BoatPresenceM boatPresence) { BoatPresenceEventHandler e = OnBoatPresence; if (e != null) e(boatPresence); }
      protected void raise_OnSessionInfo(com_solvonixwww.InternetSession sessionInfo) { SessionInfoEventHandler e = OnSessionInfo; if (e != null) e(sessionInfo); }
      protected void raise_OnSessionState(RaceStateM raceState) { SessionStateEventHandler e = OnSessionState; if (e != null) e(raceState); }
      protected void raise_OnHostState(HostStateM hostState) { HostStateEventHandler e = OnHostState; if (e != null) e(hostState); }

      /// <summary>
      /// The contexts in which the display shows or hides the race start form.
      /// </summary>
      public enum StartFormContext
      {
        /// <summary>
        /// Members take 0 to 7 in order, and ShowStartForm sends that number, so reordering changes
        /// what the engine receives.
        /// </summary>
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
        /// <summary>
        /// RACE.STATE carries one of these names, parsed by Enum.Parse.
        /// </summary>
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
        /// <summary>
        /// Values 0 to 13 in order. The short names below are aliases, so Enum.Parse accepts either
        /// name, and ToString may return either.
        /// </summary>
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
        /// <summary>
        /// HostStarterState_IsStarter is an alias of IsStarter (1); RACE.HOST's f[1] is parsed into
        /// this enum.
        /// </summary>
        StarterUnknown,
        IsStarter,
        IsNotStarter,
        HostStarterState_IsStarter = IsStarter,
      }

      public enum HostReadyStateM
      {
        /// <summary>
        /// Parsed from RACE.HOST's f[2].
        /// </summary>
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
      /// A boat's result once it has finished: place, time (seconds, as the results show it) and distance (metres).
      /// </summary>
      public class BoatResultM
      {
        /// <summary>
        /// A place of 0 means not yet placed; the results open only once it is above 0.
        /// </summary>
        public int place;

        public double time;

        public double distance;
      }

      public class BoatPresenceM
      {
        public int boatID;

        public BoatPresenceState presenceState;

        /// <summary>
        /// Created with each presence, so result is never null.
        /// </summary>
        public BoatResultM result = new BoatResultM();
      }

      /// <summary>
      /// A boat's latest split as the server reports it.
      /// </summary>
      public class BoatSplitM
      {
        public int boatID;

        /// <summary>
        /// The raw integer from RACE.SPLIT's f[3], with no unit change, unlike BoatResultM.time.
        /// StartProgress sends milliseconds.
        /// </summary>
        public long time;

        public double distance;

        /// <summary>
        /// For the splits StartProgress sends, this is seconds per 500 m.
        /// </summary>
        public double pace;

        public int strokeRate;
      }
      
    }
}
