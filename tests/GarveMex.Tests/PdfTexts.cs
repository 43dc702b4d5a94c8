// Reads back what a PDF page shows, each piece of text with the point it is drawn at, through the
// content parser of the same PDF package the printers write with.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using iTextSharp.text.pdf;
using Xunit;

namespace GarveMex.Tests
{
    public class PdfText
    {
        public string Text;
        public float X, Y, Size;
        /// <summary>Drawn inside a text object (between BT and ET), as PDF requires.</summary>
        public bool InText;
        public override string ToString() { return Text + " @ " + X + "," + Y; }
    }

    public static class PdfTexts
    {
        public static int Pages(string pdf) { return new PdfReader(File.ReadAllBytes(pdf)).NumberOfPages; }

        /// <summary>Opens a document that writes to pdf, sized on page 1 of a template the printers embed.</summary>
        public static Document Open(string plantilla, string pdf, out PdfReader reader, out PdfWriter writer)
        {
            reader = new PdfReader(typeof(Clasxtras).Assembly.GetManifestResourceStream(plantilla));
            var doc = new Document(reader.GetPageSize(1));
            writer = PdfWriter.GetInstance(doc, new FileStream(pdf, FileMode.Create));
            doc.Open();
            return doc;
        }

        /// <summary>The text pieces of a page (1-based) in drawing order, at their text-matrix origin.</summary>
        public static List<PdfText> Read(string pdf, int page)
        {
            var reader = new PdfReader(File.ReadAllBytes(pdf));
            var parser = new PdfContentParser(new PrTokeniser(reader.GetPageContent(page)));
            var found = new List<PdfText>();
            var ops = new List<PdfObject>();
            float[] tm = { 1, 0, 0, 1, 0, 0 };
            float size = 0;
            bool inText = false;
            while (parser.Parse(ops).Count > 0)
            {
                string op = ops[ops.Count - 1].ToString();
                Func<int, float> num = i => ((PdfNumber)ops[i]).FloatValue;
                if (op == "BT") { tm = new float[] { 1, 0, 0, 1, 0, 0 }; inText = true; }
                else if (op == "ET") inText = false;
                else if (op == "Tm") tm = Enumerable.Range(0, 6).Select(num).ToArray();
                else if (op == "Td") { tm[4] += num(0); tm[5] += num(1); }
                else if (op == "Tf") size = num(1);
                else if (op == "Tj" || op == "TJ")
                {
                    string s = "";
                    var items = ops[0] is PdfArray ? ((PdfArray)ops[0]).ArrayList.ToList() : new List<PdfObject> { ops[0] };
                    foreach (var o in items.OfType<PdfString>())
                        s += PdfEncodings.ConvertToString(o.GetBytes(), "Cp1252");
                    found.Add(new PdfText { Text = s, X = tm[4], Y = tm[5], Size = size, InText = inText });
                }
            }
            return found;
        }

        /// <summary>Asserts that the page shows text with its left end at (x, y), within half a point.</summary>
        public static void At(List<PdfText> texts, string text, float x, float y)
        {
            Assert.True(texts.Any(t => t.Text == text && Math.Abs(t.X - x) < 0.5 && Math.Abs(t.Y - y) < 0.5),
                "\"" + text + "\" not at " + x + "," + y + "; page: " + string.Join(" | ", texts.Where(t => t.Text.Trim() != "")));
        }

        /// <summary>Asserts that the page shows text ending at (x, y), as ALIGN_RIGHT draws it.</summary>
        public static void RightAt(List<PdfText> texts, string text, float x, float y, BaseFont font)
        {
            var t = texts.FirstOrDefault(p => p.Text == text && Math.Abs(p.Y - y) < 0.5);
            Assert.True(t != null, "\"" + text + "\" not on the line " + y + "; page: " + string.Join(" | ", texts.Where(p => p.Text.Trim() != "")));
            Assert.Equal(x, t.X + font.GetWidthPoint(text, t.Size), 1);
        }

        public static bool Has(List<PdfText> texts, string text) { return texts.Any(t => t.Text == text); }
    }
}
