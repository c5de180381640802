// Stand-in for the browser engine that System.Windows.Forms.WebBrowser needs under Mono. No Gecko
// engine can be had here, and without one every Navigate, Refresh (which Mono calls whenever the
// form is disabled, as ShowDialog does to its owner) and Document call throws. Mono's WebBrowser
// loads this assembly ("mono-webkit", type Mono.WebKit.WebBrowser) when MONO_BROWSER_ENGINE is
// "webkit" (stubs/iomap/path/mono sets it). It fetches pages over HTTP or from files, keeps the
// history, builds a small DOM of each page (Dom.cs) that HtmlDocument and HtmlElement read and
// write, raises the load events that WebBrowser turns into Navigating, Navigated and
// DocumentCompleted, and draws the page's text, links and images. It runs no scripts and reads no
// style sheets.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Windows.Forms;
using Mono.WebBrowser;
using Mono.WebBrowser.DOM;

namespace Mono.WebKit
{
    public class WebBrowser : IWebBrowser, INavigation
    {
        Control host;
        HtmlNode page;
        readonly List<string> history = new List<string>();
        int index = -1;
        readonly List<KeyValuePair<Rectangle, string>> links = new List<KeyValuePair<Rectangle, string>>();

        public bool Load(IntPtr handle, int width, int height)
        {
            host = Control.FromHandle(handle);
            if (host == null) return false;
            page = HtmlNode.Parse("", "about:blank", this);
            host.Paint += Draw;
            host.MouseDown += Pressed;
            host.MouseClick += Clicked;
            return true;
        }

        public void Shutdown()
        {
            if (host == null) return;
            host.Paint -= Draw;
            host.MouseDown -= Pressed;
            host.MouseClick -= Clicked;
            host = null;
        }

        public bool Initialized => host != null;
        public IDocument Document => page;
        public INavigation Navigation => this;
        public IWindow Window => null;
        public bool Offline { get; set; }
        public void Activate() { }
        public void Deactivate() { }
        public void FocusIn(FocusOption focus) { }
        public void FocusOut() { }
        public void ExecuteScript(string script) { }
        public void Resize(int width, int height) => host?.Invalidate();
        public void Render(byte[] data) => Render(Encoding.UTF8.GetString(data));
        public void Render(string html) => Render(html, "about:blank", "text/html");
        public void Render(string html, string uri, string contentType) => Show(HtmlNode.Parse(html, uri, this));

        /// <summary>A page written in place (DocumentText, Render) or fetched: loaded as a browser loads one.</summary>
        internal void Show(HtmlNode next)
        {
            var start = new LoadStartedEventArgs(next.Url, "");
            LoadStarted?.Invoke(this, start);
            if (start.Cancel) return;
            page = next;
            foreach (HtmlNode img in next.Images)
                img.Picture = Picture(next.Resolve(img.GetAttribute("src")));
            LoadCommited?.Invoke(this, new LoadCommitedEventArgs(next.Url));
            LoadFinished?.Invoke(this, new LoadFinishedEventArgs(next.Url));
            host?.Invalidate();
        }

        #region Navigation
        public void Go(string url) => Go(url, LoadFlags.None);

        public void Go(string url, LoadFlags flags)
        {
            if (index < history.Count - 1) history.RemoveRange(index + 1, history.Count - index - 1);
            history.Add(url);
            index = history.Count - 1;
            Open();
        }

        public void Go(int index) => Go(index, false);

        public void Go(int index, bool relative)
        {
            int target = relative ? this.index + index : index;
            if (target < 0 || target >= history.Count) return;
            this.index = target;
            Open();
        }

        public bool Back() { if (!CanGoBack) return false; Go(-1, true); return true; }
        public bool Forward() { if (!CanGoForward) return false; Go(1, true); return true; }
        public void Home() => Go("about:blank");
        public void Reload() { if (index >= 0) Open(); }
        public void Reload(ReloadOption option) => Reload();
        public void Stop() { }
        public bool CanGoBack => index > 0;
        public bool CanGoForward => index < history.Count - 1;
        public int HistoryCount => history.Count;

        /// <summary>Loads the current history entry once the caller is back in the message loop, as a browser does.</summary>
        void Open()
        {
            string url = history[index];
            try { host.BeginInvoke(new Action<string>(Fetch), url); }
            catch (InvalidOperationException) { Fetch(url); }
        }

        void Fetch(string url)
        {
            if (host == null || host.IsDisposed) return;
            Show(Download(url));
        }

        /// <summary>The page at the address; an image becomes a page that shows it, as a browser shows one.</summary>
        HtmlNode Download(string url)
        {
            if (url == "about:blank" || !Uri.TryCreate(url, UriKind.Absolute, out Uri address)) return HtmlNode.Parse("", url, this);
            try
            {
                byte[] data = Fetch(address, out string type);
                string ext = Path.GetExtension(address.AbsolutePath).ToLowerInvariant();
                if (type.StartsWith("image/") || (type == "" && new[] { ".jpg", ".jpeg", ".png", ".gif", ".bmp" }.Contains(ext)))
                    using (var img = Image.FromStream(new MemoryStream(data)))
                        return HtmlNode.Parse(string.Format("<html><head><title>{0} ({1}x{2})</title></head><body><img src=\"{3}\" width=\"{1}\" height=\"{2}\"></body></html>",
                            WebUtility.HtmlEncode(Path.GetFileName(address.LocalPath)), img.Width, img.Height, WebUtility.HtmlEncode(url)), url, this);
                return HtmlNode.Parse(Encoding.UTF8.GetString(data), url, this);
            }
            catch (WebException ex) when (ex.Response is HttpWebResponse reply)
            {
                return HtmlNode.Parse(string.Format("<html><head><title>{0} {1}</title></head><body>{0} {1}</body></html>",
                    (int)reply.StatusCode, WebUtility.HtmlEncode(reply.StatusDescription)), url, this);
            }
            catch (System.Exception ex)
            {
                return HtmlNode.Parse("<html><head><title>Navigation failed</title></head><body>" + WebUtility.HtmlEncode(url + ": " + ex.Message) + "</body></html>", url, this);
            }
        }

        static byte[] Fetch(Uri address, out string type)
        {
            type = "";
            if (address.IsFile) return File.ReadAllBytes(address.LocalPath);
            using (var client = new WebClient())
            {
                byte[] data = client.DownloadData(address);
                type = (client.ResponseHeaders[HttpResponseHeader.ContentType] ?? "").ToLowerInvariant();
                return data;
            }
        }

        static Image Picture(string address)
        {
            try { return Image.FromStream(new MemoryStream(Fetch(new Uri(address), out _))); }
            catch (System.Exception) { return null; }
        }
        #endregion

        #region Drawing
        class Layout
        {
            public Graphics G;
            public int Left, Right, X, Y, Line;

            public void Break()
            {
                if (X == Left && Line == 0) return;
                X = Left;
                Y += Math.Max(Line, 4);
                Line = 0;
            }

            /// <summary>Room for an item of this size: on a new line when it does not fit on this one.</summary>
            public Rectangle Place(Size size)
            {
                if (X + size.Width > Right && X > Left) Break();
                var at = new Rectangle(X, Y, size.Width, size.Height);
                X += size.Width;
                Line = Math.Max(Line, size.Height);
                return at;
            }
        }

        static readonly string[] Blocks = { "p", "div", "table", "tr", "ul", "ol", "li", "h1", "h2", "h3", "h4", "h5", "h6", "center", "form", "hr", "blockquote", "pre" };
        static readonly string[] Bold = { "b", "strong", "th", "h1", "h2", "h3", "h4", "h5", "h6" };

        /// <summary>Lays the body out as a flow of words, line breaks, blocks and images, left to right.</summary>
        void Draw(object sender, PaintEventArgs e)
        {
            links.Clear();
            HtmlNode body = page.Body;
            if (body == null) return;
            var box = new Layout { G = e.Graphics, Left = Number(body.GetAttribute("leftmargin"), 8), Right = host.Width - Number(body.GetAttribute("rightmargin"), 8) };
            box.X = box.Left;
            box.Y = Number(body.GetAttribute("topmargin"), 8);
            Flow(body, box, host.Font, null);
        }

        void Flow(HtmlNode node, Layout box, Font font, string link)
        {
            foreach (HtmlNode kid in node.Kids)
            {
                if (kid.Type == NodeType.Text)
                {
                    int space = TextRenderer.MeasureText(box.G, "a a", font, Size.Empty, TextFormatFlags.NoPadding).Width - TextRenderer.MeasureText(box.G, "aa", font, Size.Empty, TextFormatFlags.NoPadding).Width;
                    foreach (string word in kid.Value.Split(new[] { ' ', '\t', '\r', '\n' }, StringSplitOptions.RemoveEmptyEntries))
                    {
                        Size size = TextRenderer.MeasureText(box.G, word, font, Size.Empty, TextFormatFlags.NoPadding);
                        Rectangle at = box.Place(new Size(size.Width + space, size.Height));
                        TextRenderer.DrawText(box.G, word, font, at.Location, link == null ? Color.Black : Color.Blue, TextFormatFlags.NoPadding);
                        if (link != null) links.Add(new KeyValuePair<Rectangle, string>(at, link));
                    }
                    continue;
                }
                if (kid.Type != NodeType.Element) continue;
                string name = kid.LocalName;
                if (name == "head" || name == "script" || name == "style" || name == "title") continue;
                if (name == "br")
                {
                    if (box.Line == 0) box.Line = font.Height;
                    box.Break();
                    continue;
                }
                if (name == "img")
                {
                    Image img = kid.Picture;
                    var size = new Size(Number(kid.GetAttribute("width"), img?.Width ?? 0), Number(kid.GetAttribute("height"), img?.Height ?? 0));
                    Rectangle at = box.Place(size);
                    if (img != null) box.G.DrawImage(img, at);
                    if (link != null) links.Add(new KeyValuePair<Rectangle, string>(at, link));
                    continue;
                }
                Font inner = Bold.Contains(name) ? new Font(font, FontStyle.Bold) : font;
                string target = name == "a" && kid.HasAttribute("href") ? page.Resolve(kid.GetAttribute("href")) : link;
                bool block = Blocks.Contains(name);
                if (block) box.Break();
                Flow(kid, box, inner, target);
                if (block) box.Break();
                if (inner != font) inner.Dispose();
            }
        }

        static int Number(string text, int otherwise) => int.TryParse(text, out int value) ? value : otherwise;

        void Pressed(object sender, MouseEventArgs e) => page.Body?.Raise("mousedown");

        /// <summary>A click on a link opens its address.</summary>
        void Clicked(object sender, MouseEventArgs e)
        {
            page.Body?.Raise("click");
            foreach (var link in links)
                if (link.Key.Contains(e.Location)) { Go(link.Value); break; }
        }
        #endregion

#pragma warning disable 67 // events of a real engine that pages never raise here (no scripts, keys or windows of their own)
        public event AlertEventHandler Alert;
        public event ContextMenuEventHandler ContextMenuShown;
        public event CreateNewWindowEventHandler CreateNewWindow;
        public event EventHandler Focus;
        public event NodeEventHandler KeyDown, KeyPress, KeyUp, MouseClick, MouseDoubleClick, MouseDown, MouseEnter, MouseLeave, MouseMove, MouseUp;
        public event NavigationRequestedEventHandler NavigationRequested;
        public event ProgressChangedEventHandler ProgressChanged;
        public event SecurityChangedEventHandler SecurityChanged;
        public event StatusChangedEventHandler StatusChanged;
#pragma warning restore 67
        public event LoadCommitedEventHandler LoadCommited;
        public event LoadFinishedEventHandler LoadFinished;
        public event LoadStartedEventHandler LoadStarted;
    }
}
