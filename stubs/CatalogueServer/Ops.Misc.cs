// Consumables, RSS items, version information, MOT history, exhausts, field splitting, section
// updates and data-error reports.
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
        static Reply Rows(IEnumerable<DataRow> rows, string columns)
        {
            string[] cols = columns.Split(',');
            return Reply.Of(Reply.Table(columns, rows.Select(r => cols.Select(col => (object)S(r, col.Split(':')[0])).ToArray())));
        }

        const string ConsColumns = "Cons_Id,Supplier,Brand,PartNumber,ProductDesc,MainTier,Tier1,Tier2,GroupTier,ImageUrl,Notes";

        // GetConsumableUser(UserName, PassWord, SYBEMEXCode): the accounts that only order consumables.
        public static Reply GetConsumableUser(Call c)
        {
            return Rows(c.Data.Rows("accounts").Where(a => S(a, "ConsumablesOnly") == "1"), "SybemexCode,CustName");
        }

        // GetConsumablesSupplier(SYBEMEXCode): the consumables suppliers (Supplier, Img, TableName, Website, Logo).
        public static Reply GetConsumablesSupplier(Call c) { return Rows(c.Data.Rows("conssuppliers"), "Supplier,Img,TableName,Website,Logo"); }

        static IEnumerable<DataRow> Consumables(Call c, string supplier)
        {
            return c.Data.Rows("consumables").Where(r => supplier == "" || Store.Same(r["Supplier"], supplier));
        }

        // GetConsumablesLIVE_Ver2(Supplier, MainTier, Tier1) and the older forms: the items of a tier.
        public static Reply GetConsumablesLIVE_Ver2(Call c)
        {
            return Rows(Consumables(c, c["Supplier"]).Where(r => (c["MainTier"] == "" || Store.Same(r["MainTier"], c["MainTier"])) && (c["Tier1"] == "" || Store.Same(r["Tier1"], c["Tier1"]))), ConsColumns);
        }

        public static Reply GetConsumablesLIVE(Call c) { return GetConsumablesLIVE_Ver2(c); }

        // The staging forms name the supplier's table (TableSelect) instead of the supplier.
        static string Staged(Call c)
        {
            DataRow s = c.Data.Row("conssuppliers", "TableName", c["TableSelect"]);
            return s == null ? c["TableSelect"] : S(s, "Supplier");
        }

        public static Reply GetConsumablesSTAGING(Call c) { return Rows(Consumables(c, Staged(c)), ConsColumns); }
        public static Reply GetConsumables(Call c) { return GetConsumablesSTAGING(c); }

        // GetConsumablesSearchLIVE(Supplier, ProductDesc): the items whose description holds the text.
        public static Reply GetConsumablesSearchLIVE(Call c)
        {
            return Rows(Consumables(c, c["Supplier"]).Where(r => S(r, "ProductDesc").IndexOf(c["ProductDesc"], StringComparison.OrdinalIgnoreCase) >= 0), ConsColumns);
        }

        // GetConsumablesFiltersLIVE(MainTier, Tier1, Tier2, Supplier): the filters of the items in a tier.
        public static Reply GetConsumablesFiltersLIVE(Call c) { return Filters(c, c["Supplier"]); }
        public static Reply GetConsumablesFiltersSTAGING(Call c) { return Filters(c, Staged(c)); }
        public static Reply GetConsumablesFilters(Call c) { return Filters(c, Staged(c)); }

        static Reply Filters(Call c, string supplier)
        {
            var ids = new HashSet<string>(Consumables(c, supplier).Where(r => Store.Same(r["MainTier"], c["MainTier"]) && Store.Same(r["Tier1"], c["Tier1"])
                && (c["Tier2"] == "" || Store.Same(r["Tier2"], c["Tier2"]))).Select(r => S(r, "Cons_Id")));
            return Reply.Of(Reply.Table("FilterHeader,FilterValue,ConsId,SortOrder:int", c.Data.Rows("consfilters").Where(f => ids.Contains(S(f, "ConsId")))
                .Select(f => new object[] { S(f, "FilterHeader"), S(f, "FilterValue"), S(f, "ConsId"), S(f, "SortOrder") })));
        }

        // GetConsumableButtons(Supplier): the supplier's tiers as the consumables screen reads them:
        // a button per main tier (GroupTier), under it the main tier again (MainTier, Tier1) and the
        // tier-1 choices it opens (Tier2), one row per main tier and tier 1.
        public static Reply GetConsumableButtons(Call c)
        {
            var seen = new HashSet<string>();
            return Reply.Of(Reply.Table("GroupTier,MainTier,Tier1,Tier2", Consumables(c, c["Supplier"]).Where(r => seen.Add(S(r, "MainTier") + "|" + S(r, "Tier1")))
                .Select(r => new object[] { S(r, "MainTier"), S(r, "MainTier"), S(r, "MainTier"), S(r, "Tier1") })));
        }

        // SetConsumablesHistory(SYBEMEXCode, PCName, Supplier, MainTier, Tier1, Tier2): a tier viewed.
        public static Reply SetConsumablesHistory(Call c)
        {
            c.Data.Add("events", "SybemexCode", c["SYBEMEXCode"], "Kind", "CONSUMABLES", "Text",
                string.Join("^", c["PCName"], c["Supplier"], c["MainTier"], c["Tier1"], c["Tier2"]), "Time", Now());
            return Reply.None;
        }

        // GetRSSFeeds(UserName, PassWord): the news items, newest first, one line each.
        public static Reply GetRSSFeeds(Call c)
        {
            return Reply.Of(Reply.Lines(c.Data.Rows("rss").OrderByDescending(r => S(r, "Date")).Select(r => S(r, "Title") + " - " + S(r, "Text"))));
        }

        // The pages that the data set makes: the news page (download/v9rss/index.html) from the RSS
        // items, newest first, and the root of a site (the program sends a supplier's web site here
        // as "/", its host left behind) as a plain page; null for any other address.
        public static byte[] Page(Call c, string path)
        {
            string page = Uri.UnescapeDataString(path).Trim('/'), title, body;
            if (page == "")
            {
                title = "Web site";
                body = "<p>A supplier's own web site: the catalogue server does not hold its pages.</p>";
            }
            else if (page.EndsWith("download/v9rss/index.html", StringComparison.OrdinalIgnoreCase))
            {
                title = "News";
                body = string.Concat(c.Data.Rows("rss").OrderByDescending(r => S(r, "Date"))
                    .Select(r => "<h2>" + Esc(S(r, "Title")) + "</h2><p>" + Esc(Date(S(r, "Date"))) + ": " + Esc(S(r, "Text")) + "</p>"));
            }
            else return null;
            return System.Text.Encoding.UTF8.GetBytes("<html><head><title>" + title + "</title></head><body><h1>" + title + "</h1>" + body + "</body></html>");
        }

        // CheckVersion(CV, Username, Password) on the misc service: <VersionInfo><Version>latest</Version>
        // <Details>the upgrade zip's address, or empty when CV is already the latest</Details>; a wrong
        // user or password answers "Unable to verify username or password" first.
        public static Reply CheckVersion(Call c)
        {
            XmlDocument doc;
            XmlElement root = Root("VersionInfo", out doc);
            if (c.Has("Username") && SignedIn(c, c["Username"], c["Password"]) == null)
            {
                Child(root, "Version", "Unable to verify username or password");
                Child(root, "Details", "");
                return Reply.Node(root);
            }
            DataRow latest = c.Data.Rows("versions").OrderByDescending(r => Num(S(r, "Version"))).First();
            Child(root, "Version", S(latest, "Version"));
            Child(root, "Details", Num(c["CV"]) < Num(S(latest, "Version")) ? c.BaseUrl + S(latest, "Zip") : "");
            return Reply.Node(root);
        }

        public static Reply CheckVersionEPS(Call c) { return CheckVersion(c); }

        // GetMotHistory(vehicleRegistration): the vehicle and its MOT tests as XML fragments.
        public static Reply GetMotHistory(Call c)
        {
            string reg = Bare(c["vehicleRegistration"]);
            DataRow v = c.Data.Rows("vrms").FirstOrDefault(r => Bare(S(r, "VRM")) == reg);
            if (v == null) return Reply.Text("");
            XmlDocument doc;
            XmlElement root = Root("x", out doc);
            Child(root, "registration", S(v, "VRM"));
            Child(root, "make", S(v, "Make"));
            Child(root, "model", S(v, "Model"));
            Child(root, "primaryColour", S(v, "Colour"));
            Child(root, "fuelType", S(v, "Fuel"));
            Child(root, "firstUsedDate", DateTime.ParseExact(S(v, "DateRegistered"), "yyyyMMdd", CultureInfo.InvariantCulture).ToString("yyyy-MM-dd"));
            var tests = c.Data.Rows("mot").Where(m => Bare(S(m, "VRM")) == reg).OrderByDescending(m => S(m, "CompletedDate")).ToList();
            if (tests.Count == 0) Child(root, "motTestDueDate", DateTime.ParseExact(S(v, "DateRegistered"), "yyyyMMdd", CultureInfo.InvariantCulture).AddYears(3).ToString("yyyy-MM-dd"));
            foreach (DataRow m in tests)
            {
                XmlElement t = Child(root, "motTests");
                Child(t, "completedDate", S(m, "CompletedDate"));
                Child(t, "testResult", S(m, "TestResult"));
                Child(t, "expiryDate", S(m, "ExpiryDate"));
                Child(t, "odometerValue", S(m, "Odometer"));
                Child(t, "motTestNumber", S(m, "TestNumber"));
                foreach (string note in S(m, "Notes").Split('|').Where(n => n.Contains(":")))
                {
                    XmlElement r = Child(t, "rfrAndComments");
                    Child(r, "text", note.Substring(note.IndexOf(':') + 1));
                    Child(r, "type", note.Substring(0, note.IndexOf(':')));
                }
            }
            return Reply.Text(root.InnerXml);
        }

        // InsertMOTRequest(VRM, RequestedAt, SYBEMEXCode, PCName): the MOT lookups made.
        public static Reply InsertMOTRequest(Call c)
        {
            c.Data.Add("events", "SybemexCode", c["SYBEMEXCode"], "Kind", "MOT", "Text", c["VRM"] + "^" + c["PCName"] + "^" + c["RequestedAt"], "Time", Now());
            return Reply.Text("OK");
        }

        // GetFieldSplitting(UserName, PassWord): how information fields split into columns.
        public static Reply GetFieldSplitting(Call c)
        {
            return Rows(c.Data.Rows("fieldsplits"), "Sec,ProdCode,Field,FieldName,SplitChr,SplitValue,SplitLabels,ReplaceChrs");
        }

        // An exhaust system's parts (section optional): part, description, quantity, extra.
        public static Reply Exhaust(Call c, string system, string sec)
        {
            return Reply.Of(Reply.Table("Part,Description,Qty,Extra", c.Data.Rows("exhausts", "SysNo", system).Where(e => sec == "" || Store.Same(e["Sec"], sec))
                .Select(e => new object[] { S(e, "PartNo"), S(e, "Description"), S(e, "Qty"), S(e, "Extra") })));
        }

        // GetExDets(SysNo, Sec) and GetExDetsV8(SysNo, Sec, SYBEMEXCode).
        public static Reply GetExDets(Call c) { return Exhaust(c, c["SysNo"], c["Sec"]); }
        public static Reply GetExDetsV8(Call c) { return GetExDets(c); }

        // GetExhaust(Prt): the exhaust systems holding a part: section~updated~system picture.
        public static Reply GetExhaust(Call c)
        {
            return Reply.Of(Reply.Lines(c.Data.Rows("exhausts", "PartNo", c["Prt"]).Select(e => S(e, "Sec") + "~"
                + S(c.Data.Row("sections", "Sec", S(e, "Sec")), "Updated") + "~" + S(e, "Image"))));
        }

        // The sections updated between two dates: supplier^description^date^section^section.
        public static Reply SectionUpdates(Call c, string from, string to)
        {
            DateTime a, b;
            bool hasFrom = DateTime.TryParse(from, CultureInfo.GetCultureInfo("en-GB"), DateTimeStyles.None, out a);
            bool hasTo = DateTime.TryParse(to, CultureInfo.GetCultureInfo("en-GB"), DateTimeStyles.None, out b);
            return Reply.Of(Reply.Lines(c.Data.Rows("sections").Where(s =>
            {
                DateTime d = DateTime.Parse(S(s, "Updated"), CultureInfo.InvariantCulture);
                return (!hasFrom || d >= a) && (!hasTo || d <= b);
            }).Select(s => string.Join("^", S(s, "Supplier"), S(s, "Description"), Date(S(s, "Updated")), S(s, "Sec"), S(s, "Sec")))),
                Reply.Table("sec", c.Data.Rows("sections", "Catalogue", "V8").Select(s => new object[] { S(s, "Sec") })));
        }

        // GetSecInfo / GetSecInfoV8(UserName, Password, Sdte, Edte): the updated sections
        // (supplier^description^date^Sec^Sec), and the V8 catalogue's sections (sec).
        public static Reply GetSecInfo(Call c) { return SectionUpdates(c, c["Sdte"], c["Edte"]); }
        public static Reply GetSecInfoV8(Call c) { return GetSecInfo(c); }

        // GetSecOthFT / GetSecOthFTProdCode / GetSecOthFTECP: the sections of another sub-product
        // (Sg, ProdCode, or Sg = sub^products) that have parts for the vehicle: Sec^description^supplier.
        public static Reply GetSecOthFT(Call c)
        {
            string sub = c.Has("ProdCode") ? c["ProdCode"] : c.Field("Sg", 1);
            var v = new Vehicle { Make = c["Mfg"], Model = c["Modl"], SubModel = c["Smod"], Engine = Num(c["Engs"]), Year = (int)Num(c["StYr"]), Fuel = c["FT"] };
            return Reply.Of(Reply.Lines(c.Data.Rows("sections", "SubProdCode", sub).Where(s => c.Data.Rows("parts", "Sec", S(s, "Sec")).Any(p => Fits(p, v)))
                .Select(s => S(s, "Sec") + "^" + S(s, "Description") + "^" + S(s, "Supplier"))));
        }

        public static Reply GetSecOthFTProdCode(Call c) { return GetSecOthFT(c); }
        public static Reply GetSecOthFTECP(Call c) { return GetSecOthFT(c); }

        // The data-error reports (UpdateDataErrors): make^model^year^engine^size^comment^PC^section^type.
        public static Reply DataErrors(Call c, string code)
        {
            return Reply.Of(Reply.Lines(c.Data.Rows("dataerrors").Where(e => code == "" || Store.Same(e["SybemexCode"], code) || Store.Same(e["PCName"], code))
                .Select(e => string.Join("^", S(e, "Make"), S(e, "Model"), S(e, "Year"), S(e, "Engine"), S(e, "EngSize"), S(e, "Comment"), S(e, "PCName"), S(e, "Part"), S(e, "Type")))));
        }

        // GetDatQ(UserName, Password, V): the data-error reports of the signed-in user's account.
        public static Reply GetDatQ(Call c)
        {
            DataRow u = SignedIn(c, c["UserName"], c["Password"]);
            return DataErrors(c, u == null ? "-" : S(u, "SybemexCode"));
        }

        // The FPS parts system (FPSAllServicesRev3, SOAP RPC), which the program reaches through ADP.
        // PartLookup(sRequest = <ENQUIRY><SYSID/><PWD/><PCID/><PART>part (supplier)</PART></ENQUIRY>,
        // sResponse) answers <ENQRESP> with the FPS account (ACC, CUST) and one PART per line, its fields
        // joined by "|" where the program reads them (1 part, 11 surcharge, 12 nett, 13 status, 14 brand
        // stock, 15 Sheffield stock, 16 buddy stock, 18 description, 20 GM%). PartsPost(sRequest =
        // <POST>...</POST>, sResponse) records the order and answers <POSTRESP>. The return code is ADP's:
        // 0, 102 not that document, 103 unknown system id, 104 wrong password. The ACWeb proxies'
        // PartLookup(request) and PartsPost(request) answer the reply text alone.
        static string Tag(string text, string tag)
        {
            int a = text.IndexOf("<" + tag + ">", StringComparison.OrdinalIgnoreCase), b = text.IndexOf("</" + tag + ">", StringComparison.OrdinalIgnoreCase);
            return a < 0 || b < a ? "" : text.Substring(a + tag.Length + 2, b - a - tag.Length - 2).Trim();
        }

        static Reply Fps(Call c, string root, Func<string, DataRow[], string> answer)
        {
            string request = c.Has("sRequest") ? c["sRequest"] : c["request"];
            DataRow[] rows = c.Data.Rows("fpsstock").Where(r => Store.Same(r["SysId"], Tag(request, "SYSID"))).ToArray();
            int rc = !request.TrimStart().StartsWith("<" + root + ">", StringComparison.OrdinalIgnoreCase) ? 102
                : rows.Length == 0 ? 103 : S(rows[0], "Pwd") != Tag(request, "PWD") ? 104 : 0;
            string reply = rc == 0 ? answer(request, rows) : "";
            return c.Has("sRequest") ? Reply.Rpc(rc, "sRequest", request, "sResponse", reply) : Reply.Text(reply);
        }

        static string Esc(string text) { return System.Security.SecurityElement.Escape(text); }

        public static Reply PartLookup(Call c)
        {
            return Fps(c, "ENQUIRY", (request, rows) =>
            {
                string part = Tag(request, "PART").Split('(')[0].Trim();
                return "<ENQRESP><ACC>" + Esc(S(rows[0], "Acc")) + "</ACC><CUST>" + Esc(S(rows[0], "Cust")) + "</CUST>"
                    + string.Join("", rows.Where(r => Store.Same(r["PartNo"], part)).Select(r =>
                    {
                        string[] f = new string[20];
                        f[0] = S(r, "FpsPart"); f[10] = S(r, "Surcharge"); f[11] = S(r, "Nett"); f[12] = S(r, "Status");
                        f[13] = S(r, "BrandStock"); f[14] = S(r, "SheffieldStock"); f[15] = S(r, "BuddyStock");
                        f[17] = S(r, "Description"); f[19] = S(r, "GM");
                        return "<PART>" + Esc(string.Join("|", f)) + "</PART>";
                    })) + "</ENQRESP>";
            });
        }

        public static Reply PartsPost(Call c)
        {
            return Fps(c, "POST", (request, rows) =>
            {
                c.Data.Add("events", "SybemexCode", S(rows[0], "SysId"), "Kind", "FPSPOST", "Text", request, "Time", Now());
                return "<POSTRESP><ACC>" + Esc(Tag(request, "ACC")) + "</ACC><PARTS>" + (request.Split(new[] { "<PART>" }, StringSplitOptions.None).Length - 1) + "</PARTS></POSTRESP>";
            });
        }
    }
}
