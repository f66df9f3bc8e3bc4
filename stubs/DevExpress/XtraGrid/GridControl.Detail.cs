// Stand-in for DevExpress.XtraGrid.GridControl (continued): the records its main view shows,
// the columns it makes for a view that has none (one a field of the data), the event raised
// when a detail view takes the focus, and what the mouse and keys do on the rows. Where the view
// has a detail level over a relation of its rows, a first column holds "+" on each data row: a
// click there (or "+" and "-" on the keyboard) opens the row's detail, a grid of the same class
// showing the level's view, over a row laid in beneath, and closes it again. A cell of a column
// edited by a RepositoryItemButtonEdit is drawn as a button that raises the item's Click.
using System;
using System.Collections;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Grid;

namespace DevExpress.XtraGrid
{
    public partial class GridControl
    {
        private GridControl pane;
        private DataGridViewRow paneRow;

        public event ViewFocusEventHandler FocusedViewChanged;

        internal void RaiseFocusedViewChanged(ViewFocusEventArgs e) => FocusedViewChanged?.Invoke(this, e);

        internal IList Records => List();

        /// <summary>Whether the first column is the master rows' "+".</summary>
        private bool Expander { get; set; }

        private int Offset => Expander ? 1 : 0;

        /// <summary>The view's column shown in that column of the grid, or null for the "+" column.</summary>
        internal GridColumn ColumnAt(int columnIndex) =>
            columnIndex >= Offset && columnIndex - Offset < ShownColumns.Length ? ShownColumns[columnIndex - Offset] : null;

        private static string ButtonText(GridColumn column) => string.IsNullOrEmpty(column.ToolTip) ? column.Header : column.ToolTip;

        private void PopulateColumns(GridView view)
        {
            int index = 0;
            foreach (PropertyDescriptor field in fields)
                view.Columns.Add(new GridColumn { Name = "col" + field.Name, FieldName = field.Name, Caption = field.Name, Visible = true, VisibleIndex = index++ });
        }

        /// <summary>Whether the view's rows open a detail: its first level has a view and the rows' table that relation.</summary>
        private static bool IsMaster(GridView view, IList list) =>
            view.Levels.FirstOrDefault() is GridLevelNode level && level.LevelTemplate is GridView
            && list != null && list.Count > 0 && list[0] is DataRowView first && first.DataView.Table.ChildRelations.Contains(level.RelationName ?? "");

        /// <summary>Shows the detail of the view's expanded row under it, and closes any other.</summary>
        internal void LayDetail()
        {
            ClosePane();
            var view = mainView as GridView;
            DataGridViewRow master = null;
            if (Expander)
                foreach (DataGridViewRow row in Rows)
                    if (row.Tag is GridRow laid && laid.Kind == GridRowKind.Data)
                    {
                        bool open = laid.Handle == view.ExpandedRow;
                        row.Cells[0].Value = open ? "-" : "+";
                        if (open)
                            master = row;
                    }
            if (master != null && view.GetDetailView(view.ExpandedRow, 0) is GridView detail)
            {
                pane = new GridControl { DataSource = detail.Records, MainView = detail };
                var spacer = new DataGridViewRow { Tag = new GridRow { Kind = GridRowKind.Detail, Handle = InvalidRowHandle } };
                spacer.CreateCells(this);
                Rows.Insert(master.Index + 1, spacer);
                paneRow = Rows[master.Index + 1];
                Controls.Add(pane);
            }
            FitPane();
        }

        private void ClosePane()
        {
            if (pane == null)
                return;
            Controls.Remove(pane);
            pane.Dispose();
            if (paneRow.DataGridView == this)
                Rows.Remove(paneRow);
            pane = null;
            paneRow = null;
        }

        /// <summary>Gives the open detail the height of its rows, here and in the grids this one lies in.</summary>
        private void FitPane()
        {
            if (pane != null)
            {
                paneRow.Height = Math.Min(300, pane.ColumnHeadersHeight + pane.Rows.Cast<DataGridViewRow>().Sum(r => r.Height) + SystemInformation.HorizontalScrollBarHeight + 4);
                Place();
            }
            (Parent as GridControl)?.FitPane();
        }

        /// <summary>Lays the open detail over its row, right of the "+" column.</summary>
        private void Place()
        {
            if (pane == null)
                return;
            Rectangle area = paneRow.Index >= 0 && paneRow.Visible ? GetRowDisplayRectangle(paneRow.Index, false) : Rectangle.Empty;
            pane.Visible = !area.IsEmpty;
            if (!area.IsEmpty)
                pane.Bounds = new Rectangle(area.Left + Columns[0].Width, area.Top, Math.Max(0, area.Width - Columns[0].Width), area.Height);
        }

        protected override void OnScroll(ScrollEventArgs e)
        {
            base.OnScroll(e);
            Place();
        }

        protected override void OnSizeChanged(EventArgs e)
        {
            base.OnSizeChanged(e);
            Place();
        }

        protected override void OnRowStateChanged(int rowIndex, DataGridViewRowStateChangedEventArgs e)
        {
            base.OnRowStateChanged(rowIndex, e);
            Place();
        }

        protected override void OnColumnWidthChanged(DataGridViewColumnEventArgs e)
        {
            base.OnColumnWidthChanged(e);
            Place();
        }

        /// <summary>A row of a detail taking the cursor focuses it in its view.</summary>
        protected override void OnCurrentCellChanged(EventArgs e)
        {
            base.OnCurrentCellChanged(e);
            if (mainView is GridView view && view.IsDetailView && CurrentRow?.Tag is GridRow row && row.Kind == GridRowKind.Data)
                view.FocusedRowHandle = row.Handle;
        }

        /// <summary>A click on a data row's "+" opens or closes its detail; one on a button cell clicks
        /// the button, once the grid is done with the click (the button may change the rows).</summary>
        protected override void OnMouseClick(MouseEventArgs e)
        {
            base.OnMouseClick(e);
            HitTestInfo hit = HitTest(e.X, e.Y);
            if (e.Button == MouseButtons.Left && hit.Type == DataGridViewHitTestType.Cell && hit.RowIndex >= 0 && Rows[hit.RowIndex].Tag is GridRow row && row.Kind == GridRowKind.Data)
                Press(row, hit.ColumnIndex);
        }

        private void Press(GridRow row, int columnIndex)
        {
            if (Expander && columnIndex == 0)
                ((GridView)mainView).SetMasterRowExpanded(row.Handle, ((GridView)mainView).ExpandedRow != row.Handle);
            else if (ColumnAt(columnIndex)?.ColumnEdit is RepositoryItemButtonEdit button)
                button.RaiseClick();
        }

        /// <summary>"+" and "-" open and close the current row's detail, the space bar presses its cell.</summary>
        protected override void OnKeyDown(KeyEventArgs e)
        {
            base.OnKeyDown(e);
            if (!(CurrentRow?.Tag is GridRow row) || row.Kind != GridRowKind.Data)
                return;
            bool plus = e.KeyCode == Keys.Add || e.KeyCode == Keys.Oemplus, minus = e.KeyCode == Keys.Subtract || e.KeyCode == Keys.OemMinus;
            if (Expander && (plus || minus))
                ((GridView)mainView).SetMasterRowExpanded(row.Handle, plus);
            else if (e.KeyCode == Keys.Space && CurrentCell != null)
                Press(row, CurrentCell.ColumnIndex);
        }

        /// <summary>Draws a button cell as a button labelled with the column's tool tip (else its caption).</summary>
        protected override void OnCellPainting(DataGridViewCellPaintingEventArgs e)
        {
            base.OnCellPainting(e);
            if (e.RowIndex < 0 || !(Rows[e.RowIndex].Tag is GridRow row) || row.Kind != GridRowKind.Data || !(ColumnAt(e.ColumnIndex) is GridColumn column) || !(column.ColumnEdit is RepositoryItemButtonEdit))
                return;
            e.PaintBackground(e.CellBounds, false);
            Rectangle face = Rectangle.Inflate(e.CellBounds, -1, -1);
            ControlPaint.DrawButton(e.Graphics, face, ButtonState.Normal);
            TextRenderer.DrawText(e.Graphics, ButtonText(column), Font, face, SystemColors.ControlText);
            e.Handled = true;
        }
    }
}
