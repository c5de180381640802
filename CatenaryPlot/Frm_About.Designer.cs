using System.Drawing;
using System.Windows.Forms;

namespace CatenaryPlot
{
    partial class Frm_About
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
            pictureBox1 = new PictureBox();
            lbl_appname = new Label();
            lbl_description = new Label();
            btn_OK = new Button();
            ((System.ComponentModel.ISupportInitialize)pictureBox1).BeginInit();
            SuspendLayout();
            // 
            // pictureBox1
            // 
            pictureBox1.Image = Properties.Resources.autocatlogo_T;
            pictureBox1.Location = new Point(12, 12);
            pictureBox1.Name = "pictureBox1";
            pictureBox1.Size = new Size(360, 90);
            pictureBox1.SizeMode = PictureBoxSizeMode.Zoom;
            // 
            // lbl_appname
            // 
            lbl_appname.Font = new Font("Segoe UI", 12F, FontStyle.Bold);
            lbl_appname.Location = new Point(12, 110);
            lbl_appname.Name = "lbl_appname";
            lbl_appname.Size = new Size(360, 30);
            lbl_appname.TextAlign = ContentAlignment.MiddleCenter;
            // 
            // lbl_description
            // 
            lbl_description.Location = new Point(12, 145);
            lbl_description.Name = "lbl_description";
            lbl_description.Size = new Size(360, 40);
            lbl_description.Text = "Real-time riser catenary monitor (GPS, gyro and HiPAP inputs).";
            lbl_description.TextAlign = ContentAlignment.MiddleCenter;
            // 
            // btn_OK
            // 
            btn_OK.DialogResult = DialogResult.OK;
            btn_OK.Location = new Point(150, 195);
            btn_OK.Name = "btn_OK";
            btn_OK.Size = new Size(85, 30);
            btn_OK.Text = "&OK";
            btn_OK.UseVisualStyleBackColor = true;
            // 
            // Frm_About
            // 
            AcceptButton = btn_OK;
            CancelButton = btn_OK;
            ClientSize = new Size(384, 237);
            Controls.Add(btn_OK);
            Controls.Add(lbl_description);
            Controls.Add(lbl_appname);
            Controls.Add(pictureBox1);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "Frm_About";
            Text = "About";
            ((System.ComponentModel.ISupportInitialize)pictureBox1).EndInit();
            ResumeLayout(false);
        }

        private PictureBox pictureBox1;
        private Label lbl_appname;
        private Label lbl_description;
        private Button btn_OK;
    }
}
