// Stand-in for C1.Win.C1FlexGrid.CellStyle: a style of the grid's cells.
using System.Drawing;
using System.Windows.Forms;

namespace C1.Win.C1FlexGrid
{
    /// <summary>
    /// Wraps a DataGridViewCellStyle, so ForeColor, Font and BackColor read and write that style;
    /// in this stub Border, Trimming, TextEffect and TextAlign are only kept as set.
    /// </summary>
    public class CellStyle
    {
        private readonly DataGridViewCellStyle estilo;

        internal CellStyle(DataGridViewCellStyle estilo)
        {
            this.estilo = estilo;
        }

        internal DataGridViewCellStyle Estilo => estilo;

        public CellBorder Border { get; } = new CellBorder();

        public StringTrimming Trimming { get; set; }

        public TextEffectEnum TextEffect { get; set; }

        /// <summary>Where the cells' text stands: kept as set.</summary>
        public TextAlignEnum TextAlign { get; set; }

        public Color ForeColor
        {
            get => estilo.ForeColor;
            set => estilo.ForeColor = value;
        }

        public Font Font
        {
            get => estilo.Font;
            set => estilo.Font = value;
        }

        public Color BackColor
        {
            get => estilo.BackColor;
            set => estilo.BackColor = value;
        }
    }
}
