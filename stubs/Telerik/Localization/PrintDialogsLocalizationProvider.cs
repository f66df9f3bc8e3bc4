// Stands in for Telerik.WinControls.UI.PrintDialogsLocalizationProvider: the texts of the print
// preview and print settings dialogs (PrintDialogStringId ids).
using Telerik.WinControls.Localization;

namespace Telerik.WinControls.UI
{
    public class PrintDialogsLocalizationProvider : LocalizationProvider<PrintDialogsLocalizationProvider>
    {
    }
}
