namespace _2339.Properties
{
    /// <summary>
    /// The program's settings: the table adapters' default connection string, which the form
    /// replaces with the session's connection when it loads.
    /// </summary>
    internal sealed class Settings : global::System.Configuration.ApplicationSettingsBase
    {
        private static readonly Settings defaultInstance = (Settings)Synchronized(new Settings());

        public static Settings Default => defaultInstance;

        [global::System.Configuration.ApplicationScopedSetting]
        [global::System.Configuration.SpecialSetting(global::System.Configuration.SpecialSetting.ConnectionString)]
        [global::System.Configuration.DefaultSettingValue("")]
        public string ConnectionString => (string)this["ConnectionString"];
    }
}
