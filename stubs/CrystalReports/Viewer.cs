// Stand-in for the report engine's Windows Forms viewer (CrystalDecisions.Windows.Forms
// .CrystalReportViewer). It shows the tables bound to the report and its subreports, one grid per
// table; in a chart report (its name holds "Chart") each table with number columns is drawn as a
// line chart instead. PrintReport writes the same content to an HTML file in the user's
// Documents\Reports folder and shows where; the Export button writes it where the user chooses.
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Drawing.Imaging;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Windows.Forms;
using CrystalDecisions.CrystalReports.Engine;

namespace CrystalDecisions.Windows.Forms
{
    public class CrystalReportViewer : UserControl
    {
        private readonly ToolStrip toolStrip = new ToolStrip { Dock = DockStyle.Top, GripStyle = ToolStripGripStyle.Hidden };
        private readonly ToolStripButton exportButton = new ToolStripButton("Export");
        private readonly FlowLayoutPanel body = new FlowLayoutPanel { Dock = DockStyle.Fill, AutoScroll = true, FlowDirection = FlowDirection.TopDown, WrapContents = false };
        private readonly Label status = new Label { Dock = DockStyle.Bottom, Height = 18 };
        private object reportSource;

        public CrystalReportViewer()
        {
            toolStrip.Items.Add(exportButton);
            exportButton.Click += (s, e) => ExportReport();
            Controls.Add(body);
            Controls.Add(status);
            Controls.Add(toolStrip);
        }

        public int ActiveViewIndex { get; set; }

        /// <summary>Kept as given; the stand-in shows every bound record.</summary>
        public string SelectionFormula { get; set; } = "";

        /// <summary>Kept as given; the stand-in shows every bound record.</summary>
        public string ViewTimeSelectionFormula { get; set; } = "";

        public bool ShowExportButton
        {
            get => exportButton.Visible;
            set => exportButton.Visible = value;
        }

        /// <summary>A ReportDocument.</summary>
        public object ReportSource
        {
            get => reportSource;
            set
            {
                // Any value that is not a ReportDocument, such as a file path, is kept but shows
                // an empty view in this stub, while the real viewer can also load a report from a
                // path.
                reportSource = value;
                ShowReport();
            }
        }

        /// <summary>Prints to an HTML file in Documents\Reports, named after the report and the time.</summary>
        public void PrintReport()
        {
            // This stub writes an HTML file and shows its path in the status line instead of
            // sending the report to a printer as the real viewer does. It throws when no
            // ReportDocument is set.
            var report = Report;
            string folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "Reports");
            Directory.CreateDirectory(folder);
            string file = Path.Combine(folder, Path.GetFileNameWithoutExtension(report.Name) + " " + DateTime.Now.ToString("yyyy-MM-dd HHmmss", CultureInfo.InvariantCulture) + ".html");
            WriteHtml(report, file);
        }

        private void ExportReport()
        {
            // This stub offers HTML as the only export format, while the real viewer's export
            // offers formats such as PDF.
            var report = Report;
            using (var dialog = new SaveFileDialog { Filter = "HTML (*.html)|*.html", FileName = Path.GetFileNameWithoutExtension(report.Name) + ".html" })
                if (dialog.ShowDialog(this) == DialogResult.OK) WriteHtml(report, dialog.FileName);
        }

        private ReportDocument Report => reportSource as ReportDocument ?? throw new InvalidOperationException("No report is loaded.");

        /// <summary>The report itself, then its subreports in the order they were opened.</summary>
        private static IEnumerable<ReportDocument> Parts(ReportDocument report) => new[] { report }.Concat(report.Subreports);

        private static bool IsChart(ReportDocument part, DataTable table) =>
            part.Name.IndexOf("chart", StringComparison.OrdinalIgnoreCase) >= 0 && Series(table).Any();

        /// <summary>The number columns after the first one, leaving out keys (names ending in Id).</summary>
        private static IEnumerable<DataColumn> Series(DataTable table) =>
            table.Columns.Cast<DataColumn>().Skip(1).Where(c =>
                !c.ColumnName.EndsWith("id", StringComparison.OrdinalIgnoreCase) &&
                (c.DataType == typeof(byte) || c.DataType == typeof(short) || c.DataType == typeof(int) || c.DataType == typeof(long) ||
                 c.DataType == typeof(float) || c.DataType == typeof(double) || c.DataType == typeof(decimal)));

        private void ShowReport()
        {
            body.SuspendLayout();
            foreach (Control c in body.Controls.Cast<Control>().ToList()) c.Dispose();
            status.Text = "";
            if (reportSource is ReportDocument report)
            {
                int width = Math.Max(200, body.ClientSize.Width - SystemInformation.VerticalScrollBarWidth - 8);
                foreach (var part in Parts(report))
                {
                    body.Controls.Add(new Label { Text = Path.GetFileNameWithoutExtension(part.Name), AutoSize = true, Font = new Font(Font, FontStyle.Bold) });
                    foreach (var bound in part.Database.Tables.Where(t => t.DataSource != null))
                    {
                        body.Controls.Add(new Label { Text = bound.Name, AutoSize = true });
                        if (IsChart(part, bound.DataSource))
                            body.Controls.Add(new PictureBox { Image = DrawChart(bound.DataSource, width, 260), Size = new Size(width, 260) });
                        else
                            body.Controls.Add(Grid(bound.DataSource, width));
                    }
                }
            }
            body.ResumeLayout();
        }

        private static DataGridView Grid(DataTable table, int width)
        {
            var grid = new DataGridView
            {
                ReadOnly = true, AllowUserToAddRows = false, AllowUserToDeleteRows = false, RowHeadersVisible = false,
                AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells, Width = width,
            };
            grid.DataSource = table;
            grid.Height = grid.ColumnHeadersHeight + Math.Min(table.Rows.Count, 15) * grid.RowTemplate.Height + 4;
            return grid;
        }

        /// <summary>
        /// One line per number column over the rows, labelled along the bottom by the first column,
        /// with the scale on the left and a key at the top.
        /// </summary>
        private static Bitmap DrawChart(DataTable table, int width, int height)
        {
            var series = Series(table).ToList();
            var values = series.Select(c => table.Rows.Cast<DataRow>().Select(r => r.IsNull(c) ? (double?)null : Convert.ToDouble(r[c], CultureInfo.InvariantCulture)).ToList()).ToList();
            var all = values.SelectMany(v => v).Where(v => v.HasValue).Select(v => v.Value).ToList();
            double min = all.Count > 0 ? Math.Min(0, all.Min()) : 0, max = all.Count > 0 ? all.Max() : 1;
            if (max <= min) max = min + 1;
            Color[] colours = { Color.SteelBlue, Color.Firebrick, Color.ForestGreen, Color.DarkOrange, Color.Purple, Color.Teal };
            var bitmap = new Bitmap(width, height);
            using (var g = Graphics.FromImage(bitmap))
            using (var font = new Font(FontFamily.GenericSansSerif, 8))
            {
                g.Clear(Color.White);
                var plot = new Rectangle(50, 20, width - 60, height - 45);
                g.DrawRectangle(Pens.Gray, plot);
                g.DrawString(max.ToString("0.##", CultureInfo.CurrentCulture), font, Brushes.Black, 2, plot.Top - 6);
                g.DrawString(min.ToString("0.##", CultureInfo.CurrentCulture), font, Brushes.Black, 2, plot.Bottom - 6);
                int n = table.Rows.Count;
                float X(int i) => n <= 1 ? plot.Left + plot.Width / 2f : plot.Left + i * plot.Width / (float)(n - 1);
                float Y(double v) => (float)(plot.Bottom - (v - min) / (max - min) * plot.Height);
                int step = Math.Max(1, n / 20);
                for (int i = 0; i < n; i += step)
                    g.DrawString(Convert.ToString(table.Rows[i][0], CultureInfo.CurrentCulture), font, Brushes.Black, X(i) - 8, plot.Bottom + 4);
                for (int s = 0; s < series.Count; s++)
                {
                    using (var pen = new Pen(colours[s % colours.Length], 2))
                    {
                        var points = Enumerable.Range(0, n).Where(i => values[s][i].HasValue).Select(i => new PointF(X(i), Y(values[s][i].Value))).ToArray();
                        if (points.Length > 1) g.DrawLines(pen, points);
                        foreach (var p in points) g.FillEllipse(pen.Brush, p.X - 2, p.Y - 2, 4, 4);
                        g.DrawString(series[s].ColumnName, font, pen.Brush, plot.Left + 5 + s * 90, 3);
                    }
                }
            }
            return bitmap;
        }

        /// <summary>The report's parts, tables and charts as one HTML page.</summary>
        private void WriteHtml(ReportDocument report, string file)
        {
            var html = new StringBuilder();
            string E(object v) => WebUtility.HtmlEncode(Convert.ToString(v, CultureInfo.CurrentCulture));
            html.Append("<!DOCTYPE html><html><head><meta charset=\"utf-8\"><title>").Append(E(report.Name)).Append("</title></head><body>\n");
            foreach (var part in Parts(report))
            {
                html.Append("<h1>").Append(E(Path.GetFileNameWithoutExtension(part.Name))).Append("</h1>\n");
                foreach (var bound in part.Database.Tables.Where(t => t.DataSource != null))
                {
                    var table = bound.DataSource;
                    html.Append("<h2>").Append(E(bound.Name)).Append("</h2>\n");
                    if (IsChart(part, table))
                        using (var chart = DrawChart(table, 700, 300))
                        using (var png = new MemoryStream())
                        {
                            chart.Save(png, ImageFormat.Png);
                            html.Append("<img alt=\"").Append(E(bound.Name)).Append("\" src=\"data:image/png;base64,").Append(Convert.ToBase64String(png.ToArray())).Append("\">\n");
                        }
                    html.Append("<table border=\"1\" cellspacing=\"0\"><tr>");
                    foreach (DataColumn c in table.Columns) html.Append("<th>").Append(E(c.ColumnName)).Append("</th>");
                    html.Append("</tr>\n");
                    foreach (DataRow r in table.Rows)
                    {
                        html.Append("<tr>");
                        foreach (var v in r.ItemArray) html.Append("<td>").Append(E(v)).Append("</td>");
                        html.Append("</tr>\n");
                    }
                    html.Append("</table>\n");
                }
            }
            html.Append("</body></html>\n");
            File.WriteAllText(file, html.ToString(), Encoding.UTF8);
            status.Text = "Written to " + file;
        }
    }
}
