// Stands in for the DotNetBar bar manager (DevComponents.DotNetBar.DotNetBarManager, DockSite, BaseItem): reads the
// bar definition named by DefinitionName (plain XML embedded in the form's assembly) and builds menus and tool bars.
// Format: <bars><bar name="…" dock="top|bottom|left|right" menu="true"><item name="…" text="…" [type="textbox"]
// [begingroup="true"]><item …/></item></bar></bars>
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using System.Xml.Linq;

namespace DevComponents.DotNetBar
{
    public enum eShortcut { CtrlA, CtrlC, CtrlV, CtrlX, CtrlZ, Del, F1, Ins }
    public enum eDotNetBarStyle { Office2003 }

    public class PopupOpenEventArgs : EventArgs { }

    public class ColorScheme
    {
        public Color BarBackground { get; set; }
        public Color BarBackground2 { get; set; }
        public int DockSiteBackColorGradientAngle { get; set; }
        public Color TabBackground { get; set; } = SystemColors.Control;
        public Color TabBackground2 { get; set; } = SystemColors.Control;
        public Color TabBorder { get; set; } = SystemColors.ControlDark;
        public Color TabItemBackground { get; set; }
        public Color TabItemBackground2 { get; set; }
        public Color TabItemBorder { get; set; }
        public Color TabItemBorderDark { get; set; }
        public Color TabItemBorderLight { get; set; }
        public Color TabItemHotBackground { get; set; }
        public Color TabItemHotBackground2 { get; set; }
        public Color TabItemHotBorder { get; set; }
        public Color TabItemHotBorderDark { get; set; }
        public Color TabItemHotBorderLight { get; set; }
        public Color TabItemSelectedBackground { get; set; }
        public Color TabItemSelectedBackground2 { get; set; }
        public Color TabItemSelectedBorder { get; set; }
        public Color TabItemSelectedBorderDark { get; set; }
        public Color TabItemSelectedBorderLight { get; set; }
        public Color TabItemSelectedText { get; set; } = SystemColors.ControlText;
        public Color TabPanelBackground { get; set; } = SystemColors.Window;
        public Color TabPanelBackground2 { get; set; } = SystemColors.Window;
        public Color TabPanelBorder { get; set; } = SystemColors.ControlDark;
    }

    /// <summary>Holds the bars that its manager docks on one side of the form.</summary>
    public class DockSite : Control
    {
        public byte BackgroundImageAlpha { get; set; } = 255;
        public object DocumentDockContainer { get; set; }
        public bool NeedsLayout { get; set; }
    }

    /// <summary>A bar item: a menu entry, tool bar button or box shown by a WinForms ToolStripItem.</summary>
    public class BaseItem
    {
        internal readonly ToolStripItem Strip;
        internal BaseItem(ToolStripItem strip) { Strip = strip; }
        public string Name => Strip.Name;
        public string Text { get => Strip.Text; set => Strip.Text = value; }
        public bool Enabled { get => Strip.Enabled; set => Strip.Enabled = value; }
    }

    public class TextBoxItem : BaseItem
    {
        internal TextBoxItem(ToolStripTextBox box) : base(box) { }
        public string ControlText { get => Strip.Text; set => Strip.Text = value; }
    }

    public class DotNetBarManager : Component
    {
        readonly List<BaseItem> items = new List<BaseItem>();
        Form parentForm;
        bool loaded;

        public DotNetBarManager(IContainer container) { container?.Add(this); }

        public List<eShortcut> AutoDispatchShortcuts { get; } = new List<eShortcut>();
        public DockSite TopDockSite { get; set; }
        public DockSite BottomDockSite { get; set; }
        public DockSite LeftDockSite { get; set; }
        public DockSite RightDockSite { get; set; }
        public string DefinitionName { get; set; }
        public string LicenseKey { get; set; }
        public eDotNetBarStyle Style { get; set; }
        public bool ThemeAware { get; set; }
        public bool UseGlobalColorScheme { get; set; }
        public ColorScheme ColorScheme { get; } = new ColorScheme();

        public event EventHandler ItemClick;
        public event EventHandler<PopupOpenEventArgs> PopupOpen;
        public event MouseEventHandler MouseDown;

        public Form ParentForm
        {
            get => parentForm;
            set { parentForm = value; if (value != null) value.HandleCreated += (s, e) => Load(); }
        }

        public BaseItem GetItem(string name) { Load(); return items.Find(i => i.Name == name); }

        public ArrayList GetItems(string name) { Load(); return new ArrayList(items.FindAll(i => i.Name == name)); }

        // Built on first need: the designer sets the dock sites after ParentForm.
        void Load()
        {
            if (loaded || parentForm == null || DefinitionName == null) return;
            loaded = true;
            var asm = parentForm.GetType().Assembly;
            string res = asm.GetManifestResourceNames().FirstOrDefault(n => n == DefinitionName || n.EndsWith("." + DefinitionName));
            if (res == null) throw new InvalidOperationException("Bar definition " + DefinitionName + " is not embedded in " + asm.GetName().Name);
            XElement root;
            using (var s = asm.GetManifestResourceStream(res)) root = XElement.Load(s);
            foreach (var bar in root.Elements("bar")) AddBar(bar);
        }

        void AddBar(XElement bar)
        {
            string dock = (string)bar.Attribute("dock") ?? "top";
            bool menu = (bool?)bar.Attribute("menu") ?? false;
            DockSite site = dock == "bottom" ? BottomDockSite : dock == "left" ? LeftDockSite : dock == "right" ? RightDockSite : TopDockSite;
            ToolStrip strip = menu ? new MenuStrip() : new ToolStrip { GripStyle = ToolStripGripStyle.Hidden };
            strip.Name = (string)bar.Attribute("name");
            strip.Dock = dock == "bottom" ? DockStyle.Bottom : dock == "left" ? DockStyle.Left : dock == "right" ? DockStyle.Right : DockStyle.Top;
            if (!UseGlobalColorScheme && !ColorScheme.BarBackground.IsEmpty) strip.BackColor = ColorScheme.BarBackground;
            strip.MouseDown += (s, e) => MouseDown?.Invoke(this, e);
            AddItems(strip.Items, bar, menu);
            site.Controls.Add(strip);
            strip.BringToFront();
            bool across = strip.Dock == DockStyle.Top || strip.Dock == DockStyle.Bottom;
            int size = site.Controls.Cast<Control>().Sum(c => across ? c.Height : c.Width);
            if (across) site.Height = size; else site.Width = size;
            if (menu && parentForm.MainMenuStrip == null) parentForm.MainMenuStrip = (MenuStrip)strip;
        }

        void AddItems(ToolStripItemCollection into, XElement parent, bool menu)
        {
            foreach (var x in parent.Elements("item"))
            {
                if ((bool?)x.Attribute("begingroup") == true) into.Add(new ToolStripSeparator());
                bool hasSubs = x.Elements("item").Any();
                ToolStripItem t = (string)x.Attribute("type") == "textbox" ? new ToolStripTextBox()
                    : menu ? new ToolStripMenuItem()
                    : hasSubs ? new ToolStripDropDownButton() : (ToolStripItem)new ToolStripButton();
                t.Name = (string)x.Attribute("name");
                t.Text = (string)x.Attribute("text");
                BaseItem item = t is ToolStripTextBox box ? new TextBoxItem(box) : new BaseItem(t);
                items.Add(item);
                if (hasSubs && t is ToolStripDropDownItem drop)
                {
                    AddItems(drop.DropDownItems, x, true);
                    drop.DropDownOpening += (s, e) => PopupOpen?.Invoke(item, new PopupOpenEventArgs());
                }
                else t.Click += (s, e) => ItemClick?.Invoke(item, EventArgs.Empty);
                into.Add(t);
            }
        }
    }
}
