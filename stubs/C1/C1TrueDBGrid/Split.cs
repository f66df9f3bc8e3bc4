// Stand-in for C1.Win.C1TrueDBGrid.Split: the one view of a grid's columns.
namespace C1.Win.C1TrueDBGrid
{
    public class Split
    {
        internal Split(C1DataColumnCollection columns)
        {
            DisplayColumns = new C1DisplayColumnCollection(columns);
        }

        public C1DisplayColumnCollection DisplayColumns { get; }

        public Style EditorStyle { get; } = new Style();
    }
}
