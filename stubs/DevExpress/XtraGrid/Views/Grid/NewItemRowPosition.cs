// Stand-in for DevExpress.XtraGrid.Views.Grid.NewItemRowPosition: where a grid offers the row for a new record.
namespace DevExpress.XtraGrid.Views.Grid
{
    public enum NewItemRowPosition { None, Top, Bottom }
}
