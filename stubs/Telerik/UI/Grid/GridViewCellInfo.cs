// Stands in for Telerik.WinControls.UI.GridViewCellInfo: one cell of a row. Its value takes the
// type of its column (text, decimal, date, check) and shows at once in the grid; in a bound row it
// is the bound object's property.
using System;
using System.ComponentModel;
using System.Globalization;

namespace Telerik.WinControls.UI
{
    public class GridViewCellInfo
    {
        private readonly GridViewRowInfo row;
        private readonly int column;
        private object value;

        internal GridViewCellInfo(GridViewRowInfo row, int column)
        {
            this.row = row;
            this.column = column;
        }

        public object Value
        {
            get
            {
                PropertyDescriptor property = BoundProperty();
                return property != null ? Column.Convert(property.GetValue(row.DataBoundItem)) : value;
            }
            set
            {
                Store(value);
                row.Template.Owner.CellChanged(row, column);
            }
        }

        private GridViewDataColumn Column => column < row.Template.Columns.Count ? row.Template.Columns[column] : null;

        private PropertyDescriptor BoundProperty()
        {
            if (row.DataBoundItem == null || Column?.FieldName == null)
                return null;
            return TypeDescriptor.GetProperties(row.DataBoundItem)[Column.FieldName];
        }

        /// <summary>Keeps a value without showing it again (it came from the grid, or the row is not shown yet).</summary>
        internal void Store(object newValue)
        {
            GridViewDataColumn owner = Column;
            newValue = owner == null ? newValue : owner.Convert(newValue);
            PropertyDescriptor property = BoundProperty();
            if (property == null)
                value = newValue;
            else if (!property.IsReadOnly)
                property.SetValue(row.DataBoundItem, To(newValue, property.PropertyType));
        }

        private static object To(object value, Type type)
        {
            if (value == null || value is DBNull)
                return null;
            Type target = Nullable.GetUnderlyingType(type) ?? type;
            return target.IsInstanceOfType(value) ? value : System.Convert.ChangeType(value, target, CultureInfo.CurrentCulture);
        }
    }
}
