// Stand-in for C1.Win.C1FlexGrid.CellRange: a block of cells, from row r1, column c1 to row r2,
// column c2.
namespace C1.Win.C1FlexGrid
{
    public struct CellRange
    {
        public int r1;
        public int c1;
        public int r2;
        public int c2;
        internal C1FlexGrid grid;

        /// <summary>Anything the code keeps with the range's first cell (a range from GetCellRange(r1, c1, r2, c2)).</summary>
        public object UserData
        {
            get => grid?.DadoUsuario(r1, c1);
            set => grid?.GuardaDadoUsuario(r1, c1, value);
        }

        /// <summary>Sets the style the range's cells are shown in (a range from GetCellRange(r1, c1, r2, c2)).</summary>
        public CellStyle Style
        {
            set => grid?.EstiloFaixa(this, value);
        }
    }
}
