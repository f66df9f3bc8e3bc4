// Stands in for Telerik.WinControls.UI.GridViewMaskBoxColumn: a column edited through a mask; it
// keeps the values as given.
using System.Windows.Forms;

namespace Telerik.WinControls.UI
{
    public class GridViewMaskBoxColumn : GridViewDataColumn
    {
        public MaskType MaskType { get; set; }

        internal override DataGridViewColumn NewViewColumn() => new DataGridViewTextBoxColumn();
    }
}
