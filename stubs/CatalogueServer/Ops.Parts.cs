// The parts lookups (GetPartsData* over HTTP and the V8 proxies), the registration (VRM)
// lookup, cross references and the buyers guide, all computed from the vehicles, sections and
// parts tables and the account's supplier preferences.
using System;
using System.Collections.Generic;
using System.Data;
using System.Globalization;
using System.Linq;
using System.Xml;

namespace CatalogueServer
{
    static partial class Ops
    {
        static double Num(string s)
        {
            double d;
            return double.TryParse((s ?? "").Trim().Replace(',', '.'), NumberStyles.Float, CultureInfo.InvariantCulture, out d) ? d : 0;
        }

        // A part number without separators, as the buyers guide compares them.
        static string Bare(string part)
        {
            return new string((part ?? "").Where(char.IsLetterOrDigit).ToArray()).ToUpperInvariant();
        }

        class Vehicle { public string Make, Model, SubModel, Fuel; public double Engine; public int Year; }

        // The vehicle a parts call names; a V8 key or MMI key that the index holds names it instead.
        static Vehicle Asked(Call c)
        {
            var v = new Vehicle
            {
                Make = c["Manuf"], Model = c["Model"], SubModel = c.Has("SModel") ? c["SModel"] : c["Smodel"],
                Engine = Num(c["EngS"]), Fuel = c.Field(c.Has("Ft") ? "Ft" : "FT", 1), Year = (int)Num(c["StYr"])
            };
            string key = c["V8Key"].Split('~')[0];
            DataRow k = key != "" ? c.Data.Row("vehicles", "V8Key", key) : c["MMIKey"] != "" ? c.Data.Row("vehicles", "MSCode", c["MMIKey"]) : null;
            if (k != null)
            {
                v.Make = S(k, "Make"); v.Model = S(k, "Model"); v.SubModel = S(k, "SubModel"); v.Engine = Num(S(k, "Engine"));
                if (v.Fuel == "") v.Fuel = S(k, "Fuel");
            }
            if (c["IgnoreEngS"] == "1" || Store.Same(c["IgnoreEngS"], "true")) v.Engine = 0;
            return v;
        }

        static bool Fits(DataRow p, Vehicle v)
        {
            Func<string, string, bool> same = (part, asked) => part == "" || asked == "" || Store.Same(part, asked);
            int end = S(p, "EndYr") == "" ? 9999 : int.Parse(S(p, "EndYr"));
            return Store.Same(p["Make"], v.Make) && same(S(p, "Model"), v.Model) && same(S(p, "SubModel"), v.SubModel)
                && (S(p, "Engine") == "" || v.Engine == 0 || Math.Abs(Num(S(p, "Engine")) - v.Engine) < 0.05)
                && (v.Year == 0 || (v.Year >= int.Parse(S(p, "StartYr")) && v.Year <= end))
                && (S(p, "Fuel") == "" || v.Fuel == "" || Store.Same(p["Fuel"], v.Fuel));
        }

        // The parts of the asked sub-products or products (or sections) that fit the vehicle, in the
        // account's order of supplier preference; sections the account has set to 99 are left out.
        static List<Tuple<int, DataRow>> Parts(Call c, string code, IEnumerable<string> subProducts, IEnumerable<string> sections, Vehicle v)
        {
            var subs = new HashSet<string>(subProducts.Where(s => s != ""), StringComparer.OrdinalIgnoreCase);
            var secs = new HashSet<string>(sections.Where(s => s != ""), StringComparer.OrdinalIgnoreCase);
            var list = new List<Tuple<int, DataRow>>();
            foreach (DataRow s in c.Data.Rows("sections"))
            {
                if (!(subs.Contains(S(s, "SubProdCode")) || subs.Contains(S(s, "ProdCode")) || secs.Contains(S(s, "Sec")))) continue;
                int pref = (int)Num(Pref(c, code, s)[0]);
                if (pref == 99) continue;
                foreach (DataRow p in c.Data.Rows("parts", "Sec", S(s, "Sec")).Where(p => Fits(p, v)))
                    list.Add(Tuple.Create(pref, p));
            }
            return list.OrderBy(t => t.Item1).ToList();
        }

        // One part as the display reads it ("^"-joined): 0 model details, 1 years, 2 part number, 3 position,
        // 4 image, 5 section, 6 sub-product, 7 supplier, 8 description, 9 engine, 10 cylinders,
        // 11 cam, 12 valves, 13 transmission, 14-33 the 20 information fields (captions from
        // GetSInfo), 34 price, 35 fuel code, 36 body code, 37 note, 38 product code,
        // 39 engine code, 40 BHP, 41 V7 key, 42 V8 key, 43 the account's preference for the section.
        static string PartLine(Call c, DataRow p, Vehicle v, int pref)
        {
            DataRow s = c.Data.Row("sections", "Sec", S(p, "Sec"));
            DataRow car = c.Data.Rows("vehicles").FirstOrDefault(x => Store.Same(x["Make"], v.Make) && Store.Same(x["Model"], v.Model)
                && (v.SubModel == "" || Store.Same(x["SubModel"], v.SubModel)) && (v.Engine == 0 || Math.Abs(Num(S(x, "Engine")) - v.Engine) < 0.05));
            var info = S(p, "Info").Split('^').ToList();
            while (info.Count < 20) info.Add("");
            var f = new List<string>
            {
                (S(p, "Model") + " " + S(p, "SubModel") + " " + (S(p, "Engine") == "" ? "" : Engine(S(p, "Engine")))).Replace("  ", " ").Trim(),
                S(p, "StartYr") + "-" + S(p, "EndYr"), S(p, "PartNo"), S(p, "Pos"), S(p, "Image"), S(p, "Sec"), S(s, "SubProdCode"),
                S(s, "Supplier"), S(p, "Description"), car == null ? "" : Engine(S(car, "Engine")), S(car, "Cyl"), S(car, "Cam"),
                S(car, "Valve"), S(car, "Trans")
            };
            f.AddRange(info.Take(20));
            f.AddRange(new[] { S(p, "Price"), car == null ? S(p, "Fuel") : S(car, "Fuel"), S(car, "Body"), S(p, "Note"), S(s, "ProdCode"),
                S(car, "EngCode"), S(car, "BHP"), S(car, "MSCode"), S(car, "V8Key"), pref.ToString() });
            return string.Join("^", f);
        }

        // The notes of the parts found (AC1): model details^years^part number^section^position^note^supplier.
        static string NoteLine(Call c, DataRow p)
        {
            return S(p, "Model") + " " + S(p, "SubModel") + "^" + S(p, "StartYr") + "-" + S(p, "EndYr") + "^" + S(p, "PartNo") + "^"
                + S(p, "Sec") + "^" + S(p, "Pos") + "^" + S(p, "Note") + "^" + S(c.Data.Row("sections", "Sec", S(p, "Sec")), "Supplier");
        }

        static Reply PartsReply(Call c, string code, IEnumerable<string> subProducts, IEnumerable<string> sections)
        {
            Vehicle v = Asked(c);
            var found = Parts(c, code, subProducts, sections, v);
            c.Data.Add("events", "SybemexCode", code, "Kind", "LOOKUP", "Text", v.Make + "^" + v.Model + "^" + v.Year + "^" + string.Join(",", subProducts.Concat(sections)), "Time", DateTime.Now.ToString("s"));
            return Reply.Of(Reply.Lines(found.Select(p => PartLine(c, p.Item2, v, p.Item1))),
                Reply.Lines(found.Where(p => S(p.Item2, "Note") != "").Select(p => NoteLine(c, p.Item2))));
        }

        static string Account(Call c) { return c.Field(c.Has("SYBEMEXCode") ? "SYBEMEXCode" : "SybemexCode", 1); }

        static IEnumerable<string> Codes(string list) { return list.Split('^', ',', '~').Select(x => x.Trim()); }

        // GetPartsDataL(Subpg, Manuf, Model, Smodel, EngS, Styr, edyr, SybemexCode, Ft = fuel^PC^..)
        // and the V8 forms with the same arguments (plus V8Key, IgnoreEngS, CarWebCode).
        public static Reply GetPartsDataL(Call c) { return PartsReply(c, Account(c), Codes(c.Has("Subpg") ? c["Subpg"] : c["SubPg"]), new string[0]); }
        public static Reply GetPartsDataLV8(Call c) { return GetPartsDataL(c); }
        public static Reply GetPartsDataLV8KeyAP(Call c) { return GetPartsDataL(c); }
        public static Reply GetPartsDataLV8KeyComp(Call c) { return GetPartsDataL(c); }
        public static Reply GetPartsDataLV8KeyVer4(Call c) { return GetPartsDataL(c); }
        public static Reply GetPartsDataLV8KeyVer5(Call c) { return GetPartsDataL(c); }
        public static Reply GetPartsDataLV8KeyVer51(Call c) { return GetPartsDataL(c); }
        public static Reply GetPartsDataLV8KeyVer6(Call c) { return GetPartsDataL(c); }
        public static Reply GetPartsDataSUPP(Call c) { return GetPartsDataL(c); }
        public static Reply GetPartsDataMMI(Call c) { return GetPartsDataL(c); }
        public static Reply GetPartsDataMMIYR(Call c) { return GetPartsDataL(c); }
        public static Reply GetPartsDataLV8KeyVer6APIVer2(Call c) { return PartsReply(c, Account(c), Codes(c["ProdCodes"]), new string[0]); }

        // The multi-product forms: ProdG holds several sub-product codes.
        public static Reply GetPartsDataLMultiPGV8(Call c) { return PartsReply(c, Account(c), Codes(c["ProdG"]), new string[0]); }
        public static Reply GetPartsDataLMultiPGV8AP(Call c) { return GetPartsDataLMultiPGV8(c); }
        public static Reply GetPartsDataLMultiPGV8Comp(Call c) { return GetPartsDataLMultiPGV8(c); }
        public static Reply GetPartsDataLMultiPGV8Ver2(Call c) { return GetPartsDataLMultiPGV8(c); }
        public static Reply GetPartsDataLMultiPGwebCOMPV7(Call c) { return GetPartsDataLMultiPGV8(c); }
        public static Reply GetPartsSecLFTMultiPGEPSV8(Call c) { return GetPartsDataLMultiPGV8(c); }
        public static Reply GetPartsDataLCOMPv7(Call c) { return GetPartsDataL(c); }

        // GetPartsSecLFT(..., Sec): only the named sections ("," or "^" list) of the sub-product.
        public static Reply GetPartsSecLFT(Call c) { return PartsReply(c, Account(c), new string[0], Codes(c["Sec"])); }
        public static Reply GetPartsSecLFTV8(Call c) { return GetPartsSecLFT(c); }

        // The registration lookup (vrmlookup.asmx/Find?Username&Password&Vrm, and the backup and HPI
        // forms): the vehicle as <ReturnValue xmlns="www.partsdata.example/VrmLookup">; an unknown
        // registration or account answers Code and Description only.
        public static Reply Find(Call c)
        {
            const string ns = "www.partsdata.example/VrmLookup";
            var doc = new XmlDocument();
            XmlElement root = doc.CreateElement("ReturnValue", ns);
            doc.AppendChild(root);
            Action<string, string> add = (n, t) => { XmlElement e = doc.CreateElement(n, ns); e.InnerText = t; root.AppendChild(e); };
            string vrmUser = c["Username"].Split('~')[0];
            DataRow account = c.Data.Rows("accounts").FirstOrDefault(a => Store.Same(a["VRMUserName"], vrmUser) && S(a, "VRMPword") == c["Password"]);
            string reg = Bare(c["Vrm"]);
            DataRow v = c.Data.Rows("vrms").FirstOrDefault(r => Bare(S(r, "VRM")) == reg);
            if (account == null) { add("Code", "401"); add("Description", "Invalid username or password"); }
            else if (v == null) { add("Code", "404"); add("Description", "VRM not found"); }
            else
            {
                foreach (DataColumn col in v.Table.Columns)
                {
                    string name = col.ColumnName, value = S(v, name);
                    if (name == "VRM" || name == "Series" || (name == "Eire" && value != "1")) continue;
                    if (name == "Eire") value = "";
                    if (name != "MMIv8") { add(name, value); continue; }
                    XmlElement keys = doc.CreateElement("MMIv8", ns);
                    foreach (string k in value.Split('~').Where(k => k != "")) { XmlElement e = doc.CreateElement("Key", ns); e.InnerText = k; keys.AppendChild(e); }
                    root.AppendChild(keys);
                }
                c.Data.Add("vrmlog", "SybemexCode", S(account, "SybemexCode"), "VRM", S(v, "VRM"), "User", c["Username"], "Time", DateTime.Now.ToString("s"));
            }
            return Reply.Node(root);
        }

        // GetAcpDTP(Username, Password, DTPCode): the catalogue make^model^model code of a DTP code.
        public static Reply GetAcpDTP(Call c)
        {
            DataRow v = c.Data.Rows("vrms").FirstOrDefault(r => Store.Same(r["DtpModelCode"], c["DTPCode"]));
            return Reply.Text(v == null ? "" : S(v, "SybemexMake") + "^" + S(v, "SybemexModel") + "^" + S(v, "MSCode"));
        }

        // GetCref(UserName, PassWord, Pn): the cross references of a part number, each
        // supplier^cross reference^its supplier^product^image^sub-product^section^product code.
        public static Reply GetCref(Call c)
        {
            string pn = Bare(c["Pn"].Split('^')[0]);
            var lines = new List<string>();
            foreach (DataRow x in c.Data.Rows("xrefs").Where(r => Bare(S(r, "PartNo")) == pn || Bare(S(r, "XPartNo")) == pn))
            {
                bool forward = Bare(S(x, "PartNo")) == pn;
                string other = forward ? S(x, "XPartNo") : S(x, "PartNo");
                DataRow p = c.Data.Rows("parts").FirstOrDefault(r => Bare(S(r, "PartNo")) == Bare(other));
                DataRow s = p == null ? null : c.Data.Row("sections", "Sec", S(p, "Sec"));
                lines.Add((forward ? S(x, "Supplier") : S(x, "XSupplier")) + "^" + other + "^" + (forward ? S(x, "XSupplier") : S(x, "Supplier")) + "^"
                    + S(x, "Product") + "^" + S(p, "Image") + "^" + S(s, "SubProdCode") + "^" + S(p, "Sec") + "^" + S(s, "ProdCode"));
            }
            return Reply.Of(Reply.Lines(lines));
        }

        // Registration years as the screens read them, month/two-digit year: "01/05-12/11", or "01/05-"
        // for a part still made (the data holds years only).
        static string RegYears(DataRow p)
        {
            return "01/" + S(p, "StartYr").Substring(2) + "-" + (S(p, "EndYr") == "" ? "" : "12/" + S(p, "EndYr").Substring(2));
        }

        // GetBuyNew(Prt, Up): the applications of a part. Up 4 (the cross-reference screen):
        // make^model^years (RegYears)^fitment^supplier^image^model description^sub-model^engine^year^
        // sub-product^section^product code^id^position (engine 0: any size; frmUserCatDetails parses it),
        // in AC and nothing in AC1. Other Up values (the older buyers
        // guide): section^part number^supplier^applications^sizes^..^preferred^order^brand.
        public static Reply GetBuyNew(Call c)
        {
            string pn = Bare(c["Prt"]);
            var parts = c.Data.Rows("parts").Where(p => Bare(S(p, "PartNo")) == pn).ToList();
            if (c["Up"] == "4")
                return Reply.Of(Reply.Lines(parts.Select(p =>
                {
                    DataRow s = c.Data.Row("sections", "Sec", S(p, "Sec"));
                    return string.Join("^", S(p, "Make"), S(p, "Model"), RegYears(p), S(p, "Pos"), S(s, "Supplier"),
                        S(p, "Image"), (S(p, "Model") + " " + S(p, "SubModel")).Trim(), S(p, "SubModel"), S(p, "Engine") == "" ? "0" : S(p, "Engine"), S(p, "StartYr"),
                        S(s, "SubProdCode"), S(p, "Sec"), S(s, "ProdCode"), S(p, "Sec") + ":" + S(p, "PartNo"), S(p, "Pos"));
                })), Reply.Lines(new string[0]));
            return Reply.Of(Reply.Lines(parts.GroupBy(p => S(p, "Sec")).Select(g =>
            {
                DataRow s = c.Data.Row("sections", "Sec", g.Key);
                DataRow p = g.First();
                return string.Join("^", g.Key, S(p, "PartNo"), S(s, "Supplier"), string.Join(", ", g.Select(a => (S(a, "Make") + " " + S(a, "Model")).Trim()).Distinct()),
                    S(p, "Info").Replace('^', ' ').Trim(), "", S(s, "SubProdCode"), S(s, "ProdCode"), S(p, "Image"), S(p, "Price"), S(p, "Description"), S(s, "Pref"), "", S(s, "Supplier"));
            })));
        }
    }
}
