using System.Windows.Forms;

namespace CatenaryPlot
{
    /// <summary>
    /// Shown with ShowDialog before the main window; it closes itself when its timer fires.
    /// </summary>
    public partial class Frm_SplashScreen : Form
    {
        public Frm_SplashScreen()
        {
            InitializeComponent();
            lbl_appname.Text = Config.AppName + " - " + Config.Version;
        }

        private void closetimer_Tick(object sender, EventArgs e)
        {
            closetimer.Enabled = false;
            Close();
        }
    }
}
