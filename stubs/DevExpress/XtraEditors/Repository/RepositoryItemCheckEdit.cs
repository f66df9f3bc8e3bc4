// Stand-in for DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit: a check box cell editor.
namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemCheckEdit : RepositoryItem
    {
    }
}
