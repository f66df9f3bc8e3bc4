// Stand-in for C1.Win.C1List.C1Combo: a ComboBox that lists its data source's rows, with the
// ComponentOne column and split members the project calls (a column per field of the source).
using System.ComponentModel;
using System.Data;
using System.Windows.Forms;
using C1.Win.C1TrueDBGrid;

namespace C1.Win.C1List
{
    public class C1Combo : ComboBox
    {
        private readonly C1DataColumnCollection columns = new C1DataColumnCollection();

        public C1Combo()
        {
            Splits = new SplitCollection(columns);
        }

        protected override void OnDataSourceChanged(System.EventArgs e)
        {
            base.OnDataSourceChanged(e);
            columns.Clear();
            PropertyDescriptorCollection fields = DataSource is DataTable table
                ? ((ITypedList)table.DefaultView).GetItemProperties(null)
                : (DataSource is ITypedList typed ? typed.GetItemProperties(null) : null);
            if (fields != null)
                foreach (PropertyDescriptor field in fields)
                    columns.Add(new C1DataColumn(field.Name, field.Name) { List = this });
        }

        public C1DataColumnCollection Columns => columns;

        public SplitCollection Splits { get; }

        public DropdownPositionEnum DropdownPosition { get; set; }

        public bool ExtendRightColumn { get; set; }

        /// <summary>The value member of the current row; a value given in another numeric type
        /// than the source's (-1 for a decimal column) finds its row too.</summary>
        public new object SelectedValue
        {
            get => base.SelectedValue;
            set
            {
                System.Type type = DataManager?.GetItemProperties().Find(ValueMember, true)?.PropertyType;
                if (type != null && value is System.IConvertible && !type.IsInstanceOfType(value))
                {
                    try { value = System.Convert.ChangeType(value, System.Nullable.GetUnderlyingType(type) ?? type); }
                    catch (System.FormatException) { }
                }
                base.SelectedValue = value;
            }
        }

        public bool AutoCompletion { get; set; }

        public bool AutoDropDown { get; set; }

        /// <summary>The index of the current row of the list.</summary>
        public int Row
        {
            get => SelectedIndex;
            set => SelectedIndex = value;
        }

        /// <summary>Removes a row the code added; a bound combo's rows come from its source, and
        /// an index past the rows is refused.</summary>
        public void RemoveItem(int index)
        {
            Items.RemoveAt(index);
        }
    }
}
