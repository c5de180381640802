using System.Linq;
using System.Windows.Forms;

namespace CatenaryPlot
{
    /// <summary>
    /// Edits the connection settings. Each box is named after its Config property, which is also
    /// its key in Config.json; Save writes the file and the values in use, which the next Connect
    /// takes through LoadConfig.
    /// </summary>
    public partial class Frm_Config : Form
    {
        private readonly Dictionary<string, TextBox> fields;

        public Frm_Config()
        {
            InitializeComponent();
            fields = new Dictionary<string, TextBox>
            {
                { nameof(Config.GPS_ip), txtbx_gps_ip }, { nameof(Config.GPS_port), txtbx_gps_port }, { nameof(Config.GPS_HEADER), txtbx_gps_header },
                { nameof(Config.GYRO_ip), txtbx_gyro_ip }, { nameof(Config.GYRO_port), txtbx_gyro_port }, { nameof(Config.GYRO_HEADER), txtbx_gyro_header },
                { nameof(Config.Hipap_ip), txtbx_hipap_ip }, { nameof(Config.Hipap_port), txtbx_hipap_port }, { nameof(Config.Hipap_HEADER), txtbx_hipap_header },
            };
            foreach (var field in fields)
            {
                field.Value.Text = (string)typeof(Config).GetProperty(field.Key).GetValue(null);
            }
        }

        private void btn_save_Click(object sender, EventArgs e)
        {
            foreach (var field in fields)
            {
                typeof(Config).GetProperty(field.Key).SetValue(null, field.Value.Text);
                JsonManager.JsonDataWriter(field.Value.Text, Config.ConfigPath, field.Key);
            }
            DialogResult = DialogResult.OK;
        }
    }
}
