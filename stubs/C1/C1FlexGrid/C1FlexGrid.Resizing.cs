// Stand-in for C1.Win.C1FlexGrid.C1FlexGrid.AllowResizing: whether the user may resize columns and rows.
namespace C1.Win.C1FlexGrid
{
    public partial class C1FlexGrid
    {
        public AllowResizingEnum AllowResizing
        {
            get => AllowUserToResizeColumns ? (AllowUserToResizeRows ? AllowResizingEnum.Both : AllowResizingEnum.Columns) : (AllowUserToResizeRows ? AllowResizingEnum.Rows : AllowResizingEnum.None);
            set
            {
                AllowUserToResizeColumns = value == AllowResizingEnum.Columns || value == AllowResizingEnum.Both;
                AllowUserToResizeRows = value == AllowResizingEnum.Rows || value == AllowResizingEnum.Both;
            }
        }
    }
}
