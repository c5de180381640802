// The update operations (UpTm and the SOAP envelopes that PostWS and the proxies send): notes,
// queries, messages, supplier information and web addresses, the set-up password, mail, and
// the logs they keep. What they send is stored so that the reads return it.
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
        static string Now() { return DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture); }

        // UpTm(MAMc, Tm, Mchn): Mchn says what Tm is. MAMONLY = the account's parameter list,
        // MAMWEBU/MAMVEHU/MAMSINFV = the version of its web addresses/vehicle list/supplier
        // information, RECSALENEW = a sale (code*VRM*POS part*part*section*product*sub-product*
        // MMyyyy*line*..), USERC = delete user catalogue detail Tm; anything else is logged.
        public static Reply UpTm(Call c)
        {
            string code = c["MAMc"], tm = c["Tm"], kind = c["Mchn"].ToUpperInvariant();
            DataRow a = c.Data.Row("accounts", "SybemexCode", code);
            string column = kind == "MAMONLY" ? "Params" : kind == "MAMWEBU" ? "WebSVer" : kind == "MAMVEHU" ? "VehVer" : kind == "MAMSINFV" ? "SINFver" : null;
            if (column != null && a != null) a[column] = tm;
            else if (kind == "RECSALENEW")
            {
                string[] f = tm.Split('*');
                Func<int, string> at = i => i < f.Length ? f[i] : "";
                c.Data.Add("sales", "SybemexCode", at(0), "VRM", at(1), "PosPart", at(2), "PartNo", at(3), "Sec", at(4), "ProdCode", at(5),
                    "SubProdCode", at(6), "Line", at(8), "Date", DateTime.Now.ToString("yyyy-MM-dd"));
            }
            else if (kind == "USERC") c.Data.Remove(c.Data.Rows("usercat", "Id", tm));
            else c.Data.Add("events", "SybemexCode", code, "Kind", kind, "Text", tm, "Time", Now());
            return Reply.Done;
        }

        // UPmsg(UserName, Password, Mamc, Msgs, Mammsg): the counter messages ("^"-joined).
        public static Reply UPmsg(Call c)
        {
            Account(c, c["Mamc"])["CtrMsg"] = c["Msgs"].TrimEnd('^').Replace("^", "-");
            return Reply.Done;
        }

        // UPPW(UserName, Password, SybemexCode, NPW): the account's set-up password.
        public static Reply UPPW(Call c)
        {
            if (SignedIn(c, c["UserName"], c["Password"]) == null) throw new InvalidOperationException("Unable to verify username or password");
            Account(c, c["SybemexCode"])["ClientPW"] = c["NPW"];
            return Reply.Done;
        }

        // UpVrm(Br = code~branch, VRM): a registration looked up from the POS.
        public static Reply UpVrm(Call c)
        {
            c.Data.Add("vrmlog", "SybemexCode", c.Field("Br", 1, '~'), "VRM", c.Field("VRM", 1, '-'), "User", c.Field("Br", 2, '~'), "Time", Now());
            return Reply.Done;
        }

        // AUCD(prfs): a user catalogue application (a part the account adds to the catalogue).
        public static Reply AUCD(Call c)
        {
            XmlElement p = c.Element("prfs") ?? c.Body;
            var values = new List<string> { "Id", c.Data.NextId("usercat", "Id"), "SybemexCode", Sub(p, "Mamcode") };
            foreach (DataColumn col in c.Data.Table("usercat").Columns)
                if (col.ColumnName != "Id" && col.ColumnName != "SybemexCode") { values.Add(col.ColumnName); values.Add(Sub(p, col.ColumnName)); }
            c.Data.Add("usercat", values.ToArray());
            return Reply.Done;
        }

        // CreateNote / CreateNotePRT(UserName, Password, prfs = clsNotes): a catalogue note.
        public static Reply CreateNote(Call c)
        {
            XmlElement p = c.Element("prfs");
            string[] com = Sub(p, "Com").Split('^');
            c.Data.Add("notes", "Nid", c.Data.NextId("notes", "Nid"), "SybemexCode", Sub(p, "Mc"), "Make", Sub(p, "Man").Split('^')[0],
                "Model", Sub(p, "Model"), "SubModel", Sub(p, "Smod"), "Year", Sub(p, "Yr"), "Engine", Sub(p, "Es"), "Note", com[0],
                "Operator", com.Length > 1 ? com[1] : "", "Status", Sub(p, "V"), "Sec", Sub(p, "Sec"), "Part", Sub(p, "Part"),
                "SubProdCode", Sub(p, "Nv").Split('^')[0], "Shared", "0", "Date", DateTime.Now.ToString("yyyy-MM-dd"));
            return Reply.Done;
        }

        public static Reply CreateNotePRT(Call c) { return CreateNote(c); }

        // UpdateNote(prfs = clsNotesUpdate): each note's status (V) and comment.
        public static Reply UpdateNote(Call c)
        {
            foreach (XmlElement n in Items(c.Element("prfs"), "note"))
            {
                DataRow row = c.Data.Row("notes", "Nid", Sub(n, "Nid"));
                if (row == null) continue;
                row["Status"] = Sub(n, "V");
                // Com = note^operator^invoice~years (a general note: GENERALNOTE~note^operator¥invoice~years).
                string[] com = Sub(n, "Com").Replace("GENERALNOTE~", "").Split('~')[0].Split('^', '\u00a5');
                if (com[0] != "") row["Note"] = com[0];
                if (com.Length > 2) row["Invoice"] = com[2];
            }
            return Reply.Done;
        }

        // DelNote(prfs = clsDelNote).
        public static Reply DelNote(Call c)
        {
            c.Data.Remove(c.Data.Rows("notes", "Nid", Sub(c.Element("prfs") ?? c.Body, "Nid")));
            return Reply.Done;
        }

        // The notes for a vehicle: the account's own (and shared ones when Mc ends "^1"), and the
        // national notes (SYBEMEX's). AC/AC1 rows: Make^Model^SubModel^Note^Part^Invoice, years,
        // engine, Nid, owner.
        public static Reply GetActNote(Call c)
        {
            string code = c.Field("Mc", 1);
            bool shared = c.Field("Mc", 2) == "1";
            Func<DataRow, bool> fits = n => (c["Sc"] == "" || S(n, "Sec") == "" || Store.Same(n["Sec"], c["Sc"]))
                && (c["Pr"] == "" || S(n, "SubProdCode") == "" || Store.Same(n["SubProdCode"], c["Pr"]))
                && Store.Same(n["Make"], c["Man"]) && (S(n, "Model") == "" || Store.Same(n["Model"], c["Model"]))
                && S(n, "Status") != "2";
            string cols = "Data,Years,Engine:double,Nid,Owner";
            Func<DataRow, object[]> row = n => new object[] { S(n, "Make") + "^" + S(n, "Model") + "^" + S(n, "SubModel") + "^" + S(n, "Note") + "^" + S(n, "Part") + "^" + S(n, "Invoice"),
                S(n, "Year"), S(n, "Engine") == "" ? "0" : S(n, "Engine"), S(n, "Nid"), S(n, "SybemexCode") };
            var notes = c.Data.Rows("notes").Where(fits).ToList();
            return Reply.Of(Reply.Table(cols, notes.Where(n => Store.Same(n["SybemexCode"], code) || (shared && S(n, "Shared") == "1")).Select(row)),
                Reply.Table(cols, notes.Where(n => Store.Same(n["SybemexCode"], "SYBEMEX")).Select(row)));
        }

        // GetNote(Mc, V, St, Pg), catalogue note maintenance: St says which of the account's notes
        // to list: 1 all, 2 of status V, 3 of status V in product group Pg, 4 in group Pg (its name,
        // "&" sent as "_"), 5 and 6 the general notes (no vehicle), all or of status V. An AC row per
        // note: Make^Model^SubModel^Part^Sec^Group^Date, years, engine, status, Note^Operator^Invoice,
        // sub-product, Nid, operator; a general note's first column is
        // Date^Status^Part^Operator^Note^Operator¥Invoice^Nid.
        public static Reply GetNote(Call c)
        {
            string st = c["St"], group = c["Pg"].Replace('_', '&');
            bool general = st == "5" || st == "6", byStatus = st == "2" || st == "3" || st == "6", byGroup = st == "3" || st == "4";
            Func<DataRow, string> groupOf = n => S(c.Data.Row("products", "SubProdCode", S(n, "SubProdCode")), "Product");
            var notes = c.Data.Rows("notes", "SybemexCode", c["Mc"]).Where(n => (S(n, "Make") == "") == general
                && (!byStatus || S(n, "Status") == c["V"]) && (!byGroup || Store.Same(groupOf(n), group)));
            if (general)
                return Reply.Of(Reply.Table("Data", notes.Select(n => new object[] { string.Join("^", S(n, "Date"), S(n, "Status"), S(n, "Part"),
                    S(n, "Operator"), S(n, "Note"), S(n, "Operator") + "\u00a5" + S(n, "Invoice"), S(n, "Nid")) })));
            return Reply.Of(Reply.Table("Data,Years,Engine,Status,Com,SubProduct,Nid,Operator", notes.Select(n => new object[] {
                string.Join("^", S(n, "Make"), S(n, "Model"), S(n, "SubModel"), S(n, "Part"), S(n, "Sec"), groupOf(n).Replace("&", "_"), S(n, "Date")),
                S(n, "Year"), S(n, "Engine"), S(n, "Status"), S(n, "Note") + "^" + S(n, "Operator") + "^" + S(n, "Invoice"),
                S(c.Data.Row("products", "SubProdCode", S(n, "SubProdCode")), "SubProduct"), S(n, "Nid"), S(n, "Operator") })));
        }

        // CreateQuery(UserName, Password, prfs = clsQuery): a data query (V 0) or a lost sale (V 2:
        // Nv = group^supplier with "&" sent as "_", Com = text^operator with "&" as "amp;", Cd =
        // part^VRM^contact^phone^e-mail^query type^number^branch^PC).
        public static Reply CreateQuery(Call c)
        {
            XmlElement p = c.Element("prfs");
            string[] cd = Sub(p, "Cd").Split('^'), nv = Sub(p, "Nv").Replace('¬', '^').Split('^');
            Func<string[], int, string> at = (a, i) => i < a.Length ? a[i] : "";
            if (Sub(p, "V") == "2")
            {
                decimal size;
                decimal.TryParse(Sub(p, "Es"), NumberStyles.Number, CultureInfo.InvariantCulture, out size);
                c.Data.Add("lostsales", "SybemexCode", Sub(p, "Mc"), "Date", DateTime.Now.ToString("MMM dd yyyy h:mmtt", CultureInfo.InvariantCulture),
                    "Make", Sub(p, "Man"), "Model", Sub(p, "Model"), "SubModel", Sub(p, "Smod"), "Years", Sub(p, "Yr"), "Engine", size.ToString("0.00", CultureInfo.InvariantCulture),
                    "Group", at(nv, 0).Replace('_', '&'), "Supplier", at(nv, 1).Replace('_', '&'), "Comment", Sub(p, "Com").Split('^')[0].Replace("amp;", "&"),
                    "Contact", at(cd, 2), "Phone", at(cd, 3), "Email", at(cd, 4), "PCName", at(cd, cd.Length - 1), "Part", Sub(p, "Part"));
                return Reply.Done;
            }
            AddQuery(c, "DATA", Sub(p, "Mc"), at(cd, 5) == "" ? "Data Query" : at(cd, 5), at(cd, cd.Length - 1), at(nv, 1),
                Sub(p, "Com").Split('^')[0], at(cd, 1), (Sub(p, "Man") + " " + Sub(p, "Model") + " " + Sub(p, "Smod")).Trim(), Sub(p, "Part"), Sub(p, "Sec"));
            return Reply.Done;
        }

        // UpVRMerr(UserName, Password, MAMc, VRM, Uc = date^text, Cdets): a query on a registration's data.
        public static Reply UpVRMerr(Call c)
        {
            AddQuery(c, "VRM", c["MAMc"], c["VRM"], "", "", c.Field("Uc", 2), c["VRM"], "", "", "");
            return Reply.Done;
        }

        static void AddQuery(Call c, string kind, string code, string subject, string pc, string supplier, string text, string vrm, string vehicle, string part, string sec)
        {
            c.Data.Add("queries", "Id", c.Data.NextId("queries", "Id"), "SybemexCode", code, "Kind", kind, "Date", DateTime.Now.ToString("dd/MM/yyyy"),
                "Subject", subject, "PCName", pc, "Supplier", supplier, "Status", "Open", "Text", text, "VRM", vrm, "Vehicle", vehicle, "Part", part, "Sec", sec);
        }

        // UPQuery(Username, Password, Nid, MAMr = response^date): the answer to a query.
        public static Reply UPQuery(Call c)
        {
            DataRow q = c.Data.Row("queries", "Id", c["Nid"]);
            if (q == null) throw new InvalidOperationException("No query " + c["Nid"]);
            q["Response"] = c.Field("MAMr", 1).Replace("amp;", "&");
            q["ResponseDate"] = c.Field("MAMr", 2);
            q["Status"] = "Completed";
            return Reply.Done;
        }

        public static Reply UPvrmQ(Call c) { return UPQuery(c); }

        // UpSINF(prfs = clsSupUpdate): the account's supplier-information choices (snote a..e).
        public static Reply UpSINF(Call c)
        {
            XmlElement p = c.Element("prfs");
            string code = Sub(p, "mamcode");
            var notes = Items(p, "snote").ToList();
            c.Data.Remove(c.Data.Rows("sinfnotes", "SybemexCode", code));
            foreach (XmlElement n in notes)
                c.Data.Add("sinfnotes", "SybemexCode", code, "A", Sub(n, "a"), "B", Sub(n, "b"), "C", Sub(n, "c"), "D", Sub(n, "d"), "E", Sub(n, "e"));
            return Reply.Done;
        }

        // UpdateSuppWeb(prfs = clsSuppEmail): the account's supplier web addresses.
        public static Reply UpdateSuppWeb(Call c)
        {
            XmlElement p = c.Element("prfs");
            string code = Sub(p, "CustomerID");
            c.Data.Remove(c.Data.Rows("suppweb", "SybemexCode", code));
            foreach (XmlElement e in Items(p, "SuppEmail"))
                c.Data.Add("suppweb", "SybemexCode", code, "Supplier", Sub(e, "sname").Replace("amp;", "&"), "Address", Sub(e, "email").Replace("amp;", "&"));
            return Reply.Done;
        }

        // UpdateVrmErrors / UpdateDataErrors(prfs): reports of wrong registration or catalogue data
        // (VehDet = make^model^year^engine^size).
        public static Reply UpdateVrmErrors(Call c)
        {
            XmlElement p = c.Element("prfs");
            AddQuery(c, "VRM", Sub(p, "CustCode"), Sub(p, "VRM"), "", "", Sub(p, "UserComm"), Sub(p, "VRM"), "", "", "");
            return Reply.Done;
        }

        public static Reply UpdateDataErrors(Call c)
        {
            XmlElement p = c.Element("prfs");
            string[] v = (Sub(p, "VehDet") + "^^^^").Split('^');
            c.Data.Add("dataerrors", "SybemexCode", Sub(p, "CustCode"), "Make", v[0], "Model", v[1], "Year", v[2], "Engine", v[3], "EngSize", v[4],
                "Part", Sub(p, "PrtDet"), "Comment", Sub(p, "Comm"), "PCName", Sub(p, "UserID"), "Type", "DATA");
            return Reply.Done;
        }

        // SendEMail / SendEMailAT(UserName, Password, MailTo, Subject, Body[, Attachm]): the mail is
        // kept in the outbox table (no mail server here); the answer is "Sent".
        public static Reply SendEMail(Call c)
        {
            if (c["MailTo"].Trim() == "") throw new InvalidOperationException("No address to send to");
            c.Data.Add("outbox", "MailTo", c["MailTo"], "Subject", c["Subject"], "Body", c["Body"], "Attachment", c["Attachm"], "Time", Now());
            return Reply.Text("Sent");
        }

        public static Reply SendEMailAT(Call c) { return SendEMail(c); }
    }
}
