// Stand-in for DataTree.C1FlexDataTree, the "DataTree" sample class of ComponentOne (no package
// serves it): a C1FlexGrid bound to a table of a DataSet. Where the table has child relations, the
// fixed column of each data row holds a "+": a click there opens, beneath the row, a grid of the
// same class holding the row's related rows, and a second click closes it. Each grid, the child
// grids too, raises SetupColumns once it is bound.
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;

namespace DataTree
{
    public class C1FlexDataTree : C1FlexGrid
    {
        private const int AlturaFilho = 150;

        private object fonteDados;
        private string membro;
        private DataView vista;
        private readonly Dictionary<DataGridViewRow, C1FlexDataTree> filhos = new Dictionary<DataGridViewRow, C1FlexDataTree>();

        /// <summary>Raised when the grid (or a child grid it opens) has its columns from the source.</summary>
        public event EventHandler SetupColumns;

        /// <summary>Whether the SetupColumns handlers should size the columns to their contents.</summary>
        public bool AutoResize { get; set; } = true;

        /// <summary>The table (or table.relation path) the grid shows, within DataSource.</summary>
        public string DataMember => membro;

        /// <summary>What SetDataBinding was given, else the source set here (as C1FlexGrid takes it).</summary>
        public new object DataSource
        {
            get => fonteDados ?? base.DataSource;
            set
            {
                FechaFilhos();
                fonteDados = null;
                membro = null;
                vista = null;
                base.DataSource = value;
            }
        }

        /// <summary>Binds the grid to the table named dataMember of the DataSet.</summary>
        public void SetDataBinding(object dataSource, string dataMember)
        {
            var tabela = dataSource is DataSet ds ? ds.Tables[dataMember] : dataSource as DataTable;
            Liga(tabela.DefaultView, dataSource, dataMember);
        }

        private void Liga(DataView linhas, object dataSource, string dataMember)
        {
            FechaFilhos();
            base.DataSource = linhas;
            fonteDados = dataSource;
            membro = dataMember;
            vista = linhas;
            if (linhas.Table.ChildRelations.Count > 0)
                foreach (DataGridViewRow linha in ((DataGridView)this).Rows)
                    linha.Cells[0].Value = "+";
            SetupColumns?.Invoke(this, EventArgs.Empty);
        }

        protected override void OnCellMouseClick(DataGridViewCellMouseEventArgs e)
        {
            base.OnCellMouseClick(e);
            if (e.ColumnIndex == 0 && e.RowIndex >= 0)
                AbreFecha(((DataGridView)this).Rows[e.RowIndex]);
        }

        /// <summary>Opens the child grid of a data row, or closes the one that is open.</summary>
        private void AbreFecha(DataGridViewRow linha)
        {
            if (vista == null || vista.Table.ChildRelations.Count == 0 || !Equals(linha.Cells[0].Value, "+") && !Equals(linha.Cells[0].Value, "-"))
                return;
            var linhas = ((DataGridView)this).Rows;
            if (filhos.TryGetValue(linha, out C1FlexDataTree aberto))
            {
                filhos.Remove(linha);
                linhas.RemoveAt(linha.Index + 1);
                aberto.Dispose();
                linha.Cells[0].Value = "+";
                return;
            }
            // The data row's place among the bound rows: subtotal and child rows are not counted.
            int ordem = linhas.Cast<DataGridViewRow>().Take(linha.Index)
                .Count(r => Equals(r.Cells[0].Value, "+") || Equals(r.Cells[0].Value, "-"));
            DataRelation relacao = vista.Table.ChildRelations[0];
            var filho = new C1FlexDataTree { AutoResize = AutoResize };
            filho.SetupColumns = SetupColumns;
            linhas.Insert(linha.Index + 1, 1);
            linhas[linha.Index + 1].Height = AlturaFilho;
            filhos[linha] = filho;
            Controls.Add(filho);
            filho.Liga(vista[ordem].CreateChildView(relacao), fonteDados, membro + "." + relacao.RelationName);
            linha.Cells[0].Value = "-";
            PosicionaFilhos();
        }

        private void FechaFilhos()
        {
            foreach (var filho in filhos.Values)
                filho.Dispose();
            filhos.Clear();
        }

        /// <summary>Lays each child grid over the row beneath its parent row.</summary>
        private void PosicionaFilhos()
        {
            foreach (var par in filhos)
            {
                int detalhe = par.Key.Index + 1;
                var area = detalhe > 0 && detalhe < ((DataGridView)this).Rows.Count && par.Key.Visible ? GetRowDisplayRectangle(detalhe, false) : System.Drawing.Rectangle.Empty;
                par.Value.Visible = !area.IsEmpty;
                if (!area.IsEmpty)
                    par.Value.Bounds = new System.Drawing.Rectangle(area.Left + Columns[0].Width, area.Top, Math.Max(0, area.Width - Columns[0].Width), area.Height);
            }
        }

        protected override void OnScroll(ScrollEventArgs e)
        {
            base.OnScroll(e);
            PosicionaFilhos();
        }

        protected override void OnSizeChanged(EventArgs e)
        {
            base.OnSizeChanged(e);
            PosicionaFilhos();
        }

        protected override void OnRowStateChanged(int rowIndex, DataGridViewRowStateChangedEventArgs e)
        {
            base.OnRowStateChanged(rowIndex, e);
            PosicionaFilhos();
        }

        protected override void OnColumnWidthChanged(DataGridViewColumnEventArgs e)
        {
            base.OnColumnWidthChanged(e);
            PosicionaFilhos();
        }
    }
}
