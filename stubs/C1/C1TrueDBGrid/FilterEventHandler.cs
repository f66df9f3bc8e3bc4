// Stand-in for C1.Win.C1TrueDBGrid.FilterEventHandler: the rows of a grid have been filtered.
namespace C1.Win.C1TrueDBGrid
{
    public delegate void FilterEventHandler(object sender, System.EventArgs e);
}
