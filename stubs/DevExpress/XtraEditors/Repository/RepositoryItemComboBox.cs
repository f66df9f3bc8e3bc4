// Stand-in for DevExpress.XtraEditors.Repository.RepositoryItemComboBox: a combo editor's
// settings; its Items are the combo's list.
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemComboBox : RepositoryItemTextEdit
    {
        public ComboBoxItemCollection Items { get; } = new ComboBoxItemCollection();
    }
}
