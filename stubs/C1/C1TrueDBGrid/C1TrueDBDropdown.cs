// Stand-in for C1.Win.C1TrueDBGrid.C1TrueDBDropdown: the list a grid column drops down, a grid
// of its own that is hidden until shown. A cell of that column shows the display text of the row
// whose value it holds; a click on the cell shows the list under it, and a click or Enter on a
// row puts that row's value in the cell, as the user's update of the cell, and closes the list.
// The list takes no focus: the grid keeps it, and its edit, while the list is open.
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace C1.Win.C1TrueDBGrid
{
    public class C1TrueDBDropdown : C1TrueDBGrid
    {
        private DataGridViewCell target;
        private DataGridView grid;

        public C1TrueDBDropdown()
        {
            AllowUserToAddRows = false;
            ReadOnly = true;
            SetStyle(ControlStyles.Selectable, false);
            CellClick += (s, e) => { if (e.RowIndex >= 0) Pick(); };
            Leave += (s, e) => Visible = false;
        }

        /// <summary>A key typed in the grid while the list is open: the arrows move in the list,
        /// Enter picks its row and Escape closes it; false for any other key.</summary>
        internal bool Key(Keys key)
        {
            if (key == Keys.Enter) Pick();
            else if (key == Keys.Escape) Visible = false;
            else if ((key == Keys.Down || key == Keys.Up) && CurrentCell != null)
                CurrentCell = Rows[Math.Max(0, Math.Min(RowCount - 1, CurrentCell.RowIndex + (key == Keys.Down ? 1 : -1)))].Cells[CurrentCell.ColumnIndex];
            else
                return false;
            return true;
        }

        public C1DisplayColumnCollection DisplayColumns => Splits[0].DisplayColumns;

        public string ValueMember { get; set; } = "";

        public string DisplayMember { get; set; } = "";

        public bool ValueTranslate { get; set; }

        public bool ExtendRightColumn { get; set; }

        public bool AllowSort { get; set; }

        public bool AllowFilter { get; set; }

        /// <summary>The display text of the row whose value member holds value; value itself
        /// where no row holds it.</summary>
        internal object Translate(object value)
        {
            IList rows = DataSource is IListSource source ? source.GetList() : DataSource as IList;
            PropertyDescriptorCollection fields = (rows as ITypedList)?.GetItemProperties(null);
            PropertyDescriptor key = fields?.Find(ValueMember, true), text = fields?.Find(DisplayMember, true);
            if (key != null && text != null && value != null && value != DBNull.Value)
                foreach (object row in rows)
                    if (Convert.ToString(key.GetValue(row)) == Convert.ToString(value))
                        return text.GetValue(row);
            return value;
        }

        /// <summary>Shows the list under a grid's cell, for the user to pick the cell's value.</summary>
        internal void ShowFor(DataGridViewCell cell)
        {
            // The list closes as the grid moves to another cell.
            if (grid != cell.DataGridView)
                (grid = cell.DataGridView).CurrentCellChanged += (s, e) => { if (grid.CurrentCell != target) Visible = false; };
            target = cell;
            Rectangle bounds = cell.DataGridView.GetCellDisplayRectangle(cell.ColumnIndex, cell.RowIndex, false);
            Point below = cell.DataGridView.PointToScreen(new Point(bounds.Left, bounds.Bottom));
            Location = Parent != null ? Parent.PointToClient(below) : below;
            Visible = true;
            BringToFront();
        }

        private void Pick()
        {
            var choice = new CancelEventArgs();
            SelChange?.Invoke(this, choice);
            if (target != null && CurrentRow != null && !choice.Cancel && Columns[ValueMember] is C1DataColumn key)
            {
                var owner = (C1TrueDBGrid)target.DataGridView;
                int column = target.ColumnIndex;
                owner.CurrentCell = target;
                // A pick on the new row starts a row of the data, as a typed value does.
                target = owner.Rows[owner.RowFor(target.RowIndex, true)].Cells[column];
                target.Value = key.Value;
                // A cell being edited shows the row picked in its edit box.
                if (owner.IsCurrentCellInEditMode)
                    owner.RefreshEdit();
                owner.NotifyCurrentCellDirty(true);
                owner.ColUpdated(target.ColumnIndex);
            }
            Visible = false;
            DropDownClose?.Invoke(this, EventArgs.Empty);
        }

        /// <summary>Raised when the user picks a row, before its value goes to the cell; a
        /// handler may cancel the pick.</summary>
        public event CancelEventHandler SelChange;

        /// <summary>Raised when the list closes after a pick.</summary>
        public event EventHandler DropDownClose;

        public bool AllowColMove
        {
            get => AllowUserToOrderColumns;
            set => AllowUserToOrderColumns = value;
        }

        public bool AllowColSelect { get; set; }

        public RowSizingEnum AllowRowSizing
        {
            get => AllowUserToResizeRows ? RowSizingEnum.AllRows : RowSizingEnum.None;
            set => AllowUserToResizeRows = value != RowSizingEnum.None;
        }

        public int ColumnCaptionHeight
        {
            get => ColumnHeadersHeight;
            set => ColumnHeadersHeight = value;
        }

        public int ColumnFooterHeight { get; set; }

        public bool ScrollTips { get; set; }
    }
}
