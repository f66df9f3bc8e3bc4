// Stand-in for C1.Win.C1List.C1List: a list of its data source's rows (a column per field of the
// source); in CheckBox selection mode each row has a check box, and a checked row is a selected one.
using System.ComponentModel;
using System.Data;
using System.Windows.Forms;
using C1.Win.C1TrueDBGrid;

namespace C1.Win.C1List
{
    public class C1List : CheckedListBox
    {
        private readonly C1DataColumnCollection columns = new C1DataColumnCollection();

        public C1List()
        {
            Splits = new SplitCollection(columns);
            CheckOnClick = true;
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

        public SplitCollection Splits { get; }

        public new SelectionModeEnum SelectionMode { get; set; } = SelectionModeEnum.One;

        public int ListCount => Items.Count;

        /// <summary>Whether the row is picked: in CheckBox mode, whether it is checked.</summary>
        public new bool GetSelected(int index) =>
            SelectionMode == SelectionModeEnum.CheckBox ? GetItemChecked(index) : base.GetSelected(index);

        /// <summary>The index of the current row.</summary>
        public int Row
        {
            get => SelectedIndex;
            set => SelectedIndex = value;
        }

        // The look of the list, kept as set.
        public char AddItemSeparator { get; set; }
        public string Caption { get; set; }
        public int CaptionHeight { get; set; }
        public int ColumnCaptionHeight { get; set; }
        public int ColumnFooterHeight { get; set; }
        public bool ColumnHeaders { get; set; }
        public System.Drawing.Color DeadAreaBackColor { get; set; }
        public bool ExtendRightColumn { get; set; }
        public long MatchEntryTimeout { get; set; }
        public GridLines RowDivider { get; } = new GridLines();
        public System.Drawing.Color RowSubDividerColor { get; set; }
    }
}
