// Stand-in for the point-of-sale program behind the bellaRix COM server: the till's side of the
// clsAcatLink object, reached in process by the interop (bellaRix) instead of through COM.
// What the catalogue passes (vehicle, parts and every other call) is written to the till's journal,
// PosLink.journal.txt; prices, stock, refusals, units of issue and password answers come from
// PosLink.data.txt, both in the program's folder. After answering, each call raises its event on the
// connection point, by name as IDispatch would, so a subscribed sink sees it and may change the answer.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace PosLink
{
    public class TillLink : IConnectionPointContainer, IConnectionPoint
    {
        // The source (event) interface of clsAcatLink, __clsAcatLink.
        public static readonly Guid EventsIID = new Guid("0E84D382-3417-4C5F-BECB-52BEB11276B3");

        // The POS program runs once; every clsConnect reaches the same link.
        public static readonly TillLink Current = new TillLink(AppDomain.CurrentDomain.BaseDirectory);

        private readonly Dictionary<int, object> sinks = new Dictionary<int, object>();
        private int lastCookie;
        private readonly List<string[]> data;
        private readonly string journal;

        public string OpCode { get; set; } = "";
        public string LastVRM { get; set; } = "";
        public string vDets { get; set; } = "";
        public string Cust1 { get; set; } = "";
        public string Cust2 { get; set; } = "";

        public TillLink(string folder)
        {
            data = File.ReadAllLines(Path.Combine(folder, "PosLink.data.txt"))
                .Where(l => l.Trim() != "" && !l.StartsWith("#")).Select(l => l.Split('~')).ToList();
            journal = Path.Combine(folder, "PosLink.journal.txt");
            var cust = data.FirstOrDefault(f => f[0] == "CUST");
            if (cust != null) { Cust1 = cust[1]; Cust2 = cust[2]; }
        }

        private IEnumerable<string[]> Part(string part) =>
            data.Where(f => f[0] == "PART" && string.Equals(f[1], part?.Trim(), StringComparison.OrdinalIgnoreCase));

        private static int Number(string text) => int.TryParse(new string((text ?? "").TakeWhile(char.IsDigit).ToArray()), out var n) ? n : 0;

        // Raises an event to every advised sink and writes the call, with its answers, to the journal.
        public object[] Raise(string eventName, params object[] args)
        {
            object[] sinksNow;
            lock (sinks) sinksNow = sinks.Values.ToArray();
            foreach (var sink in sinksNow)
                sink.GetType().InvokeMember(eventName, BindingFlags.InvokeMethod | BindingFlags.Public | BindingFlags.Instance, null, sink, args);
            File.AppendAllText(journal, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss ") + eventName + " " + string.Join(" | ", args) + Environment.NewLine);
            return args;
        }

        public void APPassVeh(ref string vehicle) => vehicle = (string)Raise("PassVehicle", vehicle)[0];

        public void APPassPart(ref string part) => part = (string)Raise("PassPartToPOS", part)[0];

        // One "^" row per stock line of the part, its fields split by "~" as the catalogue reads them.
        public void APGetPrices(ref string part, ref string prefSupp, ref string cust1, ref string cust2, ref string reply)
        {
            string c1 = cust1, c2 = cust2;
            string Price(string[] f, string code) => f[3].Split(';').Select(p => p.Split('='))
                .Where(p => p.Length == 2 && string.Equals(p[0], code, StringComparison.OrdinalIgnoreCase)).Select(p => p[1]).FirstOrDefault() ?? "";
            reply = string.Join("^", Part(part).Select(f => string.Join("~", f[1], f[2], Price(f, c1), Price(f, c2), f[4], f[5], f[6], f[7], f[8], "", "", "", f[9], f[10])));
            var a = Raise("GetPrices", part, prefSupp, cust1, cust2, reply);
            part = (string)a[0]; prefSupp = (string)a[1]; cust1 = (string)a[2]; cust2 = (string)a[3]; reply = (string)a[4];
        }

        // A refusal text in the data refuses the part.
        public void APDPCheck(ref string part, ref string qty, ref string msg)
        {
            msg = Part(part).Select(f => f[12]).FirstOrDefault() ?? "";
            var a = Raise("B101DpCheck", part, qty, msg);
            part = (string)a[0]; qty = (string)a[1]; msg = (string)a[2];
        }

        // The quantity is rounded up to whole units of issue.
        public void APUoiCheck(ref string part, ref string qty)
        {
            var unit = Number(Part(part).Select(f => f[11]).FirstOrDefault());
            var n = Number(qty);
            if (unit > 1 && n % unit != 0) qty = ((n / unit + 1) * unit).ToString();
            var a = Raise("B101UoiCheck", part, qty);
            part = (string)a[0]; qty = (string)a[1];
        }

        // 0: in free stock; 2: stocked, but too few free (a back order); 1: the till does not stock it.
        public void APFreeChk(ref string branch, ref string part, ref string qty, ref int rc)
        {
            var line = Part(part).FirstOrDefault();
            rc = line == null ? 1 : Number(line[4]) >= Number(qty) ? 0 : 2;
            var a = Raise("B101FreeChk", branch, part, qty, rc);
            branch = (string)a[0]; part = (string)a[1]; qty = (string)a[2]; rc = (int)a[3];
        }

        public void APPassword(ref string code, ref int rc)
        {
            var c = code;
            var line = data.FirstOrDefault(f => f[0] == "PASSWORD" && f[1] == c);
            rc = line == null ? 1 : Number(line[2]);
            var a = Raise("B101Password", code, rc);
            code = (string)a[0]; rc = (int)a[1];
        }

        public void APSetPrinter(ref int printer, ref string report, ref int option)
        {
            var a = Raise("SetPrinter", printer, report, option);
            printer = (int)a[0]; report = (string)a[1]; option = (int)a[2];
        }

        public void APShowB214(ref string part) => part = (string)Raise("ShowB214", part)[0];

        public void APQuitCat(ref string command) => command = (string)Raise("QuitCat", command)[0];

        public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP)
        {
            if (riid != EventsIID) throw new COMException("No connection point for " + riid, unchecked((int)0x80040200));
            ppCP = this;
        }

        public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum) => throw new NotSupportedException();

        public void GetConnectionInterface(out Guid pIID) => pIID = EventsIID;

        public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC) => ppCPC = this;

        public void Advise(object pUnkSink, out int pdwCookie)
        {
            lock (sinks) sinks.Add(pdwCookie = ++lastCookie, pUnkSink);
        }

        public void Unadvise(int dwCookie)
        {
            lock (sinks) sinks.Remove(dwCookie);
        }

        public void EnumConnections(out IEnumConnections ppEnum) => throw new NotSupportedException();
    }
}
