// Stand-in for DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit: a number cell editor;
// Spin is raised when its editor steps up or down.
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemSpinEdit : RepositoryItemTextEdit
    {
        public event SpinEventHandler Spin;

        internal void RaiseSpin(object editor, SpinEventArgs e) => Spin?.Invoke(editor, e);
    }
}
