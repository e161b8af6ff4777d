// Stand-in for the DevComponents DotNetBar controls that come with the FastReport renderer: the tool bar
// button with a drop-down of sub-items (a ToolStripMenuItem, so it sits in the preview's ToolStrip) and
// the wizard control that 017's preview form declares.
using System.Drawing;
using System.Windows.Forms;

namespace FastReport.DevComponents.DotNetBar
{
    public enum eButtonStyle { Default, TextOnlyAlways, ImageAndText }
    public enum eCornerType { Inherit, Square, Rounded, Diagonal }
    public enum eStyleBorderType { None, Solid, Dash, Dot, DashDot, DashDotDot, Double, Etched, Raised }
    public enum eStyleTextAlignment { Near, Center, Far }
    public enum eColorSchemePart { None }

    public class ButtonItem : ToolStripMenuItem
    {
        public ButtonItem() { }
        public ButtonItem(string name) { Name = name; Text = name; }
        public ButtonItem(string name, string text) { Name = name; Text = text; }

        public eButtonStyle ButtonStyle
        {
            get { return DisplayStyle == ToolStripItemDisplayStyle.Text ? eButtonStyle.TextOnlyAlways : eButtonStyle.ImageAndText; }
            set { DisplayStyle = value == eButtonStyle.TextOnlyAlways ? ToolStripItemDisplayStyle.Text : ToolStripItemDisplayStyle.ImageAndText; }
        }

        // The sub-items open on a click of the button.
        public bool AutoExpandOnClick { get; set; }
        public ToolStripItemCollection SubItems { get { return DropDownItems; } }
    }

    public class ElementStyle
    {
        public eCornerType CornerType { get; set; }
        public Color BackColor { get; set; }
        public int BackColorGradientAngle { get; set; }
        public eStyleBorderType BorderBottom { get; set; }
        public int BorderBottomWidth { get; set; }
        public Color BorderColor { get; set; }
        public int BorderLeftWidth { get; set; }
        public int BorderRightWidth { get; set; }
        public int BorderTopWidth { get; set; }
        public eStyleTextAlignment TextAlignment { get; set; }
        public eColorSchemePart TextColorSchemePart { get; set; }
    }

    public class Wizard : UserControl
    {
        public string CancelButtonText { get; set; } = "Cancel";
        public int FinishButtonTabIndex { get; set; }
        public ElementStyle FooterStyle { get; } = new ElementStyle();
        public ElementStyle HeaderStyle { get; } = new ElementStyle();
        public Font HeaderCaptionFont { get; set; }
        public Font HeaderDescriptionFont { get; set; }
        public int HeaderDescriptionIndent { get; set; }
    }
}
