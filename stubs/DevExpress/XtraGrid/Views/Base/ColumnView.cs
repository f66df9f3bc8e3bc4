// Stand-in for DevExpress.XtraGrid.Views.Base.ColumnView: the base of the views that show rows
// in columns; a GridView repaints a row when asked.
namespace DevExpress.XtraGrid.Views.Base
{
    public abstract class ColumnView : BaseView
    {
        public abstract void RefreshRow(int rowHandle);
    }
}
