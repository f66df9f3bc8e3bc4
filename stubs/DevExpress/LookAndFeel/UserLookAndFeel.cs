// Stand-in for DevExpress.LookAndFeel.UserLookAndFeel: the skin of a control, which the stand-in
// controls draw in the plain WinForms style.
namespace DevExpress.LookAndFeel
{
    public class UserLookAndFeel
    {
        public string SkinName { get; set; }
    }
}
