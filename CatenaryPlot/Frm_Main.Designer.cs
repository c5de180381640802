// Frm_Main.Designer.cs  ─────────────────────────────────────────────
using System.Drawing;
using System.Windows.Forms;

namespace CatenaryPlot
{
    partial class Frm_Main
    {
        private System.ComponentModel.IContainer components = null;

        #region Designer generated code

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
                components.Dispose();

            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Frm_Main));

            lbl_x = new Label();
            lbl_y = new Label();
            statusStrip1 = new StatusStrip();
            toolStripStatusLabel1 = new ToolStripStatusLabel();
            lbl_catlen = new Label();
            label2 = new Label();
            label3 = new Label();
            label4 = new Label();
            label5 = new Label();
            label6 = new Label();
            label7 = new Label();
            txtbx_slen = new TextBox();
            txtbx_glen = new TextBox();
            txtbx_horiten = new TextBox();
            txtbx_vertten = new TextBox();
            txtbx_actualmbr = new TextBox();
            txtbx_theta = new TextBox();
            txtbx_totten = new TextBox();
            pnl_graph = new Panel();
            menuStrip1 = new MenuStrip();
            fileToolStripMenuItem = new ToolStripMenuItem();
            saveProjectToolStripMenuItem = new ToolStripMenuItem();
            openProjectToolStripMenuItem = new ToolStripMenuItem();
            exitToolStripMenuItem = new ToolStripMenuItem();
            toolsToolStripMenuItem = new ToolStripMenuItem();
            configToolStripMenuItem = new ToolStripMenuItem();
            commLogToolStripMenuItem = new ToolStripMenuItem();
            snapReportToolStripMenuItem = new ToolStripMenuItem();
            saveSnapReportToolStripMenuItem = new ToolStripMenuItem();
            clearSnapReportToolStripMenuItem = new ToolStripMenuItem();
            helpToolStripMenuItem = new ToolStripMenuItem();
            aboutToolStripMenuItem = new ToolStripMenuItem();
            scktreadertimer = new System.Windows.Forms.Timer(components);
            WaitConnectionTimer = new System.Windows.Forms.Timer(components);
            btn_connect = new Button();
            panel2 = new Panel();
            gbx_gpsoffset = new GroupBox();
            txtbx_gpsoffsety = new TextBox();
            txtbx_gpsoffsetz = new TextBox();
            lbl_gpsoffsetx = new Label();
            label34 = new Label();
            txtbx_gpsoffsetx = new TextBox();
            label33 = new Label();
            gbx_transponder = new GroupBox();
            txtbx_transpname = new TextBox();
            label31 = new Label();
            gbx_riserinfos = new GroupBox();
            label19 = new Label();
            label17 = new Label();
            txtbx_p1_len = new TextBox();
            txtbx_p1_den = new TextBox();
            label18 = new Label();
            label20 = new Label();
            chckbx_riserp3 = new CheckBox();
            txtbx_p2_len = new TextBox();
            chckbx_riserp2 = new CheckBox();
            txtbx_p2_den = new TextBox();
            label21 = new Label();
            txtbx_p3_len = new TextBox();
            txtbx_tot_den = new TextBox();
            txtbx_p3_den = new TextBox();
            label23 = new Label();
            label22 = new Label();
            txtbx_tot_len = new TextBox();
            gbx_sling = new GroupBox();
            txtbx_slinglen = new TextBox();
            label26 = new Label();
            txtbx_projname = new TextBox();
            label11 = new Label();
            gbx_refinfos = new GroupBox();
            txtbx_rxf_n_utm = new TextBox();
            label14 = new Label();
            label12 = new Label();
            txtbx_lda = new TextBox();
            txtbx_rxf_e_utm = new TextBox();
            label13 = new Label();
            txtbx_rxf_kp = new TextBox();
            txtbx_bds_n_utm = new TextBox();
            label32 = new Label();
            txtbx_bds_e_utm = new TextBox();
            label15 = new Label();
            label16 = new Label();
            txtbx_bds_depth = new TextBox();
            gbx_limits = new GroupBox();
            txtbx_mintopang = new TextBox();
            label25 = new Label();
            label1 = new Label();
            txtbx_mbr = new TextBox();
            pictureBox1 = new PictureBox();
            txtbx_catx = new TextBox();
            txtbx_caty = new TextBox();
            panel1 = new Panel();
            txtbx_depth = new TextBox();
            lbl_depth = new Label();
            label24 = new Label();
            panel3 = new Panel();
            txtbx_cattopxmoonpool = new TextBox();
            label30 = new Label();
            txtbx_cattopxtdp = new TextBox();
            label29 = new Label();
            txtbx_cattopxbds = new TextBox();
            label28 = new Label();
            label27 = new Label();
            panel4 = new Panel();
            label10 = new Label();
            label9 = new Label();
            label8 = new Label();
            hipapstatuspnl = new Panel();
            gyrostatuspnl = new Panel();
            gpsstatuspnl = new Panel();
            btn_ZoomFit = new Button();
            btn_SnapShot = new Button();
            pnl_snapshot = new Panel();
            pnl_snapcounter = new Panel();
            lbl_snapcounter = new Label();
            AlertTimer = new System.Windows.Forms.Timer(components);
            pnl_alert = new Panel();
            lbl_alert = new Label();
            btn_silenceAlert = new Button();
            statusStrip1.SuspendLayout();
            menuStrip1.SuspendLayout();
            panel2.SuspendLayout();
            gbx_gpsoffset.SuspendLayout();
            gbx_transponder.SuspendLayout();
            gbx_riserinfos.SuspendLayout();
            gbx_sling.SuspendLayout();
            gbx_refinfos.SuspendLayout();
            gbx_limits.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)pictureBox1).BeginInit();
            panel1.SuspendLayout();
            panel3.SuspendLayout();
            panel4.SuspendLayout();
            pnl_snapshot.SuspendLayout();
            pnl_snapcounter.SuspendLayout();
            pnl_alert.SuspendLayout();
            SuspendLayout();
            // 
            // lbl_x
            // 
            lbl_x.AutoSize = true;
            lbl_x.Location = new Point(5, 368);
            lbl_x.Name = "lbl_x";
            lbl_x.Size = new Size(36, 15);
            lbl_x.TabIndex = 5;
            lbl_x.Text = "X(m):";
            // 
            // lbl_y
            // 
            lbl_y.AutoSize = true;
            lbl_y.Location = new Point(5, 397);
            lbl_y.Name = "lbl_y";
            lbl_y.Size = new Size(36, 15);
            lbl_y.TabIndex = 6;
            lbl_y.Text = "Y(m):";
            // 
            // statusStrip1
            // 
            statusStrip1.Items.AddRange(new ToolStripItem[] { toolStripStatusLabel1 });
            statusStrip1.Location = new Point(0, 841);
            statusStrip1.Name = "statusStrip1";
            statusStrip1.Size = new Size(1725, 22);
            statusStrip1.TabIndex = 10;
            statusStrip1.Text = "statusStrip1";
            // 
            // toolStripStatusLabel1
            // 
            toolStripStatusLabel1.Name = "toolStripStatusLabel1";
            toolStripStatusLabel1.Size = new Size(16, 17);
            toolStripStatusLabel1.Text = "...";
            // 
            // lbl_catlen
            // 
            lbl_catlen.AutoSize = true;
            lbl_catlen.Location = new Point(5, 224);
            lbl_catlen.Name = "lbl_catlen";
            lbl_catlen.Size = new Size(35, 15);
            lbl_catlen.TabIndex = 11;
            lbl_catlen.Text = "S(m):";
            // 
            // label2
            // 
            label2.AutoSize = true;
            label2.Location = new Point(5, 253);
            label2.Name = "label2";
            label2.Size = new Size(94, 15);
            label2.TabIndex = 12;
            label2.Text = "Laid Length (m):";
            // 
            // label3
            // 
            label3.AutoSize = true;
            label3.Location = new Point(5, 282);
            label3.Name = "label3";
            label3.Size = new Size(59, 15);
            label3.TabIndex = 13;
            label3.Text = "Hor. T(N):";
            // 
            // label4
            // 
            label4.AutoSize = true;
            label4.Location = new Point(5, 311);
            label4.Name = "label4";
            label4.Size = new Size(59, 15);
            label4.TabIndex = 14;
            label4.Text = "Vert. T(N):";
            // 
            // label5
            // 
            label5.AutoSize = true;
            label5.Font = new Font("Segoe UI", 12F);
            label5.Location = new Point(50, 118);
            label5.Name = "label5";
            label5.Size = new Size(121, 21);
            label5.TabIndex = 17;
            label5.Text = "Actual MBR (m):";
            // 
            // label6
            // 
            label6.AutoSize = true;
            label6.Font = new Font("Segoe UI", 12F);
            label6.Location = new Point(50, 43);
            label6.Name = "label6";
            label6.Size = new Size(121, 21);
            label6.TabIndex = 16;
            label6.Text = "Top Angle (deg):";
            // 
            // label7
            // 
            label7.AutoSize = true;
            label7.Location = new Point(5, 342);
            label7.Name = "label7";
            label7.Size = new Size(55, 15);
            label7.TabIndex = 15;
            label7.Text = "Tot. T(N):";
            // 
            // txtbx_slen
            // 
            txtbx_slen.BackColor = Color.Gainsboro;
            txtbx_slen.Location = new Point(152, 220);
            txtbx_slen.Name = "txtbx_slen";
            txtbx_slen.ReadOnly = true;
            txtbx_slen.Size = new Size(80, 23);
            txtbx_slen.TabIndex = 19;
            txtbx_slen.TextAlign = HorizontalAlignment.Center;
            // 
            // txtbx_glen
            // 
            txtbx_glen.BackColor = Color.Gainsboro;
            txtbx_glen.Location = new Point(152, 249);
            txtbx_glen.Name = "txtbx_glen";
            txtbx_glen.ReadOnly = true;
            txtbx_glen.Size = new Size(80, 23);
            txtbx_glen.TabIndex = 20;
            txtbx_glen.TextAlign = HorizontalAlignment.Center;
            // 
            // txtbx_horiten
            // 
            txtbx_horiten.BackColor = Color.Gainsboro;
            txtbx_horiten.Location = new Point(152, 278);
            txtbx_horiten.Name = "txtbx_horiten";
            txtbx_horiten.ReadOnly = true;
            txtbx_horiten.Size = new Size(80, 23);
            txtbx_horiten.TabIndex = 21;
            txtbx_horiten.TextAlign = HorizontalAlignment.Center;
            // 
            // txtbx_vertten
            // 
            txtbx_vertten.BackColor = Color.Gainsboro;
            txtbx_vertten.Location = new Point(152, 307);
            txtbx_vertten.Name = "txtbx_vertten";
            txtbx_vertten.ReadOnly = true;
            txtbx_vertten.Size = new Size(80, 23);
            txtbx_vertten.TabIndex = 22;
            txtbx_vertten.TextAlign = HorizontalAlignment.Center;
            // 
            // txtbx_actualmbr
            // 
            txtbx_actualmbr.BackColor = Color.Gainsboro;
            txtbx_actualmbr.Font = new Font("Segoe UI", 15F);
            txtbx_actualmbr.Location = new Point(43, 142);
            txtbx_actualmbr.Name = "txtbx_actualmbr";
            txtbx_actualmbr.ReadOnly = true;
            txtbx_actualmbr.Size = new Size(150, 34);
            txtbx_actualmbr.TabIndex = 25;
            txtbx_actualmbr.TextAlign = HorizontalAlignment.Center;
            // 
            // txtbx_theta
            // 
            txtbx_theta.BackColor = Color.Gainsboro;
            txtbx_theta.Font = new Font("Segoe UI", 15F);
            txtbx_theta.Location = new Point(43, 69);
            txtbx_theta.Name = "txtbx_theta";
            txtbx_theta.ReadOnly = true;
            txtbx_theta.Size = new Size(150, 34);
            txtbx_theta.TabIndex = 24;
            txtbx_theta.TextAlign = HorizontalAlignment.Center;
            // 
            // txtbx_totten
            // 
            txtbx_totten.BackColor = Color.Gainsboro;
            txtbx_totten.Location = new Point(152, 336);
            txtbx_totten.Name = "txtbx_totten";
            txtbx_totten.ReadOnly = true;
            txtbx_totten.Size = new Size(80, 23);
            txtbx_totten.TabIndex = 23;
            txtbx_totten.TextAlign = HorizontalAlignment.Center;
            // 
            // pnl_graph
            // 
            pnl_graph.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            pnl_graph.AutoSize = true;
            pnl_graph.Location = new Point(594, 72);
            pnl_graph.Name = "pnl_graph";
            pnl_graph.Size = new Size(1131, 766);
            pnl_graph.TabIndex = 27;
            // 
            // menuStrip1
            // 
            menuStrip1.Items.AddRange(new ToolStripItem[] { fileToolStripMenuItem, toolsToolStripMenuItem, snapReportToolStripMenuItem, helpToolStripMenuItem });
            menuStrip1.Location = new Point(0, 0);
            menuStrip1.Name = "menuStrip1";
            menuStrip1.Size = new Size(1725, 24);
            menuStrip1.TabIndex = 28;
            menuStrip1.Text = "menuStrip1";
            // 
            // fileToolStripMenuItem
            // 
            fileToolStripMenuItem.DropDownItems.AddRange(new ToolStripItem[] { saveProjectToolStripMenuItem, openProjectToolStripMenuItem, exitToolStripMenuItem });
            fileToolStripMenuItem.Name = "fileToolStripMenuItem";
            fileToolStripMenuItem.Size = new Size(37, 20);
            fileToolStripMenuItem.Text = "File";
            // 
            // saveProjectToolStripMenuItem
            // 
            saveProjectToolStripMenuItem.Name = "saveProjectToolStripMenuItem";
            saveProjectToolStripMenuItem.Size = new Size(152, 22);
            saveProjectToolStripMenuItem.Text = "Save Project...";
            saveProjectToolStripMenuItem.Click += saveProjectToolStripMenuItem_Click;
            // 
            // openProjectToolStripMenuItem
            // 
            openProjectToolStripMenuItem.Name = "openProjectToolStripMenuItem";
            openProjectToolStripMenuItem.Size = new Size(152, 22);
            openProjectToolStripMenuItem.Text = "Open Project...";
            openProjectToolStripMenuItem.Click += openProjectToolStripMenuItem_Click;
            // 
            // exitToolStripMenuItem
            // 
            exitToolStripMenuItem.Name = "exitToolStripMenuItem";
            exitToolStripMenuItem.Size = new Size(152, 22);
            exitToolStripMenuItem.Text = "Exit";
            exitToolStripMenuItem.Click += exitToolStripMenuItem_Click;
            // 
            // toolsToolStripMenuItem
            // 
            toolsToolStripMenuItem.DropDownItems.AddRange(new ToolStripItem[] { configToolStripMenuItem, commLogToolStripMenuItem });
            toolsToolStripMenuItem.Name = "toolsToolStripMenuItem";
            toolsToolStripMenuItem.Size = new Size(61, 20);
            toolsToolStripMenuItem.Text = "Options";
            // 
            // configToolStripMenuItem
            // 
            configToolStripMenuItem.Name = "configToolStripMenuItem";
            configToolStripMenuItem.Size = new Size(137, 22);
            configToolStripMenuItem.Text = "Config.";
            configToolStripMenuItem.Click += configToolStripMenuItem_Click;
            // 
            // commLogToolStripMenuItem
            // 
            commLogToolStripMenuItem.Name = "commLogToolStripMenuItem";
            commLogToolStripMenuItem.Size = new Size(137, 22);
            commLogToolStripMenuItem.Text = "Comm. Log";
            commLogToolStripMenuItem.Click += commLogToolStripMenuItem_Click;
            // 
            // snapReportToolStripMenuItem
            // 
            snapReportToolStripMenuItem.DropDownItems.AddRange(new ToolStripItem[] { saveSnapReportToolStripMenuItem, clearSnapReportToolStripMenuItem });
            snapReportToolStripMenuItem.Name = "snapReportToolStripMenuItem";
            snapReportToolStripMenuItem.Size = new Size(73, 20);
            snapReportToolStripMenuItem.Text = "Snapshots";
            // 
            // saveSnapReportToolStripMenuItem
            // 
            saveSnapReportToolStripMenuItem.Name = "saveSnapReportToolStripMenuItem";
            saveSnapReportToolStripMenuItem.Size = new Size(202, 22);
            saveSnapReportToolStripMenuItem.Text = "Save Snapshots Report...";
            saveSnapReportToolStripMenuItem.Click += saveSnapReportToolStripMenuItem_Click;
            // 
            // clearSnapReportToolStripMenuItem
            // 
            clearSnapReportToolStripMenuItem.Name = "clearSnapReportToolStripMenuItem";
            clearSnapReportToolStripMenuItem.Size = new Size(202, 22);
            clearSnapReportToolStripMenuItem.Text = "Clear";
            clearSnapReportToolStripMenuItem.Click += clearSnapReportToolStripMenuItem_Click;
            // 
            // helpToolStripMenuItem
            // 
            helpToolStripMenuItem.DropDownItems.AddRange(new ToolStripItem[] { aboutToolStripMenuItem });
            helpToolStripMenuItem.Name = "helpToolStripMenuItem";
            helpToolStripMenuItem.Size = new Size(44, 20);
            helpToolStripMenuItem.Text = "Help";
            // 
            // aboutToolStripMenuItem
            // 
            aboutToolStripMenuItem.Name = "aboutToolStripMenuItem";
            aboutToolStripMenuItem.Size = new Size(107, 22);
            aboutToolStripMenuItem.Text = "About";
            aboutToolStripMenuItem.Click += aboutToolStripMenuItem_Click;
            // 
            // scktreadertimer
            // 
            scktreadertimer.Interval = 1000;
            scktreadertimer.Tick += scktreadertimer_Tick;
            // 
            // WaitConnectionTimer
            // 
            WaitConnectionTimer.Interval = 3000;
            WaitConnectionTimer.Tick += WaitConnectionTimer_Tick;
            // 
            // btn_connect
            // 
            btn_connect.Location = new Point(594, 33);
            btn_connect.Name = "btn_connect";
            btn_connect.Size = new Size(80, 29);
            btn_connect.TabIndex = 29;
            btn_connect.Text = "Connect";
            btn_connect.UseVisualStyleBackColor = true;
            btn_connect.Click += btn_connect_Click;
            // 
            // panel2
            // 
            panel2.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left;
            panel2.BorderStyle = BorderStyle.FixedSingle;
            panel2.Controls.Add(gbx_gpsoffset);
            panel2.Controls.Add(gbx_transponder);
            panel2.Controls.Add(gbx_riserinfos);
            panel2.Controls.Add(gbx_sling);
            panel2.Controls.Add(txtbx_projname);
            panel2.Controls.Add(label11);
            panel2.Controls.Add(gbx_refinfos);
            panel2.Controls.Add(gbx_limits);
            panel2.Location = new Point(0, 33);
            panel2.Name = "panel2";
            panel2.Size = new Size(345, 750);
            panel2.TabIndex = 37;
            // 
            // gbx_gpsoffset
            // 
            gbx_gpsoffset.Controls.Add(txtbx_gpsoffsety);
            gbx_gpsoffset.Controls.Add(txtbx_gpsoffsetz);
            gbx_gpsoffset.Controls.Add(lbl_gpsoffsetx);
            gbx_gpsoffset.Controls.Add(label34);
            gbx_gpsoffset.Controls.Add(txtbx_gpsoffsetx);
            gbx_gpsoffset.Controls.Add(label33);
            gbx_gpsoffset.Location = new Point(-1, 667);
            gbx_gpsoffset.Name = "gbx_gpsoffset";
            gbx_gpsoffset.Size = new Size(345, 119);
            gbx_gpsoffset.TabIndex = 84;
            gbx_gpsoffset.TabStop = false;
            gbx_gpsoffset.Text = "GPS Antenna";
            // 
            // txtbx_gpsoffsety
            // 
            txtbx_gpsoffsety.Location = new Point(171, 41);
            txtbx_gpsoffsety.Name = "txtbx_gpsoffsety";
            txtbx_gpsoffsety.Size = new Size(80, 23);
            txtbx_gpsoffsety.TabIndex = 81;
            txtbx_gpsoffsety.Text = "0";
            // 
            // txtbx_gpsoffsetz
            // 
            txtbx_gpsoffsetz.Location = new Point(257, 41);
            txtbx_gpsoffsetz.Name = "txtbx_gpsoffsetz";
            txtbx_gpsoffsetz.Size = new Size(80, 23);
            txtbx_gpsoffsetz.TabIndex = 83;
            txtbx_gpsoffsetz.Text = "0";
            // 
            // lbl_gpsoffsetx
            // 
            lbl_gpsoffsetx.AutoSize = true;
            lbl_gpsoffsetx.Location = new Point(85, 24);
            lbl_gpsoffsetx.Name = "lbl_gpsoffsetx";
            lbl_gpsoffsetx.Size = new Size(17, 15);
            lbl_gpsoffsetx.TabIndex = 78;
            lbl_gpsoffsetx.Text = "X:";
            // 
            // label34
            // 
            label34.AutoSize = true;
            label34.Location = new Point(258, 24);
            label34.Name = "label34";
            label34.Size = new Size(17, 15);
            label34.TabIndex = 82;
            label34.Text = "Z:";
            // 
            // txtbx_gpsoffsetx
            // 
            txtbx_gpsoffsetx.Location = new Point(85, 41);
            txtbx_gpsoffsetx.Name = "txtbx_gpsoffsetx";
            txtbx_gpsoffsetx.Size = new Size(80, 23);
            txtbx_gpsoffsetx.TabIndex = 79;
            txtbx_gpsoffsetx.Text = "0";
            // 
            // label33
            // 
            label33.AutoSize = true;
            label33.Location = new Point(172, 23);
            label33.Name = "label33";
            label33.Size = new Size(17, 15);
            label33.TabIndex = 80;
            label33.Text = "Y:";
            // 
            // gbx_transponder
            // 
            gbx_transponder.BackColor = SystemColors.ControlLight;
            gbx_transponder.Controls.Add(txtbx_transpname);
            gbx_transponder.Controls.Add(label31);
            gbx_transponder.Location = new Point(-1, 594);
            gbx_transponder.Name = "gbx_transponder";
            gbx_transponder.Size = new Size(345, 131);
            gbx_transponder.TabIndex = 86;
            gbx_transponder.TabStop = false;
            gbx_transponder.Text = "Transponder";
            // 
            // txtbx_transpname
            // 
            txtbx_transpname.Location = new Point(85, 32);
            txtbx_transpname.Name = "txtbx_transpname";
            txtbx_transpname.Size = new Size(80, 23);
            txtbx_transpname.TabIndex = 74;
            // 
            // label31
            // 
            label31.AutoSize = true;
            label31.Location = new Point(8, 32);
            label31.Name = "label31";
            label31.Size = new Size(42, 15);
            label31.TabIndex = 73;
            label31.Text = "Name:";
            // 
            // gbx_riserinfos
            // 
            gbx_riserinfos.Controls.Add(label19);
            gbx_riserinfos.Controls.Add(label17);
            gbx_riserinfos.Controls.Add(txtbx_p1_len);
            gbx_riserinfos.Controls.Add(txtbx_p1_den);
            gbx_riserinfos.Controls.Add(label18);
            gbx_riserinfos.Controls.Add(label20);
            gbx_riserinfos.Controls.Add(chckbx_riserp3);
            gbx_riserinfos.Controls.Add(txtbx_p2_len);
            gbx_riserinfos.Controls.Add(chckbx_riserp2);
            gbx_riserinfos.Controls.Add(txtbx_p2_den);
            gbx_riserinfos.Controls.Add(label21);
            gbx_riserinfos.Controls.Add(txtbx_p3_len);
            gbx_riserinfos.Controls.Add(txtbx_tot_den);
            gbx_riserinfos.Controls.Add(txtbx_p3_den);
            gbx_riserinfos.Controls.Add(label23);
            gbx_riserinfos.Controls.Add(label22);
            gbx_riserinfos.Controls.Add(txtbx_tot_len);
            gbx_riserinfos.Location = new Point(-1, 363);
            gbx_riserinfos.Name = "gbx_riserinfos";
            gbx_riserinfos.Size = new Size(345, 271);
            gbx_riserinfos.TabIndex = 87;
            gbx_riserinfos.TabStop = false;
            gbx_riserinfos.Text = "Riser";
            // 
            // label19
            // 
            label19.AutoSize = true;
            label19.Location = new Point(83, 22);
            label19.Name = "label19";
            label19.Size = new Size(69, 15);
            label19.TabIndex = 49;
            label19.Text = "Length (m):";
            // 
            // label17
            // 
            label17.AutoSize = true;
            label17.Location = new Point(9, 50);
            label17.Name = "label17";
            label17.Size = new Size(51, 15);
            label17.TabIndex = 46;
            label17.Text = "Riser P1:";
            // 
            // txtbx_p1_len
            // 
            txtbx_p1_len.Location = new Point(85, 46);
            txtbx_p1_len.Name = "txtbx_p1_len";
            txtbx_p1_len.Size = new Size(80, 23);
            txtbx_p1_len.TabIndex = 47;
            txtbx_p1_len.Text = "0";
            txtbx_p1_len.Leave += textBox1_Leave;
            // 
            // txtbx_p1_den
            // 
            txtbx_p1_den.Location = new Point(171, 46);
            txtbx_p1_den.Name = "txtbx_p1_den";
            txtbx_p1_den.Size = new Size(80, 23);
            txtbx_p1_den.TabIndex = 48;
            txtbx_p1_den.Text = "0";
            txtbx_p1_den.Leave += textBox1_Leave;
            // 
            // label18
            // 
            label18.AutoSize = true;
            label18.Location = new Point(171, 22);
            label18.Name = "label18";
            label18.Size = new Size(97, 15);
            label18.TabIndex = 50;
            label18.Text = "Lin. Den. (Kg/m):";
            // 
            // label20
            // 
            label20.AutoSize = true;
            label20.Location = new Point(9, 79);
            label20.Name = "label20";
            label20.Size = new Size(51, 15);
            label20.TabIndex = 51;
            label20.Text = "Riser P2:";
            // 
            // chckbx_riserp3
            // 
            chckbx_riserp3.AutoSize = true;
            chckbx_riserp3.Location = new Point(257, 108);
            chckbx_riserp3.Name = "chckbx_riserp3";
            chckbx_riserp3.Size = new Size(15, 14);
            chckbx_riserp3.TabIndex = 70;
            chckbx_riserp3.UseVisualStyleBackColor = true;
            chckbx_riserp3.CheckedChanged += chckbx_riserp3_CheckedChanged;
            // 
            // txtbx_p2_len
            // 
            txtbx_p2_len.Location = new Point(85, 75);
            txtbx_p2_len.Name = "txtbx_p2_len";
            txtbx_p2_len.Size = new Size(80, 23);
            txtbx_p2_len.TabIndex = 52;
            txtbx_p2_len.Text = "0";
            txtbx_p2_len.Leave += textBox1_Leave;
            // 
            // chckbx_riserp2
            // 
            chckbx_riserp2.AutoSize = true;
            chckbx_riserp2.Location = new Point(257, 79);
            chckbx_riserp2.Name = "chckbx_riserp2";
            chckbx_riserp2.Size = new Size(15, 14);
            chckbx_riserp2.TabIndex = 69;
            chckbx_riserp2.UseVisualStyleBackColor = true;
            chckbx_riserp2.CheckedChanged += chckbx_riserp2_CheckedChanged;
            // 
            // txtbx_p2_den
            // 
            txtbx_p2_den.Location = new Point(171, 75);
            txtbx_p2_den.Name = "txtbx_p2_den";
            txtbx_p2_den.Size = new Size(80, 23);
            txtbx_p2_den.TabIndex = 53;
            txtbx_p2_den.Text = "0";
            txtbx_p2_den.Leave += textBox1_Leave;
            // 
            // label21
            // 
            label21.AutoSize = true;
            label21.Location = new Point(9, 108);
            label21.Name = "label21";
            label21.Size = new Size(51, 15);
            label21.TabIndex = 54;
            label21.Text = "Riser P3:";
            // 
            // txtbx_p3_len
            // 
            txtbx_p3_len.Location = new Point(85, 104);
            txtbx_p3_len.Name = "txtbx_p3_len";
            txtbx_p3_len.Size = new Size(80, 23);
            txtbx_p3_len.TabIndex = 55;
            txtbx_p3_len.Text = "0";
            txtbx_p3_len.Leave += textBox1_Leave;
            // 
            // txtbx_tot_den
            // 
            txtbx_tot_den.Enabled = false;
            txtbx_tot_den.Location = new Point(171, 179);
            txtbx_tot_den.Name = "txtbx_tot_den";
            txtbx_tot_den.Size = new Size(80, 23);
            txtbx_tot_den.TabIndex = 60;
            txtbx_tot_den.Text = "0";
            txtbx_tot_den.Leave += TextBox_Leave;
            // 
            // txtbx_p3_den
            // 
            txtbx_p3_den.Location = new Point(171, 104);
            txtbx_p3_den.Name = "txtbx_p3_den";
            txtbx_p3_den.Size = new Size(80, 23);
            txtbx_p3_den.TabIndex = 56;
            txtbx_p3_den.Text = "0";
            txtbx_p3_den.Leave += textBox1_Leave;
            // 
            // label23
            // 
            label23.AutoSize = true;
            label23.Location = new Point(9, 153);
            label23.Name = "label23";
            label23.Size = new Size(82, 15);
            label23.TabIndex = 57;
            label23.Text = "Total Len. (m):";
            // 
            // label22
            // 
            label22.AutoSize = true;
            label22.Location = new Point(9, 182);
            label22.Name = "label22";
            label22.Size = new Size(123, 15);
            label22.TabIndex = 59;
            label22.Text = "Ave. Lin. Den. (Kg/m):";
            // 
            // txtbx_tot_len
            // 
            txtbx_tot_len.Enabled = false;
            txtbx_tot_len.Location = new Point(171, 150);
            txtbx_tot_len.Name = "txtbx_tot_len";
            txtbx_tot_len.Size = new Size(80, 23);
            txtbx_tot_len.TabIndex = 58;
            txtbx_tot_len.Text = "0";
            txtbx_tot_len.Leave += TextBox_Leave;
            // 
            // gbx_sling
            // 
            gbx_sling.BackColor = SystemColors.ControlLight;
            gbx_sling.Controls.Add(txtbx_slinglen);
            gbx_sling.Controls.Add(label26);
            gbx_sling.Location = new Point(-1, 288);
            gbx_sling.Name = "gbx_sling";
            gbx_sling.Size = new Size(345, 92);
            gbx_sling.TabIndex = 86;
            gbx_sling.TabStop = false;
            gbx_sling.Text = "Sling";
            // 
            // txtbx_slinglen
            // 
            txtbx_slinglen.Location = new Point(85, 30);
            txtbx_slinglen.Name = "txtbx_slinglen";
            txtbx_slinglen.Size = new Size(80, 23);
            txtbx_slinglen.TabIndex = 72;
            txtbx_slinglen.Text = "0";
            txtbx_slinglen.Leave += TextBox_Leave;
            // 
            // label26
            // 
            label26.AutoSize = true;
            label26.Location = new Point(9, 32);
            label26.Name = "label26";
            label26.Size = new Size(69, 15);
            label26.TabIndex = 71;
            label26.Text = "Length (m):";
            // 
            // txtbx_projname
            // 
            txtbx_projname.Location = new Point(171, 6);
            txtbx_projname.Name = "txtbx_projname";
            txtbx_projname.Size = new Size(165, 23);
            txtbx_projname.TabIndex = 75;
            // 
            // label11
            // 
            label11.AutoSize = true;
            label11.Font = new Font("Segoe UI", 14F);
            label11.Location = new Point(4, 4);
            label11.Name = "label11";
            label11.Size = new Size(113, 25);
            label11.TabIndex = 34;
            label11.Text = "Project Info:";
            // 
            // gbx_refinfos
            // 
            gbx_refinfos.Controls.Add(txtbx_rxf_n_utm);
            gbx_refinfos.Controls.Add(label14);
            gbx_refinfos.Controls.Add(label12);
            gbx_refinfos.Controls.Add(txtbx_lda);
            gbx_refinfos.Controls.Add(txtbx_rxf_e_utm);
            gbx_refinfos.Controls.Add(label13);
            gbx_refinfos.Controls.Add(txtbx_rxf_kp);
            gbx_refinfos.Controls.Add(txtbx_bds_n_utm);
            gbx_refinfos.Controls.Add(label32);
            gbx_refinfos.Controls.Add(txtbx_bds_e_utm);
            gbx_refinfos.Controls.Add(label15);
            gbx_refinfos.Controls.Add(label16);
            gbx_refinfos.Controls.Add(txtbx_bds_depth);
            gbx_refinfos.Location = new Point(-1, 138);
            gbx_refinfos.Name = "gbx_refinfos";
            gbx_refinfos.Size = new Size(345, 163);
            gbx_refinfos.TabIndex = 88;
            gbx_refinfos.TabStop = false;
            gbx_refinfos.Text = "References";
            // 
            // txtbx_rxf_n_utm
            // 
            txtbx_rxf_n_utm.Location = new Point(85, 47);
            txtbx_rxf_n_utm.Name = "txtbx_rxf_n_utm";
            txtbx_rxf_n_utm.Size = new Size(80, 23);
            txtbx_rxf_n_utm.TabIndex = 36;
            txtbx_rxf_n_utm.Text = "0";
            txtbx_rxf_n_utm.Leave += TextBox_Leave;
            // 
            // label14
            // 
            label14.AutoSize = true;
            label14.Location = new Point(9, 110);
            label14.Name = "label14";
            label14.Size = new Size(98, 15);
            label14.TabIndex = 42;
            label14.Text = "Water Depth (m):";
            // 
            // label12
            // 
            label12.AutoSize = true;
            label12.Location = new Point(9, 51);
            label12.Name = "label12";
            label12.Size = new Size(71, 15);
            label12.TabIndex = 35;
            label12.Text = "R x F (UTM):";
            // 
            // txtbx_lda
            // 
            txtbx_lda.Location = new Point(171, 107);
            txtbx_lda.Name = "txtbx_lda";
            txtbx_lda.Size = new Size(80, 23);
            txtbx_lda.TabIndex = 43;
            txtbx_lda.Text = "0";
            txtbx_lda.TextChanged += txtbx_lda_TextChanged;
            txtbx_lda.Leave += TextBox_Leave;
            // 
            // txtbx_rxf_e_utm
            // 
            txtbx_rxf_e_utm.Location = new Point(171, 47);
            txtbx_rxf_e_utm.Name = "txtbx_rxf_e_utm";
            txtbx_rxf_e_utm.Size = new Size(80, 23);
            txtbx_rxf_e_utm.TabIndex = 38;
            txtbx_rxf_e_utm.Text = "0";
            txtbx_rxf_e_utm.Leave += TextBox_Leave;
            // 
            // label13
            // 
            label13.AutoSize = true;
            label13.Location = new Point(9, 81);
            label13.Name = "label13";
            label13.Size = new Size(67, 15);
            label13.TabIndex = 39;
            label13.Text = "BDS (UTM):";
            // 
            // txtbx_rxf_kp
            // 
            txtbx_rxf_kp.Location = new Point(257, 47);
            txtbx_rxf_kp.Name = "txtbx_rxf_kp";
            txtbx_rxf_kp.Size = new Size(80, 23);
            txtbx_rxf_kp.TabIndex = 77;
            txtbx_rxf_kp.Text = "0";
            txtbx_rxf_kp.Leave += TextBox_Leave;
            // 
            // txtbx_bds_n_utm
            // 
            txtbx_bds_n_utm.Location = new Point(85, 77);
            txtbx_bds_n_utm.Name = "txtbx_bds_n_utm";
            txtbx_bds_n_utm.Size = new Size(80, 23);
            txtbx_bds_n_utm.TabIndex = 40;
            txtbx_bds_n_utm.Text = "0";
            txtbx_bds_n_utm.Leave += TextBox_Leave;
            // 
            // label32
            // 
            label32.AutoSize = true;
            label32.Location = new Point(258, 23);
            label32.Name = "label32";
            label32.Size = new Size(46, 15);
            label32.TabIndex = 76;
            label32.Text = "KP (m):";
            // 
            // txtbx_bds_e_utm
            // 
            txtbx_bds_e_utm.Location = new Point(171, 77);
            txtbx_bds_e_utm.Name = "txtbx_bds_e_utm";
            txtbx_bds_e_utm.Size = new Size(80, 23);
            txtbx_bds_e_utm.TabIndex = 41;
            txtbx_bds_e_utm.Text = "0";
            txtbx_bds_e_utm.Leave += TextBox_Leave;
            // 
            // label15
            // 
            label15.AutoSize = true;
            label15.Location = new Point(85, 23);
            label15.Name = "label15";
            label15.Size = new Size(58, 15);
            label15.TabIndex = 44;
            label15.Text = "Northing:";
            // 
            // label16
            // 
            label16.AutoSize = true;
            label16.Location = new Point(171, 23);
            label16.Name = "label16";
            label16.Size = new Size(48, 15);
            label16.TabIndex = 45;
            label16.Text = "Easting:";
            // 
            // txtbx_bds_depth
            // 
            txtbx_bds_depth.Location = new Point(257, 77);
            txtbx_bds_depth.Name = "txtbx_bds_depth";
            txtbx_bds_depth.Size = new Size(80, 23);
            txtbx_bds_depth.TabIndex = 66;
            txtbx_bds_depth.Text = "0";
            txtbx_bds_depth.Leave += TextBox_Leave;
            // 
            // gbx_limits
            // 
            gbx_limits.BackColor = SystemColors.ControlLight;
            gbx_limits.Controls.Add(txtbx_mintopang);
            gbx_limits.Controls.Add(label25);
            gbx_limits.Controls.Add(label1);
            gbx_limits.Controls.Add(txtbx_mbr);
            gbx_limits.Location = new Point(-1, 44);
            gbx_limits.Name = "gbx_limits";
            gbx_limits.Size = new Size(345, 114);
            gbx_limits.TabIndex = 85;
            gbx_limits.TabStop = false;
            gbx_limits.Text = "Limits";
            // 
            // txtbx_mintopang
            // 
            txtbx_mintopang.Location = new Point(171, 22);
            txtbx_mintopang.Name = "txtbx_mintopang";
            txtbx_mintopang.Size = new Size(80, 23);
            txtbx_mintopang.TabIndex = 62;
            txtbx_mintopang.Text = "0";
            txtbx_mintopang.Leave += TextBox_Leave;
            // 
            // label25
            // 
            label25.AutoSize = true;
            label25.Location = new Point(9, 26);
            label25.Name = "label25";
            label25.Size = new Size(121, 15);
            label25.TabIndex = 61;
            label25.Text = "Min. Top Angle (deg):";
            // 
            // label1
            // 
            label1.AutoSize = true;
            label1.Location = new Point(9, 55);
            label1.Name = "label1";
            label1.Size = new Size(57, 15);
            label1.TabIndex = 63;
            label1.Text = "MBR (m):";
            // 
            // txtbx_mbr
            // 
            txtbx_mbr.Location = new Point(171, 51);
            txtbx_mbr.Name = "txtbx_mbr";
            txtbx_mbr.Size = new Size(80, 23);
            txtbx_mbr.TabIndex = 64;
            txtbx_mbr.Text = "0";
            txtbx_mbr.Leave += TextBox_Leave;
            // 
            // pictureBox1
            // 
            pictureBox1.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
            pictureBox1.Image = (Image)resources.GetObject("pictureBox1.Image");
            pictureBox1.InitialImage = null;
            pictureBox1.Location = new Point(106, 793);
            pictureBox1.Name = "pictureBox1";
            pictureBox1.Size = new Size(345, 45);
            pictureBox1.SizeMode = PictureBoxSizeMode.Zoom;
            pictureBox1.TabIndex = 0;
            pictureBox1.TabStop = false;
            // 
            // txtbx_catx
            // 
            txtbx_catx.BackColor = Color.Gainsboro;
            txtbx_catx.Location = new Point(152, 365);
            txtbx_catx.Name = "txtbx_catx";
            txtbx_catx.ReadOnly = true;
            txtbx_catx.Size = new Size(80, 23);
            txtbx_catx.TabIndex = 38;
            txtbx_catx.TextAlign = HorizontalAlignment.Center;
            // 
            // txtbx_caty
            // 
            txtbx_caty.BackColor = Color.Gainsboro;
            txtbx_caty.Location = new Point(152, 394);
            txtbx_caty.Name = "txtbx_caty";
            txtbx_caty.ReadOnly = true;
            txtbx_caty.Size = new Size(80, 23);
            txtbx_caty.TabIndex = 39;
            txtbx_caty.TextAlign = HorizontalAlignment.Center;
            // 
            // panel1
            // 
            panel1.BorderStyle = BorderStyle.FixedSingle;
            panel1.Controls.Add(txtbx_depth);
            panel1.Controls.Add(lbl_depth);
            panel1.Controls.Add(label24);
            panel1.Controls.Add(txtbx_theta);
            panel1.Controls.Add(label6);
            panel1.Controls.Add(txtbx_caty);
            panel1.Controls.Add(txtbx_catx);
            panel1.Controls.Add(txtbx_slen);
            panel1.Controls.Add(txtbx_actualmbr);
            panel1.Controls.Add(label5);
            panel1.Controls.Add(lbl_catlen);
            panel1.Controls.Add(txtbx_glen);
            panel1.Controls.Add(label2);
            panel1.Controls.Add(txtbx_horiten);
            panel1.Controls.Add(label3);
            panel1.Controls.Add(txtbx_vertten);
            panel1.Controls.Add(label4);
            panel1.Controls.Add(txtbx_totten);
            panel1.Controls.Add(label7);
            panel1.Controls.Add(lbl_x);
            panel1.Controls.Add(lbl_y);
            panel1.Location = new Point(351, 33);
            panel1.Name = "panel1";
            panel1.Size = new Size(237, 508);
            panel1.TabIndex = 42;
            // 
            // txtbx_depth
            // 
            txtbx_depth.BackColor = Color.Gainsboro;
            txtbx_depth.Location = new Point(152, 423);
            txtbx_depth.Name = "txtbx_depth";
            txtbx_depth.ReadOnly = true;
            txtbx_depth.Size = new Size(80, 23);
            txtbx_depth.TabIndex = 41;
            txtbx_depth.TextAlign = HorizontalAlignment.Center;
            // 
            // lbl_depth
            // 
            lbl_depth.AutoSize = true;
            lbl_depth.Location = new Point(5, 426);
            lbl_depth.Name = "lbl_depth";
            lbl_depth.Size = new Size(61, 15);
            lbl_depth.TabIndex = 40;
            lbl_depth.Text = "Detph(m):";
            // 
            // label24
            // 
            label24.AutoSize = true;
            label24.Font = new Font("Segoe UI", 14F);
            label24.Location = new Point(4, 4);
            label24.Name = "label24";
            label24.Size = new Size(129, 25);
            label24.TabIndex = 35;
            label24.Text = "Catenary Info:";
            // 
            // panel3
            // 
            panel3.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left;
            panel3.BorderStyle = BorderStyle.FixedSingle;
            panel3.Controls.Add(txtbx_cattopxmoonpool);
            panel3.Controls.Add(label30);
            panel3.Controls.Add(txtbx_cattopxtdp);
            panel3.Controls.Add(label29);
            panel3.Controls.Add(txtbx_cattopxbds);
            panel3.Controls.Add(label28);
            panel3.Controls.Add(label27);
            panel3.Location = new Point(351, 547);
            panel3.Name = "panel3";
            panel3.Size = new Size(237, 236);
            panel3.TabIndex = 42;
            // 
            // txtbx_cattopxmoonpool
            // 
            txtbx_cattopxmoonpool.BackColor = Color.Gainsboro;
            txtbx_cattopxmoonpool.Location = new Point(152, 99);
            txtbx_cattopxmoonpool.Name = "txtbx_cattopxmoonpool";
            txtbx_cattopxmoonpool.ReadOnly = true;
            txtbx_cattopxmoonpool.Size = new Size(80, 23);
            txtbx_cattopxmoonpool.TabIndex = 42;
            txtbx_cattopxmoonpool.TextAlign = HorizontalAlignment.Center;
            // 
            // label30
            // 
            label30.AutoSize = true;
            label30.Location = new Point(4, 103);
            label30.Name = "label30";
            label30.Size = new Size(143, 15);
            label30.TabIndex = 41;
            label30.Text = "Cat. Top x Moonpool (m):";
            // 
            // txtbx_cattopxtdp
            // 
            txtbx_cattopxtdp.BackColor = Color.Gainsboro;
            txtbx_cattopxtdp.Location = new Point(152, 70);
            txtbx_cattopxtdp.Name = "txtbx_cattopxtdp";
            txtbx_cattopxtdp.ReadOnly = true;
            txtbx_cattopxtdp.Size = new Size(80, 23);
            txtbx_cattopxtdp.TabIndex = 40;
            txtbx_cattopxtdp.TextAlign = HorizontalAlignment.Center;
            // 
            // label29
            // 
            label29.AutoSize = true;
            label29.Location = new Point(4, 74);
            label29.Name = "label29";
            label29.Size = new Size(108, 15);
            label29.TabIndex = 39;
            label29.Text = "Cat. Top x TDP (m):";
            // 
            // txtbx_cattopxbds
            // 
            txtbx_cattopxbds.BackColor = Color.Gainsboro;
            txtbx_cattopxbds.Location = new Point(152, 41);
            txtbx_cattopxbds.Name = "txtbx_cattopxbds";
            txtbx_cattopxbds.ReadOnly = true;
            txtbx_cattopxbds.Size = new Size(80, 23);
            txtbx_cattopxbds.TabIndex = 38;
            txtbx_cattopxbds.TextAlign = HorizontalAlignment.Center;
            // 
            // label28
            // 
            label28.AutoSize = true;
            label28.Location = new Point(4, 45);
            label28.Name = "label28";
            label28.Size = new Size(108, 15);
            label28.TabIndex = 37;
            label28.Text = "Cat. Top x BDS (m):";
            // 
            // label27
            // 
            label27.AutoSize = true;
            label27.Font = new Font("Segoe UI", 14F);
            label27.Location = new Point(4, 4);
            label27.Name = "label27";
            label27.Size = new Size(189, 25);
            label27.TabIndex = 36;
            label27.Text = "Horizontal Distances:";
            // 
            // panel4
            // 
            panel4.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            panel4.Controls.Add(label10);
            panel4.Controls.Add(label9);
            panel4.Controls.Add(label8);
            panel4.Controls.Add(hipapstatuspnl);
            panel4.Controls.Add(gyrostatuspnl);
            panel4.Controls.Add(gpsstatuspnl);
            panel4.Location = new Point(1451, 26);
            panel4.Name = "panel4";
            panel4.Size = new Size(274, 40);
            panel4.TabIndex = 71;
            // 
            // label10
            // 
            label10.AutoSize = true;
            label10.Location = new Point(184, 13);
            label10.Name = "label10";
            label10.Size = new Size(47, 15);
            label10.TabIndex = 41;
            label10.Text = "Transp.:";
            // 
            // label9
            // 
            label9.AutoSize = true;
            label9.Location = new Point(94, 13);
            label9.Name = "label9";
            label9.Size = new Size(41, 15);
            label9.TabIndex = 40;
            label9.Text = "GYRO:";
            // 
            // label8
            // 
            label8.AutoSize = true;
            label8.Location = new Point(14, 13);
            label8.Name = "label8";
            label8.Size = new Size(31, 15);
            label8.TabIndex = 39;
            label8.Text = "GPS:";
            // 
            // hipapstatuspnl
            // 
            hipapstatuspnl.BackColor = Color.Red;
            hipapstatuspnl.BorderStyle = BorderStyle.FixedSingle;
            hipapstatuspnl.Location = new Point(237, 9);
            hipapstatuspnl.Name = "hipapstatuspnl";
            hipapstatuspnl.Size = new Size(23, 23);
            hipapstatuspnl.TabIndex = 38;
            // 
            // gyrostatuspnl
            // 
            gyrostatuspnl.BackColor = Color.Red;
            gyrostatuspnl.BorderStyle = BorderStyle.FixedSingle;
            gyrostatuspnl.Location = new Point(141, 9);
            gyrostatuspnl.Name = "gyrostatuspnl";
            gyrostatuspnl.Size = new Size(23, 23);
            gyrostatuspnl.TabIndex = 37;
            // 
            // gpsstatuspnl
            // 
            gpsstatuspnl.BackColor = Color.Red;
            gpsstatuspnl.BorderStyle = BorderStyle.FixedSingle;
            gpsstatuspnl.Location = new Point(51, 9);
            gpsstatuspnl.Name = "gpsstatuspnl";
            gpsstatuspnl.Size = new Size(23, 23);
            gpsstatuspnl.TabIndex = 36;
            // 
            // btn_ZoomFit
            // 
            btn_ZoomFit.Location = new Point(680, 33);
            btn_ZoomFit.Name = "btn_ZoomFit";
            btn_ZoomFit.Size = new Size(80, 29);
            btn_ZoomFit.TabIndex = 72;
            btn_ZoomFit.Text = "Fit All";
            btn_ZoomFit.UseVisualStyleBackColor = true;
            btn_ZoomFit.Click += btn_ZoomFit_Click;
            // 
            // btn_SnapShot
            // 
            btn_SnapShot.Enabled = false;
            btn_SnapShot.Location = new Point(3, 5);
            btn_SnapShot.Name = "btn_SnapShot";
            btn_SnapShot.Size = new Size(80, 29);
            btn_SnapShot.TabIndex = 73;
            btn_SnapShot.Text = "Snap Shot";
            btn_SnapShot.UseVisualStyleBackColor = true;
            btn_SnapShot.Click += btn_SnapShot_Click;
            // 
            // pnl_snapshot
            // 
            pnl_snapshot.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            pnl_snapshot.BorderStyle = BorderStyle.FixedSingle;
            pnl_snapshot.Controls.Add(pnl_snapcounter);
            pnl_snapshot.Controls.Add(btn_SnapShot);
            pnl_snapshot.Location = new Point(1305, 26);
            pnl_snapshot.Name = "pnl_snapshot";
            pnl_snapshot.Size = new Size(140, 40);
            pnl_snapshot.TabIndex = 74;
            // 
            // pnl_snapcounter
            // 
            pnl_snapcounter.Controls.Add(lbl_snapcounter);
            pnl_snapcounter.Location = new Point(87, 2);
            pnl_snapcounter.Name = "pnl_snapcounter";
            pnl_snapcounter.Size = new Size(46, 33);
            pnl_snapcounter.TabIndex = 74;
            // 
            // lbl_snapcounter
            // 
            lbl_snapcounter.AutoSize = true;
            lbl_snapcounter.Location = new Point(17, 10);
            lbl_snapcounter.Name = "lbl_snapcounter";
            lbl_snapcounter.Size = new Size(13, 15);
            lbl_snapcounter.TabIndex = 0;
            lbl_snapcounter.Text = "0";
            lbl_snapcounter.TextChanged += lbl_snapcounter_TextChanged;
            // 
            // AlertTimer
            // 
            AlertTimer.Interval = 1000;
            AlertTimer.Tick += AlertTimer_Tick;
            // 
            // pnl_alert
            // 
            pnl_alert.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            pnl_alert.BackColor = Color.Red;
            pnl_alert.Controls.Add(lbl_alert);
            pnl_alert.Location = new Point(766, 33);
            pnl_alert.Name = "pnl_alert";
            pnl_alert.Size = new Size(486, 29);
            pnl_alert.TabIndex = 75;
            pnl_alert.Visible = false;
            // 
            // lbl_alert
            // 
            lbl_alert.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            lbl_alert.Font = new Font("Segoe UI", 14.25F, FontStyle.Bold, GraphicsUnit.Point, 0);
            lbl_alert.Location = new Point(0, 0);
            lbl_alert.Name = "lbl_alert";
            lbl_alert.Size = new Size(486, 29);
            lbl_alert.TabIndex = 0;
            lbl_alert.Text = "WARNING";
            lbl_alert.TextAlign = ContentAlignment.MiddleCenter;
            lbl_alert.Visible = false;
            // 
            // btn_silenceAlert
            // 
            btn_silenceAlert.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            btn_silenceAlert.Image = (Image)resources.GetObject("btn_silenceAlert.Image");
            btn_silenceAlert.Location = new Point(1258, 33);
            btn_silenceAlert.Name = "btn_silenceAlert";
            btn_silenceAlert.Size = new Size(41, 29);
            btn_silenceAlert.TabIndex = 1;
            btn_silenceAlert.UseVisualStyleBackColor = true;
            btn_silenceAlert.Visible = false;
            btn_silenceAlert.Click += btn_silenceAlert_Click;
            // 
            // Frm_Main
            // 
            AutoScaleDimensions = new SizeF(7F, 15F);
            AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new Size(1725, 863);
            Controls.Add(btn_silenceAlert);
            Controls.Add(pnl_alert);
            Controls.Add(pictureBox1);
            Controls.Add(pnl_snapshot);
            Controls.Add(btn_ZoomFit);
            Controls.Add(panel3);
            Controls.Add(panel1);
            Controls.Add(panel2);
            Controls.Add(btn_connect);
            Controls.Add(pnl_graph);
            Controls.Add(statusStrip1);
            Controls.Add(menuStrip1);
            Controls.Add(panel4);
            Icon = (Icon)resources.GetObject("$this.Icon");
            MainMenuStrip = menuStrip1;
            Name = "Frm_Main";
            StartPosition = FormStartPosition.CenterScreen;
            Text = "Form1";
            Move += Form1_Move;
            statusStrip1.ResumeLayout(false);
            statusStrip1.PerformLayout();
            menuStrip1.ResumeLayout(false);
            menuStrip1.PerformLayout();
            panel2.ResumeLayout(false);
            panel2.PerformLayout();
            gbx_gpsoffset.ResumeLayout(false);
            gbx_gpsoffset.PerformLayout();
            gbx_transponder.ResumeLayout(false);
            gbx_transponder.PerformLayout();
            gbx_riserinfos.ResumeLayout(false);
            gbx_riserinfos.PerformLayout();
            gbx_sling.ResumeLayout(false);
            gbx_sling.PerformLayout();
            gbx_refinfos.ResumeLayout(false);
            gbx_refinfos.PerformLayout();
            gbx_limits.ResumeLayout(false);
            gbx_limits.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)pictureBox1).EndInit();
            panel1.ResumeLayout(false);
            panel1.PerformLayout();
            panel3.ResumeLayout(false);
            panel3.PerformLayout();
            panel4.ResumeLayout(false);
            panel4.PerformLayout();
            pnl_snapshot.ResumeLayout(false);
            pnl_snapcounter.ResumeLayout(false);
            pnl_snapcounter.PerformLayout();
            pnl_alert.ResumeLayout(false);
            ResumeLayout(false);
            PerformLayout();
        }
        #endregion

        // ───── campos de UI declarados aqui (para evitar CS0103) ───── //
        private Label lbl_x, lbl_y;
        private StatusStrip statusStrip1;
        private Label lbl_catlen, label2, label3, label4, label5, label6, label7;
        private TextBox txtbx_slen, txtbx_glen, txtbx_horiten, txtbx_vertten,
                         txtbx_actualmbr, txtbx_theta, txtbx_totten;
        private Panel pnl_graph;
        private ToolStripStatusLabel toolStripStatusLabel1;
        private MenuStrip menuStrip1;
        private ToolStripMenuItem fileToolStripMenuItem, exitToolStripMenuItem,
                                  toolsToolStripMenuItem, configToolStripMenuItem,
                                  helpToolStripMenuItem, aboutToolStripMenuItem;
        private System.Windows.Forms.Timer scktreadertimer, WaitConnectionTimer;
        private Button btn_connect;
        private ToolStripMenuItem commLogToolStripMenuItem;
        private Panel panel2, panel3, panel1, panel4;
        private Label label11, label12, label13, label14, label15, label16,
                         label17, label18, label19, label20, label21, label22,
                         label23, label24, label25, label26, label27, label28,
                         label29, label30, label10, label9, label8, label1, label32;
        private TextBox txtbx_rxf_e_utm, txtbx_rxf_n_utm, txtbx_bds_e_utm, txtbx_bds_n_utm,
                         txtbx_lda, txtbx_p1_len, txtbx_p1_den, txtbx_p2_len, txtbx_p2_den,
                         txtbx_p3_len, txtbx_p3_den, txtbx_tot_len, txtbx_tot_den,
                         txtbx_catx, txtbx_caty, txtbx_mintopang, txtbx_mbr,
                         txtbx_bds_depth, txtbx_slinglen,
                         txtbx_cattopxbds, txtbx_cattopxtdp, txtbx_cattopxmoonpool, txtbx_depth;
        private Panel hipapstatuspnl, gyrostatuspnl, gpsstatuspnl;
        private CheckBox chckbx_riserp2, chckbx_riserp3;
        private GroupBox gbx_refinfos, gbx_limits, gbx_riserinfos, gbx_sling;
        private ToolStripMenuItem saveProjectToolStripMenuItem;
        private ToolStripMenuItem openProjectToolStripMenuItem;
        private Button btn_ZoomFit;
        private TextBox txtbx_transpname;
        private Label label31;
        private Button btn_SnapShot;
        private Panel pnl_snapshot;
        private Label lbl_snapcounter;
        private Panel pnl_snapcounter;
        private ToolStripMenuItem snapReportToolStripMenuItem;
        private ToolStripMenuItem saveSnapReportToolStripMenuItem;
        private ToolStripMenuItem clearSnapReportToolStripMenuItem;
        private TextBox txtbx_projname;
        private TextBox txtbx_rxf_kp;
        private PictureBox pictureBox1;
        private System.Windows.Forms.Timer AlertTimer;
        private Panel pnl_alert;
        private Label lbl_alert;
        private Button btn_silenceAlert;
        private Label lbl_depth;
        private TextBox txtbx_gpsoffsetz;
        private Label label34;
        private TextBox txtbx_gpsoffsety;
        private Label label33;
        private TextBox txtbx_gpsoffsetx;
        private Label lbl_gpsoffsetx;
        private GroupBox gbx_gpsoffset;
        private GroupBox gbx_transponder;
    }
}
