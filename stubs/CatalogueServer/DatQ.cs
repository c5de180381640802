// GetCustDatQ(UserName, Password, MAMc, V): the account data that the program reads and sets by
// V code. MAMc is the account code, or several values joined by "^" or "~" as each caller sends.
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;

namespace CatalogueServer
{
    static partial class DatQ
    {
        static string Code(Call c) { return c.Field("MAMc", 1); }

        static string S(DataRow r, string column) { return Convert.ToString(r[column]); }

        // The product groups an account uses: its user groups when it has set them, else all.
        public static IEnumerable<DataRow> Products(Call c, string code)
        {
            var chosen = c.Data.Rows("usergroups", "SybemexCode", code).ToList();
            return c.Data.Rows("products").Where(p => chosen.Count == 0 || chosen.Any(g => Store.Same(g["SubProdCode"], S(p, "SubProdCode"))));
        }

        // 8: the vehicle index version and the makes this account does not show.
        public static Reply V8(Call c)
        {
            DataRow a = Ops.Account(c, Code(c));
            return Reply.Of(Reply.Table("vnv,vni", new[] { new object[] { S(a, "VehVer"), S(a, "ExcludedMakes") } }));
        }

        // 42: every product with its sub-group codes: Product^ProdCode^SubProdCode^Product.
        public static Reply V42(Call c)
        {
            return Reply.Of(Reply.Lines(c.Data.Rows("products").Select(p =>
                S(p, "Product") + "^" + S(p, "ProdCode") + "^" + S(p, "SubProdCode") + "^" + S(p, "Product"))));
        }

        // 287: the master product list behind the product tree.
        public static Reply V287(Call c)
        {
            var seen = new HashSet<string>();
            return Reply.Of(Reply.Table("ProdMainGrp,SubGrp,SubGrpCode,TierLevel,ProdCode,Product",
                c.Data.Rows("products").Where(p => seen.Add(S(p, "ProdMainGrp") + "|" + S(p, "SubGrpCode") + "|" + S(p, "ProdCode")))
                .Select(p => new object[] { S(p, "ProdMainGrp"), S(p, "SubGrp"), S(p, "SubGrpCode"), S(p, "TierLevel"), S(p, "ProdCode"), S(p, "Product") })));
        }

        // 273: the account's product groups for the search: Product^SubProduct^OtherProds^SubProdCode;
        // its own groups (ACUpPGUser) in their order where it has any, else the catalogue's. The
        // program reads the line by "^", so a group's own list of products ("A^B^") goes as "A,B".
        public static Reply V273(Call c)
        {
            var own = c.Data.Rows("usergroups", "SybemexCode", Code(c)).Where(g => S(g, "Product") != "")
                .OrderBy(g => S(g, "Order"), StringComparer.Ordinal).ToList();
            if (own.Count > 0)
                return Reply.Of(Reply.Lines(own.Select(g =>
                    S(g, "Product") + "^" + S(g, "SubProduct") + "^" + string.Join(",", S(g, "OtherProds").Split(new[] { '^' }, StringSplitOptions.RemoveEmptyEntries)) + "^" + S(g, "SubProdCode"))));
            return Reply.Of(Reply.Lines(Products(c, Code(c)).Select(p =>
                S(p, "Product") + "^" + S(p, "SubProduct") + "^" + S(p, "Other") + "^" + S(p, "SubProdCode"))));
        }

        // 266: MAMc = code^version sets the version of the account's product list (the program caches
        // the list under it); MAMc = code reads it.
        public static Reply V266(Call c)
        {
            DataRow a = Ops.Account(c, Code(c));
            if (c["MAMc"].Contains("^")) a["ProdVer"] = c.Field("MAMc", 2);
            return Reply.Of(Reply.Lines(new[] { S(a, "ProdVer") }));
        }

        // 279: the POS product-group mapping: KeyCode^A1^SubProdCode^SubProduct.
        public static Reply V279(Call c)
        {
            return Reply.Of(Reply.Lines(c.Data.Rows("apgroups").Select(g =>
            {
                DataRow p = c.Data.Row("products", "SubProdCode", S(g, "SubProdCode"));
                return S(g, "KeyCode") + "^" + S(g, "A1") + "^" + S(g, "SubProdCode") + "^" + (p == null ? "" : S(p, "SubProduct"));
            })));
        }

        // 294: whether the account uses its own shortcut buttons; 293 sets it (MAMc = code~True).
        public static Reply V294(Call c)
        {
            return Reply.Of(Reply.Table("UseCustom", new[] { new object[] { S(Ops.Account(c, Code(c)), "UseCustomShortcuts") } }));
        }

        public static Reply V293(Call c)
        {
            Ops.Account(c, c.Field("MAMc", 1, '~'))["UseCustomShortcuts"] = c.Field("MAMc", 2, '~');
            return Reply.Of(Reply.Lines(new string[0]));
        }

        // 296: the account's shortcut buttons; 298 clears them; 299 adds one
        // (MAMc = name~products~icon~custom~code~order).
        public static Reply V296(Call c)
        {
            return Reply.Of(Reply.Table("ShortcutName,ShortcutIcon,ProductCodes,SybemexCode,OrderNo:int,IsCustom:bool",
                c.Data.Rows("shortcuts", "SybemexCode", Code(c)).OrderBy(r => int.Parse(S(r, "OrderNo")))
                .Select(r => new object[] { S(r, "ShortcutName"), S(r, "ShortcutIcon"), S(r, "ProductCodes"), S(r, "SybemexCode"), S(r, "OrderNo"), S(r, "IsCustom") })));
        }

        public static Reply V298(Call c)
        {
            c.Data.Remove(c.Data.Rows("shortcuts", "SybemexCode", Code(c)));
            return Reply.Of(Reply.Lines(new string[0]));
        }

        public static Reply V299(Call c)
        {
            Func<int, string> f = n => c.Field("MAMc", n, '~');
            c.Data.Add("shortcuts", "ShortcutName", f(1), "ProductCodes", f(2), "ShortcutIcon", f(3), "IsCustom", f(4), "SybemexCode", f(5), "OrderNo", f(6));
            return Reply.Of(Reply.Lines(new string[0]));
        }

        // 297: the default shortcut buttons.
        public static Reply V297(Call c)
        {
            return Reply.Of(Reply.Table("ShortcutName,ShortcutIcon,IsDefault:bool,ProductCodes",
                c.Data.Rows("defaultshortcuts").Select(r => new object[] { S(r, "ShortcutName"), S(r, "ShortcutIcon"), S(r, "IsDefault"), S(r, "ProductCodes") })));
        }

        // 290: the icons a shortcut button can take (the files under data/files/icons).
        public static Reply V290(Call c)
        {
            return Reply.Of(Reply.Lines(c.Data.FileNames("icons")));
        }

        // 31: the account's supplier web addresses, Supplier^Address; 30 clears them before UpdateSuppWeb.
        public static Reply V31(Call c)
        {
            return Reply.Of(Reply.Lines(c.Data.Rows("suppweb", "SybemexCode", Code(c)).Select(r => S(r, "Supplier") + "^" + S(r, "Address"))));
        }

        public static Reply V30(Call c)
        {
            c.Data.Remove(c.Data.Rows("suppweb", "SybemexCode", Code(c)));
            return Reply.Of(Reply.Lines(new string[0]));
        }

        // 50: the suppliers whose data the account sees, Supplier^Sections.
        public static Reply V50(Call c)
        {
            var products = Products(c, Code(c)).Select(p => S(p, "SubProdCode")).ToList();
            return Reply.Of(Reply.Lines(c.Data.Rows("sections").Where(s => products.Contains(S(s, "SubProdCode")))
                .GroupBy(s => S(s, "Supplier")).OrderBy(g => g.Key).Select(g => g.Key + "^" + string.Join(",", g.Select(s => S(s, "Sec"))))));
        }

        // 51: the account's supplier-information choices, five comma-separated fields (UpSINF sets them).
        public static Reply V51(Call c)
        {
            return Reply.Of(Reply.Lines(c.Data.Rows("sinfnotes", "SybemexCode", Code(c))
                .Select(r => string.Join(",", new[] { "A", "B", "C", "D", "E" }.Select(k => S(r, k))))));
        }

        // 270 (6 for UPART): the counter messages (AC, one "-"-separated line), the SYBEMEX message
        // (AC1) and the supplier adverts (AC2, Supplier^text).
        public static Reply V270(Call c)
        {
            DataRow a = Ops.Account(c, Code(c));
            var ads = c.Data.Rows("adverts").Select(r => S(r, "Supplier") + "^" + S(r, "Text")).ToList();
            if (ads.Count == 0) ads.Add("");
            return Reply.Of(Reply.Lines(new[] { S(a, "CtrMsg") }), Reply.Lines(new[] { S(a, "SybemexMsg") }), Reply.Lines(ads));
        }

        public static Reply V6(Call c) { return V270(c); }

        // 113: the backup server's address (AC) and its version (AC1).
        public static Reply V113(Call c)
        {
            DataRow p = c.Data.Row("params", "KeyCode", "BackupURL");
            DataRow v = c.Data.Row("params", "KeyCode", "BackupURLVersion");
            return Reply.Of(Reply.Lines(new[] { c.BackupUrl + S(p, "Value") }), Reply.Lines(new[] { S(v, "Value") }));
        }

        // 114: MAMc = user^PC: the sign-out.
        public static Reply V114(Call c)
        {
            c.Data.Remove(c.Data.Rows("logins", "UserName", c.Field("MAMc", 1)).Where(r => Store.Same(r["PCName"], c.Field("MAMc", 2))));
            return Reply.Of(Reply.Lines(new string[0]));
        }

        // 258: a row when the account is a supplier test account.
        public static Reply V258(Call c)
        {
            DataRow a = Ops.Account(c, Code(c));
            return Reply.Of(Reply.Lines(S(a, "TestAccount") == "" ? new string[0] : new[] { S(a, "SybemexCode") + "^" + S(a, "TestAccount") }));
        }

        // 276: the POS sections, one "^"-joined line.
        public static Reply V276(Call c)
        {
            DataRow p = c.Data.Row("params", "KeyCode", "APSections");
            return Reply.Of(Reply.Lines(new[] { p == null ? "" : S(p, "Value") }));
        }

        // 282: the address the program probes; 283 records the result (MAMc = code^PC^Yes|No).
        public static Reply V282(Call c)
        {
            return Reply.Of(Reply.Lines(new[] { c.BaseUrl + S(c.Data.Row("params", "KeyCode", "ProbeUrl"), "Value") }));
        }

        public static Reply V283(Call c)
        {
            c.Data.Add("events", "SybemexCode", c.Field("MAMc", 1), "Kind", "PROBE", "Text", c.Field("MAMc", 2) + "^" + c.Field("MAMc", 3), "Time", DateTime.Now.ToString("s"));
            return Reply.Of(Reply.Lines(new string[0]));
        }

        // 95, 137, 138: the APLL consumables screen (frmCons) from the consumables: the sub groups
        // (main tiers), MAMc = sub group: its product lines (tier 1), MAMc = sub group^line: its
        // products, part^description^supplier^notes.
        public static Reply V95(Call c)
        {
            return Reply.Of(Reply.Lines(c.Data.Rows("consumables").Select(r => S(r, "MainTier")).Distinct()));
        }

        public static Reply V137(Call c)
        {
            return Reply.Of(Reply.Lines(c.Data.Rows("consumables", "MainTier", Code(c)).Select(r => S(r, "Tier1")).Distinct()));
        }

        public static Reply V138(Call c)
        {
            return Reply.Of(Reply.Lines(c.Data.Rows("consumables", "MainTier", Code(c)).Where(r => Store.Same(r["Tier1"], c.Field("MAMc", 2)))
                .Select(r => S(r, "PartNumber") + "^" + S(r, "ProductDesc") + "^" + S(r, "Supplier") + "^" + S(r, "Notes"))));
        }

        // 47: MAMc = a section: its supplier-information row, Sec^captions (as GetSInfo).
        public static Reply V47(Call c)
        {
            return Reply.Of(Reply.Lines(c.Data.Rows("sections", "Sec", Code(c)).Select(Ops.SectionInfo)));
        }
    }
}
