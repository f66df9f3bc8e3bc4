// Stand-in for C1.Win.C1TrueDBGrid.ValueItem: a value of a column and the text shown for it.
namespace C1.Win.C1TrueDBGrid
{
    public class ValueItem
    {
        public ValueItem()
        {
        }

        public ValueItem(string value, object displayValue)
        {
            Value = value;
            DisplayValue = displayValue;
        }

        public object Value { get; set; }

        public object DisplayValue { get; set; }
    }
}
