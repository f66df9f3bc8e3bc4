// Stand-in for DevExpress.XtraBars.Navigation.ShowDirection.
namespace DevExpress.XtraBars.Navigation
{
    public enum ShowDirection { Default, Up, Down }
}
