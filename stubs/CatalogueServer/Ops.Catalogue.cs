// The catalogue's structure: the vehicle index, product groups, supplier sections and the
// account's supplier preferences and user groups, with the operations that update them.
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
        static string S(DataRow r, string column) { return r == null ? "" : Convert.ToString(r[column]); }

        static XmlElement Root(string name, out XmlDocument doc)
        {
            doc = new XmlDocument();
            XmlElement root = doc.CreateElement(name);
            doc.AppendChild(root);
            return root;
        }

        static XmlElement Child(XmlElement parent, string name, string text = null, params string[] attributes)
        {
            XmlElement e = parent.OwnerDocument.CreateElement(name);
            for (int i = 0; i + 1 < attributes.Length; i += 2) e.SetAttribute(attributes[i], attributes[i + 1]);
            if (text != null) e.InnerText = text;
            parent.AppendChild(e);
            return e;
        }

        public static string Engine(string cc) { return double.Parse(cc, CultureInfo.InvariantCulture).ToString("0.0", CultureInfo.InvariantCulture); }

        // The model index: <b a=make> per make; in it one element per model with a = model,
        // b = its engines ("1.6,2.0") and c = either the years per engine ("2005-2011,2007-3000")
        // or, for a model with sub-models, "engines~submodel~years" entries joined by "^"; its
        // children read "submodel,engine". An open end year is 3000.
        public static Reply GetAllVehiclesNEW(Call c)
        {
            XmlDocument doc;
            XmlElement root = Root("ACData", out doc);
            foreach (var make in c.Data.Rows("vehicles").GroupBy(v => S(v, "Make")).OrderBy(g => g.Key))
            {
                XmlElement b = Child(root, "b", null, "a", make.Key);
                foreach (var model in make.GroupBy(v => S(v, "Model")).OrderBy(g => g.Key))
                {
                    var engines = model.Select(v => Engine(S(v, "Engine"))).Distinct().ToList();
                    string years;
                    if (model.All(v => S(v, "SubModel") == ""))
                        years = string.Join(",", engines.Select(e => Years(model.Where(v => Engine(S(v, "Engine")) == e))));
                    else
                        years = string.Join("^", model.GroupBy(v => S(v, "SubModel")).Select(sm =>
                            string.Join(",", sm.Select(v => Engine(S(v, "Engine")))) + "~" + sm.Key + "~" + string.Join(",", sm.Select(v => Years(new[] { v })))));
                    XmlElement m = Child(b, "m", null, "a", model.Key, "b", string.Join(",", engines), "c", years);
                    foreach (DataRow v in model.Where(v => S(v, "SubModel") != ""))
                        Child(m, "s", S(v, "SubModel") + "," + Engine(S(v, "Engine")));
                }
            }
            return Reply.Node(root);
        }

        static string Years(IEnumerable<DataRow> rows)
        {
            return rows.Min(v => S(v, "StartYr")) + "-" + (rows.Any(v => S(v, "EndYr") == "") ? "3000" : rows.Max(v => S(v, "EndYr")));
        }

        // A section's supplier-information row: Sec, its 20 captions, supplier, sub-product code.
        public static string SectionInfo(DataRow s)
        {
            var captions = S(s, "Captions").Split('^').ToList();
            while (captions.Count < 20) captions.Add("");
            return S(s, "Sec") + "^" + string.Join("^", captions.Take(20)) + "^" + S(s, "Supplier") + "^" + S(s, "SubProdCode");
        }

        // GetSInfo(SybemexCode): every section's supplier-information row, under one container.
        public static Reply GetSInfo(Call c)
        {
            XmlDocument doc;
            XmlElement root = Root("ACData", out doc);
            XmlElement list = Child(root, "Sections");
            foreach (DataRow s in c.Data.Rows("sections")) Child(list, "AC", SectionInfo(s));
            return Reply.Node(root);
        }

        // GetAllPG / GetAllPGECP: each product (a = ProdCode^Product) with its sub-products
        // (SubProdCode^SubProduct).
        public static Reply GetAllPG(Call c)
        {
            XmlDocument doc;
            XmlElement root = Root("ACData", out doc);
            foreach (var p in c.Data.Rows("products").GroupBy(r => S(r, "ProdCode") + "^" + S(r, "Product")))
            {
                XmlElement pg = Child(root, "pg", null, "a", p.Key);
                foreach (DataRow r in p) Child(pg, "sg", S(r, "SubProdCode") + "^" + S(r, "SubProduct"));
            }
            return Reply.Node(root);
        }

        public static Reply GetAllPGECP(Call c) { return GetAllPG(c); }

        // The account's preference for a section: its own (suppprefs) or the section's default.
        static string[] Pref(Call c, string code, DataRow section)
        {
            DataRow p = c.Data.Rows("suppprefs", "SybemexCode", code).FirstOrDefault(r => Store.Same(r["Sec"], S(section, "Sec")));
            return p == null ? new[] { S(section, "Pref"), "" } : new[] { S(p, "SPref"), S(p, "PS") };
        }

        static string Date(string iso)
        {
            DateTime d;
            return DateTime.TryParse(iso, CultureInfo.InvariantCulture, DateTimeStyles.None, out d) ? d.ToString("dd MMM yyyy", CultureInfo.InvariantCulture) : iso;
        }

        // GetSPrefAll(SYBEMEXCode): per supplier (a = name), its sections with the account's
        // preference: Sec^Pref^SubProdCode^Prefix|Letter^Date^Description.
        public static Reply GetSPrefAll(Call c)
        {
            string code = c["SYBEMEXCode"];
            XmlDocument doc;
            XmlElement root = Root("ACData", out doc);
            foreach (var supplier in c.Data.Rows("sections").GroupBy(s => S(s, "Supplier")).OrderBy(g => g.Key))
            {
                XmlElement e = Child(root, "Supp", null, "a", supplier.Key);
                foreach (DataRow s in supplier)
                {
                    string[] p = Pref(c, code, s);
                    Child(e, "Sec", S(s, "Sec") + "^" + p[0] + "^" + S(s, "SubProdCode") + "^" + p[1] + "^" + Date(S(s, "Updated")) + "^" + S(s, "Description"));
                }
            }
            return Reply.Node(root);
        }

        // ACGetSuppPref(SubGrp, CustCode): the sections of one sub-product with the account's
        // preference: Sec^Description^Supplier^Date^Pref^Prefix|Letter.
        public static Reply ACGetSuppPref(Call c)
        {
            XmlDocument doc;
            XmlElement root = Root("ACData", out doc);
            XmlElement list = Child(root, "Prefs");
            foreach (DataRow s in c.Data.Rows("sections", "SubProdCode", c["SubGrp"]))
            {
                string[] p = Pref(c, c["CustCode"], s);
                Child(list, "AC", S(s, "Sec") + "^" + S(s, "Description") + "^" + S(s, "Supplier") + "^" + Date(S(s, "Updated")) + "^" + p[0] + "^" + p[1]);
            }
            return Reply.Node(root);
        }

        // ACGetSPref(UserName, PassWord, SYBEMEXCode): the same over every section, as a DataSet.
        public static Reply ACGetSPref(Call c)
        {
            string code = c["SYBEMEXCode"];
            return Reply.Of(Reply.Lines(c.Data.Rows("sections").Select(s =>
            {
                string[] p = Pref(c, code, s);
                return S(s, "Sec") + "^" + S(s, "Description") + "^" + S(s, "Supplier") + "^" + Date(S(s, "Updated")) + "^" + p[0] + "^" + p[1] + "^" + S(s, "SubProdCode");
            })));
        }

        // GetAllSupp: every supplier name.
        public static Reply GetAllSupp(Call c)
        {
            return Reply.Of(Reply.Lines(c.Data.Rows("sections").Select(s => S(s, "Supplier")).Distinct().OrderBy(n => n)));
        }

        static IEnumerable<XmlElement> Items(XmlElement parent, string name)
        {
            return parent == null ? Enumerable.Empty<XmlElement>() : parent.GetElementsByTagName("*").Cast<XmlElement>().Where(e => string.Equals(e.LocalName, name, StringComparison.OrdinalIgnoreCase));
        }

        static string Sub(XmlElement e, string name)
        {
            XmlElement x = e == null ? null : e.ChildNodes.OfType<XmlElement>().FirstOrDefault(n => string.Equals(n.LocalName, name, StringComparison.OrdinalIgnoreCase));
            return x == null ? "" : x.InnerText.Trim();
        }

        // UpdatePrefs / UpdatePrefsNew(prfs): the account's preference per section replaces the old one.
        public static Reply UpdatePrefsNew(Call c)
        {
            XmlElement prfs = c.Element("prfs");
            string code = Sub(prfs, "CustomerID");
            foreach (XmlElement p in Items(prfs, "SuppPrefs").Concat(Items(prfs, "SuppPref")))
            {
                string sec = Sub(p, "SecCode");
                c.Data.Remove(c.Data.Rows("suppprefs", "SybemexCode", code).Where(r => Store.Same(r["Sec"], sec)));
                c.Data.Add("suppprefs", "SybemexCode", code, "Sec", sec, "SPref", Sub(p, "SPref"), "SubGp", Sub(p, "SubGp"), "PS", Sub(p, "PS"));
            }
            return Reply.Done;
        }

        public static Reply UpdatePrefs(Call c) { return UpdatePrefsNew(c); }

        // ACDelPGUser(SYBEMEXCode) clears the account's user groups; ACUpPGUser(prfs) sets them:
        // each pg has a = ProdCode^Product, b = SubProdCode^SubProduct^OtherProds, mamcode, and
        // c its place in the list; GetCustDatQ 273 then reads them back.
        public static Reply ACDelPGUser(Call c)
        {
            c.Data.Remove(c.Data.Rows("usergroups", "SybemexCode", c["SYBEMEXCode"]));
            return Reply.Done;
        }

        public static Reply ACUpPGUser(Call c)
        {
            foreach (XmlElement pg in Items(c.Element("prfs"), "pg"))
            {
                string a = Sub(pg, "a"), b = Sub(pg, "b");
                string[] s = b.Split('^');
                c.Data.Add("usergroups", "SybemexCode", Sub(pg, "mamcode"), "ProdCode", a.Split('^')[0],
                    "SubProdCode", s[0], "OtherProds", string.Join("^", s.Skip(2)), "Order", Sub(pg, "c"),
                    "Product", a.Contains("^") ? a.Substring(a.IndexOf('^') + 1) : "", "SubProduct", s.Length > 1 ? s[1] : "");
            }
            return Reply.Done;
        }
    }
}
