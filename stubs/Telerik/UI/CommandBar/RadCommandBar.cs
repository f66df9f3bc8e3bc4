// Stands in for Telerik.WinControls.UI.RadCommandBar: a ToolStrip showing the buttons of its rows'
// strips, in order.
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Windows.Forms;

namespace Telerik.WinControls.UI
{
    /// <summary>
    /// BeginInit and EndInit do nothing here, where the library suspends and resumes layout between
    /// them.
    /// </summary>
    public class RadCommandBar : ToolStrip, ISupportInitialize
    {
        public RadCommandBar()
        {
            Rows = new ElementCollection<CommandBarRowElement>(row => { row.Owner = this; Rebuild(); });
        }

        public ElementCollection<CommandBarRowElement> Rows { get; }

        internal void Rebuild()
        {
            Items.Clear();
            foreach (CommandBarRowElement row in Rows)
                foreach (CommandBarStripElement strip in row.Strips)
                    foreach (RadCommandBarBaseItem item in strip.Items)
                        Items.Add(item.ToolItem);
        }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }
    }
}
