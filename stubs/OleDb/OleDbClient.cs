// Stand-in for System.Data.OleDb with the Jet 4.0 provider (Mono's OleDb throws in every
// constructor). The OleDb* types RowPro uses, in namespace RowPro.OleDb, over SQLite: the
// connection string's Data Source names the SQLite file, CommandText is Jet SQL (see JetSql.cs),
// parameters bind by position. The file's relations are enforced (foreign keys on).
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Data.Common;
using System.Globalization;
using System.IO;
using System.Text.RegularExpressions;
using Mono.Data.Sqlite;

namespace RowPro.OleDb
{
    /// <summary>
    /// Holds only some of the members of System.Data.OleDb's OleDbType (there is no Currency or
    /// Guid, for instance); the members it has keep the library's numeric values.
    /// </summary>
    public enum OleDbType
    {
        Empty = 0,
        SmallInt = 2,
        Integer = 3,
        Single = 4,
        Double = 5,
        Date = 7,
        Boolean = 11,
        BigInt = 20,
        VarBinary = 204,
        Char = 129,
        Numeric = 131,
        VarChar = 200,
        VarWChar = 202,
    }

    public sealed class OleDbException : System.Runtime.InteropServices.ExternalException
    {
        /// <summary>
        /// Every error raised here carries this one fixed error code and has no Errors collection,
        /// whereas System.Data.OleDb's OleDbException takes its code and its list of errors from
        /// the provider.
        /// </summary>
        internal OleDbException(string message) : base(message, unchecked((int)0x80004005)) { }
        internal OleDbException(string message, Exception inner) : base(message, inner) { HResult = unchecked((int)0x80004005); }
    }

    public sealed class OleDbConnection : DbConnection
    {
        string connectionString = "";
        string path;
        ConnectionState state = ConnectionState.Closed;
        internal SqliteConnection Inner;
        internal OleDbTransaction Pending;

        // Connections by file whose transaction is open. Jet let another connection write while
        // a transaction was open; SQLite takes one writer at a time and would make it wait. So
        // while one connection's transaction is open, another connection to the same file (with
        // no transaction of its own) runs its commands on the first one's SQLite connection,
        // within that transaction.
        internal static readonly Dictionary<string, OleDbConnection> Transactions = new Dictionary<string, OleDbConnection>();

        static OleDbConnection() { JetFunctions.Register(); }

        public OleDbConnection() { }
        public OleDbConnection(string connectionString) { ConnectionString = connectionString; }

        public override string ConnectionString
        {
            get { return connectionString; }
            set
            {
                if (state != ConnectionState.Closed) throw new InvalidOperationException("Not allowed to change the 'ConnectionString' property. The connection's current state is open.");
                connectionString = value ?? "";
                path = null;
            }
        }

        public override string Database { get { return ""; } }
        public override string DataSource { get { return DataSourcePath(); } }
        public override string ServerVersion { get { return "04.00.0000"; } }
        public override ConnectionState State { get { return state; } }

        // Data Source of the connection string, with Windows separators and letter case resolved.
        internal string DataSourcePath()
        {
            if (path != null) return path;
            // Only the Data Source key is read; Provider and every other key of the connection
            // string are ignored here, while System.Data.OleDb refuses to open without a Provider
            // and hands the other keys to it.
            var b = new DbConnectionStringBuilder();
            b.ConnectionString = connectionString;
            object v;
            if (!b.TryGetValue("Data Source", out v) || Convert.ToString(v) == "")
                throw new InvalidOperationException("The ConnectionString property has not been initialized.");
            path = ResolvePath(Convert.ToString(v));
            return path;
        }

        internal static string ResolvePath(string p)
        {
            p = Path.GetFullPath(p.Replace('\\', '/'));
            if (File.Exists(p)) return p;
            // Windows paths ignore case: look each part up without it.
            string current = "/";
            foreach (var part in p.Split(new[] { '/' }, StringSplitOptions.RemoveEmptyEntries))
            {
                string next = Path.Combine(current, part);
                if (!File.Exists(next) && !Directory.Exists(next) && Directory.Exists(current))
                {
                    foreach (var e in Directory.GetFileSystemEntries(current))
                        if (string.Equals(Path.GetFileName(e), part, StringComparison.OrdinalIgnoreCase)) { next = e; break; }
                }
                current = next;
            }
            return current;
        }

        // The connection whose SQLite connection and transaction run this one's commands.
        internal OleDbConnection Runner()
        {
            if (Pending != null) return this;
            lock (Transactions)
            {
                OleDbConnection owner;
                return Transactions.TryGetValue(DataSourcePath(), out owner) ? owner : this;
            }
        }

        public override void Open()
        {
            if (state == ConnectionState.Open) throw new InvalidOperationException("The connection is already open.");
            string file = DataSourcePath();
            if (!File.Exists(file)) throw new OleDbException("Could not find file '" + file + "'.");
            var b = new SqliteConnectionStringBuilder { DataSource = file, DefaultTimeout = 30, FailIfMissing = true };
            b["Version"] = 3;
            Inner = new SqliteConnection(b.ConnectionString);
            try
            {
                Inner.Open();
                using (var cmd = new SqliteCommand("PRAGMA foreign_keys = ON", Inner)) cmd.ExecuteNonQuery();
            }
            catch (SqliteException e) { Inner.Dispose(); Inner = null; throw new OleDbException(e.Message, e); }
            state = ConnectionState.Open;
        }

        public override void Close()
        {
            if (state == ConnectionState.Closed) return;
            if (Pending != null) { try { Pending.Rollback(); } catch (Exception) { } }
            Inner.Dispose();
            Inner = null;
            state = ConnectionState.Closed;
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) Close();
            base.Dispose(disposing);
        }

        public override void ChangeDatabase(string databaseName) { throw new NotSupportedException(); }

        public new OleDbTransaction BeginTransaction() { return BeginTransaction(IsolationLevel.ReadCommitted); }
        public new OleDbTransaction BeginTransaction(IsolationLevel isolationLevel)
        {
            if (state != ConnectionState.Open) throw new InvalidOperationException("BeginTransaction requires an open and available Connection.");
            if (Pending != null) throw new InvalidOperationException("OleDbConnection does not support parallel transactions.");
            // The isolation level is only stored and handed back by IsolationLevel; the SQLite
            // transaction begun is the same deferred one for every level, where System.Data.OleDb
            // passes the level to the provider.
            Pending = new OleDbTransaction(this, isolationLevel);
            lock (Transactions) { if (!Transactions.ContainsKey(DataSourcePath())) Transactions.Add(DataSourcePath(), this); }
            return Pending;
        }
        protected override DbTransaction BeginDbTransaction(IsolationLevel isolationLevel) { return BeginTransaction(isolationLevel); }

        public new OleDbCommand CreateCommand() { return new OleDbCommand("", this); }
        protected override DbCommand CreateDbCommand() { return CreateCommand(); }
    }

    /// <summary>
    /// Has no Begin method for nested transactions, which System.Data.OleDb's OleDbTransaction
    /// offers.
    /// </summary>
    public sealed class OleDbTransaction : DbTransaction
    {
        OleDbConnection connection;
        readonly IsolationLevel level;
        internal SqliteTransaction Inner;

        internal OleDbTransaction(OleDbConnection connection, IsolationLevel level)
        {
            this.connection = connection;
            this.level = level;
            // Deferred, as Jet's: no lock is taken before the transaction's first write.
            try { Inner = connection.Inner.BeginTransaction(true); }
            catch (SqliteException e) { throw new OleDbException(e.Message, e); }
        }

        public new OleDbConnection Connection { get { return connection; } }
        protected override DbConnection DbConnection { get { return connection; } }
        public override IsolationLevel IsolationLevel { get { return level; } }

        public override void Commit()
        {
            if (connection == null) throw new InvalidOperationException("This OleDbTransaction has completed; it is no longer usable.");
            try { Inner.Commit(); }
            catch (SqliteException e) { throw new OleDbException(e.Message, e); }
            finally { End(); }
        }

        public override void Rollback()
        {
            if (connection == null) throw new InvalidOperationException("This OleDbTransaction has completed; it is no longer usable.");
            try { Inner.Rollback(); }
            finally { End(); }
        }

        void End()
        {
            lock (OleDbConnection.Transactions)
            {
                OleDbConnection owner;
                if (OleDbConnection.Transactions.TryGetValue(connection.DataSourcePath(), out owner) && owner == connection) OleDbConnection.Transactions.Remove(connection.DataSourcePath());
            }
            connection.Pending = null;
            connection = null;
            Inner.Dispose();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && connection != null && connection.State == ConnectionState.Open) Rollback();
            base.Dispose(disposing);
        }
    }

    public sealed class OleDbParameter : DbParameter
    {
        string name = "";
        object value;
        OleDbType type;
        bool typeSet;

        public OleDbParameter() { }
        public OleDbParameter(string name, object value) { ParameterName = name; Value = value; }
        public OleDbParameter(string name, OleDbType dataType) { ParameterName = name; OleDbType = dataType; }
        public OleDbParameter(string name, OleDbType dataType, int size) : this(name, dataType) { Size = size; }

        public OleDbType OleDbType
        {
            get { return typeSet ? type : Infer(value); }
            set { type = value; typeSet = true; }
        }

        static OleDbType Infer(object v)
        {
            if (v == null || v is DBNull) return OleDbType.Empty;
            switch (Type.GetTypeCode(v.GetType()))
            {
                case TypeCode.Boolean: return OleDbType.Boolean;
                case TypeCode.Byte: case TypeCode.SByte: case TypeCode.Int16: case TypeCode.UInt16: return OleDbType.SmallInt;
                case TypeCode.Int32: case TypeCode.UInt32: return OleDbType.Integer;
                case TypeCode.Int64: case TypeCode.UInt64: return OleDbType.BigInt;
                case TypeCode.Single: return OleDbType.Single;
                case TypeCode.Double: return OleDbType.Double;
                case TypeCode.Decimal: return OleDbType.Numeric;
                case TypeCode.DateTime: return OleDbType.Date;
                case TypeCode.String: case TypeCode.Char: return OleDbType.VarWChar;
            }
            return v is byte[] ? OleDbType.VarBinary : OleDbType.VarWChar;
        }

        public override DbType DbType
        {
            get
            {
                switch (OleDbType)
                {
                    case OleDbType.SmallInt: return DbType.Int16;
                    case OleDbType.Integer: return DbType.Int32;
                    case OleDbType.BigInt: return DbType.Int64;
                    case OleDbType.Single: return DbType.Single;
                    case OleDbType.Double: return DbType.Double;
                    case OleDbType.Numeric: return DbType.Decimal;
                    case OleDbType.Date: return DbType.DateTime;
                    case OleDbType.Boolean: return DbType.Boolean;
                    case OleDbType.VarBinary: return DbType.Binary;
                    case OleDbType.Char: case OleDbType.VarChar: return DbType.AnsiString;
                }
                return DbType.String;
            }
            set
            {
                switch (value)
                {
                    case DbType.Int16: case DbType.Byte: OleDbType = OleDbType.SmallInt; break;
                    case DbType.Int32: OleDbType = OleDbType.Integer; break;
                    case DbType.Int64: OleDbType = OleDbType.BigInt; break;
                    case DbType.Single: OleDbType = OleDbType.Single; break;
                    case DbType.Double: OleDbType = OleDbType.Double; break;
                    case DbType.Decimal: case DbType.Currency: OleDbType = OleDbType.Numeric; break;
                    case DbType.Date: case DbType.DateTime: OleDbType = OleDbType.Date; break;
                    case DbType.Boolean: OleDbType = OleDbType.Boolean; break;
                    case DbType.Binary: OleDbType = OleDbType.VarBinary; break;
                    default: OleDbType = OleDbType.VarWChar; break;
                }
            }
        }

        public override void ResetDbType() { typeSet = false; }
        public override ParameterDirection Direction { get; set; } = ParameterDirection.Input;
        public override bool IsNullable { get; set; }
        public override string ParameterName { get { return name; } set { name = value ?? ""; } }
        public override int Size { get; set; }
        public override string SourceColumn { get; set; } = "";
        public override bool SourceColumnNullMapping { get; set; }
        public override DataRowVersion SourceVersion { get; set; } = DataRowVersion.Current;
        public override object Value { get { return value; } set { this.value = value; } }

        static readonly Regex IntegerText = new Regex(@"^-?(0|[1-9][0-9]{0,17})$");
        static readonly Regex DecimalText = new Regex(@"^-?(0|[1-9][0-9]*)\.[0-9]*[1-9]$");

        // The value as SQLite stores it: Jet's conversion to the parameter's type; True is -1,
        // dates are text "yyyy-MM-dd HH:mm:ss"; text that reads as a number is compared as one.
        internal object ToSqlite()
        {
            object v = value;
            if (v == null || v is DBNull) return DBNull.Value;
            if (v is Enum) v = Convert.ChangeType(v, Enum.GetUnderlyingType(v.GetType()), CultureInfo.InvariantCulture);
            switch (typeSet ? type : OleDbType.Empty)
            {
                case OleDbType.SmallInt: case OleDbType.Integer: case OleDbType.BigInt:
                    if (v is bool) return (bool)v ? -1L : 0L;
                    return (long)Math.Round(NumberOf(v), MidpointRounding.ToEven);
                case OleDbType.Single: case OleDbType.Double: case OleDbType.Numeric:
                    if (v is bool) return (bool)v ? -1L : 0L;
                    if (v is int || v is long || v is short || v is byte) return Convert.ToInt64(v);
                    return NumberOf(v);
                case OleDbType.Boolean:
                    if (v is string) { bool b; if (bool.TryParse((string)v, out b)) return b ? -1L : 0L; }
                    return NumberOf(v) != 0 ? -1L : 0L;
                case OleDbType.Date:
                    if (v is DateTime) return JetFunctions.DateText((DateTime)v);
                    if (v is string) return JetFunctions.DateText(DateTime.Parse((string)v, CultureInfo.CurrentCulture));
                    return JetFunctions.DateText(DateTime.FromOADate(NumberOf(v)));
            }
            switch (Type.GetTypeCode(v.GetType()))
            {
                case TypeCode.Boolean: return (bool)v ? -1L : 0L;
                case TypeCode.Byte: case TypeCode.SByte: case TypeCode.Int16: case TypeCode.UInt16:
                case TypeCode.Int32: case TypeCode.UInt32: case TypeCode.Int64: return Convert.ToInt64(v);
                case TypeCode.UInt64: case TypeCode.Single: case TypeCode.Double: case TypeCode.Decimal: return Convert.ToDouble(v);
                case TypeCode.DateTime: return JetFunctions.DateText((DateTime)v);
                case TypeCode.Char: return v.ToString();
                case TypeCode.String:
                    string s = (string)v;
                    // With no OleDbType set, "42" binds as the integer 42 and "2.5" as a double,
                    // where System.Data.OleDb sends both as text; "007" and a 19-digit string stay
                    // text, since IntegerText refuses a leading zero and more than 18 digits.
                    if (IntegerText.IsMatch(s)) return long.Parse(s, CultureInfo.InvariantCulture);
                    if (DecimalText.IsMatch(s)) return double.Parse(s, CultureInfo.InvariantCulture);
                    return s;
            }
            if (v is byte[]) return v;
            return Convert.ToString(v, CultureInfo.InvariantCulture);
        }

        static double NumberOf(object v)
        {
            var s = v as string;
            if (s == null) return Convert.ToDouble(v, CultureInfo.CurrentCulture);
            double d;
            if (double.TryParse(s, NumberStyles.Float, CultureInfo.CurrentCulture, out d) || double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, out d)) return d;
            throw new OleDbException("Data type mismatch in criteria expression.");
        }
    }

    public sealed class OleDbParameterCollection : DbParameterCollection
    {
        readonly List<OleDbParameter> items = new List<OleDbParameter>();

        public new OleDbParameter this[int index] { get { return items[index]; } set { items[index] = value; } }
        public new OleDbParameter this[string name] { get { return items[IndexOfChecked(name)]; } set { items[IndexOfChecked(name)] = value; } }

        public OleDbParameter Add(OleDbParameter value) { items.Add(value); return value; }
        public OleDbParameter Add(string parameterName, object value) { return Add(new OleDbParameter(parameterName, value)); }
        public OleDbParameter Add(string parameterName, OleDbType oleDbType) { return Add(new OleDbParameter(parameterName, oleDbType)); }
        public OleDbParameter Add(string parameterName, OleDbType oleDbType, int size) { return Add(new OleDbParameter(parameterName, oleDbType, size)); }
        public OleDbParameter AddWithValue(string parameterName, object value) { return Add(new OleDbParameter(parameterName, value)); }

        /// <summary>
        /// Neither this Add nor the typed Add overloads above refuse null or a parameter already
        /// held by another collection; System.Data.OleDb's collection throws in both cases.
        /// </summary>
        public override int Add(object value) { items.Add((OleDbParameter)value); return items.Count - 1; }
        public override void AddRange(Array values) { foreach (var v in values) Add(v); }
        public override void Clear() { items.Clear(); }
        public override bool Contains(object value) { return items.Contains(value as OleDbParameter); }
        public override bool Contains(string value) { return IndexOf(value) >= 0; }
        public override void CopyTo(Array array, int index) { ((ICollection)items).CopyTo(array, index); }
        public override int Count { get { return items.Count; } }
        public override IEnumerator GetEnumerator() { return items.GetEnumerator(); }
        public override int IndexOf(object value) { return items.IndexOf(value as OleDbParameter); }
        public override int IndexOf(string parameterName)
        {
            for (int i = 0; i < items.Count; i++) if (string.Equals(items[i].ParameterName, parameterName, StringComparison.OrdinalIgnoreCase)) return i;
            return -1;
        }
        int IndexOfChecked(string name)
        {
            int i = IndexOf(name);
            if (i < 0) throw new IndexOutOfRangeException("An OleDbParameter with ParameterName '" + name + "' is not contained by this OleDbParameterCollection.");
            return i;
        }
        public override void Insert(int index, object value) { items.Insert(index, (OleDbParameter)value); }
        public override bool IsFixedSize { get { return false; } }
        public override bool IsReadOnly { get { return false; } }
        public override bool IsSynchronized { get { return false; } }
        public override void Remove(object value) { items.Remove((OleDbParameter)value); }
        public override void RemoveAt(int index) { items.RemoveAt(index); }
        public override void RemoveAt(string parameterName) { items.RemoveAt(IndexOfChecked(parameterName)); }
        public override object SyncRoot { get { return items; } }
        protected override DbParameter GetParameter(int index) { return items[index]; }
        protected override DbParameter GetParameter(string parameterName) { return items[IndexOfChecked(parameterName)]; }
        protected override void SetParameter(int index, DbParameter value) { items[index] = (OleDbParameter)value; }
        protected override void SetParameter(string parameterName, DbParameter value) { items[IndexOfChecked(parameterName)] = (OleDbParameter)value; }
    }

    public sealed class OleDbCommand : DbCommand, ICloneable
    {
        string text = "";
        OleDbConnection connection;
        OleDbTransaction transaction;
        readonly OleDbParameterCollection parameters = new OleDbParameterCollection();

        public OleDbCommand() { }
        public OleDbCommand(string cmdText) { CommandText = cmdText; }
        public OleDbCommand(string cmdText, OleDbConnection connection) { CommandText = cmdText; this.connection = connection; }
        public OleDbCommand(string cmdText, OleDbConnection connection, OleDbTransaction transaction) : this(cmdText, connection) { this.transaction = transaction; }

        public override string CommandText { get { return text; } set { text = value ?? ""; } }
        public override int CommandTimeout { get; set; } = 30;
        public override CommandType CommandType { get; set; } = CommandType.Text;
        public override bool DesignTimeVisible { get; set; } = true;
        public override UpdateRowSource UpdatedRowSource { get; set; } = UpdateRowSource.Both;

        public new OleDbConnection Connection { get { return connection; } set { connection = value; } }
        protected override DbConnection DbConnection { get { return connection; } set { connection = (OleDbConnection)value; } }
        public new OleDbParameterCollection Parameters { get { return parameters; } }
        protected override DbParameterCollection DbParameterCollection { get { return parameters; } }
        public new OleDbTransaction Transaction { get { return transaction; } set { transaction = value; } }
        protected override DbTransaction DbTransaction { get { return transaction; } set { transaction = (OleDbTransaction)value; } }

        /// <summary>
        /// Does nothing here; System.Data.OleDb's Cancel asks the provider to stop the running
        /// command.
        /// </summary>
        public override void Cancel() { }
        /// <summary>
        /// Also does nothing, so it raises no error for a missing or closed connection, unlike
        /// System.Data.OleDb's Prepare, which throws in both cases.
        /// </summary>
        public override void Prepare() { }
        public new OleDbParameter CreateParameter() { return new OleDbParameter(); }
        protected override DbParameter CreateDbParameter() { return CreateParameter(); }

        public object Clone()
        {
            var c = new OleDbCommand(text, connection, transaction) { CommandTimeout = CommandTimeout, CommandType = CommandType, UpdatedRowSource = UpdatedRowSource };
            foreach (OleDbParameter p in parameters)
                c.Parameters.Add(new OleDbParameter { ParameterName = p.ParameterName, Value = p.Value, SourceColumn = p.SourceColumn, SourceVersion = p.SourceVersion, Direction = p.Direction, Size = p.Size });
            return c;
        }

        // The SQLite command for this Jet statement, its parameters bound by position.
        internal SqliteCommand Build(string what)
        {
            if (connection == null) throw new InvalidOperationException(what + ": Connection property has not been initialized.");
            if (connection.State != ConnectionState.Open)
                throw new InvalidOperationException(what + " requires an open and available Connection. The connection's current state is closed.");
            // StoredProcedure and TableDirect commands throw here; System.Data.OleDb runs both.
            if (CommandType != CommandType.Text) throw new NotSupportedException("CommandType " + CommandType);
            JetTranslation tr = JetSql.Translate(text);
            if (tr.ParameterCount > parameters.Count) throw new OleDbException("No value given for one or more required parameters.");
            OleDbConnection runner = connection.Runner();
            var cmd = new SqliteCommand(tr.Sql, runner.Inner);
            cmd.CommandTimeout = CommandTimeout;
            if (runner.Pending != null) cmd.Transaction = runner.Pending.Inner;
            for (int i = 0; i < tr.ParameterCount; i++)
                cmd.Parameters.Add(new SqliteParameter("@p" + (i + 1), parameters[i].ToSqlite()));
            return cmd;
        }

        public override int ExecuteNonQuery()
        {
            using (var cmd = Build("ExecuteNonQuery"))
            {
                try { return cmd.ExecuteNonQuery(); }
                catch (SqliteException e) { throw new OleDbException(e.Message, e); }
            }
        }

        public override object ExecuteScalar()
        {
            using (var r = ExecuteReader(CommandBehavior.SingleRow))
            {
                if (!r.Read() || r.FieldCount == 0) return null;
                return r.GetValue(0);
            }
        }

        public new OleDbDataReader ExecuteReader() { return ExecuteReader(CommandBehavior.Default); }
        public new OleDbDataReader ExecuteReader(CommandBehavior behavior) { return new OleDbDataReader(this, behavior); }
        protected override DbDataReader ExecuteDbDataReader(CommandBehavior behavior) { return ExecuteReader(behavior); }
    }

    // Reads the whole result at once, so that no SQLite statement stays open (and holds a lock)
    // while the caller keeps the reader.
    public sealed class OleDbDataReader : DbDataReader
    {
        readonly CommandBehavior behavior;
        readonly OleDbConnection connection;
        readonly List<object[]> rows = new List<object[]>();
        string[] names;
        Type[] types;
        string[] declared;
        DataTable schema;
        int current = -1;
        int affected = -1;
        bool closed;

        internal OleDbDataReader(OleDbCommand command, CommandBehavior behavior)
        {
            this.behavior = behavior;
            connection = command.Connection;
            using (var cmd = command.Build("ExecuteReader"))
            {
                try
                {
                    using (var r = cmd.ExecuteReader())
                    {
                        int n = r.FieldCount;
                        names = new string[n];
                        declared = new string[n];
                        for (int i = 0; i < n; i++) { names[i] = r.GetName(i); declared[i] = r.GetDataTypeName(i) ?? ""; }
                        // SQLite's schema table is taken only when KeyInfo or SchemaOnly is asked
                        // for; otherwise GetSchemaTable builds a reduced one.
                        if ((behavior & (CommandBehavior.KeyInfo | CommandBehavior.SchemaOnly)) != 0 && n > 0) schema = r.GetSchemaTable();
                        if ((behavior & CommandBehavior.SchemaOnly) == 0)
                        {
                            while (r.Read())
                            {
                                var row = new object[n];
                                for (int i = 0; i < n; i++) row[i] = Convert(r.GetValue(i), declared[i]);
                                rows.Add(row);
                                if ((behavior & CommandBehavior.SingleRow) != 0) break;
                            }
                        }
                        affected = r.RecordsAffected;
                    }
                }
                catch (SqliteException e) { throw new OleDbException(e.Message, e); }
            }
            types = new Type[names.Length];
            for (int i = 0; i < names.Length; i++) types[i] = FieldTypeOf(i);
            if (schema != null) FixSchema();
        }

        // Jet's types for SQLite's declared column types.
        static Type DeclaredType(string decl)
        {
            string d = decl.ToUpperInvariant();
            int p = d.IndexOfAny(new[] { '(', ' ' });
            if (p >= 0) d = d.Substring(0, p);
            switch (d)
            {
                case "LONG": case "INTEGER": case "INT": case "COUNTER": return typeof(int);
                case "SMALLINT": case "SHORT": return typeof(short);
                case "BYTE": case "TINYINT": return typeof(byte);
                case "DOUBLE": case "FLOAT": return typeof(double);
                case "SINGLE": case "REAL": return typeof(float);
                case "CURRENCY": case "DECIMAL": case "NUMERIC": case "MONEY": return typeof(decimal);
                case "DATETIME": case "DATE": return typeof(DateTime);
                case "BIT": case "YESNO": case "BOOLEAN": return typeof(bool);
                case "TEXT": case "MEMO": case "VARCHAR": case "CHAR": return typeof(string);
                case "BLOB": return typeof(byte[]);
            }
            return null;
        }

        static object Convert(object v, string decl)
        {
            if (v == null || v is DBNull) return DBNull.Value;
            Type t = DeclaredType(decl);
            if (t == null)
            {
                if (v is long && (long)v >= int.MinValue && (long)v <= int.MaxValue) return (int)(long)v;
                var s = v as string;
                DateTime d;
                if (s != null && JetFunctions.IsDateText(s) && JetFunctions.TryDate(s, out d)) return d;
                return v;
            }
            if (t.IsInstanceOfType(v)) return v;
            if (t == typeof(bool)) return System.Convert.ToDouble(v, CultureInfo.InvariantCulture) != 0;
            if (t == typeof(DateTime))
            {
                DateTime d;
                if (JetFunctions.TryDate(v, out d)) return d;
                return DateTime.FromOADate(System.Convert.ToDouble(v, CultureInfo.InvariantCulture));
            }
            if (t == typeof(string)) return System.Convert.ToString(v, CultureInfo.InvariantCulture);
            if (t == typeof(byte[])) return v;
            try { return System.Convert.ChangeType(v, t, CultureInfo.InvariantCulture); }
            catch (Exception) { return v; }
        }

        Type FieldTypeOf(int i)
        {
            Type t = DeclaredType(declared[i]);
            if (t != null) return t;
            Type found = null;
            foreach (var row in rows)
            {
                object v = row[i];
                if (v is DBNull) continue;
                Type vt = v.GetType();
                if (found == null) found = vt;
                else if (found != vt)
                {
                    bool numeric = (found == typeof(int) || found == typeof(double) || found == typeof(long)) && (vt == typeof(int) || vt == typeof(double) || vt == typeof(long));
                    if (!numeric) return typeof(object);
                    found = (found == typeof(double) || vt == typeof(double)) ? typeof(double) : typeof(long);
                }
            }
            return found ?? typeof(object);
        }

        void FixSchema()
        {
            schema.Columns["DataType"].ReadOnly = false;
            foreach (DataRow r in schema.Rows)
            {
                int i = System.Convert.ToInt32(r["ColumnOrdinal"]);
                if (i < types.Length) r["DataType"] = types[i];
                // The base table is named alone, as Jet names it.
                r["BaseCatalogName"] = DBNull.Value;
                r["BaseSchemaName"] = DBNull.Value;
            }
        }

        public override DataTable GetSchemaTable()
        {
            // Without KeyInfo or SchemaOnly this returns a table of six columns only, with
            // ColumnSize -1, AllowDBNull true and IsKey false for every field; System.Data.OleDb
            // returns its full schema table with the provider's sizes, nullability and keys.
            if (schema != null) return schema;
            var s = new DataTable("SchemaTable");
            s.Columns.Add("ColumnName", typeof(string));
            s.Columns.Add("ColumnOrdinal", typeof(int));
            s.Columns.Add("ColumnSize", typeof(int));
            s.Columns.Add("DataType", typeof(Type));
            s.Columns.Add("AllowDBNull", typeof(bool));
            s.Columns.Add("IsKey", typeof(bool));
            for (int i = 0; i < names.Length; i++) s.Rows.Add(names[i], i, -1, types[i], true, false);
            return s;
        }

        public override bool Read()
        {
            if (closed) throw new InvalidOperationException("Invalid attempt to call Read when reader is closed.");
            if (current + 1 >= rows.Count) { current = rows.Count; return false; }
            current++;
            return true;
        }

        object[] Row
        {
            get
            {
                if (closed) throw new InvalidOperationException("Invalid attempt to read when reader is closed.");
                if (current < 0 || current >= rows.Count) throw new InvalidOperationException("No data exists for the row/column.");
                return rows[current];
            }
        }

        public override void Close()
        {
            if (closed) return;
            closed = true;
            if ((behavior & CommandBehavior.CloseConnection) != 0 && connection != null) connection.Close();
        }

        protected override void Dispose(bool disposing) { if (disposing) Close(); base.Dispose(disposing); }

        public override bool NextResult() { return false; }
        public override int Depth { get { return 0; } }
        public override int FieldCount { get { return names.Length; } }
        public override bool HasRows { get { return rows.Count > 0; } }
        public override bool IsClosed { get { return closed; } }
        public override int RecordsAffected { get { return affected; } }
        public override string GetName(int ordinal) { return names[ordinal]; }
        /// <summary>
        /// Gives the .NET type name, such as "Int32", where System.Data.OleDb gives the provider's
        /// type name, such as "DBTYPE_I4".
        /// </summary>
        public override string GetDataTypeName(int ordinal) { return types[ordinal].Name; }
        public override Type GetFieldType(int ordinal) { return types[ordinal]; }
        public override int GetOrdinal(string name)
        {
            for (int i = 0; i < names.Length; i++) if (names[i] == name) return i;
            for (int i = 0; i < names.Length; i++) if (string.Equals(names[i], name, StringComparison.OrdinalIgnoreCase)) return i;
            throw new IndexOutOfRangeException(name);
        }
        public override object this[int ordinal] { get { return GetValue(ordinal); } }
        public override object this[string name] { get { return GetValue(GetOrdinal(name)); } }
        public override object GetValue(int ordinal) { return Row[ordinal]; }
        public override int GetValues(object[] values)
        {
            int n = Math.Min(values.Length, names.Length);
            Array.Copy(Row, values, n);
            return n;
        }
        public override bool IsDBNull(int ordinal) { return Row[ordinal] is DBNull; }
        public override bool GetBoolean(int ordinal) { return System.Convert.ToBoolean(Row[ordinal]); }
        public override byte GetByte(int ordinal) { return System.Convert.ToByte(Row[ordinal]); }
        public override char GetChar(int ordinal) { return System.Convert.ToChar(Row[ordinal]); }
        public override DateTime GetDateTime(int ordinal) { return System.Convert.ToDateTime(Row[ordinal]); }
        public override decimal GetDecimal(int ordinal) { return System.Convert.ToDecimal(Row[ordinal]); }
        public override double GetDouble(int ordinal) { return System.Convert.ToDouble(Row[ordinal]); }
        public override float GetFloat(int ordinal) { return System.Convert.ToSingle(Row[ordinal]); }
        public override Guid GetGuid(int ordinal) { return new Guid(GetString(ordinal)); }
        public override short GetInt16(int ordinal) { return System.Convert.ToInt16(Row[ordinal]); }
        public override int GetInt32(int ordinal) { return System.Convert.ToInt32(Row[ordinal]); }
        public override long GetInt64(int ordinal) { return System.Convert.ToInt64(Row[ordinal]); }
        public override string GetString(int ordinal)
        {
            object v = Row[ordinal];
            if (v is DBNull) throw new InvalidCastException("Specified cast is not valid.");
            return System.Convert.ToString(v);
        }
        public override long GetBytes(int ordinal, long dataOffset, byte[] buffer, int bufferOffset, int length)
        {
            var b = (byte[])Row[ordinal];
            if (buffer == null) return b.Length;
            int n = (int)Math.Max(0, Math.Min(length, b.Length - dataOffset));
            Array.Copy(b, dataOffset, buffer, bufferOffset, n);
            return n;
        }
        public override long GetChars(int ordinal, long dataOffset, char[] buffer, int bufferOffset, int length)
        {
            string s = GetString(ordinal);
            if (buffer == null) return s.Length;
            int n = (int)Math.Max(0, Math.Min(length, s.Length - dataOffset));
            s.CopyTo((int)dataOffset, buffer, bufferOffset, n);
            return n;
        }
        public override IEnumerator GetEnumerator() { return new DbEnumerator(this, (behavior & CommandBehavior.CloseConnection) != 0); }
    }

    public sealed class OleDbDataAdapter : DbDataAdapter, IDbDataAdapter
    {
        OleDbCommand select, insert, update, delete;
        /// <summary>
        /// Internal, so callers cannot subscribe to it; System.Data.OleDb's adapter exposes public
        /// RowUpdating and RowUpdated events.
        /// </summary>
        internal event EventHandler<RowUpdatingEventArgs> Updating;

        public OleDbDataAdapter() { }
        public OleDbDataAdapter(string selectCommandText, OleDbConnection selectConnection) { select = new OleDbCommand(selectCommandText, selectConnection); }
        public OleDbDataAdapter(string selectCommandText, string selectConnectionString) : this(selectCommandText, new OleDbConnection(selectConnectionString)) { }

        public new OleDbCommand SelectCommand { get { return select; } set { select = value; } }
        public new OleDbCommand InsertCommand { get { return insert; } set { insert = value; } }
        public new OleDbCommand UpdateCommand { get { return update; } set { update = value; } }
        public new OleDbCommand DeleteCommand { get { return delete; } set { delete = value; } }
        IDbCommand IDbDataAdapter.SelectCommand { get { return select; } set { select = (OleDbCommand)value; } }
        IDbCommand IDbDataAdapter.InsertCommand { get { return insert; } set { insert = (OleDbCommand)value; } }
        IDbCommand IDbDataAdapter.UpdateCommand { get { return update; } set { update = (OleDbCommand)value; } }
        IDbCommand IDbDataAdapter.DeleteCommand { get { return delete; } set { delete = (OleDbCommand)value; } }

        protected override RowUpdatedEventArgs CreateRowUpdatedEvent(DataRow dataRow, IDbCommand command, StatementType statementType, DataTableMapping tableMapping)
        {
            return new RowUpdatedEventArgs(dataRow, command, statementType, tableMapping);
        }

        protected override RowUpdatingEventArgs CreateRowUpdatingEvent(DataRow dataRow, IDbCommand command, StatementType statementType, DataTableMapping tableMapping)
        {
            return new RowUpdatingEventArgs(dataRow, command, statementType, tableMapping);
        }

        protected override void OnRowUpdating(RowUpdatingEventArgs value)
        {
            var h = Updating;
            if (h != null) h(this, value);
        }

        /// <summary>
        /// Empty, so nothing is raised after each row is updated, unlike System.Data.OleDb's
        /// adapter, which raises RowUpdated.
        /// </summary>
        protected override void OnRowUpdated(RowUpdatedEventArgs value) { }
    }

    public sealed class OleDbCommandBuilder : DbCommandBuilder
    {
        public OleDbCommandBuilder() { }
        public OleDbCommandBuilder(OleDbDataAdapter adapter) { DataAdapter = adapter; }

        public new OleDbDataAdapter DataAdapter { get { return (OleDbDataAdapter)base.DataAdapter; } set { base.DataAdapter = value; } }
        public new OleDbCommand GetInsertCommand() { return (OleDbCommand)base.GetInsertCommand(); }
        public new OleDbCommand GetUpdateCommand() { return (OleDbCommand)base.GetUpdateCommand(); }
        public new OleDbCommand GetDeleteCommand() { return (OleDbCommand)base.GetDeleteCommand(); }

        /// <summary>
        /// Empty, so parameters of generated commands get no OleDbType, precision or scale from the
        /// schema and bind by their value's own type in ToSqlite; System.Data.OleDb's builder sets
        /// these from the schema row.
        /// </summary>
        protected override void ApplyParameterInfo(DbParameter parameter, DataRow row, StatementType statementType, bool whereClause) { }
        protected override string GetParameterName(int parameterOrdinal) { return "p" + parameterOrdinal; }
        protected override string GetParameterName(string parameterName) { return "@" + parameterName; }
        protected override string GetParameterPlaceholder(int parameterOrdinal) { return "?"; }

        protected override void SetRowUpdatingHandler(DbDataAdapter adapter)
        {
            var a = (OleDbDataAdapter)adapter;
            if (adapter == base.DataAdapter) a.Updating -= Handler;
            else a.Updating += Handler;
        }

        void Handler(object sender, RowUpdatingEventArgs e) { RowUpdatingHandler(e); }
    }
}
