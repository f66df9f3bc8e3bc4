// Stands in for Telerik.WinControls.UI.RadDropDownListEditor: the list editor of a combo box
// column's cell, over the ComboBox the grid opened for it.
using System.Windows.Forms;

namespace Telerik.WinControls.UI
{
    public class RadDropDownListEditor : IInputEditor
    {
        internal RadDropDownListEditor(ComboBox combo)
        {
            EditorElement = new RadDropDownListEditorElement(combo);
        }

        public RadDropDownListEditorElement EditorElement { get; }
    }
}
