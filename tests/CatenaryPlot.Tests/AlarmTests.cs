using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using Xunit;

namespace CatenaryPlot.Tests
{
    public class AlarmTests : WithSensors, IDisposable
    {
        public void Dispose()
        {
            Gps.Dispose();
            Gyro.Dispose();
            Hipap.Dispose();
        }

        [Fact]
        public void A_low_top_angle_sounds_the_alarm_and_takes_a_warning_snapshot_until_cleared()
        {
            var frm = Solved();
            var snapshots = Get<List<Frm_Main.CatenarySnapshot>>(frm, "_snapshots");
            Ui(() =>
            {
                Box(frm, "txtbx_mintopang").Text = "89";
                Call(frm, "AlarmChecker");
                Assert.True(Get<Timer>(frm, "AlertTimer").Enabled);
                Assert.Equal(Color.IndianRed, Box(frm, "txtbx_theta").BackColor);
                Assert.Equal("Warning", Assert.Single(snapshots).UserNote);
                Assert.Equal("1", Get<Label>(frm, "lbl_snapcounter").Text);

                Call(frm, "AlertTimer_Tick", null, EventArgs.Empty);
                Assert.True(Get<Panel>(frm, "pnl_alert").Visible);
                Call(frm, "btn_silenceAlert_Click", null, EventArgs.Empty);
                Assert.True(Get<bool>(frm, "issilentmode"));

                // A repeat within the interval takes no second snapshot.
                Call(frm, "AlarmChecker");
                Assert.Single(snapshots);

                Box(frm, "txtbx_mintopang").Text = "0";
                Call(frm, "AlarmChecker");
                Assert.False(Get<Timer>(frm, "AlertTimer").Enabled);
                Assert.False(Get<Panel>(frm, "pnl_alert").Visible);
                Assert.False(Get<bool>(frm, "issilentmode"));
            });
        }

        [Fact]
        public void A_low_bend_radius_raises_the_alarm_on_its_own()
        {
            var frm = Solved();
            Ui(() =>
            {
                var mbr = double.Parse(Box(frm, "txtbx_actualmbr").Text);
                Box(frm, "txtbx_mbr").Text = (mbr + 1).ToString();
                Call(frm, "AlarmChecker");
                Assert.True(Get<Timer>(frm, "AlertTimer").Enabled);
                Assert.Equal(Color.IndianRed, Box(frm, "txtbx_actualmbr").BackColor);
                Assert.NotEqual(Color.IndianRed, Box(frm, "txtbx_theta").BackColor);
            });
        }
    }
}
