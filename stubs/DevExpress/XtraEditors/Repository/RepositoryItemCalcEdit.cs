// Stand-in for DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit: the settings of a grid
// column's calculator editor.
namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemCalcEdit : RepositoryItemTextEdit
    {
    }
}
