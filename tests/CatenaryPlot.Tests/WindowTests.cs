using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace CatenaryPlot.Tests
{
    public class WindowTests : BehindLicence
    {
        [Fact]
        public void The_licence_check_refuses_without_a_licence()
        {
            Assert.False((bool)Call(typeof(Frm_Main), "Verifydll"));
        }

        [Fact]
        public void The_splash_screen_closes_by_itself()
        {
            Ui(() =>
            {
                var watch = Stopwatch.StartNew();
                using (var splash = new Frm_SplashScreen()) splash.ShowDialog();
                Assert.InRange(watch.Elapsed.TotalSeconds, 1, 10);
            });
        }

        [Fact]
        public void The_comm_log_counts_lines_while_filtered_and_lists_them_all_unfiltered()
        {
            Ui(() =>
            {
                var log = new Frm_CommLog();
                log.Show();
                var list = Get<ListBox>(log, "lbx_conscreen");
                log.AddLog("Connecting ");
                log.AddLog("[12:00:00] GPS Signal lost.");
                Assert.Empty(list.Items);
                Get<CheckBox>(log, "checkBox1").Checked = false;
                log.AddLog("Connected");
                Assert.Equal(new[] { "Connecting ", "[12:00:00] GPS Signal lost.", "Connected" }, list.Items.Cast<string>());
                Assert.Equal("3", Get<Label>(log, "lbl_counter").Text);
                log.Close();
            });
        }
    }
}
