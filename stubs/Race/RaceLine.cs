// Part of the stand-in for the race/chat server and its client (NetClientM, RaceClientM): the
// line format both ends speak. One message is one line of tab-separated fields, the verb first;
// a backslash, tab or line break inside a field is escaped. Objects of the session service
// (InternetSession, InternetBoat[]) travel as their XML in one field. Compiled into the realtime
// interop (the client) and into the stand-in server (stubs/Server).
using System;
using System.IO;
using System.Text;
using System.Xml;
using System.Xml.Serialization;

namespace Rowpro.Realtime.Interop
{
    internal static class RaceLine
    {
        public static string Join(params object[] fields)
        {
            var sb = new StringBuilder();
            for (int i = 0; i < fields.Length; i++)
            {
                if (i > 0) sb.Append('\t');
                string text = Convert.ToString(fields[i], System.Globalization.CultureInfo.InvariantCulture) ?? "";
                foreach (char c in text)
                {
                    switch (c)
                    {
                        case '\\': sb.Append("\\\\"); break;
                        case '\t': sb.Append("\\t"); break;
                        case '\n': sb.Append("\\n"); break;
                        case '\r': sb.Append("\\r"); break;
                        default: sb.Append(c); break;
                    }
                }
            }
            return sb.ToString();
        }

        public static string[] Split(string line)
        {
            string[] raw = line.Split('\t');
            for (int i = 0; i < raw.Length; i++)
            {
                if (raw[i].IndexOf('\\') < 0) continue;
                var sb = new StringBuilder();
                for (int j = 0; j < raw[i].Length; j++)
                {
                    char c = raw[i][j];
                    if (c == '\\' && j + 1 < raw[i].Length)
                    {
                        char n = raw[i][++j];
                        sb.Append(n == 't' ? '\t' : n == 'n' ? '\n' : n == 'r' ? '\r' : n);
                    }
                    else sb.Append(c);
                }
                raw[i] = sb.ToString();
            }
            return raw;
        }

        public static string ToXml<T>(T value)
        {
            if (value == null) return "";
            var writer = new StringWriter();
            using (var xml = XmlWriter.Create(writer, new XmlWriterSettings { OmitXmlDeclaration = true }))
                new XmlSerializer(typeof(T)).Serialize(xml, value);
            return writer.ToString();
        }

        public static T FromXml<T>(string text)
        {
            if (string.IsNullOrEmpty(text)) return default(T);
            return (T)new XmlSerializer(typeof(T)).Deserialize(new StringReader(text));
        }

        public static int Int(string text) => int.Parse(text, System.Globalization.CultureInfo.InvariantCulture);
        public static long Long(string text) => long.Parse(text, System.Globalization.CultureInfo.InvariantCulture);
        public static double Double(string text) => double.Parse(text, System.Globalization.CultureInfo.InvariantCulture);
    }
}
