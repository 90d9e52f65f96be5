// Stand-in for Infragistics.Win: the appearance and enums the CheckBox Managers' designers set.
using System;
using System.ComponentModel;

namespace Infragistics.Win
{
    public enum DefaultableBoolean { Default, True, False }

    public enum VAlign { Default, Top, Middle, Bottom }

    public enum UIElementButtonStyle { Default, Button3D }

    /// <summary>
    /// How an item or column looks; Image is an image index of the owner's ImageList.
    /// </summary>
    public class Appearance
    {
        object _Image;
        public object Image
        {
            get { return _Image; }
            set { _Image = value; Changed?.Invoke(this, EventArgs.Empty); }
        }

        public VAlign ImageVAlign { get; set; }
        public string TextHAlignAsString { get; set; }

        internal event EventHandler Changed;
    }
}

namespace Infragistics.Win.AppStyling.Runtime
{
    /// <summary>
    /// Applies no style: the controls keep the look of System.Windows.Forms.
    /// </summary>
    public class AppStylistRuntime : Component
    {
        public AppStylistRuntime(IContainer container)
        {
            container.Add(this);
        }
    }
}
