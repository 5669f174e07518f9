// Stand-in for the ADOX (Microsoft ADO Ext. for DDL and Security) and JRO (Jet Replication
// Objects) COM libraries: the catalog members RowPro.Database uses to list and drop keys,
// indexes and columns, and JetEngine.CompactDatabase, working on the SQLite file that a Jet
// connection string names.
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using Mono.Data.Sqlite;
using RowPro.OleDb;

namespace ADOX
{
    public enum KeyTypeEnum { adKeyPrimary = 1, adKeyForeign = 2, adKeyUnique = 3 }

    public enum DataTypeEnum
    {
        adSmallInt = 2, adInteger = 3, adSingle = 4, adDouble = 5, adCurrency = 6, adDate = 7,
        adBoolean = 11, adUnsignedTinyInt = 17, adNumeric = 131, adVarWChar = 202, adLongVarWChar = 203, adLongVarBinary = 205
    }

    public class Catalog
    {
        string connection;

        // A connection string, as the code passes it.
        public object ActiveConnection
        {
            get { return connection; }
            set { connection = value is OleDbConnection ? ((OleDbConnection)value).ConnectionString : Convert.ToString(value); }
        }

        internal SqliteConnection Open()
        {
            if (connection == null) throw new InvalidOperationException("Operation is not allowed when the object is closed.");
            string file = new OleDbConnection(connection).DataSourcePath();
            if (!File.Exists(file)) throw new IOException("Could not find file '" + file + "'.");
            var c = new SqliteConnection("Data Source=" + file + ";Version=3;FailIfMissing=True");
            c.Open();
            return c;
        }

        internal List<object[]> Query(string sql)
        {
            var rows = new List<object[]>();
            using (var c = Open())
            using (var cmd = new SqliteCommand(sql, c))
            using (var r = cmd.ExecuteReader())
                while (r.Read())
                {
                    var row = new object[r.FieldCount];
                    r.GetValues(row);
                    rows.Add(row);
                }
            return rows;
        }

        internal void Execute(params string[] sql)
        {
            using (var c = Open())
            using (var tx = c.BeginTransaction())
            {
                foreach (var s in sql)
                    using (var cmd = new SqliteCommand(s, c, tx)) cmd.ExecuteNonQuery();
                tx.Commit();
            }
        }

        public Tables Tables { get { return new Tables(this); } }
    }

    public class Tables : IEnumerable
    {
        readonly Catalog cat;
        internal Tables(Catalog cat) { this.cat = cat; }

        List<string> Names()
        {
            var l = new List<string>();
            foreach (var r in cat.Query("SELECT name FROM sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite%' ORDER BY name")) l.Add((string)r[0]);
            return l;
        }

        public int Count { get { return Names().Count; } }

        public Table this[object item]
        {
            get
            {
                var names = Names();
                if (item is int) return new Table(cat, names[(int)item]);
                foreach (var n in names) if (string.Equals(n, Convert.ToString(item), StringComparison.OrdinalIgnoreCase)) return new Table(cat, n);
                throw new ArgumentException("Item cannot be found in the collection corresponding to the requested name or ordinal.");
            }
        }

        public IEnumerator GetEnumerator()
        {
            foreach (var n in Names()) yield return new Table(cat, n);
        }
    }

    public class Table
    {
        readonly Catalog cat;
        internal Table(Catalog cat, string name) { this.cat = cat; Name = name; }

        public string Name { get; private set; }
        /// <summary>
        /// Type is always "TABLE" in this stub. ADOX also gives "SYSTEM TABLE", "ACCESS TABLE" and
        /// other values for the engine's own tables, which the Tables list here leaves out.
        /// </summary>
        public string Type { get { return "TABLE"; } }
        public Columns Columns { get { return new Columns(this); } }
        public Indexes Indexes { get { return new Indexes(this); } }
        public Keys Keys { get { return new Keys(this); } }

        internal Catalog Catalog { get { return cat; } }
        internal string Q { get { return "\"" + Name.Replace("\"", "\"\"") + "\""; } }

        internal static string Quote(string n) { return "\"" + n.Replace("\"", "\"\"") + "\""; }

        internal List<object[]> Info() { return cat.Query("PRAGMA table_info(" + Q + ")"); }

        internal bool AutoIncrement
        {
            get
            {
                var r = cat.Query("SELECT sql FROM sqlite_master WHERE type = 'table' AND name = '" + Name.Replace("'", "''") + "'");
                return r.Count > 0 && Convert.ToString(r[0][0]).IndexOf("AUTOINCREMENT", StringComparison.OrdinalIgnoreCase) >= 0;
            }
        }

        // Makes the table again without its primary key (dropPrimary), one foreign key (dropForeign),
        // or one UNIQUE constraint index (dropUnique); rows and other indexes are kept.
        internal void Rebuild(bool dropPrimary, long dropForeign, string dropUnique)
        {
            var cols = Info();
            var defs = new List<string>();
            var pk = new SortedDictionary<long, string>();
            bool auto = AutoIncrement;
            foreach (var c in cols)
            {
                string name = (string)c[1], type = Convert.ToString(c[2]);
                string d = Quote(name) + " " + type;
                string u = type.ToUpperInvariant();
                if (u.StartsWith("TEXT") || u.StartsWith("MEMO")) d += " COLLATE NOCASE";
                if (Convert.ToInt64(c[3]) != 0) d += " NOT NULL";
                if (!(c[4] is DBNull)) d += " DEFAULT " + c[4];
                if (Convert.ToInt64(c[5]) > 0) pk[Convert.ToInt64(c[5])] = name;
                if (auto && Convert.ToInt64(c[5]) == 1 && !dropPrimary && u == "INTEGER") d += " PRIMARY KEY AUTOINCREMENT";
                defs.Add(d);
            }
            if (!dropPrimary && pk.Count > 0 && !auto) defs.Add("PRIMARY KEY (" + string.Join(", ", new List<string>(pk.Values).ConvertAll(Quote)) + ")");
            var fks = new Dictionary<long, List<object[]>>();
            foreach (var f in cat.Query("PRAGMA foreign_key_list(" + Q + ")"))
            {
                long id = Convert.ToInt64(f[0]);
                if (id == dropForeign) continue;
                if (!fks.ContainsKey(id)) fks[id] = new List<object[]>();
                fks[id].Add(f);
            }
            foreach (var f in fks.Values)
                defs.Add("FOREIGN KEY (" + string.Join(", ", f.ConvertAll(x => Quote((string)x[3]))) + ") REFERENCES " + Quote((string)f[0][2]) + " (" + string.Join(", ", f.ConvertAll(x => Quote((string)x[4]))) + ") ON DELETE " + f[0][6]);
            foreach (var ix in cat.Query("PRAGMA index_list(" + Q + ")"))
            {
                if ((string)ix[3] != "u" || (string)ix[1] == dropUnique) continue;
                var ixCols = cat.Query("PRAGMA index_info(" + Quote((string)ix[1]) + ")").ConvertAll(x => Quote((string)x[2]));
                defs.Add("UNIQUE (" + string.Join(", ", ixCols) + ")");
            }
            var sql = new List<string>();
            sql.Add("CREATE TABLE \"__rebuild\" (" + string.Join(", ", defs) + ")");
            string list = string.Join(", ", cols.ConvertAll(x => Quote((string)x[1])));
            sql.Add("INSERT INTO \"__rebuild\" (" + list + ") SELECT " + list + " FROM " + Q);
            var indexes = cat.Query("SELECT sql FROM sqlite_master WHERE type = 'index' AND tbl_name = '" + Name.Replace("'", "''") + "' AND sql IS NOT NULL");
            sql.Add("DROP TABLE " + Q);
            sql.Add("ALTER TABLE \"__rebuild\" RENAME TO " + Q);
            foreach (var i in indexes) sql.Add((string)i[0]);
            cat.Execute(sql.ToArray());
        }
    }

    public class Property
    {
        internal Property(object value) { Value = value; }
        public object Value { get; set; }
    }

    public class Properties
    {
        readonly Dictionary<string, object> values = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
        /// <summary>
        /// Only three properties exist here: Default, Autoincrement and Nullable, looked up by
        /// name. ADOX exposes many more provider properties, such as "Description" and "Jet
        /// OLEDB:Allow Zero Length", and also accepts an ordinal, which throws here.
        /// </summary>
        internal Properties(object defaultValue, bool autoIncrement, bool nullable)
        {
            values["Default"] = defaultValue;
            values["Autoincrement"] = autoIncrement;
            values["Nullable"] = nullable;
        }
        public Property this[object item]
        {
            get
            {
                object v;
                if (!values.TryGetValue(Convert.ToString(item), out v)) throw new ArgumentException("Item cannot be found in the collection corresponding to the requested name or ordinal.");
                return new Property(v);
            }
        }
    }

    public class Column
    {
        public Column() { }
        internal Column(string name) { Name = name; }
        public string Name { get; set; }
        public DataTypeEnum Type { get; internal set; }
        public int DefinedSize { get; internal set; }
        public Properties Properties { get; internal set; }
    }

    public class Columns : IEnumerable
    {
        readonly Table table;
        internal Columns(Table table) { this.table = table; }

        internal virtual List<Column> List()
        {
            var l = new List<Column>();
            bool auto = table.AutoIncrement;
            foreach (var c in table.Info())
            {
                string type = Convert.ToString(c[2]).ToUpperInvariant();
                int size = 0;
                int p = type.IndexOf('(');
                if (p >= 0) { int.TryParse(type.Substring(p + 1).TrimEnd(')').Split(',')[0], out size); type = type.Substring(0, p); }
                DataTypeEnum t;
                switch (type.Trim())
                {
                    case "SMALLINT": t = DataTypeEnum.adSmallInt; break;
                    case "BYTE": t = DataTypeEnum.adUnsignedTinyInt; break;
                    case "SINGLE": case "REAL": t = DataTypeEnum.adSingle; break;
                    case "DOUBLE": case "FLOAT": t = DataTypeEnum.adDouble; break;
                    case "CURRENCY": t = DataTypeEnum.adCurrency; break;
                    case "DECIMAL": case "NUMERIC": t = DataTypeEnum.adNumeric; break;
                    case "DATETIME": t = DataTypeEnum.adDate; break;
                    case "BIT": t = DataTypeEnum.adBoolean; break;
                    case "TEXT": t = size > 0 ? DataTypeEnum.adVarWChar : DataTypeEnum.adLongVarWChar; break;
                    case "MEMO": t = DataTypeEnum.adLongVarWChar; break;
                    case "BLOB": t = DataTypeEnum.adLongVarBinary; break;
                    // Any type name not matched above, INTEGER and COUNTER among them, comes back
                    // as adInteger in this stub, while ADOX reports the column's own type.
                    default: t = DataTypeEnum.adInteger; break;
                }
                bool isAuto = auto && Convert.ToInt64(c[5]) == 1 && type == "INTEGER";
                object dflt = c[4] is DBNull ? null : JetDefault(Convert.ToString(c[4]));
                l.Add(new Column((string)c[1]) { Type = t, DefinedSize = size, Properties = new Properties(dflt, isAuto, Convert.ToInt64(c[3]) == 0) });
            }
            return l;
        }

        // A default as Jet writes it: "text", a number, Now() or Date().
        static string JetDefault(string d)
        {
            if (d.StartsWith("(datetime(")) return "Now()";
            if (d.StartsWith("(date(")) return "Date()";
            if (d.StartsWith("'") && d.EndsWith("'")) return "\"" + d.Substring(1, d.Length - 2).Replace("''", "'").Replace("\"", "\"\"") + "\"";
            return d;
        }

        public int Count { get { return List().Count; } }

        public Column this[object item]
        {
            get
            {
                var l = List();
                if (item is int) return l[(int)item];
                foreach (var c in l) if (string.Equals(c.Name, Convert.ToString(item), StringComparison.OrdinalIgnoreCase)) return c;
                throw new ArgumentException("Item cannot be found in the collection corresponding to the requested name or ordinal.");
            }
        }

        public IEnumerator GetEnumerator() { return List().GetEnumerator(); }

        public void Delete(object item)
        {
            string name = this[item].Name;
            table.Catalog.Execute("ALTER TABLE " + table.Q + " DROP COLUMN " + Table.Quote(name));
        }
    }

    public class Index
    {
        public string Name { get; set; }
        public Columns Columns { get { return columns; } }
        internal Columns columns;
        internal string Origin;
    }

    public class Indexes : IEnumerable
    {
        readonly Table table;
        internal Indexes(Table table) { this.table = table; }

        List<Index> List()
        {
            var l = new List<Index>();
            foreach (var ix in table.Catalog.Query("PRAGMA index_list(" + table.Q + ")"))
            {
                // Primary-key indexes are left out here. In ADOX the primary key also appears in
                // Indexes, as an index whose PrimaryKey property is true.
                if ((string)ix[3] == "pk") continue;
                var cols = new IndexColumns(table, (string)ix[1]);
                l.Add(new Index { Name = (string)ix[1], columns = cols, Origin = (string)ix[3] });
            }
            return l;
        }

        public IEnumerator GetEnumerator() { return List().GetEnumerator(); }

        public void Delete(object item)
        {
            foreach (var ix in List())
                if (string.Equals(ix.Name, Convert.ToString(item), StringComparison.OrdinalIgnoreCase))
                {
                    if (ix.Origin == "u") table.Rebuild(false, -1, ix.Name);
                    else table.Catalog.Execute("DROP INDEX " + Table.Quote(ix.Name));
                    return;
                }
            throw new ArgumentException("Item cannot be found in the collection corresponding to the requested name or ordinal.");
        }
    }

    // The columns of an index or key, by name.
    internal sealed class IndexColumns : Columns
    {
        readonly List<Column> cols = new List<Column>();
        internal IndexColumns(Table table, string index) : base(table)
        {
            foreach (var c in table.Catalog.Query("PRAGMA index_info(" + Table.Quote(index) + ")")) cols.Add(new Column((string)c[2]));
        }
        internal IndexColumns(Table table, List<string> names) : base(table)
        {
            foreach (var n in names) cols.Add(new Column(n));
        }
        internal override List<Column> List() { return cols; }
    }

    public class Key
    {
        public string Name { get; set; }
        public KeyTypeEnum Type { get; set; }
        public string RelatedTable { get; set; }
        public Columns Columns { get { return columns; } }
        internal Columns columns;
        internal long ForeignId = -1;
    }

    public class Keys : IEnumerable
    {
        readonly Table table;
        internal Keys(Table table) { this.table = table; }

        List<Key> List()
        {
            var l = new List<Key>();
            var pk = new SortedDictionary<long, string>();
            foreach (var c in table.Info()) if (Convert.ToInt64(c[5]) > 0) pk[Convert.ToInt64(c[5])] = (string)c[1];
            // This stub makes key names up: "PrimaryKey" for the primary key, and the related
            // table's name followed by this table's name for each foreign key. ADOX reads key
            // names from the database. Unique constraints are also not listed as keys here, unlike
            // ADOX's adKeyUnique entries.
            if (pk.Count > 0) l.Add(new Key { Name = "PrimaryKey", Type = KeyTypeEnum.adKeyPrimary, columns = new IndexColumns(table, new List<string>(pk.Values)) });
            var fks = new SortedDictionary<long, List<object[]>>();
            foreach (var f in table.Catalog.Query("PRAGMA foreign_key_list(" + table.Q + ")"))
            {
                long id = Convert.ToInt64(f[0]);
                if (!fks.ContainsKey(id)) fks[id] = new List<object[]>();
                fks[id].Add(f);
            }
            foreach (var f in fks)
                l.Add(new Key { Name = (string)f.Value[0][2] + table.Name, Type = KeyTypeEnum.adKeyForeign, RelatedTable = (string)f.Value[0][2], ForeignId = f.Key, columns = new IndexColumns(table, f.Value.ConvertAll(x => (string)x[3])) });
            return l;
        }

        public IEnumerator GetEnumerator() { return List().GetEnumerator(); }

        public void Delete(object item)
        {
            foreach (var k in List())
                if (string.Equals(k.Name, Convert.ToString(item), StringComparison.OrdinalIgnoreCase))
                {
                    table.Rebuild(k.Type == KeyTypeEnum.adKeyPrimary, k.ForeignId, null);
                    return;
                }
            throw new ArgumentException("Item cannot be found in the collection corresponding to the requested name or ordinal.");
        }
    }
}

namespace JRO
{
    public class JetEngine
    {
        // Writes a compacted copy of the source database to the destination, which must not exist.
        public void CompactDatabase(string SourceConnection, string Destconnection)
        {
            string src = new OleDbConnection(SourceConnection).DataSourcePath();
            // Only the file path is taken from the destination connection string. Other settings
            // that JRO applies to the compacted copy, such as engine type or database password,
            // are ignored here.
            string dst = new OleDbConnection(Destconnection).DataSourcePath();
            if (File.Exists(dst)) throw new IOException("Database already exists.");
            if (!File.Exists(src)) throw new IOException("Could not find file '" + src + "'.");
            using (var c = new SqliteConnection("Data Source=" + src + ";Version=3;FailIfMissing=True"))
            {
                c.Open();
                using (var cmd = new SqliteCommand("VACUUM INTO @dst", c))
                {
                    cmd.Parameters.Add(new SqliteParameter("@dst", dst));
                    cmd.ExecuteNonQuery();
                }
            }
        }
    }
}
