// Stand-in for C1.Win.C1TrueDBGrid.C1DataColumnCollection: the columns of a grid or combo, by
// index or by data field / caption.
using System;
using System.Collections.Generic;

namespace C1.Win.C1TrueDBGrid
{
    public class C1DataColumnCollection : List<C1DataColumn>
    {
        public C1DataColumn this[string name] =>
            Find(c => string.Equals(c.DataField, name, StringComparison.OrdinalIgnoreCase))
            ?? Find(c => string.Equals(c.Caption, name, StringComparison.OrdinalIgnoreCase));
    }
}
