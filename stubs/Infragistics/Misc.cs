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
    /// A button that shows its container's control below itself until the user leaves it.
    /// </summary>
    public class UltraDropDownButton : Button
    {
        ToolStripDropDown DropDown_Obj;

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
            if (DropDown_Obj == null)
            {
                popup.Visible = true;
                DropDown_Obj = new ToolStripDropDown { Padding = Padding.Empty };
                DropDown_Obj.Items.Add(new ToolStripControlHost(popup) { AutoSize = false, Size = popup.Size, Margin = Padding.Empty });
            }
            DropDown_Obj.Show(this, new Point(0, Height));
        }
    }
}
