// Stand-in for C1.Win.C1FlexGrid.C1FlexGrid (continued): ranges of several cells, the style given
// to a range, and the data the code keeps with a cell (CellRange.UserData), held by the grid.
using System.Collections.Generic;
using System.Windows.Forms;

namespace C1.Win.C1FlexGrid
{
    public partial class C1FlexGrid
    {
        private readonly Dictionary<DataGridViewCell, object> dadosUsuario = new Dictionary<DataGridViewCell, object>();

        /// <summary>The block of cells from row r1, column c1 to row r2, column c2.</summary>
        public CellRange GetCellRange(int r1, int c1, int r2, int c2) => new CellRange { r1 = r1, c1 = c1, r2 = r2, c2 = c2, grid = this };

        internal object DadoUsuario(int row, int col) =>
            row >= Rows.Fixed && row - Rows.Fixed < base.Rows.Count && col < ColumnCount && dadosUsuario.TryGetValue(Celula(row, col), out object dado) ? dado : null;

        internal void EstiloFaixa(CellRange faixa, CellStyle estilo)
        {
            for (int r = System.Math.Max(faixa.r1, Rows.Fixed); r <= faixa.r2 && r - Rows.Fixed < base.Rows.Count; r++)
                for (int c = faixa.c1; c <= faixa.c2 && c < ColumnCount; c++)
                    Celula(r, c).Style = estilo?.Estilo;
        }

        internal void GuardaDadoUsuario(int row, int col, object value) => dadosUsuario[Celula(row, col)] = value;
    }
}
