// Stand-in for DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit: a number cell editor.
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemSpinEdit : RepositoryItemTextEdit
    {
        public event SpinEventHandler Spin;
    }
}
