using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using Xunit;

namespace CatenaryPlot.Tests
{
    public class SensorTests : WithSensors, IDisposable
    {
        public void Dispose()
        {
            Gps.Dispose();
            Gyro.Dispose();
            Hipap.Dispose();
        }

        [Fact]
        public void Connect_and_tick_read_the_three_sensors_and_solve_the_catenary()
        {
            var frm = Solved();
            var gps = Get<TCPcomSingle>(frm, "tcp_GPS").lastgps_data;
            Assert.Equal(-22.0, gps.lat, 9);
            Assert.Equal(-39.5, gps.lon, 9);
            Assert.Equal(Math.PI / 2, Get<TCPcomSingle>(frm, "tcp_GYRO").lastgyro_data.true_radheading, 9);
            var hipap = Get<TCPcomSingle>(frm, "tcp_HIPAP").lasthipap_data;
            Assert.Equal((50.0, 0.0, 300.0, "B01"), (hipap.x, hipap.y, hipap.depth, hipap.transp_name));

            // On a heading of 90° the transponder lies 50 m east of the antenna, 2000 m from RxF.
            var r = Get<Frm_Main.CatenaryResult>(frm, "catenaryResult");
            Assert.Equal(2000, r.XTotal, 6);
            Assert.Equal(1185, r.YSuspenso, 9);
            double a = r.RaioMinimoCurvatura, s = r.XSuspenso;
            Assert.Equal(1185, a * (Math.Cosh(s / a) - 1), 3);
            Assert.Equal(2000, s + r.ComprimentoDeitado, 3);
            Assert.Equal(2500, r.ComprimentoSuspenso + r.ComprimentoDeitado, 6);
            Assert.Equal(90 - Math.Atan(Math.Sinh(s / a)) * 180 / Math.PI, r.AnguloTopo, 9);
            Assert.Equal(100 * 9.80665 * a, r.TensaoHorizontal, 6);
            Ui(() =>
            {
                Assert.Equal(r.AnguloTopo.ToString("F2"), Box(frm, "txtbx_theta").Text);
                Assert.Equal("315.00", Box(frm, "txtbx_depth").Text);
                Assert.Equal("50.00", Box(frm, "txtbx_cattopxmoonpool").Text);
                Assert.Equal("1000.00", Box(frm, "txtbx_cattopxbds").Text);
                Assert.Equal(Color.Green, Get<Panel>(frm, "hipapstatuspnl").BackColor);
                Assert.Equal(201, Get<OxyPlot.Series.LineSeries>(frm, "_catenarylineSeries").Points.Count);
                // While the water depth is cleared to be typed again, a tick keeps the last solution.
                Box(frm, "txtbx_lda").Text = "";
            });
            Tick(frm);
            Assert.Same(r, Get<Frm_Main.CatenaryResult>(frm, "catenaryResult"));
            Ui(() => Assert.Equal("315.00", Box(frm, "txtbx_depth").Text));
        }

        [Fact]
        public void Telegram_rules_skip_other_transponders_and_read_hemispheres()
        {
            var frm = Solved();
            Tick(frm, "PSIMSSB,120001.00,B02,A,,C,H,M,70.00,5.00,310.00,0.5,N,,");
            Assert.Equal(50.0, Get<TCPcomSingle>(frm, "tcp_HIPAP").lasthipap_data.x);
            Tick(frm, "PSIMSSB,120002.00,B02,A,,C,H,M,70.00,5.00,310.00,0.5,N,,$PSIMSSB,120002.00,B01,A,,C,H,M,60.00,0.00,300.00,0.5,N,,");
            Assert.Equal(60.0, Get<TCPcomSingle>(frm, "tcp_HIPAP").lasthipap_data.x);
            Assert.Equal(-26.8020576, TCPcomSingle.ConvertDDmmToDD("2648.123456", " s"), 7);
            Assert.Equal(22.5, TCPcomSingle.ConvertDDmmToDD("2230.0", "N"), 9);
            Assert.Throws<ArgumentException>(() => TCPcomSingle.ConvertDDmmToDD("48.1", "N"));
            Assert.Throws<ArgumentException>(() => TCPcomSingle.ConvertDDmmToDD("2648.1", "X"));
        }

        [Fact]
        public void A_failed_connect_is_logged_and_keeps_the_connect_button()
        {
            var frm = MainWindow();
            Gyro.Dispose();
            Ui(() => Call(frm, "btn_connect_Click", null, EventArgs.Empty));
            Ui(() =>
            {
                Assert.Equal("Connect", Get<Button>(frm, "btn_connect").Text);
                Assert.False(Get<Timer>(frm, "scktreadertimer").Enabled);
                var log = Get<List<string>>(Application.OpenForms["Frm_CommLog"], "_history");
                Assert.Contains(log, line => line.Contains("Please check the GYRO"));
            });
        }

        [Fact]
        public void A_lost_signal_ends_the_connections_after_the_timeout_count()
        {
            var frm = Solved();
            Gps.Dispose();
            Ui(() =>
            {
                for (int i = 0; i < Config.Tcptimeout && Get<Button>(frm, "btn_connect").Text == "Disconnect"; i++)
                    Call(frm, "scktreadertimer_Tick", null, EventArgs.Empty);
                Assert.Equal("Connect", Get<Button>(frm, "btn_connect").Text);
                Assert.Equal(Color.Red, Get<Panel>(frm, "gpsstatuspnl").BackColor);
                var log = Get<List<string>>(Application.OpenForms["Frm_CommLog"], "_history");
                Assert.Contains(log, line => line.Contains("GPS timed out."));
            });
        }
    }
}
