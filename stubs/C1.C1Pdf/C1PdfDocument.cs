// Stand-in for the commercial PDF component, handing on to PDFsharp, written from the callers' use:
// a document starts with one page, NewPage adds one, all units are points with the origin top left.
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using PdfSharp;
using PdfSharp.Drawing;
using PdfSharp.Fonts;
using PdfSharp.Pdf;

namespace C1.C1Pdf
{
    [Designer(typeof(C1.C1Pdf.Design.PdfDocumentDesigner))]
    public class C1PdfDocument : Component
    {
        PdfDocument _doc;
        PdfPage _page;
        XGraphics _gfx;
        PaperKind _paperKind = PaperKind.A4;

        static C1PdfDocument()
        {
            if (GlobalFontSettings.FontResolver == null) GlobalFontSettings.FontResolver = new IpaGothicResolver();
        }

        public C1PdfDocument() { Clear(); }

        public PaperKind PaperKind
        {
            get { return _paperKind; }
            set { _paperKind = value; if (_gfx == null) SizePage(); }
        }

        public RectangleF PageRectangle
        {
            get { XSize s = PaperSize(); return new RectangleF(0, 0, (float)s.Width, (float)s.Height); }
        }

        public void Clear()
        {
            _gfx = null;
            _doc = new PdfDocument();
            NewPage();
        }

        public void NewPage()
        {
            if (_gfx != null) _gfx.Dispose();
            _gfx = null;
            _page = _doc.AddPage();
            SizePage();
        }

        public void Save(string path)
        {
            if (_gfx != null) _gfx.Dispose();
            _gfx = null;
            _doc.Save(path);
        }

        public void DrawString(string s, Font font, Brush brush, RectangleF rc)
        {
            DrawString(s, font, brush, rc, StringFormat.GenericDefault);
        }

        public void DrawString(string s, Font font, Brush brush, RectangleF rc, StringFormat sf)
        {
            var fmt = new XStringFormat { Alignment = (XStringAlignment)sf.Alignment, LineAlignment = (XLineAlignment)sf.LineAlignment };
            var style = (font.Bold ? XFontStyleEx.Bold : 0) | (font.Italic ? XFontStyleEx.Italic : 0);
            var xf = new XFont(font.Name, font.SizeInPoints, style, new XPdfFontOptions(PdfFontEncoding.Unicode));
            G.DrawString(s, xf, new XSolidBrush(ToX(brush is SolidBrush b ? b.Color : Color.Black)), new XRect(rc.X, rc.Y, rc.Width, rc.Height), fmt);
        }

        public void DrawLine(Pen pen, float x1, float y1, float x2, float y2) { G.DrawLine(ToX(pen), x1, y1, x2, y2); }

        public void DrawRectangle(Pen pen, float x, float y, float w, float h) { G.DrawRectangle(ToX(pen), x, y, w, h); }

        public void DrawEllipse(Pen pen, float x, float y, float w, float h) { G.DrawEllipse(ToX(pen), x, y, w, h); }

        public void FillEllipse(Brush brush, float x, float y, float w, float h)
        {
            // Any brush other than a SolidBrush fills black in this stub, while C1PdfDocument
            // fills with the brush it is given; DrawString above maps brushes the same way.
            G.DrawEllipse(new XSolidBrush(ToX(brush is SolidBrush b ? b.Color : Color.Black)), x, y, w, h);
        }

        XGraphics G { get { return _gfx ?? (_gfx = XGraphics.FromPdfPage(_page)); } }

        XSize PaperSize()
        {
            PageSize ps;
            return PageSizeConverter.ToSize(System.Enum.TryParse(_paperKind.ToString(), out ps) ? ps : PageSize.A4);
        }

        void SizePage()
        {
            XSize s = PaperSize();
            _page.Width = XUnit.FromPoint(s.Width);
            _page.Height = XUnit.FromPoint(s.Height);
        }

        static XColor ToX(Color c) { return XColor.FromArgb(c.ToArgb()); }

        static XPen ToX(Pen pen) { return new XPen(ToX(pen.Color), pen.Width) { DashStyle = (XDashStyle)pen.DashStyle }; }

        // Every family the callers ask for (ＭＳ 明朝, ＭＳ ゴシック, Arial...) is drawn with Debian's IPA Gothic.
        class IpaGothicResolver : IFontResolver
        {
            public FontResolverInfo ResolveTypeface(string familyName, bool isBold, bool isItalic)
            {
                return new FontResolverInfo("IPAGothic", isBold, isItalic);
            }

            public byte[] GetFont(string faceName)
            {
                return System.IO.File.ReadAllBytes("/usr/share/fonts/opentype/ipafont-gothic/ipag.ttf");
            }
        }
    }
}
