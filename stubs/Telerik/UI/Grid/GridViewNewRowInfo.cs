// Stands in for Telerik.WinControls.UI.GridViewNewRowInfo: the row where the user types a new
// entry; CancelAddNewRow drops the entry being validated instead of adding it.
namespace Telerik.WinControls.UI
{
    public class GridViewNewRowInfo
    {
        internal bool Cancelled { get; private set; }

        public bool IsCurrent { get; set; }

        public void CancelAddNewRow()
        {
            Cancelled = true;
        }

        internal void Reset()
        {
            Cancelled = false;
        }
    }
}
