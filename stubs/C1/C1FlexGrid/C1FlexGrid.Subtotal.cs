// Stand-in for C1.Win.C1FlexGrid.C1FlexGrid (continued): a grid filled from a data source, its
// subtotal (node) rows and outline, sorting, owner-drawn cells and printing. The source's rows are
// copied into the grid, after its fixed columns, so that subtotal rows can stand between them.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Drawing.Printing;
using System.Linq;
using System.Windows.Forms;

namespace C1.Win.C1FlexGrid
{
    public partial class C1FlexGrid
    {
        /// <summary>What a subtotal row is: its outline level and the group it totals.</summary>
        private sealed class No
        {
            public int Level;
            public int GroupOn;
            public int FirstRow; // the group's first data row, counted among the data rows
        }

        private object fonte;
        private GridTree tree;
        private AllowSortingEnum allowSorting = AllowSortingEnum.SingleColumn;
        private bool ordenando;

        public event OwnerDrawCellEventHandler OwnerDrawCell;

        public event SortColEventHandler AfterSort;

        public GridTree Tree => tree ?? (tree = new GridTree(this));

        public GridPrinter PrintParameters { get; } = new GridPrinter();

        public AllowMergingEnum AllowMerging { get; set; }

        public AllowDraggingEnum AllowDragging { get; set; }

        public bool AllowAddNew { get; set; }

        public bool AllowDelete { get; set; }

        public DrawModeEnum DrawMode { get; set; }

        public AllowSortingEnum AllowSorting
        {
            get => allowSorting;
            set
            {
                allowSorting = value;
                foreach (DataGridViewColumn coluna in Columns)
                    coluna.SortMode = value == AllowSortingEnum.None ? DataGridViewColumnSortMode.NotSortable : DataGridViewColumnSortMode.Automatic;
            }
        }

        /// <summary>
        /// A DataTable, DataView or DataSet (its first table): its columns follow the fixed ones,
        /// captioned with the column names, and its rows are the grid's data rows.
        /// </summary>
        public new object DataSource
        {
            get => fonte;
            set
            {
                fonte = value;
                DataView vista = value is DataView v ? v : value is DataTable t ? t.DefaultView
                    : value is DataSet ds && ds.Tables.Count > 0 ? ds.Tables[0].DefaultView : null;
                if (vinculada != null)
                    vinculada.ListChanged -= FonteMudou;
                vinculada = vista;
                if (vista != null)
                    vista.ListChanged += FonteMudou;
                base.Rows.Clear();
                Columns.Clear();
                if (vista == null)
                    return;
                for (int c = 0; c < Cols.Fixed; c++)
                    Columns.Add(new DataGridViewTextBoxColumn { Width = 20, ReadOnly = true, SortMode = DataGridViewColumnSortMode.NotSortable });
                foreach (DataColumn dc in vista.Table.Columns)
                    Columns.Add(new DataGridViewTextBoxColumn { Name = dc.ColumnName, HeaderText = dc.ColumnName, ValueType = dc.DataType });
                AllowSorting = allowSorting;
                foreach (DataRowView linha in vista)
                {
                    var valores = new object[ColumnCount];
                    for (int c = 0; c < vista.Table.Columns.Count; c++)
                        valores[c + Cols.Fixed] = linha[c];
                    base.Rows.Add(valores);
                }
            }
        }

        private DataView vinculada;

        /// <summary>The bound source's rows were cleared or filled again: the grid shows them anew.</summary>
        private void FonteMudou(object sender, ListChangedEventArgs e)
        {
            // A column added to the bound table (a Fill with other columns) comes after the others.
            if (e.ListChangedType == ListChangedType.PropertyDescriptorAdded && e.PropertyDescriptor != null)
                Columns.Add(new DataGridViewTextBoxColumn { Name = e.PropertyDescriptor.Name, HeaderText = e.PropertyDescriptor.Name, ValueType = e.PropertyDescriptor.PropertyType });
            if (e.ListChangedType != ListChangedType.Reset && e.ListChangedType != ListChangedType.ItemAdded && e.ListChangedType != ListChangedType.ItemDeleted)
                return;
            base.Rows.Clear();
            foreach (DataRowView linha in vinculada)
            {
                var valores = new object[ColumnCount];
                for (int c = 0; c < vinculada.Table.Columns.Count && c + Cols.Fixed < ColumnCount; c++)
                    valores[c + Cols.Fixed] = linha[c];
                base.Rows.Add(valores);
            }
        }

        /// <summary>Empties the data cells (the rows and columns stay).</summary>
        public void Clear()
        {
            foreach (DataGridViewRow linha in base.Rows)
                foreach (DataGridViewCell celula in linha.Cells)
                    celula.Value = null;
        }

        public void AutoSizeCols() => AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells);

        /// <summary>Sizes the columns to their contents (all rows measured, not only the first ones).</summary>
        public void AutoSizeCols(int linhas) => AutoSizeCols();

        public void BeginInit() => ((ISupportInitialize)this).BeginInit();

        public void EndInit() => ((ISupportInitialize)this).EndInit();

        /// <summary>Clear removes every subtotal row.</summary>
        public void Subtotal(AggregateEnum function)
        {
            if (function != AggregateEnum.Clear)
                return;
            for (int i = base.Rows.Count - 1; i >= 0; i--)
                if (base.Rows[i].Tag is No)
                    base.Rows.RemoveAt(i);
        }

        /// <summary>
        /// Puts a subtotal row at the given outline level above each group of data rows that hold
        /// the same values in the columns from the first scrollable one to groupOn (groupOn -1: one
        /// row above all), and writes there the group's aggregate of the column totalOn. A group
        /// that has a subtotal row of this level already gets the new total in that row. The
        /// caption, with {0} as the group's value, goes to the tree column (else to groupOn).
        /// </summary>
        public void Subtotal(AggregateEnum function, int level, int groupOn, int totalOn, string caption)
        {
            if (function == AggregateEnum.Clear)
            {
                Subtotal(function);
                return;
            }
            var dados = base.Rows.Cast<DataGridViewRow>().Where(r => !(r.Tag is No)).ToList();
            double geral = dados.Sum(r => Numero(r, totalOn));
            var grupos = new List<List<DataGridViewRow>>();
            foreach (DataGridViewRow linha in dados)
            {
                var ultimo = grupos.LastOrDefault();
                if (ultimo != null && groupOn >= 0 && MesmoGrupo(ultimo[0], linha, groupOn))
                    ultimo.Add(linha);
                else if (ultimo != null && groupOn < 0)
                    ultimo.Add(linha);
                else
                    grupos.Add(new List<DataGridViewRow> { linha });
            }
            int colunaTitulo = Tree.Column >= Cols.Fixed ? Tree.Column : Math.Max(groupOn, Cols.Fixed);
            foreach (var grupo in grupos)
            {
                int primeira = grupo[0].Index, ordem = dados.IndexOf(grupo[0]);
                DataGridViewRow no = base.Rows.Cast<DataGridViewRow>()
                    .FirstOrDefault(r => r.Tag is No n && n.Level == level && n.GroupOn == groupOn && n.FirstRow == ordem);
                if (no == null)
                {
                    int posicao = groupOn < 0 ? 0 : primeira;
                    while (groupOn >= 0 && posicao > 0 && base.Rows[posicao - 1].Tag is No acima && acima.Level > level)
                        posicao--;
                    base.Rows.Insert(posicao, 1);
                    no = base.Rows[posicao];
                    no.Tag = new No { Level = level, GroupOn = groupOn, FirstRow = ordem };
                    CellStyle estilo = Styles?[groupOn < 0 ? CellStyleEnum.GrandTotal : CellStyleEnum.Subtotal0 + Math.Min(Math.Max(level, 0), 5)];
                    if (estilo != null)
                        no.DefaultCellStyle = estilo.Estilo.Clone();
                    object valor = groupOn >= 0 && groupOn < ColumnCount ? grupo[0].Cells[groupOn].Value : null;
                    if (colunaTitulo < ColumnCount)
                        no.Cells[colunaTitulo].Value = string.Format(caption ?? "{0}", valor);
                }
                if (function == AggregateEnum.None || totalOn < 0 || totalOn >= ColumnCount)
                    continue;
                double soma = grupo.Sum(r => Numero(r, totalOn));
                double total = function == AggregateEnum.Percent ? (geral == 0 ? 0 : soma / geral * 100)
                    : function == AggregateEnum.Count ? grupo.Count
                    : function == AggregateEnum.Average ? soma / grupo.Count
                    : function == AggregateEnum.Max ? grupo.Max(r => Numero(r, totalOn))
                    : function == AggregateEnum.Min ? grupo.Min(r => Numero(r, totalOn))
                    : soma;
                // A sum over NaN cells (a share of a zero total) stays a double: no decimal holds it.
                no.Cells[totalOn].Value = double.IsNaN(total) || double.IsInfinity(total) ? total
                    : Convert.ChangeType(total, Columns[totalOn].ValueType == typeof(decimal) ? typeof(decimal) : typeof(double));
            }
        }

        /// <summary>Sorts the data rows by a column (node rows are not kept in place).</summary>
        public void Sort(SortFlags order, int col)
        {
            ordenando = true;
            try
            {
                base.Sort(Columns[col], (order & SortFlags.Descending) != 0 ? ListSortDirection.Descending : ListSortDirection.Ascending);
            }
            finally
            {
                ordenando = false;
            }
        }

        /// <summary>Writes the grid as SaveExcel(string) does.</summary>
        public void SaveExcel(string fileName, FileFlags flags) => SaveExcel(fileName);

        public bool PrintGrid(string docName, PrintGridFlags flags) => PrintGrid(docName, flags, "", "");

        /// <summary>
        /// Lays the shown rows on pages, header and footer ({0} page, {1} pages; tabs part them)
        /// on each, and shows them in the print preview where asked.
        /// </summary>
        public bool PrintGrid(string docName, PrintGridFlags flags, string header, string footer)
        {
            var linhas = base.Rows.Cast<DataGridViewRow>().Where(r => r.Visible).ToList();
            var colunas = Columns.Cast<DataGridViewColumn>().Where(c => c.Visible).ToList();
            int proxima = 0, pagina = 0;
            var documento = new PrintDocument { DocumentName = docName };
            documento.BeginPrint += (s, e) => { proxima = 0; pagina = 0; };
            documento.PrintPage += (s, e) =>
            {
                pagina++;
                Font fonte = Font, cabecalho = PrintParameters.HeaderFont ?? Font, rodape = PrintParameters.FooterFont ?? Font;
                float y = e.MarginBounds.Top, altura = fonte.GetHeight(e.Graphics) + 4;
                string Linha(Func<DataGridViewColumn, string> texto) => string.Join("   ", colunas.Select(texto));
                e.Graphics.DrawString((header ?? "").Replace('\t', ' '), cabecalho, Brushes.Black, e.MarginBounds.Left, y);
                y += altura * 2;
                e.Graphics.DrawString(Linha(c => c.HeaderText), new Font(fonte, FontStyle.Bold), Brushes.Black, e.MarginBounds.Left, y);
                for (y += altura; proxima < linhas.Count && y + altura * 2 < e.MarginBounds.Bottom; proxima++, y += altura)
                    e.Graphics.DrawString(Linha(c => linhas[proxima].Cells[c.Index].FormattedValue?.ToString()), fonte, Brushes.Black, e.MarginBounds.Left, y);
                e.Graphics.DrawString(string.Format((footer ?? "").Replace('\t', ' '), pagina, "?"), rodape, Brushes.Black, e.MarginBounds.Left, e.MarginBounds.Bottom);
                e.HasMorePages = proxima < linhas.Count;
            };
            if ((flags & PrintGridFlags.ShowPreviewDialog) == 0)
                return true;
            using (var dialogo = new PrintPreviewDialog { Document = documento, Text = docName })
                dialogo.ShowDialog(FindForm());
            return true;
        }

        /// <summary>Node rows up to the level show, their rows beneath only where the node is open.</summary>
        internal void MostraNivel(int level)
        {
            CurrentCell = null;
            int aberto = int.MaxValue;
            foreach (DataGridViewRow linha in base.Rows)
            {
                if (linha.Tag is No no)
                {
                    linha.Visible = no.Level <= level;
                    aberto = no.Level < level ? int.MaxValue : no.Level;
                }
                else
                {
                    linha.Visible = aberto == int.MaxValue;
                }
            }
        }

        protected override void OnSorted(EventArgs e)
        {
            base.OnSorted(e);
            if (!ordenando && SortedColumn != null)
                AfterSort?.Invoke(this, new SortColEventArgs(SortedColumn.Index, SortOrder == System.Windows.Forms.SortOrder.Descending ? SortFlags.Descending : SortFlags.Ascending));
        }

        protected override void OnCellFormatting(DataGridViewCellFormattingEventArgs e)
        {
            base.OnCellFormatting(e);
            if (DrawMode != DrawModeEnum.OwnerDraw || OwnerDrawCell == null || e.RowIndex < 0)
                return;
            var args = new OwnerDrawCellEventArgs(e.RowIndex + Rows.Fixed, e.ColumnIndex, null);
            OwnerDrawCell(this, args);
            if (args.Style == null)
                return;
            if (!args.Style.Estilo.BackColor.IsEmpty)
                e.CellStyle.BackColor = args.Style.Estilo.BackColor;
            if (!args.Style.Estilo.ForeColor.IsEmpty)
                e.CellStyle.ForeColor = args.Style.Estilo.ForeColor;
            if (args.Style.Estilo.Font != null)
                e.CellStyle.Font = args.Style.Estilo.Font;
        }

        private bool MesmoGrupo(DataGridViewRow a, DataGridViewRow b, int groupOn)
        {
            for (int c = Cols.Fixed; c <= groupOn && c < ColumnCount; c++)
                if (!Equals(a.Cells[c].Value, b.Cells[c].Value))
                    return false;
            return true;
        }

        private static double Numero(DataGridViewRow linha, int coluna)
        {
            if (coluna < 0 || coluna >= linha.Cells.Count)
                return 0;
            object valor = linha.Cells[coluna].Value;
            try
            {
                return valor == null || valor is DBNull ? 0 : Convert.ToDouble(valor);
            }
            catch (FormatException)
            {
                return 0;
            }
        }
    }
}
