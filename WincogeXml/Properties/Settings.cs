// Application settings of the library, in the form of generated Settings: the address of the
// vendor web service, which the program's configuration (applicationSettings) sets.
namespace WincogeXml.Properties
{
    [global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "17.0.0.0")]
    internal sealed partial class Settings : global::System.Configuration.ApplicationSettingsBase
    {
        /// <summary>
        /// Synchronized returns a thread-safe wrapper typed as SettingsBase, so one instance can be
        /// shared by all callers through Default once it is cast back to Settings.
        /// </summary>
        private static Settings defaultInstance = ((Settings)(global::System.Configuration.ApplicationSettingsBase.Synchronized(new Settings())));

        public static Settings Default
        {
            get { return defaultInstance; }
        }

        /// <summary>
        /// The setting is application-scoped, so it has only a getter and is read from the
        /// applicationSettings section. When that section lacks the key, the getter returns the
        /// address in DefaultSettingValue.
        /// </summary>
        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.SpecialSettingAttribute(global::System.Configuration.SpecialSetting.WebServiceUrl)]
        [global::System.Configuration.DefaultSettingValueAttribute("http://localhost/WincogeWS/WebService.asmx")]
        public string WincogeXml_WincogeSRV_WebService
        {
            get { return ((string)(this["WincogeXml_WincogeSRV_WebService"])); }
        }
    }
}
