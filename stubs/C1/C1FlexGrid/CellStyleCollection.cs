// Stand-in for C1.Win.C1FlexGrid.CellStyleCollection: the grid's named styles (Alternate: every
// other data row).
namespace C1.Win.C1FlexGrid
{
    public class CellStyleCollection
    {
        internal CellStyleCollection(C1FlexGrid grid)
        {
            Alternate = new CellStyle(grid.AlternatingRowsDefaultCellStyle);
        }

        public CellStyle Alternate { get; }
    }
}
