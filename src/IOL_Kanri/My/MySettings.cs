/*
 * Exposes the program's application-scoped settings as read-only string properties. Each property
 * reads through the ApplicationSettingsBase indexer under a key equal to its own name, and falls
 * back to an empty string when the configuration gives no value. MySettingsProperty.Settings holds
 * the one shared instance. The tests assign the NAS entry through that indexer, and the NAS getter
 * then returns the assigned folder.
 */
using System.Configuration;

namespace IOL_Kanri.My
{
    /// <summary>
    /// The program's settings. Their values are read from IOL_Kanri.exe.config.
    /// </summary>
    internal sealed class MySettings : ApplicationSettingsBase
    {
        [ApplicationScopedSetting, DefaultSettingValue("")]
        public string NAS { get { return (string)this["NAS"]; } }

        [ApplicationScopedSetting, DefaultSettingValue("")]
        public string Logo { get { return (string)this["Logo"]; } }

        [ApplicationScopedSetting, DefaultSettingValue("")]
        public string Name { get { return (string)this["Name"]; } }

        [ApplicationScopedSetting, DefaultSettingValue("")]
        public string Corp_Name { get { return (string)this["Corp_Name"]; } }

        [ApplicationScopedSetting, DefaultSettingValue("")]
        public string Corp_Address { get { return (string)this["Corp_Address"]; } }

        [ApplicationScopedSetting, DefaultSettingValue("")]
        public string Corp_Tel { get { return (string)this["Corp_Tel"]; } }

        [ApplicationScopedSetting, DefaultSettingValue("")]
        public string Corp_Fax { get { return (string)this["Corp_Fax"]; } }

        [ApplicationScopedSetting, DefaultSettingValue("")]
        public string PIC_Name { get { return (string)this["PIC_Name"]; } }
    }

    internal static class MySettingsProperty
    {
        /// <summary>
        /// The shared instance: a value set through its indexer is seen by every later read through
        /// this instance.
        /// </summary>
        internal static readonly MySettings Settings = new MySettings();
    }
}
