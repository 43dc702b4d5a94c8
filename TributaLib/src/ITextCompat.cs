// Compatibility with the PDF package iTextSharp.LGPLv2.Core (a port of iTextSharp 4.1.6), which
// spells one name of the API the printers call otherwise: Color.X is its BaseColor.X.
// It also registers this assembly with BaseFont, so that the Arial font the CRIM printers load as
// "TributaLib.TributaLib.text.pdf.fonts.ARIAL.ttf" is found among its embedded resources.
// GarveMex's printers build on it, and find the Document below in their own namespace.
using System;
using iTextSharp.text;
using iTextSharp.text.pdf;

namespace iTextSharp.text
{
    public static class Color
    {
        public static readonly BaseColor BLACK = BaseColor.Black;
        public static readonly BaseColor WHITE = BaseColor.White;
        public static readonly BaseColor BLUE = BaseColor.Blue;
        public static readonly BaseColor GRAY = BaseColor.Gray;
        public static readonly BaseColor LIGHT_GRAY = BaseColor.LightGray;
    }
}

namespace System.Runtime.CompilerServices
{
    [AttributeUsage(AttributeTargets.Method, Inherited = false)]
    internal sealed class ModuleInitializerAttribute : Attribute { }
}

public static class ITextCompat
{
    [System.Runtime.CompilerServices.ModuleInitializer]
    internal static void RegisterFonts()
    {
        BaseFont.AddToResourceSearch(typeof(ITextCompat).Assembly);
    }
}

namespace GarveMex
{
    /// <summary>
    /// The package's Document, whose Close also closes the stream its PdfWriter was handed: the
    /// package's writer disposes only its own counting wrapper (OutputStreamCounter), which doesn't
    /// pass the call on, so each PDF would stay open until collected and couldn't be written again.
    /// </summary>
    public class Document : iTextSharp.text.Document
    {
        const System.Reflection.BindingFlags Campo = System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.NonPublic;

        public Document() { }

        public Document(Rectangle pageSize) : base(pageSize) { }

        public Document(Rectangle pageSize, float marginLeft, float marginRight, float marginTop, float marginBottom)
            : base(pageSize, marginLeft, marginRight, marginTop, marginBottom) { }

        public override void Close()
        {
            var listeners = (System.Collections.Generic.List<IDocListener>)typeof(iTextSharp.text.Document).GetField("_listeners", Campo).GetValue(this);
            var writers = new System.Collections.Generic.List<PdfWriter>();
            foreach (IDocListener l in listeners)
            {
                if (l is PdfDocument)
                {
                    writers.Add((PdfWriter)typeof(PdfDocument).GetField("Writer", Campo).GetValue(l));
                }
            }
            try
            {
                base.Close();
            }
            finally
            {
                // Also when the page can't be finished (e.g. a text block a failed drawing left
                // open), so the file isn't held until the program ends.
                foreach (PdfWriter w in writers)
                {
                    ((System.IO.Stream)typeof(OutputStreamCounter).GetField("Outc", Campo).GetValue(w.Os)).Dispose();
                }
            }
        }
    }
}
