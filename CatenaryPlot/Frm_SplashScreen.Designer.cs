using System.Drawing;
using System.Windows.Forms;

namespace CatenaryPlot
{
    partial class Frm_SplashScreen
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
            components = new System.ComponentModel.Container();
            pictureBox1 = new PictureBox();
            lbl_appname = new Label();
            closetimer = new System.Windows.Forms.Timer(components);
            ((System.ComponentModel.ISupportInitialize)pictureBox1).BeginInit();
            SuspendLayout();
            // 
            // pictureBox1
            // 
            pictureBox1.Image = Properties.Resources.autocatlogo_T;
            pictureBox1.Location = new Point(20, 20);
            pictureBox1.Name = "pictureBox1";
            pictureBox1.Size = new Size(440, 110);
            pictureBox1.SizeMode = PictureBoxSizeMode.Zoom;
            // 
            // lbl_appname
            // 
            lbl_appname.Font = new Font("Segoe UI", 14F);
            lbl_appname.Location = new Point(20, 140);
            lbl_appname.Name = "lbl_appname";
            lbl_appname.Size = new Size(440, 40);
            lbl_appname.TextAlign = ContentAlignment.MiddleCenter;
            // 
            // closetimer
            // 
            closetimer.Enabled = true;
            closetimer.Interval = 2000;
            closetimer.Tick += closetimer_Tick;
            // 
            // Frm_SplashScreen
            // 
            BackColor = Color.White;
            ClientSize = new Size(480, 200);
            Controls.Add(lbl_appname);
            Controls.Add(pictureBox1);
            FormBorderStyle = FormBorderStyle.None;
            Name = "Frm_SplashScreen";
            ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterScreen;
            ((System.ComponentModel.ISupportInitialize)pictureBox1).EndInit();
            ResumeLayout(false);
        }

        private PictureBox pictureBox1;
        private Label lbl_appname;
        private System.Windows.Forms.Timer closetimer;
    }
}
