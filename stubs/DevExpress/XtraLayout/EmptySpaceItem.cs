// Stand-in for DevExpress.XtraLayout.EmptySpaceItem: a layout cell left empty.
namespace DevExpress.XtraLayout
{
    public class EmptySpaceItem : BaseLayoutItem
    {
    }
}
