// The page writer of the entry points that join a form's page printers into one PDF
// (FomaCorpPagina1, Conductoynewcorp, FomaLargaPagina1, FomaCorta1, Fiduciarios, the Department of
// State reports, the detail lists, the patente schedule 3 ...). It opens the form's template from
// this assembly and adds its pages. A page that has no page printer of its own gets the taxpayer
// heading and the entries of the page's records, a numbered line each, continued on further copies
// of the page when they don't fit. Every page written here gets the marks of the other printers:
// the Company line, the student licence and, on output that isn't activated, VOID or BORRADOR.
using System.Collections.Generic;
using System.Linq;
using System.IO;
using System.Reflection;
using automlib;
using iTextSharp.text;
using iTextSharp.text.pdf;

namespace GarveMex
{
    internal sealed class PaginasPdf
    {
        public readonly PdfReader reader;
        public readonly Document document;
        public readonly PdfWriter writer;
        public readonly PdfContentByte cb;
        /// <summary>False puts the not-activated mark on each page.</summary>
        public bool activado;
        public bool estudiantil;
        /// <summary>The not-activated mark is the five BORRADOR lines of the entity printers instead of VOID.</summary>
        public bool borrador;
        /// <summary>The heading is the entity's name and number (heding 37 and 10) instead of the individual's names and social security number (24, 23, 22, 29 and 28).</summary>
        public bool entidad;
        public string Ano = "";
        readonly BaseFont negrita = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, BaseFont.NOT_EMBEDDED);
        readonly BaseFont courier = BaseFont.CreateFont(BaseFont.COURIER, BaseFont.CP1252, BaseFont.NOT_EMBEDDED);
        readonly Clasedata dt = new Clasedata();

        public PaginasPdf(string plantilla, string salida)
        {
            reader = new PdfReader(Assembly.GetExecutingAssembly().GetManifestResourceStream(plantilla));
            document = new Document(reader.GetPageSize(1), 50, 50, 50, 50);
            writer = PdfWriter.GetInstance(document, new FileStream(salida, FileMode.Create));
            document.Open();
            cb = writer.DirectContent;
        }

        /// <summary>
        /// Adds template page n with the heading and the entries of datos: each entry that isn't
        /// blank or a dt.DSP record mark, as its index (prefixed "2.", "3." ... for the second and
        /// later records) and its value. blanco prints no entries.
        /// </summary>
        public void Pagina(int n, string[] heding, bool blanco, params string[][] datos)
        {
            var lineas = new List<string[]>();
            if (!blanco)
                for (int r = 0; r < datos.Length; r++)
                    if (datos[r] != null)
                        for (int i = 0; i < datos[r].Length; i++)
                        {
                            string v = datos[r][i];
                            if (v == null || v.Trim() == "" || v == dt.DSP) continue;
                            lineas.Add(new string[] { (r > 0 ? (r + 1) + "." : "") + i, v.Length > 48 ? v.Substring(0, 48) : v });
                        }
            int k = 0;
            do
            {
                Rectangle tam = Nueva(n);
                Encabezado(heding, tam);
                float x = 40, y = tam.Height - 110;
                cb.BeginText();
                cb.SetFontAndSize(courier, 8);
                for (; k < lineas.Count; k++)
                {
                    if (y < 60)
                    {
                        if (x > 40) break;
                        x = tam.Width / 2 + 10;
                        y = tam.Height - 110;
                    }
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, lineas[k][0], x + 28, y, 0);
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, lineas[k][1], x + 34, y, 0);
                    y -= 10;
                }
                cb.EndText();
                Marcas(tam);
            } while (k < lineas.Count);
        }

        /// <summary>Starts a new page of the size of template page n with that page as its background.</summary>
        public Rectangle Nueva(int n)
        {
            Rectangle tam = reader.GetPageSizeWithRotation(n);
            document.SetPageSize(tam);
            document.NewPage();
            cb.AddTemplate(writer.GetImportedPage(reader, n), 0, 0);
            return tam;
        }

        /// <summary>The taxpayer's name at the top left, the number and the year at the top right.</summary>
        public void Encabezado(string[] heding, Rectangle tam)
        {
            string nombre = entidad ? Campo(heding, 37) : string.Join(" ", new string[] { Campo(heding, 24), Campo(heding, 23), Campo(heding, 22), Campo(heding, 29) }.Where(n => n != ""));
            cb.BeginText();
            cb.SetFontAndSize(negrita, 9);
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, nombre, 40, tam.Height - 72, 0);
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Campo(heding, entidad ? 10 : 28), tam.Width - 40, tam.Height - 72, 0);
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Ano ?? "", tam.Width - 40, tam.Height - 86, 0);
            cb.EndText();
        }

        /// <summary>The Company line, the student licence and the not-activated mark, as the printers draw them.</summary>
        public void Marcas(Rectangle tam)
        {
            float w = tam.Width, h = tam.Height;
            cb.BeginText();
            cb.SetFontAndSize(negrita, 6);
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, new Cautom().Company, w - 20, 17, 0);
            if (estudiantil)
            {
                activado = true;
                cb.SetFontAndSize(courier, 17);
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", w - 420, h - 52, 90);
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", w - 220, h - 52, 90);
            }
            if (!activado && borrador)
            {
                cb.SetFontAndSize(negrita, 15);
                foreach (float y in new float[] { 652, 500, 400, 252, 100 })
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, h - y, 0);
            }
            if (!activado && !borrador)
            {
                cb.SetFontAndSize(negrita, 170);
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "VOID", w - 20, h - 352, 0);
            }
            cb.EndText();
        }

        public void Cerrar()
        {
            document.Close();
        }

        public static string Campo(string[] a, int i)
        {
            return a != null && i >= 0 && i < a.Length && a[i] != null ? a[i].Trim() : "";
        }

        /// <summary>Copies the pages of several PDFs, in order, into one PDF.</summary>
        public static void Junta(string salida, IList<byte[]> pdfs)
        {
            Document d = new Document();
            PdfCopy copia = new PdfCopy(d, new FileStream(salida, FileMode.Create));
            d.Open();
            foreach (byte[] b in pdfs)
            {
                PdfReader r = new PdfReader(b);
                for (int p = 1; p <= r.NumberOfPages; p++)
                    copia.AddPage(copia.GetImportedPage(r, p));
            }
            d.Close();
        }
    }
}
