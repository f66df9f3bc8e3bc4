// Stand-in for C1.Win.C1FlexGrid.CellStyleCollection: the grid's named styles (Alternate: every
// other data row; Highlight: the selected cells; others added by name). The text a collection is
// made from (ComponentOne's style definitions) is not read.
using System.Collections.Generic;
using System.Windows.Forms;

namespace C1.Win.C1FlexGrid
{
    public class CellStyleCollection
    {
        private readonly Dictionary<string, CellStyle> nomes = new Dictionary<string, CellStyle>(System.StringComparer.OrdinalIgnoreCase);

        public CellStyleCollection(string styles)
        {
        }

        internal void Attach(C1FlexGrid grid)
        {
            Alternate = new CellStyle(grid.AlternatingRowsDefaultCellStyle);
            Highlight = new CellStyle(new DataGridViewCellStyle());
            Normal = new CellStyle(grid.DefaultCellStyle);
        }

        public CellStyle Alternate { get; private set; }

        public CellStyle Highlight { get; private set; }

        public CellStyle Normal { get; private set; }

        /// <summary>A built-in style (Subtotal0 to Subtotal5, GrandTotal: the subtotal rows' look).</summary>
        public CellStyle this[CellStyleEnum style] => style == CellStyleEnum.Normal ? Normal : this[style.ToString()] ?? Add(style.ToString());

        /// <summary>A new style of that name (it replaces one of the same name).</summary>
        public CellStyle Add(string name) => nomes[name] = new CellStyle(new DataGridViewCellStyle());

        /// <summary>The style of that name, Nothing when there is none.</summary>
        public CellStyle this[string name] => nomes.TryGetValue(name, out CellStyle estilo) ? estilo : null;
    }
}
