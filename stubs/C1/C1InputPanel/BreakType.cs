// Stand-in for C1.Win.C1InputPanel.BreakType: whether an item ends its row.
namespace C1.Win.C1InputPanel
{
    public enum BreakType { None, Row, Column, Group }
}
