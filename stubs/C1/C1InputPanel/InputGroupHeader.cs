// Stand-in for C1.Win.C1InputPanel.InputGroupHeader: the caption line of a group of an input panel.
namespace C1.Win.C1InputPanel
{
    public class InputGroupHeader : InputLabel
    {
    }
}
