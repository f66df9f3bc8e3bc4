// Stand-in for DevExpress.XtraEditors.LookUpEdit: a drop-down list of the rows of its
// Properties.DataSource, showing DisplayMember and giving ValueMember as EditValue. The list is
// read again each time the SqlDataSource behind it is filled; a value not (yet) in the list is
// kept as the EditValue, as it was given.
using System;
using System.Collections;
using System.ComponentModel;
using System.Globalization;
using System.Windows.Forms;
using DevExpress.DataAccess.Sql;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors
{
    public class LookUpEdit : ComboBox
    {
        private object editValue;
        private bool loading;
        private SqlDataSource source;

        public LookUpEdit() : this(new RepositoryItemLookUpEdit()) { }

        /// <summary>An editor on settings it shares: a grid cell's, on its column's repository item.</summary>
        internal LookUpEdit(RepositoryItemLookUpEdit properties)
        {
            DropDownStyle = ComboBoxStyle.DropDownList;
            Properties = properties;
            Properties.DataSourceChanged += Watch;
            Watch(this, EventArgs.Empty);
        }

        public RepositoryItemLookUpEdit Properties { get; }

        public event EventHandler EditValueChanged;

        public object EditValue
        {
            get => editValue;
            set
            {
                bool changed = !Equals(editValue, value);
                editValue = value;
                Select(value);
                if (changed)
                    EditValueChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        /// <summary>Follows the SqlDataSource the data source reads from, directly or through a BindingSource.</summary>
        private void Watch(object sender, EventArgs e)
        {
            if (source != null)
                source.Filled -= Reload;
            source = SqlDataSource.Behind(Properties.DataSource);
            if (source != null)
                source.Filled += Reload;
            Reload(this, EventArgs.Empty);
        }

        private void Reload(object sender, EventArgs e)
        {
            loading = true;
            BeginUpdate();
            Items.Clear();
            IList rows = SqlDataSource.Rows(Properties.DataSource, "");
            if (rows != null)
            {
                PropertyDescriptorCollection fields = ListBindingHelper.GetListItemProperties(rows);
                PropertyDescriptor value = fields.Find(Properties.ValueMember, true);
                PropertyDescriptor display = fields.Find(Properties.DisplayMember, true) ?? value;
                if (value != null)
                    foreach (object row in rows)
                        Items.Add(new Item(value.GetValue(row), Convert.ToString(display.GetValue(row))));
            }
            EndUpdate();
            Select(editValue);
            loading = false;
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                Properties.DataSourceChanged -= Watch;
                if (source != null)
                    source.Filled -= Reload;
            }
            base.Dispose(disposing);
        }

        /// <summary>A field of the list's row whose ValueMember is the editor's value, or null.</summary>
        public object GetColumnValue(string fieldName)
        {
            IList rows = SqlDataSource.Rows(Properties.DataSource, "");
            if (rows == null)
                return null;
            PropertyDescriptorCollection fields = ListBindingHelper.GetListItemProperties(rows);
            PropertyDescriptor value = fields.Find(Properties.ValueMember, true), field = fields.Find(fieldName, true);
            foreach (object row in rows)
                if (value != null && field != null && Same(value.GetValue(row), editValue))
                    return field.GetValue(row);
            return null;
        }

        /// <summary>Shows the item of that value, or none.</summary>
        private void Select(object value)
        {
            loading = true;
            SelectedIndex = -1;
            for (int i = 0; i < Items.Count; i++)
                if (Same(((Item)Items[i]).Value, value))
                {
                    SelectedIndex = i;
                    break;
                }
            loading = false;
        }

        /// <summary>Values match as numbers where both are numbers (a decimal -1 is the text "-1"), else as text.</summary>
        private static bool Same(object a, object b)
        {
            if (a == null || b == null || a is DBNull || b is DBNull)
                return (a == null || a is DBNull) && (b == null || b is DBNull);
            string x = Convert.ToString(a, CultureInfo.InvariantCulture), y = Convert.ToString(b, CultureInfo.InvariantCulture);
            if (decimal.TryParse(x, NumberStyles.Any, CultureInfo.InvariantCulture, out decimal m) &&
                decimal.TryParse(y, NumberStyles.Any, CultureInfo.InvariantCulture, out decimal n))
                return m == n;
            return x == y;
        }

        protected override void OnSelectedIndexChanged(EventArgs e)
        {
            base.OnSelectedIndexChanged(e);
            if (!loading && SelectedItem is Item item)
            {
                editValue = item.Value;
                EditValueChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        private sealed class Item
        {
            public Item(object value, string text)
            {
                Value = value;
                Text = text;
            }

            public object Value { get; }
            public string Text { get; }
            public override string ToString() => Text;
        }
    }
}
