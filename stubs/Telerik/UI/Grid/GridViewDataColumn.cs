// Stands in for Telerik.WinControls.UI.GridViewDataColumn: a column of a grid, shown as a column of
// the DataGridView beneath; what is set on it shows there.
using System;
using System.Windows.Forms;

namespace Telerik.WinControls.UI
{
    public abstract class GridViewDataColumn
    {
        private string name, headerText, formatString;
        private int width = 100;
        private bool isVisible = true, readOnly;

        internal GridViewTemplate Owner;
        internal DataGridViewColumn ViewColumn;

        public string Name { get => name; set { name = value; Apply(); } }

        public string HeaderText { get => headerText; set { headerText = value; Apply(); } }

        public int Width { get => width; set { width = value; Apply(); } }

        public bool IsVisible { get => isVisible; set { isVisible = value; Apply(); } }

        public bool ReadOnly { get => readOnly; set { readOnly = value; Apply(); } }

        /// <summary>A composite format such as "{0:0.00}".</summary>
        public string FormatString { get => formatString; set { formatString = value; Apply(); } }

        /// <summary>The property of a bound object that the column shows.</summary>
        public string FieldName { get; set; }

        public bool EnableExpressionEditor { get; set; }

        /// <summary>
        /// This stub only keeps TextAlignment and never passes it to the DataGridView column;
        /// Telerik aligns the column's cell text by it.
        /// </summary>
        public System.Drawing.ContentAlignment TextAlignment { get; set; }

        public RadSortOrder SortOrder { get; set; }

        public Export.DisplayFormatType ExcelExportType { get; set; }

        public int Index => Owner == null ? -1 : Owner.Columns.IndexOf(this);

        /// <summary>The value as the column holds it.</summary>
        internal virtual object Convert(object value) => value;

        internal abstract DataGridViewColumn NewViewColumn();

        internal DataGridViewColumn CreateViewColumn()
        {
            ViewColumn = NewViewColumn();
            Apply();
            return ViewColumn;
        }

        internal string Format(object value)
        {
            if (value == null || value is DBNull)
                return "";
            return string.IsNullOrEmpty(formatString) ? value.ToString() : string.Format(formatString, value);
        }

        protected void Apply()
        {
            if (ViewColumn == null)
                return;
            ViewColumn.Name = name;
            ViewColumn.HeaderText = headerText;
            ViewColumn.Width = Math.Max(width, 2);
            ViewColumn.Visible = isVisible;
            ViewColumn.ReadOnly = readOnly;
            if (!string.IsNullOrEmpty(formatString))
                ViewColumn.DefaultCellStyle.Format = formatString.Replace("{0:", "").TrimEnd('}');
            ApplyMore();
        }

        protected virtual void ApplyMore()
        {
        }

        /// <summary>The column a bound grid makes for a property of the given type.</summary>
        internal static GridViewDataColumn For(Type type)
        {
            Type t = Nullable.GetUnderlyingType(type) ?? type;
            if (t == typeof(bool))
                return new GridViewCheckBoxColumn();
            if (t == typeof(DateTime))
                return new GridViewDateTimeColumn();
            if (t == typeof(int) || t == typeof(long) || t == typeof(short) || t == typeof(decimal) || t == typeof(double) || t == typeof(float))
                return new GridViewDecimalColumn();
            return new GridViewTextBoxColumn();
        }
    }
}
