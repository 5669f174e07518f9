// Stand-in for the session server web service (the GUI's SessionServer.SessionServer proxy):
// the operations the GUI calls, over an in-memory store of rowers, sessions, their participants
// and boats, results and messages. A rower is known by the serial number and user id of the
// computer that sent it and gets a server id, which participant lists and searches use.
// Parameter names are the proxy's: they are the element names on the wire.
using System;
using System.Collections.Generic;
using System.Linq;
using com_solvonixwww;

namespace StandIn
{
    public sealed class SessionService
    {
        public const string Namespace = "http://www.sessionhost.example/service/sessionServer/";

        public sealed class RowerRecord
        {
            public InternetRower Rower;
            public string SerialNo;
            public int UserId;
            public string Email;
            public string Password;
            public string Computer;
            public PublishOption Publish;
        }

        public sealed class SessionRecord
        {
            public InternetSession Session;
            public string OwnerSerialNo;
            public int OwnerUserId;
            public readonly List<int> Participants = new List<int>();
            public readonly List<InternetBoat> Boats = new List<InternetBoat>();
            public readonly List<internetSessionResult> Results = new List<internetSessionResult>();
        }

        public sealed class Message
        {
            public int FromRowerId;
            public int[] ToRowerIds;
            public string Subject;
            public string Body;
        }

        private readonly object gate = new object();
        private readonly List<RowerRecord> rowers = new List<RowerRecord>();
        private readonly Dictionary<int, SessionRecord> sessions = new Dictionary<int, SessionRecord>();
        private readonly List<Message> messages = new List<Message>();
        private int nextSessionId = 1;
        private int nextBoatId = 1;

        public RowerRecord[] Rowers { get { lock (gate) return rowers.ToArray(); } }
        public SessionRecord[] Sessions { get { lock (gate) return sessions.Values.ToArray(); } }

        // Rowers

        public bool RowerUpdate(string version, string SerialNo, ref int UserId, InternetRower Rower, ref string Computer)
        {
            if (Rower == null) return false;
            lock (gate)
            {
                var record = FindRower(SerialNo, UserId) ?? AddRower(SerialNo, UserId);
                Rower.Id = record.Rower.Id;
                record.Rower = Rower;
                record.Computer = Computer;
                return true;
            }
        }

        public void RowerProfileCreate(string version, string SerialNo, int UserId, string Email, string Password, string Computer, decimal Best2K, PublishOption publish)
        {
            lock (gate)
            {
                var record = FindRower(SerialNo, UserId) ?? AddRower(SerialNo, UserId);
                record.Email = Email;
                record.Password = Password;
                record.Computer = Computer;
                record.Rower.Best2K = Best2K;
                record.Publish = publish;
            }
        }

        public InternetRower[] rowerSearch(string version, string search)
        {
            lock (gate)
                return rowers.Where(r => r.Publish == PublishOption.published && r.Rower.Name != null
                                         && r.Rower.Name.IndexOf(search ?? "", StringComparison.OrdinalIgnoreCase) >= 0)
                             .Select(r => r.Rower).ToArray();
        }

        // Sessions

        public int SessionSaveBeta(string version, string SerialNo, ref InternetSession session)
        {
            if (session == null) throw new SoapFaultException("No session");
            lock (gate)
            {
                var owner = FindRower(SerialNo, session.UserID) ?? AddRower(SerialNo, session.UserID);
                if (session.Id > 0 && sessions.TryGetValue(session.Id, out var record))
                {
                    if (record.OwnerSerialNo != SerialNo || record.OwnerUserId != session.UserID)
                        throw new SoapFaultException("Session " + session.Id + " belongs to another rower");
                    session.State = record.Session.State;
                    record.Session = session;
                }
                else
                {
                    session.Id = nextSessionId++;
                    session.State = sessionState.open;
                    record = new SessionRecord { Session = session, OwnerSerialNo = SerialNo, OwnerUserId = session.UserID };
                    sessions.Add(session.Id, record);
                }
                if (!record.Participants.Contains(owner.Rower.Id)) record.Participants.Add(owner.Rower.Id);
                session = View(record, owner.Rower.Id, SerialNo, session.UserID);
                return session.Id;
            }
        }

        public int CreateQuickSession(string name, int distance, string SerialNo, int userId)
        {
            lock (gate)
            {
                var owner = FindRower(SerialNo, userId) ?? AddRower(SerialNo, userId);
                var session = new InternetSession
                {
                    Id = nextSessionId++,
                    Name = name,
                    Type = SessionType.QuickRace,
                    Duration = new Duration { value = distance, Unit = UnitType.meters },
                    Scheduled = DateTime.Now,
                    State = sessionState.open,
                    UserID = userId,
                };
                var record = new SessionRecord { Session = session, OwnerSerialNo = SerialNo, OwnerUserId = userId };
                record.Participants.Add(owner.Rower.Id);
                sessions.Add(session.Id, record);
                return session.Id;
            }
        }

        public InternetSession[] SessionList(string SerialNo, int UserId) => List(SerialNo, UserId, s => s.State != sessionState.close);

        public InternetSession[] fullSessionListBeta(string version, string SerialNo, int UserId) => SessionList(SerialNo, UserId);

        public InternetSession[] ResultsList(string version) => List(null, 0, s => s.State == sessionState.close);

        public InternetSession SessionGet(string version, int SessionId, string SerialNo, int UserId)
        {
            lock (gate)
            {
                var record = Session(SessionId);
                return View(record, FindRower(SerialNo, UserId)?.Rower.Id ?? 0, SerialNo, UserId);
            }
        }

        public internetSessionResult[] SessionResults(string version, int SessionId)
        {
            lock (gate) return Session(SessionId).Results.OrderBy(r => r.Place).ToArray();
        }

        public void registerRower(string version, string SessionId, string SerialNo, int UserId, bool Register)
        {
            lock (gate)
            {
                var record = Session(ParseId(SessionId));
                var rower = FindRower(SerialNo, UserId) ?? AddRower(SerialNo, UserId);
                SetParticipant(record, rower.Rower.Id, Register);
            }
        }

        public void registerParticipant(string version, string SessionId, int UserId, bool Register)
        {
            lock (gate)
            {
                var record = Session(ParseId(SessionId));
                if (!rowers.Any(r => r.Rower.Id == UserId)) throw new SoapFaultException("No rower " + UserId);
                SetParticipant(record, UserId, Register);
            }
        }

        public InternetBoat[] BoatList(string SerialNo, int UserId, int SessionId)
        {
            lock (gate) return Session(SessionId).Boats.ToArray();
        }

        public void CheckIn(string SerialNo, int UserId, int SessionId)
        {
            lock (gate)
            {
                var record = Session(SessionId);
                var rower = FindRower(SerialNo, UserId) ?? AddRower(SerialNo, UserId);
                if (record.Boats.Any(b => b.Rower != null && b.Rower.Id == rower.Rower.Id)) return;
                int lane = Enumerable.Range(1, record.Boats.Count + 1).First(l => record.Boats.All(b => b.Lane != l));
                record.Boats.Add(new InternetBoat
                {
                    Id = nextBoatId++,
                    OwnerUserId = UserId,
                    BoatNo = lane,
                    Lane = lane,
                    State = boatState.checkedIn,
                    Name = rower.Rower.Name,
                    Rower = rower.Rower,
                    rowers = new[] { rower.Rower },
                });
                if (record.Session.State == sessionState.open) record.Session.State = sessionState.checkin;
            }
        }

        public void CheckOut(string SerialNo, int UserId, int SessionId)
        {
            lock (gate)
            {
                var record = Session(SessionId);
                var rower = FindRower(SerialNo, UserId);
                if (rower != null) record.Boats.RemoveAll(b => b.Rower != null && b.Rower.Id == rower.Rower.Id);
            }
        }

        public void sessionStart(int SessionId, string serialNo, int UserId)
        {
            lock (gate)
            {
                var record = Session(SessionId);
                if (record.OwnerSerialNo != serialNo || record.OwnerUserId != UserId)
                    throw new SoapFaultException("Only the host starts session " + SessionId);
                record.Session.State = sessionState.inProgress;
            }
        }

        public sessionState sessionStatus(int SessionId)
        {
            lock (gate) return Session(SessionId).Session.State;
        }

        // Messages and status

        public void SendMessage(string version, string SerialNo, int UserId, string Subject, string Body, int[] RowerIds)
        {
            lock (gate)
            {
                var from = FindRower(SerialNo, UserId) ?? AddRower(SerialNo, UserId);
                messages.Add(new Message { FromRowerId = from.Rower.Id, ToRowerIds = RowerIds ?? new int[0], Subject = Subject, Body = Body });
            }
        }

        /// <summary>The race server ("host:port") that clients are sent to; set by its host.</summary>
        public string RaceServerAddress;

        public string CheckLoadBalancer()
        {
            if (string.IsNullOrEmpty(RaceServerAddress)) throw new SoapFaultException("No race server");
            return RaceServerAddress;
        }

        /// <summary>Runs action on a session's record under the store's lock (the race server's way in).</summary>
        internal T Update<T>(int sessionId, Func<SessionRecord, T> action)
        {
            lock (gate) return action(Session(sessionId));
        }

        internal int NewBoatId()
        {
            lock (gate) return nextBoatId++;
        }

        // Store helpers (callers hold the lock)

        private RowerRecord FindRower(string serialNo, int userId) =>
            rowers.FirstOrDefault(r => r.SerialNo == serialNo && r.UserId == userId);

        private RowerRecord AddRower(string serialNo, int userId)
        {
            var record = new RowerRecord { SerialNo = serialNo, UserId = userId, Rower = new InternetRower { Id = rowers.Count + 1 } };
            rowers.Add(record);
            return record;
        }

        private SessionRecord Session(int id)
        {
            if (!sessions.TryGetValue(id, out var record)) throw new SoapFaultException("No session " + id);
            return record;
        }

        private static int ParseId(string text)
        {
            if (!int.TryParse(text, out int id)) throw new SoapFaultException("No session " + text);
            return id;
        }

        private static void SetParticipant(SessionRecord record, int rowerId, bool register)
        {
            if (register && !record.Participants.Contains(rowerId)) record.Participants.Add(rowerId);
            if (!register) record.Participants.Remove(rowerId);
        }

        /// <summary>The sessions that pass the filter and that the rower may see: all open ones,
        /// and restricted ones only for their host and invited participants.</summary>
        private InternetSession[] List(string serialNo, int userId, Func<InternetSession, bool> filter)
        {
            lock (gate)
            {
                int rowerId = serialNo == null ? 0 : FindRower(serialNo, userId)?.Rower.Id ?? 0;
                return sessions.Values.Where(r => filter(r.Session))
                    .Where(r => !r.Session.restricted || serialNo == null || r.Participants.Contains(rowerId)
                                || (r.OwnerSerialNo == serialNo && r.OwnerUserId == userId))
                    .OrderBy(r => r.Session.Scheduled)
                    .Select(r => View(r, rowerId, serialNo, userId)).ToArray();
            }
        }

        /// <summary>A copy of the stored session as one rower sees it.</summary>
        private static InternetSession View(SessionRecord record, int rowerId, string serialNo, int userId)
        {
            var s = record.Session;
            return new InternetSession
            {
                Id = s.Id,
                Name = s.Name,
                Description = s.Description,
                UserID = s.UserID,
                restricted = s.restricted,
                State = s.State,
                Scheduled = s.Scheduled,
                version = s.version,
                Type = s.Type,
                Duration = s.Duration,
                boats = record.Boats.ToArray(),
                Players = record.Participants.Count,
                PlayerStatus = rowerId != 0 && record.Participants.Contains(rowerId) ? SessionPlayerStatus.registered : SessionPlayerStatus.unregistered,
                canEdit = record.OwnerSerialNo == serialNo && record.OwnerUserId == userId,
            };
        }
    }
}
