// Stand-in for C1.Win.C1List.CloseEventHandler: the list of a combo has closed.
namespace C1.Win.C1List
{
    public delegate void CloseEventHandler(object sender, System.EventArgs e);
}
