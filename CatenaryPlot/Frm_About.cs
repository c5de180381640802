using System.Windows.Forms;

namespace CatenaryPlot
{
    public partial class Frm_About : Form
    {
        public Frm_About()
        {
            InitializeComponent();
            lbl_appname.Text = Config.AppName + " - " + Config.Version;
        }
    }
}
