// Stands in for the DotNetBar balloon tip (DevComponents.DotNetBar.BalloonTip): shows each control's caption and
// text as a WinForms tool tip while the mouse rests on the control.
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    public class BalloonTip : Component
    {
        readonly ToolTip tip = new ToolTip();
        readonly Dictionary<Control, string> captions = new Dictionary<Control, string>();
        readonly Dictionary<Control, string> texts = new Dictionary<Control, string>();
        bool autoClose = true;
        int timeOut = 5;

        public BalloonTip() { ApplyDelay(); }

        public bool AutoClose { get => autoClose; set { autoClose = value; ApplyDelay(); } }
        /// <summary>Seconds the tip stays up when AutoClose is on.</summary>
        public int AutoCloseTimeOut { get => timeOut; set { timeOut = value; ApplyDelay(); } }
        public int InitialDelay { get => tip.InitialDelay; set => tip.InitialDelay = value; }
        public bool ShowAlways { get => tip.ShowAlways; set => tip.ShowAlways = value; }
        public bool ShowCloseButton { get; set; }
        public int DefaultBalloonWidth { get; set; }

        public void SetBalloonCaption(Control control, string caption) { captions[control] = caption; Show(control); }
        public void SetBalloonText(Control control, string text) { texts[control] = text; Show(control); }

        void ApplyDelay() { tip.AutoPopDelay = autoClose && timeOut > 0 ? timeOut * 1000 : short.MaxValue; }

        void Show(Control control)
        {
            captions.TryGetValue(control, out var caption);
            texts.TryGetValue(control, out var text);
            tip.SetToolTip(control, string.IsNullOrEmpty(caption) ? text : string.IsNullOrEmpty(text) ? caption : caption + "\n" + text);
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) tip.Dispose();
            base.Dispose(disposing);
        }
    }
}
