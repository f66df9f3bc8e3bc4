// Stand-in for C1.Win.C1TrueDBGrid.BeforeColEditEventArgs: the column whose cell is about to be
// edited; Cancel keeps the cell from editing.
namespace C1.Win.C1TrueDBGrid
{
    public delegate void BeforeColEditEventHandler(object sender, BeforeColEditEventArgs e);

    public class BeforeColEditEventArgs : ColEventArgs
    {
        public BeforeColEditEventArgs(int colIndex, C1DataColumn column) : base(colIndex, column) { }

        public bool Cancel { get; set; }
    }
}
