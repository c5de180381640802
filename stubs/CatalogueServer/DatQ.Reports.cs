// GetCustDatQ codes of the administration screens and reports: queries and their read marks,
// notes, user catalogue details, analyses of the lookups, supplier lists and part searches.
using System;
using System.Collections.Generic;
using System.Data;
using System.Globalization;
using System.Linq;

namespace CatalogueServer
{
    static partial class DatQ
    {
        static Reply None() { return Reply.Of(Reply.Lines(new string[0])); }

        static Reply Log(Call c, string kind)
        {
            c.Data.Add("events", "SybemexCode", Code(c), "Kind", kind, "Text", c["MAMc"], "Time", DateTime.Now.ToString("s"));
            return None();
        }

        static IEnumerable<DataRow> Queries(Call c, string kind, bool completed)
        {
            return c.Data.Rows("queries", "SybemexCode", Code(c)).Where(q => S(q, "Kind") == kind && (S(q, "Status") == "Completed") == completed);
        }

        // 0/1: the account's open/answered data queries as the report screens read them:
        // date^query^PC^response^response date^vehicle^supplier^PC (Logged By joins the last two).
        public static Reply V0(Call c) { return DataQueries(c, false); }
        public static Reply V1(Call c) { return DataQueries(c, true); }
        // 84/85: the same for one branch (MAMc = code^branch = PC).
        public static Reply V84(Call c) { return DataQueries(c, true); }
        public static Reply V85(Call c) { return DataQueries(c, false); }

        static Reply DataQueries(Call c, bool completed)
        {
            string branch = c.Field("MAMc", 2);
            return Reply.Of(Reply.Lines(Queries(c, "DATA", completed).Where(q => branch == "" || branch == "(All)" || Store.Same(q["PCName"], branch))
                .Select(q => string.Join("^", S(q, "Date"), S(q, "Subject") + ": " + S(q, "Text"), S(q, "PCName"), S(q, "Response"), S(q, "ResponseDate"), S(q, "Vehicle"), S(q, "Supplier"), S(q, "PCName")))));
        }

        // 2/3: the open/answered registration queries: VRM^date^query^response date^response.
        public static Reply V2(Call c) { return VrmQueries(c, false); }
        public static Reply V3(Call c) { return VrmQueries(c, true); }

        static Reply VrmQueries(Call c, bool completed)
        {
            return Reply.Of(Reply.Lines(Queries(c, "VRM", completed).Select(q =>
                string.Join("^", S(q, "VRM"), S(q, "Date"), S(q, "Text"), S(q, "ResponseDate"), S(q, "Response")))));
        }

        // 248/250: the answered data/registration queries with the PCs that have read them
        // (id~subject~pc^pc); 249/251 mark one read (MAMc = id^PC^code).
        public static Reply V248(Call c) { return ReadList(c, "DATA"); }
        public static Reply V250(Call c) { return ReadList(c, "VRM"); }
        public static Reply V249(Call c) { return MarkRead(c); }
        public static Reply V251(Call c) { return MarkRead(c); }

        static Reply ReadList(Call c, string kind)
        {
            return Reply.Of(Reply.Lines(Queries(c, kind, true).Select(q => S(q, "Id") + "~" + S(q, "Subject") + "~" + S(q, "ReadBy"))));
        }

        static Reply MarkRead(Call c)
        {
            DataRow q = c.Data.Row("queries", "Id", c.Field("MAMc", 1));
            string pc = c.Field("MAMc", 2);
            if (q != null && !S(q, "ReadBy").Split('^').Contains(pc)) q["ReadBy"] = (S(q, "ReadBy") == "" ? "" : S(q, "ReadBy") + "^") + pc;
            return None();
        }

        // 7: delete the account's obsolete notes (status 2).
        public static Reply V7(Call c)
        {
            c.Data.Remove(c.Data.Rows("notes", "SybemexCode", Code(c)).Where(n => S(n, "Status") == "2"));
            return None();
        }

        // 123: the notes the account can share, in columns: make^model^sub-model^section^part^
        // sub-product^date, years, engine, shared, note^operator, owner, Nid, status.
        public static Reply V123(Call c)
        {
            return Reply.Of(Reply.Table("Data,Years,Engine,Shared,Note,Owner,Nid,Status", c.Data.Rows("notes", "SybemexCode", Code(c)).Select(n => new object[]
            {
                string.Join("^", S(n, "Make"), S(n, "Model"), S(n, "SubModel"), S(n, "Sec"), S(n, "Part"), S(n, "SubProdCode"), S(n, "Date")),
                S(n, "Year"), S(n, "Engine"), S(n, "Shared"), S(n, "Note") + "^" + S(n, "Operator"), S(n, "SybemexCode"), S(n, "Nid"), S(n, "Status")
            })));
        }

        // 124: MAMc = shared^code^Nid; 122: MAMc = code^Nid^shared.
        public static Reply V124(Call c) { return Share(c, c.Field("MAMc", 3), c.Field("MAMc", 1)); }
        public static Reply V122(Call c) { return Share(c, c.Field("MAMc", 2), c.Field("MAMc", 3)); }

        static Reply Share(Call c, string nid, string shared)
        {
            DataRow n = c.Data.Row("notes", "Nid", nid);
            if (n != null) n["Shared"] = shared;
            return None();
        }

        // 119: the account's notes as the log lists them: Nid^code^make^model^sub-model^note^years^
        // engine^^part^section^sub-product^status^operator.
        public static Reply V119(Call c)
        {
            return Reply.Of(Reply.Lines(c.Data.Rows("notes", "SybemexCode", Code(c)).Select(n => string.Join("^", S(n, "Nid"), S(n, "SybemexCode"),
                S(n, "Make"), S(n, "Model"), S(n, "SubModel"), S(n, "Note"), S(n, "Year"), S(n, "Engine"), "", S(n, "Part"), S(n, "Sec"),
                S(n, "SubProdCode"), S(n, "Status"), S(n, "Operator")))));
        }

        // 35: the account's user catalogue details: id^code^make^model^sub-model^model description^
        // years^engines^from^part^supplier^sub-product^to^position^information.
        public static Reply V35(Call c)
        {
            return Reply.Of(Reply.Lines(c.Data.Rows("usercat", "SybemexCode", Code(c)).Select(u => string.Join("^", S(u, "Id"), S(u, "SybemexCode"),
                S(u, "Manuf"), S(u, "Model"), S(u, "SModel"), S(u, "ModDesc"), S(u, "Years"), S(u, "xinfo3"), S(u, "styr"), S(u, "partn"),
                S(u, "bsupp"), S(u, "subpg"), S(u, "edyr"), S(u, "proddesc"), S(u, "xinfo1")))));
        }

        // 36: the account's lost sales (CreateQuery V 2) in the fields the report screen reads:
        // make^model^sub-model^years^engine size^date^product group^supplier^comment^^^^^contact^
        // phone^e-mail^^^^PC^part.
        public static Reply V36(Call c)
        {
            return Reply.Of(Reply.Lines(c.Data.Rows("lostsales", "SybemexCode", Code(c)).Select(l => string.Join("^", S(l, "Make"), S(l, "Model"),
                S(l, "SubModel"), S(l, "Years"), S(l, "Engine"), S(l, "Date"), S(l, "Group"), S(l, "Supplier"), S(l, "Comment"), "", "", "", "",
                S(l, "Contact"), S(l, "Phone"), S(l, "Email"), "", "", "", S(l, "PCName"), S(l, "Part")))));
        }

        // The lookups of one month (MAMc = MM/yyyy + code), from the events the parts calls log.
        static IEnumerable<string[]> Lookups(Call c)
        {
            string month = c["MAMc"].Substring(0, Math.Min(7, c["MAMc"].Length)), code = c["MAMc"].Substring(Math.Min(7, c["MAMc"].Length));
            return c.Data.Rows("events", "SybemexCode", code).Where(e => S(e, "Kind") == "LOOKUP" && DateTime.Parse(S(e, "Time"), CultureInfo.InvariantCulture).ToString("MM/yyyy") == month)
                .SelectMany(e => { string[] f = S(e, "Text").Split('^'); return f[3].Split(',').Select(sp => new[] { f[0], f[1], f[2], sp }); });
        }

        static Reply Counts(Call c, Func<string[], string> key)
        {
            return Reply.Of(Reply.Lines(Lookups(c).GroupBy(key).OrderByDescending(g => g.Count()).Take(10).Select(g => g.Count() + "^" + g.Key)));
        }

        // 39: count^make^model; 40: count^sub-product; 41: count^make^model^sub-product;
        // 216: make^model^year^sub-product^count.
        public static Reply V39(Call c) { return Counts(c, l => l[0] + "^" + l[1]); }
        public static Reply V40(Call c) { return Counts(c, l => l[3]); }
        public static Reply V41(Call c) { return Counts(c, l => l[0] + "^" + l[1] + "^" + l[3]); }

        public static Reply V216(Call c)
        {
            return Reply.Of(Reply.Lines(Lookups(c).GroupBy(l => l[0] + "^" + l[1] + "^" + l[2] + "^" + l[3]).Select(g => g.Key + "^" + g.Count())));
        }

        // 43: the sections whose information fields the account can pick: Sec^supplier description^sub-product.
        public static Reply V43(Call c)
        {
            return Reply.Of(Reply.Lines(c.Data.Rows("sections").Select(s => S(s, "Sec") + "^" + S(s, "Description") + "^" + S(s, "SubProdCode"))));
        }

        // 44: the supplier-information choices are about to be replaced (logged).
        public static Reply V44(Call c) { return Log(c, "SINFRESET"); }

        // 196: MAMc = code^records: the size of the price file the PC loaded (logged).
        public static Reply V196(Call c) { return Log(c, "PRICEFILE"); }

        // 300 (SearchType.VRMLookup): MAMc = code^VRM^date^month, a registration the index could not place.
        public static Reply V300(Call c) { return Log(c, "VRMNOMATCH"); }

        // 46: MAMc = an exhaust system number: its parts, in columns part, description, quantity, extra.
        public static Reply V46(Call c) { return Ops.Exhaust(c, Code(c), ""); }

        // 60: every supplier name.
        public static Reply V60(Call c)
        {
            return Reply.Of(Reply.Lines(c.Data.Rows("sections").Select(s => S(s, "Supplier")).Distinct().OrderBy(n => n)));
        }

        // 64: MAMc = a part id (section:part number): section^its 20 information fields.
        public static Reply V64(Call c)
        {
            string[] id = c["MAMc"].Split(':');
            DataRow p = c.Data.Rows("parts", "Sec", id[0]).FirstOrDefault(r => id.Length > 1 && Store.Same(r["PartNo"], id[1]));
            return Reply.Of(Reply.Lines(p == null ? new string[0] : new[] { S(p, "Sec") + "^" + S(p, "Info") }));
        }

        // 81: MAMc = code^sub-product: its suppliers, supplier^section^description^section.
        public static Reply V81(Call c)
        {
            return Reply.Of(Reply.Lines(c.Data.Rows("sections", "SubProdCode", c.Field("MAMc", 2))
                .Select(s => S(s, "Supplier") + "^" + S(s, "Sec") + "^" + S(s, "Description") + "^" + S(s, "Sec"))));
        }

        // 83: the account's branches (the PCs its users sign in on).
        public static Reply V83(Call c)
        {
            return Reply.Of(Reply.Lines(c.Data.Rows("users", "SybemexCode", Code(c)).SelectMany(u => S(u, "PCs").Split(',')).Distinct()));
        }

        // 86/87: the data-error reports of a branch.
        public static Reply V86(Call c) { return Ops.DataErrors(c, Code(c)); }
        public static Reply V87(Call c) { return Ops.DataErrors(c, Code(c)); }

        // 99: MAMc = sub-product codes (","): the part numbers of those sub-products.
        public static Reply V99(Call c)
        {
            var subs = c["MAMc"].Split(',');
            return Reply.Of(Reply.Lines(c.Data.Rows("sections").Where(s => subs.Any(x => Store.Same(s["SubProdCode"], x)))
                .SelectMany(s => c.Data.Rows("parts", "Sec", S(s, "Sec"))).Select(p => S(p, "PartNo")).Distinct()));
        }

        // 106: MAMc = a part number without separators; 109 = its start: section^part^supplier^description^image.
        public static Reply V106(Call c) { return PartSearch(c, false); }
        public static Reply V109(Call c) { return PartSearch(c, true); }

        static Reply PartSearch(Call c, bool prefix)
        {
            string wanted = new string(c["MAMc"].Where(char.IsLetterOrDigit).ToArray()).ToUpperInvariant();
            return Reply.Of(Reply.Lines(c.Data.Rows("parts").Where(p =>
            {
                string bare = new string(S(p, "PartNo").Where(char.IsLetterOrDigit).ToArray()).ToUpperInvariant();
                return prefix ? bare.StartsWith(wanted) : bare == wanted;
            }).Select(p => S(p, "Sec") + "^" + S(p, "PartNo") + "^" + S(c.Data.Row("sections", "Sec", S(p, "Sec")), "Supplier") + "^" + S(p, "Description") + "^" + S(p, "Image"))));
        }

        // 252: a row when the account may change its supplier preferences (not a test account).
        public static Reply V252(Call c)
        {
            DataRow a = Ops.Account(c, Code(c));
            return Reply.Of(Reply.Lines(S(a, "TestAccount") == "" ? new[] { S(a, "SybemexCode") } : new string[0]));
        }

        // 257: the field-splitting headers (as GetFieldSplitting).
        public static Reply V257(Call c) { return Ops.GetFieldSplitting(c); }

        // 903: the part descriptions that hold the text; 904 (MAMc = text^code): the suppliers of those parts.
        public static Reply V903(Call c)
        {
            string text = c.Field("MAMc", 1);
            return Reply.Of(Reply.Lines(c.Data.Rows("parts").Where(p => S(p, "Description").IndexOf(text, StringComparison.OrdinalIgnoreCase) >= 0)
                .Select(p => S(p, "Description")).Distinct()));
        }

        public static Reply V904(Call c)
        {
            string text = c.Field("MAMc", 1);
            return Reply.Of(Reply.Lines(c.Data.Rows("parts").Where(p => S(p, "Description").IndexOf(text, StringComparison.OrdinalIgnoreCase) >= 0)
                .Select(p => S(c.Data.Row("sections", "Sec", S(p, "Sec")), "Supplier")).Distinct()));
        }

        // 277: the account's POS invoice lines, registration^POS part^invoice; 278: the invoices,
        // invoice^credit note (blank for a sale).
        public static Reply V277(Call c)
        {
            return Reply.Of(Reply.Lines(c.Data.Rows("invoices", "SybemexCode", Code(c)).Select(i => S(i, "Reg") + "^" + S(i, "PosPart") + "^" + S(i, "Invoice"))));
        }

        public static Reply V278(Call c)
        {
            return Reply.Of(Reply.Lines(c.Data.Rows("invoices", "SybemexCode", Code(c)).Select(i => S(i, "Invoice") + "^" + S(i, "Credit")).Distinct()));
        }

        // 274: MAMc = code^VRM^key: the account's earlier lookups of that registration (AC) and the
        // vehicle's series (AC1). 275: MAMc = code^VRM^sub-product: the parts sold against it:
        // POS part^part^product^line^date^sub-product^sub-product name.
        public static Reply V274(Call c)
        {
            string reg = c.Field("MAMc", 2);
            DataRow v = c.Data.Rows("vrms").FirstOrDefault(r => Store.Same(S(r, "VRM").Replace(" ", ""), reg.Replace(" ", "")));
            return Reply.Of(Reply.Lines(c.Data.Rows("vrmlog", "SybemexCode", Code(c)).Where(l => Store.Same(l["VRM"], reg)).Select(l => S(l, "VRM") + "^" + S(l, "User") + "^" + S(l, "Time"))),
                Reply.Lines(v == null || S(v, "Series") == "" ? new string[0] : new[] { S(v, "Series") }));
        }

        public static Reply V275(Call c)
        {
            string reg = c.Field("MAMc", 2), sub = c.Field("MAMc", 3);
            return Reply.Of(Reply.Lines(c.Data.Rows("sales", "SybemexCode", Code(c)).Where(s => Store.Same(s["VRM"], reg) && (sub == "" || Store.Same(s["SubProdCode"], sub)))
                .Select(s => string.Join("^", S(s, "PosPart"), S(s, "PartNo"), S(s, "ProdCode"), S(s, "Line"), S(s, "Date"), S(s, "SubProdCode"),
                    S(c.Data.Row("products", "SubProdCode", S(s, "SubProdCode")), "SubProduct")))));
        }
    }
}
