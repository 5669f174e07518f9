// Stand-in for the Jet 4.0 expression service: the Access/VBA functions and operators that the
// translated SQL calls (JetSql.cs) and SQLite lacks, registered with SQLite as jet_* functions.
// Dates are kept as text "yyyy-MM-dd HH:mm:ss"; True is -1, as in Jet.
using System;
using System.Globalization;
using System.Text;
using System.Text.RegularExpressions;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using Mono.Data.Sqlite;

namespace RowPro.OleDb
{
    internal static class JetFunctions
    {
        internal const string DateFormat = "yyyy-MM-dd HH:mm:ss";
        static readonly DateTime OleZero = new DateTime(1899, 12, 30);
        static readonly Regex DateTextRx = new Regex(@"^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d$");
        static readonly string[] IsoFormats = { DateFormat, "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd", "yyyy-MM-ddTHH:mm:ss", "yyyy-MM-ddTHH:mm:ss.FFFFFFF" };
        static bool registered;

        internal static void Register()
        {
            lock (IsoFormats)
            {
                if (registered) return;
                foreach (var t in typeof(JetFunctions).GetNestedTypes(System.Reflection.BindingFlags.NonPublic))
                    if (t.IsSubclassOf(typeof(SqliteFunction))) SqliteFunction.RegisterFunction(t);
                registered = true;
            }
        }

        internal static string DateText(DateTime d) { return d.ToString(DateFormat, CultureInfo.InvariantCulture); }

        internal static bool IsDateText(string s) { return s != null && DateTextRx.IsMatch(s); }

        // #...# literal: month/day/year as Jet reads it, or year-month-day; a time alone falls on 30 Dec 1899.
        internal static DateTime ParseJetDateLiteral(string s)
        {
            s = s.Trim();
            DateTime d;
            if (DateTime.TryParseExact(s, IsoFormats, CultureInfo.InvariantCulture, DateTimeStyles.None, out d)) return d;
            d = DateTime.Parse(s, CultureInfo.InvariantCulture, DateTimeStyles.NoCurrentDateDefault);
            if (d.Date == DateTime.MinValue.Date && s.IndexOf('/') < 0 && s.IndexOf('-') < 0) d = OleZero + d.TimeOfDay;
            return d;
        }

        static bool IsNull(object o) { return o == null || o is DBNull; }

        internal static bool TryDate(object o, out DateTime d)
        {
            d = default(DateTime);
            if (o is DateTime) { d = (DateTime)o; return true; }
            var s = o as string;
            if (s == null) return false;
            if (DateTime.TryParseExact(s, IsoFormats, CultureInfo.InvariantCulture, DateTimeStyles.None, out d)) return true;
            return false;
        }

        static DateTime ToDate(object o)
        {
            DateTime d;
            if (TryDate(o, out d)) return d;
            if (o is long || o is double) return DateTime.FromOADate(Convert.ToDouble(o));
            var s = o as string;
            if (s != null && DateTime.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.None, out d)) return d;
            throw new InvalidCastException("Data type mismatch in criteria expression.");
        }

        static bool TryNumber(object o, out double v)
        {
            v = 0;
            if (o is long) { v = (long)o; return true; }
            if (o is double) { v = (double)o; return true; }
            if (o is bool) { v = (bool)o ? -1 : 0; return true; }
            var s = o as string;
            if (s == null) return false;
            return double.TryParse(s, NumberStyles.Float, CultureInfo.CurrentCulture, out v)
                || double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, out v);
        }

        static double ToNumber(object o)
        {
            double v;
            if (TryNumber(o, out v)) return v;
            throw new InvalidCastException("Data type mismatch in criteria expression.");
        }

        static object Number(double v)
        {
            if (v == Math.Floor(v) && Math.Abs(v) < 9e15) return (long)v;
            return v;
        }

        static long Round(object o) { return (long)Math.Round(ToNumber(o), MidpointRounding.ToEven); }

        // A date as VB's CStr writes it: the time alone on 30 Dec 1899, the date alone at midnight.
        internal static string DateString(DateTime d)
        {
            var f = CultureInfo.CurrentCulture.DateTimeFormat;
            if (d.Date == OleZero) return d.ToString(f.LongTimePattern);
            if (d.TimeOfDay == TimeSpan.Zero) return d.ToString(f.ShortDatePattern);
            return d.ToString(f.ShortDatePattern + " " + f.LongTimePattern);
        }

        // A value as Jet's & and CStr turn it into text.
        static string Text(object o)
        {
            if (IsNull(o)) return "";
            var s = o as string;
            // Any text in the exact form yyyy-MM-dd HH:mm:ss is treated as a date and rewritten in
            // the locale's short date pattern. A text field that merely holds such a string
            // therefore changes under & and CStr here, whereas Jet returns the text as stored.
            if (s != null) return IsDateText(s) ? DateString(ToDate(s)) : s;
            if (o is long) return ((long)o).ToString(CultureInfo.CurrentCulture);
            if (o is double) return Conversions.ToString((double)o);
            if (o is byte[]) return Encoding.Unicode.GetString((byte[])o);
            return Convert.ToString(o, CultureInfo.CurrentCulture);
        }

        // ------------------------------------------------------------------ operators

        [SqliteFunction(Name = "jet_cat", Arguments = 2, FuncType = FunctionType.Scalar)]
        sealed class Cat : SqliteFunction
        {
            public override object Invoke(object[] a) { return Text(a[0]) + Text(a[1]); }
        }

        // + : numbers add, text joins, a date plus a number moves by days; Null gives Null.
        [SqliteFunction(Name = "jet_add", Arguments = 2, FuncType = FunctionType.Scalar)]
        sealed class Add : SqliteFunction
        {
            public override object Invoke(object[] a)
            {
                if (IsNull(a[0]) || IsNull(a[1])) return DBNull.Value;
                DateTime d;
                if (!(a[1] is string) && TryDate(a[0], out d)) return DateText(d.AddDays(ToNumber(a[1])));
                if (!(a[0] is string) && TryDate(a[1], out d)) return DateText(d.AddDays(ToNumber(a[0])));
                if (a[0] is long && a[1] is long) return (long)a[0] + (long)a[1];
                double x, y;
                if (a[0] is string && a[1] is string) return (string)a[0] + (string)a[1];
                if (TryNumber(a[0], out x) && TryNumber(a[1], out y)) return Number(x + y);
                return Text(a[0]) + Text(a[1]);
            }
        }

        [SqliteFunction(Name = "jet_sub", Arguments = 2, FuncType = FunctionType.Scalar)]
        sealed class Sub : SqliteFunction
        {
            public override object Invoke(object[] a)
            {
                if (IsNull(a[0]) || IsNull(a[1])) return DBNull.Value;
                DateTime d1, d2;
                bool isDate1 = TryDate(a[0], out d1), isDate2 = TryDate(a[1], out d2);
                if (isDate1 && isDate2) return (d1 - d2).TotalDays;
                if (isDate1) return DateText(d1.AddDays(-ToNumber(a[1])));
                return Number(ToNumber(a[0]) - ToNumber(a[1]));
            }
        }

        [SqliteFunction(Name = "jet_mod", Arguments = 2, FuncType = FunctionType.Scalar)]
        sealed class Mod : SqliteFunction
        {
            public override object Invoke(object[] a)
            {
                if (IsNull(a[0]) || IsNull(a[1])) return DBNull.Value;
                long y = Round(a[1]);
                if (y == 0) throw new DivideByZeroException("Division by zero");
                return Round(a[0]) % y;
            }
        }

        [SqliteFunction(Name = "jet_idiv", Arguments = 2, FuncType = FunctionType.Scalar)]
        sealed class IntDiv : SqliteFunction
        {
            public override object Invoke(object[] a)
            {
                if (IsNull(a[0]) || IsNull(a[1])) return DBNull.Value;
                long y = Round(a[1]);
                if (y == 0) throw new DivideByZeroException("Division by zero");
                return Round(a[0]) / y;
            }
        }

        [SqliteFunction(Name = "jet_pow", Arguments = 2, FuncType = FunctionType.Scalar)]
        sealed class Pow : SqliteFunction
        {
            public override object Invoke(object[] a)
            {
                if (IsNull(a[0]) || IsNull(a[1])) return DBNull.Value;
                return Math.Pow(ToNumber(a[0]), ToNumber(a[1]));
            }
        }

        // ------------------------------------------------------------------ text

        [SqliteFunction(Name = "jet_str", Arguments = 1, FuncType = FunctionType.Scalar)]
        sealed class Str : SqliteFunction
        {
            public override object Invoke(object[] a)
            {
                if (IsNull(a[0])) return DBNull.Value;
                return Conversion.Str(Number(ToNumber(a[0])));
            }
        }

        [SqliteFunction(Name = "jet_cstr", Arguments = 1, FuncType = FunctionType.Scalar)]
        sealed class CStr : SqliteFunction
        {
            public override object Invoke(object[] a) { return IsNull(a[0]) ? (object)DBNull.Value : Text(a[0]); }
        }

        [SqliteFunction(Name = "jet_right", Arguments = 2, FuncType = FunctionType.Scalar)]
        sealed class Right : SqliteFunction
        {
            public override object Invoke(object[] a)
            {
                if (IsNull(a[0])) return DBNull.Value;
                string s = Text(a[0]);
                int n = (int)Round(a[1]);
                return n >= s.Length ? s : s.Substring(s.Length - n);
            }
        }

        // InStr([start,] text, sought [, compare]): 1-based, 0 when absent; text compare by default.
        [SqliteFunction(Name = "jet_instr", Arguments = -1, FuncType = FunctionType.Scalar)]
        sealed class InStr : SqliteFunction
        {
            public override object Invoke(object[] a)
            {
                int start = 1, i = 0;
                if (a.Length >= 3) { if (IsNull(a[0])) return DBNull.Value; start = (int)Round(a[0]); i = 1; }
                if (IsNull(a[i]) || IsNull(a[i + 1])) return DBNull.Value;
                bool binary = a.Length == 4 && !IsNull(a[3]) && Round(a[3]) == 0;
                string s = Text(a[i]), f = Text(a[i + 1]);
                if (start > s.Length) return 0L;
                int p = s.IndexOf(f, start - 1, binary ? StringComparison.Ordinal : StringComparison.CurrentCultureIgnoreCase);
                return (long)(p + 1);
            }
        }

        // Format(value, format): Short Date and custom date formats (the ones the program uses), VB's number formats.
        [SqliteFunction(Name = "jet_format", Arguments = -1, FuncType = FunctionType.Scalar)]
        sealed class Format : SqliteFunction
        {
            public override object Invoke(object[] a)
            {
                if (IsNull(a[0])) return DBNull.Value;
                string f = a.Length > 1 && !IsNull(a[1]) ? Text(a[1]) : "";
                DateTime d;
                if (TryDate(a[0], out d)) return f == "" ? DateString(d) : FormatDate(d, f);
                double v;
                if (f != "" && TryNumber(a[0], out v)) return Strings.Format(v, f);
                return Text(a[0]);
            }
        }

        internal static string FormatDate(DateTime d, string f)
        {
            // Of VBA's named formats, only Short Date is recognised. Long Date, Medium Date,
            // General Date and the like, which VBA's Format accepts, fall through to the letter
            // loop below and come out as literal letters mixed with date parts.
            if (f.Trim().ToLowerInvariant() == "short date") return d.ToString(CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern);
            var sb = new StringBuilder();
            bool afterHour = false;
            int i = 0;
            // The loop reads only d, m, n, y, h and s, unlike VBA's Format. VBA's q (quarter), w
            // and ww (weekday and week) and AM/PM are not recognised: q, w, a and p come out as
            // literal letters, and each M in AM/PM becomes a month.
            while (i < f.Length)
            {
                char c = f[i];
                char lc = char.ToLowerInvariant(c);
                int run = 1;
                while (i + run < f.Length && char.ToLowerInvariant(f[i + run]) == lc) run++;
                if (lc == 'd')
                {
                    if (run >= 5) foreach (char q in d.ToString(run == 5 ? "d" : "D")) sb.Append('\\').Append(q);
                    else sb.Append(new string('d', run));
                    afterHour = false;
                }
                else if (lc == 'm' && !afterHour) sb.Append(new string('M', Math.Min(run, 4)));
                else if (lc == 'm' || lc == 'n') { sb.Append(run >= 2 ? "mm" : "m"); afterHour = false; }
                else if (lc == 'y') { sb.Append(run >= 3 ? "yyyy" : run == 2 ? "yy" : "\\" + d.DayOfYear.ToString()); afterHour = false; }
                else if (lc == 'h') { sb.Append(run >= 2 ? "HH" : "H"); afterHour = true; }
                else if (lc == 's') { sb.Append(run >= 2 ? "ss" : "s"); afterHour = false; }
                else if (c == '\\' && i + 1 < f.Length) { sb.Append('\\').Append(f[i + 1]); run = 2; }
                else if (c == ':' || c == '/') { for (int k = 0; k < run; k++) sb.Append(c); }
                else { for (int k = 0; k < run; k++) sb.Append('\\').Append(c); }
                i += run;
            }
            return d.ToString(sb.ToString(), CultureInfo.CurrentCulture);
        }

        // ------------------------------------------------------------------ conversion and numbers

        [SqliteFunction(Name = "jet_cbool", Arguments = 1, FuncType = FunctionType.Scalar)]
        sealed class CBool : SqliteFunction
        {
            public override object Invoke(object[] a)
            {
                if (IsNull(a[0])) return DBNull.Value;
                var s = a[0] as string;
                bool b;
                if (s != null && bool.TryParse(s.Trim(), out b)) return b ? -1L : 0L;
                return ToNumber(a[0]) != 0 ? -1L : 0L;
            }
        }

        [SqliteFunction(Name = "jet_cdate", Arguments = 1, FuncType = FunctionType.Scalar)]
        sealed class CDate : SqliteFunction
        {
            public override object Invoke(object[] a) { return IsNull(a[0]) ? (object)DBNull.Value : DateText(ToDate(a[0])); }
        }

        [SqliteFunction(Name = "jet_fix", Arguments = 1, FuncType = FunctionType.Scalar)]
        sealed class Fix : SqliteFunction
        {
            public override object Invoke(object[] a)
            {
                if (IsNull(a[0])) return DBNull.Value;
                if (a[0] is long) return a[0];
                return Math.Truncate(ToNumber(a[0]));
            }
        }

        [SqliteFunction(Name = "jet_int", Arguments = 1, FuncType = FunctionType.Scalar)]
        sealed class Int : SqliteFunction
        {
            public override object Invoke(object[] a)
            {
                if (IsNull(a[0])) return DBNull.Value;
                if (a[0] is long) return a[0];
                return Math.Floor(ToNumber(a[0]));
            }
        }

        // ------------------------------------------------------------------ dates

        static FirstDayOfWeek Fdw(object[] a, int i)
        {
            return a.Length > i && !IsNull(a[i]) ? (FirstDayOfWeek)Round(a[i]) : FirstDayOfWeek.Sunday;
        }

        [SqliteFunction(Name = "jet_dateadd", Arguments = 3, FuncType = FunctionType.Scalar)]
        sealed class DateAddF : SqliteFunction
        {
            public override object Invoke(object[] a)
            {
                if (IsNull(a[0]) || IsNull(a[1]) || IsNull(a[2])) return DBNull.Value;
                return DateText(DateAndTime.DateAdd(Text(a[0]), ToNumber(a[1]), ToDate(a[2])));
            }
        }

        // DateDiff counts the boundaries crossed: 'd' counts midnights.
        [SqliteFunction(Name = "jet_datediff", Arguments = -1, FuncType = FunctionType.Scalar)]
        sealed class DateDiffF : SqliteFunction
        {
            public override object Invoke(object[] a)
            {
                if (IsNull(a[0]) || IsNull(a[1]) || IsNull(a[2])) return DBNull.Value;
                DateTime d1 = ToDate(a[1]), d2 = ToDate(a[2]);
                string i = Text(a[0]).ToLowerInvariant();
                if (i == "d" || i == "y") return (long)(d2.Date - d1.Date).TotalDays;
                return DateAndTime.DateDiff(i, d1, d2, Fdw(a, 3), FirstWeekOfYear.Jan1);
            }
        }

        [SqliteFunction(Name = "jet_weekday", Arguments = -1, FuncType = FunctionType.Scalar)]
        sealed class WeekdayF : SqliteFunction
        {
            public override object Invoke(object[] a)
            {
                if (IsNull(a[0])) return DBNull.Value;
                return (long)DateAndTime.Weekday(ToDate(a[0]), Fdw(a, 1));
            }
        }

        [SqliteFunction(Name = "jet_timeserial", Arguments = 3, FuncType = FunctionType.Scalar)]
        sealed class TimeSerialF : SqliteFunction
        {
            public override object Invoke(object[] a)
            {
                if (IsNull(a[0]) || IsNull(a[1]) || IsNull(a[2])) return DBNull.Value;
                return DateText(OleZero.AddHours(Round(a[0])).AddMinutes(Round(a[1])).AddSeconds(Round(a[2])));
            }
        }

        [SqliteFunction(Name = "jet_date", Arguments = 0, FuncType = FunctionType.Scalar)]
        sealed class DateF : SqliteFunction
        {
            public override object Invoke(object[] a) { return DateText(DateTime.Today); }
        }

        [SqliteFunction(Name = "jet_now", Arguments = 0, FuncType = FunctionType.Scalar)]
        sealed class NowF : SqliteFunction
        {
            public override object Invoke(object[] a)
            {
                var n = DateTime.Now;
                return DateText(new DateTime(n.Year, n.Month, n.Day, n.Hour, n.Minute, n.Second));
            }
        }
    }
}
