// Stands in for Telerik.WinControls.UI.HyperlinkOpenedEventArgs: a hyperlink cell the user opened
// (the grids here have no hyperlink columns, so it is never raised).
using System;

namespace Telerik.WinControls.UI
{
    public class HyperlinkOpenedEventArgs : EventArgs
    {
    }
}
