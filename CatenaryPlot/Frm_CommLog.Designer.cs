using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

namespace CatenaryPlot
{
    partial class Frm_CommLog
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Frm_CommLog));
            lbx_conscreen = new ListBox();
            panel1 = new Panel();
            checkBox1 = new CheckBox();
            label1 = new Label();
            lbl_counter = new Label();
            panel1.SuspendLayout();
            SuspendLayout();
            // 
            // lbx_conscreen
            // 
            lbx_conscreen.Dock = DockStyle.Fill;
            lbx_conscreen.FormattingEnabled = true;
            lbx_conscreen.HorizontalScrollbar = true;
            lbx_conscreen.ItemHeight = 15;
            lbx_conscreen.Location = new Point(0, 0);
            lbx_conscreen.Name = "lbx_conscreen";
            lbx_conscreen.Size = new Size(432, 549);
            lbx_conscreen.TabIndex = 0;
            // 
            // panel1
            // 
            panel1.Controls.Add(checkBox1);
            panel1.Controls.Add(label1);
            panel1.Controls.Add(lbl_counter);
            panel1.Dock = DockStyle.Bottom;
            panel1.Location = new Point(0, 514);
            panel1.Name = "panel1";
            panel1.Size = new Size(432, 35);
            panel1.TabIndex = 1;
            // 
            // checkBox1
            // 
            checkBox1.AutoSize = true;
            checkBox1.Checked = true;
            checkBox1.CheckState = CheckState.Checked;
            checkBox1.Location = new Point(4, 7);
            checkBox1.Name = "checkBox1";
            checkBox1.Size = new Size(199, 19);
            checkBox1.TabIndex = 0;
            checkBox1.Text = "Exibe somente strings de controle";
            checkBox1.UseVisualStyleBackColor = true;
            checkBox1.CheckedChanged += checkBox1_CheckedChanged;
            // 
            // label1
            // 
            label1.AutoSize = true;
            label1.Location = new Point(234, 9);
            label1.Name = "label1";
            label1.Size = new Size(76, 15);
            label1.TabIndex = 1;
            label1.Text = "Counter lines:";
            // 
            // lbl_counter
            // 
            lbl_counter.AutoSize = true;
            lbl_counter.Location = new Point(316, 9);
            lbl_counter.Name = "lbl_counter";
            lbl_counter.Size = new Size(19, 15);
            lbl_counter.TabIndex = 2;
            lbl_counter.Text = "00";
            // 
            // Frm_CommLog
            // 
            AutoScaleDimensions = new SizeF(7F, 15F);
            AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new Size(432, 549);
            ControlBox = false;
            Controls.Add(lbx_conscreen);
            Controls.Add(panel1);
            Icon = (Icon)resources.GetObject("$this.Icon");
            Name = "Frm_CommLog";
            Text = "Comm. Log";
            panel1.ResumeLayout(false);
            panel1.PerformLayout();
            ResumeLayout(false);
        }

        #endregion

        private ListBox lbx_conscreen;
        private Panel panel1;
        private CheckBox checkBox1;
        private Label label1;
        private Label lbl_counter;
    }
}
