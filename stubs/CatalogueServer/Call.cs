// One request to the stand-in catalogue server, read the same way whatever its binding: an HTTP
// GET or form POST ".../<Op>?a=b&..." (the HttpGet binding that GetRemoteXML uses), or a SOAP
// envelope (the proxies and PostWS), whose operation is the body's first element.
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Text;
using System.Xml;

namespace CatalogueServer
{
    class Call
    {
        public string Op;
        public bool Soap;
        public string Ns = "http://tempuri.org/";
        public string BaseUrl;
        // Where the backup server's addresses point: this server unless --backup names another.
        public static string BackupBase;
        public string BackupUrl { get { return BackupBase ?? BaseUrl; } }
        public Store Data;
        public XmlElement Body;
        readonly Dictionary<string, string> values = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);

        public string this[string name]
        {
            get { string v; return values.TryGetValue(name, out v) ? v ?? "" : ""; }
        }

        public bool Has(string name) { return values.ContainsKey(name); }

        // A complex SOAP argument (prfs, notes..), or null.
        public XmlElement Element(string name)
        {
            if (Body == null) return null;
            foreach (XmlNode n in Body.ChildNodes)
                if (n is XmlElement && string.Equals(n.LocalName, name, StringComparison.OrdinalIgnoreCase)) return (XmlElement)n;
            return null;
        }

        // The "^"-separated fields of a value, 1-based as the program's field() counts them.
        public string Field(string name, int n, char sep = '^')
        {
            string[] parts = this[name].Split(sep);
            return n <= parts.Length ? parts[n - 1].Trim() : "";
        }

        public static Call From(HttpListenerRequest request, Store data)
        {
            var call = new Call { Data = data };
            call.BaseUrl = "http://" + request.Url.Authority;
            string path = request.Url.AbsolutePath.TrimEnd('/');
            string last = path.Substring(path.LastIndexOf('/') + 1);
            string body = "";
            if (request.HasEntityBody)
                using (var reader = new StreamReader(request.InputStream, Encoding.UTF8)) body = reader.ReadToEnd();
            if (body.TrimStart().StartsWith("<"))
            {
                var doc = new XmlDocument();
                doc.LoadXml(body);
                XmlElement envelopeBody = null;
                foreach (XmlNode n in doc.DocumentElement.ChildNodes)
                    if (n is XmlElement && n.LocalName == "Body") envelopeBody = (XmlElement)n;
                foreach (XmlNode n in (envelopeBody ?? doc.DocumentElement).ChildNodes)
                    if (n is XmlElement) { call.Body = (XmlElement)n; break; }
                call.Soap = true;
                call.Op = call.Body.LocalName;
                call.Ns = call.Body.NamespaceURI;
                foreach (XmlNode n in call.Body.ChildNodes)
                    if (n is XmlElement) call.values[n.LocalName] = n.InnerText;
                return call;
            }
            // A file, or the root of a site (a page, not an operation).
            if (last.Length == 0 || last.Contains(".") && !last.EndsWith(".asmx", StringComparison.OrdinalIgnoreCase)) return call;
            call.Op = last;
            Parse(request.Url.Query, call.values);
            if (body.Length > 0) Parse(body, call.values);
            return call;
        }

        // Query text as ASP.NET reads it: "+" is a space, %xx is decoded, a repeated name keeps the first.
        static void Parse(string query, Dictionary<string, string> into)
        {
            foreach (string pair in query.TrimStart('?').Split('&'))
            {
                if (pair.Length == 0) continue;
                int eq = pair.IndexOf('=');
                string name = Decode(eq < 0 ? pair : pair.Substring(0, eq));
                if (!into.ContainsKey(name)) into[name] = eq < 0 ? "" : Decode(pair.Substring(eq + 1));
            }
        }

        static string Decode(string s)
        {
            return Uri.UnescapeDataString(s.Replace('+', ' '));
        }
    }
}
