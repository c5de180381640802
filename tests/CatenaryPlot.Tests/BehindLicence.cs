using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Reflection;
using System.Runtime.ExceptionServices;
using System.Runtime.Serialization;
using System.Text;
using System.Threading;
using System.Windows.Forms;
using OxyPlot;
using OxyPlot.Annotations;
using OxyPlot.Axes;
using OxyPlot.Series;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace CatenaryPlot.Tests
{
    /// <summary>
    /// The program's code behind its licence check. Frm_Main's constructor ends the process when
    /// the check fails, and no licence is made here, so the main window is built as that
    /// constructor leaves it after the check: its field values, InitializeComponent, the comm log,
    /// the configuration and the plot. All window work runs on one UI thread, as in the program.
    /// </summary>
    public abstract class BehindLicence
    {
        /// <summary>The application data folder of the tests: Config.json goes below it.</summary>
        protected static readonly string Home = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "home");
        private static readonly Control marshal;

        static BehindLicence()
        {
            if (Directory.Exists(Home)) Directory.Delete(Home, true);
            Directory.CreateDirectory(Home);
            // Mono takes the roaming application data folder from XDG_CONFIG_HOME.
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Home);
            Control created = null;
            var ready = new ManualResetEventSlim();
            var thread = new Thread(() =>
            {
                created = new Control();
                created.CreateControl();
                ready.Set();
                Application.Run();
            }) { IsBackground = true };
            thread.SetApartmentState(ApartmentState.STA);
            thread.Start();
            ready.Wait();
            marshal = created;
        }

        protected static void Ui(Action action)
        {
            Exception failure = null;
            marshal.Invoke((MethodInvoker)(() => { try { action(); } catch (Exception e) { failure = e; } }));
            if (failure != null) ExceptionDispatchInfo.Capture(failure is TargetInvocationException t ? t.InnerException : failure).Throw();
        }

        protected static T Ui<T>(Func<T> func)
        {
            T result = default;
            Ui(() => { result = func(); });
            return result;
        }

        protected static object Call(object target, string method, params object[] args)
        {
            var type = target as Type ?? target.GetType();
            var info = type.GetMethod(method, BindingFlags.Instance | BindingFlags.Static | BindingFlags.Public | BindingFlags.NonPublic);
            return info.Invoke(target is Type ? null : target, args);
        }

        protected static T Get<T>(object target, string field) =>
            (T)target.GetType().GetField(field, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public).GetValue(target);

        protected static void Set(object target, string field, object value) =>
            target.GetType().GetField(field, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public).SetValue(target, value);

        /// <summary>Closes the windows that an earlier test left open, then builds a main window.</summary>
        protected static Frm_Main MainWindow() => Ui(() =>
        {
            foreach (var open in new List<Form>(Application.OpenForms.Cast())) open.Close();
            Frm_Main.UpperPointsColetion.Clear();
            var frm = (Frm_Main)FormatterServices.GetUninitializedObject(typeof(Frm_Main));
            // The field initializers of Frm_Main, then the base constructor.
            Set(frm, "Program_version", Config.AppName + " - " + Config.Version);
            Set(frm, "tcp_GPS", new TCPcomSingle());
            Set(frm, "tcp_GYRO", new TCPcomSingle());
            Set(frm, "tcp_HIPAP", new TCPcomSingle());
            Set(frm, "ignorezoomchange", true);
            Set(frm, "_snapshots", new List<Frm_Main.CatenarySnapshot>());
            Set(frm, "_catenaryLock", new object());
            Set(frm, "_ultimoAlerta", DateTime.MinValue);
            Set(frm, "_alertIntervalSeconds", 600);
            typeof(Form).GetConstructor(Type.EmptyTypes).Invoke(frm, null);
            Call(frm, "InitializeComponent");

            // The constructor's steps after the licence check.
            var commLog = new Frm_CommLog();
            commLog.Show();
            Set(frm, "commLogForm", commLog);
            Config.CheckPath();
            var culture = (CultureInfo)CultureInfo.InvariantCulture.Clone();
            Thread.CurrentThread.CurrentCulture = culture;
            Thread.CurrentThread.CurrentUICulture = culture;
            Call(frm, "ReadConfigFromFile");
            Call(frm, "LoadConfig", Get<TCPcomSingle>(frm, "tcp_GPS"), Get<TCPcomSingle>(frm, "tcp_GYRO"), Get<TCPcomSingle>(frm, "tcp_HIPAP"));
            Call(frm, "calc_total_len_and_ave_den");
            var model = new PlotModel { Title = "Real-time Catenary", Background = OxyColors.White };
            model.Axes.Add(new LinearAxis { Position = AxisPosition.Bottom });
            model.Axes.Add(new LinearAxis { Position = AxisPosition.Left });
            var series = new object[] {
                new LineSeries { Color = OxyColors.Green, StrokeThickness = 3 }, new LineSeries { Color = OxyColors.BlueViolet },
                new LineSeries { Color = OxyColors.Red }, new ScatterSeries { MarkerType = MarkerType.Square, MarkerSize = 3 } };
            string[] names = { "_catenarylineSeries", "_groundlineSeries", "_slingSeries", "_markerSeries" };
            for (int i = 0; i < names.Length; i++)
            {
                Set(frm, names[i], series[i]);
                model.Series.Add((Series)series[i]);
            }
            var waterline = new LineAnnotation { Type = LineAnnotationType.Horizontal, Y = 0 };
            var seabed = new LineAnnotation { Type = LineAnnotationType.Horizontal, Y = -10 };
            model.Annotations.Add(waterline);
            model.Annotations.Add(seabed);
            Set(frm, "_waterline", waterline);
            Set(frm, "_seabed", seabed);
            Set(frm, "_model", model);
            var plotView = new OxyPlot.WindowsForms.PlotView { Dock = DockStyle.Fill };
            Get<Panel>(frm, "pnl_graph").Controls.Add(plotView);
            plotView.Model = model;
            Set(frm, "plotView", plotView);
            frm.Show();
            return frm;
        });

        protected static TextBox Box(Frm_Main frm, string name) => Get<TextBox>(frm, name);

        /// <summary>Fills the project boxes of the main window as an operator types them.</summary>
        protected static void Enter(Frm_Main frm, params (string box, string text)[] values) => Ui(() =>
        {
            foreach (var (box, text) in values) Box(frm, box).Text = text;
            Call(frm, "calc_total_len_and_ave_den");
        });

        protected static void WriteConfig(string key, string value) => JsonManager.JsonDataWriter(value, Config.ConfigPath, key);

        protected static string NmeaChecksum(string body)
        {
            int sum = 0;
            foreach (char ch in body) sum ^= ch;
            return "$" + body + "*" + sum.ToString("X2") + "\r\n";
        }
    }

    internal static class FormCollectionExtensions
    {
        public static IEnumerable<Form> Cast(this FormCollection forms)
        {
            foreach (Form form in forms) yield return form;
        }
    }

    /// <summary>A sensor on 127.0.0.1 at a free port: it accepts one client and sends it what a test gives.</summary>
    public sealed class SensorListener : IDisposable
    {
        private readonly TcpListener listener = new TcpListener(IPAddress.Loopback, 0);
        private TcpClient client;

        public SensorListener()
        {
            listener.Start();
            listener.BeginAcceptTcpClient(ar => { try { client = listener.EndAcceptTcpClient(ar); } catch (ObjectDisposedException) { } }, null);
        }

        public int Port => ((IPEndPoint)listener.LocalEndpoint).Port;

        public void Send(string text)
        {
            for (int i = 0; client == null && i < 200; i++) Thread.Sleep(10);
            var bytes = Encoding.UTF8.GetBytes(text);
            client.GetStream().Write(bytes, 0, bytes.Length);
        }

        public void Dispose()
        {
            client?.Close();
            listener.Stop();
        }
    }
}

namespace CatenaryPlot.Tests
{
    /// <summary>
    /// The three sensors of a run: the configuration points the program at them, Connect joins
    /// them, and each sends one telegram before the reader's tick.
    /// </summary>
    public abstract class WithSensors : BehindLicence
    {
        protected const double Lat = -22.0, Lon = -39.5;
        protected readonly SensorListener Gps = new SensorListener(), Gyro = new SensorListener(), Hipap = new SensorListener();

        protected WithSensors()
        {
            Config.CheckPath();
            WriteConfig("GPS_port", Gps.Port.ToString());
            WriteConfig("GYRO_port", Gyro.Port.ToString());
            WriteConfig("Hipap_port", Hipap.Port.ToString());
        }

        /// <summary>
        /// Types a project whose RxF lies 2000 m west of the transponder, seen 50 m ahead of the
        /// GPS antenna on a heading of 90°: water depth 1500 m, transponder at 300 m, sling 15 m,
        /// 2500 m of riser at 100 kg/m.
        /// </summary>
        protected static void TypeProject(Frm_Main frm)
        {
            var (e, n) = Frm_Main.LatLonToUTM24S(Lat, Lon);
            Enter(frm, ("txtbx_rxf_e_utm", (e + 50 - 2000).ToString("R")), ("txtbx_rxf_n_utm", n.ToString("R")), ("txtbx_rxf_kp", "0"),
                ("txtbx_bds_e_utm", (e + 50 - 1000).ToString("R")), ("txtbx_bds_n_utm", n.ToString("R")), ("txtbx_lda", "1500"),
                ("txtbx_slinglen", "15"), ("txtbx_p1_len", "2500"), ("txtbx_p1_den", "100"), ("txtbx_transpname", "B01"),
                ("txtbx_mintopang", "0"), ("txtbx_mbr", "0"));
        }

        protected void Connect(Frm_Main frm)
        {
            Ui(() => Call(frm, "btn_connect_Click", null, EventArgs.Empty));
            Assert.Equal("Disconnect", Ui(() => Get<Button>(frm, "btn_connect").Text));
        }

        /// <summary>Sends one telegram of each sensor and runs the reader's tick once they have arrived.</summary>
        protected void Tick(Frm_Main frm, string hipap = "PSIMSSB,120000.00,B01,A,,C,H,M,50.00,0.00,300.00,0.5,N,,")
        {
            Gps.Send(NmeaChecksum("GPGGA,120000.00,2200.000000,S,03930.000000,W,1,12,0.8,0.0,M,0.0,M,,"));
            Gyro.Send(NmeaChecksum("HETHS,90.00,A"));
            Hipap.Send(NmeaChecksum(hipap));
            foreach (var name in new[] { "tcp_GPS", "tcp_GYRO", "tcp_HIPAP" })
            {
                var con = Get<TCPcomSingle>(frm, name);
                for (int i = 0; con.tcpclient.Available == 0 && i < 200; i++) Thread.Sleep(10);
            }
            Ui(() =>
            {
                Call(frm, "WaitConnectionTimer_Tick", null, EventArgs.Empty);
                Call(frm, "scktreadertimer_Tick", null, EventArgs.Empty);
            });
        }

        protected Frm_Main Solved()
        {
            var frm = MainWindow();
            TypeProject(frm);
            Connect(frm);
            // The first tick polls before it takes the transponder name from the window, as in
            // the program, so the HiPAP fix counts from the second one on.
            Tick(frm);
            Tick(frm);
            return frm;
        }
    }
}
