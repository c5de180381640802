using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace CatenaryPlot
{
    partial class Frm_SnapShot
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
            btn_OK = new Button();
            btn_cancel = new Button();
            pb_snapshotplot = new PictureBox();
            txt_note = new TextBox();
            label1 = new Label();
            ((System.ComponentModel.ISupportInitialize)pb_snapshotplot).BeginInit();
            SuspendLayout();
            // 
            // btn_OK
            // 
            btn_OK.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            btn_OK.DialogResult = DialogResult.OK;
            btn_OK.Location = new Point(608, 702);
            btn_OK.Name = "btn_OK";
            btn_OK.Size = new Size(85, 35);
            btn_OK.TabIndex = 0;
            btn_OK.Text = "&OK";
            btn_OK.UseVisualStyleBackColor = true;
            // 
            // btn_cancel
            // 
            btn_cancel.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            btn_cancel.Location = new Point(699, 701);
            btn_cancel.Name = "btn_cancel";
            btn_cancel.Size = new Size(85, 36);
            btn_cancel.TabIndex = 1;
            btn_cancel.Text = "&Cancel";
            btn_cancel.UseVisualStyleBackColor = true;
            // 
            // pb_snapshotplot
            // 
            pb_snapshotplot.BorderStyle = BorderStyle.FixedSingle;
            pb_snapshotplot.Location = new Point(8, 43);
            pb_snapshotplot.Name = "pb_snapshotplot";
            pb_snapshotplot.Size = new Size(775, 649);
            pb_snapshotplot.SizeMode = PictureBoxSizeMode.Zoom;
            pb_snapshotplot.TabIndex = 2;
            pb_snapshotplot.TabStop = false;
            // 
            // txt_note
            // 
            txt_note.Anchor = AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            txt_note.Location = new Point(117, 702);
            txt_note.Name = "txt_note";
            txt_note.Size = new Size(472, 27);
            txt_note.TabIndex = 3;
            // 
            // label1
            // 
            label1.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
            label1.AutoSize = true;
            label1.Location = new Point(8, 708);
            label1.Name = "label1";
            label1.Size = new Size(103, 20);
            label1.TabIndex = 4;
            label1.Text = "Observation:";
            // 
            // Frm_SnapShot
            // 
            AcceptButton = btn_OK;
            AutoScaleDimensions = new SizeF(8F, 20F);
            AutoScaleMode = AutoScaleMode.Font;
            CancelButton = btn_cancel;
            ClientSize = new Size(793, 743);
            Controls.Add(label1);
            Controls.Add(txt_note);
            Controls.Add(pb_snapshotplot);
            Controls.Add(btn_cancel);
            Controls.Add(btn_OK);
            Name = "Frm_SnapShot";
            StartPosition = FormStartPosition.CenterScreen;
            Text = "SnapShot";
            ((System.ComponentModel.ISupportInitialize)pb_snapshotplot).EndInit();
            ResumeLayout(false);
            PerformLayout();
        }

        #endregion

        private Button btn_OK;
        private Button btn_cancel;
        private PictureBox pb_snapshotplot;
        private TextBox txt_note;
        private Label label1;
    }
}
