// Stand-in for C1.Win.C1TrueDBGrid.C1TrueDBDropdown: the list a grid column drops down, a grid
// of its own that is hidden until shown.
using System.Windows.Forms;

namespace C1.Win.C1TrueDBGrid
{
    public class C1TrueDBDropdown : C1TrueDBGrid
    {
        public bool AllowColMove
        {
            get => AllowUserToOrderColumns;
            set => AllowUserToOrderColumns = value;
        }

        public bool AllowColSelect { get; set; }

        public RowSizingEnum AllowRowSizing
        {
            get => AllowUserToResizeRows ? RowSizingEnum.AllRows : RowSizingEnum.None;
            set => AllowUserToResizeRows = value != RowSizingEnum.None;
        }

        public int ColumnCaptionHeight
        {
            get => ColumnHeadersHeight;
            set => ColumnHeadersHeight = value;
        }

        public int ColumnFooterHeight { get; set; }

        public bool ScrollTips { get; set; }
    }
}
