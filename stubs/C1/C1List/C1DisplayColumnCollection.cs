// Stand-in for C1.Win.C1List.C1DisplayColumnCollection: a list's display columns (the project only
// declares a field of this type).
namespace C1.Win.C1List
{
    public class C1DisplayColumnCollection
    {
    }
}
