// Stands in for Telerik.WinControls.UI.GridViewCommandColumn: a column of buttons; a click raises
// the grid's CommandCellClick.
using System.Windows.Forms;

namespace Telerik.WinControls.UI
{
    public class GridViewCommandColumn : GridViewDataColumn
    {
        private string defaultText;
        private bool useDefaultText;

        public string DefaultText { get => defaultText; set { defaultText = value; Apply(); } }

        public bool UseDefaultText { get => useDefaultText; set { useDefaultText = value; Apply(); } }

        internal override DataGridViewColumn NewViewColumn() => new DataGridViewButtonColumn();

        protected override void ApplyMore()
        {
            var column = (DataGridViewButtonColumn)ViewColumn;
            column.Text = defaultText;
            column.UseColumnTextForButtonValue = useDefaultText;
        }
    }
}
