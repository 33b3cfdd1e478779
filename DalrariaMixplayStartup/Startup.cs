/*
 * Runs the program from the notification area and stops early when another copy is already
 * running. Before any window is built, it rewrites the tips file path in the config file. It then
 * creates the main form and a tray icon with a context menu. The timer is taken from the main form
 * and shared with the tray: its Started and Stoped events swap the icon, and each time the menu
 * opens the start and stop items are enabled to match Timer.Enabled. The AutoStart and
 * ShowWindowOnStartup settings, with the command-line arguments "t" and "m", decide whether the
 * timer starts and whether the form appears at launch.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace Dalraria.Mixplay.Startup
{
    internal static class Startup
    {
        #region Global Variables

        /// <summary>
        /// The one main form, created once in InitializeComponent; the tray handlers show the same
        /// instance again instead of making a new one.
        /// </summary>
        private static MainForm MainWindow;
        /// <summary>
        /// Holds the timer owned by MainWindow, so starting it from the tray acts on the same timer
        /// the form uses.
        /// </summary>
        private static Dalraria.Mixplay.Controls.Timer _Timer;

        /// <summary>
        /// The setter hooks Popup on this first menu; InitializeComponent replaces it, and the
        /// setter unhooks the old menu before storing the new one.
        /// </summary>
        static Startup()
        {
            NotifyMenu = new ContextMenu();
        }

        private static Dalraria.Mixplay.Controls.Timer Timer
        {
            get
            {
                return _Timer;
            }

            // Synchronized on a static member locks on the Startup type, so concurrent assignments
            // cannot interleave the unhook, store and hook steps.
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Unhooking first keeps a replaced timer from still changing the tray icon after
                // it is swapped out.
                if (_Timer != null)
                {
                    _Timer.Started -= Timer_Started;
                    _Timer.Stoped -= Timer_Stoped;
                }
                _Timer = value;
                if (_Timer != null)
                {
                    _Timer.Started += Timer_Started;
                    _Timer.Stoped += Timer_Stoped;
                }
            }
        }

        private static ContextMenu _NotifyMenu;
        private static ContextMenu NotifyMenu
        {
            get
            {
                return _NotifyMenu;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_NotifyMenu != null)
                {
                    _NotifyMenu.Popup -= NotifyMenu_Popup;
                }
                _NotifyMenu = value;
                if (_NotifyMenu != null)
                {
                    _NotifyMenu.Popup += NotifyMenu_Popup;
                }
            }
        }

        private static MenuItem _TimerStartMenuItem;
        private static MenuItem TimerStartMenuItem
        {
            get
            {
                return _TimerStartMenuItem;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // A click on this item goes to TimerStart, and the icon then changes through the
                // timer's Started event rather than here.
                EventHandler clickEventHandler = delegate
                {
                    TimerStart();
                };
                if (_TimerStartMenuItem != null)
                {
                    _TimerStartMenuItem.Click -= clickEventHandler;
                }
                _TimerStartMenuItem = value;
                if (_TimerStartMenuItem != null)
                {
                    _TimerStartMenuItem.Click += clickEventHandler;
                }
            }
        }

        private static MenuItem _TimerStopMenuItem;
        private static MenuItem TimerStopMenuItem
        {
            get
            {
                return _TimerStopMenuItem;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler clickEventHandler = delegate
                {
                    TimerStop();
                };
                if (_TimerStopMenuItem != null)
                {
                    _TimerStopMenuItem.Click -= clickEventHandler;
                }
                _TimerStopMenuItem = value;
                if (_TimerStopMenuItem != null)
                {
                    _TimerStopMenuItem.Click += clickEventHandler;
                }
            }
        }

        private static MenuItem _ShowWindowMenuItem;
        private static MenuItem ShowWindowMenuItem
        {
            get
            {
                return _ShowWindowMenuItem;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler clickEventHandler = delegate
                {
                    ShowMainForm();
                };
                if (_ShowWindowMenuItem != null)
                {
                    _ShowWindowMenuItem.Click -= clickEventHandler;
                }
                _ShowWindowMenuItem = value;
                if (_ShowWindowMenuItem != null)
                {
                    _ShowWindowMenuItem.Click += clickEventHandler;
                }
            }
        }

        private static MenuItem _ExitMenuItem;
        private static MenuItem ExitMenuItem
        {
            get
            {
                return _ExitMenuItem;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler clickEventHandler = delegate
                {
                    ExitMenuItem_Click();
                };
                if (_ExitMenuItem != null)
                {
                    _ExitMenuItem.Click -= clickEventHandler;
                }
                _ExitMenuItem = value;
                if (_ExitMenuItem != null)
                {
                    _ExitMenuItem.Click += clickEventHandler;
                }
            }
        }

        private static NotifyIcon _NotifyIcon;
        private static NotifyIcon NotifyIcon
        {
            get
            {
                return _NotifyIcon;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Double-clicking the tray icon does the same as the menu's default item: it shows
                // the main form.
                EventHandler doubleClickEventHandler = delegate
                {
                    ShowMainForm();
                };
                if (_NotifyIcon != null)
                {
                    _NotifyIcon.DoubleClick -= doubleClickEventHandler;
                }
                _NotifyIcon = value;
                if (_NotifyIcon != null)
                {
                    _NotifyIcon.DoubleClick += doubleClickEventHandler;
                }
            }
        }
        #endregion

        #region App Launch

        // Called when the assembly is started, launches the application
        [STAThread]
        static public void Main()
        {
            // GetFileNameWithoutExtension turns a path ending in "App.exe" into "App", the name
            // that running processes are compared against.
            if (!CheckForDuplicateProcess(Path.GetFileNameWithoutExtension(Application.ExecutablePath)))
            {
                Application.EnableVisualStyles();
                // Update the Tip file path
                UpdateTipFilePath();
                // Must run before the next lines, because NotifyIcon and Timer stay null until
                // InitializeComponent assigns them.
                InitializeComponent();
                NotifyIcon.Visible = true;
                // The main window's Closed handler ends the process with Environment.Exit, which
                // skips the Dispose after Application.Run.
                AppDomain.CurrentDomain.ProcessExit += delegate { NotifyIcon.Dispose(); };
                // Start the timer if specified in the app.config
                if (My.MySettingsProperty.Settings.AutoStart || My.MyProject.Application.CommandLineArgs.Contains("t"))
                    Timer.Start();
                // Show the Main Window when specified in the app.config
                if (!My.MySettingsProperty.Settings.ShowWindowOnStartup || My.MyProject.Application.CommandLineArgs.Contains("m"))
                    Application.Run();
                else
                    Application.Run(MainWindow);
                // Reached once Application.Run returns, for example after Application.Exit from
                // the tray menu's exit item.
                NotifyIcon.Dispose();
            }
        }
        #endregion

        #region Functions
        private static void InitializeComponent()
        {
            MainWindow = new MainForm();
            Timer = MainWindow.Timer;

            NotifyMenu = new ContextMenu();
            TimerStartMenuItem = new MenuItem();
            TimerStopMenuItem = new MenuItem();
            ShowWindowMenuItem = new MenuItem();
            ExitMenuItem = new MenuItem();
            NotifyIcon = new NotifyIcon();

            MainWindow.Width = 1000;
            MainWindow.Height = 750;
            TimerStartMenuItem.Text = My.Resources.Resources.StartTimerNotifyMenuItemString;
            TimerStopMenuItem.Text = My.Resources.Resources.StopTimerNotifyMenuItemString;
            ShowWindowMenuItem.Text = My.Resources.Resources.OpenFormNotifyMenuItemString;
            ShowWindowMenuItem.DefaultItem = true;
            ExitMenuItem.Text = My.Resources.Resources.ExitNotifyMenuItemString;

            NotifyIcon.Icon = My.Resources.Resources.mixplay;
            NotifyIcon.ContextMenu = NotifyMenu;
            NotifyIcon.Text = My.MyProject.Application.Info.ProductName + " " + My.MyProject.Application.Info.Version.ToString(2);

            NotifyMenu.MenuItems.Add(TimerStartMenuItem);
            NotifyMenu.MenuItems.Add(TimerStopMenuItem);
            NotifyMenu.MenuItems.Add("-");
            NotifyMenu.MenuItems.Add(ShowWindowMenuItem);
            NotifyMenu.MenuItems.Add(ExitMenuItem);
        }
        #endregion

        #region Events

        private static void TimerStart()
        {
            Timer.Start();
        }

        /// <summary>
        /// Called from the stop menu item; the Stoped event then restores the idle icon.
        /// </summary>
        private static void TimerStop()
        {
            Timer.Stop();
        }

        private static void ShowMainForm()
        {
            // Show comes first, then the saved state is applied. The stored int is cast to
            // FormWindowState, where 0 is Normal (the default), 1 is Minimized and 2 is Maximized.
            MainWindow.Show();
            MainWindow.WindowState = (FormWindowState)My.MySettingsProperty.Settings.WindowState;
        }

        private static void ExitMenuItem_Click()
        {
            Application.Exit();
        }

        private static void NotifyMenu_Popup(object sender, EventArgs e)
        {
            // Popup runs each time the menu opens, so exactly one of start and stop is enabled,
            // reflecting Timer.Enabled at that moment.
            TimerStartMenuItem.Enabled = !Timer.Enabled;
            TimerStopMenuItem.Enabled = Timer.Enabled;
        }

        private static void Timer_Started(object sender, EventArgs e)
        {
            // Runs on the timer's Started event and shows the running icon while the timer is on.
            NotifyIcon.Icon = My.Resources.Resources.mixplay_go;
        }

        private static void Timer_Stoped(object sender, EventArgs e)
        {
            // Runs on the timer's Stoped event and puts back the idle icon.
            NotifyIcon.Icon = My.Resources.Resources.mixplay;
        }
        #endregion

        // Points the Tips.xml path in the config file to the application directory when the stored path is not usable
        internal static void UpdateTipFilePath()
        {
            // The config file sits in the program directory and is named after the assembly plus
            // ".exe.config". Load throws if it is missing, and the first appSettings element must
            // contain an add entry keyed TipsFile, or the lookups below fail.
            string configFile = Path.Combine(My.MyProject.Application.Info.DirectoryPath, My.MyProject.Application.Info.AssemblyName + ".exe.config");
            System.Xml.XmlDocument xmlDoc = new System.Xml.XmlDocument();
            xmlDoc.Load(configFile);
            System.Xml.XmlNode node = xmlDoc.GetElementsByTagName("appSettings").Item(0).SelectNodes("add[@key='TipsFile']").Item(0);
            string s = node.Attributes["value"].Value;
            // The value is replaced when it names no existing file, or when it is exactly 8
            // characters long even if such a file exists. A value pointing to a missing path
            // becomes the program directory combined with "Tips.xml".
            if (!File.Exists(s) || s.Length == 8)
            {
                s = Path.Combine(My.MyProject.Application.Info.DirectoryPath, "Tips.xml");
                node.Attributes["value"].Value = s;
            }
            // The file is written back even when the value was already usable. Without write
            // rights to the program's folder the stored value stays as it is.
            try
            {
                xmlDoc.Save(configFile);
            }
            catch (UnauthorizedAccessException) { }
        }

        // Returns True if another copy of the application is already running
        private static bool CheckForDuplicateProcess(string processName)
        {
            // Get list of Running Processes 
            Process[] plist = Process.GetProcesses();
            // Counts matching processes, and this running copy is among them.
            int i = 0;

            // Iterate the list of running Processes 
            for (int j = 0; j < plist.Length; j++)
            {
                // Equals here is case-sensitive and ignores which user or session owns the
                // process.
                // Under Mono another copy is named after the runtime; its command line names the
                // program.
                string commandLine = "/proc/" + plist[j].Id + "/cmdline";
                // A process that ends during the scan is no copy of the program.
                try
                {
                    // On Windows there is no /proc directory, so File.Exists is false there and
                    // only the exact name test can match.
                    if (plist[j].ProcessName.Equals(processName)
                        || (plist[j].ProcessName.StartsWith("mono") && File.Exists(commandLine) && File.ReadAllText(commandLine).Contains(processName + ".exe")))
                        i += 1;
                }
                catch (InvalidOperationException) { }
                catch (IOException) { }
            }
            // A count of 1 is just this process, so startup goes on; 2 or more means another copy
            // is running.
            if (i > 1)
                return true;
            else
                return false;
        }
    }
}
