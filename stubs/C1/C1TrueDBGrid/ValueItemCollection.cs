// Stand-in for C1.Win.C1TrueDBGrid.ValueItemCollection: the values a column lists.
using System.Collections.ObjectModel;

namespace C1.Win.C1TrueDBGrid
{
    public class ValueItemCollection : Collection<ValueItem>
    {
    }
}
