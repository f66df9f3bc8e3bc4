// Stand-in for C1.Win.C1TrueDBGrid.ColEventHandler: a grid event about one column.
namespace C1.Win.C1TrueDBGrid
{
    public delegate void ColEventHandler(object sender, ColEventArgs e);
}
