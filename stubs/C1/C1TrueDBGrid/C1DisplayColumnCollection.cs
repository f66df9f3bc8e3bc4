// Stand-in for C1.Win.C1TrueDBGrid.C1DisplayColumnCollection: a split's display columns, one per
// data column.
using System.Collections.Generic;
using System.Linq;

namespace C1.Win.C1TrueDBGrid
{
    public class C1DisplayColumnCollection
    {
        private readonly C1DataColumnCollection columns;
        private readonly Dictionary<C1DataColumn, C1DisplayColumn> shown = new Dictionary<C1DataColumn, C1DisplayColumn>();

        internal C1DisplayColumnCollection(C1DataColumnCollection columns)
        {
            this.columns = columns;
        }

        private C1DisplayColumn For(C1DataColumn column)
        {
            if (!shown.TryGetValue(column, out C1DisplayColumn display))
                shown[column] = display = new C1DisplayColumn(column);
            return display;
        }

        public C1DisplayColumn this[int index] => For(columns[index]);

        public C1DisplayColumn this[string name] => For(columns[name]);

        public int Count => columns.Count;

        public IEnumerator<C1DisplayColumn> GetEnumerator() => columns.Select(For).ToList().GetEnumerator();
    }
}
