using System;
using System.IO;
using System.Linq;
using System.Text.Json;
using System.Windows.Forms;
using Xunit;

namespace CatenaryPlot.Tests
{
    public class ProjectTests : BehindLicence
    {
        [Fact]
        public void A_saved_project_opens_with_every_value()
        {
            var frm = MainWindow();
            string path = Path.Combine(Home, "Riser01.lannotro");
            Enter(frm, ("txtbx_projname", "Riser 01"), ("txtbx_mintopang", "12.5"), ("txtbx_lda", "1500"), ("txtbx_transpname", "B01"),
                ("txtbx_p1_len", "1000"), ("txtbx_p1_den", "100"), ("txtbx_p2_len", "500"), ("txtbx_p2_den", "200"), ("txtbx_gpsoffsetz", "3"));
            Ui(() =>
            {
                Get<CheckBox>(frm, "chckbx_riserp2").Checked = true;
                Assert.Equal("1500.00", Box(frm, "txtbx_tot_len").Text);
                Assert.Equal("133.33", Box(frm, "txtbx_tot_den").Text);
                Call(frm, "WriteProjectToFile", path);
            });
            using (var json = JsonDocument.Parse(File.ReadAllText(path)))
            {
                Assert.Equal(23, json.RootElement.EnumerateObject().Count());
                Assert.Equal("B01", json.RootElement.GetProperty("Trasnp_name").GetString());
                Assert.Equal("True", json.RootElement.GetProperty("Riser_p2_checked").GetString());
            }

            var other = MainWindow();
            Ui(() =>
            {
                Call(other, "ReadProjectFromFile", path);
                Assert.Equal("Riser 01", Box(other, "txtbx_projname").Text);
                Assert.Equal("12.5", Box(other, "txtbx_mintopang").Text);
                Assert.Equal("B01", Box(other, "txtbx_transpname").Text);
                Assert.Equal("3", Box(other, "txtbx_gpsoffsetz").Text);
                Assert.True(Get<CheckBox>(other, "chckbx_riserp2").Checked);
                Assert.True(Box(other, "txtbx_p2_len").Enabled);
                Assert.Equal("133.33", Box(other, "txtbx_tot_den").Text);
                // The seabed line follows the water depth read from the file.
                Assert.Equal(-1510, Get<OxyPlot.Annotations.LineAnnotation>(other, "_seabed").Y);
                // Clearing the depth to type another keeps the seabed until the box holds a number.
                Box(other, "txtbx_lda").Text = "";
                Box(other, "txtbx_lda").Text = "-";
                Assert.Equal(-1510, Get<OxyPlot.Annotations.LineAnnotation>(other, "_seabed").Y);
                Box(other, "txtbx_lda").Text = "1200";
                Assert.Equal(-1210, Get<OxyPlot.Annotations.LineAnnotation>(other, "_seabed").Y);
            });
        }

        [Fact]
        public void Riser_section_three_needs_section_two()
        {
            var frm = MainWindow();
            Enter(frm, ("txtbx_p1_len", "1000"), ("txtbx_p1_den", "100"), ("txtbx_p2_len", "500"), ("txtbx_p2_den", "200"),
                ("txtbx_p3_len", "500"), ("txtbx_p3_den", "300"));
            Ui(() =>
            {
                Get<CheckBox>(frm, "chckbx_riserp3").Checked = true;
                Assert.True(Get<CheckBox>(frm, "chckbx_riserp2").Checked);
                Assert.Equal("2000.00", Box(frm, "txtbx_tot_len").Text);
                Assert.Equal("175.00", Box(frm, "txtbx_tot_den").Text);
                Get<CheckBox>(frm, "chckbx_riserp2").Checked = false;
                Assert.False(Get<CheckBox>(frm, "chckbx_riserp3").Checked);
                Assert.False(Box(frm, "txtbx_p3_len").Enabled);
                Assert.Equal("1000", Box(frm, "txtbx_tot_len").Text);
            });
        }
    }
}
