/*
 * Drives a live catenary monitor for a riser. The constructor checks a licence file, shows the
 * splash and log windows, loads connection settings and builds an OxyPlot model; after that, a
 * one-second timer polls three TCP inputs (GPS, gyro, transponder). Each tick copies the project
 * boxes into the static `Project`, converts the GPS position to UTM zone 24 south and rotates the
 * transponder offset by the heading. It then derives the horizontal distance and height, and
 * `DrawCatenary` solves for them by nested bisection. `DrawCatenary`'s result object is shared
 * with the snapshot code, and `AlarmChecker` reads the displayed top angle and MBR back from the
 * text boxes. Projects are saved as JSON key by key, and snapshots are exported as a PDF plus a
 * CSV beside it.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Media;
using System.Reflection;
using System.Text;
using System.Threading;
using System.Windows.Forms;
using OxyPlot;
using OxyPlot.Axes;
using OxyPlot.Annotations;
using OxyPlot.Series;
using OxyPlot.WindowsForms;
using OxyPlot.SkiaSharp;
using QuestPDF.Fluent;
using QuestPDF.Helpers;
using Color = System.Drawing.Color;


namespace CatenaryPlot
{
    public partial class Frm_Main : Form
    {
        /// <summary>
        /// Becomes the window title in the constructor.
        /// </summary>
        string Program_version = Config.AppName + " - " + Config.Version;
        /// <summary>
        /// The one log window, created in the constructor and used by almost every method through
        /// `AddLog`, so it must exist before any timer can tick.
        /// </summary>
        private Frm_CommLog commLogForm;
        /// <summary>
        /// Each successful `DrawCatenary` appends the current sling-top point and then re-plots the
        /// whole list as markers, so the plotted track grows by one point per drawn tick.
        /// </summary>
        public static List<OxyPlot.DataPoint> UpperPointsColetion = new List<OxyPlot.DataPoint>();
        /// <summary>
        /// Filled by `LerArquivoDePontos`; the constructor copies its count into `currentIndex`.
        /// </summary>
        public static List<OxyPlot.DataPoint> UpperPointsPlay = new List<OxyPlot.DataPoint>();

        private double zoomxmin;
        private double zoomxmax;
        private double zoomymin;
        private double zoomymax;
        /// <summary>
        /// Carries both the inputs of a solve (XTotal, YSuspenso, ComprimentoTotal,
        /// ComprimentoUtil, DensidadeLinMedia) and its outputs. The PDF and CSV exports read these
        /// properties by reflection, so a renamed property changes the CSV header and loses its
        /// title in `ColumnTitles`.
        /// </summary>
        public class CatenaryResult
        {
            public double AnguloTopo { get; set; }
            public double RaioMinimoCurvatura { get; set; }
            public double ComprimentoSuspenso { get; set; }
            public double ComprimentoDeitado { get; set; }
            public double TensaoHorizontal { get; set; }
            public double TensaoVertical { get; set; }
            public double TensaoTotal { get; set; }
            public double XSuspenso { get; set; }
            public double YSuspenso { get; set; }
            public double XTotal { get; set; }

            public double ComprimentoTotal { get; set; }
            public double ComprimentoUtil { get; set; } //Draw catenary
            public double DensidadeLinMedia { get; set; }
            public double topxbds { get; set; }
            public double topxtdp { get; set; }
            public double topxmoonpool { get; set; }
            public double Profundidade { get; set; }

            /// <summary>
            /// Copies all seventeen properties member by member; a new property must be added here
            /// too, or snapshots will hold its default of 0.
            /// </summary>
            public CatenaryResult Clone()
            {
                return new CatenaryResult
                {
                    AnguloTopo = this.AnguloTopo,
                    RaioMinimoCurvatura = this.RaioMinimoCurvatura,
                    ComprimentoSuspenso = this.ComprimentoSuspenso,
                    ComprimentoDeitado = this.ComprimentoDeitado,
                    TensaoHorizontal = this.TensaoHorizontal,
                    TensaoVertical = this.TensaoVertical,
                    TensaoTotal = this.TensaoTotal,
                    XTotal = this.XTotal,
                    XSuspenso = this.XSuspenso,
                    YSuspenso = this.YSuspenso,
                    ComprimentoTotal = this.ComprimentoTotal,
                    ComprimentoUtil = this.ComprimentoUtil,
                    DensidadeLinMedia = this.DensidadeLinMedia,
                    topxbds = this.topxbds,
                    topxtdp = this.topxtdp,
                    topxmoonpool = this.topxmoonpool,
                    Profundidade = this.Profundidade
                };
            }
        }
        /// <summary>
        /// An immutable capture: the properties are get-only and set once in the constructor.
        /// `UserNote` is the dialog text, or "Warning" for captures taken by `AlarmChecker`.
        /// </summary>
        public class CatenarySnapshot
        {
            public DateTime Timestamp { get; }
            public CatenaryResult Results { get; }
            public byte[] PlotImage { get; }
            public string UserNote { get; }

            public CatenarySnapshot(
                DateTime timestamp,
                CatenaryResult results,
                byte[] plotImage,
                string userNote)
            {
                Timestamp = timestamp;
                Results = results;
                PlotImage = plotImage;
                UserNote = userNote;
            }
        }

        /// <summary>
        /// Replaced by a new instance at the start of every `DrawCatenary` call, so after a failed
        /// solve it holds all zeros. It stays null until the first draw; `snapshot` then fails on
        /// Clone and reports that no catenary is available.
        /// </summary>
        private Frm_Main.CatenaryResult catenaryResult;
        /// <summary>
        /// The order matters. The licence check ends the process before anything else runs, and the
        /// splash blocks until it closes. The thread culture is set before the configuration is
        /// parsed, and the plot model is built last. Building it last is why `_seabed` can read
        /// `txtbx_lda`, which still holds the designer's "0" at that point.
        /// </summary>
        public Frm_Main()
        {
            InitializeComponent();

            //Anti piracy
            if (!Verifydll())
            {
                MessageBox.Show("License not found or is expired. Please contact the support team.\n\n The application will be closed.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                // `Environment.Exit` ends the process at once with exit code 1, so none of the
                // constructor below runs.
                Environment.Exit(1); // termina com código de erro
            }


            //Splash Screen
            Frm_SplashScreen dc = new Frm_SplashScreen();
            // `ShowDialog` blocks the constructor until the splash form closes.
            dc.ShowDialog();



            //Propriedades do form Comm. Log
            commLogForm = new Frm_CommLog();
            commLogForm.StartPosition = FormStartPosition.Manual;
            // Places the log against the main window's right edge with 15 px of overlap;
            // `AjustarLayout` below then moves both windows again.
            commLogForm.Left = this.Left + this.Width - 15;
            commLogForm.Top = this.Top;
            commLogForm.Show();

            AjustarLayout(this, commLogForm);

            // Runs before `ReadConfigFromFile`, which reads from `Config.ConfigPath`.
            Config.CheckPath();

            CultureInfo customCulture = (CultureInfo)CultureInfo.InvariantCulture.Clone();
            customCulture.NumberFormat.NumberDecimalSeparator = ".";
            Thread.CurrentThread.CurrentCulture = customCulture;
            Thread.CurrentThread.CurrentUICulture = customCulture;

            this.Text = Program_version;

            // Set here and not read again in this file.
            currentIndex = UpperPointsPlay.Count;
            ReadConfigFromFile();
            // `LoadConfig` runs `int.Parse` on the three port strings, so a missing or non-numeric
            // port throws here, inside the constructor.
            LoadConfig(tcp_GPS, tcp_GYRO, tcp_HIPAP);

            // The riser boxes still hold the designer's "0" and both extra segments are unchecked,
            // so this takes the single-segment branch and copies the P1 texts into the totals.
            calc_total_len_and_ave_den();

            // Centres the counter label inside its panel; `lbl_snapcounter_TextChanged` repeats
            // this whenever the count changes width.
            lbl_snapcounter.Text = _snapshots.Count.ToString();
            lbl_snapcounter.Left = (pnl_snapcounter.Width - lbl_snapcounter.Width) / 2;
            lbl_snapcounter.Top = (pnl_snapcounter.Height - lbl_snapcounter.Height) / 2;

            // The plot view is created in code and fills `pnl_graph`.
            plotView = new OxyPlot.WindowsForms.PlotView { Dock = DockStyle.Fill };
            pnl_graph.Controls.Add(plotView);

            // Cria o modelo
            _model = new PlotModel { Title = "Real-time Catenary", Background = OxyColors.White };
            // `setzoomvalues2` finds the axes by position, so the model must keep exactly one
            // bottom and one left axis.
            var xAxis = new LinearAxis { Position = AxisPosition.Bottom, Title = "X (m)" };
            var yAxis = new LinearAxis { Position = AxisPosition.Left, Title = "Y (m)" };
            _model.Axes.Add(xAxis);
            _model.Axes.Add(yAxis);

            // Inicia séries
            _catenarylineSeries = new LineSeries { Title = "Catenária", StrokeThickness = 3, Color = OxyColors.Green };
            // Ground line is the laid section on the seabed, sling is drawn dashed; `DrawCatenary`
            // clears and refills all four series each time it succeeds.
            _groundlineSeries = new LineSeries { Title = "No chão", StrokeThickness = 3, LineStyle = LineStyle.Solid, Color = OxyColors.BlueViolet };
            _slingSeries = new LineSeries { Title = "Eslinga", StrokeThickness = 2, LineStyle = LineStyle.Dash, Color = OxyColors.Red };
            // Markers show every point in `UpperPointsColetion`.
            _markerSeries = new ScatterSeries
            {
                // Define o formato da marca como quadrado
                MarkerType = MarkerType.Square,
                // Define a cor da marca (por exemplo, vermelho)
                MarkerFill = OxyColors.Red,
                // Define o tamanho da marca (em pixels)
                MarkerSize = 3
            };


            // Adiciona indicadores de linhas horizontais (para o mar, por exemplo)
            _waterline = new LineAnnotation
            {
                Type = LineAnnotationType.Horizontal,
                Y = 0,
                Color = OxyColors.CadetBlue,
                Text = "Waterline",
                TextColor = OxyColors.CadetBlue,
                TextHorizontalAlignment = OxyPlot.HorizontalAlignment.Right,
                TextVerticalAlignment = OxyPlot.VerticalAlignment.Top,
                StrokeThickness = 2,
                Layer = AnnotationLayer.BelowSeries
            };

            // Sits 10 m below the ground line: with a water depth of 1500 the ground line is at
            // -1500 and this line at -1510; with the default "0" it is at -10.
            _seabed = new LineAnnotation
            {
                Type = LineAnnotationType.Horizontal,
                Y = 0 - double.Parse(txtbx_lda.Text) - 10,
                Color = OxyColors.SandyBrown,
                Text = "Seabed",
                TextColor = OxyColors.SandyBrown,
                TextHorizontalAlignment = OxyPlot.HorizontalAlignment.Right,
                TextVerticalAlignment = OxyPlot.VerticalAlignment.Top,
                StrokeThickness = 2,
                Layer = AnnotationLayer.BelowSeries
            };

            // Adiciona séries ao modelo
            _model.Series.Add(_catenarylineSeries);
            _model.Series.Add(_groundlineSeries);
            _model.Series.Add(_slingSeries);
            _model.Series.Add(_markerSeries);
            // Adiciona os indicadores de linha
            _model.Annotations.Add(_waterline);
            _model.Annotations.Add(_seabed);


            // Attaching the model makes the view render it; later changes reach the screen through
            // `InvalidatePlot`.
            plotView.Model = _model;
        }

        /// <summary>
        /// Puts the log window on the right of the primary screen's working area at full height,
        /// and gives the main window the rest. For example, a 1920 px wide area with a 450 px log
        /// puts the log at x 1470 and makes the main window 1470 px wide. `Form1_Move` later
        /// reattaches the log whenever the main window moves.
        /// </summary>
        void AjustarLayout(Form main, Frm_CommLog commLog)
        {
            Rectangle tela = Screen.PrimaryScreen.WorkingArea;

            // Garantir que não está maximizada
            main.WindowState = FormWindowState.Normal;
            // Both windows are forced to normal state so the sizes and positions set below take
            // effect.
            commLog.WindowState = FormWindowState.Normal;

            int alturaDisponivel = tela.Height;
            int larguraDisponivel = tela.Width;
            int larguraCommLog = commLog.Width; // use a largura ajustada

            // Reposiciona o Frm_CommLog __antes__ de calcular o resto
            commLog.StartPosition = FormStartPosition.Manual;
            commLog.Location = new Point(larguraDisponivel - larguraCommLog, tela.Top);
            commLog.Height = alturaDisponivel;

            // Agora ajusta o form principal
            main.StartPosition = FormStartPosition.Manual;
            main.Location = new Point(tela.Left, tela.Top);
            main.Size = new Size(larguraDisponivel - larguraCommLog, alturaDisponivel);
        }

        /// <summary>
        /// Runs on every edit of the water depth. While the box is empty or holds partial text such
        /// as "-", the seabed stays where it is. The designer assigns Text before attaching this
        /// handler, so it never runs before _seabed exists.
        /// </summary>
        private void txtbx_lda_TextChanged(object sender, EventArgs e)
        {
            if (!double.TryParse(txtbx_lda.Text, out double lda)) return;
            _seabed.Y = 0 - lda - 10;
            // Redraws without asking the series to refresh their data; only the annotation moved.
            _model.InvalidatePlot(false);
        }

        #region Read/Write configuration

        /// <summary>
        /// Copies nine strings from the configuration JSON into the static `Config` fields. Nothing
        /// is parsed here; `LoadConfig` converts the ports later, so this must run before it.
        /// </summary>
        private void ReadConfigFromFile()
        {
            Config.GPS_ip = JsonManager.JsonDataReader(Config.ConfigPath, "GPS_ip");
            Config.GPS_port = JsonManager.JsonDataReader(Config.ConfigPath, "GPS_port");
            Config.GPS_HEADER = JsonManager.JsonDataReader(Config.ConfigPath, "GPS_HEADER");

            Config.GYRO_ip = JsonManager.JsonDataReader(Config.ConfigPath, "GYRO_ip");
            Config.GYRO_port = JsonManager.JsonDataReader(Config.ConfigPath, "GYRO_port");
            Config.GYRO_HEADER = JsonManager.JsonDataReader(Config.ConfigPath, "GYRO_HEADER");

            Config.Hipap_ip = JsonManager.JsonDataReader(Config.ConfigPath, "Hipap_ip");
            Config.Hipap_port = JsonManager.JsonDataReader(Config.ConfigPath, "Hipap_port");
            Config.Hipap_HEADER = JsonManager.JsonDataReader(Config.ConfigPath, "Hipap_HEADER");
        }

        /// <summary>
        /// Copies every project box and both riser checkboxes (as "True"/"False") into the static
        /// `Project`. The timer calls it on each tick before `DrawCatenary`, which reads
        /// `Project.Sling_len` and `Project.Water_depth`, so an edited box takes effect on the next
        /// tick.
        /// </summary>
        private void UpdateProjectInUse()
        {
            Project.MinTopAngle = txtbx_mintopang.Text;
            Project.Mbr = txtbx_mbr.Text;
            Project.Rxf_n = txtbx_rxf_n_utm.Text;
            Project.Rxf_e = txtbx_rxf_e_utm.Text;
            Project.Rxf_kp = txtbx_rxf_kp.Text;
            Project.Bds_n = txtbx_bds_n_utm.Text;
            Project.Bds_e = txtbx_bds_e_utm.Text;
            Project.Bds_depth = txtbx_bds_depth.Text;
            Project.Sling_len = txtbx_slinglen.Text;
            Project.Riser_p1_len = txtbx_p1_len.Text;
            Project.Riser_p1_linden = txtbx_p1_den.Text;
            Project.Riser_p2_len = txtbx_p2_len.Text;
            Project.Riser_p2_linden = txtbx_p2_den.Text;
            Project.Riser_p2_checked = chckbx_riserp2.Checked.ToString();
            Project.Riser_p3_len = txtbx_p3_len.Text;
            Project.Riser_p3_linden = txtbx_p3_den.Text;
            Project.Riser_p3_checked = chckbx_riserp3.Checked.ToString();
            Project.Water_depth = txtbx_lda.Text;
            Project.Transp_name = txtbx_transpname.Text;
            Project.Proj_name = txtbx_projname.Text;
            Project.Gpsoffset_x = txtbx_gpsoffsetx.Text;
            Project.Gpsoffset_y = txtbx_gpsoffsety.Text;
            Project.Gpsoffset_z = txtbx_gpsoffsetz.Text;
        }

        /// <summary>
        /// Reads each key into `Project` and then pushes the values into the boxes. The key
        /// "Trasnp_name" is spelled the same way in `WriteProjectToFile`, so the two stay paired.
        /// `bool.Parse` needs "True" or "False" in any letter case, and anything else throws.
        /// </summary>
        private void ReadProjectFromFile(string ProjectPath)
        {
            //data Reference
            Project.MinTopAngle = JsonManager.JsonDataReader(ProjectPath, "MinTopAngle");
            Project.Mbr = JsonManager.JsonDataReader(ProjectPath, "Mbr");
            Project.Rxf_n = JsonManager.JsonDataReader(ProjectPath, "Rxf_n");
            Project.Rxf_e = JsonManager.JsonDataReader(ProjectPath, "Rxf_e");
            Project.Rxf_kp = JsonManager.JsonDataReader(ProjectPath, "Rxf_kp");
            Project.Bds_n = JsonManager.JsonDataReader(ProjectPath, "Bds_n");
            Project.Bds_e = JsonManager.JsonDataReader(ProjectPath, "Bds_e");
            Project.Bds_depth = JsonManager.JsonDataReader(ProjectPath, "Bds_depth");
            Project.Sling_len = JsonManager.JsonDataReader(ProjectPath, "Sling_len");
            Project.Riser_p1_len = JsonManager.JsonDataReader(ProjectPath, "Riser_p1_len");
            Project.Riser_p1_linden = JsonManager.JsonDataReader(ProjectPath, "Riser_p1_linden");
            Project.Riser_p2_len = JsonManager.JsonDataReader(ProjectPath, "Riser_p2_len");
            Project.Riser_p2_linden = JsonManager.JsonDataReader(ProjectPath, "Riser_p2_linden");
            Project.Riser_p2_checked = JsonManager.JsonDataReader(ProjectPath, "Riser_p2_checked");
            Project.Riser_p3_len = JsonManager.JsonDataReader(ProjectPath, "Riser_p3_len");
            Project.Riser_p3_linden = JsonManager.JsonDataReader(ProjectPath, "Riser_p3_linden");
            Project.Riser_p3_checked = JsonManager.JsonDataReader(ProjectPath, "Riser_p3_checked");
            Project.Water_depth = JsonManager.JsonDataReader(ProjectPath, "Water_depth");
            Project.Transp_name = JsonManager.JsonDataReader(ProjectPath, "Trasnp_name");
            Project.Proj_name = JsonManager.JsonDataReader(ProjectPath, "Proj_name");
            Project.Gpsoffset_x = JsonManager.JsonDataReader(ProjectPath, "Gpsoffset_x");
            Project.Gpsoffset_y = JsonManager.JsonDataReader(ProjectPath, "Gpsoffset_y");
            Project.Gpsoffset_z = JsonManager.JsonDataReader(ProjectPath, "Gpsoffset_z");

            txtbx_mintopang.Text = Project.MinTopAngle;
            txtbx_mbr.Text = Project.Mbr;
            txtbx_rxf_n_utm.Text = Project.Rxf_n;
            txtbx_rxf_e_utm.Text = Project.Rxf_e;
            txtbx_rxf_kp.Text = Project.Rxf_kp;
            txtbx_bds_n_utm.Text = Project.Bds_n;
            txtbx_bds_e_utm.Text = Project.Bds_e;
            txtbx_bds_depth.Text = Project.Bds_depth;
            txtbx_slinglen.Text = Project.Sling_len;
            txtbx_p1_len.Text = Project.Riser_p1_len;
            txtbx_p1_den.Text = Project.Riser_p1_linden;
            txtbx_p2_len.Text = Project.Riser_p2_len;
            txtbx_p2_den.Text = Project.Riser_p2_linden;
            // Setting Checked raises the riser CheckedChanged handlers, which recompute totals
            // from boxes that may not all be loaded yet.
            chckbx_riserp2.Checked = bool.Parse(Project.Riser_p2_checked);
            txtbx_p3_len.Text = Project.Riser_p3_len;
            txtbx_p3_den.Text = Project.Riser_p3_linden;
            chckbx_riserp3.Checked = bool.Parse(Project.Riser_p3_checked);
            // Raises `txtbx_lda_TextChanged`, which moves the seabed line to the loaded depth.
            txtbx_lda.Text = Project.Water_depth;
            txtbx_transpname.Text = Project.Transp_name;
            txtbx_projname.Text = Project.Proj_name;
            txtbx_gpsoffsetx.Text = Project.Gpsoffset_x;
            txtbx_gpsoffsety.Text = Project.Gpsoffset_y;
            txtbx_gpsoffsetz.Text = Project.Gpsoffset_z;

            // Recomputed once more after every box is filled, since the handlers fired above saw a
            // partly loaded form.
            calc_total_len_and_ave_den();

            // A stored name equal to "False" is replaced by the file name without extension;
            // "Riser01.lannotro" gives "Riser01".
            if (txtbx_projname.Text == "False")
            {
                txtbx_projname.Text = Path.GetFileNameWithoutExtension(ProjectPath);
            }
        }

        /// <summary>
        /// Calls `UpdateProjectInUse` first so the file matches the boxes as they are now. It then
        /// writes one key per value with the same key names `ReadProjectFromFile` reads.
        /// </summary>
        private void WriteProjectToFile(string ProjectPath)
        {
            UpdateProjectInUse();

            //data Reference
            JsonManager.JsonDataWriter(Project.MinTopAngle, ProjectPath, "MinTopAngle");
            JsonManager.JsonDataWriter(Project.Mbr, ProjectPath, "Mbr");
            JsonManager.JsonDataWriter(Project.Rxf_n, ProjectPath, "Rxf_n");
            JsonManager.JsonDataWriter(Project.Rxf_e, ProjectPath, "Rxf_e");
            JsonManager.JsonDataWriter(Project.Rxf_kp, ProjectPath, "Rxf_kp");
            JsonManager.JsonDataWriter(Project.Bds_n, ProjectPath, "Bds_n");
            JsonManager.JsonDataWriter(Project.Bds_e, ProjectPath, "Bds_e");
            JsonManager.JsonDataWriter(Project.Bds_depth, ProjectPath, "Bds_depth");
            JsonManager.JsonDataWriter(Project.Sling_len, ProjectPath, "Sling_len");
            JsonManager.JsonDataWriter(Project.Riser_p1_len, ProjectPath, "Riser_p1_len");
            JsonManager.JsonDataWriter(Project.Riser_p1_linden, ProjectPath, "Riser_p1_linden");
            JsonManager.JsonDataWriter(Project.Riser_p2_len, ProjectPath, "Riser_p2_len");
            JsonManager.JsonDataWriter(Project.Riser_p2_linden, ProjectPath, "Riser_p2_linden");
            JsonManager.JsonDataWriter(Project.Riser_p2_checked, ProjectPath, "Riser_p2_checked");
            JsonManager.JsonDataWriter(Project.Riser_p3_len, ProjectPath, "Riser_p3_len");
            JsonManager.JsonDataWriter(Project.Riser_p3_linden, ProjectPath, "Riser_p3_linden");
            JsonManager.JsonDataWriter(Project.Riser_p3_checked, ProjectPath, "Riser_p3_checked");
            JsonManager.JsonDataWriter(Project.Water_depth, ProjectPath, "Water_depth");
            JsonManager.JsonDataWriter(Project.Transp_name, ProjectPath, "Trasnp_name");
            JsonManager.JsonDataWriter(Project.Proj_name, ProjectPath, "Proj_name");
            JsonManager.JsonDataWriter(Project.Gpsoffset_x, ProjectPath, "Gpsoffset_x");
            JsonManager.JsonDataWriter(Project.Gpsoffset_y, ProjectPath, "Gpsoffset_y");
            JsonManager.JsonDataWriter(Project.Gpsoffset_z, ProjectPath, "Gpsoffset_z");// end JSON File
        }

        #endregion

        #region Socket and Configuration

        /// <summary>
        /// Initial instances exist so that `StopAllCons` and the timer can read `connected` before
        /// any connect; `StartAllCons` replaces all three.
        /// </summary>
        private TCPcomSingle tcp_GPS = new TCPcomSingle();
        private TCPcomSingle tcp_GYRO = new TCPcomSingle();
        private TCPcomSingle tcp_HIPAP = new TCPcomSingle();
        /// <summary>
        /// Takes the instances as parameters, so `StartAllCons` can configure freshly created ones.
        /// Each gets its IP, port, header text and fixed name and type strings.
        /// </summary>
        private void LoadConfig(TCPcomSingle tcp_gps, TCPcomSingle tcp_gyro, TCPcomSingle tcp_hipap)
        {
            //GPS
            tcp_gps.ip = Config.GPS_ip;
            tcp_gps.portno = int.Parse(Config.GPS_port);
            tcp_gps.header = Config.GPS_HEADER;
            tcp_gps.conname = "GPS";
            tcp_gps.instrumenttype = "gps";

            //GYRO
            tcp_gyro.ip = Config.GYRO_ip;
            tcp_gyro.portno = int.Parse(Config.GYRO_port);
            tcp_gyro.header = Config.GYRO_HEADER;
            tcp_gyro.conname = "GYRO";
            tcp_gyro.instrumenttype = "gyro";

            //Hipap
            tcp_hipap.ip = Config.Hipap_ip;
            tcp_hipap.portno = int.Parse(Config.Hipap_port);
            tcp_hipap.header = Config.Hipap_HEADER;
            tcp_hipap.conname = "HIPAP";
            tcp_hipap.instrumenttype = "hipap";
        }

        #endregion

        // Gráfico
        private PlotView plotView;
        private int currentIndex;
        /// <summary>
        /// Assigned once in the constructor; the series and annotations below belong to it.
        /// </summary>
        private readonly PlotModel _model;
        private readonly LineSeries _catenarylineSeries;
        private readonly LineSeries _groundlineSeries;
        private readonly LineSeries _slingSeries;
        private readonly ScatterSeries _markerSeries;
        private readonly LineAnnotation _waterline;
        private readonly LineAnnotation _seabed;
        private const int MaxPoints = 60 * 60 * 24;
        /// <summary>
        /// Set by the silence button while an alert runs; `StartAlert` skips the sound while it is
        /// true, and `StopAlert` or a newly detected alert clears it.
        /// </summary>
        private bool issilentmode = false;

        #region Drawing Catenary

        // Lê arquivo com pontos no formato: X,Y por linha
        private static void LerArquivoDePontos(string caminho)
        {
            // Clears the list first, so it holds only this file's points. Lines split on commas
            // and semicolons, and the first two fields are parsed with the invariant culture. For
            // example, "12.5;-300" gives (12.5, -300), but "12,5;-300" splits into "12", "5" and
            // "-300" and gives (12, 5).
            UpperPointsPlay.Clear();
            foreach (var linha in File.ReadLines(caminho))
            {
                if (string.IsNullOrWhiteSpace(linha)) continue;
                var partes = linha.Split(new[] { ',', ';' });
                if (partes.Length >= 2 &&
                    double.TryParse(partes[0], NumberStyles.Float, CultureInfo.InvariantCulture, out double x) &&
                    double.TryParse(partes[1], NumberStyles.Float, CultureInfo.InvariantCulture, out double y))
                {
                    UpperPointsPlay.Add(new DataPoint(x, y));
                }
                else
                {
                    Console.WriteLine("Linha ignorada (formato inválido): " + linha);
                }
            }
        }

        /// <summary>
        /// True at start and after "Fit All"; the next successful draw refits the axes and clears
        /// it, so a user's zoom or pan survives later ticks.
        /// </summary>
        bool ignorezoomchange = true;

        /// <summary>
        /// Reset drops any user zoom. The method then takes the bounds of all four series and
        /// widens each axis by 20% of its range. For example, catenary X from 0 to 1000 gives an
        /// axis from -200 to 1200. It is called only after `DrawCatenary` has filled the series, so
        /// at least one point exists.
        /// </summary>
        private void setzoomvalues2()
        {
            // Eixos
            var xAxis0 = _model.Axes.FirstOrDefault(a => a.Position == AxisPosition.Bottom);
            var yAxis0 = _model.Axes.FirstOrDefault(a => a.Position == AxisPosition.Left);
            if (xAxis0 == null || yAxis0 == null) return;

            // Força o eixo a recalcular seus próprios limites
            xAxis0.Reset();
            yAxis0.Reset();

            double margemRelativa = 0.2;

            // Se já houver pontos
            double minX = double.MaxValue, maxX = double.MinValue;
            double minY = double.MaxValue, maxY = double.MinValue;

            foreach (var p in _catenarylineSeries.Points)
            {
                minX = Math.Min(minX, p.X);
                maxX = Math.Max(maxX, p.X);
                minY = Math.Min(minY, p.Y);
                maxY = Math.Max(maxY, p.Y);
            }
            foreach (var p in _groundlineSeries.Points)
            {
                minX = Math.Min(minX, p.X);
                maxX = Math.Max(maxX, p.X);
                minY = Math.Min(minY, p.Y);
                maxY = Math.Max(maxY, p.Y);
            }
            foreach (var p in _slingSeries.Points)
            {
                minX = Math.Min(minX, p.X);
                maxX = Math.Max(maxX, p.X);
                minY = Math.Min(minY, p.Y);
                maxY = Math.Max(maxY, p.Y);
            }
            foreach (var p in _markerSeries.Points)
            {
                minX = Math.Min(minX, p.X);
                maxX = Math.Max(maxX, p.X);
                minY = Math.Min(minY, p.Y);
                maxY = Math.Max(maxY, p.Y);
            }

            double rangeX = maxX - minX;
            double rangeY = maxY - minY;
            // A flat extent, such as a single point, gets a range of 1, so the margin is 0.2 on
            // each side.
            if (rangeX < 1e-6) rangeX = 1;
            if (rangeY < 1e-6) rangeY = 1;

            double marginX = rangeX * margemRelativa;
            double marginY = rangeY * margemRelativa;

            xAxis0 = _model.Axes.FirstOrDefault(a => a.Position == AxisPosition.Bottom);
            yAxis0 = _model.Axes.FirstOrDefault(a => a.Position == AxisPosition.Left);
            if (xAxis0 != null) { xAxis0.Minimum = minX - marginX; xAxis0.Maximum = maxX + marginX; }
            if (yAxis0 != null) { yAxis0.Minimum = minY - marginY; yAxis0.Maximum = maxY + marginY; }
        }

        /// <summary>
        /// X_total is the horizontal distance from the RxF point to the transponder, Y_Suspenso the
        /// height to reach, L the usable length and DL the linear density. The method first finds
        /// the horizontal span of the hanging part whose laid remainder closes the distance. It
        /// then finds the catenary parameter a for that span and derives tensions, angle and
        /// curvature. On any failure it returns the zeroed result and leaves the plot unchanged.
        /// </summary>
        private Frm_Main.CatenaryResult DrawCatenary(double X_total, double Y_Suspenso, double L, double DL)
        {
            catenaryResult = new Frm_Main.CatenaryResult();
            // Height of the sling top above the seabed. With water depth 1500, transponder depth
            // 1200 and sling 20, Y_Suspenso is 280 and cat_y is 300, plotted at -1200.
            double cat_y = Y_Suspenso + double.Parse(Project.Sling_len);

            // Keeps the bisection interval in `SolveForXSuspenso` from being empty or reversed.
            if (X_total <= 0) X_total = 0.0001;

            double X_suspenso;
            X_suspenso = SolveForXSuspenso(X_total, Y_Suspenso, L, DL);
            if (X_suspenso <= 0 || double.IsNaN(X_suspenso))
            {
                toolStripStatusLabel1.Text = "Falha ao resolver X_suspenso para o deltaX_total fornecido.";
                commLogForm.AddLog("Unstable transpoder signal.");
                return catenaryResult;
            }
            double deltaX = X_suspenso;

            // Solved again for the final span, because `SolveForXSuspenso` returns only the span.
            double a = SolveForA_BrentLike(deltaX, Y_Suspenso);
            if (a <= 0 || double.IsNaN(a) || double.IsInfinity(a))
            {
                toolStripStatusLabel1.Text = "Falha ao resolver parâmetro a. Verifique parâmetros de entrada.";
                commLogForm.AddLog("Unstable transpoder signal.");
                return catenaryResult;
            }

            // Exemplo de cálculo da catenária
            const double g = 9.80665; // Aceleração da gravidade (m/s²)
            // Horizontal tension is weight per metre times a: 100 kg/m with a = 500 gives 100 ×
            // 9.80665 × 500 = 490332.5 N.
            double Ty = DL * g * a;
            // This is the catenary parameter u at the top point; the touchdown point is u = 0.
            double inclinationInitial = deltaX / a;
            // Arc length from touchdown to the top, a·sinh(u).
            double Ls = a * Math.Sinh(inclinationInitial);
            // The hanging arc must fit inside the usable length; the 1e-12 allows for rounding.
            bool coversAllY = (Ls <= L + 1e-12);
            // Local catenary curve with its origin at the touchdown point, where the slope is
            // zero.
            Func<double, (double x, double y)> CatenaryPoint = u => (x: a * u, y: a * (Math.Cosh(u) - 1));
            var Tv = Ty * Math.Sinh(inclinationInitial);
            // `Th` = Ty·cosh(u) is the tension along the line at the top; it is stored as
            // TensaoTotal, while `Ty` is stored as TensaoHorizontal.
            var Th = Ty * Math.Cosh(inclinationInitial);
            // Slope angle at the top measured from the horizontal, since the slope there is
            // sinh(u).
            var Theta = Math.Atan(Math.Sinh(inclinationInitial));
            // Curvature radius at the top. Because cosh²(u) ≥ 1, rc is never below a, so the
            // minimum taken below is always a, the radius at touchdown.
            var rc = a * Math.Pow(Math.Cosh(inclinationInitial), 2);
            double RAV = double.PositiveInfinity;

            if (coversAllY)
            {

                // Cleared only after the solve succeeded, so a failed tick keeps the previous
                // drawing on screen.
                _catenarylineSeries.Points.Clear();
                _groundlineSeries.Points.Clear();
                _slingSeries.Points.Clear();
                _markerSeries.Points.Clear();

                // Calcula o comprimento deitado
                double Y_total = L - Ls;

                // The laid section runs along the seabed from x 0 (the RxF point) to the laid
                // length, at minus the water depth.
                _groundlineSeries.Points.Add(new DataPoint(0, 0 - double.Parse(Project.Water_depth)));
                _groundlineSeries.Points.Add(new DataPoint(Y_total, 0 - double.Parse(Project.Water_depth)));


                // 201 evenly spaced values of u from 0 to the top value, each shifted right by the
                // laid length and down by the water depth.
                int numPoints = 200;
                for (int i = 0; i <= numPoints; i++)
                {
                    double u = 0 + (inclinationInitial - 0) * i / numPoints;
                    var (x, y) = CatenaryPoint(u);
                    _catenarylineSeries.Points.Add(new DataPoint(Y_total + x, y - double.Parse(Project.Water_depth)));
                }

                // Stored as the angle from vertical: a slope of 30° from horizontal is stored as a
                // top angle of 60°.
                catenaryResult.AnguloTopo = 90 - (Theta * (180.0 / Math.PI));
                RAV = Math.Min(a, rc);

                catenaryResult.RaioMinimoCurvatura = RAV;
                catenaryResult.ComprimentoSuspenso = Ls;
                catenaryResult.ComprimentoDeitado = Y_total;
                catenaryResult.TensaoHorizontal = Ty;
                catenaryResult.TensaoVertical = Tv;
                catenaryResult.TensaoTotal = Th;
                catenaryResult.XTotal = X_total;
                catenaryResult.XSuspenso = X_suspenso;
                catenaryResult.YSuspenso = Y_Suspenso;
            }
            else
            {
                // The returned result is still all zeros, so the timer shows 0.00 indicators and
                // `AlarmChecker` skips its checks.
                toolStripStatusLabel1.Text = "A catenária não toca o chão. Aumente o comprimento L ou diminua X_total ou Y.";
                return catenaryResult;
            }

            // Laid length plus hanging span; this matches X_total within the bisection tolerance.
            double X_top_point = catenaryResult.ComprimentoDeitado + X_suspenso;

            // plotar o ponto final de catenária + Y suspenso
            // Ajuste da posição do último ponto do gráfico considerando a profundidade de lamina de água
            UpperPointsColetion.Add(new DataPoint(X_top_point, cat_y - double.Parse(Project.Water_depth)));

            //Atualizar os points das marcas
            for (int i = 0; i < UpperPointsColetion.Count; i++)
            {
                // `_markerSeries` was cleared above, so the whole collected track is re-added on
                // every draw.
                var point = UpperPointsColetion[i];
                _markerSeries.Points.Add(new ScatterPoint(point.X, point.Y));
            }

            // Eslinga
            _slingSeries.Points.Add(new DataPoint(X_top_point, cat_y - double.Parse(Project.Water_depth)));
            // Vertical sling from the top point down by the sling length, which ends at
            // Y_Suspenso.
            _slingSeries.Points.Add(new DataPoint(X_top_point, cat_y - double.Parse(Project.Sling_len) - double.Parse(Project.Water_depth)));

            // === Cálculo e plotagem da profundidade ===
            var lastPoint = _slingSeries.Points[_slingSeries.Points.Count - 1];
            // Transponder depth plus sling length: 1200 + 20 shows "Depth: 1220.00 m".
            double depth = tcp_HIPAP.lasthipap_data.depth + double.Parse(Project.Sling_len);
            catenaryResult.Profundidade = depth;

            // Remove a anotação antiga de profundidade antes de adicionar a nova
            var oldDepthAnnotation = _model.Annotations.FirstOrDefault(ann => ann is TextAnnotation && ann.Tag == "depth");
            if (oldDepthAnnotation != null)
            {
                _model.Annotations.Remove(oldDepthAnnotation);
            }

            var depthAnnotation = new TextAnnotation
            {
                Tag = "depth",
                Text = $"Depth: {depth:F2} m",
                TextPosition = new DataPoint(lastPoint.X, lastPoint.Y),
                TextHorizontalAlignment = OxyPlot.HorizontalAlignment.Left, // Alinha o texto à esquerda
                TextVerticalAlignment = OxyPlot.VerticalAlignment.Middle,    // Centraliza o texto na vertical
                Stroke = OxyColors.Transparent,
                Background = OxyColor.FromArgb(200, 255, 255, 255),     // fundo branco translúcido
                Padding = new OxyThickness(5),
                FontSize = 12,
                FontWeight = OxyPlot.FontWeights.Bold,
                TextColor = OxyColors.Black,
                Offset = new OxyPlot.ScreenVector(10, 25)                   // desloca o texto em relação ao ponto
            };
            _model.Annotations.Add(depthAnnotation);

            //RxF profundidade + Y suspenso
            var textAnnotation = new TextAnnotation
            {
                Text = $"RxF",
                TextPosition = new DataPoint(0, 0 - double.Parse(Project.Water_depth)),
                Stroke = OxyColors.Transparent,
                TextHorizontalAlignment = OxyPlot.HorizontalAlignment.Left,
                TextVerticalAlignment = OxyPlot.VerticalAlignment.Top,
                Background = OxyColor.FromArgb(200, 255, 255, 255), // fundo branco translúcido
                Padding = new OxyThickness(5), // margem interna do texto
                FontSize = 12,                        // tamanho do texto
                FontWeight = OxyPlot.FontWeights.Bold, // texto em negrito
                TextColor = OxyColors.Black,           // cor do texto
                Offset = new OxyPlot.ScreenVector(-10, 15) //ajuda a desviar o texto para a esquerda
            };
            // The RxF label and the transponder box below are added on each successful draw.
            _model.Annotations.Add(textAnnotation);

            // Marcadores para o Transponder
            double topY = 0 - double.Parse(Project.Water_depth);

            // A box 5 m wide centred on x 0, from 5 m below to 35 m above the seabed level.
            var rectangleAnnotation = new RectangleAnnotation
            {
                MinimumX = -2.5,
                MaximumX = 2.5,
                MinimumY = topY - 5,
                MaximumY = topY + 35,
                Fill = OxyColor.FromAColor(120, OxyColors.Orange),
                Stroke = OxyColors.OrangeRed,
                StrokeThickness = 1
            };
            _model.Annotations.Add(rectangleAnnotation);

            // `InvalidatePlot(true)` also refreshes the series data for the new axis limits; later
            // ticks redraw with `false` and keep the user's view.
            if (ignorezoomchange == true)
            {
                setzoomvalues2();
                ignorezoomchange = false;
                _model.InvalidatePlot(true);
            }
            else
            {
                ignorezoomchange = false;
                _model.InvalidatePlot(false);
            }

            return catenaryResult;
        }


        // locação de X_total:
        // Resolve X_suspenso: intervalo [0.0001, X_total]
        private double SolveForXSuspenso(double X_total, double Y, double L, double DL)
        {
            // Bisects the hanging span between 0.0001 and X_total, up to 100 times. For each
            // middle value it solves a, and if the arc is longer than L, the span is too wide.
            // Otherwise the middle value plus the laid remainder is compared with X_total. For
            // example, with L 2000, X_total 1000, a trial span of 500 and an arc of 700, the total
            // is 500 + 1300 = 1800. That is too far, so the upper bound drops to 500. Each step
            // runs a full inner solve for a.
            double lowX = 0.0001;
            double highX = X_total;
            double distanceTolerance = 1e-6;
            int maxKLoop = 100;
            int loop = 0;

            while (loop < maxKLoop)
            {
                double midX = (lowX + highX) / 2.0;
                // resolver 'a' para essa deltaX
                double a = SolveForA_BrentLike(midX, Y);
                if (a <= 0 || double.IsNaN(a) || double.IsInfinity(a))
                {
                    // A span with no usable a is treated as too wide.
                    highX = midX;
                    loop++;
                    continue;
                }
                double inclinationInitial = midX / a;
                double Ls = a * Math.Sinh(inclinationInitial);
                if (Ls > L)
                {
                    highX = midX;
                    loop++;
                    continue;
                }
                double Y_total = L - Ls;
                double totalDist = midX + Y_total;
                double diff = totalDist - X_total;

                // Converged when the total horizontal distance is within 1e-6 m of X_total.
                if (Math.Abs(diff) < distanceTolerance)
                {
                    return midX;
                }
                if (diff > 0)
                    highX = midX;
                else
                    lowX = midX;
                loop++;
            }
            // After 100 steps without converging, the middle of the remaining interval is
            // returned.
            return (lowX + highX) / 2.0;
        }
        // Método que tenta resolver 'a' usando brackets e fallback para Newton.
        // Função: f(a) = a * (cosh(deltaX/a) - 1) - Y = 0, avaliada em t = 1/a
        private double SolveForA_BrentLike(double deltaX, double Y)
        {
            // Works in t = 1/a, where F grows with t, and clamps a non-positive Y to a tiny
            // positive height. For small t, F is near deltaX²·t/2 − Y, which is negative. The
            // search then grows t_max until F turns positive and bisects the bracket. For deltaX
            // 100 and Y 10, t_max 0.1 (a = 10) gives F of about 1.1e5, and t_min gives about −10,
            // so bisection runs directly.
            if (Y <= 0) Y = 1e-9;

            Func<double, double> F = (t) =>
            {
                // Outside the domain of a, F returns +infinity so the value counts as positive.
                if (t <= 0) return double.PositiveInfinity;
                double aT = 1.0 / t;
                return aT * (Math.Cosh(deltaX / aT) - 1.0) - Y;
            };

            // Limites em t = 1/a: t_min pequeno, t_max grande
            double t_min = 1e-8;
            double t_max = 1.0 / Math.Max(1e-6, Y); // um chute inicial razoável

            // Garante um t_max suficientemente grande: crescemos exponencialmente se necessário
            double ft_max = F(t_max);
            int expandLoops = 0;
            // Doubling t_max up to 60 times can raise it by a factor of about 1.15e18.
            while (ft_max < 0 && expandLoops < 60)
            {
                t_max *= 2.0;
                ft_max = F(t_max);
                expandLoops++;
            }

            double ft_min = F(t_min);

            // Se os sinais forem igual, tentamos Newton direto a partir de uma estimativa
            if (ft_min * ft_max > 0)
            {
                // Newton com chute inicial
                double a0 = Math.Max(1e-6, Y);
                try
                {
                    double aN = NewtonSolveA(deltaX, Y, a0);
                    return aN;
                }
                catch
                {
                    // fallback grosseiro
                    return a0;
                }
            }

            // Método de bisseção com limite de iterações
            const int maxIterB = 80;
            const double tolF = 1e-12;
            for (int i = 0; i < maxIterB; i++)
            {
                double mid = 0.5 * (t_min + t_max);
                double fm = F(mid);
                if (Math.Abs(fm) < tolF) return 1.0 / mid;

                // Keeps the root between t_min and t_max by moving the end whose sign matches the
                // midpoint.
                if (ft_min * fm <= 0)
                {
                    t_max = mid;
                    ft_max = fm;
                }
                else
                {
                    t_min = mid;
                    ft_min = fm;
                }
            }

            // Se a bisseção não convergiu completamente, retorna o ponto médio do intervalo
            return 1.0 / (0.5 * (t_min + t_max));
        }

        // Newton-Raphson para resolver a(a) = a*(cosh(deltaX/a) - 1) - Y = 0
        private double NewtonSolveA(double deltaX, double Y, double a0)
        {
            // Newton steps on f(a) = a·(cosh(deltaX/a) − 1) − Y, with a forward-difference slope
            // of step max(1e-8, 1e-6·a). A negative a is reflected to a small positive value. The
            // loop ends after 60 steps, on a near-zero slope, or when the step is below 1e-12
            // relative to a. It returns the last a even if not converged, and the callers check
            // its sign and finiteness.
            double a = a0;
            const int maxN = 60;
            for (int iter = 0; iter < maxN; iter++)
            {
                if (a <= 0) a = Math.Abs(a) + 1e-6;

                double phi = deltaX / a;
                double f = a * (Math.Cosh(phi) - 1.0) - Y;

                // derivada numérica (mais estável do que analítica para casos extremos)
                double h = Math.Max(1e-8, 1e-6 * a);
                double fPlus = ((a + h) * (Math.Cosh(deltaX / (a + h)) - 1.0)) - Y;
                double df = (fPlus - f) / h;

                if (Math.Abs(df) < 1e-16) break; // evita divisão por quase zero

                double step = -f / df;
                a = a + step;

                if (Math.Abs(step) < 1e-12 * Math.Max(1.0, a))
                    break;
            }
            return a;
        }

        #endregion

        #region Snapshot Sevice

        /// <summary>
        /// Kept only in memory; the counter label mirrors Count, and the Clear menu empties the
        /// list.
        /// </summary>
        private readonly List<CatenarySnapshot> _snapshots =
        new List<CatenarySnapshot>();
        // Lock usado ao capturar o resultado e a imagem no snapshot
        private readonly object _catenaryLock = new object();

        /// <summary>
        /// Renders the model off-screen through SkiaSharp at 1200 × 800 by default and returns the
        /// PNG bytes.
        /// </summary>
        public static byte[] ExportPlotToPng(PlotModel model, int width = 1200, int height = 800)
        {
            using (var stream = new MemoryStream())
            {
                var exporter = new OxyPlot.SkiaSharp.PngExporter { Width = width, Height = height };
                exporter.Export(model, stream);
                return stream.ToArray();
            }
        }

        /// <summary>
        /// Holds the same PNG export as the method above; `snapshot` calls this one.
        /// </summary>
        public static class PlotSnapshotService
        {
            public static byte[] ExportPlotToPng(PlotModel model, int width = 1200, int height = 800)
            {
                using (var stream = new MemoryStream())
                {
                    var exporter = new OxyPlot.SkiaSharp.PngExporter { Width = width, Height = height };
                    exporter.Export(model, stream);
                    return stream.ToArray();
                }
            }
        }

        #endregion

        #region UI commands

        /// <summary>
        /// Modal. `StartAllCons` builds connections from the static `Config` fields, not from the
        /// file, so new settings reach the next Connect only through those fields.
        /// </summary>
        private void configToolStripMenuItem_Click(object sender, EventArgs e)
        {
            Frm_Config configform = new Frm_Config();
            configform.StartPosition = FormStartPosition.CenterParent;
            configform.ShowDialog();
        }

        private void aboutToolStripMenuItem_Click(object sender, EventArgs e)
        {
            Frm_About aboutform = new Frm_About();
            aboutform.StartPosition = FormStartPosition.CenterScreen;
            aboutform.ShowDialog();
        }

        private void btn_SnapShot_Click(object sender, EventArgs e)
        {
            snapshot(false);
        }

        /// <summary>
        /// Clones the latest result and exports the plot under `_catenaryLock`. If either step
        /// throws, for example because no draw has happened yet and the result is null, it shows a
        /// message and stores nothing. A manual capture opens the dialog numbered `Count` + 1, and
        /// Cancel discards it. A warning capture skips the dialog and stores the note "Warning".
        /// </summary>
        private void snapshot(bool iswarningmsg)
        {
            Frm_Main.CatenaryResult results;
            byte[] plotpng;
            bool isdonesnapshot = false;
            lock (_catenaryLock)
            {
                try
                {
                    // 2) Clona o CatenaryResult “no momento” desse snapshot
                    results = catenaryResult.Clone();

                    // 3) Exporta a imagem do plotModel
                    plotpng = PlotSnapshotService.ExportPlotToPng(_model);

                    isdonesnapshot = true;
                }
                catch
                {
                    MessageBox.Show("No catenary available.", "Erro",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error);
                    return;
                }
            }
            //0) Verifica se o último CatenaryResult já foi capturado
            if (isdonesnapshot)
            {
                // The dialog is built and disposed in both cases, although it is shown only for
                // manual captures.
                using (var frm = new Frm_SnapShot(plotpng, _snapshots.Count + 1))
                {
                    if (!iswarningmsg)
                    {
                        if (frm.ShowDialog() == DialogResult.OK)
                        {
                            var snapshot = new CatenarySnapshot(
                                timestamp: DateTime.Now,
                                results: results,
                                plotImage: plotpng,
                                userNote: frm.UserNote
                            );
                            _snapshots.Add(snapshot);
                            lbl_snapcounter.Text = _snapshots.Count.ToString();
                        }
                    }
                    else
                    {
                        var snapshot = new CatenarySnapshot(
                                timestamp: DateTime.Now,
                                results: results,
                                plotImage: plotpng,
                                userNote: "Warning"
                            );
                        _snapshots.Add(snapshot);
                        lbl_snapcounter.Text = _snapshots.Count.ToString();
                    }
                }
            }
        }

        /// <summary>
        /// The button text serves as the connection state.
        /// </summary>
        private void btn_connect_Click(object sender, EventArgs e)
        {
            if (btn_connect.Text == "Connect")
            {
                StartAllCons();
            }
            else if (btn_connect.Text == "Disconnect")
            {
                StopAllCons();
                btn_SnapShot.Enabled = false;
                toolStripStatusLabel1.Text = "Connection stopped by the user.";
            }
        }

        /// <summary>
        /// New instances drop any earlier connection state and last readings. All three connects
        /// are tried even if one fails. The timers start and the button switches to "Disconnect"
        /// only when all three succeed; otherwise the button stays "Connect" and any inputs that
        /// did connect stay open.
        /// </summary>
        private void StartAllCons()
        {
            commLogForm.AddLog("Connecting ");
            toolStripStatusLabel1.Text = "Connecting...";
            tcp_GPS = new TCPcomSingle();
            tcp_GYRO = new TCPcomSingle();
            tcp_HIPAP = new TCPcomSingle();
            LoadConfig(tcp_GPS, tcp_GYRO, tcp_HIPAP);
            //Iniciar conexões
            bool isnotconected = false;
            if (tcp_GPS.StartInputCon())
            {
                tcp_GPS.timeoutcount = 0;
            }
            else
            {
                isnotconected = true;
            }
            if (tcp_GYRO.StartInputCon())
            {
                tcp_GYRO.timeoutcount = 0;
            }
            else
            {
                isnotconected = true;
            }
            if (tcp_HIPAP.StartInputCon())
            {
                tcp_HIPAP.timeoutcount = 0;

            }
            else
            {
                isnotconected = true;
            }

            if (isnotconected == false)
            {
                scktreadertimer.Enabled = true;
                // For about 3 s the reader tick only prints dots. Then `WaitConnectionTimer` logs
                // "Connected" and turns itself off, and polling begins.
                WaitConnectionTimer.Enabled = true;
                btn_SnapShot.Enabled = true;
                btn_connect.Text = "Disconnect";
            }
        }

        /// <summary>
        /// Stops only the inputs reporting connected and turns their lamps red. Only the reader
        /// timer is disabled; the snapshot button is disabled by the Disconnect click, not here.
        /// </summary>
        private void StopAllCons()
        {
            if (tcp_GPS.connected == true)
            {
                tcp_GPS.StopInputCon();
                gpsstatuspnl.BackColor = Color.Red;
            }

            if (tcp_GYRO.connected == true)
            {
                tcp_GYRO.StopInputCon();
                gyrostatuspnl.BackColor = Color.Red;
            }
            if (tcp_HIPAP.connected == true)
            {
                tcp_HIPAP.StopInputCon();
                hipapstatuspnl.BackColor = Color.Red;
            }
            scktreadertimer.Enabled = false;
            btn_connect.Text = "Connect";
            commLogForm.AddLog("Connection stopped.");
            toolStripStatusLabel1.Text = "Connection stopped";
        }

        private void commLogToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // The log window has no control box, so it can't be closed from its title bar; this
            // shows it if hidden and otherwise focuses it.
            if (commLogForm.Visible == false)
            {
                commLogForm.Show();
            }
            else
            {
                commLogForm.Focus();
            }
        }

        /// <summary>
        /// Runs every 1000 ms. Each input is polled, and a timeout on any of them stops all
        /// connections. The catenary is computed only while all three are connected and the water
        /// depth box holds a number.
        /// </summary>
        private void scktreadertimer_Tick(object sender, EventArgs e)
        {
            // Returns until the wait timer has fired once, so nothing is polled in the first
            // seconds after connecting.
            if (WaitConnectionTimer.Enabled == true)
            {
                commLogForm.AddLog(".");
                toolStripStatusLabel1.Text += ".";
                return;
            }

            //GPS
            int pullingstatus = tcp_GPS.InputPulling();
            // Status 1 turns the lamp green, and -1 is a timeout that stops every connection; any
            // other value leaves the lamp as it is.
            if (pullingstatus == 1) //1 - igual ou maior q 1
            {
                gpsstatuspnl.BackColor = Color.Green;
            }
            else if (pullingstatus == -1) //-1 - igual 0
            {
                gpsstatuspnl.BackColor = Color.Red;
                StopAllCons();
                commLogForm.AddLog("GPS timed out.");
            }

            //GYRO
            pullingstatus = tcp_GYRO.InputPulling();
            if (pullingstatus == 1) //1 - igual ou maior q 1
            {
                gyrostatuspnl.BackColor = Color.Green;
            }
            else if (pullingstatus == -1) //-1 - igual 0
            {
                gyrostatuspnl.BackColor = Color.Red;
                StopAllCons();
                commLogForm.AddLog("GYRO timed out.");
            }

            //HIPAP
            pullingstatus = tcp_HIPAP.InputPulling();
            if (pullingstatus == 1)
            {
                hipapstatuspnl.BackColor = Color.Green;
            }
            else if (pullingstatus == -1) //-1 - igual 0
            {
                hipapstatuspnl.BackColor = Color.Red;
                StopAllCons();
                commLogForm.AddLog("HIPAP timed out.");
            }

            CatenaryResult results = new CatenaryResult();
            // Must run before `DrawCatenary`, which reads the sling length and water depth from
            // `Project`.
            UpdateProjectInUse();

            //Chamando o gráfico após leitura de dados do GPS e GYRO
            if (tcp_GPS.connected == true && tcp_GYRO.connected == true && tcp_HIPAP.connected == true && double.TryParse(txtbx_lda.Text, out _))
            {
                //conversão de coordenadas geodésicas para UTM
                var (x_gps, y_gps) = LatLonToUTM24S(tcp_GPS.lastgps_data.lat + double.Parse(Project.Gpsoffset_x), tcp_GPS.lastgps_data.lon + double.Parse(Project.Gpsoffset_y));

                // The GPS offsets are added to latitude and longitude in degrees before the UTM
                // conversion. The heading arrives in radians and is passed in degrees, and
                // `XYRelativoParaUTM` converts it back.
                var (x_hipap, y_hipap) = XYRelativoParaUTM(
                       x_gps, y_gps, // Ponto de referência no UTM
                       tcp_HIPAP.lasthipap_data.x, tcp_HIPAP.lasthipap_data.y, // Ponto dx e dy no sistema relativo
                       tcp_GYRO.lastgyro_data.true_radheading * 180.0 / Math.PI); // Ângulo em graus

                // Receber variáveis globais para indicadores CATENARY e ELEVATION
                // Determinando o X e Y da catenária
                // Deslocamento horizontal
                results.XTotal = DistanciaUTM(double.Parse(txtbx_rxf_e_utm.Text), double.Parse(txtbx_rxf_n_utm.Text), x_hipap, y_hipap);

                //Calcula o Y da catenária
                // Y = Profundidade lmapada - profundidade Transponder - Eslinga
                results.YSuspenso = double.Parse(txtbx_lda.Text) - tcp_HIPAP.lasthipap_data.depth - double.Parse(txtbx_slinglen.Text);

                // Usable length is the total minus the RxF KP: 2500 − 300 = 2200. Height is water
                // depth minus transponder depth minus sling: 1500 − 1200 − 20 = 280.
                results.ComprimentoTotal = double.Parse(txtbx_tot_len.Text);
                results.ComprimentoUtil = results.ComprimentoTotal - double.Parse(txtbx_rxf_kp.Text);
                results.DensidadeLinMedia = double.Parse(txtbx_tot_den.Text);

                //Plot catenary line
                if (tcp_GPS.lastgps_data.lat != 0 || tcp_GPS.lastgps_data.lon != 0 || tcp_GYRO.lastgyro_data.true_radheading != 0)
                {
                    // `DrawCatenary` returns the shared `catenaryResult` field, so from here
                    // `results` is that field. The tuple copies back the lengths and density it
                    // doesn't set, and the distance values written below also land in the object
                    // `snapshot` clones. When GPS and heading are all zero, `results` stays this
                    // local object and the catenary indicators show 0.00.
                    var tick = results;
                    results = DrawCatenary(results.XTotal, results.YSuspenso, results.ComprimentoUtil, results.DensidadeLinMedia);
                    (results.ComprimentoTotal, results.ComprimentoUtil, results.DensidadeLinMedia) = (tick.ComprimentoTotal, tick.ComprimentoUtil, tick.DensidadeLinMedia);

                }

                // Indicador de distancia em X entre BDS e Transponder:
                results.topxbds = DistanciaUTM(double.Parse(txtbx_bds_e_utm.Text), double.Parse(txtbx_bds_n_utm.Text), x_hipap, y_hipap);

                // Indicador de distancia em X entre TDP e Transponder:
                results.topxtdp = results.XSuspenso;
                // Indicador de distancia em X entre Moonpool (GPS) e Transponder:
                results.topxmoonpool = DistanciaUTM(x_hipap, y_hipap, x_gps, y_gps);

                // Atualizar os indicadores no formulário
                txtbx_theta.Text = $"{results.AnguloTopo:F2}";
                txtbx_actualmbr.Text = $"{results.RaioMinimoCurvatura:F2}";
                txtbx_slen.Text = $"{results.ComprimentoSuspenso:F2}";
                // The displayed laid length is total length minus the hanging arc, not
                // ComprimentoDeitado: with total 2500, KP 300 and arc 600 the box shows 1900,
                // while ComprimentoDeitado is 1600.
                txtbx_glen.Text = $"{(double.Parse(txtbx_tot_len.Text) - results.ComprimentoSuspenso):F2}";
                txtbx_horiten.Text = $"{results.TensaoHorizontal:F2}";
                txtbx_vertten.Text = $"{results.TensaoVertical:F2}";
                txtbx_totten.Text = $"{results.TensaoTotal:F2}";
                txtbx_catx.Text = (results.XSuspenso).ToString("F2");
                txtbx_caty.Text = (results.YSuspenso).ToString("F2");
                txtbx_cattopxbds.Text = (results.topxbds).ToString("F2");
                txtbx_cattopxtdp.Text = (results.topxtdp).ToString("F2");
                txtbx_cattopxmoonpool.Text = (results.topxmoonpool).ToString("F2");
                txtbx_depth.Text = $"{results.Profundidade:F2}";

                // Runs after the boxes are written, since it reads the angle and MBR back from
                // their text.
                AlarmChecker();
            }
        }

        #endregion

        #region Calculate position and reference system transformation

        /// <summary>
        /// Straight-line distance in the UTM plane: points (0, 0) and (3, 4) are 5 m apart.
        /// </summary>
        static double DistanciaUTM(double e1, double n1, double e2, double n2)
        {
            double deltaE = e2 - e1;
            double deltaN = n2 - n1;
            return Math.Sqrt(deltaE * deltaE + deltaN * deltaN);
        }

        /// <summary>
        /// Rotates a vessel-frame offset into easting and northing. At heading 0, xRel adds to
        /// northing and yRel to easting, so (10, 5) moves 5 m east and 10 m north. At heading 90,
        /// the same offset moves 10 m east and 5 m south.
        /// </summary>
        public static (double eUtm, double nUtm) XYRelativoParaUTM(
            double eRef, double nRef, // Ponto de referência no UTM
            double xRel, double yRel, // Ponto a ser convertido no sistema relativo
            double aproamentoGraus)   // Aproamento em graus (0 = norte)
        {
            // Converter graus para radianos
            double aproamentoRad = aproamentoGraus * (Math.PI / 180.0);

            // Calcula os deslocamentos em UTM
            double deltaE = xRel * Math.Sin(aproamentoRad) + yRel * Math.Cos(aproamentoRad);
            double deltaN = xRel * Math.Cos(aproamentoRad) - yRel * Math.Sin(aproamentoRad);

            // Nova coordenada UTM
            double eUtm = eRef + deltaE;
            double nUtm = nRef + deltaN;

            return (eUtm, nUtm);
        }

        /// <summary>
        /// Transverse Mercator series for WGS-84, fixed to zone 24's central meridian: 24·6 − 183 =
        /// −39°. Here `e` holds the squared first eccentricity and `e2` the squared second one. The
        /// scale factor is 0.9996, with a false easting of 500000 m. The 10000000 m false northing
        /// is always added, whatever the latitude's sign. A point on the equator at −39° gives
        /// easting 500000 and northing 10000000.
        /// </summary>
        public static (double easting, double northing) LatLonToUTM24S(double latitude, double longitude)
        {
            double lat = latitude * Math.PI / 180; // Converter latitude para radianos
            double lon = longitude * Math.PI / 180; // Converter longitude para radianos
            double lonOrigin = (24 * 6 - 183) * Math.PI / 180; // Central meridiano da Zona 24
            double e = 0.0066943799901413165;
            double e2 = e / (1 - e);
            double a = 6378137; //WGS-84

            double N = a / Math.Sqrt(1 - e * Math.Sin(lat) * Math.Sin(lat));
            double T = Math.Tan(lat) * Math.Tan(lat);
            double C = e2 * Math.Cos(lat) * Math.Cos(lat);
            double A = Math.Cos(lat) * (lon - lonOrigin);

            double M = a * ((1 - e / 4 - 3 * e * e / 64 - 5 * e * e * e / 256) * lat
                         - (3 * e / 8 + 3 * e * e / 32 + 45 * e * e * e / 1024) * Math.Sin(2 * lat)
                         + (15 * e * e / 256 + 45 * e * e * e / 1024) * Math.Sin(4 * lat)
                         - (35 * e * e * e / 3072) * Math.Sin(6 * lat));

            double easting = 0.9996 * N * (A + (1 - T + C) * Math.Pow(A, 3) / 6
                              + (5 - 18 * T + T * T + 72 * C - 58 * e2) * Math.Pow(A, 5) / 120) + 500000.0;

            double northing = 0.9996 * (M + N * Math.Tan(lat) * (A * A / 2
                              + (5 - T + 9 * C + 4 * C * C) * Math.Pow(A, 4) / 24
                              + (61 - 58 * T + T * T + 600 * C - 330 * e2) * Math.Pow(A, 6) / 720));
            northing += 10000000; // Hemisfério sul

            return (easting, northing);
        }

        #endregion

        #region Update form information

        /// <summary>
        /// Fires once, 3 s after a successful connect, because it disables itself; while it is
        /// enabled the reader tick returns early.
        /// </summary>
        private async void WaitConnectionTimer_Tick(object sender, EventArgs e)
        {
            commLogForm.AddLog("Connected");
            toolStripStatusLabel1.Text = "Connected";
            WaitConnectionTimer.Enabled = false;
        }

        private void Form1_Move(object sender, EventArgs e)
        {
            // Keeps the log window attached to the main window's right edge with 15 px of overlap.
            commLogForm.Left = this.Left + this.Width - 15;
            commLogForm.Top = this.Top;
        }

        /// <summary>
        /// Attached to all six riser length and density boxes. Only a blank P1 length is reset to
        /// "0"; another blank box makes the recalculation throw, and the status bar reports it.
        /// </summary>
        private void textBox1_Leave(object sender, EventArgs e)
        {
            if (string.IsNullOrWhiteSpace(txtbx_p1_len.Text))
            {
                txtbx_p1_len.Text = "0";
            }

            calc_total_len_and_ave_den();
        }

        private void calc_total_len_and_ave_den()
        {
            // The average density is weighted by length: 1000 m at 100 kg/m plus 500 m at 200 kg/m
            // gives 1500 m and 200000/1500 = 133.33. The divisor is the total text just written in
            // "F2" form. All-zero lengths give "NaN". Any unparsable box lands in the catch,
            // sometimes after the total length was already written.
            try
            {
                //Calcular comp total, densidade media
                if (chckbx_riserp2.Checked == true && chckbx_riserp3.Checked == true)
                {
                    txtbx_tot_len.Text = (Convert.ToDouble(txtbx_p1_len.Text) + Convert.ToDouble(txtbx_p2_len.Text) + Convert.ToDouble(txtbx_p3_len.Text)).ToString("F2");
                    txtbx_tot_den.Text = ((Convert.ToDouble(txtbx_p1_len.Text) * Convert.ToDouble(txtbx_p1_den.Text) + Convert.ToDouble(txtbx_p2_len.Text) * Convert.ToDouble(txtbx_p2_den.Text) + Convert.ToDouble(txtbx_p3_len.Text) * Convert.ToDouble(txtbx_p3_den.Text)) / Convert.ToDouble(txtbx_tot_len.Text)).ToString("F2");
                }
                else if (chckbx_riserp2.Checked == true && chckbx_riserp3.Checked == false)
                {
                    txtbx_tot_len.Text = (Convert.ToDouble(txtbx_p1_len.Text) + Convert.ToDouble(txtbx_p2_len.Text)).ToString("F2");
                    txtbx_tot_den.Text = ((Convert.ToDouble(txtbx_p1_len.Text) * Convert.ToDouble(txtbx_p1_den.Text) + Convert.ToDouble(txtbx_p2_len.Text) * Convert.ToDouble(txtbx_p2_den.Text)) / Convert.ToDouble(txtbx_tot_len.Text)).ToString("F2");
                }
                else if (chckbx_riserp2.Checked == false && chckbx_riserp3.Checked == false)
                {
                    // A single segment copies the texts as they are, without reformatting.
                    txtbx_tot_len.Text = txtbx_p1_len.Text;
                    txtbx_tot_den.Text = txtbx_p1_den.Text;
                }
            }
            catch
            {
                toolStripStatusLabel1.Text = "Verifique as informações dos tramos.";
            }

        }

        /// <summary>
        /// Shared by most numeric project boxes. A non-number only raises a message and returns
        /// focus to the box; the text stays as typed.
        /// </summary>
        private void TextBox_Leave(object sender, EventArgs e)
        {
            TextBox textBox = sender as TextBox;

            // Verifica se o valor no TextBox é um número
            if (!double.TryParse(textBox.Text, out _))
            {
                MessageBox.Show("Por favor, insira um valor numérico válido.", "Valor Inválido");
                textBox.Focus();
                textBox.SelectAll();
            }
        }

        #endregion

        #region Alarm/Warning/Red Zone Area:

        /// <summary>
        /// Time of the last automatic warning snapshot; MinValue means none yet, so the first check
        /// takes one at once.
        /// </summary>
        DateTime _ultimoAlerta = DateTime.MinValue;
        int _alertIntervalSeconds = 600; // 10 minutos

        /// <summary>
        /// Reads the shown angle and MBR after removing ASCII letters. "NaN" becomes an empty
        /// string, which fails to convert, so the value stays 9999 and never triggers. The limits
        /// are parsed outside any try, so the limit boxes must hold numbers.
        /// </summary>
        private void AlarmChecker()
        {
            double actualangle = 9999;
            double actualmbr = 9999;
            try
            {
                actualangle = Convert.ToDouble(System.Text.RegularExpressions.Regex.Replace(txtbx_theta.Text, "[A-Za-z]", ""));
            }
            catch
            {
            }
            try
            {
                actualmbr = Convert.ToDouble(System.Text.RegularExpressions.Regex.Replace(txtbx_actualmbr.Text, "[A-Za-z]", ""));
            }
            catch
            {
            }

            bool isangvalid = false;
            bool ismbrvalid = false;

            // A failed solve shows 0.00 in both boxes, and that case is skipped.
            if (actualangle != 0 || actualmbr != 0)
            {
                if (actualangle <= Convert.ToDouble(txtbx_mintopang.Text))
                {
                    isangvalid = true;
                    if (AlertTimer.Enabled == false)
                    {
                        AlertTimer.Enabled = true;
                    }
                    // A box whose back colour equals `SystemColors.Control` is taken as a new
                    // alert. This clears silent mode, takes a warning snapshot and restarts the
                    // 600 s window.
                    if (txtbx_theta.BackColor == SystemColors.Control)
                    {
                        issilentmode = false;
                        snapshot(true);
                        _ultimoAlerta = DateTime.Now;
                    }

                    txtbx_theta.BackColor = Color.IndianRed;
                    commLogForm.AddLog("Warning: Low catenary top angle - " + actualangle.ToString() + "°.");
                    //Captura Warning.
                    if ((DateTime.Now - _ultimoAlerta).TotalSeconds >= _alertIntervalSeconds)
                    {
                        // While the condition persists, a warning snapshot is taken once every 600
                        // s: at 0 s, then 600 s, then 1200 s, and so on.
                        _ultimoAlerta = DateTime.Now;
                        snapshot(true);
                    }
                }
                else
                {
                    txtbx_theta.BackColor = SystemColors.Window;
                }

                if (actualmbr <= Convert.ToDouble(txtbx_mbr.Text))
                {
                    ismbrvalid = true;
                    if (AlertTimer.Enabled == false)
                    {
                        AlertTimer.Enabled = true;
                    }
                    if (txtbx_actualmbr.BackColor == SystemColors.Control)
                    {
                        issilentmode = false;
                        snapshot(true);
                        _ultimoAlerta = DateTime.Now;
                    }

                    txtbx_actualmbr.BackColor = Color.IndianRed;
                    // Shares `_ultimoAlerta` with the angle check, so when both trip in the same
                    // tick, at most one snapshot is taken.
                    commLogForm.AddLog("Warning: Low MBR - " + actualmbr.ToString() + "m.");

                    //Captura Warning
                    if ((DateTime.Now - _ultimoAlerta).TotalSeconds >= _alertIntervalSeconds)
                    {
                        _ultimoAlerta = DateTime.Now;
                        snapshot(true);
                    }
                }
                else
                {
                    txtbx_actualmbr.BackColor = SystemColors.Window;
                }

                if (isangvalid == false && ismbrvalid == false)
                {
                    // Clearing happens only if the blink timer was running. Resetting
                    // `_ultimoAlerta` makes the next alarm snapshot immediately.
                    if (AlertTimer.Enabled == true)
                    {
                        txtbx_theta.BackColor = SystemColors.Window;
                        AlertTimer.Enabled = false;
                        _ultimoAlerta = DateTime.MinValue;
                        StopAlert();
                    }
                }
            }
        }

        /// <summary>
        /// Runs every 1000 ms while an alarm holds.
        /// </summary>
        private void AlertTimer_Tick(object sender, EventArgs e)
        {
            StartAlert();
        }

        /// <summary>
        /// Each tick plays the sound unless silenced and flips the label's visibility; `panel1`
        /// follows it, so the panel blinks 1 s red and 1 s normal.
        /// </summary>
        private void StartAlert()
        {

            btn_silenceAlert.Visible = true;
            pnl_alert.Visible = true;
            if (issilentmode == false)
            {
                using (var player = new SoundPlayer(Properties.Resources.Alert))
                {
                    player.Play();
                }
            }
            // Pisca o painel vermelho
            lbl_alert.Visible = !lbl_alert.Visible;
            panel1.BackColor = lbl_alert.Visible ? Color.Red : SystemColors.Control;
        }

        /// <summary>
        /// Hides every alert element and clears silent mode, so the next alarm sounds again.
        /// </summary>
        private void StopAlert()
        {
            AlertTimer.Enabled = false;
            lbl_alert.Visible = false;
            panel1.BackColor = SystemColors.Control;
            pnl_alert.Visible = false;
            btn_silenceAlert.Visible = false;
            issilentmode = false;
        }

        /// <summary>
        /// Only mutes the sound; the panel keeps blinking until the alarm clears.
        /// </summary>
        private void btn_silenceAlert_Click(object sender, EventArgs e)
        {
            if (AlertTimer.Enabled == true)
            {
                issilentmode = true;
            }
        }

        #endregion

        #region riser tramo

        /// <summary>
        /// Unchecking P2 also unchecks P3, which raises P3's own handler. A single click can
        /// therefore recompute the totals twice. The rule kept is that P3 checked implies P2
        /// checked.
        /// </summary>
        private void chckbx_riserp2_CheckedChanged(object sender, EventArgs e)
        {
            if (chckbx_riserp2.Checked == false)
            {
                chckbx_riserp2.Checked = false;
                chckbx_riserp3.Checked = false;
            }

            if (chckbx_riserp2.Checked == false)
            {
                txtbx_p2_len.Enabled = false;
                txtbx_p2_den.Enabled = false;
            }
            else
            {
                txtbx_p2_len.Enabled = true;
                txtbx_p2_den.Enabled = true;

            }
            if (chckbx_riserp3.Checked == false)
            {
                txtbx_p3_len.Enabled = false;
                txtbx_p3_den.Enabled = false;
            }
            else
            {
                txtbx_p3_len.Enabled = true;
                txtbx_p3_den.Enabled = true;
            }
            calc_total_len_and_ave_den();
        }

        /// <summary>
        /// Checking P3 checks P2 as well, which raises P2's handler before this one finishes.
        /// </summary>
        private void chckbx_riserp3_CheckedChanged(object sender, EventArgs e)
        {
            if (chckbx_riserp3.Checked == true)
            {
                chckbx_riserp2.Checked = true;
            }

            if (chckbx_riserp2.Checked == false)
            {
                txtbx_p2_len.Enabled = false;
                txtbx_p2_den.Enabled = false;
            }
            else
            {
                txtbx_p2_len.Enabled = true;
                txtbx_p2_den.Enabled = true;

            }
            if (chckbx_riserp3.Checked == false)
            {
                txtbx_p3_len.Enabled = false;
                txtbx_p3_den.Enabled = false;
            }
            else
            {
                txtbx_p3_len.Enabled = true;
                txtbx_p3_den.Enabled = true;
            }
            calc_total_len_and_ave_den();

        }

        #endregion

        #region Read/Write project

        /// <summary>
        /// Opens in the application folder, defaults to a .lannotro name and writes through
        /// `WriteProjectToFile`.
        /// </summary>
        private void saveProjectToolStripMenuItem_Click(object sender, EventArgs e)
        {
            using (var sfd = new SaveFileDialog())
            {
                sfd.InitialDirectory = AppDomain.CurrentDomain.BaseDirectory;
                sfd.Filter = "Projeto LANNOTRO (*.lannotro)|*.lannotro";
                sfd.DefaultExt = "lannotro";
                sfd.AddExtension = true;
                sfd.FileName = "NovoProjeto.lannotro";
                sfd.Title = "Salvar Projeto";

                if (sfd.ShowDialog() == DialogResult.OK)
                {
                    string projetoPath = sfd.FileName;
                    WriteProjectToFile(projetoPath);
                    MessageBox.Show("Projeto salvo em:\n" + projetoPath, "Projeto salvo",
                                    MessageBoxButtons.OK, MessageBoxIcon.Information);
                }
            }
        }

        /// <summary>
        /// Any exception from `ReadProjectFromFile`, such as `bool.Parse` on a bad checked value,
        /// propagates out of this handler.
        /// </summary>
        private void openProjectToolStripMenuItem_Click(object sender, EventArgs e)
        {
            using (var ofd = new OpenFileDialog())
            {
                ofd.InitialDirectory = AppDomain.CurrentDomain.BaseDirectory;
                ofd.Filter = "Projeto LANNOTRO (*.lannotro)|*.lannotro";
                ofd.DefaultExt = "lannotro";
                ofd.Title = "Abrir Projeto";
                ofd.CheckFileExists = true;
                ofd.CheckPathExists = true;

                if (ofd.ShowDialog() == DialogResult.OK)
                {
                    string projetoPath = ofd.FileName;
                    ReadProjectFromFile(projetoPath);
                }
            }
        }

        /// <summary>
        /// The refit happens at the next successful draw, normally the next tick while connected,
        /// not at once.
        /// </summary>
        private void btn_ZoomFit_Click(object sender, EventArgs e)
        {
            ignorezoomchange = true;
        }

        #endregion

        /// <summary>
        /// The label auto-sizes with the digit count and is centred again: a 46 px panel and a 13
        /// px label give Left 16.
        /// </summary>
        private void lbl_snapcounter_TextChanged(object sender, EventArgs e)
        {
            lbl_snapcounter.Left = (pnl_snapcounter.Width - lbl_snapcounter.Width) / 2;
            lbl_snapcounter.Top = (pnl_snapcounter.Height - lbl_snapcounter.Height) / 2;
        }

        /// <summary>
        /// "No" is the default button, so pressing Enter keeps the snapshots.
        /// </summary>
        private void clearSnapReportToolStripMenuItem_Click(object sender, EventArgs e)
        {
            var result = MessageBox.Show("All snapshots will be deleted. Do you want to proceed?",
                             "Confirmation",
                             MessageBoxButtons.YesNo,
                             MessageBoxIcon.Warning,
                             MessageBoxDefaultButton.Button2);

            if (result == DialogResult.Yes)
            {
                _snapshots.Clear();
                lbl_snapcounter.Text = "0";
                MessageBox.Show("Action executed successfully.", "Information");
            }
        }

        #region Save Snapshot Report

        /// <summary>
        /// The PDF title is `Project.Proj_name` as last copied by `UpdateProjectInUse`.
        /// </summary>
        private void saveSnapReportToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (_snapshots.Count == 0)
            {
                MessageBox.Show("No snapshots to export.", "Information",
                                MessageBoxButtons.OK, MessageBoxIcon.Information);
                return;
            }
            ExportSnapshotsReport(Project.Proj_name, _snapshots);
        }

        /// <summary>
        /// Short labels for the PDF parameter table; a property without an entry is shown under its
        /// own name.
        /// </summary>
        static Dictionary<string, string> ProjectColumnTitles = new Dictionary<string, string>
        {
            { nameof(Project.MinTopAngle), "Min.Top.Ang." },
            { nameof(Project.Mbr), "MBR" },
            { nameof(Project.Rxf_n), "RxF N" },
            { nameof(Project.Rxf_e), "RxF E" },
            { nameof(Project.Rxf_kp), "RxF KP" },
            { nameof(Project.Bds_n), "BDS N" },
            { nameof(Project.Bds_e), "BDS E" },
            { nameof(Project.Bds_depth), "BDS Depth" },
            { nameof(Project.Sling_len), "Sling Len." },
            { nameof(Project.Water_depth), "Water Depth" },
            { nameof(Project.Transp_name), "Transponder" },
        };

        /// <summary>
        /// Labels for the PDF results table, which uses six of these; the CSV header uses the raw
        /// property names.
        /// </summary>
        static Dictionary<string, string> ColumnTitles = new Dictionary<string, string>
        {
            { nameof(CatenaryResult.AnguloTopo), "Top Ang." },
            { nameof(CatenaryResult.RaioMinimoCurvatura), "MBR" },
            { nameof(CatenaryResult.ComprimentoSuspenso), "Cat.Len." },
            { nameof(CatenaryResult.ComprimentoDeitado), "Laid Len." },
            { nameof(CatenaryResult.TensaoHorizontal), "H.Ten." },
            { nameof(CatenaryResult.TensaoVertical), "V.Ten." },
            { nameof(CatenaryResult.TensaoTotal), "Tot.Ten." },
            { nameof(CatenaryResult.XSuspenso), "Cat.X" },
            { nameof(CatenaryResult.YSuspenso), "Cat.Y" },
            { nameof(CatenaryResult.ComprimentoTotal), "Tot.Len." },
            { nameof(CatenaryResult.DensidadeLinMedia), "Lin.ρ" },
            { nameof(CatenaryResult.topxbds), "Top X BDS" },
            { nameof(CatenaryResult.topxtdp), "Top X TDP" },
            { nameof(CatenaryResult.topxmoonpool), "Top X Mpool" },
            { nameof(CatenaryResult.Profundidade), "Depth" }
        };

        /// <summary>
        /// Gera um PDF e um CSV de relatório de snapshots de catenária.
        /// </summary>
        /// <param name="projectName">Nome exibido no título do PDF e do CSV</param>
        /// <param name="snapshots">Lista de snapshots a serem exportados</param>
        public void ExportSnapshotsReport(string projectName, List<CatenarySnapshot> snapshots)
        {
            // The menu already checks for an empty list, so this throw guards other callers.
            if (snapshots == null || snapshots.Count == 0)
                throw new InvalidOperationException("Não há snapshots para exportar.");

            // 1) Pergunta ao usuário onde salvar o PDF
            string defaultFileName = $"{DateTime.Now:yyyyMMdd_HHmmss}_CatenaryReport";
            using (var dlg = new SaveFileDialog
            {
                Title = "Salvar relatório de catenária",
                Filter = "PDF (*.pdf)|*.pdf",
                DefaultExt = "pdf",
                AddExtension = true,
                FileName = defaultFileName
            })
            {
                if (dlg.ShowDialog() != DialogResult.OK)
                    return;

                string pdfPath = dlg.FileName;
                 // The CSV goes beside the PDF with the same base name, so "Report.pdf" gives
                 // "Report.csv". It is written first, so it exists even if the PDF step fails.
                 string csvPath = Path.Combine(
                        Path.GetDirectoryName(pdfPath),
                            Path.GetFileNameWithoutExtension(pdfPath))
                     + ".csv";

                // 2) Gera o CSV usando a lista de snapshots
                GenerateCsv(snapshots, csvPath);

                // 3) Gera o PDF usando o caminho escolhido
                GeneratePdf(projectName, snapshots, pdfPath);

            }
        }

        private void GeneratePdf(string projectName, List<CatenarySnapshot> snapshots, string pdfPath)
        {
            byte[] softwarelogoBytes;
            byte[] qtzlogoBytes;
            // QuestPDF needs a license type set before a document is generated.
            QuestPDF.Settings.License = QuestPDF.Infrastructure.LicenseType.Community;

            using (var imgms = new MemoryStream())
            {
                // Resource bitmaps are re-encoded to PNG bytes, which the QuestPDF image calls
                // below take.
                var bitmapq = Properties.Resources.lannotroLogo_T;
                bitmapq.Save(imgms, System.Drawing.Imaging.ImageFormat.Png);
                qtzlogoBytes = imgms.ToArray();
            }

            using (var ms = new MemoryStream())
            {
                var bitmap = Properties.Resources.autocatlogo_T;
                bitmap.Save(ms, System.Drawing.Imaging.ImageFormat.Png); // ou Jpeg
                softwarelogoBytes = ms.ToArray();
            }

            var document = Document.Create(container =>
            {
                container.Page(page =>
                {
                    page.Size(PageSizes.A4);
                    page.Margin(30);
                    page.DefaultTextStyle(x => x.FontSize(9));

                    // Cabeçalho
                    page.Header().Row(row =>
                    {
                        row.ConstantItem(120).AlignLeft().Image(softwarelogoBytes).FitWidth();
                    });

                    // Rodapé
                    page.Footer().Row(row =>
                    {
                        row.RelativeItem();
                        row.RelativeItem().AlignCenter().Text(text =>
                        {
                            // The footer date always uses the pt-BR day/month order, whatever the
                            // thread culture.
                            text.Span(DateTime.Now.ToString("dd/MM/yyyy HH:mm", new CultureInfo("pt-BR")));
                            text.Span("   |   ");
                            text.CurrentPageNumber();
                            text.Span("/");
                            text.TotalPages();
                        });
                        row.RelativeItem().AlignRight().Height(30).Image(qtzlogoBytes);
                    });

                    // Conteúdo
                    page.Content().Column(column =>
                    {
                        // ─── Título do projeto ─────────────────────────────────────────
                        column.Item().Text(projectName)
                                  .FontSize(18).Bold().AlignCenter();

                        // ─── Linha horizontal separadora ───────────────────────────────
                        column.Item().PaddingVertical(8).LineHorizontal(1);

                        // ─── Título seção Project Parameters ────────────────────────────
                        column.Item().Text("Project Parameters")
                                  .FontSize(12).Bold();
                        column.Item().PaddingBottom(5); // espaço antes da tabela

                        // ─── Tabela Compact de Parâmetros ───────────────────────────────
                        // Defina aqui as propriedades que quer exibir (ordem importa):
                        string[] allowed = new[] {
                            "MinTopAngle","Mbr","Rxf_n","Rxf_e", "Rxf_kp","Bds_n","Bds_e",
                            "Bds_depth","Sling_len","Water_depth","Transp_name"
                        };
                        // Needs the `Project` values as public static properties. Column order
                        // follows what `GetProperties` returns; the `allowed` array only decides
                        // which names pass.
                        var projectProps = typeof(Project)
                            .GetProperties(BindingFlags.Public | BindingFlags.Static)
                            .Where(p => allowed.Contains(p.Name))
                            .ToList();

                        // Número total de blocos
                        int totalProps = projectProps.Count;
                        // Properties are laid out in blocks of five rows, each block a label
                        // column and a value column. With 11 properties this gives 3 blocks and 6
                        // columns.
                        int blocks = (int)Math.Ceiling(totalProps / (double)5);

                        column.Item().Table(table =>
                        {
                            // definir colunas alternadas
                            table.ColumnsDefinition(cols =>
                            {
                                for (int b = 0; b < blocks; b++)
                                {
                                    cols.RelativeColumn(1);
                                    cols.RelativeColumn(1);
                                }
                            });

                            // preencher linha a linha, bloco a bloco
                            for (int r = 0; r < 5; r++)
                            {
                                for (int b = 0; b < blocks; b++)
                                {
                                    // Fills column-major: row 0 holds properties 0, 5 and 10, and
                                    // row 4 holds 4, 9 and an empty pair.
                                    int idx = b * 5 + r;
                                    if (idx < projectProps.Count)
                                    {
                                        var p = projectProps[idx];
                                        // These values are strings; `FormatValue` shows numeric
                                        // ones with two decimals, so "1500" appears as "1500.00".
                                        var valObj = p.GetValue(null);

                                        // título em negrito
                                        string title = ProjectColumnTitles.TryGetValue(p.Name, out var t) ? t : p.Name;
                                        table.Cell().Text(title).Bold().FontSize(8);
                                        table.Cell().Text(FormatValue(valObj)).FontSize(8).AlignCenter();
                                    }
                                    else
                                    {
                                        // célula vazia
                                        table.Cell().Text("");
                                        // Empty pairs are still emitted, because QuestPDF fills
                                        // cells in order and a missing pair would shift every
                                        // later cell.
                                        table.Cell().Text("");
                                    }
                                }
                            }
                        });

                        // ─── Espaço antes da tabela de resultados ───────────────────────
                        column.Item().PaddingVertical(10);

                        column.Item().Text("Catenary States")
                                  .FontSize(12).Bold();
                        column.Item().PaddingBottom(10); // espaço antes da tabela

                        column.Item().Table(table =>
                        {
                            // Itens com nome da property a ser utilizada
                            var properties = typeof(CatenaryResult).GetProperties()
                                .Where(p => p.Name == nameof(CatenaryResult.AnguloTopo) ||
                                            p.Name == nameof(CatenaryResult.RaioMinimoCurvatura) ||
                                            p.Name == nameof(CatenaryResult.topxbds) ||
                                            p.Name == nameof(CatenaryResult.topxtdp) ||
                                            p.Name == nameof(CatenaryResult.topxmoonpool) ||
                                            p.Name == nameof(CatenaryResult.Profundidade))
                                .ToArray();

                            // Colunas (um # + cada propriedade)
                            table.ColumnsDefinition(columns =>
                            {
                                // A fixed 35-point index column, then one equal-width column for
                                // each of the six properties.
                                columns.ConstantColumn(35); // centraliza o #
                                foreach (var p in properties)
                                {
                                    columns.RelativeColumn(1);
                                }
                            });

                            // Cabeçalho
                            table.Header(header =>
                            {
                                // primeiro o contador
                                header.Cell().Text("#").Bold().AlignCenter();

                                // depois cada coluna, centralizada
                                foreach (var p in properties)
                                {
                                    string title = ColumnTitles.TryGetValue(p.Name, out var t) ? t : p.Name;
                                    header.Cell().Text(title).Bold().FontSize(8).AlignCenter();
                                }
                            });

                            // Linhas de dados
                            for (int i = 0; i < snapshots.Count; i++)
                            {
                                // One row per snapshot, numbered from 1 to match the "Snapshot N"
                                // headings later.
                                var result = snapshots[i].Results;
                                // coluna do contador, também centralizada
                                table.Cell().Text((i + 1).ToString()).AlignCenter();

                                foreach (var p in properties)
                                {
                                    var value = p.GetValue(result);
                                    table.Cell()
                                         .Text(FormatValue(value))
                                         .FontSize(8)
                                         .AlignCenter();
                                }
                            }
                        });


                        // ─── Seção de snapshots ───────────────────────────────────────
                        // Quebra de página antes de entrar nos Snapshots
                        column.Item().PageBreak();

                        for (int i = 0; i < snapshots.Count; i++)
                        {
                            var snap = snapshots[i];
                            column.Item().Text($"Snapshot {i + 1}").Bold().FontSize(12);
                            column.Item().PaddingBottom(5);
                            // An empty image is skipped, and the heading and note still print.
                            if (snap.PlotImage != null && snap.PlotImage.Length > 0)
                            {
                                column.Item().Image(snap.PlotImage).FitWidth();
                            }
                            if (!string.IsNullOrWhiteSpace(snap.UserNote))
                            {
                                column.Item().PaddingTop(5).Text("Note: " + snap.UserNote).Italic();
                            }
                            // Quebra de página entre os itens do Snapshot
                            if (i < snapshots.Count - 1)
                                column.Item().PageBreak();
                        }
                    });
                });
            });

            // Writes the file at the chosen path.
            document.GeneratePdf(pdfPath);
        }

        // 3) Função auxiliar para convertr valor p/ string culturalmente invariante
        static string FormatValue(object value)
        {
            // Numbers get two decimals in invariant form. A string becomes two decimals only if it
            // parses as a number under the current thread culture, so "True" and names pass
            // through unchanged.
            if (value == null) return "";
            switch (value)
            {
                case double d:
                    return d.ToString("F2", CultureInfo.InvariantCulture);
                case float f:
                    return f.ToString("F2", CultureInfo.InvariantCulture);
                case decimal m:
                    return m.ToString("F2", CultureInfo.InvariantCulture);
                case string s:
                    // tenta converter string numérica para formato invariant
                    if (double.TryParse(s, out var parsed))
                        return parsed.ToString("F2", CultureInfo.InvariantCulture);
                    break;
            }
            return value.ToString();
        }

        /// <summary>
        /// Gera um arquivo CSV contendo os resultados de cada snapshot.
        /// </summary>
        /// <param name="snapshots">Lista de capturas de catenária a serem exportadas.</param>
        /// <param name="csvPath">Caminho completo (incluindo nome e extensão) onde o CSV será salvo.</param>
        private void GenerateCsv(List<CatenarySnapshot> snapshots, string csvPath)
        {
            // Reflete sobre as propriedades da classe de resultados para gerar colunas automaticamente
            var props = typeof(CatenaryResult).GetProperties();

            // Cria (ou sobrescreve) o arquivo CSV
            using (var writer = new StreamWriter(csvPath, append: false, Encoding.UTF8))
            {
                // Cabeçalho: “Snapshot” + nome de cada propriedade da catenária
                writer.Write("Snapshot;");
                // Columns follow the order `GetProperties` returns, separated by ";". The values
                // use full invariant precision rather than two decimals, and `Encoding.UTF8`
                // writes a byte-order mark first.
                writer.WriteLine(string.Join(";", props.Select(p => p.Name)));

                // Linhas de dados: índice do snapshot + valor de cada propriedade formatado em invariant
                for (int i = 0; i < snapshots.Count; i++)
                {
                    var result = snapshots[i].Results;
                    var vals = props
                        .Select(p => Convert.ToString(p.GetValue(result), CultureInfo.InvariantCulture));

                    writer.Write($"{i + 1};");
                    writer.WriteLine(string.Join(";", vals));
                }
            }
        }

        #endregion

        #region Check license

        /// <summary>
        /// Reads a text file from the roaming application-data folder. It takes the number before
        /// the first comma and turns it into a date with `InverseIdia`, then allows 365 days from
        /// that date. For example, 100 days later 265 remain, which passes, and 366 days later −1
        /// remains, which fails. A missing file, no comma, or a comma at position 0 fails. Any
        /// exception also returns false.
        /// </summary>
        private static bool Verifydll()
        {
            // Caminho da DLL
            string caminho = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData);
            caminho = Path.Combine(caminho, "msupgrt.dll");
            try
            {
                // Verifica se o arquivo existe
                if (File.Exists(caminho))
                {
                    // Lê o conteúdo inteiro do arquivo (assumindo que seja texto)
                    string conteudo = File.ReadAllText(caminho);

                    // Encontra a posição da vírgula
                    int indiceVirgula = conteudo.IndexOf(',');

                    // Tenta converter o número inicial para double
                    if (indiceVirgula > 0 && double.TryParse(conteudo.Substring(0, indiceVirgula), out double numero))
                    {
                        DateTime date = InverseIdia(numero);
                        // Compara com a data atual
                        TimeSpan diferenca = DateTime.Now - date;
                        int remainingDays = 365 - diferenca.Days;
                        Console.WriteLine($"Última validação em {date.ToString("dd/MM/yy")}. {remainingDays} dias para expiração.");
                        if (remainingDays >= 0)
                        {
                            return true;
                        }
                        else
                        {
                            Console.WriteLine("Licença expirada.");
                            return false; 
                        }
                    }
                    else
                    {
                        Console.WriteLine("Erro ao processar o conteúdo do arquivo.");
                        return false; 
                    }
                }
                else
                {
                    Console.WriteLine("Arquivo não encontrado.");
                    return false;
                }
            }
            catch (Exception ex)
            {
                Console.WriteLine("Erro ao abrir o arquivo: " + ex.Message);
                return false; 
            }
        }

        /// <summary>
        /// Splits the value into whole and fractional parts. The whole part over 365.25 gives the
        /// year, and the remainder over 30.6 gives the month. The month is then stepped back one,
        /// and a non-positive month wraps to the previous year. The leftover plus one is the day,
        /// and the fraction is added as part of a day. A day past the end of its month makes the
        /// `DateTime` constructor throw, and `Verifydll`'s catch then returns false.
        /// </summary>
        private static DateTime InverseIdia(double idia)
        {
            // Passo 1: Separar a parte inteira e a parte decimal
            int valorInteiro = (int)idia;
            double decimalParte = idia - valorInteiro;

            // Passo 2: Calcular ano, mês e dia a partir da parte inteira
            int year = (int)(valorInteiro / 365.25);
            valorInteiro -= (int)(365.25 * year);

            int month = (int)(valorInteiro / 30.6);
            valorInteiro -= (int)(30.6 * month);

            month--; // Não pode ser negativo

            if (month <= 0)
            {
                month += 12;
                year--;
            }

            int day = valorInteiro + 1;

            // Passo 3: Criar o DateTime a partir da parte inteira
            DateTime date = new DateTime(year, month, day);

            // Passo 4: Adicionar a parte decimal ao DateTime
            date = date.AddDays(decimalParte); // Adiciona dias completos e fração de dia

            return date;
        }

        /// <summary>
        /// Builds a number from the current date. The month is moved up by one, and months that end
        /// below 4 are pushed up by 12 with the year lowered by one, before the weighted sum is
        /// taken.
        /// </summary>
        static double idia()
        {
            DateTime actualdate = DateTime.Now;
            int month1 = actualdate.Month + 1;
            int year1 = actualdate.Year;
            int day1 = actualdate.Day;

            if (month1 < 4)
            {
                month1 = month1 + 12;
                year1 = year1 - 1;
            }

            return 366.25 * year1 + 30.6 * month1 + day1;
        }
        #endregion

        #region form operation

        private void exitToolStripMenuItem_Click(object sender, EventArgs e)
        {
            this.Close();
        }
        #endregion


    }
}
