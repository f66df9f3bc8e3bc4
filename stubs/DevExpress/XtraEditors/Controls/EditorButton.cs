// Stand-in for DevExpress.XtraEditors.Controls.EditorButton: a button drawn inside an editor; the
// stand-in editors draw their own drop-down button.
namespace DevExpress.XtraEditors.Controls
{
    public class EditorButton
    {
        public EditorButton(ButtonPredefines kind)
        {
            Kind = kind;
        }

        public EditorButton(ButtonPredefines kind, string caption, int width, bool enabled, bool visible, bool isLeft, ImageLocation imageLocation,
            System.Drawing.Image image, DevExpress.Utils.KeyShortcut shortcut, DevExpress.Utils.AppearanceObject appearance, string toolTip,
            object tag, object superTip, bool enableImageTransparency) : this(kind)
        {
            Caption = caption;
            Image = image;
        }

        public ButtonPredefines Kind { get; }
        public string Caption { get; }
        public System.Drawing.Image Image { get; }
    }
}
