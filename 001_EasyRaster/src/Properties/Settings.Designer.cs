namespace EasyRaster.Properties {

    /// <summary>
    /// Benutzereinstellungen; die Standardwerte liegen in den Bereichen, die MideNo annimmt.
    /// </summary>
    internal sealed partial class Settings : global::System.Configuration.ApplicationSettingsBase {

        private static Settings defaultInstance = ((Settings)(global::System.Configuration.ApplicationSettingsBase.Synchronized(new Settings())));

        public static Settings Default {
            get { return defaultInstance; }
        }

        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("Office2010Blue")]
        public global::DevComponents.DotNetBar.eStyle Theme {
            get { return ((global::DevComponents.DotNetBar.eStyle)(this["Theme"])); }
            set { this["Theme"] = value; }
        }

        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("43, 87, 154")]
        public global::System.Drawing.Color ThemeColor {
            get { return ((global::System.Drawing.Color)(this["ThemeColor"])); }
            set { this["ThemeColor"] = value; }
        }

        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("100")]
        public int SaveOptionsQuality {
            get { return ((int)(this["SaveOptionsQuality"])); }
            set { this["SaveOptionsQuality"] = value; }
        }

        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("1")]
        public int LoadOptionsMaxPages {
            get { return ((int)(this["LoadOptionsMaxPages"])); }
            set { this["LoadOptionsMaxPages"] = value; }
        }

        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("False")]
        public bool LoadOptionsUseMaxPages {
            get { return ((bool)(this["LoadOptionsUseMaxPages"])); }
            set { this["LoadOptionsUseMaxPages"] = value; }
        }

        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("300")]
        public int LoadOptionsRasterizeResolutionDocument {
            get { return ((int)(this["LoadOptionsRasterizeResolutionDocument"])); }
            set { this["LoadOptionsRasterizeResolutionDocument"] = value; }
        }

        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("300")]
        public int LoadOptionsRasterizeResolutionVector {
            get { return ((int)(this["LoadOptionsRasterizeResolutionVector"])); }
            set { this["LoadOptionsRasterizeResolutionVector"] = value; }
        }
    }
}
