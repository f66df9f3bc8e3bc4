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
                    columns.Add(new C1DataColumn(field.Name, field.Name));
        }

        public C1DataColumnCollection Columns => columns;

        public SplitCollection Splits { get; }

        public DropdownPositionEnum DropdownPosition { get; set; }

        public bool ExtendRightColumn { get; set; }
    }
}
