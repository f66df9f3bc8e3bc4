// Stand-in for DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox: the captions a
// grid column shows for its values.
using System.Collections.Generic;
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemImageComboBox : RepositoryItemTextEdit
    {
        public List<ImageComboBoxItem> Items { get; } = new List<ImageComboBoxItem>();
    }
}
