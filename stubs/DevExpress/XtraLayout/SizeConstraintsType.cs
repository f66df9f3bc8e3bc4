// Stand-in for DevExpress.XtraLayout.SizeConstraintsType: how a layout cell's size is bounded.
namespace DevExpress.XtraLayout
{
    public enum SizeConstraintsType { Default, SupportHorzAlignment, Custom }
}
