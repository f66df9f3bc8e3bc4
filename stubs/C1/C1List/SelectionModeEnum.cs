// Stand-in for C1.Win.C1List.SelectionModeEnum: how a list's rows are picked.
namespace C1.Win.C1List
{
    public enum SelectionModeEnum { None, One, MultiSimple, MultiExtended, CheckBox }
}
