using System.ComponentModel;
using System.Diagnostics;
using System.Runtime.CompilerServices;
using Microsoft.VisualBasic.CompilerServices;

namespace Dalraria.Mixplay.Startup.My
{
    [System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "14.0.0.0"), EditorBrowsable(EditorBrowsableState.Advanced)]
    internal sealed class MySettings : global::System.Configuration.ApplicationSettingsBase
    {
        public MySettings()
        {
        }

        public static MySettings Default
        {
            get
            {
                return defaultInstance;
            }
        }
        private static MySettings defaultInstance = (MySettings)global::System.Configuration.SettingsBase.Synchronized(new MySettings());


        [global::System.Configuration.UserScopedSettingAttribute, global::System.Diagnostics.DebuggerNonUserCodeAttribute(), global::System.Configuration.DefaultSettingValueAttribute("0")]
        public int WindowState
        {
            get
            {
                return Conversions.ToInteger(this["WindowState"]);
            }
            set
            {
                this["WindowState"] = value;
            }
        }

        [ global::System.Configuration.ApplicationScopedSettingAttribute, global::System.Diagnostics.DebuggerNonUserCodeAttribute(), global::System.Configuration.DefaultSettingValueAttribute("Mixplay.chm")]
        public string HelpFilePath
        {
            get
            {
                return Conversions.ToString(this["HelpFilePath"]);
            }
        }

        [ global::System.Configuration.ApplicationScopedSettingAttribute, global::System.Diagnostics.DebuggerNonUserCodeAttribute(), global::System.Configuration.DefaultSettingValueAttribute("Plugins")]
        public string PluginFolderName
        {
            get
            {
                return Conversions.ToString(this["PluginFolderName"]);
            }
        }

        [ global::System.Configuration.ApplicationScopedSettingAttribute, global::System.Diagnostics.DebuggerNonUserCodeAttribute(), global::System.Configuration.DefaultSettingValueAttribute("http://vendor-site.example/register.aspx")]
        public string RegistrationPageUrl
        {
            get
            {
                return Conversions.ToString(this["RegistrationPageUrl"]);
            }
        }

        [ global::System.Configuration.ApplicationScopedSettingAttribute, global::System.Diagnostics.DebuggerNonUserCodeAttribute(), global::System.Configuration.DefaultSettingValueAttribute("http://vendor-site.example/users/")]
        public string UserAccountPageUrl
        {
            get
            {
                return Conversions.ToString(this["UserAccountPageUrl"]);
            }
        }

        [ global::System.Configuration.ApplicationScopedSettingAttribute, global::System.Diagnostics.DebuggerNonUserCodeAttribute(), global::System.Configuration.DefaultSettingValueAttribute("http://vendor-site.example/")]
        public string SupportSiteUrl
        {
            get
            {
                return Conversions.ToString(this["SupportSiteUrl"]);
            }
        }

        [ global::System.Configuration.ApplicationScopedSettingAttribute, global::System.Diagnostics.DebuggerNonUserCodeAttribute(), global::System.Configuration.DefaultSettingValueAttribute("888")]
        public int Lpt1
        {
            get
            {
                return Conversions.ToInteger(this["Lpt1"]);
            }
        }

        [ global::System.Configuration.ApplicationScopedSettingAttribute, global::System.Diagnostics.DebuggerNonUserCodeAttribute(), global::System.Configuration.DefaultSettingValueAttribute("632")]
        public int Lpt2
        {
            get
            {
                return Conversions.ToInteger(this["Lpt2"]);
            }
        }

        [ global::System.Configuration.ApplicationScopedSettingAttribute, global::System.Diagnostics.DebuggerNonUserCodeAttribute(), global::System.Configuration.DefaultSettingValueAttribute("956")]
        public int Lpt3
        {
            get
            {
                return Conversions.ToInteger(this["Lpt3"]);
            }
        }

        [ global::System.Configuration.UserScopedSettingAttribute, global::System.Diagnostics.DebuggerNonUserCodeAttribute(), global::System.Configuration.DefaultSettingValueAttribute("False")]
        public bool AutoStart
        {
            get
            {
                return Conversions.ToBoolean(this["AutoStart"]);
            }
            set
            {
                this["AutoStart"] = value;
            }
        }

        [ global::System.Configuration.UserScopedSettingAttribute, global::System.Diagnostics.DebuggerNonUserCodeAttribute(), global::System.Configuration.DefaultSettingValueAttribute("False")]
        public bool UseLptSignal
        {
            get
            {
                return Conversions.ToBoolean(this["UseLptSignal"]);
            }
            set
            {
                this["UseLptSignal"] = value;
            }
        }

        [ global::System.Configuration.UserScopedSettingAttribute, global::System.Diagnostics.DebuggerNonUserCodeAttribute(), global::System.Configuration.DefaultSettingValueAttribute("True")]
        public bool ShowWindowOnStartup
        {
            get
            {
                return Conversions.ToBoolean(this["ShowWindowOnStartup"]);
            }
            set
            {
                this["ShowWindowOnStartup"] = value;
            }
        }

        [ global::System.Configuration.UserScopedSettingAttribute, global::System.Diagnostics.DebuggerNonUserCodeAttribute(), global::System.Configuration.DefaultSettingValueAttribute("888")]
        public int LptPort
        {
            get
            {
                return Conversions.ToInteger(this["LptPort"]);
            }
            set
            {
                this["LptPort"] = value;
            }
        }
    }

    [global::Microsoft.VisualBasic.HideModuleNameAttribute(), global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
    internal static class MySettingsProperty
    {

        [global::System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")]
        internal static MySettings Settings
        {
            get
            {
                return global::Dalraria.Mixplay.Startup.My.MySettings.Default;
            }
        }
    }
}
