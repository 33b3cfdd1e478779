namespace Dalraria.Mixplay.Startup.My
{
    /// <summary>
    /// The program's My.Application: its command line and assembly information.
    /// </summary>
    internal static class MyProject
    {
        private static readonly MyApplication m_Application = new MyApplication();

        internal static MyApplication Application
        {
            get
            {
                return m_Application;
            }
        }
    }
}
