// Stand-in for C1.Win.C1FlexGrid.C1FlexGrid: a DataGridView whose rows and columns are addressed as
// the grid does, with the fixed rows first (row 0 is the header row: its cells are the captions).
// A cell given a check state holds a check box; a cell's image is kept in its Tag.
using System;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Text;
using System.Windows.Forms;

namespace C1.Win.C1FlexGrid
{
    public partial class C1FlexGrid : DataGridView
    {
        private Point mouse;

        public C1FlexGrid()
        {
            AllowUserToAddRows = false;
            AllowUserToDeleteRows = false;
            RowHeadersVisible = false;
            Cols = new ColumnCollection(this);
            Rows = new RowCollection(this);
            Styles = new CellStyleCollection("");
        }

        public new ColumnCollection Cols { get; }

        public new RowCollection Rows { get; }

        /// <summary>The named styles; a collection set here styles this grid's rows from then on.</summary>
        public CellStyleCollection Styles
        {
            get => styles;
            set { styles = value; styles.Attach(this); }
        }

        private CellStyleCollection styles;

        /// <summary>
        /// The grid's column layout in ComponentOne's text form, kept as set; a grid without columns
        /// gets as many as its first figure gives.
        /// </summary>
        public string ColumnInfo
        {
            get => columnInfo;
            set
            {
                columnInfo = value;
                if (ColumnCount == 0 && int.TryParse(value?.Split(',')[0], out int colunas))
                    Cols.Count = colunas;
            }
        }

        private string columnInfo;

        public HighLightEnum HighLight { get; set; }

        /// <summary>The border round the grid, in ComponentOne's terms: kept as set.</summary>
        public new Util.BaseControls.BorderStyleEnum BorderStyle { get; set; }

        public bool AllowEditing
        {
            get => !ReadOnly;
            set => ReadOnly = !value;
        }

        /// <summary>The grid row of the current cell (the fixed rows counted), -1 when none.</summary>
        public int Row => CurrentCell == null ? -1 : CurrentCell.RowIndex + Rows.Fixed;

        public int Col => CurrentCell == null ? -1 : CurrentCell.ColumnIndex;

        /// <summary>Where the selection ends: the current cell, as one cell is selected at a time.</summary>
        public int RowSel => Row;

        public int ColSel => Col;

        /// <summary>The value of a cell by grid row and column (row 0: the column captions).</summary>
        public new object this[int row, int col]
        {
            get => GetData(row, col);
            set => SetData(row, col, value);
        }

        /// <summary>Removes a data row, given by its grid row.</summary>
        public void RemoveItem(int row) => base.Rows.RemoveAt(row - Rows.Fixed);

        public VisualStyle VisualStyle { get; set; }

        public FocusRectEnum FocusRect { get; set; }

        public new SelectionModeEnum SelectionMode { get; set; }

        /// <summary>The grid row under the mouse at its last move or click, -1 when none.</summary>
        public int MouseRow
        {
            get
            {
                var hit = HitTest(mouse.X, mouse.Y);
                return hit.Type == DataGridViewHitTestType.ColumnHeader ? 0 : hit.RowIndex < 0 ? -1 : hit.RowIndex + Rows.Fixed;
            }
        }

        public int MouseCol => HitTest(mouse.X, mouse.Y).ColumnIndex;

        protected override void OnMouseMove(MouseEventArgs e)
        {
            mouse = e.Location;
            base.OnMouseMove(e);
        }

        /// <summary>Raised on a double click, before the grid acts on it; a handler may cancel it.</summary>
        public event BeforeMouseDownEventHandler BeforeDoubleClick;

        protected override void OnMouseDoubleClick(MouseEventArgs e)
        {
            var before = new BeforeMouseDownEventArgs(e.Button, e.Clicks, e.X, e.Y, e.Delta);
            BeforeDoubleClick?.Invoke(this, before);
            if (!before.Cancel)
                base.OnMouseDoubleClick(e);
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            mouse = e.Location;
            base.OnMouseDown(e);
        }

        /// <summary>Adds a row whose cells are the text's tab-separated values.</summary>
        public void AddItem(string item)
        {
            var valores = item.Split('\t');
            int linha = base.Rows.Add();
            for (int c = 0; c < valores.Length && c < ColumnCount; c++)
                base.Rows[linha].Cells[c].Value = valores[c];
        }

        public object GetData(int row, int col) =>
            row < Rows.Fixed ? Columns[col].HeaderText : Celula(row, col).Value;

        public bool SetData(int row, int col, object value)
        {
            if (row < Rows.Fixed)
                Columns[col].HeaderText = Convert.ToString(value);
            else
                Celula(row, col).Value = value;
            return true;
        }

        public CheckEnum GetCellCheck(int row, int col)
        {
            var celula = Celula(row, col);
            if (!(celula is DataGridViewCheckBoxCell))
                return CheckEnum.None;
            return Equals(celula.Value, true) ? CheckEnum.Checked : CheckEnum.Unchecked;
        }

        public void SetCellCheck(int row, int col, CheckEnum check)
        {
            var linha = base.Rows[row - Rows.Fixed];
            if (!(linha.Cells[col] is DataGridViewCheckBoxCell))
            {
                // Mono's cell collection inserts on this set instead of replacing: the old cell goes.
                int antes = linha.Cells.Count;
                linha.Cells[col] = new DataGridViewCheckBoxCell();
                if (linha.Cells.Count > antes)
                    linha.Cells.RemoveAt(col + 1);
            }
            linha.Cells[col].Value = check == CheckEnum.Checked || check == CheckEnum.TSChecked;
        }

        public void SetCellImage(int row, int col, Image image) => Celula(row, col).Tag = image;

        public void Select(int row, int col)
        {
            if (row >= Rows.Fixed && row - Rows.Fixed < base.Rows.Count && col < ColumnCount)
                CurrentCell = Celula(row, col);
        }

        /// <summary>Writes the grid, header row first, one line a row with tab-separated cells.</summary>
        public void SaveExcel(string fileName)
        {
            var texto = new StringBuilder();
            texto.AppendLine(string.Join("\t", Columns.Cast<DataGridViewColumn>().Select(c => c.HeaderText)));
            foreach (DataGridViewRow linha in base.Rows)
                texto.AppendLine(string.Join("\t", linha.Cells.Cast<DataGridViewCell>().Select(c => Convert.ToString(c.Value))));
            File.WriteAllText(fileName, texto.ToString(), Encoding.UTF8);
        }

        public CellRange GetCellRange(int row, int col) => new CellRange { r1 = row, c1 = col, r2 = row, c2 = col };

        /// <summary>The cell's value as the grid shows it.</summary>
        public string GetDataDisplay(int row, int col) => Convert.ToString(GetData(row, col));

        /// <summary>The block of cells shown merged with the given one: this grid merges none.</summary>
        public virtual CellRange GetMergedRange(int row, int col, bool clip) => GetCellRange(row, col);

        private DataGridViewCell Celula(int row, int col) => base.Rows[row - Rows.Fixed].Cells[col];
    }
}
