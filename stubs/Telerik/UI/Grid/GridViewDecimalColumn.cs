// Stands in for Telerik.WinControls.UI.GridViewDecimalColumn: a column of decimal numbers; text is
// read in the current culture.
using System;
using System.Globalization;
using System.Windows.Forms;

namespace Telerik.WinControls.UI
{
    public class GridViewDecimalColumn : GridViewDataColumn
    {
        internal override object Convert(object value)
        {
            if (value == null || value is DBNull || value is decimal)
                return value;
            if (value is string text && text.Trim().Length == 0)
                return null;
            return System.Convert.ToDecimal(value, CultureInfo.CurrentCulture);
        }

        internal override DataGridViewColumn NewViewColumn() => new DataGridViewTextBoxColumn { ValueType = typeof(decimal) };
    }
}
