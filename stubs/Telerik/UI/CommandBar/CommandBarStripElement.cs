// Stands in for Telerik.WinControls.UI.CommandBarStripElement: a strip of items in a command bar
// row.
namespace Telerik.WinControls.UI
{
    public class CommandBarStripElement : RadElement
    {
        internal CommandBarRowElement Row;

        public CommandBarStripElement()
        {
            Items = new ElementCollection<RadCommandBarBaseItem>(item => Row?.Owner?.Rebuild());
        }

        public string DisplayName { get; set; }

        public ElementCollection<RadCommandBarBaseItem> Items { get; }
    }
}
