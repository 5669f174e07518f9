// Stand-in for the row-file log web service (the GUI's SolvoNix.RowFile proxy): Log keeps each
// row file it is sent, in memory, and answers True when the file holds a row.
using System.Collections.Generic;
using System.Data;
using System.Linq;

namespace StandIn
{
    public sealed class RowFileService
    {
        public const string Namespace = "http://www.solvonix.com/service/rowfile/";

        private readonly List<DataSet> logged = new List<DataSet>();

        /// <summary>The row files stored so far, oldest first.</summary>
        public DataSet[] Logged { get { lock (logged) return logged.ToArray(); } }

        public bool Log(DataSet RowFileDS)
        {
            if (RowFileDS == null || !RowFileDS.Tables.Cast<DataTable>().Any(t => t.Rows.Count > 0)) return false;
            lock (logged) logged.Add(RowFileDS);
            return true;
        }
    }
}
