// Stand-in for the Jet 4.0 SQL engine: translates the Jet SQL that RowPro sends through OLE DB
// into SQLite SQL. Parameters (@name, [@name], ?) become @p1..@pN, numbered by first appearance;
// a name used twice is one parameter. Jet functions map onto SQLite ones or onto the jet_*
// functions registered in JetFunctions.cs.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Text;

namespace RowPro.OleDb
{
    internal sealed class JetTranslation
    {
        public string Sql;
        public int ParameterCount;
    }

    internal static class JetSql
    {
        static readonly Dictionary<string, JetTranslation> cache = new Dictionary<string, JetTranslation>();

        public static JetTranslation Translate(string jet)
        {
            lock (cache)
            {
                JetTranslation t;
                if (cache.TryGetValue(jet, out t)) return t;
                var p = new JetParser(JetLexer.Tokenize(jet));
                t = new JetTranslation { Sql = p.Statement(), ParameterCount = p.ParameterCount };
                if (cache.Count > 2000) cache.Clear();
                cache[jet] = t;
                return t;
            }
        }
    }

    internal enum TokKind { Word, Ident, Str, Num, Date, Param, Op, End }

    internal sealed class Tok
    {
        public TokKind Kind;
        public string Text;
        public override string ToString() { return Kind + ":" + Text; }
    }

    internal static class JetLexer
    {
        public static List<Tok> Tokenize(string s)
        {
            var list = new List<Tok>();
            int i = 0, n = s.Length;
            while (i < n)
            {
                char c = s[i];
                if (char.IsWhiteSpace(c)) { i++; continue; }
                if (char.IsLetter(c) || c == '_')
                {
                    int st = i;
                    while (i < n && (char.IsLetterOrDigit(s[i]) || s[i] == '_')) i++;
                    if (i < n && s[i] == '$') i++;
                    list.Add(new Tok { Kind = TokKind.Word, Text = s.Substring(st, i - st) });
                    continue;
                }
                if (c == '[')
                {
                    // [[Name]] (a name quoted twice) is read as [Name].
                    int extra = 0;
                    i++;
                    while (i < n && s[i] == '[') { extra++; i++; }
                    int st = i;
                    while (i < n && s[i] != ']') i++;
                    if (i >= n) throw Syntax("missing ]");
                    string name = s.Substring(st, i - st);
                    i++;
                    while (extra > 0 && i < n && s[i] == ']') { extra--; i++; }
                    if (name.StartsWith("@")) { list.Add(new Tok { Kind = TokKind.Param, Text = name.Substring(1) }); continue; }
                    // [Table.Field] names a field of a table.
                    string[] parts = name.Split('.');
                    for (int k = 0; k < parts.Length; k++)
                    {
                        if (k > 0) list.Add(new Tok { Kind = TokKind.Op, Text = "." });
                        list.Add(new Tok { Kind = TokKind.Ident, Text = parts[k] });
                    }
                    continue;
                }
                if (c == '\'' || c == '"')
                {
                    var sb = new StringBuilder();
                    i++;
                    while (true)
                    {
                        if (i >= n) throw Syntax("unterminated string");
                        if (s[i] == c)
                        {
                            if (i + 1 < n && s[i + 1] == c) { sb.Append(c); i += 2; continue; }
                            i++;
                            break;
                        }
                        sb.Append(s[i++]);
                    }
                    list.Add(new Tok { Kind = TokKind.Str, Text = sb.ToString() });
                    continue;
                }
                if (char.IsDigit(c) || (c == '.' && i + 1 < n && char.IsDigit(s[i + 1]) && (list.Count == 0 || list[list.Count - 1].Kind == TokKind.Op)))
                {
                    int st = i;
                    while (i < n && char.IsDigit(s[i])) i++;
                    if (i < n && s[i] == '.') { i++; while (i < n && char.IsDigit(s[i])) i++; }
                    if (i < n && (s[i] == 'e' || s[i] == 'E') && i + 1 < n && (char.IsDigit(s[i + 1]) || ((s[i + 1] == '+' || s[i + 1] == '-') && i + 2 < n && char.IsDigit(s[i + 2]))))
                    {
                        i += 2;
                        while (i < n && char.IsDigit(s[i])) i++;
                    }
                    list.Add(new Tok { Kind = TokKind.Num, Text = s.Substring(st, i - st) });
                    continue;
                }
                if (c == '#')
                {
                    int end = s.IndexOf('#', i + 1);
                    if (end < 0) throw Syntax("unterminated date");
                    list.Add(new Tok { Kind = TokKind.Date, Text = s.Substring(i + 1, end - i - 1) });
                    i = end + 1;
                    continue;
                }
                if (c == '@')
                {
                    int st = ++i;
                    while (i < n && (char.IsLetterOrDigit(s[i]) || s[i] == '_')) i++;
                    list.Add(new Tok { Kind = TokKind.Param, Text = s.Substring(st, i - st) });
                    continue;
                }
                if (c == '?') { list.Add(new Tok { Kind = TokKind.Param, Text = null }); i++; continue; }
                if (i + 1 < n)
                {
                    string two = s.Substring(i, 2);
                    if (two == "<=" || two == ">=" || two == "<>" || two == "!=")
                    {
                        list.Add(new Tok { Kind = TokKind.Op, Text = two == "!=" ? "<>" : two });
                        i += 2;
                        continue;
                    }
                }
                if ("=<>+-*/\\&^(),.!;".IndexOf(c) >= 0)
                {
                    list.Add(new Tok { Kind = TokKind.Op, Text = c.ToString() });
                    i++;
                    continue;
                }
                throw Syntax("unexpected character '" + c + "'");
            }
            list.Add(new Tok { Kind = TokKind.End, Text = "" });
            return list;
        }

        internal static OleDbException Syntax(string what)
        {
            return new OleDbException("Syntax error in SQL statement (" + what + ").");
        }
    }

    internal enum JType { Unknown, Num, Str, Date, Bool }

    internal struct Ex
    {
        public string Sql;
        public JType Type;
        public string ColumnName;   // set for a plain column reference
        public Ex(string sql, JType type) { Sql = sql; Type = type; ColumnName = null; }
    }

    internal sealed class FromInfo
    {
        public string Sql;
        public bool Joined;
        public List<string[]> Tables = new List<string[]>();   // {table name, name used in the query}
    }

    internal sealed class SelectPart
    {
        public string Core;          // SELECT ... [GROUP BY], no ORDER BY or LIMIT
        public string Top;
        public SelectStmt Nested;    // a parenthesised statement
    }

    internal sealed class SelectStmt
    {
        public List<SelectPart> Parts = new List<SelectPart>();
        public List<string> Ops = new List<string>();
        public List<Ex> OrderBy = new List<Ex>();
        public List<string> OrderDir = new List<string>();

        public string Emit()
        {
            if (Parts.Count == 1)
            {
                var p = Parts[0];
                if (p.Nested != null)
                {
                    string inner = p.Nested.Emit();
                    if (OrderBy.Count == 0) return inner;
                    if (p.Nested.OrderBy.Count == 0 && p.Nested.Parts.Count == 1 && p.Nested.Parts[0].Top == null && p.Nested.Parts[0].Nested == null)
                        return inner + OrderText(p.Nested.Parts.Count > 1);
                    return "SELECT * FROM (" + inner + ")" + OrderText(true);
                }
                return p.Core + OrderText(false) + (p.Top != null ? " LIMIT " + p.Top : "");
            }
            var sb = new StringBuilder();
            for (int i = 0; i < Parts.Count; i++)
            {
                if (i > 0) sb.Append(" " + Ops[i - 1] + " ");
                sb.Append(SimplePart(Parts[i]));
            }
            sb.Append(OrderText(true));
            return sb.ToString();
        }

        static string SimplePart(SelectPart p)
        {
            if (p.Nested == null)
                return p.Top == null ? p.Core : "SELECT * FROM (" + p.Core + " LIMIT " + p.Top + ")";
            var n = p.Nested;
            if (n.Parts.Count == 1 && n.OrderBy.Count == 0 && n.Parts[0].Nested == null && n.Parts[0].Top == null)
                return n.Parts[0].Core;
            return "SELECT * FROM (" + n.Emit() + ")";
        }

        string OrderText(bool compound)
        {
            if (OrderBy.Count == 0) return "";
            var sb = new StringBuilder(" ORDER BY ");
            for (int i = 0; i < OrderBy.Count; i++)
            {
                if (i > 0) sb.Append(", ");
                // A compound SELECT sorts by its result columns: a qualified column names its column.
                sb.Append(compound && OrderBy[i].ColumnName != null ? JetParser.Quote(OrderBy[i].ColumnName) : OrderBy[i].Sql);
                sb.Append(OrderDir[i]);
            }
            return sb.ToString();
        }
    }

    internal sealed class JetParser
    {
        readonly List<Tok> t;
        int pos;
        readonly Dictionary<string, int> names = new Dictionary<string, int>(StringComparer.OrdinalIgnoreCase);
        public int ParameterCount;

        static readonly HashSet<string> Reserved = new HashSet<string>(StringComparer.OrdinalIgnoreCase) {
            "SELECT","FROM","WHERE","GROUP","ORDER","BY","HAVING","UNION","ALL","INTO","ON","AS","AND","OR","NOT","XOR","EQV","IMP",
            "IS","IN","LIKE","BETWEEN","INNER","LEFT","RIGHT","OUTER","JOIN","FULL","CROSS","SET","VALUES","ASC","DESC","MOD",
            "TOP","DISTINCT","DISTINCTROW","PERCENT","INSERT","UPDATE","DELETE","WITH","NULL","TRUE","FALSE","EXISTS" };

        public JetParser(List<Tok> tokens) { t = tokens; }

        Tok Peek(int k = 0) { int i = pos + k; return i < t.Count ? t[i] : t[t.Count - 1]; }
        Tok Next() { return t[pos < t.Count - 1 ? pos++ : pos]; }
        bool IsWord(Tok k, string w) { return k.Kind == TokKind.Word && string.Equals(k.Text, w, StringComparison.OrdinalIgnoreCase); }
        bool IsOp(Tok k, string o) { return k.Kind == TokKind.Op && k.Text == o; }
        bool AcceptWord(string w) { if (IsWord(Peek(), w)) { pos++; return true; } return false; }
        bool AcceptOp(string o) { if (IsOp(Peek(), o)) { pos++; return true; } return false; }
        void ExpectWord(string w) { if (!AcceptWord(w)) throw Err("expected " + w); }
        void ExpectOp(string o) { if (!AcceptOp(o)) throw Err("expected '" + o + "'"); }
        Exception Err(string what) { return JetLexer.Syntax(what + " near '" + Peek().Text + "'"); }

        internal static string Quote(string name) { return "\"" + name.Replace("\"", "\"\"") + "\""; }
        static string Lit(string s) { return "'" + s.Replace("'", "''") + "'"; }

        bool IsName(Tok k) { return k.Kind == TokKind.Ident || (k.Kind == TokKind.Word && !Reserved.Contains(k.Text)); }

        string Name()
        {
            var k = Peek();
            if (k.Kind == TokKind.Ident || k.Kind == TokKind.Word) { pos++; return k.Text; }
            throw Err("expected a name");
        }

        // ---------------------------------------------------------------- statements

        public string Statement()
        {
            string sql;
            var k = Peek();
            if (IsWord(k, "SELECT") || IsOp(k, "(")) sql = Select().Emit();
            else if (IsWord(k, "INSERT")) sql = Insert();
            else if (IsWord(k, "UPDATE")) sql = Update();
            else if (IsWord(k, "DELETE")) sql = Delete();
            else if (IsWord(k, "CREATE")) sql = Create();
            else if (IsWord(k, "ALTER")) sql = Alter();
            else if (IsWord(k, "DROP")) sql = Drop();
            else throw JetLexer.Syntax("Invalid SQL statement; expected 'DELETE', 'INSERT', 'SELECT' or 'UPDATE'");
            while (AcceptOp(";")) { }
            if (Peek().Kind != TokKind.End) throw Err("characters found after end of SQL statement");
            return sql;
        }

        bool SelectAhead()
        {
            int i = 0;
            while (IsOp(Peek(i), "(")) i++;
            return IsWord(Peek(i), "SELECT");
        }

        SelectStmt Select()
        {
            var st = new SelectStmt();
            while (true)
            {
                var part = new SelectPart();
                if (AcceptOp("("))
                {
                    part.Nested = Select();
                    ExpectOp(")");
                }
                else SelectCore(part);
                st.Parts.Add(part);
                bool ordered = false;
                if (IsWord(Peek(), "ORDER")) { OrderBy(st); ordered = true; }
                if (IsWord(Peek(), "UNION"))
                {
                    // An ORDER BY inside a part of a UNION does not order the result: dropped.
                    if (ordered) { st.OrderBy.Clear(); st.OrderDir.Clear(); }
                    pos++;
                    st.Ops.Add(AcceptWord("ALL") ? "UNION ALL" : "UNION");
                    continue;
                }
                break;
            }
            return st;
        }

        void OrderBy(SelectStmt st)
        {
            ExpectWord("ORDER"); ExpectWord("BY");
            do
            {
                st.OrderBy.Add(Expr());
                string dir = "";
                if (AcceptWord("ASC")) dir = " ASC";
                else if (AcceptWord("DESC")) dir = " DESC";
                st.OrderDir.Add(dir);
            } while (AcceptOp(","));
        }

        void SelectCore(SelectPart part)
        {
            ExpectWord("SELECT");
            var sb = new StringBuilder("SELECT ");
            while (true)
            {
                if (AcceptWord("ALL")) continue;
                if (AcceptWord("DISTINCT")) { sb.Append("DISTINCT "); continue; }
                // DISTINCTROW is ignored. Jet's DISTINCTROW folds result rows that come from the
                // same underlying records, so over a join this output can keep duplicates that Jet
                // would drop.
                if (AcceptWord("DISTINCTROW")) continue;
                if (AcceptWord("TOP"))
                {
                    var n = Next();
                    if (n.Kind != TokKind.Num) throw Err("expected a number after TOP");
                    if (IsWord(Peek(), "PERCENT")) throw Err("TOP n PERCENT is not supported");
                    // The count becomes a SQLite LIMIT, which returns exactly n rows. Jet's TOP n
                    // with an ORDER BY also returns every further row that ties with the nth row
                    // on the sort keys.
                    part.Top = n.Text;
                    continue;
                }
                break;
            }
            bool first = true;
            do
            {
                if (!first) sb.Append(", ");
                first = false;
                if (AcceptOp("*")) { sb.Append("*"); continue; }
                if (IsName(Peek()) && (IsOp(Peek(1), ".") || IsOp(Peek(1), "!")) && IsOp(Peek(2), "*"))
                {
                    sb.Append(Quote(Name()) + ".*");
                    pos += 2;
                    continue;
                }
                var e = Expr();
                // Only a Boolean expression at the top of a select item is negated into Jet's -1
                // for True. A comparison nested inside arithmetic or passed to a function keeps
                // SQLite's 1, so (a = b) + 1 gives 2 here where Jet gives 0.
                string sql = e.Type == JType.Bool ? "(-" + e.Sql + ")" : e.Sql;
                string alias = null;
                if (AcceptWord("AS")) alias = Peek().Kind == TokKind.Str ? Next().Text : Name();
                else if (IsName(Peek())) alias = Name();
                // A field of a table is named as the field, also for a compound SELECT's ORDER BY.
                if (alias == null && e.ColumnName != null && e.Sql.IndexOf('.') > 0 && !e.Sql.StartsWith("(")) alias = e.ColumnName;
                sb.Append(sql);
                if (alias != null) sb.Append(" AS " + Quote(alias));
            } while (AcceptOp(","));
            if (IsWord(Peek(), "INTO")) throw Err("SELECT ... INTO is not supported");
            if (AcceptWord("FROM")) sb.Append(" FROM " + From().Sql);
            if (AcceptWord("WHERE")) sb.Append(" WHERE " + Expr().Sql);
            if (AcceptWord("GROUP"))
            {
                ExpectWord("BY");
                sb.Append(" GROUP BY ");
                bool f = true;
                do { if (!f) sb.Append(", "); f = false; sb.Append(Expr().Sql); } while (AcceptOp(","));
            }
            part.Core = sb.ToString();
        }

        FromInfo From()
        {
            var fi = new FromInfo();
            var sb = new StringBuilder(TableRef(fi));
            while (true)
            {
                if (AcceptOp(",")) { fi.Joined = true; sb.Append(", " + TableRef(fi)); continue; }
                string join = null;
                if (AcceptWord("INNER")) join = "INNER JOIN";
                else if (AcceptWord("LEFT")) { AcceptWord("OUTER"); join = "LEFT JOIN"; }
                else if (AcceptWord("RIGHT")) { AcceptWord("OUTER"); join = "RIGHT JOIN"; }
                else if (IsWord(Peek(), "JOIN")) join = "INNER JOIN";
                if (join == null) break;
                ExpectWord("JOIN");
                fi.Joined = true;
                sb.Append(" " + join + " " + TableRef(fi));
                ExpectWord("ON");
                sb.Append(" ON " + Expr().Sql);
            }
            fi.Sql = sb.ToString();
            return fi;
        }

        string TableRef(FromInfo fi)
        {
            if (IsOp(Peek(), "("))
            {
                if (SelectAhead())
                {
                    pos++;
                    string sub = "(" + Select().Emit() + ")";
                    ExpectOp(")");
                    string a = TableAlias();
                    fi.Joined = true;
                    fi.Tables.Add(new[] { a, a });
                    return sub + (a != null ? " AS " + Quote(a) : "");
                }
                pos++;
                var inner = From();
                ExpectOp(")");
                fi.Joined = true;
                fi.Tables.AddRange(inner.Tables);
                return "(" + inner.Sql + ")";
            }
            string name = Name();
            string alias = TableAlias();
            fi.Tables.Add(new[] { name, alias ?? name });
            return Quote(name) + (alias != null ? " AS " + Quote(alias) : "");
        }

        string TableAlias()
        {
            if (AcceptWord("AS")) return Name();
            if (IsName(Peek())) return Name();
            return null;
        }

        string Insert()
        {
            ExpectWord("INSERT");
            ExpectWord("INTO");
            var sb = new StringBuilder("INSERT INTO " + Quote(Name()));
            if (IsOp(Peek(), "(") && !SelectAhead())
            {
                pos++;
                sb.Append(" (");
                bool f = true;
                do { if (!f) sb.Append(", "); f = false; sb.Append(Quote(ColumnName())); } while (AcceptOp(","));
                ExpectOp(")");
                sb.Append(")");
            }
            if (AcceptWord("VALUES"))
            {
                ExpectOp("(");
                sb.Append(" VALUES (");
                bool f = true;
                do { if (!f) sb.Append(", "); f = false; sb.Append(Expr().Sql); } while (AcceptOp(","));
                ExpectOp(")");
                sb.Append(")");
            }
            else sb.Append(" " + Select().Emit());
            return sb.ToString();
        }

        // A column on the left of SET or in a column list: [Table.]Column.
        string ColumnName(List<string> qualifier = null)
        {
            string n = Name();
            if (IsOp(Peek(), ".") || IsOp(Peek(), "!"))
            {
                pos++;
                if (qualifier != null) qualifier.Add(n);
                n = Name();
            }
            return n;
        }

        string Update()
        {
            ExpectWord("UPDATE");
            var target = From();
            ExpectWord("SET");
            var cols = new List<string>();
            var vals = new List<string>();
            var qual = new List<string>();
            do
            {
                cols.Add(ColumnName(qual));
                ExpectOp("=");
                vals.Add(Expr().Sql);
            } while (AcceptOp(","));
            FromInfo extra = null;
            if (AcceptWord("FROM")) extra = From();
            string where = AcceptWord("WHERE") ? Expr().Sql : null;
            var sb = new StringBuilder("UPDATE ");
            if (!target.Joined)
            {
                sb.Append(target.Sql + " SET ");
                for (int i = 0; i < cols.Count; i++) sb.Append((i > 0 ? ", " : "") + Quote(cols[i]) + " = " + vals[i]);
                if (extra != null) sb.Append(" FROM " + extra.Sql);
                if (where != null) sb.Append(" WHERE " + where);
                return sb.ToString();
            }
            // UPDATE over a join: the table the SET columns name is updated, row by row through rowid.
            string refName = qual.Count > 0 ? qual[0] : target.Tables[0][1];
            string table = null;
            foreach (var tb in target.Tables) if (string.Equals(tb[1], refName, StringComparison.OrdinalIgnoreCase)) table = tb[0];
            if (table == null) throw Err("UPDATE target " + refName + " not in the join");
            string match = "(" + Quote(refName) + ".rowid = \"__jt\".rowid)";
            sb.Append(Quote(table) + " AS \"__jt\" SET ");
            for (int i = 0; i < cols.Count; i++)
                sb.Append((i > 0 ? ", " : "") + Quote(cols[i]) + " = (SELECT " + vals[i] + " FROM " + target.Sql + " WHERE " + match + (where != null ? " AND " + where : "") + ")");
            sb.Append(" WHERE \"__jt\".rowid IN (SELECT " + Quote(refName) + ".rowid FROM " + target.Sql + (where != null ? " WHERE " + where : "") + ")");
            return sb.ToString();
        }

        string Delete()
        {
            ExpectWord("DELETE");
            AcceptWord("DISTINCTROW");
            string refName = null;
            // DELETE [Table.*|*|Field] FROM ...: the list only names the table rows are deleted from.
            while (!IsWord(Peek(), "FROM"))
            {
                if (Peek().Kind == TokKind.End) throw Err("expected FROM");
                if (IsName(Peek()) && (IsOp(Peek(1), ".") || IsOp(Peek(1), "!")) && IsOp(Peek(2), "*")) { refName = Name(); pos += 2; continue; }
                pos++;
            }
            ExpectWord("FROM");
            var from = From();
            string where = AcceptWord("WHERE") ? Expr().Sql : null;
            if (!from.Joined) return "DELETE FROM " + from.Sql + (where != null ? " WHERE " + where : "");
            if (refName == null) refName = from.Tables[0][1];
            string table = null;
            foreach (var tb in from.Tables) if (string.Equals(tb[1], refName, StringComparison.OrdinalIgnoreCase)) table = tb[0];
            if (table == null) throw Err("DELETE target " + refName + " not in the join");
            return "DELETE FROM " + Quote(table) + " WHERE rowid IN (SELECT " + Quote(refName) + ".rowid FROM " + from.Sql + (where != null ? " WHERE " + where : "") + ")";
        }

        // ---------------------------------------------------------------- DDL

        string Create()
        {
            ExpectWord("CREATE");
            ExpectWord("TABLE");
            string name = Name();
            ExpectOp("(");
            var defs = new List<string>();
            var colNames = new List<string>();
            var colTypes = new List<string>();
            List<string> pk = null;
            var counters = new List<string>();
            do
            {
                if (AcceptWord("CONSTRAINT")) Name();
                if (AcceptWord("PRIMARY"))
                {
                    ExpectWord("KEY");
                    pk = NameList();
                    continue;
                }
                string col = Name();
                bool colPk, counter;
                string def = ColumnDef(out colPk, out counter);
                if (colPk) pk = new List<string> { col };
                if (counter) counters.Add(col);
                colNames.Add(col);
                defs.Add(def);
            } while (AcceptOp(","));
            ExpectOp(")");
            var outDefs = new StringBuilder();
            for (int i = 0; i < colNames.Count; i++)
            {
                if (i > 0) outDefs.Append(", ");
                string d = defs[i];
                bool isPk = pk != null && pk.Count == 1 && string.Equals(pk[0], colNames[i], StringComparison.OrdinalIgnoreCase);
                if (counters.Contains(colNames[i]))
                    d = isPk || pk == null ? "INTEGER PRIMARY KEY AUTOINCREMENT" + d : "INTEGER" + d;
                outDefs.Append(Quote(colNames[i]) + " " + d);
            }
            bool pkDone = pk != null && pk.Count == 1 && counters.Exists(c => string.Equals(c, pk[0], StringComparison.OrdinalIgnoreCase));
            if (pk == null && counters.Count > 0) pkDone = true;
            if (pk != null && !pkDone) outDefs.Append(", PRIMARY KEY (" + string.Join(", ", pk.ConvertAll(Quote)) + ")");
            return "CREATE TABLE " + Quote(name) + " (" + outDefs + ")";
        }

        List<string> NameList()
        {
            ExpectOp("(");
            var l = new List<string>();
            do l.Add(Name()); while (AcceptOp(","));
            ExpectOp(")");
            return l;
        }

        // Returns the SQLite declared type and constraints; a COUNTER column gets its type from Create.
        string ColumnDef(out bool primaryKey, out bool counter)
        {
            primaryKey = false;
            counter = false;
            string type = Name().ToUpperInvariant();
            string size = null;
            if (AcceptOp("("))
            {
                size = Next().Text;
                if (AcceptOp(",")) size += "," + Next().Text;
                ExpectOp(")");
            }
            string decl;
            switch (type)
            {
                case "COUNTER": case "AUTOINCREMENT": case "IDENTITY": counter = true; decl = ""; break;
                case "LONG": case "INTEGER": case "INT": case "INTEGER4": decl = "LONG"; break;
                case "SHORT": case "SMALLINT": case "INTEGER2": decl = "SMALLINT"; break;
                case "BYTE": case "TINYINT": case "INTEGER1": decl = "BYTE"; break;
                case "DOUBLE": case "FLOAT": case "FLOAT8": case "NUMBER": decl = "DOUBLE"; break;
                case "SINGLE": case "REAL": case "FLOAT4": decl = "SINGLE"; break;
                case "CURRENCY": case "MONEY": decl = "CURRENCY"; break;
                case "DECIMAL": case "NUMERIC": case "DEC": decl = "DECIMAL" + (size != null ? "(" + size + ")" : ""); break;
                case "DATETIME": case "DATE": case "TIME": case "TIMESTAMP": decl = "DATETIME"; break;
                case "BIT": case "YESNO": case "LOGICAL": case "LOGICAL1": case "BOOLEAN": decl = "BIT"; break;
                case "TEXT": case "VARCHAR": case "CHAR": case "CHARACTER": case "STRING": case "NVARCHAR": case "NCHAR":
                    decl = size != null ? "TEXT(" + size + ") COLLATE NOCASE" : "MEMO COLLATE NOCASE"; break;
                case "MEMO": case "LONGTEXT": case "LONGCHAR": case "NOTE": case "NTEXT": decl = "MEMO COLLATE NOCASE"; break;
                case "BINARY": case "VARBINARY": case "LONGBINARY": case "OLEOBJECT": case "IMAGE": case "GENERAL": decl = "BLOB"; break;
                default: throw Err("unknown field type " + type);
            }
            var sb = new StringBuilder(decl);
            while (true)
            {
                if (AcceptWord("NOT")) { ExpectWord("NULL"); sb.Append(" NOT NULL"); continue; }
                if (AcceptWord("NULL")) continue;
                if (AcceptWord("CONSTRAINT")) { Name(); continue; }
                if (AcceptWord("PRIMARY")) { ExpectWord("KEY"); primaryKey = true; continue; }
                if (AcceptWord("DEFAULT")) { sb.Append(" DEFAULT " + DefaultValue()); continue; }
                break;
            }
            return sb.ToString();
        }

        string DefaultValue()
        {
            bool neg = AcceptOp("-");
            var k = Next();
            switch (k.Kind)
            {
                case TokKind.Num: return (neg ? "-" : "") + k.Text;
                case TokKind.Str: return Lit(k.Text);
                case TokKind.Date: return Lit(JetFunctions.DateText(JetFunctions.ParseJetDateLiteral(k.Text)));
                case TokKind.Word:
                    string u = k.Text.ToUpperInvariant();
                    if (u == "TRUE") return "-1";
                    if (u == "FALSE") return "0";
                    if (u == "NULL") return "NULL";
                    if ((u == "NOW" || u == "DATE") && AcceptOp("(")) { ExpectOp(")"); return u == "NOW" ? "(datetime('now','localtime'))" : "(date('now','localtime') || ' 00:00:00')"; }
                    break;
            }
            throw Err("unsupported DEFAULT");
        }

        string Alter()
        {
            ExpectWord("ALTER");
            ExpectWord("TABLE");
            string table = Name();
            if (AcceptWord("ADD"))
            {
                AcceptWord("COLUMN");
                string col = Name();
                bool pk, counter;
                string def = ColumnDef(out pk, out counter);
                if (counter) def = "INTEGER" + def;
                if (pk) throw Err("ADD COLUMN ... PRIMARY KEY is not supported");
                return "ALTER TABLE " + Quote(table) + " ADD COLUMN " + Quote(col) + " " + def;
            }
            if (AcceptWord("DROP"))
            {
                AcceptWord("COLUMN");
                return "ALTER TABLE " + Quote(table) + " DROP COLUMN " + Quote(Name());
            }
            throw Err("unsupported ALTER TABLE");
        }

        string Drop()
        {
            ExpectWord("DROP");
            ExpectWord("TABLE");
            return "DROP TABLE " + Quote(Name());
        }

        // ---------------------------------------------------------------- expressions

        Ex Expr() { return ParseOr(); }

        Ex ParseOr()
        {
            var l = ParseAnd();
            while (true)
            {
                // Jet's XOR, EQV and IMP sit in the reserved list but are never parsed, so the
                // expression stops at them and the statement is rejected with a syntax error,
                // whereas Jet accepts them.
                if (AcceptWord("OR")) { var r = ParseAnd(); l = new Ex("(" + l.Sql + " OR " + r.Sql + ")", JType.Bool); }
                else return l;
            }
        }

        Ex ParseAnd()
        {
            var l = ParseNot();
            while (AcceptWord("AND")) { var r = ParseNot(); l = new Ex("(" + l.Sql + " AND " + r.Sql + ")", JType.Bool); }
            return l;
        }

        Ex ParseNot()
        {
            if (AcceptWord("NOT")) { var e = ParseNot(); return new Ex("(NOT " + e.Sql + ")", JType.Bool); }
            return ParseCompare();
        }

        Ex ParseCompare()
        {
            var l = ParseConcat();
            while (true)
            {
                var k = Peek();
                if (k.Kind == TokKind.Op && (k.Text == "=" || k.Text == "<>" || k.Text == "<" || k.Text == ">" || k.Text == "<=" || k.Text == ">="))
                {
                    pos++;
                    var r = ParseConcat();
                    // Jet compares text without regard to case.
                    l = new Ex("(" + l.Sql + " " + k.Text + " " + r.Sql + " COLLATE NOCASE)", JType.Bool);
                    continue;
                }
                if (IsWord(k, "IS"))
                {
                    pos++;
                    bool not = AcceptWord("NOT");
                    ExpectWord("NULL");
                    l = new Ex("(" + l.Sql + (not ? " IS NOT NULL)" : " IS NULL)"), JType.Bool);
                    continue;
                }
                bool negate = IsWord(k, "NOT") && IsWord(Peek(1), "IN");
                if (negate) pos++;
                string nt = negate ? " NOT" : "";
                if (AcceptWord("IN"))
                {
                    ExpectOp("(");
                    string list;
                    if (IsWord(Peek(), "SELECT") || (IsOp(Peek(), "(") && SelectAhead())) list = Select().Emit();
                    else
                    {
                        var sb = new StringBuilder();
                        do { if (sb.Length > 0) sb.Append(", "); sb.Append(Expr().Sql); } while (AcceptOp(","));
                        list = sb.ToString();
                    }
                    ExpectOp(")");
                    l = new Ex("(" + l.Sql + nt + " IN (" + list + "))", JType.Bool);
                    continue;
                }
                // LIKE, BETWEEN and EXISTS are reserved here but have no branch. An expression
                // using them ends at the leftover word and the statement then fails with a syntax
                // error, whereas Jet accepts all three.
                return l;
            }
        }

        Ex ParseConcat()
        {
            var l = ParseAdd();
            while (AcceptOp("&")) { var r = ParseAdd(); l = new Ex("jet_cat(" + l.Sql + ", " + r.Sql + ")", JType.Str); }
            return l;
        }

        Ex ParseAdd()
        {
            var l = ParseMod();
            while (true)
            {
                if (AcceptOp("+"))
                {
                    var r = ParseMod();
                    // The choice is made from the static types alone. As soon as either side is
                    // typed as text, the operands are joined with ||, so the literal '1' + 2 gives
                    // '12'. jet_add, working on the runtime values, and Jet both add such operands
                    // and give 3.
                    if (l.Type == JType.Str || r.Type == JType.Str) l = new Ex("(" + l.Sql + " || " + r.Sql + ")", JType.Str);
                    else if (l.Type == JType.Num && r.Type == JType.Num) l = new Ex("(" + l.Sql + " + " + r.Sql + ")", JType.Num);
                    else l = new Ex("jet_add(" + l.Sql + ", " + r.Sql + ")", l.Type == JType.Date || r.Type == JType.Date ? JType.Date : JType.Unknown);
                }
                else if (AcceptOp("-"))
                {
                    var r = ParseMod();
                    if (l.Type == JType.Date || r.Type == JType.Date) l = new Ex("jet_sub(" + l.Sql + ", " + r.Sql + ")", r.Type == JType.Date ? JType.Num : JType.Date);
                    else l = new Ex("(" + l.Sql + " - " + r.Sql + ")", JType.Num);
                }
                else return l;
            }
        }

        Ex ParseMod()
        {
            var l = ParseIntDiv();
            while (AcceptWord("MOD")) { var r = ParseIntDiv(); l = new Ex("jet_mod(" + l.Sql + ", " + r.Sql + ")", JType.Num); }
            return l;
        }

        Ex ParseIntDiv()
        {
            var l = ParseMul();
            while (AcceptOp("\\")) { var r = ParseMul(); l = new Ex("jet_idiv(" + l.Sql + ", " + r.Sql + ")", JType.Num); }
            return l;
        }

        Ex ParseMul()
        {
            var l = ParseUnary();
            while (true)
            {
                if (AcceptOp("*")) { var r = ParseUnary(); l = new Ex("(" + l.Sql + " * " + r.Sql + ")", JType.Num); }
                // Jet's / always divides as floating point.
                else if (AcceptOp("/")) { var r = ParseUnary(); l = new Ex("(CAST(" + l.Sql + " AS REAL) / " + r.Sql + ")", JType.Num); }
                else return l;
            }
        }

        Ex ParseUnary()
        {
            if (AcceptOp("-")) { var e = ParseUnary(); return new Ex("(-" + e.Sql + ")", JType.Num); }
            if (AcceptOp("+")) return ParseUnary();
            var b = ParsePrimary();
            while (AcceptOp("^")) { var r = ParsePrimary(); b = new Ex("jet_pow(" + b.Sql + ", " + r.Sql + ")", JType.Num); }
            return b;
        }

        string Param(string name)
        {
            int n;
            if (name == null || !names.TryGetValue(name, out n))
            {
                n = ++ParameterCount;
                if (name != null) names[name] = n;
            }
            return "@p" + n;
        }

        Ex ParsePrimary()
        {
            var k = Next();
            switch (k.Kind)
            {
                case TokKind.Num: return new Ex(k.Text, JType.Num);
                case TokKind.Str: return new Ex(Lit(k.Text), JType.Str);
                case TokKind.Date: return new Ex(Lit(JetFunctions.DateText(JetFunctions.ParseJetDateLiteral(k.Text))), JType.Date);
                case TokKind.Param: return new Ex(Param(k.Text), JType.Unknown);
                case TokKind.Op:
                    if (k.Text == "(")
                    {
                        if (IsWord(Peek(), "SELECT") || (IsOp(Peek(), "(") && SelectAhead()))
                        {
                            string sub = Select().Emit();
                            ExpectOp(")");
                            return new Ex("(" + sub + ")", JType.Unknown);
                        }
                        var e = Expr();
                        ExpectOp(")");
                        return new Ex("(" + e.Sql + ")", e.Type) { ColumnName = e.ColumnName };
                    }
                    break;
                case TokKind.Word:
                    string u = k.Text.ToUpperInvariant();
                    if (u == "TRUE") return new Ex("-1", JType.Num);
                    if (u == "FALSE") return new Ex("0", JType.Num);
                    if (u == "NULL") return new Ex("NULL", JType.Unknown);
                    if (IsOp(Peek(), "(")) { pos++; return Function(k.Text); }
                    if (Reserved.Contains(k.Text)) break;
                    // A bare name that is not a column is emitted here as a quoted identifier for
                    // SQLite to resolve. Jet instead treats an unknown name in a query as a
                    // parameter to be supplied.
                    return Column(k.Text);
                case TokKind.Ident:
                    return Column(k.Text);
            }
            pos--;
            throw Err("syntax error in expression");
        }

        Ex Column(string first)
        {
            string sql = Quote(first), last = first;
            while ((IsOp(Peek(), ".") || IsOp(Peek(), "!")) && (Peek(1).Kind == TokKind.Word || Peek(1).Kind == TokKind.Ident))
            {
                pos++;
                last = Next().Text;
                sql += "." + Quote(last);
            }
            return new Ex(sql, JType.Unknown) { ColumnName = last };
        }

        List<Ex> Args()
        {
            var l = new List<Ex>();
            if (AcceptOp(")")) return l;
            do l.Add(Expr()); while (AcceptOp(","));
            ExpectOp(")");
            return l;
        }

        static string Join(List<Ex> a)
        {
            var sb = new StringBuilder();
            for (int i = 0; i < a.Count; i++) { if (i > 0) sb.Append(", "); sb.Append(a[i].Sql); }
            return sb.ToString();
        }

        Ex Call(string fn, List<Ex> a, JType type, int min, int max, string name)
        {
            if (a.Count < min || a.Count > max) throw JetLexer.Syntax("wrong number of arguments used with function '" + name + "' in query expression");
            return new Ex(fn + "(" + Join(a) + ")", type);
        }

        Ex Function(string name)
        {
            string u = name.ToUpperInvariant().TrimEnd('$');
            if (u == "COUNT")
            {
                if (AcceptOp("*")) { ExpectOp(")"); return new Ex("count(*)", JType.Num); }
                // COUNT(DISTINCT x) is accepted and passed on to SQLite, although Jet's SQL
                // rejects DISTINCT inside COUNT.
                bool distinct = AcceptWord("DISTINCT");
                var e = Expr();
                ExpectOp(")");
                return new Ex("count(" + (distinct ? "DISTINCT " : "") + e.Sql + ")", JType.Num);
            }
            var a = Args();
            switch (u)
            {
                case "IIF":
                    if (a.Count != 3) throw JetLexer.Syntax("wrong number of arguments used with function 'IIf' in query expression");
                    return new Ex("(CASE WHEN " + a[0].Sql + " THEN " + a[1].Sql + " ELSE " + a[2].Sql + " END)", a[1].Type == a[2].Type ? a[1].Type : JType.Unknown);
                case "ISNULL":
                    if (a.Count != 1) throw JetLexer.Syntax("wrong number of arguments used with function 'IsNull' in query expression");
                    return new Ex("(" + a[0].Sql + " IS NULL)", JType.Bool);
                case "FORMAT": return Call("jet_format", a, JType.Str, 1, 2, name);
                case "STR": return Call("jet_str", a, JType.Str, 1, 1, name);
                case "TRIM": return Call("trim", a, JType.Str, 1, 1, name);
                case "MID": return Call("substr", a, JType.Str, 2, 3, name);
                case "LEFT":
                    if (a.Count != 2) throw JetLexer.Syntax("wrong number of arguments used with function 'Left' in query expression");
                    return new Ex("substr(" + a[0].Sql + ", 1, " + a[1].Sql + ")", JType.Str);
                case "RIGHT": return Call("jet_right", a, JType.Str, 2, 2, name);
                case "LEN": return Call("length", a, JType.Num, 1, 1, name);
                case "INSTR": return Call("jet_instr", a, JType.Num, 2, 4, name);
                case "CSTR": return Call("jet_cstr", a, JType.Str, 1, 1, name);
                case "CBOOL": return Call("jet_cbool", a, JType.Num, 1, 1, name);
                case "CDATE": return Call("jet_cdate", a, JType.Date, 1, 1, name);
                case "CHR": return Call("char", a, JType.Str, 1, 1, name);
                case "ASC": return Call("unicode", a, JType.Num, 1, 1, name);
                // SQLite's built-in lower() folds only ASCII letters unless SQLite is built with
                // ICU, whereas VBA's LCase lowers every letter.
                case "LCASE": return Call("lower", a, JType.Str, 1, 1, name);
                case "FIX": return Call("jet_fix", a, JType.Num, 1, 1, name);
                case "INT": return Call("jet_int", a, JType.Num, 1, 1, name);
                case "DATEADD": return Call("jet_dateadd", a, JType.Date, 3, 3, name);
                case "DATEDIFF": return Call("jet_datediff", a, JType.Num, 3, 4, name);
                case "WEEKDAY": return Call("jet_weekday", a, JType.Num, 1, 2, name);
                case "TIMESERIAL": return Call("jet_timeserial", a, JType.Date, 3, 3, name);
                case "DATE": return Call("jet_date", a, JType.Date, 0, 0, name);
                case "NOW": return Call("jet_now", a, JType.Date, 0, 0, name);
                case "SUM": case "AVG": return Call(u.ToLowerInvariant(), a, JType.Num, 1, 1, name);
                case "MIN": case "MAX": return Call(u.ToLowerInvariant(), a, a.Count == 1 ? a[0].Type : JType.Unknown, 1, 1, name);
            }
            // Only the functions listed above are known. Other functions of Jet's expression
            // service, such as UCase, Abs, Val, Year or Month, raise this error here instead of
            // being evaluated.
            throw new OleDbException("Undefined function '" + name + "' in expression.");
        }
    }
}
