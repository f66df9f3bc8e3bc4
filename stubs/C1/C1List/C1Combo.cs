// Stand-in for C1.Win.C1List.C1Combo: a ComboBox that lists its data source's rows, with the
// ComponentOne column and split members the project calls (a column per field of the source).
using System.ComponentModel;
using System.Data;
using System.Windows.Forms;
using C1.Win.C1TrueDBGrid;

namespace C1.Win.C1List
{
    public class C1Combo : ComboBox, ISupportInitialize
    {
        private readonly C1DataColumnCollection columns = new C1DataColumnCollection();

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }

        public C1Combo()
        {
            Splits = new SplitCollection(columns);
            DropDown += (s, e) => BeforeOpen?.Invoke(this, new CancelEventArgs());
            DropDownClosed += (s, e) => Close?.Invoke(this, e);
            // The combo writes its value into the bound row itself (OnSelectedIndexChanged); Mono's
            // binding would also write back the value it shows as the form validates its controls.
            DataBindings.CollectionChanged += (s, e) =>
            {
                if (e.Element is Binding binding && binding.PropertyName == "SelectedValue")
                    binding.DataSourceUpdateMode = DataSourceUpdateMode.Never;
            };
        }

        /// <summary>Raised as the list opens (it opens whatever the handler says).</summary>
        public event CancelEventHandler BeforeOpen;

        /// <summary>Raised as the list closes.</summary>
        public event CloseEventHandler Close;

        /// <summary>Whether the list only picks (DropdownList) or also takes typed text.</summary>
        public ComboStyleEnum ComboStyle
        {
            get => DropDownStyle == ComboBoxStyle.DropDownList ? ComboStyleEnum.DropdownList : ComboStyleEnum.DropdownCombo;
            set => DropDownStyle = value == ComboStyleEnum.DropdownList ? ComboBoxStyle.DropDownList : ComboBoxStyle.DropDown;
        }

        // The look of the list and its editor, kept as set.
        public char AddItemSeparator { get; set; }
        public bool AutoSelect { get; set; }
        public string Caption { get; set; }
        public int CaptionHeight { get; set; }
        public CharacterCasing CharacterCasing { get; set; }
        public int ColumnCaptionHeight { get; set; }
        public int ColumnFooterHeight { get; set; }
        public int ContentHeight { get; set; }
        public System.Drawing.Color DeadAreaBackColor { get; set; }
        public System.Drawing.Color EditorBackColor { get; set; }
        public System.Drawing.Font EditorFont { get; set; }
        public System.Drawing.Color EditorForeColor { get; set; }
        public int EditorHeight { get; set; }
        public System.Collections.Generic.List<System.Drawing.Image> Images { get; } = new System.Collections.Generic.List<System.Drawing.Image>();
        public long MatchEntryTimeout { get; set; }
        public Cursor MouseCursor { get; set; }
        public string PropBag { get; set; }
        public GridLines RowDivider { get; } = new GridLines();
        public System.Drawing.Color RowSubDividerColor { get; set; }
        public VisualStyle VisualStyle { get; set; }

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

        /// <summary>Raised when another row of the list becomes the current one.</summary>
        public event System.EventHandler RowChange;

        // Set while the list is left with no row: the index then reads once as the list's position.
        private bool semLinha;

        /// <summary>The index of the current row of the list; -1, none.</summary>
        public override int SelectedIndex
        {
            get
            {
                if (!semLinha)
                    return base.SelectedIndex;
                semLinha = false;
                return DataManager.Position;
            }
        }

        /// <summary>
        /// A value that is not in the list leaves the combo with no row, as ComponentOne's does: Mono's
        /// ListControl would move the list's CurrencyManager to the index -1, which it takes as the
        /// first row, and the combo with it, unless the index it compares with the position reads as
        /// the position. A row picked or set by the code writes its value into the combo's bound row
        /// at once, as the C1TextBox's text does, also before the combo is first shown.
        /// </summary>
        protected override void OnSelectedIndexChanged(System.EventArgs e)
        {
            semLinha = DataManager != null && SelectedIndex == -1;
            base.OnSelectedIndexChanged(e);
            semLinha = false;
            foreach (Binding binding in DataBindings)
                if (SelectedIndex >= 0 && binding.PropertyName == "SelectedValue" && binding.BindingManagerBase?.Position >= 0)
                {
                    object row = binding.BindingManagerBase.Current;
                    PropertyDescriptor field = TypeDescriptor.GetProperties(row).Find(binding.BindingMemberInfo.BindingField, true);
                    if (field != null && System.Convert.ToString(field.GetValue(row)) != System.Convert.ToString(SelectedValue))
                        field.SetValue(row, SelectedValue);
                }
            RowChange?.Invoke(this, e);
            SelChange?.Invoke(this, new CancelEventArgs());
        }

        /// <summary>Empties the list: a bound combo lets go of its source.</summary>
        public void ClearItems()
        {
            if (DataSource != null)
                DataSource = null;
            else
                Items.Clear();
        }

        public bool AllowColMove { get; set; }

        public C1DataColumnCollection Columns => columns;

        public SplitCollection Splits { get; }

        public DropdownPositionEnum DropdownPosition { get; set; }

        public new FlatModeEnum FlatStyle { get; set; }

        /// <summary>Raised as another item is picked.</summary>
        public event CancelEventHandler SelChange;

        public bool ExtendRightColumn { get; set; }

        /// <summary>The value member of the current row; a value given in another numeric type
        /// than the source's (-1 for a decimal column) finds its row too.</summary>
        public new object SelectedValue
        {
            get => base.SelectedValue;
            set
            {
                System.Type type = DataManager?.GetItemProperties().Find(ValueMember, true)?.PropertyType;
                if (type != null && value is System.IConvertible && !(value is System.DBNull) && !type.IsInstanceOfType(value))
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
