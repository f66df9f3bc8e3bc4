// Stands in for Telerik.WinControls.UI.GridExpandAnimationType: how grid groups open.
namespace Telerik.WinControls.UI
{
    public enum GridExpandAnimationType
    {
        Accordion
    }
}
