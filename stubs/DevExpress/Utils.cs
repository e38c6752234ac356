// Stands in for the DevExpress WinForms controls: DevExpress.Utils (appearance objects, text
// alignment enums, FlyoutPanel) and DevExpress.LookAndFeel. Appearance and skin settings are kept;
// the controls that own them apply font and colours, the rest is cosmetic and does nothing.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils
{
    public enum HorzAlignment { Default, Near, Center, Far }
    public enum VertAlignment { Default, Top, Center, Bottom }
    public enum WordWrap { Default, Wrap, NoWrap }

    public class AppearanceObject
    {
        Font font;
        Color foreColor, backColor;
        public event EventHandler Changed;
        public AppearanceOptions Options { get; } = new AppearanceOptions();
        public TextOptions TextOptions { get; }
        public AppearanceObject() { TextOptions = new TextOptions(this); }
        public Font Font { get => font; set { font = value; OnChanged(); } }
        public Color ForeColor { get => foreColor; set { foreColor = value; OnChanged(); } }
        public Color BackColor { get => backColor; set { backColor = value; OnChanged(); } }
        internal void OnChanged() => Changed?.Invoke(this, EventArgs.Empty);
    }

    public class AppearanceOptions
    {
        public bool UseFont { get; set; }
        public bool UseForeColor { get; set; }
        public bool UseBackColor { get; set; }
        public bool UseTextOptions { get; set; }
    }

    public class TextOptions
    {
        readonly AppearanceObject owner;
        HorzAlignment hAlignment;
        internal TextOptions(AppearanceObject owner) { this.owner = owner; }
        public HorzAlignment HAlignment { get => hAlignment; set { hAlignment = value; owner.OnChanged(); } }
        public VertAlignment VAlignment { get; set; }
        public WordWrap WordWrap { get; set; }
    }

    public class FormatInfo
    {
        string formatString = "";
        internal event EventHandler Changed;
        public string FormatString { get => formatString; set { formatString = value; Changed?.Invoke(this, EventArgs.Empty); } }
    }

    // A panel that stays hidden until ShowPopup shows it on top of its siblings.
    public class FlyoutPanel : Panel
    {
        public FlyoutPanel() { Visible = false; }
        public void ShowPopup() { Visible = true; BringToFront(); }
        public void HidePopup() { Visible = false; }
    }

    public class FlyoutPanelControl : Panel { }
}

namespace DevExpress.LookAndFeel
{
    public class UserLookAndFeel
    {
        public string SkinName { get; set; } = "";
        public bool UseDefaultLookAndFeel { get; set; } = true;
    }
}
