// Stand-in for C1.Win.C1FlexGrid.CellStyle: a style of the grid's cells.
using System.Drawing;
using System.Windows.Forms;

namespace C1.Win.C1FlexGrid
{
    public class CellStyle
    {
        private readonly DataGridViewCellStyle estilo;

        internal CellStyle(DataGridViewCellStyle estilo)
        {
            this.estilo = estilo;
        }

        public Color BackColor
        {
            get => estilo.BackColor;
            set => estilo.BackColor = value;
        }
    }
}
