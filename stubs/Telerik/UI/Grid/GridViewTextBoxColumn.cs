// Stands in for Telerik.WinControls.UI.GridViewTextBoxColumn: a column of text.
using System;
using System.Globalization;
using System.Windows.Forms;

namespace Telerik.WinControls.UI
{
    /// <summary>
    /// Turns each value other than null or DBNull into current-culture text.
    /// </summary>
    public class GridViewTextBoxColumn : GridViewDataColumn
    {
        internal override object Convert(object value)
        {
            return value == null || value is DBNull ? value : System.Convert.ToString(value, CultureInfo.CurrentCulture);
        }

        internal override DataGridViewColumn NewViewColumn() => new DataGridViewTextBoxColumn { ValueType = typeof(string) };
    }
}
