// Stand-in engine (see WebKit.cs): the document model of a page. One node type serves as document,
// element, text and attribute, as Mono's HtmlDocument and HtmlElement read them through the engine
// interfaces; the parser reads tags, attributes, text and entities, and keeps the inside of scripts
// and styles as plain text.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Text.RegularExpressions;
using Mono.WebBrowser.DOM;

namespace Mono.WebKit
{
    class HtmlNode : IDocument, IElement, IAttribute
    {
        readonly NodeType kind;
        readonly string name;
        string content = "";
        internal readonly List<HtmlNode> Kids = new List<HtmlNode>();
        readonly List<HtmlNode> attrs = new List<HtmlNode>();
        HtmlNode up;
        readonly HtmlNode doc;
        string address;
        WebBrowser browser;
        /// <summary>The image of an img element, fetched when its page loads.</summary>
        internal Image Picture;

        HtmlNode(NodeType kind, string name, HtmlNode doc)
        {
            this.kind = kind;
            this.name = name;
            this.doc = doc ?? this;
        }

        #region Parsing and writing
        // A quote opens a quoted value only after "="; a stray quote is just a character, as
        // browsers read <img src="a.png" hspace = "0"">.
        static readonly Regex Token = new Regex("<!--(.*?)-->|<![^>]*>|<(/?)([a-zA-Z][a-zA-Z0-9]*)((?:[^>\"'=]|=\\s*\"[^\"]*\"|=\\s*'[^']*'|=|[\"'])*)>|[^<]+|<", RegexOptions.Singleline);
        static readonly Regex Attribute = new Regex("([^\\s=/>\"']+)(?:\\s*=\\s*(?:\"([^\"]*)\"|'([^']*)'|([^\\s>]+)))?");
        static readonly string[] Void = { "img", "br", "hr", "meta", "link", "input", "area", "base", "col", "param", "embed", "wbr" };

        /// <summary>A document of the page's text, always with html, head and body elements.</summary>
        internal static HtmlNode Parse(string html, string url, WebBrowser browser)
        {
            var d = new HtmlNode(NodeType.Document, "#document", null) { address = url, browser = browser };
            d.Fill(html);
            HtmlNode root = d.Kids.FirstOrDefault(k => k.name == "html");
            if (root == null)
            {
                root = new HtmlNode(NodeType.Element, "html", d);
                root.Adopt(d.Kids.ToList());
                d.Add(root);
            }
            if (!root.Find("head").Any()) root.Insert(0, new HtmlNode(NodeType.Element, "head", d));
            if (!root.Find("body").Any())
            {
                var body = new HtmlNode(NodeType.Element, "body", d);
                body.Adopt(root.Kids.Where(k => k.name != "head").ToList());
                root.Add(body);
            }
            return d;
        }

        /// <summary>Reads html into this node's children.</summary>
        void Fill(string html)
        {
            HtmlNode at = this;
            for (Match m = Token.Match(html); m.Success;)
            {
                int next = m.Index + m.Length;
                if (m.Groups[1].Success)
                    at.Add(new HtmlNode(NodeType.Comment, "#comment", doc) { content = m.Groups[1].Value });
                else if (m.Value.StartsWith("<!")) { }
                else if (m.Groups[3].Success && m.Groups[2].Value == "/")
                {
                    string tag = m.Groups[3].Value.ToLowerInvariant();
                    HtmlNode open = at;
                    while (open != this && open.name != tag) open = open.up;
                    if (open != this) at = open.up;
                }
                else if (m.Groups[3].Success)
                {
                    var element = new HtmlNode(NodeType.Element, m.Groups[3].Value.ToLowerInvariant(), doc);
                    foreach (Match a in Attribute.Matches(m.Groups[4].Value))
                        element.SetAttribute(a.Groups[1].Value, WebUtility.HtmlDecode(a.Groups[2].Value + a.Groups[3].Value + a.Groups[4].Value));
                    at.Add(element);
                    if (element.name == "script" || element.name == "style")
                    {
                        int close = html.IndexOf("</" + element.name, next, StringComparison.OrdinalIgnoreCase);
                        if (close < 0) close = html.Length;
                        element.Add(new HtmlNode(NodeType.Text, "#text", doc) { content = html.Substring(next, close - next) });
                        int ends = html.IndexOf('>', close);
                        next = ends < 0 ? html.Length : ends + 1;
                    }
                    else if (!Void.Contains(element.name) && !m.Groups[4].Value.TrimEnd().EndsWith("/"))
                        at = element;
                }
                else
                    at.Add(new HtmlNode(NodeType.Text, "#text", doc) { content = WebUtility.HtmlDecode(m.Value) });
                m = Token.Match(html, next);
            }
        }

        string Html()
        {
            switch (kind)
            {
                case NodeType.Text: return up != null && (up.name == "script" || up.name == "style") ? content : WebUtility.HtmlEncode(content);
                case NodeType.Comment: return "<!--" + content + "-->";
                case NodeType.Attribute: return name + "=\"" + WebUtility.HtmlEncode(content) + "\"";
                case NodeType.Document: return InnerHTML;
            }
            string open = "<" + name + string.Concat(attrs.Select(a => " " + a.Html())) + ">";
            return Void.Contains(name) ? open : open + InnerHTML + "</" + name + ">";
        }

        List<HtmlNode> Fragment(string html)
        {
            var holder = new HtmlNode(NodeType.Element, "div", doc);
            holder.Fill(html);
            return holder.Kids.ToList();
        }

        /// <summary>An address of the page, made absolute against the page's own.</summary>
        internal string Resolve(string href) =>
            Uri.TryCreate(doc.address, UriKind.Absolute, out Uri b) && Uri.TryCreate(b, href, out Uri full) ? full.ToString() : href;
        #endregion

        #region Tree
        void Add(HtmlNode kid) => Insert(Kids.Count, kid);

        void Insert(int at, HtmlNode kid)
        {
            kid.up?.Kids.Remove(kid);
            kid.up = this;
            Kids.Insert(Math.Min(at, Kids.Count), kid);
        }

        void Adopt(List<HtmlNode> nodes) { foreach (var n in nodes) Add(n); }

        /// <summary>The elements below this node with that tag name ("*" for all), in document order.</summary>
        IEnumerable<HtmlNode> Find(string tag)
        {
            foreach (HtmlNode kid in Kids)
            {
                if (kid.kind == NodeType.Element && (tag == "*" || kid.name == tag)) yield return kid;
                foreach (HtmlNode below in kid.Find(tag)) yield return below;
            }
        }

        public INode AppendChild(INode child) { Add((HtmlNode)child); return child; }
        public IElement AppendChild(IElement child) { Add((HtmlNode)child); return child; }
        public INode InsertBefore(INode newChild, INode refChild)
        {
            Insert(refChild == null ? Kids.Count : Kids.IndexOf((HtmlNode)refChild), (HtmlNode)newChild);
            return newChild;
        }
        public INode RemoveChild(INode child) { Kids.Remove((HtmlNode)child); ((HtmlNode)child).up = null; return child; }
        public INode ReplaceChild(INode newChild, INode oldChild) { InsertBefore(newChild, oldChild); return RemoveChild(oldChild); }
        public INodeList ChildNodes => new NodeList(Kids);
        public IAttributeCollection Attributes => new NodeList(attrs);
        public INode FirstChild => Kids.FirstOrDefault();
        public INode LastChild => Kids.LastOrDefault();
        public INode Next => up?.Kids.ElementAtOrDefault(up.Kids.IndexOf(this) + 1);
        public INode Previous => up == null || up.Kids.IndexOf(this) < 1 ? null : up.Kids[up.Kids.IndexOf(this) - 1];
        public INode Parent => up;
        public IDocument Owner => doc;
        public string LocalName => name;
        public NodeType Type => kind;
        public string Value { get => content; set => content = value; }
        public IntPtr AccessibleObject => IntPtr.Zero;
        public override bool Equals(object obj) => ReferenceEquals(this, obj);
        public override int GetHashCode() => base.GetHashCode();
        #endregion

        #region Events
        readonly Dictionary<string, Delegate> handlers = new Dictionary<string, Delegate>();
        static string EventName(string name) { name = name.ToLowerInvariant(); return name.StartsWith("on") ? name.Substring(2) : name; }

        /// <summary>Raises a DOM event of this node by its name ("click", "mousedown").</summary>
        internal void Raise(string eventName)
        {
            var e = new NodeEventArgs(this);
            if (eventName == "click") Click?.Invoke(this, e);
            if (eventName == "mousedown") MouseDown?.Invoke(this, e);
            if (handlers.TryGetValue(eventName, out Delegate h) && h != null) h.DynamicInvoke(this, EventArgs.Empty);
        }

        public void AttachEventHandler(string eventName, Delegate handler)
        {
            eventName = EventName(eventName);
            handlers.TryGetValue(eventName, out Delegate h);
            handlers[eventName] = Delegate.Combine(h, handler);
        }
        public void AttachEventHandler(string eventName, EventHandler handler) => AttachEventHandler(eventName, (Delegate)handler);
        public void DetachEventHandler(string eventName, Delegate handler)
        {
            eventName = EventName(eventName);
            if (handlers.TryGetValue(eventName, out Delegate h)) handlers[eventName] = Delegate.Remove(h, handler);
        }
        public void DetachEventHandler(string eventName, EventHandler handler) => DetachEventHandler(eventName, (Delegate)handler);
        public void FireEvent(string eventName) => Raise(EventName(eventName));

        public event NodeEventHandler Click, MouseDown, OnBlur, OnFocus;
#pragma warning disable 67 // events of a real engine that nothing raises here (no scripts, keys or hovering)
        public event NodeEventHandler DoubleClick, KeyDown, KeyPress, KeyUp, MouseEnter, MouseLeave, MouseMove, MouseOver, MouseUp;
        public event EventHandler LoadStopped;
#pragma warning restore 67
        #endregion

        #region Element
        HtmlNode Attr(string n) => attrs.FirstOrDefault(x => string.Equals(x.name, n, StringComparison.OrdinalIgnoreCase));
        public string GetAttribute(string n) => Attr(n)?.content ?? "";
        public bool HasAttribute(string n) => Attr(n) != null;

        public void SetAttribute(string n, string value)
        {
            HtmlNode a = Attr(n);
            if (a == null) attrs.Add(a = new HtmlNode(NodeType.Attribute, n.ToLowerInvariant(), doc) { up = this });
            a.content = value;
            doc.browser?.Resize(0, 0);
        }

        public IElementCollection GetElementsByTagName(string tag) => new NodeList(Find(tag.ToLowerInvariant()));
        public IElementCollection All => new NodeList(Find("*"));
        public IElementCollection Children => new NodeList(Kids.Where(k => k.kind == NodeType.Element));
        public string TagName => name.ToUpperInvariant();
        string IAttribute.Name => name;

        public string InnerHTML
        {
            get => string.Concat(Kids.Select(k => k.Html()));
            set { Kids.Clear(); Adopt(Fragment(value)); }
        }

        public string OuterHTML
        {
            get => Html();
            set
            {
                if (up == doc && doc.browser != null)
                    doc.browser.Show(Parse(value, "about:blank", doc.browser)); // the whole page written anew (WebBrowser.DocumentText)
                else if (up != null)
                {
                    HtmlNode holder = up;
                    int at = holder.Kids.IndexOf(this);
                    holder.Kids.Remove(this);
                    foreach (HtmlNode n in Fragment(value)) holder.Insert(at++, n);
                }
            }
        }

        public string InnerText
        {
            get
            {
                if (kind == NodeType.Text) return content;
                if (name == "br") return "\r\n";
                if (name == "script" || name == "style") return "";
                return string.Concat(Kids.Where(k => k.kind != NodeType.Comment).Select(k => k.InnerText));
            }
            set { Kids.Clear(); Add(new HtmlNode(NodeType.Text, "#text", doc) { content = value }); }
        }

        public string OuterText { get => InnerText; set => OuterHTML = WebUtility.HtmlEncode(value); }

        public bool Disabled
        {
            get => HasAttribute("disabled");
            set { if (value) SetAttribute("disabled", "disabled"); else attrs.RemoveAll(a => a.name == "disabled"); }
        }

        public string Style { get => GetAttribute("style"); set => SetAttribute("style", value); }
        public int TabIndex { get => int.TryParse(GetAttribute("tabindex"), out int i) ? i : 0; set => SetAttribute("tabindex", value.ToString()); }

        // Sizes and positions: the stand-in lays pages out only while drawing them (WebKit.cs), so an
        // element has its own width and height attributes or those of its image, placed at 0,0.
        public int OffsetWidth => int.TryParse(GetAttribute("width"), out int w) ? w : Picture?.Width ?? 0;
        public int OffsetHeight => int.TryParse(GetAttribute("height"), out int h) ? h : Picture?.Height ?? 0;
        public int ClientWidth => OffsetWidth;
        public int ClientHeight => OffsetHeight;
        public int ScrollWidth => OffsetWidth;
        public int ScrollHeight => OffsetHeight;
        public int OffsetLeft => 0;
        public int OffsetTop => 0;
        public IElement OffsetParent => up;
        public int ScrollLeft { get; set; }
        public int ScrollTop { get; set; }
        public Stream ContentStream => new MemoryStream(Encoding.UTF8.GetBytes(OuterHTML));
        public void Blur() => OnBlur?.Invoke(this, new NodeEventArgs(this));
        public void Focus() => OnFocus?.Invoke(this, new NodeEventArgs(this));
        public void ScrollIntoView(bool alignWithTop) { }
        #endregion

        #region Document
        public string Url => doc.address;
        public IElement DocumentElement => doc.Kids.FirstOrDefault(k => k.name == "html");
        internal HtmlNode Body => doc.Find("body").FirstOrDefault();
        IElement IDocument.Body => Body;

        public string Title
        {
            get => doc.Find("title").FirstOrDefault()?.InnerText.Trim() ?? "";
            set
            {
                HtmlNode t = doc.Find("title").FirstOrDefault();
                if (t == null) doc.Find("head").First().Add(t = new HtmlNode(NodeType.Element, "title", doc));
                t.InnerText = value;
            }
        }

        public IElementCollection Images => doc.GetElementsByTagName("img");
        public IElementCollection Links => new NodeList(doc.Find("a").Where(a => a.HasAttribute("href")));
        public IElementCollection Anchors => new NodeList(doc.Find("a").Where(a => a.HasAttribute("name")));
        public IElementCollection Forms => doc.GetElementsByTagName("form");
        public IElementCollection Applets => doc.GetElementsByTagName("applet");
        public IElement GetElementById(string id) => doc.Find("*").FirstOrDefault(e => e.GetAttribute("id") == id);
        public IElement CreateElement(string tagName) => new HtmlNode(NodeType.Element, tagName.ToLowerInvariant(), doc);
        public IAttribute CreateAttribute(string n) => new HtmlNode(NodeType.Attribute, n.ToLowerInvariant(), doc);

        /// <summary>document.write: the text goes at the end of the body.</summary>
        public void Write(string text) { Body.Adopt(Fragment(text)); doc.browser?.Resize(0, 0); }

        public IElement GetElement(int x, int y) => Body;
        public string InvokeScript(string script) => "";
        public IElement Active => Body;
        public string Domain => Uri.TryCreate(doc.address, UriKind.Absolute, out Uri u) ? u.Host : "";
        public string BackColor { get => Body.GetAttribute("bgcolor"); set => Body.SetAttribute("bgcolor", value); }
        public string ForeColor { get => Body.GetAttribute("text"); set => Body.SetAttribute("text", value); }
        public string Background { get => Body.GetAttribute("background"); set => Body.SetAttribute("background", value); }
        public string LinkColor { get => Body.GetAttribute("link"); set => Body.SetAttribute("link", value); }
        public string ActiveLinkColor { get => Body.GetAttribute("alink"); set => Body.SetAttribute("alink", value); }
        public string VisitedLinkColor { get => Body.GetAttribute("vlink"); set => Body.SetAttribute("vlink", value); }
        public string Charset { get; set; } = "UTF-8";
        public string Cookie { get; set; } = "";
        public IDocumentType DocType => null;
        public IDOMImplementation Implementation => null;
        public IStylesheetList Stylesheets => null;
        public IWindow Window => null;
        #endregion
    }

    /// <summary>A list of nodes as the engine interfaces hand them out.</summary>
    class NodeList : ArrayList, IElementCollection, IAttributeCollection
    {
        public NodeList(IEnumerable<HtmlNode> nodes) : base(nodes.ToList()) { }
        INode INodeList.this[int index] { get => (INode)base[index]; set => base[index] = value; }
        IElement IElementCollection.this[int index] { get => (IElement)base[index]; set => base[index] = value; }
        IAttribute IAttributeCollection.this[string name] => this.Cast<IAttribute>().FirstOrDefault(a => string.Equals(a.Name, name, StringComparison.OrdinalIgnoreCase));
        public bool Exists(string name) => ((IAttributeCollection)this)[name] != null;
        public override int GetHashCode() => base.GetHashCode();
    }
}
