// Stand-in for DevExpress.XtraGrid.GridControl: a DataGridView that shows the rows of its
// DataSource/DataMember through its main GridView: the view's visible columns in order, the
// records sorted and grouped by the view's sort columns (group rows carry the group summaries),
// and a footer row with the columns' summaries. It lays the rows out again whenever the
// SqlDataSource it shows is filled. A master row opens its detail (GridControl.Detail.cs); a
// cell is edited in its column's editor (GridControl.Edit.cs).
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.DataAccess.Sql;
using DevExpress.LookAndFeel;
using DevExpress.Utils;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Base;
using DevExpress.XtraGrid.Views.Grid;
using DevExpress.XtraGrid.Views.Grid.ViewInfo;

namespace DevExpress.XtraGrid
{
    public partial class GridControl : DataGridView
    {
        public const int InvalidRowHandle = int.MinValue;

        private object dataSource;
        private string dataMember = "";
        private BaseView mainView;
        private SqlDataSource watched;
        private PropertyDescriptorCollection fields = PropertyDescriptorCollection.Empty;
        private int groups;

        /// <summary>
        /// This stub builds on a WinForms DataGridView, unlike the DevExpress GridControl, which is
        /// not one. It turns off that control's own cell editing, row adding, deleting and
        /// resizing, and its row headers, and selects whole rows. Cells are edited only through the
        /// column editors that the Edit part of this class opens over them.
        /// </summary>
        public GridControl()
        {
            ReadOnly = true;
            AllowUserToAddRows = false;
            AllowUserToDeleteRows = false;
            AllowUserToResizeRows = false;
            RowHeadersVisible = false;
            SelectionMode = DataGridViewSelectionMode.FullRowSelect;
        }

        public new object DataSource
        {
            get => dataSource;
            set
            {
                if (dataSource is BindingSource old)
                    old.ListChanged -= Relisted;
                dataSource = value;
                if (dataSource is BindingSource binding)
                    binding.ListChanged += Relisted;
                Rebuild();
            }
        }

        public new string DataMember
        {
            get => dataMember;
            set
            {
                dataMember = value ?? "";
                Rebuild();
            }
        }

        public BaseView MainView
        {
            get => mainView;
            set
            {
                mainView = value;
                Rebuild();
            }
        }

        public List<BaseView> ViewCollection { get; } = new List<BaseView>();
        public GridLevelTree LevelTree { get; } = new GridLevelTree();
        public EmbeddedNavigator EmbeddedNavigator { get; } = new EmbeddedNavigator();
        public DevExpress.XtraEditors.Repository.RepositoryItemCollection RepositoryItems { get; } = new DevExpress.XtraEditors.Repository.RepositoryItemCollection();
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();

        /// <summary>Printing is always at hand: PrintableComponentLink prints the grid.</summary>
        public bool IsPrintingAvailable => true;

        internal GridColumn[] ShownColumns { get; private set; } = new GridColumn[0];
        internal List<GridRow> LaidRows { get; } = new List<GridRow>();

        private void Refilled(object sender, EventArgs e) => Rebuild();

        /// <summary>The rows of a list that no SqlDataSource fills (a DataSet's table) changed.</summary>
        private void Relisted(object sender, ListChangedEventArgs e)
        {
            if (SqlDataSource.Behind(dataSource) == null && editor == null && newRecord == null)
                Rebuild();
        }

        private IList List() => SqlDataSource.Rows(dataSource, dataMember);

        /// <summary>The value of a column's field in a data row.</summary>
        internal object Value(GridRow row, GridColumn column) => Field(row.Record, column.FieldName);

        private object Field(object record, string fieldName) => record == null ? null : fields.Find(fieldName, true)?.GetValue(record);

        internal object FieldValue(GridRow row, string fieldName) => Field(row.Record, fieldName);

        /// <summary>Puts the cursor on the row of that handle.</summary>
        internal void FocusRow(int rowHandle)
        {
            foreach (DataGridViewRow row in Rows)
                if (((GridRow)row.Tag).Handle == rowHandle && row.Cells.Count > 0)
                    CurrentCell = row.Cells[0];
        }

        /// <summary>Lays out the rows of the main view again and shows them.</summary>
        internal void Rebuild()
        {
            SqlDataSource behind = SqlDataSource.Behind(dataSource);
            if (behind != watched)
            {
                if (watched != null)
                    watched.Filled -= Refilled;
                watched = behind;
                if (watched != null)
                    watched.Filled += Refilled;
            }
            CloseEditor(false);
            ClosePane();
            (mainView as GridView)?.Collapse();
            CurrentCell = null;
            Rows.Clear();
            Columns.Clear();
            LaidRows.Clear();
            ShownColumns = new GridColumn[0];
            var view = mainView as GridView;
            IList list = List();
            if (view == null)
                return;
            view.Host = this;
            fields = list == null ? PropertyDescriptorCollection.Empty : ListBindingHelper.GetListItemProperties(list);
            if (view.Columns.Count == 0)
                PopulateColumns(view);
            GridColumn[] grouped = view.SortInfo.Take(view.GroupCount).Select(s => s.Column).ToArray();
            ShownColumns = view.Columns.Where(c => c.Visible && !grouped.Contains(c)).OrderBy(c => c.VisibleIndex).ToArray();
            Expander = IsMaster(view, list);
            if (Expander)
                Columns.Add(new DataGridViewTextBoxColumn { Name = "", HeaderText = "", SortMode = DataGridViewColumnSortMode.NotSortable, Width = 20 });
            foreach (GridColumn column in ShownColumns)
                Columns.Add(new DataGridViewTextBoxColumn
                {
                    Name = column.Name ?? column.FieldName,
                    HeaderText = column.Header,
                    SortMode = DataGridViewColumnSortMode.NotSortable,
                    Width = Math.Max(column.Width > 0 ? column.Width : 100, column.ColumnEdit is RepositoryItemButtonEdit ? TextRenderer.MeasureText(ButtonText(column), Font).Width + 12 : 0)
                });
            if (list == null || ShownColumns.Length == 0)
                return;

            IEnumerable<KeyValuePair<int, object>> records = list.Cast<object>().Select((item, index) => new KeyValuePair<int, object>(index, item));
            IOrderedEnumerable<KeyValuePair<int, object>> ordered = null;
            foreach (GridColumnSortInfo sort in view.SortInfo.Where(s => s.SortOrder != Data.ColumnSortOrder.None))
            {
                Func<KeyValuePair<int, object>, object> key = r => Field(r.Value, sort.Column.FieldName);
                bool down = sort.SortOrder == Data.ColumnSortOrder.Descending;
                ordered = ordered == null
                    ? (down ? records.OrderByDescending(key, Order.Instance) : records.OrderBy(key, Order.Instance))
                    : (down ? ordered.ThenByDescending(key, Order.Instance) : ordered.ThenBy(key, Order.Instance));
            }
            groups = 0;
            Lay(view, (ordered ?? records).ToList(), grouped, 0);
            GridRow newItem = NewItemRow(view, list);
            if (newItem != null)
                LaidRows.Insert(view.OptionsView.NewItemRowPosition == NewItemRowPosition.Top ? 0 : LaidRows.Count, newItem);

            // The footer row is laid only when at least one shown column has a summary. DevExpress
            // instead shows the footer panel whenever ShowFooter is set, empty or not.
            if (view.OptionsView.ShowFooter && ShownColumns.Any(c => c.Summary.Count > 0))
            {
                var footer = new GridRow { Kind = GridRowKind.Footer, Handle = InvalidRowHandle };
                foreach (GridColumn column in ShownColumns)
                {
                    string text = string.Join(" ", column.Summary.Select(s => Summary(s, list.Cast<object>())).Where(t => t != null));
                    if (text.Length > 0)
                        footer.Cells[column] = text;
                }
                LaidRows.Add(footer);
            }

            foreach (GridRow row in LaidRows)
            {
                object[] cells = (Expander ? new[] { row.Kind == GridRowKind.Data ? "+" : "" } : new string[0]).Concat(ShownColumns.Select(c => Display(row, c))).ToArray();
                if (row.Kind == GridRowKind.Group)
                    cells[Offset] = string.Join(" ", new[] { row.Text, row.Cell(ShownColumns[0]) }.Where(t => !string.IsNullOrEmpty(t)));
                Rows[Rows.Add(cells)].Tag = row;
            }
        }

        /// <summary>The text of a summary over the records, or null where the data has no such field.</summary>
        private string Summary(GridSummaryItem item, IEnumerable<object> records) =>
            fields.Find(item.FieldName, true) == null ? null : item.Text(records.Select(r => Field(r, item.FieldName)));

        private void Lay(GridView view, List<KeyValuePair<int, object>> records, GridColumn[] grouped, int level)
        {
            if (level == grouped.Length)
            {
                foreach (KeyValuePair<int, object> record in records)
                    LaidRows.Add(new GridRow { Kind = GridRowKind.Data, Handle = record.Key, Level = level, Record = record.Value });
                return;
            }
            GridColumn column = grouped[level];
            int start = 0;
            while (start < records.Count)
            {
                object key = Field(records[start].Value, column.FieldName);
                int end = start;
                while (end < records.Count && Equals(Field(records[end].Value, column.FieldName), key))
                    end++;
                List<KeyValuePair<int, object>> members = records.GetRange(start, end - start);
                var row = new GridRow { Kind = GridRowKind.Group, Handle = -(++groups), Level = level, Text = column.Header + ": " + column.DisplayFormat.Format(key) };
                foreach (GridSummaryItem item in view.GroupSummary)
                {
                    string text = Summary(item, members.Select(m => m.Value));
                    if (text == null)
                        continue;
                    GridColumn under = (item as GridGroupSummaryItem)?.ShowInGroupColumnFooter;
                    if (under != null && ShownColumns.Contains(under))
                        row.Cells[under] = text;
                    else
                        row.Text += " (" + text + ")";
                }
                LaidRows.Add(row);
                Lay(view, members, grouped, level + 1);
                start = end;
            }
        }

        private string Display(GridRow row, GridColumn column) =>
            row.Kind == GridRowKind.Data || row.Kind == GridRowKind.NewItem ? column.DisplayFormat.Format(Value(row, column)) : row.Cell(column);

        /// <summary>Shows the rows above that group depth (1: the outer group rows only), and the footer.</summary>
        internal void ShowLevels(int depth)
        {
            CurrentCell = null;
            foreach (DataGridViewRow row in Rows)
            {
                var laid = (GridRow)row.Tag;
                row.Visible = laid.Kind == GridRowKind.Footer || laid.Level < depth;
            }
        }

        /// <summary>Shows a data row's values again.</summary>
        internal void RefreshRow(int rowHandle)
        {
            foreach (DataGridViewRow row in Rows)
                if (row.Tag is GridRow laid && laid.Handle == rowHandle && (laid.Kind == GridRowKind.Data || laid.Kind == GridRowKind.NewItem))
                {
                    for (int c = 0; c < ShownColumns.Length; c++)
                        row.Cells[c + Offset].Value = Display(laid, ShownColumns[c]);
                    InvalidateRow(row.Index);
                }
        }

        internal GridHitInfo CalcHitInfo(Point point)
        {
            HitTestInfo hit = HitTest(point.X, point.Y);
            if (hit.Type == DataGridViewHitTestType.Cell && hit.RowIndex >= 0 && Rows[hit.RowIndex].Tag is GridRow row)
                return new GridHitInfo(row.Kind == GridRowKind.Data, row.Kind == GridRowKind.Footer ? InvalidRowHandle : row.Handle, ColumnAt(hit.ColumnIndex));
            return new GridHitInfo(false, InvalidRowHandle, null);
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            mainView?.RaiseMouseMove(e);
        }

        /// <summary>Paints a data cell with the even row colour and what RowCellStyle sets, a
        /// footer cell with what CustomDrawFooterCell sets.</summary>
        protected override void OnCellFormatting(DataGridViewCellFormattingEventArgs e)
        {
            base.OnCellFormatting(e);
            if (!(mainView is GridView view) || e.RowIndex < 0 || ColumnAt(e.ColumnIndex) == null || !(Rows[e.RowIndex].Tag is GridRow row) || row.Kind == GridRowKind.Detail)
                return;
            var look = new AppearanceObject();
            if (row.Kind == GridRowKind.Data)
            {
                AppearanceObject even = view.Appearance.EvenRow;
                if (e.RowIndex % 2 == 0 && view.OptionsView.EnableAppearanceEvenRow && even.Options.UseBackColor)
                    look.BackColor = even.BackColor;
                view.RaiseRowCellStyle(new RowCellStyleEventArgs(row.Handle, ColumnAt(e.ColumnIndex), look));
            }
            else if (row.Kind == GridRowKind.Group)
            {
                look.ForeColor = view.Appearance.GroupRow.ForeColor;
                look.Font = new Font(Font, FontStyle.Bold);
            }
            else
            {
                look.Font = view.Appearance.FooterPanel.Font;
                view.RaiseCustomDrawFooterCell(new FooterCellCustomDrawEventArgs(ColumnAt(e.ColumnIndex), look));
            }
            if (!look.BackColor.IsEmpty)
                e.CellStyle.BackColor = look.BackColor;
            if (!look.ForeColor.IsEmpty)
                e.CellStyle.ForeColor = look.ForeColor;
            if (look.Font != null)
                e.CellStyle.Font = look.Font;
        }

        /// <summary>Sorts empty values first, then values of one kind by their own order, else by their text.</summary>
        private sealed class Order : IComparer<object>
        {
            public static readonly Order Instance = new Order();

            public int Compare(object x, object y)
            {
                bool noX = x == null || x is DBNull, noY = y == null || y is DBNull;
                if (noX || noY)
                    return noX == noY ? 0 : noX ? -1 : 1;
                if (x.GetType() == y.GetType() && x is IComparable comparable)
                    return comparable.CompareTo(y);
                return string.Compare(Convert.ToString(x), Convert.ToString(y), StringComparison.CurrentCulture);
            }
        }
    }
}
