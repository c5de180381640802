using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace CatenaryPlot.Tests
{
    public class ConfigTests : BehindLicence
    {
        [Fact]
        public void The_configuration_is_written_where_it_is_read()
        {
            Config.CheckPath();
            Assert.True(File.Exists(Config.ConfigPath));
            Assert.StartsWith(Home, Config.ConfigPath);
            Assert.Equal("PSIMSSB", JsonManager.JsonDataReader(Config.ConfigPath, "Hipap_HEADER"));
            Assert.Equal("0", JsonManager.JsonDataReader(Config.ConfigPath, "Missing_key"));
        }

        [Fact]
        public void The_config_window_saves_the_settings_that_the_next_connect_takes()
        {
            var frm = MainWindow();
            Ui(() =>
            {
                var config = new Frm_Config();
                config.Show();
                var port = (TextBox)config.Controls["txtbx_gyro_port"];
                Assert.Equal(Config.GYRO_port, port.Text);
                port.Text = "5096";
                ((TextBox)config.Controls["txtbx_gyro_header"]).Text = "HEHDT";
                ((Button)config.Controls["btn_save"]).PerformClick();
                Assert.Equal(DialogResult.OK, config.DialogResult);
                Assert.Equal("5096", JsonManager.JsonDataReader(Config.ConfigPath, "GYRO_port"));
                Assert.Equal("HEHDT", JsonManager.JsonDataReader(Config.ConfigPath, "GYRO_HEADER"));
                config.Close();

                var gyro = new TCPcomSingle();
                Call(frm, "LoadConfig", new TCPcomSingle(), gyro, new TCPcomSingle());
                Assert.Equal((5096, "HEHDT"), (gyro.portno, gyro.header));
                WriteConfig("GYRO_port", "4096");
                WriteConfig("GYRO_HEADER", "HETHS");
            });
        }
    }
}
