// Stand-in for QuestPDF (the package is not served here): the document calls that CatenaryPlot's
// snapshot report makes, laid out here and written as PDF by PDFsharp. It lays out pages with a
// header, a footer and a flowing content column; text wraps at word breaks, tables repeat their
// header on each page they span, and page numbers are filled in on a second pass.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using PdfSharp.Drawing;
using PdfSharp.Fonts;
using PdfSharp.Pdf;
using QuestPDF.Helpers;

namespace QuestPDF
{
    public static class Settings
    {
        public static Infrastructure.LicenseType License { get; set; }
    }
}

namespace QuestPDF.Infrastructure
{
    public enum LicenseType { Community, Professional, Enterprise }
}

namespace QuestPDF.Helpers
{
    public class PageSize
    {
        public float Width { get; }
        public float Height { get; }
        public PageSize(float width, float height) { Width = width; Height = height; }
    }

    public static class PageSizes
    {
        /// <summary>210 × 297 mm in points.</summary>
        public static PageSize A4 => new PageSize(595.4f, 842f);
    }
}

namespace QuestPDF.Fluent
{
    /// <summary>What an element needs while it is drawn: the page's graphics and its numbers.</summary>
    internal class RenderContext
    {
        public XGraphics Graphics;
        public int PageNumber;
        public int TotalPages;
        public TextStyle DefaultStyle;
        public double ContentTop;
        public double ContentBottom;
        public Func<double> NewPage;
    }

    internal enum HAlign { None, Left, Center, Right }

    public abstract class Element
    {
        internal HAlign Align;
        internal abstract double Measure(RenderContext c, double width);
        internal abstract void Draw(RenderContext c, double x, double y, double width, double height);

        /// <summary>
        /// Places the element in the page's content from y on and returns where the next one
        /// starts. One that does not fit below y goes to a new page, unless it stands at the top.
        /// </summary>
        internal virtual double Flow(RenderContext c, double x, double y, double width)
        {
            double height = Measure(c, width);
            if (y + height > c.ContentBottom && y > c.ContentTop) y = c.NewPage();
            Draw(c, x, y, width, height);
            return y + height;
        }
    }

    public class Document
    {
        private readonly List<PageDescriptor> pages = new List<PageDescriptor>();

        static Document()
        {
            // Fonts of the machine where it has them, else the ones that PDFsharp ships.
            GlobalFontSettings.FallbackFontResolver = new PdfSharp.Snippets.Font.FailsafeFontResolver();
        }

        public static Document Create(Action<DocumentContainer> handler)
        {
            var document = new Document();
            handler(new DocumentContainer(document.pages));
            return document;
        }

        /// <summary>The first pass counts the pages, the second writes them knowing the total.</summary>
        public void GeneratePdf(string filePath)
        {
            int total = Render(new PdfDocument(), 0);
            var pdf = new PdfDocument();
            Render(pdf, total);
            pdf.Save(filePath);
        }

        private int Render(PdfDocument pdf, int total)
        {
            foreach (var page in pages) page.Render(pdf, total);
            return pdf.PageCount;
        }
    }

    public class DocumentContainer
    {
        private readonly List<PageDescriptor> pages;
        internal DocumentContainer(List<PageDescriptor> pages) { this.pages = pages; }

        public void Page(Action<PageDescriptor> handler)
        {
            var page = new PageDescriptor();
            handler(page);
            pages.Add(page);
        }
    }

    public class PageDescriptor
    {
        private PageSize size = PageSizes.A4;
        private float margin;
        private TextStyle defaultStyle = new TextStyle();
        private readonly Container header = new Container();
        private readonly Container footer = new Container();
        private readonly Container content = new Container();

        public void Size(PageSize pageSize) { size = pageSize; }
        public void Margin(float value) { margin = value; }
        public void DefaultTextStyle(Func<TextStyle, TextStyle> handler) { defaultStyle = handler(new TextStyle()); }
        public Container Header() => header;
        public Container Footer() => footer;
        public Container Content() => content;

        internal void Render(PdfDocument pdf, int total)
        {
            double width = size.Width - 2 * margin;
            var c = new RenderContext { TotalPages = total, DefaultStyle = defaultStyle };
            c.NewPage = () =>
            {
                c.Graphics?.Dispose();
                var page = pdf.AddPage();
                page.Width = XUnit.FromPoint(size.Width);
                page.Height = XUnit.FromPoint(size.Height);
                c.Graphics = XGraphics.FromPdfPage(page);
                c.PageNumber = pdf.PageCount;
                double headerHeight = header.Measure(c, width);
                double footerHeight = footer.Measure(c, width);
                header.Draw(c, margin, margin, width, headerHeight);
                footer.Draw(c, margin, size.Height - margin - footerHeight, width, footerHeight);
                c.ContentTop = margin + headerHeight;
                c.ContentBottom = size.Height - margin - footerHeight;
                return c.ContentTop;
            };
            content.Flow(c, margin, c.NewPage(), width);
            c.Graphics.Dispose();
        }
    }

    /// <summary>
    /// One slot of the layout: paddings, a fixed height or an alignment, and the one element that
    /// fills it.
    /// </summary>
    public class Container : Element
    {
        private Element child;
        private double paddingTop, paddingBottom;
        private double? fixedHeight;

        private T Set<T>(T element) where T : Element
        {
            if (element.Align == HAlign.None) element.Align = Align;
            child = element;
            return element;
        }

        public Container AlignLeft() { Align = HAlign.Left; return this; }
        public Container AlignCenter() { Align = HAlign.Center; return this; }
        public Container AlignRight() { Align = HAlign.Right; return this; }
        public Container Height(float value) { fixedHeight = value; return this; }
        public Container PaddingTop(float value) { paddingTop += value; return this; }
        public Container PaddingBottom(float value) { paddingBottom += value; return this; }
        public Container PaddingVertical(float value) { paddingTop += value; paddingBottom += value; return this; }

        public TextBlockDescriptor Text(string text)
        {
            var block = Set(new TextBlockDescriptor());
            block.Span(text ?? "");
            return block;
        }

        public void Text(Action<TextDescriptor> handler) => handler(Set(new TextDescriptor()));
        public ImageDescriptor Image(byte[] imageData) => Set(new ImageDescriptor(imageData));
        public void LineHorizontal(float thickness) => Set(new LineElement(thickness));
        public void PageBreak() => Set(new PageBreakElement());
        public void Row(Action<RowDescriptor> handler) => handler(Set(new RowDescriptor()));
        public void Column(Action<ColumnDescriptor> handler) => handler(Set(new ColumnDescriptor()));
        public void Table(Action<TableDescriptor> handler) => handler(Set(new TableDescriptor()));

        internal override double Measure(RenderContext c, double width)
        {
            return fixedHeight ?? paddingTop + paddingBottom + (child?.Measure(c, width) ?? 0);
        }

        internal override void Draw(RenderContext c, double x, double y, double width, double height)
        {
            child?.Draw(c, x, y + paddingTop, width, Math.Max(0, height - paddingTop - paddingBottom));
        }

        internal override double Flow(RenderContext c, double x, double y, double width)
        {
            if (child == null || fixedHeight.HasValue) return base.Flow(c, x, y, width);
            return child.Flow(c, x, y + paddingTop, width) + paddingBottom;
        }
    }

    internal class PageBreakElement : Element
    {
        internal override double Measure(RenderContext c, double width) => 0;
        internal override void Draw(RenderContext c, double x, double y, double width, double height) { }
        internal override double Flow(RenderContext c, double x, double y, double width) => c.NewPage();
    }

    internal class LineElement : Element
    {
        private readonly double thickness;
        public LineElement(double thickness) { this.thickness = thickness; }
        internal override double Measure(RenderContext c, double width) => thickness;

        internal override void Draw(RenderContext c, double x, double y, double width, double height)
        {
            c.Graphics.DrawLine(new XPen(XColors.Black, thickness), x, y + thickness / 2, x + width, y + thickness / 2);
        }
    }

    public class ImageDescriptor : Element
    {
        private readonly byte[] data;
        private double aspect = -1;
        internal ImageDescriptor(byte[] data) { this.data = data; }

        /// <summary>Scaling to the width is what this stand-in always does; a fixed height limits it.</summary>
        public ImageDescriptor FitWidth() => this;

        private XImage Load() => XImage.FromStream(new MemoryStream(data));

        private double Aspect()
        {
            if (aspect < 0)
                using (var image = Load()) aspect = image.PixelHeight / (double)image.PixelWidth;
            return aspect;
        }

        internal override double Measure(RenderContext c, double width) => width * Aspect();

        internal override void Draw(RenderContext c, double x, double y, double width, double height)
        {
            double w = width, h = width * Aspect();
            if (h > height && height > 0) { h = height; w = height / Aspect(); }
            if (Align == HAlign.Center) x += (width - w) / 2;
            else if (Align == HAlign.Right) x += width - w;
            using (var image = Load()) c.Graphics.DrawImage(image, x, y, w, h);
        }
    }

    public class TextStyle
    {
        internal float? Size;
        internal bool? IsBold, IsItalic;

        public TextStyle FontSize(float value) => new TextStyle { Size = value, IsBold = IsBold, IsItalic = IsItalic };

        internal TextStyle Over(TextStyle under) => new TextStyle
        {
            Size = Size ?? under.Size,
            IsBold = IsBold ?? under.IsBold,
            IsItalic = IsItalic ?? under.IsItalic
        };

        internal XFont Font()
        {
            var style = (IsBold == true ? XFontStyleEx.Bold : 0) | (IsItalic == true ? XFontStyleEx.Italic : 0);
            return new XFont("Arial", Size ?? 12, style);
        }
    }

    public class TextSpanDescriptor
    {
        internal readonly TextStyle Style = new TextStyle();
        internal readonly Func<RenderContext, string> Content;
        internal TextSpanDescriptor(Func<RenderContext, string> content) { Content = content; }
    }

    /// <summary>Runs of text that wrap together at word breaks.</summary>
    public class TextDescriptor : Element
    {
        private readonly List<TextSpanDescriptor> spans = new List<TextSpanDescriptor>();
        internal TextStyle Style = new TextStyle();

        public TextSpanDescriptor Span(string text) => Add(c => text);
        public TextSpanDescriptor CurrentPageNumber() => Add(c => c.PageNumber.ToString());
        public TextSpanDescriptor TotalPages() => Add(c => c.TotalPages.ToString());

        private TextSpanDescriptor Add(Func<RenderContext, string> content)
        {
            var span = new TextSpanDescriptor(content);
            spans.Add(span);
            return span;
        }

        private class Word { public string Text; public XFont Font; public double Width; }

        private List<List<Word>> Lines(RenderContext c, double width)
        {
            var lines = new List<List<Word>> { new List<Word>() };
            double used = 0;
            foreach (var span in spans)
            {
                var font = span.Style.Over(Style).Over(c.DefaultStyle).Font();
                foreach (var piece in System.Text.RegularExpressions.Regex.Split(span.Content(c), @"(?<=\s)"))
                {
                    if (piece.Length == 0) continue;
                    double w = c.Graphics.MeasureString(piece, font).Width;
                    if (used + w > width && lines[lines.Count - 1].Count > 0 && piece.Trim().Length > 0)
                    {
                        lines.Add(new List<Word>());
                        used = 0;
                    }
                    lines[lines.Count - 1].Add(new Word { Text = piece, Font = font, Width = w });
                    used += w;
                }
            }
            return lines;
        }

        private static double LineHeight(RenderContext c, List<Word> line) =>
            line.Count == 0 ? c.DefaultStyle.Font().GetHeight() : line.Max(w => w.Font.GetHeight());

        internal override double Measure(RenderContext c, double width) => Lines(c, width).Sum(l => LineHeight(c, l));

        internal override void Draw(RenderContext c, double x, double y, double width, double height)
        {
            foreach (var line in Lines(c, width))
            {
                double lineWidth = line.Sum(w => w.Width);
                double left = x + (Align == HAlign.Center ? (width - lineWidth) / 2 : Align == HAlign.Right ? width - lineWidth : 0);
                foreach (var word in line)
                {
                    c.Graphics.DrawString(word.Text, word.Font, XBrushes.Black, left, y, XStringFormats.TopLeft);
                    left += word.Width;
                }
                y += LineHeight(c, line);
            }
        }
    }

    /// <summary>A text of one style, set by the calls chained after it.</summary>
    public class TextBlockDescriptor : TextDescriptor
    {
        public TextBlockDescriptor FontSize(float value) { Style.Size = value; return this; }
        public TextBlockDescriptor Bold() { Style.IsBold = true; return this; }
        public TextBlockDescriptor Italic() { Style.IsItalic = true; return this; }
        public TextBlockDescriptor AlignCenter() { Align = HAlign.Center; return this; }
    }

    public class ColumnDescriptor : Element
    {
        private readonly List<Container> items = new List<Container>();

        public Container Item()
        {
            var item = new Container();
            items.Add(item);
            return item;
        }

        internal override double Measure(RenderContext c, double width) => items.Sum(i => i.Measure(c, width));

        internal override void Draw(RenderContext c, double x, double y, double width, double height)
        {
            foreach (var item in items)
            {
                double h = item.Measure(c, width);
                item.Draw(c, x, y, width, h);
                y += h;
            }
        }

        internal override double Flow(RenderContext c, double x, double y, double width)
        {
            foreach (var item in items) y = item.Flow(c, x, y, width);
            return y;
        }
    }

    public class RowDescriptor : Element
    {
        private readonly List<(Container item, float constant, float relative)> items = new List<(Container, float, float)>();

        public Container ConstantItem(float width) => Add(width, 0);
        public Container RelativeItem(float size = 1) => Add(0, size);

        private Container Add(float constant, float relative)
        {
            var item = new Container();
            items.Add((item, constant, relative));
            return item;
        }

        private double[] Widths(double width)
        {
            double free = Math.Max(0, width - items.Sum(i => i.constant));
            double parts = items.Sum(i => i.relative);
            return items.Select(i => i.relative > 0 ? free * i.relative / parts : i.constant).ToArray();
        }

        internal override double Measure(RenderContext c, double width)
        {
            var widths = Widths(width);
            return items.Select((i, n) => i.item.Measure(c, widths[n])).DefaultIfEmpty(0).Max();
        }

        internal override void Draw(RenderContext c, double x, double y, double width, double height)
        {
            var widths = Widths(width);
            for (int n = 0; n < items.Count; n++)
            {
                items[n].item.Draw(c, x, y, widths[n], height);
                x += widths[n];
            }
        }
    }

    public class TableColumnsDefinitionDescriptor
    {
        internal readonly List<(float constant, float relative)> Columns = new List<(float, float)>();
        public void ConstantColumn(float width) => Columns.Add((width, 0));
        public void RelativeColumn(float size = 1) => Columns.Add((0, size));
    }

    public class TableCellDescriptor
    {
        internal readonly List<Container> Cells = new List<Container>();

        public Container Cell()
        {
            var cell = new Container();
            Cells.Add(cell);
            return cell;
        }
    }

    /// <summary>Cells fill the rows from left to right; the header repeats on every page.</summary>
    public class TableDescriptor : Element
    {
        private readonly TableColumnsDefinitionDescriptor columns = new TableColumnsDefinitionDescriptor();
        private readonly TableCellDescriptor header = new TableCellDescriptor();
        private readonly TableCellDescriptor body = new TableCellDescriptor();

        public void ColumnsDefinition(Action<TableColumnsDefinitionDescriptor> handler) => handler(columns);
        public void Header(Action<TableCellDescriptor> handler) => handler(header);
        public Container Cell() => body.Cell();

        private List<List<Container>> Rows(List<Container> cells)
        {
            int n = Math.Max(1, columns.Columns.Count);
            return Enumerable.Range(0, (cells.Count + n - 1) / n).Select(r => cells.Skip(r * n).Take(n).ToList()).ToList();
        }

        private double[] Widths(double width)
        {
            double free = Math.Max(0, width - columns.Columns.Sum(col => col.constant));
            double parts = columns.Columns.Sum(col => col.relative);
            return columns.Columns.Select(col => col.relative > 0 ? free * col.relative / parts : col.constant).ToArray();
        }

        private double RowHeight(RenderContext c, List<Container> row, double[] widths) =>
            row.Select((cell, n) => cell.Measure(c, widths[n])).DefaultIfEmpty(0).Max();

        private void DrawRow(RenderContext c, List<Container> row, double[] widths, double x, double y, double height)
        {
            for (int n = 0; n < row.Count; n++)
            {
                row[n].Draw(c, x, y, widths[n], height);
                x += widths[n];
            }
        }

        internal override double Measure(RenderContext c, double width)
        {
            var widths = Widths(width);
            return Rows(header.Cells).Concat(Rows(body.Cells)).Sum(r => RowHeight(c, r, widths));
        }

        internal override void Draw(RenderContext c, double x, double y, double width, double height)
        {
            var widths = Widths(width);
            foreach (var row in Rows(header.Cells).Concat(Rows(body.Cells)))
            {
                double h = RowHeight(c, row, widths);
                DrawRow(c, row, widths, x, y, h);
                y += h;
            }
        }

        internal override double Flow(RenderContext c, double x, double y, double width)
        {
            var widths = Widths(width);
            var headerRows = Rows(header.Cells);
            double headerHeight = headerRows.Sum(r => RowHeight(c, r, widths));
            Func<double, double> drawHeader = top =>
            {
                foreach (var row in headerRows)
                {
                    double h = RowHeight(c, row, widths);
                    DrawRow(c, row, widths, x, top, h);
                    top += h;
                }
                return top;
            };
            var bodyRows = Rows(body.Cells);
            double first = bodyRows.Count > 0 ? RowHeight(c, bodyRows[0], widths) : 0;
            if (y + headerHeight + first > c.ContentBottom && y > c.ContentTop) y = c.NewPage();
            y = drawHeader(y);
            foreach (var row in bodyRows)
            {
                double h = RowHeight(c, row, widths);
                if (y + h > c.ContentBottom && y > c.ContentTop + headerHeight) y = drawHeader(c.NewPage());
                DrawRow(c, row, widths, x, y, h);
                y += h;
            }
            return y;
        }
    }
}
