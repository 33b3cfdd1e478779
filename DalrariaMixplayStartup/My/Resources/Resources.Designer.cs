namespace Dalraria.Mixplay.Startup.My.Resources
{

    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
    [global::Microsoft.VisualBasic.HideModuleNameAttribute()]
    internal static class Resources
    {

        private static global::System.Resources.ResourceManager resourceMan;

        private static global::System.Globalization.CultureInfo resourceCulture;

        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        internal static global::System.Resources.ResourceManager ResourceManager
        {
            get
            {
                if (object.ReferenceEquals(resourceMan, null))
                {
                    global::System.Resources.ResourceManager temp = new global::System.Resources.ResourceManager("Dalraria.Mixplay.Startup.Resources", typeof(Resources).Assembly);
                    resourceMan = temp;
                }
                return resourceMan;
            }
        }

        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        internal static global::System.Globalization.CultureInfo Culture
        {
            get
            {
                return resourceCulture;
            }
            set
            {
                resourceCulture = value;
            }
        }

        internal static string ExitNotifyMenuItemString
        {
            get
            {
                return ResourceManager.GetString("ExitNotifyMenuItemString", resourceCulture);
            }
        }

        internal static string IncorrectRegistrationCode
        {
            get
            {
                return ResourceManager.GetString("IncorrectRegistrationCode", resourceCulture);
            }
        }

        internal static string LostPeriod
        {
            get
            {
                return ResourceManager.GetString("LostPeriod", resourceCulture);
            }
        }

        internal static System.Drawing.Icon mixplay
        {
            get
            {
                object obj = ResourceManager.GetObject("mixplay", resourceCulture);
                return ((System.Drawing.Icon)(obj));
            }
        }

        internal static System.Drawing.Icon mixplay_go
        {
            get
            {
                object obj = ResourceManager.GetObject("mixplay_go", resourceCulture);
                return ((System.Drawing.Icon)(obj));
            }
        }

        internal static string OpenFormNotifyMenuItemString
        {
            get
            {
                return ResourceManager.GetString("OpenFormNotifyMenuItemString", resourceCulture);
            }
        }

        internal static string StartTimerNotifyMenuItemString
        {
            get
            {
                return ResourceManager.GetString("StartTimerNotifyMenuItemString", resourceCulture);
            }
        }

        internal static string StopTimerNotifyMenuItemString
        {
            get
            {
                return ResourceManager.GetString("StopTimerNotifyMenuItemString", resourceCulture);
            }
        }
    }
}
