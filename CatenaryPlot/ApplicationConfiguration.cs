namespace CatenaryPlot
{
    /// <summary>
    /// The start-up settings that the Windows Forms project generator writes on .NET 6 and later;
    /// on net48 they are the same two calls, written here.
    /// </summary>
    internal static class ApplicationConfiguration
    {
        public static void Initialize()
        {
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);
        }
    }
}
