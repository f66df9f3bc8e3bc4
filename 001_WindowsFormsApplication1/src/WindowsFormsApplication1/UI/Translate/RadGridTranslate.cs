using Telerik.WinControls.UI.Localization;

namespace WindowsFormsApplication1.UI.Translate
{
    /// <summary>
    /// Supplies Portuguese text for what the Telerik grids show. It only takes effect once it is
    /// set as RadGridLocalizationProvider.CurrentProvider; an id not listed keeps the base text.
    /// </summary>
    class RadGridTranslate : RadGridLocalizationProvider
    {
        public override string GetLocalizedString(string id)
        {
            switch (id)
            {
                case RadGridStringId.NoDataText:
                    return "Não há dados para exibir";
            }
            return base.GetLocalizedString(id);
        }
    }
}
