// Stands in for Telerik.WinControls.UI.RadDropDownListEditorElement: the list of a list editor;
// its selected value is the ComboBox's.
using System.Windows.Forms;

namespace Telerik.WinControls.UI
{
    public class RadDropDownListEditorElement : RadElement
    {
        private readonly ComboBox combo;

        internal RadDropDownListEditorElement(ComboBox combo)
        {
            this.combo = combo;
        }

        public object SelectedValue
        {
            get { return combo.SelectedValue; }
            set { combo.SelectedValue = value; }
        }
    }
}
