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

        public ButtonPredefines Kind { get; }
    }
}
