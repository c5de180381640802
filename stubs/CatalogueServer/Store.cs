// The data set of the stand-in catalogue server: every data/*.tsv file is one table (a header
// line of column names, then tab-separated rows), held in memory; what the update operations
// send is written into these tables, so that later reads return it. data/files holds the files
// that the download, image and PDF addresses fetch.
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.IO.Compression;
using System.Linq;

namespace CatalogueServer
{
    class Store
    {
        readonly Dictionary<string, DataTable> tables = new Dictionary<string, DataTable>(StringComparer.OrdinalIgnoreCase);
        readonly string files;

        public Store(string folder)
        {
            files = Path.Combine(folder, "files");
            foreach (string file in Directory.GetFiles(folder, "*.tsv"))
            {
                var t = new DataTable(Path.GetFileNameWithoutExtension(file));
                string[] lines = System.IO.File.ReadAllLines(file);
                foreach (string name in lines[0].Split('\t')) t.Columns.Add(name);
                foreach (string line in lines.Skip(1))
                {
                    if (line.Trim().Length == 0 || line.StartsWith("#")) continue;
                    string[] cells = line.Split('\t');
                    t.Rows.Add(Enumerable.Range(0, t.Columns.Count).Select(i => (object)(i < cells.Length ? Dated(cells[i]) : "")).ToArray());
                }
                tables[t.TableName] = t;
            }
        }

        // A cell "today-N" is the date N days before the server started (yyyy-MM-dd), so that rows
        // such as a recently updated section stay recent.
        static string Dated(string cell)
        {
            int days;
            return cell.StartsWith("today-") && int.TryParse(cell.Substring(6), out days) ? DateTime.Today.AddDays(-days).ToString("yyyy-MM-dd") : cell;
        }

        public DataTable Table(string name) { return tables[name]; }

        public IEnumerable<DataRow> Rows(string table) { return tables[table].Rows.Cast<DataRow>(); }

        public IEnumerable<DataRow> Rows(string table, string column, string value)
        {
            return Rows(table).Where(r => Same(r[column], value));
        }

        public DataRow Row(string table, string column, string value)
        {
            return Rows(table, column, value).FirstOrDefault();
        }

        // Adds a row; the values are column/value pairs, the other columns stay empty.
        public DataRow Add(string table, params string[] pairs)
        {
            DataTable t = tables[table];
            DataRow r = t.NewRow();
            foreach (DataColumn c in t.Columns) r[c] = "";
            for (int i = 0; i + 1 < pairs.Length; i += 2) r[pairs[i]] = pairs[i + 1] ?? "";
            t.Rows.Add(r);
            return r;
        }

        public void Remove(IEnumerable<DataRow> rows)
        {
            foreach (DataRow r in rows.ToList()) r.Table.Rows.Remove(r);
        }

        // The next number for an id column that holds whole numbers.
        public string NextId(string table, string column)
        {
            return (Rows(table).Select(r => { int n; return int.TryParse((string)r[column], out n) ? n : 0; })
                .DefaultIfEmpty(0).Max() + 1).ToString();
        }

        public static bool Same(object a, string b)
        {
            return string.Equals(Convert.ToString(a).Trim(), (b ?? "").Trim(), StringComparison.OrdinalIgnoreCase);
        }

        // A file under data/files by its path, or else (but for a page) by its name alone, ignoring case; a .zip that
        // is not there is made from the folder of the same name; null if none.
        public byte[] File(string urlPath)
        {
            if (!Directory.Exists(files)) return null;
            string wanted = Uri.UnescapeDataString(urlPath).Replace('\\', '/').Trim('/');
            string hit = Find(Directory.GetFiles(files, "*", SearchOption.AllDirectories), wanted);
            if (hit != null) return System.IO.File.ReadAllBytes(hit);
            if (!wanted.EndsWith(".zip", StringComparison.OrdinalIgnoreCase)) return null;
            string folder = Find(Directory.GetDirectories(files, "*", SearchOption.AllDirectories), wanted.Substring(0, wanted.Length - 4));
            if (folder == null) return null;
            var zip = new MemoryStream();
            using (var archive = new ZipArchive(zip, ZipArchiveMode.Create, true))
                foreach (string f in Directory.GetFiles(folder, "*", SearchOption.AllDirectories))
                    using (Stream entry = archive.CreateEntry(f.Substring(folder.Length + 1).Replace('\\', '/')).Open())
                        entry.Write(System.IO.File.ReadAllBytes(f), 0, (int)new FileInfo(f).Length);
            return zip.ToArray();
        }

        string Find(string[] all, string wanted)
        {
            return all.FirstOrDefault(f => f.Substring(files.Length + 1).Replace('\\', '/').Equals(wanted, StringComparison.OrdinalIgnoreCase))
                ?? (Path.GetExtension(wanted).StartsWith(".htm", StringComparison.OrdinalIgnoreCase) ? null
                : all.FirstOrDefault(f => Path.GetFileName(f).Equals(Path.GetFileName(wanted), StringComparison.OrdinalIgnoreCase)));
        }

        public IEnumerable<string> FileNames(string folder)
        {
            string dir = Path.Combine(files, folder);
            return Directory.Exists(dir) ? Directory.GetFiles(dir).Select(Path.GetFileName).OrderBy(n => n) : Enumerable.Empty<string>();
        }
    }
}
