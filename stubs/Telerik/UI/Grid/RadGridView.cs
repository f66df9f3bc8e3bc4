// Stands in for Telerik.WinControls.UI.RadGridView: a Panel holding a DataGridView that shows and
// edits the rows of its MasterTemplate. Rows and cells set through the grid are copied into the
// DataGridView; what the user types there comes back into the rows, and the user's clicks, edits,
// added and deleted rows are raised as the grid's own events.
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using System.Linq;
using System.Windows.Forms;
using Telerik.WinControls.UI.Localization;

namespace Telerik.WinControls.UI
{
    public class RadGridView : Panel, ISupportInitialize
    {
        internal readonly DataGridView View = new DataGridView();
        private bool syncing;
        private object dataSource;

        public RadGridView()
        {
            MasterTemplate = new GridViewTemplate(this);
            MasterView = new GridViewInfo();
            ApplyTemplate();
            View.Dock = DockStyle.Fill;
            View.AutoGenerateColumns = false;
            View.AllowUserToResizeRows = false;
            Controls.Add(View);
            View.CellClick += (s, e) => CellClick?.Invoke(this, Args(e.RowIndex, e.ColumnIndex, null));
            View.CellContentClick += (s, e) =>
            {
                if (e.RowIndex >= 0 && e.RowIndex < Rows.Count && e.ColumnIndex >= 0 && Columns[e.ColumnIndex] is GridViewCommandColumn)
                    CommandCellClick?.Invoke(this, Args(e.RowIndex, e.ColumnIndex, null));
            };
            View.CellBeginEdit += (s, e) => e.Cancel = !MasterTemplate.AllowEditRow && e.RowIndex < Rows.Count;
            View.CellValueChanged += ViewCellValueChanged;
            View.CellEndEdit += (s, e) =>
            {
                if (e.RowIndex < Rows.Count)
                    CellEndEdit?.Invoke(this, Args(e.RowIndex, e.ColumnIndex, null));
            };
            View.EditingControlShowing += (s, e) =>
            {
                IInputEditor editor = e.Control is ComboBox combo ? new RadDropDownListEditor(combo) : null;
                CellEditorInitialized?.Invoke(this, Args(View.CurrentCell.RowIndex, View.CurrentCell.ColumnIndex, editor));
            };
            View.RowValidating += ViewRowValidating;
            View.RowsRemoved += ViewRowsRemoved;
            View.DataError += (s, e) => e.ThrowException = false;
            View.DoubleClick += (s, e) => OnDoubleClick(e);
            View.Paint += (s, e) =>
            {
                if (ShowNoDataText && Rows.Count == 0)
                    TextRenderer.DrawText(e.Graphics, RadGridLocalizationProvider.CurrentProvider.GetLocalizedString(RadGridStringId.NoDataText),
                        Font, View.ClientRectangle, ForeColor);
            };
        }

        public event GridViewCellEventHandler CellClick;
        public event GridViewCellEventHandler CellEndEdit;
        public event GridViewCellEventHandler CellEditorInitialized;
        public event CommandCellClickEventHandler CommandCellClick;
        public event GridViewRowEventHandler UserAddedRow;
        public event GridViewRowEventHandler UserDeletedRow;
        public event RowValidatingEventHandler RowValidating;
        public event HyperlinkOpenedEventHandler HyperlinkOpened;
        /// <summary>
        /// This stub never raises GroupSummaryEvaluate, unlike Telerik, which raises it as each
        /// group's summary item is evaluated so the handler can set the summary text.
        /// </summary>
        public event GroupSummaryEvaluateEventHandler GroupSummaryEvaluate;

        /// <summary>The totals rows shown above the rows.</summary>
        public System.Collections.Generic.List<GridViewSummaryRowItem> SummaryRowsTop { get; } = new System.Collections.Generic.List<GridViewSummaryRowItem>();

        public GridViewTemplate MasterTemplate { get; }

        public GridViewInfo MasterView { get; }

        public GridViewColumnCollection Columns => MasterTemplate.Columns;

        public GridViewRowCollection Rows => MasterTemplate.Rows;

        public int RowCount => Rows.Count;

        public GridViewRowInfo CurrentRow
        {
            get
            {
                DataGridViewCell cell = View.CurrentCell;
                return cell != null && cell.RowIndex >= 0 && cell.RowIndex < Rows.Count ? Rows[cell.RowIndex] : null;
            }
        }

        public bool ReadOnly
        {
            get { return View.ReadOnly; }
            set { View.ReadOnly = value; ApplyTemplate(); }
        }

        public bool ShowNoDataText { get; set; } = true;

        /// <summary>
        /// This is only stored and no group panel is ever shown, unlike Telerik, where
        /// ShowGroupPanel shows the panel for grouping rows by dragging column headers onto it.
        /// </summary>
        public bool ShowGroupPanel { get; set; }

        public bool ShowHeaderCellButtons { get; set; }

        public bool EnableCustomDrawing { get; set; }

        public bool EnableCustomFiltering { get; set; }

        public bool EnableCustomGrouping { get; set; }

        public bool EnableKeyMap { get; set; }

        public GridExpandAnimationType GroupExpandAnimationType { get; set; }

        /// <summary>
        /// A column groups view shows the columns placed in its groups, in that order, and hides
        /// the others.
        /// </summary>
        public IViewDefinition ViewDefinition
        {
            get { return viewDefinition; }
            set
            {
                viewDefinition = value;
                // Any other view definition is stored and ignored here, and a column groups view
                // draws no group headers, unlike Telerik, which shows each group's header above
                // its columns.
                if (value is ColumnGroupsViewDefinition groups)
                {
                    var shown = groups.ColumnGroups.SelectMany(g => g.Rows).SelectMany(r => r.Columns).ToList();
                    OnView(() =>
                    {
                        foreach (GridViewDataColumn column in Columns)
                            column.ViewColumn.Visible = column.IsVisible && shown.Contains(column);
                        for (int i = 0; i < shown.Count; i++)
                            shown[i].ViewColumn.DisplayIndex = i;
                    });
                }
            }
        }
        private IViewDefinition viewDefinition;

        /// <summary>
        /// A list of objects: each public property becomes a column (where the grid has none yet)
        /// and each object a row, whose edited cells are written back into the object.
        /// </summary>
        public object DataSource
        {
            get { return dataSource; }
            set
            {
                dataSource = value;
                Rows.Clear();
                // A DataTable is an IListSource, not an IEnumerable, so it gives no rows or
                // columns here, unlike Telerik, which binds through IListSource.
                if (!(value is IEnumerable items))
                    return;
                // The items are copied once, so later changes to the list, even through an
                // IBindingList, are not shown until DataSource is set again, unlike Telerik, which
                // follows the list's change notifications.
                var list = items.Cast<object>().ToList();
                object first = list.FirstOrDefault(i => i != null);
                if (Columns.Count == 0 && first != null)
                    foreach (PropertyDescriptor property in TypeDescriptor.GetProperties(first))
                    {
                        GridViewDataColumn column = GridViewDataColumn.For(property.PropertyType);
                        column.Name = column.FieldName = column.HeaderText = property.Name;
                        column.ReadOnly = property.IsReadOnly;
                        Columns.Add(column);
                    }
                foreach (object item in list)
                    Rows.AddBound(item);
            }
        }

        /// <summary>
        /// Here this only suspends the DataGridView's layout, while Telerik's BeginUpdate holds
        /// back the grid's refresh until EndUpdate.
        /// </summary>
        public void BeginUpdate()
        {
            OnView(() => View.SuspendLayout());
        }

        public void EndUpdate()
        {
            OnView(() => View.ResumeLayout());
        }

        /// <summary>
        /// Shows the rows in the framework's print preview, one line of visible cells a row.
        /// </summary>
        public void PrintPreview()
        {
            int next = 0;
            var document = new PrintDocument();
            document.BeginPrint += (s, e) => next = 0;
            document.PrintPage += (s, e) =>
            {
                var shown = Columns.Where(c => c.IsVisible && !(c is GridViewCommandColumn)).ToList();
                float y = e.MarginBounds.Top, line = Font.GetHeight(e.Graphics) + 4;
                string Line(Func<GridViewDataColumn, string> text) => string.Join("   ", shown.Select(text));
                e.Graphics.DrawString(Line(c => c.HeaderText), new Font(Font, FontStyle.Bold), Brushes.Black, e.MarginBounds.Left, y);
                for (y += line; next < Rows.Count && y + line < e.MarginBounds.Bottom; next++, y += line)
                    e.Graphics.DrawString(Line(c => c.Format(Rows[next].Cells[c.Index].Value)), Font, Brushes.Black, e.MarginBounds.Left, y);
                e.HasMorePages = next < Rows.Count;
            };
            using (var dialog = new PrintPreviewDialog())
            {
                dialog.Document = document;
                dialog.Text = PrintDialogsLocalizationProvider.CurrentProvider.GetLocalizedString(PrintDialogStringId.PreviewDialogTitle);
                dialog.ShowDialog(FindForm());
            }
        }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }

        internal void ApplyTemplate()
        {
            OnView(() =>
            {
                View.AllowUserToAddRows = MasterTemplate.AllowAddNewRow && !View.ReadOnly;
                View.AllowUserToDeleteRows = !View.ReadOnly;
                View.AllowUserToOrderColumns = MasterTemplate.AllowColumnReorder;
                View.RowHeadersVisible = MasterTemplate.ShowRowHeaderColumn;
            });
        }

        internal void ColumnAdded(GridViewDataColumn column)
        {
            OnView(() => View.Columns.Add(column.CreateViewColumn()));
        }

        internal void RowInserted(int index, GridViewRowInfo row)
        {
            if (View.ColumnCount == 0)
                return;
            OnView(() => Sync(() =>
            {
                View.Rows.Insert(index, 1);
                object[] values = row.ValuesFor(View.ColumnCount);
                for (int i = 0; i < values.Length; i++)
                    if (!(View.Columns[i] is DataGridViewButtonColumn))
                        View.Rows[index].Cells[i].Value = values[i];
            }));
        }

        internal void RowRemoved(int index)
        {
            OnView(() => Sync(() => { if (index < View.Rows.Count && !View.Rows[index].IsNewRow) View.Rows.RemoveAt(index); }));
        }

        internal void RowsCleared()
        {
            OnView(() => Sync(() => View.Rows.Clear()));
        }

        internal void CellChanged(GridViewRowInfo row, int column)
        {
            int index = row.Index;
            if (index < 0 || column >= View.ColumnCount)
                return;
            OnView(() => Sync(() => { if (index < View.Rows.Count) View.Rows[index].Cells[column].Value = row.Cells[column].Value; }));
        }

        private void Sync(Action action)
        {
            syncing = true;
            try
            {
                action();
            }
            finally
            {
                syncing = false;
            }
        }

        /// <summary>
        /// Runs a change of the DataGridView on the thread that owns it (the forms fill grids on
        /// worker threads).
        /// </summary>
        private void OnView(Action action)
        {
            if (View.IsHandleCreated && View.InvokeRequired)
                View.Invoke(action);
            else
                action();
        }

        private GridViewCellEventArgs Args(int rowIndex, int columnIndex, IInputEditor editor)
        {
            GridViewRowInfo row = rowIndex >= 0 && rowIndex < Rows.Count ? Rows[rowIndex] : null;
            GridViewDataColumn column = columnIndex >= 0 && columnIndex < Columns.Count ? Columns[columnIndex] : null;
            return new GridViewCellEventArgs(row, column, editor);
        }

        private void ViewCellValueChanged(object sender, DataGridViewCellEventArgs e)
        {
            if (syncing || e.RowIndex < 0 || e.RowIndex >= Rows.Count || e.ColumnIndex < 0)
                return;
            Rows[e.RowIndex].Cells[e.ColumnIndex].Store(View.Rows[e.RowIndex].Cells[e.ColumnIndex].Value);
        }

        /// <summary>
        /// A row the user filled in the new row becomes a row of the grid once it validates, unless
        /// a RowValidating handler cancelled the new row.
        /// </summary>
        private void ViewRowValidating(object sender, DataGridViewCellCancelEventArgs e)
        {
            if (syncing || e.RowIndex < 0 || e.RowIndex > Rows.Count || View.Rows[e.RowIndex].IsNewRow)
                return;
            bool pending = e.RowIndex == Rows.Count;
            GridViewRowInfo row = pending ? new GridViewRowInfo(MasterTemplate) : Rows[e.RowIndex];
            if (pending)
                for (int i = 0; i < View.ColumnCount; i++)
                    row.Cells[i].Store(View.Rows[e.RowIndex].Cells[i].Value);
            var args = new RowValidatingEventArgs(row);
            MasterView.TableAddNewRow.Reset();
            RowValidating?.Invoke(this, args);
            e.Cancel = args.Cancel;
            if (!pending || args.Cancel)
                return;
            if (MasterView.TableAddNewRow.Cancelled)
            {
                int index = e.RowIndex;
                View.BeginInvoke(new Action(() => Sync(() => { if (index < View.Rows.Count && !View.Rows[index].IsNewRow) View.Rows.RemoveAt(index); })));
                return;
            }
            Rows.Attach(row);
            UserAddedRow?.Invoke(this, new GridViewRowEventArgs(row));
        }

        /// <summary>
        /// Rows the DataGridView removes itself, not through Rows, are rows the user deleted (Mono's
        /// DataGridView deletes them on the Delete key without raising UserDeletingRow or
        /// UserDeletedRow): they leave Rows too and are raised as UserDeletedRow.
        /// </summary>
        private void ViewRowsRemoved(object sender, DataGridViewRowsRemovedEventArgs e)
        {
            for (int i = 0; !syncing && i < e.RowCount && e.RowIndex < Rows.Count; i++)
            {
                GridViewRowInfo row = Rows[e.RowIndex];
                Rows.Detach(row);
                UserDeletedRow?.Invoke(this, new GridViewRowEventArgs(row));
            }
        }
    }
}
