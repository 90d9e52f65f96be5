// Stand-in for Infragistics.Win.Misc: a label, and a drop-down button that shows a control.
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.Misc
{
    public class UltraLabel : Label
    {
    }

    public enum SplitButtonDisplayStyle { Default, DropDownButtonOnly }

    /// <summary>
    /// Holds the control that a drop-down button shows.
    /// </summary>
    public class UltraPopupControlContainer : Component
    {
        public UltraPopupControlContainer(IContainer container)
        {
            container.Add(this);
        }

        public Control PopupControl { get; set; }
    }

    /// <summary>
    /// A button that shows its container's control below itself until the focus leaves it.
    /// </summary>
    public class UltraDropDownButton : Button
    {
        public UIElementButtonStyle ButtonStyle { get; set; }
        public string PopupItemKey { get; set; }
        public UltraPopupControlContainer PopupItemProvider { get; set; }
        public DefaultableBoolean RightAlignPopup { get; set; }
        public bool ShowFocusRect { get; set; }
        public bool ShowOutline { get; set; }
        public SplitButtonDisplayStyle Style { get; set; }
        public DefaultableBoolean UseOsThemes { get; set; }

        protected override void OnClick(System.EventArgs e)
        {
            base.OnClick(e);
            Control popup = PopupItemProvider?.PopupControl;
            if (popup == null) return;
            if (popup.Parent != Parent)
            {
                Parent.Controls.Add(popup);
            }
            popup.Leave -= Popup_Leave;
            popup.Leave += Popup_Leave;
            popup.Location = new Point(Left, Bottom);
            popup.Visible = true;
            popup.BringToFront();
            popup.Focus();
        }

        static void Popup_Leave(object sender, System.EventArgs e)
        {
            ((Control)sender).Visible = false;
        }
    }
}
