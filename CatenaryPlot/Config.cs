/*
 * Keeps application-wide settings in static fields: fixed file paths under the roaming application
 * data folder, a TCP timeout, and editable IP, port and header strings for the GPS, gyro and Hipap
 * feeds. CheckPath creates the folder if it is missing. If Config.json is missing or empty, it
 * writes whatever values the setters hold at that moment as indented JSON.
 */
using System;
using System.IO;

namespace CatenaryPlot
{
    internal class Config
    {
        private static string appName = "AutoCat";
        private static string version = "0.1.5";
        /// <summary>
        /// Under the roaming application data folder.
        /// </summary>
        private static string basePath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Velrorix", "AutoCat");
        private static string configPath = Path.Combine(basePath, "Config.json");
        /// <summary>
        /// The logo paths add a backslash to basePath by hand, where configPath uses Path.Combine.
        /// </summary>
        private static string qtzlogoPath = basePath + "\\qtzlogo_T.png";
        private static string autocatlogoPath = basePath + "\\autocatlogo_T.png";
        /// <summary>
        /// Read-only: no property setter changes it.
        /// </summary>
        private static int tcptimeout = 30;
        /// <summary>
        /// By default all three feeds point at loopback, on ports 4095, 4096 and 4097, and the
        /// ports are kept as strings.
        /// </summary>
        private static string _GPS_ip = "127.0.0.1";
        private static string _GPS_port = "4095";
        private static string _GPS_HEADER = "GPGGA";
        private static string _GYRO_ip = "127.0.0.1";
        private static string _GYRO_port = "4096";
        private static string _GYRO_HEADER = "HETHS";
        private static string _Hipap_ip = "127.0.0.1";
        private static string _Hipap_port = "4097";
        private static string _Hipap_HEADER = "PSIMSSB";

        public static int Tcptimeout { get { return tcptimeout; } }
        public static string AppName { get { return appName; } }
        public static string Version { get { return version; } }
        public static string ConfigPath { get { return configPath; } }
        public static string QtzlogoPath { get { return qtzlogoPath; } }
        public static string SoftwareLogoPath { get { return autocatlogoPath; } }
        /// <summary>
        /// The setters store any string as given, with no checks.
        /// </summary>
        public static string GPS_ip { get { return _GPS_ip; } set { _GPS_ip = value; } }
        public static string GPS_port { get { return _GPS_port; } set { _GPS_port = value; } }
        public static string GPS_HEADER { get { return _GPS_HEADER; } set { _GPS_HEADER = value; } }
        public static string GYRO_ip { get { return _GYRO_ip; } set { _GYRO_ip = value; } }
        public static string GYRO_port { get { return _GYRO_port; } set { _GYRO_port = value; } }
        public static string GYRO_HEADER { get { return _GYRO_HEADER; } set { _GYRO_HEADER = value; } }
        public static string Hipap_ip { get { return _Hipap_ip; } set { _Hipap_ip = value; } }
        public static string Hipap_port { get { return _Hipap_port; } set { _Hipap_port = value; } }
        public static string Hipap_HEADER { get { return _Hipap_HEADER; } set { _Hipap_HEADER = value; } }

        public static void CheckPath()
        {
            // CreateDirectory also creates the intermediate Velrorix folder when that is absent.
            if (!Directory.Exists(basePath))
            {
                Directory.CreateDirectory(basePath);
            }

            // This builds the same path as configPath.
            string config = Path.Combine(basePath, "Config.json");
            // A zero-length file counts as missing and is rewritten. A non-empty file is never
            // overwritten, even when the in-memory values differ from it.
            if (!File.Exists(config) || new FileInfo(config).Length == 0)
            {
                // The anonymous type takes its member names from the static properties, so the
                // JSON keys are "GPS_ip", "GPS_port" and so on.
                string jsonCONFIG = System.Text.Json.JsonSerializer.Serialize(
                    new
                    {
                        GPS_ip,
                        GPS_port,
                        GPS_HEADER,
                        GYRO_ip,
                        GYRO_port,
                        GYRO_HEADER,
                        Hipap_ip,
                        Hipap_port,
                        Hipap_HEADER,
                    },
                    new System.Text.Json.JsonSerializerOptions { WriteIndented = true } // tornar o JSON formatado
                );

                File.WriteAllText(config, jsonCONFIG);
            }
        }

    }
}
