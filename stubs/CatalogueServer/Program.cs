// Stand-in for the catalogue web services that the program calls (the ACWeb, V8, supplier,
// MOT, VRM and mail services): one HttpListener on 127.0.0.1 that answers every operation by
// name, whatever the path, from the data set in data/. See the README.
using System;
using System.Configuration;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Threading;

namespace CatalogueServer
{
    static class Program
    {
        static Store store;

        static int Main(string[] args)
        {
            // --parent=<pid>: stop when that process ends (the tests' fixture passes its own).
            string parent = args.FirstOrDefault(a => a.StartsWith("--parent="));
            if (parent != null) Watch(int.Parse(parent.Substring(9)));
            // --backup=<port>: the backup server that this one names (another instance on that port).
            string backup = args.FirstOrDefault(a => a.StartsWith("--backup="));
            if (backup != null) Call.BackupBase = "http://127.0.0.1:" + int.Parse(backup.Substring(9));
            args = args.Where(a => !a.StartsWith("--")).ToArray();
            int port = int.Parse(args.Length > 0 ? args[0] : ConfigurationManager.AppSettings["Port"] ?? "8765");
            string folder = args.Length > 1 ? args[1] : Path.Combine(AppDomain.CurrentDomain.BaseDirectory,
                ConfigurationManager.AppSettings["DataFolder"] ?? "data");
            store = new Store(folder);
            var listener = new HttpListener();
            listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
            listener.Start();
            Console.WriteLine("CatalogueServer on http://127.0.0.1:" + port + "/ with " + folder);
            while (true)
            {
                // One request at a time, so the data set needs no locks.
                Handle(listener.GetContext());
            }
        }

        static void Watch(int pid)
        {
            var watcher = new Thread(() =>
            {
                while (true)
                {
                    try { if (Process.GetProcessById(pid).HasExited) break; }
                    catch (ArgumentException) { break; }
                    Thread.Sleep(1000);
                }
                Environment.Exit(0);
            }) { IsBackground = true };
            watcher.Start();
        }

        static void Handle(HttpListenerContext ctx)
        {
            string status = "200";
            try
            {
                var call = Call.From(ctx.Request, store);
                byte[] body;
                string type;
                if (call.Op == null)
                {
                    body = Ops.Page(call, ctx.Request.Url.AbsolutePath) ?? store.File(ctx.Request.Url.AbsolutePath);
                    if (body == null) { status = "404"; Send(ctx, 404, "text/plain", Encoding.UTF8.GetBytes("Not found")); }
                    else Send(ctx, 200, MimeType(ctx.Request.Url.AbsolutePath), body);
                    Console.WriteLine(ctx.Request.HttpMethod + " " + ctx.Request.Url.AbsolutePath + " " + status);
                    return;
                }
                Reply reply = Ops.Answer(call);
                body = Encoding.UTF8.GetBytes(reply.Write(call, out type));
                Send(ctx, 200, type, body);
                Console.WriteLine(call.Op + (call["V"] != "" ? " V=" + call["V"] : "") + " " + status);
            }
            catch (Exception ex)
            {
                Console.WriteLine(ctx.Request.RawUrl + " 500 " + ex.Message);
                string fault = "<?xml version=\"1.0\" encoding=\"utf-8\"?><soap:Envelope xmlns:soap=\"http://schemas.xmlsoap.org/soap/envelope/\"><soap:Body><soap:Fault><faultcode>soap:Server</faultcode><faultstring>"
                    + System.Security.SecurityElement.Escape(ex.Message) + "</faultstring></soap:Fault></soap:Body></soap:Envelope>";
                try { Send(ctx, 500, "text/xml; charset=utf-8", Encoding.UTF8.GetBytes(fault)); } catch (Exception) { }
            }
        }

        static void Send(HttpListenerContext ctx, int code, string type, byte[] body)
        {
            ctx.Response.StatusCode = code;
            ctx.Response.ContentType = type;
            ctx.Response.ContentLength64 = body.Length;
            ctx.Response.OutputStream.Write(body, 0, body.Length);
            ctx.Response.OutputStream.Close();
        }

        static string MimeType(string path)
        {
            switch (Path.GetExtension(path).ToLowerInvariant())
            {
                case ".png": return "image/png";
                case ".gif": return "image/gif";
                case ".jpg": case ".jpeg": return "image/jpeg";
                case ".bmp": return "image/bmp";
                case ".pdf": return "application/pdf";
                case ".htm": case ".html": case ".mht": return "text/html";
                case ".xml": return "text/xml";
                case ".csv": case ".txt": return "text/plain";
                default: return "application/octet-stream";
            }
        }
    }
}
