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

        /// <summary>Whether the row's equal cells merge: kept as set.</summary>
        public bool AllowMerging { get; set; }

        /// <summary>The style the row's cells are shown in (Nothing: the grid's own).</summary>
        public CellStyle Style
        {
            set => linha.DefaultCellStyle = value?.Estilo;
        }
    }
}
