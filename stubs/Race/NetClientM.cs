// Stand-in for NetClientM, the native engine's client of the online rowing (race/chat) server,
// which can't be had: one TCP connection to the race server stand-in (stubs/Server/RaceServer.cs)
// at the address Config.RaceServer names, speaking the line format of RaceLine.cs. It connects and
// registers the user, lists and creates online sessions, enters boats, asks the server time, and
// carries chat (groups, users, presence, typing, messages, session chat). RaceClientM sends and
// receives its race messages over the same connection. Replies and server news arrive on the
// reader thread; each event is raised on the synchronization context of the thread that called
// Connect (the GUI thread), or on the reader thread when there is none.
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using com_solvonixwww;

namespace Rowpro.Realtime.Interop
{
    public class NetClientM
    {
        /// <summary>
        /// The states of the connection. The screens name them in three ways; each later name
        /// stands for the state of the first list that means the same.
        /// </summary>
        public enum ConnectState
        {
            Disconnected = 0,
            Connecting = 1,
            Connected = 2,
            ConnectFailed = 3,
            LostConnection = 4,
            Reconnecting = 5,
            RegisterFailed = 6,
            Registered = 7,
            ConnectState_Registered = 8,
            ConnectState_ServerFull = 9,
            ConnectState_WrongPassword = 10,

            ConnectionError = ConnectFailed,
            NoServer = ConnectFailed,
            ConnectionLost = LostConnection,
            NetworkLogin = Connected,
            SignedIn = Registered,

            ConnectState_NotConnected = Disconnected,
            ConnectState_Loading = Connecting,
            ConnectState_Usable = Connected,
            ConnectState_ServerNotAvailable = ConnectFailed,
            ConnectState_Wait = Reconnecting,
            ConnectState_UserNotRegistered = RegisterFailed,
            ConnectState_Connected = Registered,
        }

        /// <summary>A chat user's presence; the Chat* and race names stand for the presence they show.</summary>
        public enum ChatPresenceM
        {
            presencePresent = 0,
            presenceAway = 1,
            presenceBusy = 2,
            presenceIdle = 3,
            presenceCheckedIn = 4,
            presenceRowing = 5,
            presenceFinished = 6,
            Offline = 7,

            ChatOffline = Offline,
            ChatCheckingIn = presenceCheckedIn,
            ChatPreparingForRace = presenceBusy,
            BusyRace = presenceRowing,
            ChatResults = presenceFinished,
        }

        public enum ChatTypingM
        {
            typingCleared = 0,
            typingTyping = 1,
        }

        public enum ChatWantToRaceM
        {
            wantToRaceNo = 0,
            wantToRaceYes = 1,
        }

        public class ChatMessageM
        {
            /// <summary>0 for the whole chat group, else the id of the user it goes to.</summary>
            public int destination;
            public string userName;
            public string hostName;
            public string message;
            /// <summary>The id of the user who sent it (0 for a message of this computer).</summary>
            public int senderID;
        }

        public class ChatUserInfoM
        {
            public int userID;
            public string userName;
            public ChatPresenceM presenceStatus;
            public int[] chatGroups;
        }

        public delegate void ConnectStateEventHandler(ConnectState state);
        public delegate void ServerTimeEventHandler(int result, ref DateTime time);
        public delegate void SessionListCallback(int result, string errorMessage, InternetSession[] sessionList);
        public delegate void QuickSessionCallback(int result, string errorMessage, InternetSession session);
        public delegate void BoatsEnteredEventHandler(int resultCode, string errorMessage, int hostEntryID, InternetSession session);
        public delegate void ChatGroupInfoEventHandler(int groupID, string groupName, ArrayList users, ArrayList groups);
        public delegate void ChatMessageEventHandler(ChatMessageM message);
        public delegate void ChatPresenceEventHandler(int userID, ChatPresenceM presence);
        public delegate void ChatTypingEventHandler(int userID, ChatTypingM typing);
        public delegate void ChatUserAddedEventHandler(ChatUserInfoM userInfo);
        public delegate void ChatUserRemovedEventHandler(int userID);
        public delegate void ChatWantToRaceEventHandler(int userID, ChatWantToRaceM wantToRace);
        public delegate void SessionChatEventHandler(string user, string host, string message);

        public event ConnectStateEventHandler OnConnectState;
        public event ServerTimeEventHandler OnServerTime;
        public event BoatsEnteredEventHandler OnBoatsEntered;
        public event ChatGroupInfoEventHandler OnChatGroupInfo;
        public event ChatMessageEventHandler OnChatMessage;
        public event ChatPresenceEventHandler OnChatPresence;
        public event ChatTypingEventHandler OnChatTyping;
        public event ChatUserAddedEventHandler OnChatUserAdded;
        public event ChatUserRemovedEventHandler OnChatUserRemoved;
        public event ChatWantToRaceEventHandler OnChatWantToRace;
        public event SessionChatEventHandler OnSessionChat;

        /// <summary>Race messages (verbs RACE.*) for RaceClientM.</summary>
        internal event Action<string[]> RaceMessage;

        private static NetClientM instance;

        /// <summary>The one client of this program.</summary>
        public static NetClientM Instance()
        {
            if (instance == null)
                instance = new NetClientM();
            return instance;
        }

        private readonly object gate = new object();
        private TcpClient tcp;
        private StreamWriter writer;
        private ConnectState state = ConnectState.Disconnected;
        private SynchronizationContext context;
        private readonly Queue<SessionListCallback> sessionListCallbacks = new Queue<SessionListCallback>();
        private readonly Queue<QuickSessionCallback> quickSessionCallbacks = new Queue<QuickSessionCallback>();

        /// <summary>The id the server gave this user when it registered (owner of its boats); 0 before.</summary>
        internal int UserID { get; private set; }

        public ConnectState GetConnectionState()
        {
            return state;
        }

        /// <summary>
        /// Connects to the race server at server:port. False when no connection is made; the
        /// state then is ConnectFailed.
        /// </summary>
        public bool Connect(string server, string port)
        {
            context = SynchronizationContext.Current;
            SetState(ConnectState.Connecting);
            TcpClient client = new TcpClient();
            try
            {
                client.Connect(server, int.Parse(port));
            }
            catch (Exception)
            {
                client.Close();
                SetState(ConnectState.ConnectFailed);
                return false;
            }
            lock (gate)
            {
                tcp = client;
                writer = new StreamWriter(client.GetStream(), new UTF8Encoding(false)) { AutoFlush = true, NewLine = "\n" };
            }
            var reader = new Thread(() => Read(client)) { IsBackground = true, Name = "NetClientM" };
            reader.Start();
            SetState(ConnectState.Connected);
            return true;
        }

        /// <summary>Closes the connection; the state becomes Disconnected.</summary>
        public void Disconnect()
        {
            TcpClient client;
            lock (gate)
            {
                client = tcp;
                tcp = null;
                writer = null;
                UserID = 0;
            }
            if (client != null)
            {
                client.Close();
                SetState(ConnectState.Disconnected);
            }
            else if (state != ConnectState.Disconnected)
            {
                state = ConnectState.Disconnected;
            }
        }

        /// <summary>Signs the user of this computer in; the answer is the state Registered or RegisterFailed.</summary>
        public void Register(int serialNumber, int userID, string userName)
        {
            Send("REGISTER", serialNumber, userID, userName);
        }

        /// <summary>Signs the user out and keeps the connection; the state goes back to Connected.</summary>
        public void Unregister()
        {
            Send("UNREGISTER");
        }

        /// <summary>Asks the server time; it arrives through OnServerTime.</summary>
        public void GetServerTime()
        {
            Send("TIME");
        }

        public void GetSessionList(SessionListCallback callback)
        {
            lock (gate) sessionListCallbacks.Enqueue(callback);
            if (!Send("SESSIONS"))
            {
                lock (gate) sessionListCallbacks.Clear();
                Raise(() => callback(-1, "Not connected", new InternetSession[0]));
            }
        }

        /// <summary>
        /// Creates a quick session of the given distance (metres) with one boat of this user per
        /// entry of lanes (0: any lane); the session arrives through callback.
        /// </summary>
        public void CreateQuickSession(string name, int distance, ArrayList lanes, QuickSessionCallback callback)
        {
            var wanted = new List<string>();
            foreach (object lane in lanes) wanted.Add(Convert.ToString(lane));
            lock (gate) quickSessionCallbacks.Enqueue(callback);
            if (!Send("QUICK", name, distance, string.Join(",", wanted.ToArray())))
            {
                lock (gate) quickSessionCallbacks.Clear();
                Raise(() => callback(-1, "Not connected", null));
            }
        }

        /// <summary>Enters boats in a session; the lanes they get arrive through OnBoatsEntered.</summary>
        public void EnterBoats(int sessionID, InternetBoat[] boats)
        {
            Send("ENTER", sessionID, RaceLine.ToXml(boats));
        }

        public void ViewChatGroup(int groupID)
        {
            Send("VIEWGROUP", groupID);
        }

        public void SetPresence(ChatPresenceM presence)
        {
            Send("PRESENCE", (int)presence);
        }

        public void SetTyping(ChatTypingM typing)
        {
            Send("TYPING", (int)typing);
        }

        public void SendChat(ChatMessageM message)
        {
            Send("CHAT", message.destination, message.userName, message.hostName, message.message);
        }

        /// <summary>A message to everybody in the session this user has entered.</summary>
        public void SessionChat(string user, string host, string message)
        {
            Send("SESSIONCHAT", user, host, message);
        }

        internal bool Send(params object[] fields)
        {
            lock (gate)
            {
                if (writer == null) return false;
                try
                {
                    writer.WriteLine(RaceLine.Join(fields));
                    return true;
                }
                catch (IOException)
                {
                    return false;
                }
                catch (SocketException)
                {
                    return false;
                }
                catch (ObjectDisposedException)
                {
                    return false;
                }
            }
        }

        private void Read(TcpClient client)
        {
            try
            {
                var reader = new StreamReader(client.GetStream(), new UTF8Encoding(false));
                string line;
                while ((line = reader.ReadLine()) != null)
                    Dispatch(RaceLine.Split(line));
            }
            catch (IOException) { }
            catch (SocketException) { }
            catch (ObjectDisposedException) { }
            catch (InvalidOperationException) { }
            bool lost;
            lock (gate)
            {
                lost = tcp == client;
                if (lost)
                {
                    tcp = null;
                    writer = null;
                    UserID = 0;
                }
            }
            client.Close();
            if (lost) SetState(ConnectState.LostConnection);
        }

        private void Dispatch(string[] f)
        {
            switch (f[0])
            {
                case "REGISTERED":
                    UserID = RaceLine.Int(f[1]);
                    SetState(ConnectState.Registered);
                    break;
                case "REGISTERFAILED":
                    SetState(ConnectState.RegisterFailed);
                    break;
                case "UNREGISTERED":
                    UserID = 0;
                    SetState(ConnectState.Connected);
                    break;
                case "SERVERTIME":
                    {
                        DateTime time = new DateTime(RaceLine.Long(f[2]), DateTimeKind.Utc);
                        int result = RaceLine.Int(f[1]);
                        Raise(() => { var handler = OnServerTime; if (handler != null) handler(result, ref time); });
                    }
                    break;
                case "SESSIONLIST":
                    {
                        SessionListCallback callback;
                        lock (gate) callback = sessionListCallbacks.Count > 0 ? sessionListCallbacks.Dequeue() : null;
                        InternetSession[] list = RaceLine.FromXml<InternetSession[]>(f[3]) ?? new InternetSession[0];
                        if (callback != null) Raise(() => callback(RaceLine.Int(f[1]), f[2], list));
                    }
                    break;
                case "QUICKSESSION":
                    {
                        QuickSessionCallback callback;
                        lock (gate) callback = quickSessionCallbacks.Count > 0 ? quickSessionCallbacks.Dequeue() : null;
                        InternetSession session = RaceLine.FromXml<InternetSession>(f[3]);
                        if (callback != null) Raise(() => callback(RaceLine.Int(f[1]), f[2], session));
                    }
                    break;
                case "BOATSENTERED":
                    {
                        InternetSession session = RaceLine.FromXml<InternetSession>(f[4]);
                        Raise(() => { var handler = OnBoatsEntered; if (handler != null) handler(RaceLine.Int(f[1]), f[2], RaceLine.Int(f[3]), session); });
                    }
                    break;
                case "GROUPINFO":
                    {
                        // GROUPINFO id name count (user fields x4)... then the ids of the subgroups
                        var users = new ArrayList();
                        int count = RaceLine.Int(f[3]), at = 4;
                        for (int i = 0; i < count; i++, at += 4) users.Add(User(f, at));
                        var groups = new ArrayList();
                        for (; at < f.Length; at++) groups.Add(RaceLine.Int(f[at]));
                        Raise(() => { var handler = OnChatGroupInfo; if (handler != null) handler(RaceLine.Int(f[1]), f[2], users, groups); });
                    }
                    break;
                case "USERADDED":
                    {
                        ChatUserInfoM user = User(f, 1);
                        Raise(() => { var handler = OnChatUserAdded; if (handler != null) handler(user); });
                    }
                    break;
                case "USERREMOVED":
                    Raise(() => { var handler = OnChatUserRemoved; if (handler != null) handler(RaceLine.Int(f[1])); });
                    break;
                case "PRESENCE":
                    Raise(() => { var handler = OnChatPresence; if (handler != null) handler(RaceLine.Int(f[1]), (ChatPresenceM)RaceLine.Int(f[2])); });
                    break;
                case "TYPING":
                    Raise(() => { var handler = OnChatTyping; if (handler != null) handler(RaceLine.Int(f[1]), (ChatTypingM)RaceLine.Int(f[2])); });
                    break;
                case "CHAT":
                    {
                        var message = new ChatMessageM { senderID = RaceLine.Int(f[1]), destination = RaceLine.Int(f[2]), userName = f[3], hostName = f[4], message = f[5] };
                        Raise(() => { var handler = OnChatMessage; if (handler != null) handler(message); });
                    }
                    break;
                case "SESSIONCHAT":
                    Raise(() => { var handler = OnSessionChat; if (handler != null) handler(f[1], f[2], f[3]); });
                    break;
                default:
                    if (f[0].StartsWith("RACE."))
                        Raise(() => { var handler = RaceMessage; if (handler != null) handler(f); });
                    break;
            }
        }

        /// <summary>A user as four fields from f[at]: id, name, presence, chat groups (comma separated).</summary>
        private static ChatUserInfoM User(string[] f, int at)
        {
            var groups = new List<int>();
            foreach (string g in f[at + 3].Split(new[] { ',' }, StringSplitOptions.RemoveEmptyEntries)) groups.Add(RaceLine.Int(g));
            return new ChatUserInfoM { userID = RaceLine.Int(f[at]), userName = f[at + 1], presenceStatus = (ChatPresenceM)RaceLine.Int(f[at + 2]), chatGroups = groups.ToArray() };
        }

        private void SetState(ConnectState newState)
        {
            state = newState;
            Raise(() => { var handler = OnConnectState; if (handler != null) handler(newState); });
        }

        private void Raise(Action action)
        {
            SynchronizationContext target = context;
            if (target != null && target != SynchronizationContext.Current)
                target.Post(_ => action(), null);
            else
                action();
        }
    }
}
