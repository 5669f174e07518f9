// Stand-in for the online rowing server (races and chat), which can't be had: a TCP listener on
// 127.0.0.1 speaking the line format of stubs/Race/RaceLine.cs with the client stand-ins
// (NetClientM, RaceClientM in the realtime interop). A user signs in as a rower of the session
// store (SessionService) and is known by that rower's id. Everybody signed in is in one chat group
// (0) and sees the others' presence and typing; a message goes to the group, to one user or to the
// boats of a session. Sessions are the store's: listed, created quick (with a boat of the host),
// and boats are entered in lanes. A session's race runs Waiting, ReadyToStart (every checked-in
// boat ready), Starting (the starter prepares), a countdown, Racing, Finishing (first boat
// home) and Stopped (every racing boat home, withdrawn or gone); the starter is the session's host
// while it is checked in, else the boat that checked in first. Places follow the reported times
// (distance races) or distances (time races).
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using com_solvonixwww;
using Rowpro.Realtime.Interop;

namespace StandIn
{
    /// <summary>
    /// Listen accepts each TCP connection and starts a background thread running Serve for it,
    /// which reads lines until the stream ends and then signs the client out and drops it. Every
    /// line is handled under the one gate lock, as is the countdown timer's callback, so the client
    /// list, races and entries are read and changed only while holding it. Handle answers only
    /// REGISTER and TIME before sign-in, then dispatches; RACE. lines go to the race of the session
    /// the client last entered boats in. SetState and SetPresence send each change to every joined
    /// client, while Enter, StartRace, Rank and AfterBoatLeft write to the session store through
    /// Update.
    /// </summary>
    public sealed class RaceServer
    {
        public const int DefaultPort = 8732;
        public const int LobbyGroup = 0;
        public const string LobbyName = "Online Rowers";
        public const int Lanes = 16;

        // race states and boat presences, as the client names them
        const string Waiting = "Waiting", ReadyToStart = "ReadyToStart", Starting = "Starting", Racing = "Racing",
            Finishing = "Finishing", Stopped = "Stopped", Closed = "Closed";
        const string NotConnected = "BoatPresence_NotConnected", NotCheckedIn = "BoatPresence_NotCheckedIn",
            CheckedIn = "BoatPresence_CheckedIn", NotReady = "BoatPresence_NotReady", Ready = "BoatPresence_Ready",
            PrepareToStart = "BoatPresence_PrepareToStart", Moving = "BoatPresence_Moving", Rowing = "BoatPresence_Rowing",
            Finished = "BoatPresence_Finished", Withdrawn = "BoatPresence_Withdrawn", NoShow = "BoatPresence_NoShow",
            Typing = "BoatPresence_Typing";

        // result codes of entering boats
        const int BadSession = -2001, NotRegistered = -2002, SessionNotAccepting = -2003, InvalidBoats = -2004,
            DistanceNotAllowed = -2005, NotAllowed = -2007, LaneUnavailable = -2009, OwnerCannotEnterSecondBoat = -2010;

        /// <summary>Time from the starter's start to racing.</summary>
        public int CountdownMilliseconds = 5000;

        private sealed class Client
        {
            public TcpClient Tcp;
            public StreamWriter Writer;
            public int Id;                  // the rower id, once signed in
            public string Name;
            public string Serial;
            public int LocalUserId;
            public int Presence;
            public int SessionId;           // the session its boats were last entered in
            public bool Joined;             // its check-in form is open on that session's race
            public long JoinedAt;
        }

        private sealed class Entry
        {
            public int BoatId, OwnerId, Lane;
            public string Presence = NotCheckedIn, BeforeTyping;
            public bool Racing;
            public int Place;
            public long TimeMs;
            public double Distance;
        }

        private sealed class Race
        {
            public int SessionId;
            public string State = Waiting;
            public bool ByTime;
            public readonly Dictionary<int, Entry> Entries = new Dictionary<int, Entry>();
            public Timer StartTimer;
        }

        private readonly SessionService sessions;
        private readonly TcpListener listener;
        private readonly object gate = new object();
        private readonly List<Client> clients = new List<Client>();
        private readonly Dictionary<int, Race> races = new Dictionary<int, Race>();
        private long joins;
        private Thread thread;

        public int Port { get; }

        /// <summary>How many users are signed in.</summary>
        public int SignedIn { get { lock (gate) return clients.Count(c => c.Id != 0); } }

        public RaceServer(SessionService sessions, int port)
        {
            this.sessions = sessions;
            Port = port;
            listener = new TcpListener(IPAddress.Loopback, port);
        }

        public void Start()
        {
            listener.Start();
            sessions.RaceServerAddress = "127.0.0.1:" + Port;
            thread = new Thread(Listen) { IsBackground = true, Name = "RaceServer" };
            thread.Start();
        }

        public void Stop()
        {
            listener.Stop();
            lock (gate)
            {
                foreach (var c in clients.ToArray()) c.Tcp.Close();
                foreach (var r in races.Values) r.StartTimer?.Dispose();
            }
            thread?.Join(5000);
        }

        private void Listen()
        {
            while (true)
            {
                TcpClient tcp;
                try { tcp = listener.AcceptTcpClient(); }
                catch (SocketException) { return; }
                catch (ObjectDisposedException) { return; }
                catch (InvalidOperationException) { return; }
                var c = new Client { Tcp = tcp, Writer = new StreamWriter(tcp.GetStream(), new UTF8Encoding(false)) { AutoFlush = true, NewLine = "\n" } };
                lock (gate) clients.Add(c);
                new Thread(() => Serve(c)) { IsBackground = true, Name = "RaceServer client" }.Start();
            }
        }

        private void Serve(Client c)
        {
            try
            {
                var reader = new StreamReader(c.Tcp.GetStream(), new UTF8Encoding(false));
                string line;
                while ((line = reader.ReadLine()) != null)
                {
                    string[] f = RaceLine.Split(line);
                    lock (gate)
                    {
                        try { Handle(c, f); }
                        catch (Exception ex) when (ex is FormatException || ex is IndexOutOfRangeException || ex is InvalidOperationException || ex is SoapFaultException)
                        {
                            Send(c, "ERROR", f[0], ex.Message);
                        }
                    }
                }
            }
            catch (IOException) { }
            catch (SocketException) { }
            catch (ObjectDisposedException) { }
            lock (gate)
            {
                SignOut(c);
                clients.Remove(c);
            }
            c.Tcp.Close();
        }

        private void Handle(Client c, string[] f)
        {
            if (f[0] != "REGISTER" && f[0] != "TIME" && c.Id == 0)
            {
                if (f[0] == "SESSIONS") Send(c, "SESSIONLIST", NotRegistered, "Not registered", "");
                else if (f[0] == "QUICK") Send(c, "QUICKSESSION", NotRegistered, "Not registered", "");
                else if (f[0] == "ENTER") Send(c, "BOATSENTERED", NotRegistered, "Not registered", 0, "");
                return;
            }
            switch (f[0])
            {
                case "REGISTER": Register(c, f[1], RaceLine.Int(f[2]), f[3]); break;
                case "UNREGISTER": SignOut(c); Send(c, "UNREGISTERED"); break;
                case "TIME": Send(c, "SERVERTIME", 0, DateTime.UtcNow.Ticks); break;
                case "SESSIONS": Send(c, "SESSIONLIST", 0, "", RaceLine.ToXml(sessions.SessionList(c.Serial, c.LocalUserId))); break;
                case "QUICK": Quick(c, f[1], RaceLine.Int(f[2]), f[3]); break;
                case "ENTER": Enter(c, RaceLine.Int(f[1]), RaceLine.FromXml<InternetBoat[]>(f[2])); break;
                case "VIEWGROUP": GroupInfo(c, RaceLine.Int(f[1])); break;
                case "PRESENCE":
                    c.Presence = RaceLine.Int(f[1]);
                    foreach (var o in Others(c)) Send(o, "PRESENCE", c.Id, c.Presence);
                    break;
                case "TYPING":
                    foreach (var o in Others(c)) Send(o, "TYPING", c.Id, RaceLine.Int(f[1]));
                    break;
                case "CHAT":
                    int destination = RaceLine.Int(f[1]);
                    foreach (var o in Others(c).Where(o => destination == LobbyGroup || o.Id == destination))
                        Send(o, "CHAT", c.Id, destination, f[2], f[3], f[4]);
                    break;
                case "SESSIONCHAT":
                    if (races.TryGetValue(c.SessionId, out var chatRace))
                        foreach (var o in Others(c).Where(o => o.SessionId == c.SessionId && chatRace.Entries.Values.Any(e => e.OwnerId == o.Id)))
                            Send(o, "SESSIONCHAT", f[1], f[2], f[3]);
                    break;
                default:
                    if (f[0].StartsWith("RACE.") && races.TryGetValue(c.SessionId, out var race)) RaceCommand(c, race, f);
                    break;
            }
        }

        // Users and chat

        private void Register(Client c, string serial, int localUserId, string name)
        {
            if (c.Id != 0) SignOut(c);
            if (localUserId <= 0 || string.IsNullOrWhiteSpace(name))
            {
                Send(c, "REGISTERFAILED", "A registered rower is needed (not the guest)");
                return;
            }
            var rower = new InternetRower { Name = name };
            string computer = "";
            sessions.RowerUpdate("race", serial, ref localUserId, rower, ref computer);
            if (clients.Any(o => o.Id == rower.Id))
            {
                Send(c, "REGISTERFAILED", name + " is signed in already");
                return;
            }
            c.Id = rower.Id;
            c.Name = name;
            c.Serial = serial;
            c.LocalUserId = localUserId;
            c.Presence = 0;
            Send(c, "REGISTERED", c.Id);
            foreach (var o in Others(c)) Send(o, "USERADDED", c.Id, c.Name, c.Presence, LobbyGroup);
        }

        /// <summary>Signs a user out: its boats lose their connection and the others see it go.</summary>
        private void SignOut(Client c)
        {
            if (c.Id == 0) return;
            if (races.TryGetValue(c.SessionId, out var race))
            {
                c.Joined = false;
                foreach (var e in race.Entries.Values.Where(e => e.OwnerId == c.Id && e.Presence != Finished))
                    SetPresence(race, e, NotConnected);
                AfterBoatLeft(race);
                SendHostStates(race);
            }
            foreach (var o in Others(c)) Send(o, "USERREMOVED", c.Id);
            c.Id = 0;
            c.SessionId = 0;
        }

        private IEnumerable<Client> Others(Client c) => clients.Where(o => o != c && o.Id != 0).ToList();

        private void GroupInfo(Client c, int group)
        {
            if (group != LobbyGroup)
            {
                Send(c, "ERROR", "VIEWGROUP", "No chat group " + group);
                return;
            }
            var fields = new List<object> { "GROUPINFO", LobbyGroup, LobbyName };
            var others = Others(c).ToList();
            fields.Add(others.Count);
            foreach (var o in others) fields.AddRange(new object[] { o.Id, o.Name, o.Presence, LobbyGroup });
            Send(c, fields.ToArray());
        }

        // Sessions and boats

        private void Quick(Client c, string name, int distance, string lanes)
        {
            if (distance <= 0)
            {
                Send(c, "QUICKSESSION", DistanceNotAllowed, "The distance must be more than 0 m", "");
                return;
            }
            int id = sessions.CreateQuickSession(name, distance, c.Serial, c.LocalUserId);
            int count = Math.Max(1, lanes.Split(new[] { ',' }, StringSplitOptions.RemoveEmptyEntries).Length);
            sessions.Update(id, r =>
            {
                for (int i = 0; i < count; i++)
                    r.Boats.Add(new InternetBoat { Id = sessions.NewBoatId(), OwnerUserId = c.Id, Name = c.Name, State = boatState.ready, rowers = new[] { new InternetRower { Name = c.Name } } });
                return 0;
            });
            Send(c, "QUICKSESSION", 0, "", RaceLine.ToXml(sessions.SessionGet("race", id, c.Serial, c.LocalUserId)));
        }

        private void Enter(Client c, int sessionId, InternetBoat[] boats)
        {
            if (!sessions.Sessions.Any(r => r.Session.Id == sessionId))
            {
                Send(c, "BOATSENTERED", BadSession, "No session " + sessionId, 0, "");
                return;
            }
            if (races.TryGetValue(sessionId, out var existing) && existing.State != Waiting && existing.State != ReadyToStart)
            {
                Send(c, "BOATSENTERED", SessionNotAccepting, "The session has started", 0, "");
                return;
            }
            if (boats == null || boats.Length == 0 || boats.Any(b => b == null || b.rowers == null || b.rowers.Length == 0 || b.rowers[0] == null))
            {
                Send(c, "BOATSENTERED", InvalidBoats, "A boat with a rower is needed", 0, "");
                return;
            }
            int code = 0;
            string error = "";
            var entered = new List<InternetBoat>();
            var session = sessions.Update(sessionId, r =>
            {
                if (r.Session.State == sessionState.close || r.Session.State == sessionState.inProgress)
                {
                    code = SessionNotAccepting; error = "The session is not open"; return r.Session;
                }
                foreach (var b in boats)
                {
                    var stored = r.Boats.FirstOrDefault(o => o.Id == b.Id && b.Id != 0);
                    if (stored != null && stored.OwnerUserId != c.Id)
                    {
                        code = NotAllowed; error = "Boat " + b.Id + " is another rower's"; return r.Session;
                    }
                    if (stored == null && r.Boats.Any(o => o.OwnerUserId == c.Id && o.State == boatState.addedtoSession))
                    {
                        code = OwnerCannotEnterSecondBoat; error = c.Name + " has a boat in this session already"; return r.Session;
                    }
                    int lane = stored != null && stored.Lane > 0 ? stored.Lane
                        : Enumerable.Range(1, Lanes).FirstOrDefault(l => r.Boats.All(o => o.Lane != l || o.State == boatState.removedfromSession));
                    if (lane == 0)
                    {
                        code = LaneUnavailable; error = "No lane is free"; return r.Session;
                    }
                    if (stored == null)
                    {
                        stored = new InternetBoat { Id = sessions.NewBoatId() };
                        r.Boats.Add(stored);
                    }
                    stored.OwnerUserId = c.Id;
                    stored.Lane = lane;
                    stored.BoatNo = lane;
                    stored.State = boatState.addedtoSession;
                    stored.rowers = b.rowers;
                    stored.Rower = b.rowers[0];
                    stored.Name = b.rowers[0].Name;
                    entered.Add(stored);
                }
                if (r.Session.State == sessionState.open) r.Session.State = sessionState.checkin;
                return r.Session;
            });
            if (code != 0)
            {
                Send(c, "BOATSENTERED", code, error, 0, "");
                return;
            }
            if (!races.TryGetValue(sessionId, out var race))
            {
                race = new Race { SessionId = sessionId, ByTime = session.Duration != null && session.Duration.Unit == UnitType.seconds };
                races.Add(sessionId, race);
            }
            c.SessionId = sessionId;
            foreach (var b in entered)
            {
                if (!race.Entries.TryGetValue(b.Id, out var e)) race.Entries.Add(b.Id, e = new Entry { BoatId = b.Id });
                e.OwnerId = c.Id;
                e.Lane = b.Lane;
                e.Presence = NotCheckedIn;
            }
            var answer = sessions.SessionGet("race", sessionId, c.Serial, c.LocalUserId);
            answer.boats = entered.ToArray();
            Send(c, "BOATSENTERED", 0, "", entered[0].Id, RaceLine.ToXml(answer));
            foreach (var o in Joined(race)) SendInfo(o, race);
        }

        // Races

        private void RaceCommand(Client c, Race race, string[] f)
        {
            var own = race.Entries.Values.Where(e => e.OwnerId == c.Id).ToList();
            switch (f[0])
            {
                case "RACE.JOIN":
                    if (!c.Joined) { c.Joined = true; c.JoinedAt = ++joins; }
                    foreach (var e in own.Where(e => e.Presence == NotCheckedIn || e.Presence == NotConnected)) SetPresence(race, e, CheckedIn);
                    Send(c, "RACE.STATE", race.State);
                    SendInfo(c, race);
                    SendHostStates(race);
                    break;
                case "RACE.INFO":
                    SendInfo(c, race);
                    break;
                case "RACE.READY":
                case "RACE.NOTREADY":
                    if (race.State != Waiting && race.State != ReadyToStart) break;
                    foreach (var e in own) SetPresence(race, e, f[0] == "RACE.READY" ? Ready : NotReady);
                    SendHostStates(race);
                    UpdateReadiness(race);
                    break;
                case "RACE.TYPING":
                    foreach (var e in own.Where(e => e.Presence != Typing && !e.Racing)) { e.BeforeTyping = e.Presence; SetPresence(race, e, Typing); }
                    break;
                case "RACE.NOTTYPING":
                    foreach (var e in own.Where(e => e.Presence == Typing)) SetPresence(race, e, e.BeforeTyping);
                    break;
                case "RACE.PREPARE":
                    if (Starter(race) != c || (race.State != Waiting && race.State != ReadyToStart)) break;
                    SetState(race, Starting);
                    foreach (var e in race.Entries.Values.Where(e => Effective(e) == Ready)) SetPresence(race, e, PrepareToStart);
                    break;
                case "RACE.PREPARED":
                    foreach (var e in own.Where(e => e.Presence == PrepareToStart)) SetPresence(race, e, Ready);
                    break;
                case "RACE.START":
                    if (Starter(race) != c || (race.State != Waiting && race.State != ReadyToStart && race.State != Starting)) break;
                    StartRace(race);
                    break;
                case "RACE.SPLIT":
                    foreach (var e in own.Where(e => e.Racing && e.Presence != Finished))
                    {
                        if (e.Presence != Rowing) SetPresence(race, e, Rowing);
                        e.TimeMs = RaceLine.Long(f[1]);
                        e.Distance = RaceLine.Double(f[2]);
                        foreach (var o in Joined(race).Where(o => o != c))
                            Send(o, "RACE.SPLIT", e.BoatId, e.Lane, f[1], f[2], f[3], f[4]);
                    }
                    break;
                case "RACE.FINISH":
                    foreach (var e in own.Where(e => e.Racing && e.Presence != Finished))
                    {
                        e.TimeMs = RaceLine.Long(f[1]);
                        e.Distance = RaceLine.Double(f[2]);
                        e.Presence = Finished;
                    }
                    Rank(race);
                    if (race.State == Racing) SetState(race, Finishing);
                    AfterBoatLeft(race);
                    break;
                case "RACE.WITHDRAW":
                    foreach (var e in own.Where(e => e.Presence != Finished)) SetPresence(race, e, Withdrawn);
                    if (race.State == Waiting || race.State == ReadyToStart || race.State == Starting)
                    {
                        sessions.Update(race.SessionId, r =>
                        {
                            foreach (var b in r.Boats.Where(b => own.Any(e => e.BoatId == b.Id))) b.State = boatState.removedfromSession;
                            return 0;
                        });
                        foreach (var e in own) race.Entries.Remove(e.BoatId);
                        foreach (var o in Joined(race)) SendInfo(o, race);
                        UpdateReadiness(race);
                    }
                    AfterBoatLeft(race);
                    break;
                case "RACE.END":
                    c.Joined = false;
                    if (race.State == Stopped && !Joined(race).Any()) race.State = Closed;
                    Send(c, "RACE.STATE", Closed);
                    SendHostStates(race);
                    break;
            }
        }

        private static string Effective(Entry e) => e.Presence == Typing ? e.BeforeTyping : e.Presence;

        private IEnumerable<Client> Joined(Race race) => clients.Where(o => o.Id != 0 && o.Joined && o.SessionId == race.SessionId).ToList();

        /// <summary>The session's host while it is checked in, else the rower that checked in first.</summary>
        private Client Starter(Race race)
        {
            var joined = Joined(race).ToList();
            var record = sessions.Sessions.FirstOrDefault(r => r.Session.Id == race.SessionId);
            return joined.FirstOrDefault(o => record != null && o.Serial == record.OwnerSerialNo && o.LocalUserId == record.OwnerUserId)
                   ?? joined.OrderBy(o => o.JoinedAt).FirstOrDefault();
        }

        private void SendHostStates(Race race)
        {
            var starter = Starter(race);
            foreach (var o in Joined(race))
            {
                var own = race.Entries.Values.Where(e => e.OwnerId == o.Id).ToList();
                bool ready = own.Count > 0 && own.All(e => Effective(e) == Ready || Effective(e) == PrepareToStart);
                Send(o, "RACE.HOST", o == starter ? "IsStarter" : "IsNotStarter", ready ? "HostReadyState_Ready" : "HostReadyState_NotReady");
            }
        }

        /// <summary>ReadyToStart once every checked-in boat is ready; back to Waiting when one is not.</summary>
        private void UpdateReadiness(Race race)
        {
            var present = race.Entries.Values.Where(e => e.Presence != NotCheckedIn && e.Presence != NotConnected && e.Presence != Withdrawn).ToList();
            bool allReady = present.Count > 0 && present.All(e => Effective(e) == Ready);
            if (race.State == Waiting && allReady) SetState(race, ReadyToStart);
            else if (race.State == ReadyToStart && !allReady) SetState(race, Waiting);
        }

        /// <summary>The ready boats race; the others are left out. Racing begins after the countdown.</summary>
        private void StartRace(Race race)
        {
            foreach (var e in race.Entries.Values)
            {
                e.Racing = Effective(e) == Ready;
                SetPresence(race, e, e.Racing ? Moving : NoShow);
            }
            SetState(race, Starting);
            foreach (var o in Joined(race)) Send(o, "RACE.COUNTDOWN", CountdownMilliseconds);
            sessions.Update(race.SessionId, r => r.Session.State = sessionState.inProgress);
            race.StartTimer = new Timer(_ =>
            {
                lock (gate)
                {
                    if (race.State != Starting) return;
                    SetState(race, Racing);
                    foreach (var e in race.Entries.Values.Where(e => e.Racing && e.Presence == Moving)) SetPresence(race, e, Rowing);
                    AfterBoatLeft(race);
                }
            }, null, CountdownMilliseconds, Timeout.Infinite);
        }

        /// <summary>Places of the finished boats: shortest time first (distance races), longest distance first (time races).</summary>
        private void Rank(Race race)
        {
            var done = race.Entries.Values.Where(e => e.Presence == Finished)
                .OrderBy(e => race.ByTime ? -e.Distance : e.TimeMs).ToList();
            for (int i = 0; i < done.Count; i++)
            {
                done[i].Place = i + 1;
                SendPresence(race, done[i]);
            }
            sessions.Update(race.SessionId, r =>
            {
                r.Results.Clear();
                foreach (var e in done)
                {
                    var boat = r.Boats.FirstOrDefault(b => b.Id == e.BoatId);
                    r.Results.Add(new internetSessionResult
                    {
                        Place = e.Place, SessionId = race.SessionId, BoatId = e.BoatId, RowerName = boat?.Name,
                        Time = (decimal)e.TimeMs / 1000m, Distance = (decimal)e.Distance,
                        AveragePace = e.Distance > 0 ? (decimal)(e.TimeMs / 1000.0 / e.Distance * 500) : 0,
                    });
                }
                return 0;
            });
        }

        /// <summary>Stopped once no racing boat is still on the water.</summary>
        private void AfterBoatLeft(Race race)
        {
            if (race.State != Racing && race.State != Finishing) return;
            if (race.Entries.Values.Any(e => e.Racing && (e.Presence == Rowing || e.Presence == Moving))) return;
            SetState(race, Stopped);
            sessions.Update(race.SessionId, r => r.Session.State = sessionState.close);
        }

        private void SetState(Race race, string state)
        {
            race.State = state;
            foreach (var o in Joined(race)) Send(o, "RACE.STATE", state);
        }

        private void SetPresence(Race race, Entry e, string presence)
        {
            e.Presence = presence;
            SendPresence(race, e);
        }

        private void SendPresence(Race race, Entry e)
        {
            foreach (var o in Joined(race)) SendPresenceTo(o, e);
        }

        private void SendPresenceTo(Client o, Entry e) => Send(o, "RACE.PRESENCE", e.BoatId, e.Lane, e.Presence, e.Place, e.TimeMs, e.Distance);

        /// <summary>The session with its boats in the race, then each boat's presence.</summary>
        private void SendInfo(Client o, Race race)
        {
            var session = sessions.SessionGet("race", race.SessionId, o.Serial, o.LocalUserId);
            session.boats = session.boats.Where(b => race.Entries.ContainsKey(b.Id)).ToArray();
            Send(o, "RACE.INFO", RaceLine.ToXml(session));
            foreach (var e in race.Entries.Values) SendPresenceTo(o, e);
        }

        private static void Send(Client c, params object[] fields)
        {
            try { c.Writer.WriteLine(RaceLine.Join(fields)); }
            catch (IOException) { }
            catch (SocketException) { }
            catch (ObjectDisposedException) { }
        }
    }
}
