// Stand-in for DevExpress.XtraGrid.Views.Base.BaseView (continued): a detail view knows the view
// and the master row it was opened from.
namespace DevExpress.XtraGrid.Views.Base
{
    public partial class BaseView
    {
        public BaseView ParentView { get; internal set; }

        public int SourceRowHandle { get; internal set; } = GridControl.InvalidRowHandle;

        public bool IsDetailView => ParentView != null;
    }
}
