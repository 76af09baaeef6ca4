// Stands in for the Crystal Reports WinForms viewer (CrystalDecisions.Windows.Forms.CrystalReportViewer):
// shows the report's text objects, then each table's rows in a grid; prints and exports that content.
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using CrystalDecisions.CrystalReports.Engine;

namespace CrystalDecisions.Windows.Forms
{
    public class CrystalReportViewer : UserControl
    {
        object reportSource;
        float zoom = 1f;

        public CrystalReportViewer() { AutoScroll = true; BackColor = SystemColors.Window; }

        public object ReportSource
        {
            get => reportSource;
            set { reportSource = value; ShowReport(); }
        }

        public int ActiveViewIndex { get; set; }
        public bool DisplayGroupTree { get; set; }
        public bool DisplayToolbar { get; set; }
        public string SelectionFormula { get; set; }
        public string ViewTimeSelectionFormula { get; set; }
        public bool ShowCloseButton { get; set; }
        public bool ShowExportButton { get; set; }
        public bool ShowGotoPageButton { get; set; }
        public bool ShowGroupTreeButton { get; set; }
        public bool ShowPageNavigateButtons { get; set; }
        public bool ShowPrintButton { get; set; }
        public bool ShowRefreshButton { get; set; }
        public bool ShowTextSearchButton { get; set; }
        public bool ShowZoomButton { get; set; }

        ReportDocument Report => reportSource as ReportDocument;

        public void PrintReport() { Report?.Print(); }

        public void ExportReport()
        {
            if (Report == null) return;
            using (var dlg = new SaveFileDialog { Filter = "Text files (*.txt)|*.txt", DefaultExt = "txt" })
                if (dlg.ShowDialog(this) == DialogResult.OK) File.WriteAllLines(dlg.FileName, Report.ContentLines());
        }

        public void ShowNextPage() { ScrollBy(ClientSize.Height); }

        public void ShowPreviousPage() { ScrollBy(-ClientSize.Height); }

        void ScrollBy(int dy) { AutoScrollPosition = new Point(-AutoScrollPosition.X, Math.Max(0, -AutoScrollPosition.Y + dy)); }

        // 1 (page width) and 2 (whole page) show the content at its own size; other values are percentages.
        public void Zoom(int zoomLevel)
        {
            zoom = zoomLevel > 2 ? zoomLevel / 100f : 1f;
            ShowReport();
        }

        static Image ToImage(byte[] bytes)
        {
            try { return Image.FromStream(new MemoryStream(bytes)); }
            catch (ArgumentException) { return null; }
        }

        void ShowReport()
        {
            foreach (Control c in Controls.Cast<Control>().ToList()) c.Dispose();
            if (Report == null) return;
            var font = new Font(Font.FontFamily, Font.Size * zoom);
            var parts = new List<Control> { new Label { AutoSize = true, Font = font, Text = string.Join(Environment.NewLine, Report.Texts) } };
            foreach (DataTable t in Report.Tables)
            {
                parts.Add(new Label { AutoSize = true, Font = new Font(font, FontStyle.Bold), Text = t.TableName });
                var grid = new DataGridView
                {
                    Font = font, DefaultCellStyle = { Font = font }, ReadOnly = true, TabStop = false, AllowUserToAddRows = false, RowHeadersVisible = false,
                    AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells, ScrollBars = ScrollBars.Horizontal,
                    Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right
                };
                grid.RowTemplate.Height = font.Height + 6;
                foreach (DataColumn c in t.Columns)
                {
                    var col = c.DataType == typeof(byte[]) ? new DataGridViewImageColumn() : (DataGridViewColumn)new DataGridViewTextBoxColumn();
                    col.HeaderText = c.ColumnName;
                    grid.Columns.Add(col);
                }
                foreach (DataRow r in t.Rows) grid.Rows.Add(r.ItemArray.Select(v => v is byte[] b ? ToImage(b) : v).ToArray());
                grid.Height = grid.ColumnHeadersHeight + grid.Rows.Cast<DataGridViewRow>().Sum(r => r.Height) + SystemInformation.HorizontalScrollBarHeight + 4;
                parts.Add(grid);
            }
            int y = AutoScrollPosition.Y;
            foreach (var c in parts)
            {
                c.Location = new Point(AutoScrollPosition.X, y);
                if (c is DataGridView) c.Width = ClientSize.Width; else c.Size = c.PreferredSize;
                Controls.Add(c);
                y += c.Height + 4;
            }
        }
    }
}
