// Stand-in for C1.Win.C1TrueDBGrid.ValueItems: how a column shows its values; with Translate set,
// a column that drops down a list shows the list's display text for the value it holds.
namespace C1.Win.C1TrueDBGrid
{
    public class ValueItems
    {
        public bool Translate { get; set; }

        public ValueItemCollection Values { get; } = new ValueItemCollection();

        // How the column's list of values behaves, kept as set.
        public int MaxComboItems { get; set; }
        public object DefaultItem { get; set; }
        public bool CycleOnClick { get; set; }

        public PresentationEnum Presentation { get; set; }
    }
}
