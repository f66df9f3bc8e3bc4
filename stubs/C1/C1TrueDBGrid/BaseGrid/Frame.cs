// Stand-in for C1.Win.C1TrueDBGrid.BaseGrid.Frame: the base of the grids, which shows the rows of
// its data source.
using System.Windows.Forms;

namespace C1.Win.C1TrueDBGrid.BaseGrid
{
    public class Frame : DataGridView
    {
        public void SetDataBinding(object dataSource, string dataMember)
        {
            DataMember = dataMember;
            DataSource = dataSource;
            // Mono may clear the member as the source changes: it is set again then.
            if (DataMember != (dataMember ?? ""))
                DataMember = dataMember;
        }
    }
}
