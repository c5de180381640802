// The operations of the stand-in catalogue server: each public static method of Ops is the
// operation of that name (any case), whatever service path or binding it is called through.
// GetCustDatQ and CWREP pick their query by the V code (DatQ.V<n>, Rep.V<n>).
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Reflection;
using System.Xml;

namespace CatalogueServer
{
    static partial class Ops
    {
        static readonly Dictionary<string, MethodInfo> ops = Table(typeof(Ops));
        static readonly Dictionary<string, MethodInfo> datQ = Table(typeof(DatQ));
        static readonly Dictionary<string, MethodInfo> rep = Table(typeof(Rep));

        static Dictionary<string, MethodInfo> Table(Type type)
        {
            return type.GetMethods(BindingFlags.Public | BindingFlags.Static)
                .Where(m => m.ReturnType == typeof(Reply)).ToDictionary(m => m.Name, StringComparer.OrdinalIgnoreCase);
        }

        public static Reply Answer(Call c)
        {
            if (c.Op.EndsWith(".asmx", StringComparison.OrdinalIgnoreCase))
                return Reply.Text("Operations: " + string.Join(", ", ops.Keys.OrderBy(k => k)));
            MethodInfo m;
            if (!ops.TryGetValue(c.Op, out m)) throw new InvalidOperationException("Unknown operation " + c.Op);
            return Invoke(m, c);
        }

        static Reply Invoke(MethodInfo m, Call c)
        {
            try { return (Reply)m.Invoke(null, new object[] { c }); }
            catch (TargetInvocationException ex) { throw ex.InnerException; }
        }

        // GetCustDatQ(UserName, Password, MAMc, V): one query per V code.
        public static Reply GetCustDatQ(Call c) { return ByCode(datQ, c, "GetCustDatQ"); }

        // CWREP(UserName, Password, Mamc, Sg, Mfg, modl, Supp, V, Lim): reports and settings by V code.
        public static Reply CWREP(Call c) { return ByCode(rep, c, "CWREP"); }

        static Reply ByCode(Dictionary<string, MethodInfo> codes, Call c, string op)
        {
            MethodInfo m;
            if (!codes.TryGetValue("V" + c["V"].Trim(), out m)) throw new InvalidOperationException(op + " has no query V=" + c["V"]);
            return Invoke(m, c);
        }

        // The password as the program sends it: Enc.Encr(Password, False) moves each character up by two.
        public static string Wire(string password)
        {
            return new string(password.Select(ch => (char)(ch + 2)).ToArray());
        }

        public static DataRow Account(Call c, string code)
        {
            DataRow a = c.Data.Row("accounts", "SybemexCode", code);
            if (a == null) throw new InvalidOperationException("No account " + code);
            return a;
        }

        // The user whose name and password a call carries, or null.
        public static DataRow SignedIn(Call c, string user, string password)
        {
            DataRow u = c.Data.Row("users", "UserName", user);
            return u != null && (string)u["Password"] != "" && Wire((string)u["Password"]) == password ? u : null;
        }

        // GetLoginDEC(UName = user^PC, pword): the account and its settings for a user on a PC it lists
        // ("*" lists every PC);
        // SybemexCode "Invalid PC Name" for a PC not listed; no row for a wrong name or password.
        public static Reply GetLoginDEC(Call c)
        {
            string name = c.Field("UName", 1), pc = c.Field("UName", 2);
            DataTable accounts = c.Data.Table("accounts");
            var t = new DataTable("AC");
            t.Columns.Add("SybemexCode");
            t.Columns.Add("CustName");
            t.Columns.Add("UserName");
            t.Columns.Add("PCName");
            foreach (DataColumn col in accounts.Columns)
                if (!t.Columns.Contains(col.ColumnName)) t.Columns.Add(col.ColumnName);
            DataRow user = SignedIn(c, name, c["pword"]);
            if (user != null)
            {
                DataRow row = t.NewRow();
                bool listed = ((string)user["PCs"]).Split(',').Any(p => p.Trim() == "*" || Store.Same(p, pc));
                if (!listed) row["SybemexCode"] = "Invalid PC Name";
                else
                {
                    DataRow a = Account(c, (string)user["SybemexCode"]);
                    // Addresses kept as paths are on this server.
                    foreach (DataColumn col in accounts.Columns)
                        row[col.ColumnName] = S(a, col.ColumnName).StartsWith("/") ? (col.ColumnName == "BackupURL" ? c.BackupUrl : c.BaseUrl) + a[col] : a[col];
                    row["UserName"] = user["UserName"];
                    row["PCName"] = pc;
                    c.Data.Remove(c.Data.Rows("logins", "UserName", name).Where(r => Store.Same(r["PCName"], pc)));
                    c.Data.Add("logins", "UserName", name, "PCName", pc, "SybemexCode", (string)a["SybemexCode"], "Since", DateTime.Now.ToString("s"));
                }
                t.Rows.Add(row);
            }
            return Reply.Of(t);
        }

        // LoadParam(UserName, Password, KeyCode): a server parameter (lists of account codes and the like).
        public static Reply LoadParam(Call c)
        {
            return Reply.Text(S(c.Data.Row("params", "KeyCode", c["KeyCode"]), "Value"));
        }
    }
}
