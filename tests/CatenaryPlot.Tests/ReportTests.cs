using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using PdfSharp.Pdf.IO;
using Xunit;

namespace CatenaryPlot.Tests
{
    public class ReportTests : WithSensors, IDisposable
    {
        public void Dispose()
        {
            Gps.Dispose();
            Gyro.Dispose();
            Hipap.Dispose();
        }

        [Fact]
        public void The_plot_exports_as_a_png_that_shows_the_catenary()
        {
            var frm = Solved();
            var png = Frm_Main.PlotSnapshotService.ExportPlotToPng(Get<OxyPlot.PlotModel>(frm, "_model"));
            using (var image = new Bitmap(new MemoryStream(png)))
            {
                Assert.Equal(new Size(1200, 800), image.Size);
                int green = 0;
                for (int x = 0; x < image.Width; x += 2)
                    for (int y = 0; y < image.Height; y += 2)
                    {
                        var p = image.GetPixel(x, y);
                        if (p.G > 100 && p.R < 60 && p.B < 60) green++;
                    }
                Assert.True(green > 100, "green catenary pixels: " + green);
            }
        }

        [Fact]
        public void The_snap_shot_button_keeps_the_plot_with_the_operator_note()
        {
            var frm = Solved();
            Ui(() =>
            {
                var timer = new Timer { Interval = 200 };
                timer.Tick += (s, e) =>
                {
                    if (!(Application.OpenForms["Frm_SnapShot"] is Frm_SnapShot dialog)) return;
                    timer.Stop();
                    dialog.Controls["txt_note"].Text = "Pull-in start";
                    ((Button)dialog.Controls["btn_OK"]).PerformClick();
                };
                timer.Start();
                Call(frm, "btn_SnapShot_Click", null, EventArgs.Empty);
                timer.Dispose();
                var snapshot = Assert.Single(Get<List<Frm_Main.CatenarySnapshot>>(frm, "_snapshots"));
                Assert.Equal("Pull-in start", snapshot.UserNote);
                Assert.Equal(Get<Frm_Main.CatenaryResult>(frm, "catenaryResult").AnguloTopo, snapshot.Results.AnguloTopo);
                Assert.Equal(0x89, snapshot.PlotImage[0]);
            });
        }

        [Fact]
        public void The_snapshot_report_writes_the_csv_and_the_pdf()
        {
            var frm = Solved();
            string pdf = Path.Combine(Home, "Report.pdf"), csv = Path.Combine(Home, "Report.csv");
            Ui(() =>
            {
                // Before any snapshot, Save report says there is nothing to export.
                Form told = null;
                var timer = new Timer { Interval = 200 };
                timer.Tick += (s, e) =>
                {
                    told = Application.OpenForms.Cast().FirstOrDefault(f => f.Text == "Information");
                    if (told == null) return;
                    timer.Stop();
                    told.Close();
                };
                timer.Start();
                Call(frm, "saveSnapReportToolStripMenuItem_Click", null, EventArgs.Empty);
                timer.Dispose();
                Assert.NotNull(told);

                var snapshots = Get<List<Frm_Main.CatenarySnapshot>>(frm, "_snapshots");
                var png = Frm_Main.ExportPlotToPng(Get<OxyPlot.PlotModel>(frm, "_model"));
                var result = Get<Frm_Main.CatenaryResult>(frm, "catenaryResult");
                snapshots.Add(new Frm_Main.CatenarySnapshot(DateTime.Now, result.Clone(), png, "first"));
                snapshots.Add(new Frm_Main.CatenarySnapshot(DateTime.Now, result.Clone(), png, "Warning"));
                Call(frm, "GenerateCsv", snapshots, csv);
                Call(frm, "GeneratePdf", "Riser 01", snapshots, pdf);
            });
            var lines = File.ReadAllLines(csv);
            Assert.Equal(3, lines.Length);
            var header = lines[0].Split(';');
            Assert.Equal("Snapshot", header[0]);
            int angle = Array.IndexOf(header, "AnguloTopo");
            var result0 = Get<Frm_Main.CatenaryResult>(frm, "catenaryResult");
            Assert.Equal(result0.AnguloTopo, double.Parse(lines[2].Split(';')[angle], System.Globalization.CultureInfo.InvariantCulture), 9);
            Assert.Equal("2", lines[2].Split(';')[0]);
            // The tick's lengths and density: 2500 m of riser at 100 kg/m, RxF KP 0.
            foreach (var (column, value) in new[] { ("ComprimentoTotal", "2500"), ("ComprimentoUtil", "2500"), ("DensidadeLinMedia", "100") })
                Assert.Equal(value, lines[2].Split(';')[Array.IndexOf(header, column)]);

            // The parameters and the states on the first page, then one page per snapshot.
            using (var document = PdfReader.Open(pdf, PdfDocumentOpenMode.Import))
                Assert.Equal(3, document.PageCount);
        }
    }
}
