// Stand-in for C1.Win.C1List.FlatModeEnum: how a list's border is drawn, kept as set.
namespace C1.Win.C1List
{
    public enum FlatModeEnum { Standard, Flat }
}
