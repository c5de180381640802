// CWREP(UserName, Password, Mamc, Sg, Mfg, modl, Supp, V, Lim): reports, logs and settings by V code.
using System;
using System.Data;
using System.Linq;

namespace CatalogueServer
{
    static partial class Rep
    {
        static string S(DataRow r, string column) { return r == null ? "" : Convert.ToString(r[column]); }

        static Reply Log(Call c, string kind, string text)
        {
            c.Data.Add("events", "SybemexCode", c["Mamc"], "Kind", kind, "Text", text, "Time", DateTime.Now.ToString("s"));
            return Reply.Of(Reply.Lines(new string[0]));
        }

        // 105 / 45: the sections on the V8 / V7 catalogue, Sec^supplier^description.
        public static Reply V105(Call c) { return Catalogue(c, "V8"); }
        public static Reply V45(Call c) { return Catalogue(c, "V7"); }

        static Reply Catalogue(Call c, string version)
        {
            return Reply.Of(Reply.Lines(c.Data.Rows("sections", "Catalogue", version).Select(s => S(s, "Sec") + "^" + S(s, "Supplier") + "^" + S(s, "Description"))));
        }

        // 44: the sections the account sees: date^supplier^description.
        public static Reply V44(Call c)
        {
            var subs = DatQ.Products(c, c["Mamc"]).Select(p => S(p, "SubProdCode")).ToList();
            return Reply.Of(Reply.Lines(c.Data.Rows("sections").Where(s => subs.Contains(S(s, "SubProdCode")))
                .Select(s => S(s, "Updated") + "^" + S(s, "Supplier") + "^" + S(s, "Description"))));
        }

        // 22: Mamc = a section: one line Sec~its parts (^)~~its vehicles (^).
        public static Reply V22(Call c)
        {
            var parts = c.Data.Rows("parts", "Sec", c["Mamc"]).ToList();
            return Reply.Of(Reply.Lines(parts.Count == 0 ? new string[0] : new[] { c["Mamc"] + "~" + string.Join("^", parts.Select(p => S(p, "PartNo")).Distinct())
                + "~~" + string.Join("^", parts.Select(p => (S(p, "Make") + " " + S(p, "Model")).Trim()).Distinct()) }));
        }

        // 9: Mamc = from, Sg = to: the sections updated between the dates (as GetSecInfo).
        public static Reply V9(Call c) { return Ops.SectionUpdates(c, c["Mamc"], c["Sg"]); }

        // 8: Sg = section, Supp = exhaust system number: its parts (as GetCustDatQ 46).
        public static Reply V8(Call c) { return Ops.Exhaust(c, c["Supp"], c["Sg"]); }

        // 32 / 34: the brake / clutch kit of Sg = section for the parts in Supp ("^"):
        // part^description^quantity^kit.
        public static Reply V32(Call c) { return Kit(c); }
        public static Reply V34(Call c) { return Kit(c); }

        static Reply Kit(Call c)
        {
            var wanted = c["Supp"].Split('^', ',').Where(x => x != "").ToList();
            return Reply.Of(Reply.Lines(c.Data.Rows("kits").Where(k => (c["Sg"] == "" || Store.Same(k["Sec"], c["Sg"])) && (wanted.Count == 0 || wanted.Any(w => Store.Same(k["Kit"], w))))
                .Select(k => S(k, "PartNo") + "^" + S(k, "Description") + "^" + S(k, "Qty") + "^" + S(k, "Kit"))));
        }

        // 33: Supp = part numbers ("^"): each part's picture, part^image.
        public static Reply V33(Call c)
        {
            var wanted = c["Supp"].Split('^', ',').Where(x => x != "").ToList();
            return Reply.Of(Reply.Lines(c.Data.Rows("parts").Where(p => wanted.Any(w => Store.Same(p["PartNo"], w))).Select(p => S(p, "PartNo") + "^" + S(p, "Image"))));
        }

        // 203: Supp = code^PC^setting^value: a PC's setting; an empty value reads it.
        public static Reply V203(Call c)
        {
            string[] f = c["Supp"].Split('^');
            Func<int, string> at = i => i < f.Length ? f[i] : "";
            DataRow r = c.Data.Rows("pcsettings", "SybemexCode", at(0)).FirstOrDefault(x => Store.Same(x["PCName"], at(1)) && Store.Same(x["Setting"], at(2)));
            if (at(3) != "")
            {
                if (r == null) r = c.Data.Add("pcsettings", "SybemexCode", at(0), "PCName", at(1), "Setting", at(2));
                r["Value"] = at(3);
            }
            return Reply.Of(Reply.Lines(new[] { S(r, "Value") }));
        }

        // 104: a lost sale (Mamc = vehicle^product^supplier^VRM^section^part, modl = PC, Supp = customer).
        public static Reply V104(Call c)
        {
            c.Data.Add("queries", "Id", c.Data.NextId("queries", "Id"), "SybemexCode", c.Field("Sg", 1), "Kind", "LOSTSALE",
                "Date", DateTime.Now.ToString("dd/MM/yyyy"), "Subject", "Lost Sale", "PCName", c["modl"], "Supplier", c.Field("Mamc", 3),
                "Status", "Open", "Text", c["Supp"], "VRM", c.Field("Mamc", 4), "Vehicle", c.Field("Mamc", 1), "Part", c.Field("Mamc", 6), "Sec", c.Field("Mamc", 5));
            return Reply.Of(Reply.Lines(new string[0]));
        }

        // 10: a message the program mails to SYBEMEX (Supp); 100: a PC working on the backup server.
        public static Reply V10(Call c) { return Log(c, "MAILTEXT", c["Mfg"] + "^" + c["Supp"]); }
        public static Reply V100(Call c) { return Log(c, "BACKUP", c["Supp"]); }
    }
}
