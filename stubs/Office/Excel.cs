// Stands in for Microsoft Excel and its interop types (Microsoft.Office.Interop.Excel): a plain host that
// late-bound code reaches by the ProgId "Excel.Application"; it opens workbooks and keeps each listed with
// its window. EVRAZO.Excel.Application is the same type where the code writes Excel.Application.
using System.Collections.Generic;
using System.IO;
using System.Runtime.InteropServices;

namespace Microsoft.Office.Interop.Excel
{
    [ProgId("Excel.Application")]
    public class Application
    {
        public Application()
        {
            Workbooks = new Workbooks(this);
            Windows = new Windows();
        }

        public bool Visible { get; set; }
        public Workbooks Workbooks { get; }
        /// <summary>One window per open workbook; Windows(1) is the active one.</summary>
        public Windows Windows { get; }
    }

    /// <summary>1-based list, as the Excel collections are.</summary>
    public class OneBasedList<T>
    {
        internal readonly List<T> Items = new List<T>();
        public int Count => Items.Count;
        public T this[int index] => Items[index - 1];
    }

    public class Workbooks : OneBasedList<Workbook>
    {
        private readonly Application app;
        internal Workbooks(Application app) { this.app = app; }

        public Workbook Open(string Filename)
        {
            if (!File.Exists(Filename)) throw new FileNotFoundException("Workbook not found.", Filename);
            var book = new Workbook(app, Path.GetFullPath(Filename));
            Items.Add(book);
            app.Windows.Items.Add(book.Window);
            return book;
        }
    }

    public class Workbook
    {
        internal readonly Window Window = new Window();
        internal Workbook(Application app, string fullName) { Application = app; FullName = fullName; }

        public Application Application { get; }
        public Application Parent => Application;
        public string FullName { get; }

        /// <summary>Brings the workbook's window to the front.</summary>
        public void Activate()
        {
            Application.Windows.Items.Remove(Window);
            Application.Windows.Items.Insert(0, Window);
        }
    }

    public class Windows : OneBasedList<Window> { }

    public class Window
    {
        public bool Visible { get; set; }
    }
}

namespace EVRAZO.Excel
{
    public class Application : Microsoft.Office.Interop.Excel.Application { }
}
