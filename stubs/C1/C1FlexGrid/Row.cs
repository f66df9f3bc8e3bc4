// Stand-in for C1.Win.C1FlexGrid.Row: one data row of the grid.
using System.Windows.Forms;

namespace C1.Win.C1FlexGrid
{
    public class Row
    {
        private readonly DataGridViewRow linha;

        internal Row(DataGridViewRow linha)
        {
            this.linha = linha;
        }

        /// <summary>The style the row's cells are shown in (Nothing: the grid's own).</summary>
        public CellStyle Style
        {
            set => linha.DefaultCellStyle = value?.Estilo;
        }
    }
}
