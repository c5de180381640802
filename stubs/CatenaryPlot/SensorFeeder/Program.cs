// Stand-in for the vessel's sensors that CatenaryPlot reads over TCP: a GPS ($GPGGA), a gyro
// compass ($HETHS) and a HiPAP acoustic positioning system ($PSIMSSB). It listens on 127.0.0.1
// at the ports of CatenaryPlot's default configuration and sends every connected client one
// telegram a second. The vessel moves along its heading at the given speed, so the transponder
// that hangs below it, and the catenary, move with it.
//
//   mono SensorFeeder.exe [--lat -22.0] [--lon -39.5] [--heading 90] [--speed 0.2]
//        [--transponder B01] [--x 50] [--y 0] [--depth 300]
//        [--gps-port 4095] [--gyro-port 4096] [--hipap-port 4097]
//
// x and y place the transponder ahead of and to starboard of the GPS antenna, in metres.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;

namespace SensorFeeder
{
    internal static class Program
    {
        private static readonly CultureInfo Invariant = CultureInfo.InvariantCulture;

        private static void Main(string[] args)
        {
            var options = new Dictionary<string, string>
            {
                ["lat"] = "-22.0", ["lon"] = "-39.5", ["heading"] = "90", ["speed"] = "0.2", ["transponder"] = "B01",
                ["x"] = "50", ["y"] = "0", ["depth"] = "300", ["gps-port"] = "4095", ["gyro-port"] = "4096", ["hipap-port"] = "4097",
            };
            for (int i = 0; i + 1 < args.Length; i += 2) options[args[i].TrimStart('-')] = args[i + 1];
            double Number(string key) => double.Parse(options[key], Invariant);

            var gps = new Sensor(int.Parse(options["gps-port"]));
            var gyro = new Sensor(int.Parse(options["gyro-port"]));
            var hipap = new Sensor(int.Parse(options["hipap-port"]));
            Console.WriteLine($"GPS on 127.0.0.1:{gps.Port}, gyro on {gyro.Port}, HiPAP on {hipap.Port}. Ctrl+C ends.");

            double lat = Number("lat"), lon = Number("lon"), heading = Number("heading"), speed = Number("speed");
            while (true)
            {
                string time = DateTime.UtcNow.ToString("HHmmss.ff", Invariant);
                gps.Send(Telegram($"GPGGA,{time},{DegreesMinutes(lat, 2)},{(lat < 0 ? "S" : "N")},{DegreesMinutes(lon, 3)},{(lon < 0 ? "W" : "E")},1,12,0.8,0.0,M,0.0,M,,"));
                gyro.Send(Telegram(string.Format(Invariant, "HETHS,{0:F2},A", heading)));
                hipap.Send(Telegram(string.Format(Invariant, "PSIMSSB,{0},{1},A,,C,H,M,{2:F2},{3:F2},{4:F2},0.5,N,,",
                    time, options["transponder"], Number("x"), Number("y"), Number("depth"))));
                Console.WriteLine(string.Format(Invariant, "{0} lat {1:F7} lon {2:F7} heading {3:F2} clients {4}/{5}/{6}",
                    time, lat, lon, heading, gps.Clients, gyro.Clients, hipap.Clients));

                // One second along the heading: a degree of latitude is about 111 320 m.
                double rad = heading * Math.PI / 180;
                lat += speed * Math.Cos(rad) / 111320;
                lon += speed * Math.Sin(rad) / (111320 * Math.Cos(lat * Math.PI / 180));
                Thread.Sleep(1000);
            }
        }

        /// <summary>ddmm.mmmmmm for latitude (2 degree digits) or dddmm.mmmmmm for longitude (3).</summary>
        private static string DegreesMinutes(double value, int degreeDigits)
        {
            value = Math.Abs(value);
            int degrees = (int)value;
            return degrees.ToString(new string('0', degreeDigits), Invariant) + ((value - degrees) * 60).ToString("00.000000", Invariant);
        }

        private static string Telegram(string body)
        {
            int sum = 0;
            foreach (char ch in body) sum ^= ch;
            return "$" + body + "*" + sum.ToString("X2", Invariant) + "\r\n";
        }

        /// <summary>One listening port and the clients that it has accepted.</summary>
        private sealed class Sensor
        {
            private readonly TcpListener listener;
            private readonly List<TcpClient> clients = new List<TcpClient>();

            public Sensor(int port)
            {
                listener = new TcpListener(IPAddress.Loopback, port);
                listener.Start();
                new Thread(() =>
                {
                    while (true)
                    {
                        var client = listener.AcceptTcpClient();
                        lock (clients) clients.Add(client);
                    }
                }) { IsBackground = true }.Start();
            }

            public int Port => ((IPEndPoint)listener.LocalEndpoint).Port;
            public int Clients { get { lock (clients) return clients.Count; } }

            /// <summary>A client that has gone away is dropped.</summary>
            public void Send(string telegram)
            {
                var bytes = Encoding.ASCII.GetBytes(telegram);
                lock (clients)
                {
                    foreach (var client in clients.ToArray())
                    {
                        try { client.GetStream().Write(bytes, 0, bytes.Length); }
                        catch (Exception) { client.Close(); clients.Remove(client); }
                    }
                }
            }
        }
    }
}
