// Stand-in for C1.Win.C1TrueDBGrid.BeforeColUpdateEventArgs: the column whose edited cell is about
// to take its new value; Cancel keeps the cell in edit.
namespace C1.Win.C1TrueDBGrid
{
    public delegate void BeforeColUpdateEventHandler(object sender, BeforeColUpdateEventArgs e);

    public class BeforeColUpdateEventArgs : ColEventArgs
    {
        public BeforeColUpdateEventArgs(int colIndex, C1DataColumn column) : base(colIndex, column) { }

        public bool Cancel { get; set; }
    }
}
