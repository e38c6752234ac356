// Stands in for the DevExpress WinForms controls: DevExpress.XtraEditors (SimpleButton, PictureEdit,
// CheckedListBoxControl, XtraForm), its Controls and Repository namespaces, on plain WinForms
// controls that keep DevExpress's type names.
using System;
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.LookAndFeel;
using DevExpress.Utils;
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors
{
    public enum ImageLocation { Default, TopCenter, MiddleCenter }
    public enum FormBorderEffect { Default, Shadow }

    public class SimpleButton : Button
    {
        bool allowFocus = true;
        ImageLocation imageLocation;

        public SimpleButton()
        {
            ImageOptions = new SimpleButtonImageOptions(this);
            Appearance.Changed += (s, e) =>
            {
                if (Appearance.Font != null) Font = Appearance.Font;
                if (!Appearance.ForeColor.IsEmpty) ForeColor = Appearance.ForeColor;
            };
        }

        public AppearanceObject Appearance { get; } = new AppearanceObject();
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
        public SimpleButtonImageOptions ImageOptions { get; }
        /// <summary>
        /// ButtonStyle is only stored in this stub; DevExpress paints the button's border according
        /// to it.
        /// </summary>
        public BorderStyles ButtonStyle { get; set; }

        // False makes the button unselectable: a click leaves focus in the control that had it, so
        // keys sent from the Click handler (SendKeys) reach that control.
        public bool AllowFocus
        {
            get => allowFocus;
            set { allowFocus = value; SetStyle(ControlStyles.Selectable, value); }
        }

        public ImageLocation ImageLocation
        {
            get => imageLocation;
            set
            {
                imageLocation = value;
                // Only TopCenter moves the image here; every other value lays the image over the
                // text.
                TextImageRelation = value == ImageLocation.TopCenter ? TextImageRelation.ImageAboveText : TextImageRelation.Overlay;
            }
        }
    }

    // The newer designers set SimpleButton.ImageOptions.Image; it is the button's own Image.
    public class SimpleButtonImageOptions
    {
        readonly SimpleButton owner;
        internal SimpleButtonImageOptions(SimpleButton owner) { this.owner = owner; }
        public System.Drawing.Image Image { get => owner.Image; set => owner.Image = value; }
    }

    /// <summary>
    /// A plain PictureBox here, without DevExpress's editor members such as EditValue or
    /// Properties.
    /// </summary>
    public class PictureEdit : PictureBox { }

    public class XtraForm : Form
    {
        public XtraForm()
        {
            Appearance.Changed += (s, e) =>
            {
                if (!Appearance.BackColor.IsEmpty) BackColor = Appearance.BackColor;
                if (!Appearance.ForeColor.IsEmpty) ForeColor = Appearance.ForeColor;
            };
        }

        public AppearanceObject Appearance { get; } = new AppearanceObject();
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
        /// <summary>
        /// Stored only; no shadow is drawn, unlike DevExpress.
        /// </summary>
        public FormBorderEffect FormBorderEffect { get; set; }
    }

    // A CheckedListBox whose items carry a value, a shown description, a check state and an
    // enabled flag; an item's CheckState and the visible check box are one state.
    public class CheckedListBoxControl : CheckedListBox, ISupportInitialize
    {
        BorderStyles borderStyle;
        internal bool Setting;

        public CheckedListBoxControl()
        {
            Items = new CheckedListBoxItemCollection(this);
            Appearance.Changed += (s, e) =>
            {
                if (Appearance.Font != null) Font = Appearance.Font;
                if (!Appearance.ForeColor.IsEmpty) ForeColor = Appearance.ForeColor;
            };
            ItemCheck += (s, e) =>
            {
                var item = (CheckedListBoxItem)BaseItems[e.Index];
                if (!item.Enabled && !Setting) e.NewValue = e.CurrentValue;
                item.State = e.NewValue;
            };
        }

        public new CheckedListBoxItemCollection Items { get; }
        internal ObjectCollection BaseItems => base.Items;
        public AppearanceObject Appearance { get; } = new AppearanceObject();

        public new BorderStyles BorderStyle
        {
            get => borderStyle;
            set
            {
                borderStyle = value;
                base.BorderStyle = value == BorderStyles.NoBorder ? System.Windows.Forms.BorderStyle.None : System.Windows.Forms.BorderStyle.Fixed3D;
            }
        }

        /// <summary>
        /// Empty here: DevExpress defers layout until EndInit, while this stub applies each change
        /// at once.
        /// </summary>
        public void BeginInit() { }
        public void EndInit() { }
    }
}

namespace DevExpress.XtraEditors.Controls
{
    public enum BorderStyles { Default, NoBorder, Flat, HotFlat, UltraFlat }

    public class ButtonPressedEventArgs : EventArgs { }
    public delegate void ButtonPressedEventHandler(object sender, ButtonPressedEventArgs e);

    public class CheckedListBoxItem
    {
        internal CheckedListBoxControl Owner;
        internal CheckState State;

        public CheckedListBoxItem(object value, string description, CheckState checkState, bool enabled)
        {
            Value = value;
            Description = description;
            State = checkState;
            Enabled = enabled;
        }

        public object Value { get; set; }
        public string Description { get; set; }
        public bool Enabled { get; set; }

        public CheckState CheckState
        {
            get => State;
            set
            {
                State = value;
                if (Owner == null) return;
                Owner.Setting = true;
                try { Owner.SetItemCheckState(Owner.BaseItems.IndexOf(this), value); }
                finally { Owner.Setting = false; }
            }
        }

        public override string ToString() => Description;
    }

    public class CheckedListBoxItemCollection
    {
        readonly CheckedListBoxControl owner;
        internal CheckedListBoxItemCollection(CheckedListBoxControl owner) { this.owner = owner; }
        public int Count => owner.BaseItems.Count;
        public CheckedListBoxItem this[int index] => (CheckedListBoxItem)owner.BaseItems[index];

        public int Add(object value, string description, CheckState checkState, bool enabled)
        {
            return owner.BaseItems.Add(new CheckedListBoxItem(value, description, checkState, enabled) { Owner = owner }, checkState);
        }
    }
}

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItem { }

    // A text cell with a small button at its right edge; a click on the button raises ButtonClick.
    public class RepositoryItemButtonEdit : RepositoryItem
    {
        public event DevExpress.XtraEditors.Controls.ButtonPressedEventHandler ButtonClick;
        internal void OnButtonClick(object sender) => ButtonClick?.Invoke(sender, new DevExpress.XtraEditors.Controls.ButtonPressedEventArgs());
    }
}
