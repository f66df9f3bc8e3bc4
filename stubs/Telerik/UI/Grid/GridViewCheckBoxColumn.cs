// Stands in for Telerik.WinControls.UI.GridViewCheckBoxColumn: a column of check boxes (bool).
using System;
using System.Windows.Forms;

namespace Telerik.WinControls.UI
{
    public class GridViewCheckBoxColumn : GridViewDataColumn
    {
        internal override object Convert(object value)
        {
            return value == null || value is DBNull || value is bool ? value : System.Convert.ToBoolean(value);
        }

        internal override DataGridViewColumn NewViewColumn() => new DataGridViewCheckBoxColumn { ValueType = typeof(bool) };
    }
}
