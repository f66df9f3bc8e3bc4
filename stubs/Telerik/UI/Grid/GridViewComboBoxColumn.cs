// Stands in for Telerik.WinControls.UI.GridViewComboBoxColumn: a column whose cells hold a value of
// its list and show that entry's display text.
using System.Windows.Forms;

namespace Telerik.WinControls.UI
{
    public class GridViewComboBoxColumn : GridViewDataColumn
    {
        private object dataSource;
        private string displayMember, valueMember;

        public object DataSource { get => dataSource; set { dataSource = value; Apply(); } }

        public string DisplayMember { get => displayMember; set { displayMember = value; Apply(); } }

        public string ValueMember { get => valueMember; set { valueMember = value; Apply(); } }

        internal override DataGridViewColumn NewViewColumn() => new DataGridViewComboBoxColumn();

        protected override void ApplyMore()
        {
            var column = (DataGridViewComboBoxColumn)ViewColumn;
            column.DisplayMember = displayMember;
            column.ValueMember = valueMember;
            column.DataSource = dataSource;
        }
    }
}
