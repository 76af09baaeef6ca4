// Stands in for the Crystal Reports engine (CrystalDecisions.CrystalReports.Engine): a report is the sections its
// typed class declares, the text objects the code names and the DataSet given to SetDataSource; no .rpt is read.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Drawing.Printing;
using System.Linq;
using CrystalDecisions.Shared;

[assembly: System.Runtime.CompilerServices.InternalsVisibleTo("EVRAZO.Tests")]

namespace CrystalDecisions.CrystalReports.Engine
{
    public class ReportDocument : Component
    {
        DataSet data;

        // The sections are the typed class's SectionN properties.
        public ReportDocument()
        {
            ReportDefinition = new ReportDefinition(GetType().GetProperties().Count(p => p.PropertyType == typeof(Section) && p.Name.StartsWith("Section")));
        }

        public ReportDefinition ReportDefinition { get; }
        public PrintOptions PrintOptions { get; } = new PrintOptions();

        public void SetDataSource(DataSet dataSet) { data = dataSet; }

        // The content is read each time it is shown, printed or exported; nothing is cached to refresh.
        public void Refresh() { }

        internal bool Suppressed =>
            ReportDefinition.Sections.Count > 0 && ReportDefinition.Sections.All(s => s.SectionFormat.EnableSuppress);

        internal IEnumerable<string> Texts =>
            Suppressed ? Enumerable.Empty<string>() : ReportDefinition.ReportObjects.OfType<TextObject>().Select(o => o.Text).Where(t => !string.IsNullOrEmpty(t));

        internal IEnumerable<DataTable> Tables =>
            Suppressed || data == null ? Enumerable.Empty<DataTable>() : data.Tables.Cast<DataTable>();

        // Text objects, then each table: its name, a header line and one line per row, columns padded to width
        // (image columns left out). Columns that pass the line width go on in further blocks below, and a line
        // still longer is wrapped.
        internal List<string> ContentLines(int width = int.MaxValue)
        {
            var lines = Texts.ToList();
            foreach (var t in Tables)
            {
                var cols = t.Columns.Cast<DataColumn>().Where(c => c.DataType != typeof(byte[])).ToList();
                var cells = new List<string[]> { cols.Select(c => c.ColumnName).ToArray() };
                cells.AddRange(t.Rows.Cast<DataRow>().Select(r => cols.Select(c => Convert.ToString(r[c])).ToArray()));
                var widths = Enumerable.Range(0, cols.Count).Select(i => cells.Max(c => c[i].Length)).ToArray();
                lines.Add("");
                lines.Add(t.TableName);
                for (int first = 0, last; first < cols.Count; first = last + 1)
                {
                    int used = widths[first];
                    for (last = first; last + 1 < cols.Count && used + 2 + widths[last + 1] <= width; ) used += 2 + widths[++last];
                    if (first > 0) lines.Add("");
                    lines.AddRange(cells.Select(c => string.Join("  ", c.Skip(first).Take(last - first + 1).Select((v, i) => v.PadRight(widths[first + i]))).TrimEnd()));
                }
            }
            return lines.SelectMany(l => l.Length <= width ? new[] { l } : Enumerable.Range(0, (l.Length + width - 1) / width).Select(i => l.Substring(i * width, Math.Min(width, l.Length - i * width)))).ToList();
        }

        internal void Print()
        {
            List<string> lines = null;
            int next = 0;
            using (var font = new Font(FontFamily.GenericMonospace, 8f))
            using (var doc = new PrintDocument { DocumentName = GetType().Name, PrintController = new StandardPrintController() })
            {
                if (!string.IsNullOrEmpty(PrintOptions.PrinterName)) doc.PrinterSettings.PrinterName = PrintOptions.PrinterName;
                if (PrintOptions.PaperOrientation == PaperOrientation.Landscape) doc.DefaultPageSettings.Landscape = true;
                if (PrintOptions.PaperSize == Shared.PaperSize.PaperLetter)
                {
                    var letter = doc.PrinterSettings.PaperSizes.Cast<System.Drawing.Printing.PaperSize>().FirstOrDefault(p => p.Kind == PaperKind.Letter);
                    if (letter != null) doc.DefaultPageSettings.PaperSize = letter;
                }
                // Drawn and measured in points (the bounds come in hundredths of an inch): Mono's print graphics draw
                // text in points whatever the page unit.
                doc.PrintPage += (s, e) =>
                {
                    e.Graphics.PageUnit = GraphicsUnit.Point;
                    var m = new RectangleF(e.MarginBounds.X * 0.72f, e.MarginBounds.Y * 0.72f, e.MarginBounds.Width * 0.72f, e.MarginBounds.Height * 0.72f);
                    float y = m.Top, h = font.GetHeight(e.Graphics);
                    if (lines == null) lines = ContentLines((int)(m.Width * 100 / e.Graphics.MeasureString(new string('M', 100), font).Width));
                    for (; next < lines.Count && y + h <= m.Bottom; next++, y += h)
                        e.Graphics.DrawString(lines[next], font, Brushes.Black, m.Left, y, StringFormat.GenericTypographic);
                    e.HasMorePages = next < lines.Count;
                };
                doc.Print();
            }
        }
    }

    public class ReportClass : ReportDocument
    {
        public virtual string ResourceName { get; set; }
        public virtual bool NewGenerator { get; set; }
        public virtual string FullResourceName { get; set; }
    }

    public class ReportDefinition
    {
        internal ReportDefinition(int sectionCount)
        {
            Sections = new Sections(Enumerable.Range(0, sectionCount).Select(i => new Section()));
        }

        public ReportObjects ReportObjects { get; } = new ReportObjects();
        public Sections Sections { get; }
    }

    public class ReportObjects : IEnumerable<ReportObject>
    {
        readonly List<ReportObject> items = new List<ReportObject>();
        internal ReportObjects() { }

        // A text object is made the first time the code names it; they stay in that order.
        public ReportObject this[string name]
        {
            get
            {
                var o = items.FirstOrDefault(i => i.Name == name);
                if (o == null) items.Add(o = new TextObject(name));
                return o;
            }
        }

        public IEnumerator<ReportObject> GetEnumerator() => items.GetEnumerator();
        System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator() => items.GetEnumerator();
    }

    public class ReportObject
    {
        internal ReportObject(string name) { Name = name; }
        public string Name { get; }
    }

    public class TextObject : ReportObject
    {
        internal TextObject(string name) : base(name) { }
        public string Text { get; set; }
    }

    public class Sections : IEnumerable<Section>
    {
        readonly List<Section> items;
        internal Sections(IEnumerable<Section> sections) { items = sections.ToList(); }
        public Section this[int index] => items[index];
        public int Count => items.Count;
        public IEnumerator<Section> GetEnumerator() => items.GetEnumerator();
        System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator() => items.GetEnumerator();
    }

    public class Section
    {
        public SectionFormat SectionFormat { get; } = new SectionFormat();
    }

    public class SectionFormat
    {
        public bool EnableSuppress { get; set; }
    }

    public class PrintOptions
    {
        public string PrinterName { get; set; }
        public PaperOrientation PaperOrientation { get; set; }
        public Shared.PaperSize PaperSize { get; set; }
    }
}
