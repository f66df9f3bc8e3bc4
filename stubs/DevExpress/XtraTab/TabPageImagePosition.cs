// Stand-in for DevExpress.XtraTab.TabPageImagePosition.
namespace DevExpress.XtraTab
{
    public enum TabPageImagePosition { None, Near, Far, Center, Top }
}
