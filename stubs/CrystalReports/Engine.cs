// Stand-in for the report engine's document classes (CrystalDecisions.CrystalReports.Engine and
// the ReportSource/Shared types the GUI's report classes name), which no package registry serves.
// A report document holds the data tables bound to it by name and its subreports by name; there
// is no compiled layout, so the viewer (Viewer.cs) shows and prints the bound tables themselves.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Linq;

namespace CrystalDecisions.CrystalReports.Engine
{
    public class ReportDocument : Component
    {
        private readonly Dictionary<string, ReportDocument> subreports = new Dictionary<string, ReportDocument>(StringComparer.OrdinalIgnoreCase);
        private readonly List<string> subreportOrder = new List<string>();
        private string subreportName;

        public Database Database { get; } = new Database();
        public ReportDefinition ReportDefinition { get; } = new ReportDefinition();

        /// <summary>The name the viewer and the printed file show: the layout or subreport name.</summary>
        public string Name => (this as ReportClass)?.ResourceName ?? subreportName ?? GetType().Name;

        /// <summary>Binds each table of a DataSet under its own name.</summary>
        public void SetDataSource(object val)
        {
            if (!(val is DataSet set)) throw new ArgumentException("A DataSet is needed.", nameof(val));
            foreach (DataTable table in set.Tables) Database.Tables[table.TableName].SetDataSource(table);
        }

        /// <summary>The subreport of that name; the same object each time for the same name.</summary>
        public ReportDocument OpenSubreport(string subreportName)
        {
            if (!subreports.TryGetValue(subreportName, out var sub))
            {
                sub = new ReportDocument { subreportName = subreportName };
                subreports.Add(subreportName, sub);
                subreportOrder.Add(subreportName);
            }
            return sub;
        }

        /// <summary>The subreports opened so far, in the order they were first opened.</summary>
        public IEnumerable<ReportDocument> Subreports => subreportOrder.Select(n => subreports[n]);
    }

    public class ReportClass : ReportDocument
    {
        public virtual string ResourceName { get; set; }
        public virtual string FullResourceName { get; set; }
        public virtual bool NewGenerator { get; set; }
    }

    public class Database
    {
        public Tables Tables { get; } = new Tables();
    }

    public class Tables : IEnumerable<Table>
    {
        private readonly List<Table> tables = new List<Table>();

        /// <summary>The table of that name, made on first use; the same object each time.</summary>
        public Table this[string name]
        {
            get
            {
                var table = tables.FirstOrDefault(t => string.Equals(t.Name, name, StringComparison.OrdinalIgnoreCase));
                if (table == null)
                {
                    table = new Table(name);
                    tables.Add(table);
                }
                return table;
            }
        }

        public IEnumerator<Table> GetEnumerator() => tables.GetEnumerator();
        System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator() => GetEnumerator();
    }

    public class Table
    {
        internal Table(string name) { Name = name; }

        public string Name { get; }

        /// <summary>The data bound by SetDataSource; Nothing until then.</summary>
        public DataTable DataSource { get; private set; }

        /// <summary>Binds a DataTable.</summary>
        public void SetDataSource(object val)
        {
            DataSource = val as DataTable ?? throw new ArgumentException("A DataTable is needed.", nameof(val));
        }
    }

    /// <summary>
    /// The layout's sections and objects. The stand-in reads no compiled layout, so both are empty:
    /// a section index throws and an object name gives Nothing.
    /// </summary>
    public class ReportDefinition
    {
        public Sections Sections { get; } = new Sections();
        public ReportObjects ReportObjects { get; } = new ReportObjects();
    }

    public class Sections : List<Section>
    {
    }

    public class ReportObjects : List<ReportObject>
    {
        public ReportObject this[string name] => this.FirstOrDefault(o => o.Name == name);
    }

    public class Section
    {
    }

    public class ReportObject
    {
        public string Name { get; set; }
    }

    public class PictureObject : ReportObject
    {
    }
}

namespace CrystalDecisions.ReportSource
{
    using CrystalDecisions.CrystalReports.Engine;
    using CrystalDecisions.Shared;

    /// <summary>A report source that makes its report on request (the GUI's Cachedrpt* classes).</summary>
    public interface ICachedReport
    {
        bool IsCacheable { get; set; }
        bool ShareDBLogonInfo { get; set; }
        TimeSpan CacheTimeOut { get; set; }
        ReportDocument CreateReport();
        string GetCustomizedCacheKey(RequestContext request);
    }

    public static class CachedReportConstants
    {
        public static readonly TimeSpan DEFAULT_TIMEOUT = TimeSpan.FromMinutes(10);
    }
}

namespace CrystalDecisions.Shared
{
    public class RequestContext
    {
    }

    public class ExportOptions
    {
    }
}
