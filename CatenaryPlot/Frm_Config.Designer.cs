using System.Drawing;
using System.Windows.Forms;

namespace CatenaryPlot
{
    partial class Frm_Config
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
                components.Dispose();
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            SuspendLayout();
            lbl_gps = new Label { Name = "lbl_gps", Text = "GPS", Location = new Point(12, 43), AutoSize = true };
            txtbx_gps_ip = new TextBox { Name = "txtbx_gps_ip", Location = new Point(80, 40), Size = new Size(120, 23) };
            txtbx_gps_port = new TextBox { Name = "txtbx_gps_port", Location = new Point(210, 40), Size = new Size(70, 23) };
            txtbx_gps_header = new TextBox { Name = "txtbx_gps_header", Location = new Point(290, 40), Size = new Size(100, 23) };
            lbl_gyro = new Label { Name = "lbl_gyro", Text = "GYRO", Location = new Point(12, 78), AutoSize = true };
            txtbx_gyro_ip = new TextBox { Name = "txtbx_gyro_ip", Location = new Point(80, 75), Size = new Size(120, 23) };
            txtbx_gyro_port = new TextBox { Name = "txtbx_gyro_port", Location = new Point(210, 75), Size = new Size(70, 23) };
            txtbx_gyro_header = new TextBox { Name = "txtbx_gyro_header", Location = new Point(290, 75), Size = new Size(100, 23) };
            lbl_hipap = new Label { Name = "lbl_hipap", Text = "HIPAP", Location = new Point(12, 113), AutoSize = true };
            txtbx_hipap_ip = new TextBox { Name = "txtbx_hipap_ip", Location = new Point(80, 110), Size = new Size(120, 23) };
            txtbx_hipap_port = new TextBox { Name = "txtbx_hipap_port", Location = new Point(210, 110), Size = new Size(70, 23) };
            txtbx_hipap_header = new TextBox { Name = "txtbx_hipap_header", Location = new Point(290, 110), Size = new Size(100, 23) };
            btn_save = new Button { Name = "btn_save", Text = "&Save", Location = new Point(215, 150), Size = new Size(85, 30), UseVisualStyleBackColor = true };
            btn_save.Click += btn_save_Click;
            btn_cancel = new Button { Name = "btn_cancel", Text = "&Cancel", DialogResult = DialogResult.Cancel, Location = new Point(305, 150), Size = new Size(85, 30), UseVisualStyleBackColor = true };
            // 
            // Frm_Config
            // 
            Controls.Add(new Label { Text = "IP", Location = new Point(80, 15), AutoSize = true });
            Controls.Add(new Label { Text = "Port", Location = new Point(210, 15), AutoSize = true });
            Controls.Add(new Label { Text = "Header", Location = new Point(290, 15), AutoSize = true });
            Controls.AddRange(new Control[] { lbl_gps, lbl_gyro, lbl_hipap, txtbx_gps_ip, txtbx_gps_port, txtbx_gps_header, txtbx_gyro_ip, txtbx_gyro_port, txtbx_gyro_header, txtbx_hipap_ip, txtbx_hipap_port, txtbx_hipap_header, btn_save, btn_cancel });
            AcceptButton = btn_save;
            CancelButton = btn_cancel;
            ClientSize = new Size(404, 192);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "Frm_Config";
            Text = "Config.";
            ResumeLayout(false);
            PerformLayout();
        }

        private Label lbl_gps;
        private TextBox txtbx_gps_ip;
        private TextBox txtbx_gps_port;
        private TextBox txtbx_gps_header;
        private Label lbl_gyro;
        private TextBox txtbx_gyro_ip;
        private TextBox txtbx_gyro_port;
        private TextBox txtbx_gyro_header;
        private Label lbl_hipap;
        private TextBox txtbx_hipap_ip;
        private TextBox txtbx_hipap_port;
        private TextBox txtbx_hipap_header;
        private Button btn_save;
        private Button btn_cancel;
    }
}
