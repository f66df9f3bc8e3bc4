// Stands in for Telerik.WinControls.UI.GridViewRowInfo: one row of a grid, its cells by column
// position or name, bound to an object of the grid's data source where it has one.
namespace Telerik.WinControls.UI
{
    public class GridViewRowInfo
    {
        internal readonly GridViewTemplate Template;

        internal GridViewRowInfo(GridViewTemplate template)
        {
            Template = template;
            Cells = new GridViewCellInfoCollection(this);
        }

        public GridViewCellInfoCollection Cells { get; }

        public object DataBoundItem { get; internal set; }

        public int Index => Template.Rows.IndexOf(this);

        internal object[] ValuesFor(int count)
        {
            var values = new object[count];
            for (int i = 0; i < count; i++)
                values[i] = Cells[i].Value;
            return values;
        }
    }
}
