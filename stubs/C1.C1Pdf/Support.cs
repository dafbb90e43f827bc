// Stand-in for the commercial PDF component, handing on to PDFsharp, written from the callers' use:
// the two helpers that 001_C1C1PdfDesign/src/PdfDocumentDesigner.cs calls.
using System.ComponentModel;
using System.Windows.Forms;

namespace C1.Util.Localization
{
    internal static class H
    {
        internal static string hd(string s) { return s; }
    }
}

namespace C1.Win
{
    internal static class ProviderInfo
    {
        internal static void ShowAboutBox(IComponent component)
        {
            MessageBox.Show("C1PdfDocument stand-in: writes PDF through PDFsharp.", "About " + component.GetType().Name);
        }
    }
}
