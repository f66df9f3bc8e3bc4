// Stand-in for DevExpress.XtraGrid.GridControl (continued): editing in the cells. Where the view
// lets its rows be edited (OptionsBehavior.Editable, not ReadOnly) and the column its cells
// (OptionsColumn.AllowEdit, not ReadOnly), pressing the mouse on a cell, or typing on it, opens the
// column's editor over it: a LookUpEdit for a RepositoryItemLookUpEdit, a spin box for a
// RepositoryItemSpinEdit, else a TextEdit; the item's EditValueChanged and Spin are raised with the
// editor as sender. Enter, or leaving the editor, writes its value through the view (which raises
// CellValueChanged); Escape drops it. A view with a NewItemRowPosition shows its new item row there
// with NewItemRowText: the values given in it make one record, which the row keeps until it is
// left (a press on another row, or the focus leaving the grid) and then adds to the data.
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Grid;

namespace DevExpress.XtraGrid
{
    public partial class GridControl
    {
        internal const int NewItemRowHandle = int.MinValue + 1;

        private Control editor;
        private GridRow editRow;
        private GridColumn editColumn;
        private object newRecord;

        private bool ViewEditable => mainView is GridView view && view.OptionsBehavior.Editable && !view.OptionsBehavior.ReadOnly;

        /// <summary>Whether the view and the column let a cell be edited (a button column is pressed instead).</summary>
        private bool Editable(GridColumn column)
        {
            PropertyDescriptor field = column == null ? null : fields.Find(column.FieldName, true);
            return ViewEditable && field != null && !field.IsReadOnly && column.OptionsColumn.AllowEdit && !column.OptionsColumn.ReadOnly
                && !(column.ColumnEdit is RepositoryItemButtonEdit) && !(column.ColumnEdit?.ReadOnly ?? false);
        }

        /// <summary>The new item row, where the view places one and its data can take new records.</summary>
        private GridRow NewItemRow(GridView view, IList list) =>
            view.OptionsView.NewItemRowPosition != NewItemRowPosition.None && ViewEditable && list is IBindingList binding && binding.AllowNew
                ? new GridRow { Kind = GridRowKind.NewItem, Handle = NewItemRowHandle }
                : null;

        /// <summary>The record the new item row adds, made by its first value.</summary>
        internal object AddingRecord(bool make)
        {
            if (make && newRecord == null && Records is IBindingList binding && binding.AllowNew)
            {
                newRecord = binding.AddNew();
                foreach (DataGridViewRow row in Rows)
                    if (row.Tag is GridRow laid && laid.Kind == GridRowKind.NewItem)
                        laid.Record = newRecord;
            }
            return newRecord;
        }

        /// <summary>Opens the editor of that cell, where it may be edited; typed is the text it starts with.</summary>
        private void OpenEditor(int rowIndex, int columnIndex, string typed)
        {
            GridColumn column = ColumnAt(columnIndex);
            if (rowIndex < 0 || !(Rows[rowIndex].Tag is GridRow row) || (row.Kind != GridRowKind.Data && row.Kind != GridRowKind.NewItem) || !Editable(column))
                return;
            CurrentCell = Rows[rowIndex].Cells[columnIndex];
            object value = Value(row, column);
            switch (column.ColumnEdit)
            {
                case RepositoryItemLookUpEdit lookUp:
                    var list = new LookUpEdit(lookUp) { EditValue = value };
                    list.EditValueChanged += (s, e) => lookUp.RaiseEditValueChanged(s);
                    editor = list;
                    break;
                case RepositoryItemSpinEdit spin:
                    editor = new SpinBox(spin, value, typed);
                    break;
                default:
                    editor = new TextEdit((column.ColumnEdit as RepositoryItemTextEdit) ?? new RepositoryItemTextEdit()) { EditValue = typed ?? Convert.ToString(value) };
                    break;
            }
            editRow = row;
            editColumn = column;
            editor.Bounds = GetCellDisplayRectangle(columnIndex, rowIndex, false);
            editor.Leave += (s, e) => CloseEditor(true);
            Controls.Add(editor);
            editor.Focus();
            if (editor is TextBox box)
                box.Select(typed == null ? 0 : box.Text.Length, typed == null ? box.Text.Length : 0);
            else if (editor is UpDownBase spinBox)
                spinBox.Select(typed == null ? 0 : spinBox.Text.Length, typed == null ? spinBox.Text.Length : 0);
        }

        /// <summary>Closes the open editor, writing its value into the row when asked and it changed;
        /// dropped in the new item row, it drops the record that row adds.</summary>
        private void CloseEditor(bool commit)
        {
            if (editor == null)
                return;
            Control closing = editor;
            editor = null;
            object value = closing is LookUpEdit list ? list.EditValue : closing.Text;
            Controls.Remove(closing);
            BeginInvoke(new Action(closing.Dispose));
            PropertyDescriptor field = fields.Find(editColumn.FieldName, true);
            if (commit && field != null && ToField(value, field.PropertyType, out object written) && !Equals(Value(editRow, editColumn) ?? DBNull.Value, written))
                ((GridView)mainView).SetRowCellValue(editRow.Handle, editColumn.FieldName, written);
            if (!commit && editRow.Kind == GridRowKind.NewItem)
                EndNewRecord(false);
        }

        /// <summary>Ends the record the new item row adds, into the data or out of it, and lays the rows out again.</summary>
        private void EndNewRecord(bool keep)
        {
            if (newRecord == null)
                return;
            object added = newRecord;
            newRecord = null;
            if (keep)
                (added as IEditableObject)?.EndEdit();
            else
                Records.Remove(added);
            Rebuild();
            FocusRow(Records.IndexOf(added));
        }

        /// <summary>The editor's value as the field's type (an empty one as DBNull), or false where it is no such value.</summary>
        private static bool ToField(object value, Type type, out object written)
        {
            written = DBNull.Value;
            type = Nullable.GetUnderlyingType(type) ?? type;
            try
            {
                if (value != null && !(value is DBNull) && !(value is string text && text.Trim().Length == 0))
                    written = type.IsInstanceOfType(value) ? value : Convert.ChangeType(value is string s ? s.Trim() : value, type, CultureInfo.CurrentCulture);
                return true;
            }
            catch (Exception e) when (e is FormatException || e is InvalidCastException || e is OverflowException)
            {
                return false;
            }
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            CloseEditor(true);
            HitTestInfo hit = HitTest(e.X, e.Y);
            if (!(hit.RowIndex >= 0 && Rows[hit.RowIndex].Tag is GridRow pressed && pressed.Kind == GridRowKind.NewItem))
                EndNewRecord(true);
            base.OnMouseDown(e);
            hit = HitTest(e.X, e.Y);
            if (e.Button == MouseButtons.Left && hit.Type == DataGridViewHitTestType.Cell)
                OpenEditor(hit.RowIndex, hit.ColumnIndex, null);
        }

        /// <summary>The focus leaving the grid ends the new item row's record.</summary>
        protected override void OnLeave(EventArgs e)
        {
            base.OnLeave(e);
            EndNewRecord(true);
        }

        /// <summary>A character typed on a cell opens its editor with it.</summary>
        protected override void OnKeyPress(KeyPressEventArgs e)
        {
            base.OnKeyPress(e);
            if (editor == null && !char.IsControl(e.KeyChar) && CurrentCell != null)
                OpenEditor(CurrentCell.RowIndex, CurrentCell.ColumnIndex, e.KeyChar.ToString());
        }

        /// <summary>Enter writes the editor's value, Escape drops it (a list that is open takes them first).</summary>
        protected override bool ProcessCmdKey(ref Message msg, Keys keyData)
        {
            if (editor != null && (keyData == Keys.Enter || keyData == Keys.Escape) && !(editor is ComboBox list && list.DroppedDown))
            {
                CloseEditor(keyData == Keys.Enter);
                Focus();
                return true;
            }
            return base.ProcessCmdKey(ref msg, keyData);
        }

        /// <summary>Writes the view's NewItemRowText across its new item row while it is empty.</summary>
        protected override void OnRowPostPaint(DataGridViewRowPostPaintEventArgs e)
        {
            base.OnRowPostPaint(e);
            if (Rows[e.RowIndex].Tag is GridRow row && row.Kind == GridRowKind.NewItem && row.Record == null && mainView is GridView view)
                TextRenderer.DrawText(e.Graphics, view.NewItemRowText, Font, e.RowBounds,
                    Rows[e.RowIndex].Selected ? SystemColors.HighlightText : SystemColors.GrayText, TextFormatFlags.Left | TextFormatFlags.VerticalCenter);
        }

        /// <summary>The editor of a RepositoryItemSpinEdit: a number box whose buttons and arrow keys raise Spin.</summary>
        private sealed class SpinBox : NumericUpDown
        {
            private readonly RepositoryItemSpinEdit item;

            public SpinBox(RepositoryItemSpinEdit item, object value, string typed)
            {
                this.item = item;
                Minimum = decimal.MinValue;
                Maximum = decimal.MaxValue;
                DecimalPlaces = 2;
                Value = value == null || value is DBNull ? 0 : Convert.ToDecimal(value);
                if (typed != null)
                    Text = typed;
            }

            public override void UpButton()
            {
                var e = new SpinEventArgs(true);
                item.RaiseSpin(this, e);
                if (!e.Handled)
                    base.UpButton();
            }

            public override void DownButton()
            {
                var e = new SpinEventArgs(false);
                item.RaiseSpin(this, e);
                if (!e.Handled)
                    base.DownButton();
            }
        }
    }
}
