// Stand-in for C1.Win.C1List.LineStyleEnum.
namespace C1.Win.C1List
{
    public enum LineStyleEnum { None, Single, Double, Raised, Inset }
}
