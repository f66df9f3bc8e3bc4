// Stand-in for DevExpress.XtraTab.Buttons.CustomHeaderButton: a button of a tab control's header,
// kept as set.
namespace DevExpress.XtraTab.Buttons
{
    public class CustomHeaderButton
    {
    }
}
