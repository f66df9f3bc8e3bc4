// Stands in for Telerik.WinControls.UI.GridViewDateTimeColumn: a column of dates; text is read in
// the current culture.
using System;
using System.Globalization;
using System.Windows.Forms;

namespace Telerik.WinControls.UI
{
    public class GridViewDateTimeColumn : GridViewDataColumn
    {
        internal override object Convert(object value)
        {
            if (value == null || value is DBNull || value is DateTime)
                return value;
            if (value is string text && text.Trim().Length == 0)
                return null;
            return System.Convert.ToDateTime(value, CultureInfo.CurrentCulture);
        }

        internal override DataGridViewColumn NewViewColumn()
        {
            // In this stub, date cells are edited as plain text; Telerik edits them with a date
            // picker.
            var column = new DataGridViewTextBoxColumn { ValueType = typeof(DateTime) };
            column.DefaultCellStyle.Format = "d";
            return column;
        }
    }
}
