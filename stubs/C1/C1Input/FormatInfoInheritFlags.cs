// Stand-in for C1.Win.C1Input.FormatInfoInheritFlags: which format settings an input box inherits.
namespace C1.Win.C1Input
{
    [System.Flags]
    public enum FormatInfoInheritFlags { None = 0, CustomFormat = 1, NullText = 2, EmptyAsNull = 4, TrimStart = 8, TrimEnd = 16 }
}
