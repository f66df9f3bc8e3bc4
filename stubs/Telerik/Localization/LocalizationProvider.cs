// Stands in for Telerik.WinControls.Localization.LocalizationProvider<T>: the texts a kind of
// control shows, looked up by id in the provider set as current (the id itself where none is
// given).
namespace Telerik.WinControls.Localization
{
    public class LocalizationProvider<T> where T : LocalizationProvider<T>, new()
    {
        private static T currentProvider;

        public static T CurrentProvider
        {
            get { return currentProvider ?? (currentProvider = new T()); }
            set { currentProvider = value; }
        }

        public virtual string GetLocalizedString(string id)
        {
            return id;
        }
    }
}
