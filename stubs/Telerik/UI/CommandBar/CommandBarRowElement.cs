// Stands in for Telerik.WinControls.UI.CommandBarRowElement: a row of strips in a RadCommandBar.
namespace Telerik.WinControls.UI
{
    public class CommandBarRowElement : RadElement
    {
        internal RadCommandBar Owner;

        public CommandBarRowElement()
        {
            Strips = new ElementCollection<CommandBarStripElement>(strip => { strip.Row = this; Owner?.Rebuild(); });
        }

        public ElementCollection<CommandBarStripElement> Strips { get; }
    }
}
