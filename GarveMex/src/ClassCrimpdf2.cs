/*
 * Stamps caller data onto pages 3 to 5 of an embedded Planilla template and pages 1 to 3 of an
 * embedded Prorroga template, producing one single-page PDF per public method. A caller sets the
 * properties first and then calls the page methods. FomaCrim4 and FomaCrimProroga also read the
 * DataTopr array, and FomaCrim4 pulls an extra record through Cautom. Boxed fields hold one
 * character per box and are right-justified, so a value's last character always lands in the
 * field's last box; every position is an offset from the template page's size. The instance keeps
 * state between calls: the no-VOID flag stays on once a student page is drawn, pdf_generado names
 * the latest output path, and arrays are cleaned in place, so a caller that reuses an array for
 * several pages passes the stripped values along.
 */
using System;
using System.Collections.Generic;
using iTextSharp.text.pdf;
using System.Reflection;
using System.Windows.Forms;
using iTextSharp.text;
using Garmebex;
using automlib;
using System.IO;
namespace GarveMex
{
    /// <summary>
    /// Fills single pages of the embedded bilingual templates and writes each page to its own PDF
    /// file under Direcion_Generar_pdf. Every form method follows the same order: clean the input
    /// strings in place, import one template page as the background, stamp the text over it, add
    /// the student watermark or the VOID stamp, then close the document. Each returns true once the
    /// document is closed. After any exception it reports the message through Cautom.trampa and
    /// returns false instead of rethrowing.
    /// </summary>
    public class ClassCrimpdf2
    {
        /// <summary>
        /// Backs datasalidasyactivado. It starts false, so a new instance stamps VOID on every page
        /// until the caller sets it or a page is drawn with Vercionestudiantyl on.
        /// </summary>
        private bool valbool;
        private bool valff = false;
        /// <summary>
        /// Stays null until the first form method assigns its output path.
        /// </summary>
        private string pdfgenerado=null;
        /// <summary>
        /// Backs TipoPlanilla. The constructor sets it to 0, a value that selects neither header
        /// and leaves each method on its default heding entry.
        /// </summary>
        private int tipoplanilla;
        /// <summary>
        /// Backs DataTopr. It is null until the caller assigns it, so calling FomaCrim4 or
        /// FomaCrimProroga first makes them throw internally and return false.
        /// </summary>
        private string[] ncis;
        /// <summary>
        /// With the default empty prefix the fixed file names are relative paths, which FileStream
        /// resolves against the process's current directory.
        /// </summary>
        private string direciongenerarpdf = "";
        private string servr = "";
        /// <summary>
        /// A fresh instance starts with TipoPlanilla 0. Until a caller sets it to 1 or 2, the
        /// Planilla pages print no header line and use heding[10] for their top field, while the
        /// Prorroga pages use heding[28].
        /// </summary>
        public ClassCrimpdf2()
          {
              tipoplanilla = 0;
          }
        /// <summary>
        /// When this is false at the end of a form method, that page gets a 170-point VOID stamp.
        /// The form methods only ever set it to true, and they do so when Vercionestudiantyl is
        /// true.
        /// </summary>
        public bool datasalidasyactivado
        {
            set
            {
                valbool = value;
            }
            get
            {
                return valbool;
            }
        }
        /// <summary>
        /// When true, every form method draws two lines of "LICENCIA ESTUDIANTIL" on the page. It
        /// also sets datasalidasyactivado to true before the VOID check, so a student copy is never
        /// stamped VOID.
        /// </summary>
        public bool Vercionestudiantyl
        {
            set
            {
                valff = value;
            }
            get
            {
                return valff;
            }
        }
        /// <summary>
        /// Full path of the file the last form method started writing. It is assigned before the
        /// file is opened, so after a false return it still names the path that method was writing.
        /// </summary>
        public string pdf_generado
        {
            set
            {
                pdfgenerado = value;
            }
            get
            {
                return pdfgenerado;
            }
        }
        /// <summary>
        /// This prefix is joined straight onto each fixed file name with no separator added, so a
        /// directory needs its trailing separator. Each method writes to its own fixed name and
        /// replaces that file on every call.
        /// </summary>
        public string Direcion_Generar_pdf
        {
            set
            {
                direciongenerarpdf = value;
            }
            get
            {
                return direciongenerarpdf;
            }
        }
        /// <summary>
        /// Tipo 1=Escritorio 2=Paper
        /// </summary>
        public int TipoPlanilla
        {
            // Selects which heding entry fills the nine-box field at the top of each page (28 for
            // 1, 10 for 2) and which header text is printed. In FomaCrim4 it also picks which
            // Cautom reader supplies the extra data. In FomaCrimProroga the heding[30] pair of
            // boxes is drawn only for 2.
            set
            {
                tipoplanilla = value;
            }
            get
            {
                return tipoplanilla;
            }

        }
        public string Servidor
        {
            set
            {
                servr = value;
            }
            get
            {
                return servr;
            }
        }
        /// <summary>
        /// Read by FomaCrim4 and FomaCrimProroga and must be set before either is called. FomaCrim4
        /// strips separators from every entry in place, and FomaCrimProroga strips only entry 16. A
        /// null array or entry makes the method return false.
        /// </summary>
        public string[] DataTopr
        {
            set
            {
                ncis = value;
            }
            get
            {
                return ncis;
            }
        }
        /// <summary>
        /// Planilla pagina 3
        /// </summary>
        public bool FomaCrim3B(string[] datas, string[] datas2, string[] heding, int tIp)
        {
            // datas needs at least 16 entries and datas2 at least 36. heding needs at least 30
            // entries, or 38 when TipoPlanilla is 2 because heding[37] is read. Every entry of
            // datas and heding, and datas2[1] to datas2[8], must be non-null, or the method
            // returns false. All three arrays are changed in place.
            FileStream salida = null;
            try
            {
                // The resource name must match the embedded file's full manifest name exactly.
                // GetManifestResourceStream returns null when it doesn't.
                Assembly assembly = Assembly.GetExecutingAssembly();
                string forma = "GarveMex.crim.PlanillaBilingue.pdf";
                if (tIp == 1)
                {
                    forma = "GarveMex.crim.PlanillaBilingue.pdf";
                }
                System.IO.Stream inputStream = assembly.GetManifestResourceStream(forma);
                PdfReader reader = new PdfReader(inputStream);
                Int32 dd = reader.NumberOfPages;
                // The output page takes the exact size of template page 3. Positions below are
                // measured in from the right edge (anchoE - n) or down from the top (altoE - n),
                // so they land on the same spots of the background.
                iTextSharp.text.Rectangle tibble = reader.GetPageSize(3);
                float anchoE = tibble.Width;
                float altoE = tibble.Height;
                float anchoH = anchoE;
                float altoH = altoE;
                // autom is used here only for its Company text, which is printed as the page
                // footer at the end.
                Cautom autom = new Cautom();
                float f1, f2;
                float finicialx = anchoH, finicialy = altoH;
                // Row gaps below are multiples of this unit, for example 1.8 × 12.1 = 21.78 points
                // and 2.4 × 12.1 = 29.04 points.
                float ayuda = 12.1f;
                f1 = finicialx;
                f2 = altoH;
                f1 += 8;
                f2 = finicialy;
                // The nine-box field at the top starts 224 points in from the right edge and 84
                // points down from the top.
                f1 = finicialx - 224;
                f2 = altoH - 84;
                // Width of one digit box. Every digit field steps by this amount, and the moves
                // between fields are multiples of it so the columns stay on the template's grid.
                float incremento = (18.75f);
                pdf_generado = Direcion_Generar_pdf + "PlanillaCrim3.pdf";
                // The 50-point margins only affect content added through the document itself.
                // Everything here is drawn straight on the writer's direct content at absolute
                // coordinates, so the margins move nothing.
                Document document = new Document(tibble, 50, 50, 50, 50);
                // FileMode.Create replaces any earlier file of this name. A file held open
                // elsewhere makes this throw, and the method returns false.
                PdfWriter writer = PdfWriter.GetInstance(document, salida = new FileStream(pdf_generado, FileMode.Create));// Crear doc
                document.Open();
                // The direct content uses page coordinates with the origin at the bottom-left
                // corner and y growing upward. That is why every position is written as the page
                // width or height minus an offset.
                PdfContentByte cb = writer.DirectContent;
                document.NewPage();
                // The template page is drawn at the origin before any text, so everything written
                // afterwards lies on top of it.
                PdfImportedPage page = writer.GetImportedPage(reader, 3);
                cb.AddTemplate(page, 0, 0);
                // bf (Arial, Cp1252, embedded) carries all form text. bf2 (Courier, Cp1250) is
                // used only for the student watermark.
                BaseFont bf = iTextSharp.text.pdf.BaseFont.CreateFont("TributaLib.TributaLib.text.pdf.fonts.ARIAL.ttf", "Cp1252", BaseFont.EMBEDDED);
                BaseFont bf2 = iTextSharp.text.pdf.BaseFont.CreateFont(BaseFont.COURIER, "Cp1250", false);
                cb.SetFontAndSize(bf, 14); //editar
                // ShowTextAligned has to be called inside an open text block. This block holds the
                // header, every field and the footer, and it is closed by the EndText just before
                // the watermark.
                cb.BeginText();
                // In this method the header line is drawn before heding is cleaned below, so it
                // keeps its backslashes, slashes, hyphens, dots and commas. The other page methods
                // clean heding before printing their header.
                if (TipoPlanilla == 2)
                {
                    // anchoH still equals the page width here, so the header starts 550 points in
                    // from the right edge and 10 points below the top edge.
                    cb.ShowTextAligned(0, heding[37], anchoH - 550, altoH - 10, 0);
                }
                if (TipoPlanilla == 1)
                {
                    // The desktop header joins four heding entries with two spaces between each,
                    // at the same spot as the paper header.
                    cb.ShowTextAligned(0, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29], anchoH - 550, altoH - 10, 0);
                }
                //quitar guiones
                for (int ff = 0; ff < datas.Length; ff++)
                {
                    // Separators are stripped in place from the caller's arrays, so the caller
                    // sees the cleaned strings after the call. Running this again on the same
                    // array changes nothing. In this method the output file has already been
                    // created at this point, so a null entry here returns false after the file
                    // exists.
                    datas[ff] = datas[ff].Replace(@"\", "");
                    datas[ff] = datas[ff].Replace(@"/", "");
                    datas[ff] = datas[ff].Replace(@"-", "");
                    // datas[13] keeps its dots, though hyphens, slashes and commas still go,
                    // because it is printed as 9-point text further down rather than split into
                    // boxes.
                    if (ff != 13)
                        datas[ff] = datas[ff].Replace(@".", "");
                    datas[ff] = datas[ff].Replace(@",", "");
                }
                for (int ff = 1; ff < 9; ff++) //1 - 8
                {
                    // Only datas2[1] to datas2[8] go into digit boxes, so only those are cleaned.
                    // datas2[9] to datas2[35] are printed exactly as given.
                    datas2[ff] = datas2[ff].Replace(@"\", "");
                    datas2[ff] = datas2[ff].Replace(@"/", "");
                    datas2[ff] = datas2[ff].Replace(@"-", "");
                    datas2[ff] = datas2[ff].Replace(@".", "");
                    datas2[ff] = datas2[ff].Replace(@",", "");
                }
                for (int ff = 0; ff < heding.Length; ff++)
                {
                    heding[ff] = heding[ff].Replace(@"\", "");
                    heding[ff] = heding[ff].Replace(@"/", "");
                    heding[ff] = heding[ff].Replace(@"-", "");
                    heding[ff] = heding[ff].Replace(@".", "");
                    heding[ff] = heding[ff].Replace(@",", "");
                }
                // Any TipoPlanilla other than 1 or 2 leaves the top field at heding[10], and
                // neither header branch above prints anything.
                Int32 ddd = 10;
                if (TipoPlanilla == 1)
                {
                    ddd = 28;//escritorio
                }
                else if (TipoPlanilla == 2)
                {
                    ddd = 10;//papel
                }

                // From here anchoH and altoH stop holding the page size and become the cursor for
                // the top field. They start at anchoE - 224 and altoE - 84.
                anchoH = f1;
                altoH = f2;
                // The heding line below is drawn in 8 point, and the size goes back to 14 for the
                // boxes.
                cb.SetFontAndSize(bf, 8); //editar
                // Remove(0, 2) drops the first two characters. Requiring more than three
                // characters keeps at least two after the cut. Example: "AB1234" prints as "1234",
                // after heding[21] and heding[16], which are joined by a backslash.
                if (heding[15].Length > 3)
                {
                    // The line starts 86 points left of the top field, at anchoE - 310, and sits 6
                    // points above the field's baseline, at altoE - 78.
                    cb.ShowTextAligned(0, heding[21] + "\\" + heding[16] + "         " + heding[15].Remove(0, 2), anchoH - 86, f2 + 6, 0);
                }
                cb.SetFontAndSize(bf, 14); //editar
                //proviene contra pv
                if (heding[ddd].Length > 8)
                {
                    // The top field is nine boxes in groups of 3, 2 and 4. The steps after the
                    // third and fifth boxes are two box widths, leaving one empty box width
                    // between groups. "123456789" prints as 123, 45, 6789.
                    cb.ShowTextAligned(0, heding[ddd].Substring(heding[ddd].Length - 9, 1), anchoH, altoH, 0);
                }
                // Each single step moves one box width, 18.75 points, to the right. The next
                // character to the right is the next one toward the end of the string.
                anchoH = anchoH + incremento;
                if (heding[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, heding[ddd].Substring(heding[ddd].Length - 8, 1), anchoH, altoH, 0);
                }
                anchoH = anchoH + incremento;
                if (heding[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, heding[ddd].Substring(heding[ddd].Length - 7, 1), anchoH, altoH, 0);
                }
                // Double step: one empty box width separates the first and second groups.
                anchoH = anchoH + incremento*2;
                if (heding[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, heding[ddd].Substring(heding[ddd].Length - 6, 1), anchoH, altoH, 0);
                }
                anchoH = anchoH + incremento;
                if (heding[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, heding[ddd].Substring(heding[ddd].Length - 5, 1), anchoH, altoH, 0);
                }
                anchoH = anchoH + incremento*2;
                if (heding[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, heding[ddd].Substring(heding[ddd].Length - 4, 1), anchoH, altoH, 0);
                }
                anchoH = anchoH + incremento;
                if (heding[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, heding[ddd].Substring(heding[ddd].Length - 3, 1), anchoH, altoH, 0);
                }
                anchoH = anchoH + incremento;
                if (heding[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, heding[ddd].Substring(heding[ddd].Length - 2, 1), anchoH, altoH, 0);
                }
                anchoH = anchoH + incremento;
                if (heding[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, heding[ddd].Substring(heding[ddd].Length - 1, 1), anchoH, altoH, 0);
                }
                // The steps above add up to ten box widths (1+1+2+1+2+1+1+1 = 10, which is 187.5
                // points), so this puts anchoH back on the first box of the top field.
                anchoH = anchoH - incremento * 10;
                // The first data row is 1.8 units (21.78 points) below the top field.
                altoH = altoH - (ayuda * 1.8f);
                f1 = anchoH;
                f2 = altoH;
                // The column S used by the blocks below sits 8 points right of the top field, at
                // anchoE - 216.
                f1 = f1 + (8);
                ddd = 1;
                cb.SetFontAndSize(bf, 14); //editar
                // Digit fields are filled from the end of the string. The last character always
                // goes in the rightmost box, and box k from the right is filled only when the
                // string has at least k characters. With ten boxes and "12345", the first five
                // boxes stay blank and the last five get 1, 2, 3, 4, 5. With "123456789012", only
                // "3456789012" is printed and the first two characters are dropped without any
                // error. An empty value prints nothing; a null value throws, and the method
                // returns false.
                if (datas[ddd].Length > 9)
                {
                    // datas[1] fills ten boxes from S (anchoE - 216) to S + 9 boxes on the first
                    // data row, altoE - 105.78.
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 10, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                // After ten boxes f1 is at S + 9 boxes. Moving back 19.5 boxes leaves it at S -
                // 10.5 boxes, 196.875 points left of S, where the nine-box fields datas[2] to
                // datas[4] start.
                f1 = f1 - (incremento*19.5f);
                // The datas[2] row is 29.04 points below datas[1], at altoE - 134.82.
                f2 = f2 - (ayuda * 2.4f);
                ddd = 2;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                // Going back over the eight steps of a nine-box field makes the next field start
                // in the same column.
                f1 = f1 - incremento * 8;
                // Rows datas[2] to datas[4] are 1.5 units (18.15 points) apart, so datas[3] is at
                // altoE - 152.97 and datas[4] at altoE - 171.12.
                f2 = f2 - (ayuda * 1.5f);
                ddd = 3;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                f1 = f1 - incremento * 8;
                f2 = f2 - (ayuda * 1.5f);
                ddd = 4;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                // From the end of datas[4] (S - 2.5 boxes), 2.5 boxes to the right lands exactly
                // on S. datas[5] therefore shares the row of datas[4], since f2 is not changed,
                // and the column of datas[1].
                f1 = f1 + incremento*2.5f;
                ddd = 5;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                // Back to S for the ten-box field datas[6], one 2-unit row (24.2 points) lower.
                f1 = f1 - incremento * 8;
                // datas[6] sits at altoE - 195.32.
                f2 = f2 - (ayuda * 2);
                ddd = 6;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 9)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 10, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                // From S + 9 boxes, going back 14.9 boxes leaves S - 5.9 boxes, 110.625 points
                // left of S. That is the column of datas[7] to datas[10].
                f1 = f1 - incremento * 14.9f;
                // The datas[7] row is 2.3 units (27.83 points) lower, at altoE - 223.15.
                f2 = f2 - (ayuda * 2.3f);
                ddd = 7;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                f1 = f1 - incremento * 8;
                // datas[7] to datas[10] are stacked 1.3 units (15.73 points) apart. datas[8],
                // datas[9] and datas[10] sit at altoE - 238.88, - 254.61 and - 270.34.
                f2 = f2 - (ayuda * 1.3f);
                ddd = 8;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                f1 = f1 - incremento * 8;
                f2 = f2 - (ayuda * 1.3f);
                ddd = 9;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                f1 = f1 - incremento * 8;
                f2 = f2 - (ayuda * 1.3f);
                ddd = 10;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                // From the end of datas[10] (S + 2.1 boxes), this returns to S for datas[14].
                // datas[11] to datas[13] are not boxed; they are printed as text after datas[15].
                f1 = f1 - incremento * 2.1f;
                // The datas[14] row is 2.2 units (26.62 points) below datas[10], at altoE -
                // 296.96.
                f2 = f2 - (ayuda * 2.2f);
                ddd = 14;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 9)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 10, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                // The datas[15] row is 1.6 units (19.36 points) lower, at altoE - 316.32.
                f2 = f2 - (ayuda * 1.6f);
                // datas[14] had ten boxes, so going back nine steps starts datas[15] at S again.
                f1 = f1 - incremento * 9;
                ddd = 15;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                // f1 is on the last box of datas[15], S + 150 points. datas[11], [12] and [13]
                // therefore go at S - 125, S - 30 and S + 56, 15 points below that row.
                float f3 = f1 - 275;
                float ff1 = 15;
                cb.SetFontAndSize(bf, 9); //asignar
                // Alignment 2 is right alignment. Each of these three values ends at its x and
                // grows to the left, so a long value can't run past the next column. They print at
                // altoE - 331.32.
                cb.ShowTextAligned(2, datas[11], f3, f2 - ff1, 0);
                f3 = f3 + 95;
                cb.ShowTextAligned(2, datas[12], f3, f2 - ff1, 0);
                f3 = f3 + 86;
                cb.ShowTextAligned(2, datas[13], f3, f2 - ff1, 0);
                f2 = f2 - (ayuda * 4.3f);
                // S + 8 boxes - 7.1 boxes = S + 0.9 boxes, 16.875 points right of S. This is the
                // column for datas2[1] to datas2[8], 4.3 units (52.03 points) lower.
                f1 = f1 - incremento*7.1f;
                ddd = 1;
                cb.SetFontAndSize(bf, 14); //editar
                // datas2[1] is the first of eight nine-box rows, at altoE - 368.35.
                if (datas2[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 1, 1), f1, f2, 0);
                }
                // datas2 rows are 24.2 points apart, and each starts in the same column because f1
                // goes back over the eight steps.
                f1 = f1 - incremento * 8;
                f2 = f2 - (ayuda * 2);
                ddd = 2;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas2[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 1, 1), f1, f2, 0);
                }
                f1 = f1 - incremento * 8;
                f2 = f2 - (ayuda * 2);
                ddd = 3;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas2[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 1, 1), f1, f2, 0);
                }
                f1 = f1 - incremento * 8;
                f2 = f2 - (ayuda * 2);
                ddd = 4;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas2[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 1, 1), f1, f2, 0);
                }
                f1 = f1 - incremento * 8;
                f2 = f2 - (ayuda * 2);
                ddd = 5;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas2[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 1, 1), f1, f2, 0);
                }
                f1 = f1 - incremento * 8;
                f2 = f2 - (ayuda * 2);
                ddd = 6;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas2[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 1, 1), f1, f2, 0);
                }
                f1 = f1 - incremento * 8;
                f2 = f2 - (ayuda * 2);
                ddd = 7;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas2[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 1, 1), f1, f2, 0);
                }
                f1 = f1 - incremento * 8;
                // The last gap, before datas2[8], is 2.1 units (25.41 points) instead of 2.
                f2 = f2 - (ayuda * 2.1f);
                ddd = 8;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas2[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 1, 1), f1, f2, 0);
                }
                // The 7-point text rows start 5 units (60.5 points) below the last boxed row.
                f2 = f2 - (ayuda * 5);
                // f1 is on the last box of datas2[8] (S + 8.9 boxes), so delta is S - 333.125
                // points. The three entries of each row go at delta, delta + 140 and delta + 525,
                // with rows 14.52 points apart.
                float delta = f1 - 500;
                cb.SetFontAndSize(bf, 7); //asignar
                f1 = delta;
                // The 7-point text rows begin at altoE - 599.46. The first two entries of each row
                // are left-aligned, and the third is right-aligned, so its end sits at delta +
                // 525.
                cb.ShowTextAligned(0, datas2[9], f1, f2, 0);
                f1 = f1 + 140;
                cb.ShowTextAligned(0, datas2[10], f1, f2, 0);
                f1 = f1 + 385;
                cb.ShowTextAligned(2, datas2[11], f1, f2, 0);
                // Each 1.2-unit step is 14.52 points, which puts the second and third rows at
                // altoE - 613.98 and - 628.5.
                f2 = f2 - (ayuda * 1.2f);
                f1 = delta;
                cb.ShowTextAligned(0, datas2[12], f1, f2, 0);
                f1 = f1 + 140;
                cb.ShowTextAligned(0, datas2[13], f1, f2, 0);
                f1 = f1 + 385;
                cb.ShowTextAligned(2, datas2[14], f1, f2, 0);
                f2 = f2 - (ayuda * 1.2f);
                f1 = delta;
                cb.ShowTextAligned(0, datas2[15], f1, f2, 0);
                f1 = f1 + 140;
                cb.ShowTextAligned(0, datas2[16], f1, f2, 0);
                f1 = f1 + 385;
                cb.ShowTextAligned(2, datas2[17], f1, f2, 0);
                // This 2-unit step puts the datas2[18] row 24.2 points lower, at altoE - 652.7.
                f2 = f2 - (ayuda * 2);
                // delta + 525 - 260 = delta + 265. datas2[19] goes 85 points further right on the
                // same row.
                f1 = f1 - (260 );
                // Both values are right-aligned, so datas2[18] ends at delta + 265 and datas2[19]
                // ends at delta + 350.
                cb.ShowTextAligned(2, datas2[18], f1, f2, 0);
                cb.ShowTextAligned(2, datas2[19], f1 + 85, f2, 0);
                // The last block is a four-column table starting 5 points left of delta. Its
                // columns sit at +0, +120, +195 and +395 from there, with rows 12.1 to 13.31
                // points apart.
                delta = delta - 5;
                //Datoadicionale
                f2 = f2 - (ayuda * 3.1f);
                f1 = delta;
                // The table's first row is 3.1 units (37.51 points) below the datas2[18] row, at
                // altoE - 690.21. All four columns are left-aligned.
                cb.ShowTextAligned(0, datas2[20], f1, f2, 0);
                f1 = f1 + 120;
                cb.ShowTextAligned(0, datas2[21], f1, f2, 0);
                f1 = f1 + 75;
                cb.ShowTextAligned(0, datas2[22], f1, f2, 0);
                f1 = f1 + 200;
                cb.ShowTextAligned(0, datas2[23], f1, f2, 0);
                // The second row is 1.1 units (13.31 points) lower. The third and fourth rows
                // follow 12.1 points apart.
                f2 = f2 - (ayuda * 1.1f);
                f1 = delta;
                cb.ShowTextAligned(0, datas2[24], f1, f2, 0);
                f1 = f1 + 120;
                cb.ShowTextAligned(0, datas2[25], f1, f2, 0);
                f1 = f1 + 75;
                cb.ShowTextAligned(0, datas2[26], f1, f2, 0);
                f1 = f1 + 200;
                cb.ShowTextAligned(0, datas2[27], f1, f2, 0);
                f2 = f2 - (ayuda * 1);
                f1 = delta;
                cb.ShowTextAligned(0, datas2[28], f1, f2, 0);
                f1 = f1 + 120;
                cb.ShowTextAligned(0, datas2[29], f1, f2, 0);
                f1 = f1 + 75;
                cb.ShowTextAligned(0, datas2[30], f1, f2, 0);
                f1 = f1 + 200;
                cb.ShowTextAligned(0, datas2[31], f1, f2, 0);
                f2 = f2 - (ayuda * 1);
                f1 = delta;
                cb.ShowTextAligned(0, datas2[32], f1, f2, 0);
                f1 = f1 + 120;
                cb.ShowTextAligned(0, datas2[33], f1, f2, 0);
                f1 = f1 + 75;
                cb.ShowTextAligned(0, datas2[34], f1, f2, 0);
                f1 = f1 + 200;
                cb.ShowTextAligned(0, datas2[35], f1, f2, 0);
                cb.SetFontAndSize(bf, 6);
                // The footer is 6-point text 340 points in from the right edge. Its y of 55 is
                // measured from the bottom edge, so unlike most positions here it does not follow
                // the page height.
                cb.ShowTextAligned(0, autom.Company, anchoE - 340, 55, 0);
                // The text block is closed here, so the watermark and VOID each get their own
                // block.
                cb.EndText();
                if (Vercionestudiantyl == true)
                {
                    // Setting this makes the VOID block below skip this page. It is a field, so it
                    // stays true for every later call on this instance, even after
                    // Vercionestudiantyl is set back to false. Nothing in this class sets it to
                    // false.
                    datasalidasyactivado = true;
                    cb.SetFontAndSize(bf2, 17); //editar
                    cb.BeginText();
                    // Both lines are right-aligned and rotated 90 degrees, so they run up the page
                    // and end 52 points below the top edge. One is 420 points and the other 220
                    // points in from the right edge, in 17-point Courier.
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", anchoE - 420, altoE - 52, 90);
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", anchoE - 220, altoE - 52, 90);
                    cb.EndText();
                }
                // This check runs after the watermark block, which may just have set the flag, so
                // a student copy never gets VOID.
                if (datasalidasyactivado == false)
                {
                    // VOID is drawn in 170 point and right-aligned, so it ends 20 points in from
                    // the right edge. Its baseline is 352 points below the top. It lies over the
                    // stamped data rather than under it.
                    cb.SetFontAndSize(bf, 170); //editar
                    cb.BeginText();
                    cb.ShowTextAligned(2, "VOID", anchoE - 20, altoE - 352, 0);
                    cb.EndText();
                }
                // Only this path closes the document and returns true.
                document.Close();
                return true;
            }
            catch (Exception ex)
            {
                // Any exception ends up here, including an index or null problem in the input
                // arrays or an output file that can't be opened. The message goes to Cautom.trampa
                // with code 1, the method returns false, and pdf_generado may already hold this
                // method's path.
                Cautom botm = new Cautom();
                botm.trampa(1, ".errror " + ex.Message);
                // On a failure the document is never closed, so this releases the output file
                // handle. Any file already created here stays on disk.
                if (salida != null) salida.Close();
                return false;
            }
        }
        /// <summary>
        /// Planilla pagina 4, lectura de DataTopr y datos adicionales
        /// </summary>
        public bool FomaCrim4(string[] heding, int tIp)
        {
            // Besides DataTopr, heding needs at least 30 entries (38 for TipoPlanilla 2), all
            // non-null. The page is built from template page 4 and written as PlnaCrim4.pdf.
            FileStream salida = null;
            try
            {
                // Every DataTopr entry is cleaned in place. A later FomaCrimProroga call on the
                // same array therefore receives values without separators, even though that method
                // cleans only entry 16 itself. Cleaning runs before the output file is created, so
                // a null array or entry returns false without creating the file.
                for (int ff = 0; ff < DataTopr.Length; ff++)
                {
                    DataTopr[ff] = DataTopr[ff].Replace(@"\", "");
                    DataTopr[ff] = DataTopr[ff].Replace(@"/", "");
                    DataTopr[ff] = DataTopr[ff].Replace(@"-", "");
                    DataTopr[ff] = DataTopr[ff].Replace(@".", "");
                    DataTopr[ff] = DataTopr[ff].Replace(@",", "");
                }
                for (int ff = 0; ff < heding.Length; ff++)
                {
                    heding[ff] = heding[ff].Replace(@"\", "");
                    heding[ff] = heding[ff].Replace(@"/", "");
                    heding[ff] = heding[ff].Replace(@"-", "");
                    heding[ff] = heding[ff].Replace(@".", "");
                    heding[ff] = heding[ff].Replace(@",", "");
                }
                Assembly assembly = Assembly.GetExecutingAssembly();
                string forma = "GarveMex.crim.PlanillaBilingue.pdf";
                if (tIp == 1)
                {
                    forma = "GarveMex.crim.PlanillaBilingue.pdf";
                }
                // Same template as FomaCrim3B, but this method imports page 4 and sizes the output
                // to it.
                System.IO.Stream inputStream = assembly.GetManifestResourceStream(forma);
                PdfReader reader = new PdfReader(inputStream);
                Int32 dd = reader.NumberOfPages;
                iTextSharp.text.Rectangle tibble = reader.GetPageSize(4);
                float anchoE = tibble.Width;
                float altoE = tibble.Height;
                float anchoH = anchoE;
                float altoH = altoE;
                Cautom autom = new Cautom();
                float f1, f2;
                float finicialx = anchoH, finicialy = altoH;
                float ayuda = 12.1f;
                f1 = finicialx;
                f2 = altoH;
                f1 += 8;
                f2 = finicialy;
                // The top field starts 245 points in from the right edge and 77 points down from
                // the top.
                f1 = finicialx - 245;
                f2 = altoH - 77;
                float incremento = 18.75f;
                // A call always writes PlnaCrim4.pdf and replaces the one before it.
                pdf_generado = Direcion_Generar_pdf + "PlnaCrim4.pdf";
                Document document = new Document(tibble, 50, 50, 50, 50);
                PdfWriter writer = PdfWriter.GetInstance(document, salida = new FileStream(pdf_generado, FileMode.Create));// Crear doc
                document.Open();
                PdfContentByte cb = writer.DirectContent;
                document.NewPage();
                PdfImportedPage page = writer.GetImportedPage(reader, 4);
                cb.AddTemplate(page, 0, 0);
                BaseFont bf = iTextSharp.text.pdf.BaseFont.CreateFont("TributaLib.TributaLib.text.pdf.fonts.ARIAL.ttf", "Cp1252", BaseFont.EMBEDDED);
                BaseFont bf2 = iTextSharp.text.pdf.BaseFont.CreateFont(BaseFont.COURIER, "Cp1250", false);
               cb.SetFontAndSize(bf, 14); //editar
                cb.BeginText();
                // The default is heding[10]. A TipoPlanilla other than 1 or 2 keeps it and prints
                // no header.
                Int32 ff2 = 10;
                if (TipoPlanilla == 1)
                {
                    ff2 = 28;//escritorio
                }
                else if (TipoPlanilla == 2)
                {
                    ff2 = 10;//papel
                }
                if (TipoPlanilla == 2)
                {
                    // The header position and content match the page-3 method, but here heding has
                    // already been cleaned, so the header has no separators.
                    cb.ShowTextAligned(0, heding[37], anchoH - 550, altoH - 10, 0);
                }
                if (TipoPlanilla == 1)
                {
                    cb.ShowTextAligned(0, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29], anchoH - 550, altoH - 10, 0);
                }
                f1 = finicialx - 245;
                f2 = altoH - 77;
                cb.SetFontAndSize(bf, 14); //editar
                //proviene contra pv
                if (heding[ff2].Length > 8)
                {
                    // Same 3-2-4 box layout as the top field on page 3.
                    cb.ShowTextAligned(0, heding[ff2].Substring(heding[ff2].Length - 9, 1), f1, f2, 0);
                }
                // This field starts at anchoE - 245 and ends at anchoE - 57.5 after the ten box
                // widths of steps.
                f1 = f1 + incremento;
                if (heding[ff2].Length > 7)
                {
                    cb.ShowTextAligned(0, heding[ff2].Substring(heding[ff2].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (heding[ff2].Length > 6)
                {
                    cb.ShowTextAligned(0, heding[ff2].Substring(heding[ff2].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento*2;
                if (heding[ff2].Length > 5)
                {
                    cb.ShowTextAligned(0, heding[ff2].Substring(heding[ff2].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (heding[ff2].Length > 4)
                {
                    cb.ShowTextAligned(0, heding[ff2].Substring(heding[ff2].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento*2;
                if (heding[ff2].Length > 3)
                {
                    cb.ShowTextAligned(0, heding[ff2].Substring(heding[ff2].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (heding[ff2].Length > 2)
                {
                    cb.ShowTextAligned(0, heding[ff2].Substring(heding[ff2].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (heding[ff2].Length > 1)
                {
                    cb.ShowTextAligned(0, heding[ff2].Substring(heding[ff2].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (heding[ff2].Length != 0)
                {
                    cb.ShowTextAligned(0, heding[ff2].Substring(heding[ff2].Length - 1, 1), f1, f2, 0);
                }
                // DataTopr[5] goes 4.5 units (54.45 points) lower. f1 moves from the end of the
                // field (start + 10 boxes) back 11 boxes, one box width left of the field's first
                // box, which is anchoE - 263.75.
                f2 = f2 - (ayuda * 4.5f);
                f1 = f1 - incremento*11;
                cb.SetFontAndSize(bf, 10); //editar
                // DataTopr[5] is printed in 10 point, whole and left-aligned, at anchoE - 263.75
                // and altoE - 131.45.
                cb.ShowTextAligned(0, DataTopr[5], f1, f2, 0);
                //datos adicionales
                Clasedata csc = new Clasedata();
                // For TipoPlanilla 2 the record comes from BinRecordLector, for 1 from
                // BinRecordLectorI. For any other value it stays a new 30-entry array of nulls and
                // still enters the block below. A null result skips the block. The block reads up
                // to entry 21, so a returned array needs at least 22 entries.
                string[] datastotal=new string[30];
                // Assigning the reader's result replaces the 30-entry array outright, so a null
                // result from the reader makes the block below skip.
                if(TipoPlanilla==2)
                    datastotal = autom.BinRecordLector(csc.SetupyConfig, "");
                if (TipoPlanilla == 1)
                    datastotal=autom.BinRecordLectorI(csc.SetupyConfig, "");
                if (datastotal != null)
                {
                    // The block is anchored to DataTopr[5]: 200 points to its left and 449.52
                    // points below it (435 + 1.2 × 12.1).
                    float ff1 = f1 - 200;
                    // With DataTopr[5] at anchoE - 263.75, the block's left edge is anchoE -
                    // 463.75. Its first line lands at altoE - 580.97.
                    float ff22 = f2 - 435;
                    ff22 = ff22 - (ayuda * 1.2f);
                    // "1" in datastotal[16] prints entries 1, 2, 6 and 7 joined by spaces. Any
                    // other value prints entry 3 alone on that line.
                    if (datastotal[16] == "1")// registras
                    {
                        // The record's lines are drawn in 10 point, the size set for DataTopr[5].
                        // When datastotal[16] is "1", four entries are joined with single spaces
                        // on the first line.
                        cb.ShowTextAligned(0, datastotal[1] + " " + datastotal[2] + " " + datastotal[6] + " " + datastotal[7], ff1, ff22, 0);
                    }
                    else
                    {
                        cb.ShowTextAligned(0, datastotal[3], ff1, ff22, 0);
                    }
                    ff22 = ff22 - (ayuda * 2);
                    // The second line is 24.2 points lower. Entries 14 and 21 go 350 points
                    // further right on the same line.
                    cb.ShowTextAligned(0, datastotal[4] + " " + datastotal[10] + "  " + datastotal[11] + "  " + datastotal[13], ff1, ff22, 0);
                    // The second line is at altoE - 605.17. The pair of entries 14 and 21 starts
                    // at anchoE - 113.75.
                    cb.ShowTextAligned(0, datastotal[14] + "  " + datastotal[21], ff1 + 350, ff22, 0);
                    // Entry 8 goes 2.7 units (32.67 points) lower and 250 points right of the
                    // block's left edge.
                    ff22 = ff22 - (ayuda * 2.7f);
                    // Entry 8 lands at anchoE - 213.75 and altoE - 637.84.
                    cb.ShowTextAligned(0, datastotal[8], ff1+250, ff22, 0);
                }
                cb.SetFontAndSize(bf, 6);
                // Footer at a fixed 52 points above the bottom edge.
                cb.ShowTextAligned(0, autom.Company, anchoE - 340, 52, 0);
                cb.EndText();
                if (Vercionestudiantyl == true)
                {
                    // From here the same student and VOID handling as on page 3 applies, with each
                    // stamp in its own text block.
                    datasalidasyactivado = true;
                    cb.SetFontAndSize(bf2, 17); //editar
                    cb.BeginText();
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", anchoE - 420, altoE - 52, 90);
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", anchoE - 220, altoE - 52, 90);
                    cb.EndText();
                }
                if (datasalidasyactivado == false)
                {
                    cb.SetFontAndSize(bf, 170); //editar
                    cb.BeginText();
                    cb.ShowTextAligned(2, "VOID", anchoE - 20, altoE - 352, 0);
                    cb.EndText();
                }
                document.Close();
                return true;
            }
            catch (Exception ex)
            {
                Cautom botm = new Cautom();
                botm.trampa(1, ".errror " + ex.Message);
                if (salida != null) salida.Close();
                return false;
            }
        }
        /// <summary>
        /// Planilla pagina 5
        /// </summary>
        public bool FomaCrim5(string[] datas, string[] heding, int tIp)
        {
            // datas needs at least 23 entries, because datas[22] is printed, and heding needs at
            // least 30 (38 for TipoPlanilla 2). Only the boxed entries datas[4] to datas[8] and
            // datas[12] to datas[21] are cleaned. datas[1] to datas[3], datas[9] to datas[11] and
            // datas[22] are printed as given. Cleaning happens before the file is created.
            FileStream salida = null;
            try
            {
                // Both bounds are exclusive, so this loop covers datas[4] to datas[8] and the next
                // one datas[12] to datas[21].
                for (int ff = 4; ff < 9; ff++) //4 - 8
                {
                    datas[ff] = datas[ff].Replace(@"\", "");
                    datas[ff] = datas[ff].Replace(@"/", "");
                    datas[ff] = datas[ff].Replace(@"-", "");
                    datas[ff] = datas[ff].Replace(@".", "");
                    datas[ff] = datas[ff].Replace(@",", "");
                }
                for (int ff = 12; ff < 22; ff++) //12 - 21
                {
                    datas[ff] = datas[ff].Replace(@"\", "");
                    datas[ff] = datas[ff].Replace(@"/", "");
                    datas[ff] = datas[ff].Replace(@"-", "");
                    datas[ff] = datas[ff].Replace(@".", "");
                    datas[ff] = datas[ff].Replace(@",", "");
                }
                for (int ff = 0; ff < heding.Length; ff++)
                {
                    heding[ff] = heding[ff].Replace(@"\", "");
                    heding[ff] = heding[ff].Replace(@"/", "");
                    heding[ff] = heding[ff].Replace(@"-", "");
                    heding[ff] = heding[ff].Replace(@".", "");
                    heding[ff] = heding[ff].Replace(@",", "");
                }
                Assembly assembly = Assembly.GetExecutingAssembly();
                string forma = "GarveMex.crim.PlanillaBilingue.pdf";
                if (tIp == 1)
                {
                    forma = "GarveMex.crim.PlanillaBilingue.pdf";
                }
                System.IO.Stream inputStream = assembly.GetManifestResourceStream(forma);
                PdfReader reader = new PdfReader(inputStream);
                Int32 dd = reader.NumberOfPages;
                // Page 5 of the Planilla template gives the output page its size.
                iTextSharp.text.Rectangle tibble = reader.GetPageSize(5);
                float anchoE = tibble.Width;
                float altoE = tibble.Height;
                float anchoH = anchoE;
                float altoH = altoE;
                Cautom autom = new Cautom();
                float f1, f2;
                float finicialx = anchoH, finicialy = altoH;
                float ayuda = 12.1f;
                f1 = finicialx;
                f2 = altoH;
                f1 += 8;
                f2 = finicialy;
                // The top field starts 227 points in from the right edge and 88 points down from
                // the top.
                f1 = finicialx - 227;
                f2 = altoH - 88;
                float incremento = 18.75f;
                // A call always writes PlanCrim5.pdf and replaces the one before it.
                pdf_generado = Direcion_Generar_pdf + "PlanCrim5.pdf";
                Document document = new Document(tibble, 50, 50, 50, 50);
                PdfWriter writer = PdfWriter.GetInstance(document, salida = new FileStream(pdf_generado, FileMode.Create));// Crear doc
                document.Open();
                PdfContentByte cb = writer.DirectContent;
                document.NewPage();
                PdfImportedPage page = writer.GetImportedPage(reader, 5);
                cb.AddTemplate(page, 0, 0);
                BaseFont bf = iTextSharp.text.pdf.BaseFont.CreateFont("TributaLib.TributaLib.text.pdf.fonts.ARIAL.ttf", "Cp1252", BaseFont.EMBEDDED);
                BaseFont bf2 = iTextSharp.text.pdf.BaseFont.CreateFont(BaseFont.COURIER, "Cp1250", false);
               cb.SetFontAndSize(bf, 14); //editar
                cb.BeginText();
                Int32 ff2 = 10;
                if (TipoPlanilla == 1)
                {
                    ff2 = 28;//escritorio
                }
                else if (TipoPlanilla == 2)
                {
                    ff2 = 10;//papel
                }
                if (TipoPlanilla == 2)
                {
                    cb.ShowTextAligned(0, heding[37], anchoH - 550, altoH - 10, 0);
                }
                if (TipoPlanilla == 1)
                {
                    cb.ShowTextAligned(0, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29], anchoH - 550, altoH - 10, 0);
                }
                f1 = finicialx - 227;
                f2 = altoH - 88;
                cb.SetFontAndSize(bf, 14); //editar
                //proviene contra pv
                if (heding[ff2].Length > 8)
                {
                    cb.ShowTextAligned(0, heding[ff2].Substring(heding[ff2].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (heding[ff2].Length > 7)
                {
                    cb.ShowTextAligned(0, heding[ff2].Substring(heding[ff2].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (heding[ff2].Length > 6)
                {
                    cb.ShowTextAligned(0, heding[ff2].Substring(heding[ff2].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento*2;
                if (heding[ff2].Length > 5)
                {
                    cb.ShowTextAligned(0, heding[ff2].Substring(heding[ff2].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (heding[ff2].Length > 4)
                {
                    cb.ShowTextAligned(0, heding[ff2].Substring(heding[ff2].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento*2;
                if (heding[ff2].Length > 3)
                {
                    cb.ShowTextAligned(0, heding[ff2].Substring(heding[ff2].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (heding[ff2].Length > 2)
                {
                    cb.ShowTextAligned(0, heding[ff2].Substring(heding[ff2].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (heding[ff2].Length > 1)
                {
                    cb.ShowTextAligned(0, heding[ff2].Substring(heding[ff2].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (heding[ff2].Length != 0)
                {
                    cb.ShowTextAligned(0, heding[ff2].Substring(heding[ff2].Length - 1, 1), f1, f2, 0);
                }
                cb.SetFontAndSize(bf, 9); //editar
                // datas[1] goes 11 points below the top field, 300 points in from the right edge.
                // datas[2] and datas[3] go 24 points lower, at 450 and 300 points in.
                float altoH2 = f2 - (11);
                float anchoH2 = anchoH - (300);
                // datas[1] to datas[3] keep all their separators, because neither cleaning loop
                // touches them.
                cb.ShowTextAligned(0, datas[1], anchoH2, altoH2, 0);
                altoH2 = altoH2 - (24);
                anchoH2 = anchoH2 - (150);
                cb.ShowTextAligned(0, datas[2], anchoH2, altoH2, 0);
                anchoH2 = anchoH2 + 150;
                cb.ShowTextAligned(0, datas[3], anchoH2, altoH2, 0);
                // The box width is 18.70 points for the rest of this page.
                incremento = incremento - 0.05f;
                // From the end of the top field (anchoE - 39.5), going back 13.4 × 18.70 = 250.58
                // points gives column C = anchoE - 290.08 for datas[4] to datas[7]. The field
                // starts 5.7 units (68.97 points) lower.
                f1 = f1 - incremento * 13.4f;
                f2 = f2 - (ayuda * 5.7f);
                // datas[4] sits at altoE - 156.97. datas[5], datas[6] and datas[7] follow at -
                // 183.59, - 210.21 and - 236.83.
                Int32 ddd = 4;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                f1 = f1 - incremento * 8;
                // Boxed rows on this part of the page are 2.2 units (26.62 points) apart.
                f2 = f2 - (ayuda * 2.2f);
                ddd = 5;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                f1 = f1 - incremento * 8;
                f2 = f2 - (ayuda * 2.2f);
                ddd = 6;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                f1 = f1 - incremento * 8;
                f2 = f2 - (ayuda * 2.2f);
                ddd = 7;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                // From C + 8 boxes, going back 3.2 gives C + 4.8 boxes, 89.76 points right of C.
                // datas[8] is shifted right so its last box sits at C + 12.8 boxes.
                f1 = f1 - incremento * 3.2f;
                // The datas[8] row is 2.4 units (29.04 points) below datas[7], at altoE - 265.87.
                f2 = f2 - (ayuda * 2.4f);
                ddd = 8;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                cb.SetFontAndSize(bf, 9); //editar
                // datas[9] goes 29 points below datas[8], 250 points in from the right edge.
                // datas[10] and datas[11] go 38 points lower, at 440 and 270 points in.
                altoH2 = f2 - (29);
                // anchoH2 still holds anchoE - 300 from datas[3], so adding 50 gives anchoE - 250
                // for datas[9], at altoE - 294.87.
                anchoH2 = anchoH2 + (50);
                cb.ShowTextAligned(0, datas[9], anchoH2, altoH2, 0);
                altoH2 = altoH2 - (38);
                // anchoE - 250 - 190 = anchoE - 440 for datas[10], then + 170 gives anchoE - 270
                // for datas[11]. Both print at altoE - 332.87.
                anchoH2 = anchoH2 - (190);
                cb.ShowTextAligned(0, datas[10], anchoH2, altoH2, 0);
                anchoH2 = anchoH2 + 170;
                cb.ShowTextAligned(0, datas[11], anchoH2, altoH2, 0);
                // C + 12.8 - 11.6 = C + 1.2 boxes (22.44 points) is the column for datas[12] to
                // datas[16]. They start 8.2 units (99.22 points) below datas[8].
                f1 = f1 - incremento*11.6f;
                f2 = f2 - (ayuda * 8.2f);
                ddd = 12;
                cb.SetFontAndSize(bf, 14); //editar
                // datas[12] sits at altoE - 365.09.
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                f1 = f1 - incremento * 8;
                // Gaps in this group are 2.75 units (33.275 points) before datas[13] and
                // datas[14], 2.5 (30.25) before datas[15] and 2.6 (31.46) before datas[16].
                f2 = f2 - (ayuda * 2.75f);
                ddd = 13;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                f1 = f1 - incremento * 8;
                f2 = f2 - (ayuda * 2.75f);
                ddd = 14;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                f1 = f1 - incremento * 8;
                f2 = f2 - (ayuda * 2.5f);
                ddd = 15;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                f1 = f1 - incremento * 8;
                f2 = f2 - (ayuda * 2.6f);
                ddd = 16;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                // From C + 9.2 boxes, going back 4.4 gives C + 4.8 boxes, the column of datas[8].
                // datas[17] and datas[18] use it too, so their last boxes line up at C + 12.8
                // boxes.
                f1 = f1 - incremento * 4.4f;
                // datas[17] sits 2.4 units (29.04 points) below datas[16].
                f2 = f2 - (ayuda * 2.4f);
                ddd = 17;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                f1 = f1 - incremento * 8;
                // The datas[18] row is 2.3 units (27.83 points) lower, and datas[22] shares it.
                f2 = f2 - (ayuda * 2.3f);
                cb.SetFontAndSize(bf, 9); //editar
                // datas[22] is printed as given, at 9 points, 240 points left of datas[18] on the
                // same row.
                cb.ShowTextAligned(0, datas[22], f1 - 240, f2, 0);
                ddd = 18;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                // Going back nine starts the ten-box field datas[19] at C + 3.8 boxes, so it also
                // ends at C + 12.8 boxes.
                f1 = f1 - incremento * 9;
                // The datas[19] row is 2.9 units (35.09 points) below datas[18].
                f2 = f2 - (ayuda * 2.9f);
                ddd = 19;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 9)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 10, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                f1 = f1 - incremento * 6;
                // datas[20] is 5.7 units (68.97 points) below datas[19].
                f2 = f2 - (ayuda * 5.7f);
                ddd = 20;
                // datas[20] is a six-box field. f1 goes back six steps from the end of datas[19]
                // and then forward one before the first box, so the boxes run from C + 7.8 to C +
                // 12.8 boxes. That gives the same right edge as datas[19]. A value longer than six
                // characters keeps only its last six.
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                // datas[21] uses the same six columns without the extra step, 3 units (36.3
                // points) lower.
                f1 = f1 - incremento * 5;
                f2 = f2 - (ayuda * 3);
                ddd = 21;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                // The footer uses anchoE - 350 here, 10 points further left than on page 3.
                cb.SetFontAndSize(bf, 6);
                // Footer at a fixed 57 points above the bottom edge.
                cb.ShowTextAligned(0, autom.Company, anchoE - 350, 57, 0);
                cb.EndText();
                if (Vercionestudiantyl == true)
                {
                    datasalidasyactivado = true;
                    cb.SetFontAndSize(bf2, 17); //editar
                    cb.BeginText();
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", anchoE - 420, altoE - 52, 90);
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", anchoE - 220, altoE - 52, 90);
                    cb.EndText();
                }
                if (datasalidasyactivado == false)
                {
                    cb.SetFontAndSize(bf, 170); //editar
                    cb.BeginText();
                    cb.ShowTextAligned(2, "VOID", anchoE - 20, altoE - 352, 0);
                    cb.EndText();
                }
                document.Close();
                return true;
            }
            catch (Exception ex)
            {
                Cautom botm = new Cautom();
                botm.trampa(1, ".errror " + ex.Message);
                if (salida != null) salida.Close();
                return false;
            }
        }
        /// <summary>
        /// Prorroga pagina 1
        /// </summary>
        public bool FomaCrimProroga(string[] heding, int tIp)
        {
            // DataTopr needs at least 49 entries, because DataTopr[48] is read, and heding needs
            // at least 31, because heding[30] is read. Only heding[ff2], heding[26] and
            // DataTopr[16] are cleaned here. Every other entry prints as given unless an earlier
            // call on the same array cleaned it.
            FileStream salida = null;
            try
            {
                Assembly assembly = Assembly.GetExecutingAssembly();
                // This and the two methods after it use the Prorroga template. This method imports
                // page 1.
                string forma = "GarveMex.crim.ProrrogaBilingue.pdf";
                if (tIp == 1)
                {
                    forma = "GarveMex.crim.ProrrogaBilingue.pdf";
                }
                System.IO.Stream inputStream = assembly.GetManifestResourceStream(forma);
                PdfReader reader = new PdfReader(inputStream);
                Int32 dd = reader.NumberOfPages;
                iTextSharp.text.Rectangle tibble = reader.GetPageSize(1);
                float anchoE = tibble.Width;
                float altoE = tibble.Height;
                float anchoH = anchoE;
                float altoH = altoE;
                Cautom autom = new Cautom();
                float f1, f2;
                float finicialx = anchoH, finicialy = altoH;
                float ayuda = 12.1f;
                f1 = finicialx;
                f2 = altoH;
                f1 += 8;
                f2 = finicialy;
                f1 = finicialx - 357;
                f2 = altoH - 245;
                float incremento = 18.75f;
                // A call always writes ProrogaCrim.pdf and replaces the one before it.
                pdf_generado = Direcion_Generar_pdf + "ProrogaCrim.pdf";
                Document document = new Document(tibble, 50, 50, 50, 50);
                PdfWriter writer = PdfWriter.GetInstance(document, salida = new FileStream(pdf_generado, FileMode.Create));// Crear doc
                document.Open();
                PdfContentByte cb = writer.DirectContent;
                document.NewPage();
                PdfImportedPage page = writer.GetImportedPage(reader, 1);
                cb.AddTemplate(page, 0, 0);
                BaseFont bf = iTextSharp.text.pdf.BaseFont.CreateFont("TributaLib.TributaLib.text.pdf.fonts.ARIAL.ttf", "Cp1252", BaseFont.EMBEDDED);
                BaseFont bf2 = iTextSharp.text.pdf.BaseFont.CreateFont(BaseFont.COURIER, "Cp1250", false);
                cb.SetFontAndSize(bf, 14); //editar
                // No header line is drawn on this page. This single text block stays open through
                // the watermark and VOID and is closed just before Close.
                cb.BeginText();
                // The default here is heding[28], while the Planilla pages default to heding[10].
                // A TipoPlanilla other than 1 or 2 therefore picks a different entry on Prorroga
                // pages than on Planilla pages.
                Int32 ff2 = 28;
                if(TipoPlanilla==1)
                {
                    ff2 = 28;//escritorio
                }
                else if (TipoPlanilla == 2)
                {
                    ff2 = 10;//papel
                }
                // The top field starts 374 points (357 + 17) in from the right edge and 245 points
                // down from the top.
                f1 = anchoE - 357 -17;
                f2 = altoE - 245;
                // Only this heding entry is cleaned in this method, in place in the caller's
                // array.
                heding[ff2]=heding[ff2].Replace(@"\", "");
                heding[ff2]=heding[ff2].Replace(@"/", "");
                heding[ff2]=heding[ff2].Replace(@"-", "");
                heding[ff2]=heding[ff2].Replace(@".", "");
                heding[ff2]=heding[ff2].Replace(@",", "");
                cb.SetFontAndSize(bf, 14); //editar
                //proviene contra pv
                if (heding[ff2].Length > 8)
                {
                    cb.ShowTextAligned(0, heding[ff2].Substring(heding[ff2].Length - 9, 1), f1, f2, 0);
                }
                // The field ends at anchoE - 186.5, ten box widths right of its start.
                f1 = f1 + incremento;
                if (heding[ff2].Length > 7)
                {
                    cb.ShowTextAligned(0, heding[ff2].Substring(heding[ff2].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (heding[ff2].Length > 6)
                {
                    cb.ShowTextAligned(0, heding[ff2].Substring(heding[ff2].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento*2;
                if (heding[ff2].Length > 5)
                {
                    cb.ShowTextAligned(0, heding[ff2].Substring(heding[ff2].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (heding[ff2].Length > 4)
                {
                    cb.ShowTextAligned(0, heding[ff2].Substring(heding[ff2].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento*2;
                if (heding[ff2].Length > 3)
                {
                    cb.ShowTextAligned(0, heding[ff2].Substring(heding[ff2].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (heding[ff2].Length > 2)
                {
                    cb.ShowTextAligned(0, heding[ff2].Substring(heding[ff2].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (heding[ff2].Length > 1)
                {
                    cb.ShowTextAligned(0, heding[ff2].Substring(heding[ff2].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (heding[ff2].Length != 0)
                {
                    cb.ShowTextAligned(0, heding[ff2].Substring(heding[ff2].Length - 1, 1), f1, f2, 0);
                }
                // From here ff2 indexes DataTopr, not heding.
                ff2 = 16;
                // f1 goes back ten boxes to the first column. DataTopr[16] uses the same 3-2-4
                // layout directly under the top field, 3.4 units (41.14 points) lower.
                f1 = f1 - incremento * 10;
                f2 = f2 - (ayuda * 3.4f);
                cb.SetFontAndSize(bf, 14); //editar
                // DataTopr[16] is cleaned in place. A null DataTopr or entry throws here, after
                // the output file exists, and the method returns false.
                DataTopr[16] = DataTopr[16].Replace(@"\", "");
                DataTopr[16] = DataTopr[16].Replace(@"/", "");
                DataTopr[16] = DataTopr[16].Replace(@"-", "");
                DataTopr[16] = DataTopr[16].Replace(@".", "");
                DataTopr[16] = DataTopr[16].Replace(@",", "");
                if (DataTopr[16].Length > 8)
                {
                    cb.ShowTextAligned(0, DataTopr[16].Substring(DataTopr[16].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (DataTopr[16].Length > 7)
                {
                    cb.ShowTextAligned(0, DataTopr[16].Substring(DataTopr[16].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (DataTopr[16].Length > 6)
                {
                    cb.ShowTextAligned(0, DataTopr[16].Substring(DataTopr[16].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento*2;
                if (DataTopr[16].Length > 5)
                {
                    cb.ShowTextAligned(0, DataTopr[16].Substring(DataTopr[16].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (DataTopr[16].Length > 4)
                {
                    cb.ShowTextAligned(0, DataTopr[16].Substring(DataTopr[16].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento * 2;
                if (DataTopr[16].Length > 3)
                {
                    cb.ShowTextAligned(0, DataTopr[16].Substring(DataTopr[16].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (DataTopr[16].Length > 2)
                {
                    cb.ShowTextAligned(0, DataTopr[16].Substring(DataTopr[16].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (DataTopr[16].Length > 1)
                {
                    cb.ShowTextAligned(0, DataTopr[16].Substring(DataTopr[16].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (DataTopr[16].Length != 0)
                {
                    cb.ShowTextAligned(0, DataTopr[16].Substring(DataTopr[16].Length - 1, 1), f1, f2, 0);
                }
                // altoH now holds the y of the DataTopr[16] row (altoE - 286.14). The address
                // lines below are laid out from it, while f2 is reused for the boxes.
                altoH = f2;
                // The DataTopr[48] pair starts from a fixed x, 205 points in from the right edge,
                // independent of the boxes above.
                f1 = anchoE - 205;

                f2 = altoE - (ayuda * 10.9f);
                // Remove(1, 1) keeps everything except the second character, and Remove(0, 1)
                // keeps everything except the first. For a two-character value "AB", "A" goes at
                // anchoE - 205 and "B" 17 points to its right, 131.89 points below the top (10.9 ×
                // 12.1). A longer value prints its extra characters in both places; a value
                // shorter than two characters prints nothing.
                if (DataTopr[48].Length > 1)
                {
                    // Both pieces are right-aligned, so each ends at its x and any extra
                    // characters grow to the left.
                    cb.ShowTextAligned(2, DataTopr[48].Remove(1, 1), f1, f2, 0);
                    cb.ShowTextAligned(2, DataTopr[48].Remove(0, 1), f1 + 17, f2, 0);
                }
                ff2 = 17;
                // This row is 26 units (314.6 points) lower and 216.5 points further left.
                // DataTopr[17] gets only its last two characters, in boxes at anchoE - 421.5 and
                // anchoE - 402.75.
                f2 = f2 - (ayuda * 26);
                f1 = f1 - 216.5f;
                // DataTopr[17] is printed at altoE - 446.49.
                if (DataTopr[ff2].Length > 1)
                {
                    cb.ShowTextAligned(0, DataTopr[ff2].Substring(DataTopr[ff2].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (DataTopr[ff2].Length != 0)
                {
                    cb.ShowTextAligned(0, DataTopr[ff2].Substring(DataTopr[ff2].Length - 1, 1), f1, f2, 0);
                }
                cb.SetFontAndSize(bf, 10); //editar
                // DataTopr[5] goes 35 points above the DataTopr[16] row and DataTopr[6] on that
                // row, both 570 points in from the right edge.
                cb.ShowTextAligned(0, DataTopr[5], anchoE - 570, altoH+35, 0);
                cb.SetFontAndSize(bf, 14); //editar
                cb.SetFontAndSize(bf, 10); //editar
                // DataTopr[6] prints in 10 point on the DataTopr[16] row, at altoE - 286.14.
                cb.ShowTextAligned(0, DataTopr[6], anchoE - 570, altoH, 0);
                cb.SetFontAndSize(bf, 14); //editar

                // The address lines step down from altoH: 30.25 points to DataTopr[7] and
                // DataTopr[8] (7 point), 24.2 more to the zip and DataTopr[9], 32.67 more to
                // DataTopr[10] (printed 2 points lower still), then 9.68 more to DataTopr[11],
                // heding[2] and heding[26].
                altoH = altoH - ayuda * 1.5f;
                cb.SetFontAndSize(bf, 7); //editar
                altoH = altoH - ayuda * 1;
                // DataTopr[7] and DataTopr[8] are joined by one space and printed in 7 point at
                // altoE - 316.39.
                cb.ShowTextAligned(0, DataTopr[7] + " " + DataTopr[8], anchoE - 570, altoH, 0);
                cb.SetFontAndSize(bf, 9); //editar
                altoH = altoH - ayuda * 2;
                // The formatted DataTopr[13] goes 300 points in from the right edge, on the same
                // line as DataTopr[9].
                cb.ShowTextAligned(0, autom.formatoZippxxxx_xxxx(DataTopr[13]), anchoE - 300, altoH, 0);
                cb.ShowTextAligned(0, DataTopr[9], anchoE - 570, altoH, 0);
                altoH = altoH - (ayuda * 2.7f);
                cb.SetFontAndSize(bf, 7); //editar
                // DataTopr[10] and DataTopr[11] start 10 points further left than the lines above,
                // at anchoE - 580, and sit at altoE - 375.26 and - 382.94.
                cb.ShowTextAligned(0, DataTopr[10], anchoE - 580, altoH-2, 0);
                altoH = altoH - (ayuda * 0.8f);
                cb.ShowTextAligned(0, DataTopr[11], anchoE - 580, altoH, 0);

                cb.SetFontAndSize(bf, 9); //editar
                // The 12-point size set here is the one in effect for heding[2] and heding[26],
                // because the 9-point setting just before it is overwritten.
                cb.SetFontAndSize(bf, 12); //editar
                // Insert(3, ...) further down needs at least three characters after the hyphens
                // are removed. An empty value is padded to five spaces so it can't throw, but a
                // value of one or two characters still throws and the method returns false.
                // Example: "123-45" becomes "12345" and prints as "123", six spaces, then "45".
                // This method does not clean heding as a whole, so only hyphens are taken out of
                // heding[26]; slashes, dots and commas stay.
                if (heding[26].Length < 1)
                {
                    heding[26] = "     ";
                }
                // heding[2] prints as given in 12 point at anchoE - 320 and altoE - 380.94, 2
                // points above the DataTopr[11] line.
                cb.ShowTextAligned(0, heding[2], anchoE - 320, altoH+2, 0);
                heding[26]=heding[26].Replace("-", "");
                cb.ShowTextAligned(0, heding[26].Insert(3, "      "), anchoE - 265, altoH+2, 0);
                altoH = altoH - (ayuda * 2.7f);
                cb.SetFontAndSize(bf, 10); //editar
                // Values longer than 25 characters drop to 8 points; the size goes back to 10
                // right after.
                if (DataTopr[12].Length > 25)
                {
                    cb.SetFontAndSize(bf, 8); //editar
                }
                // DataTopr[12] is printed at altoE - 415.61.
                cb.ShowTextAligned(0, DataTopr[12], anchoE - 580, altoH, 0);
                cb.SetFontAndSize(bf, 10); //editar
                altoH = altoH - (ayuda * 2.8f);
                // DataTopr[9] appears twice on this page. This second copy is 30 points further
                // right and about 104 points lower than the first.
                cb.ShowTextAligned(0, DataTopr[9], anchoE - 540, altoH+5, 0);
                // Moving back up 7.8 units (94.38 points) leaves altoH 68.97 points below the
                // DataTopr[16] row (13.5 units down, 7.8 up). DataTopr[1] to DataTopr[3] go there,
                // 134 points in from the right edge.
                altoH = altoH + (ayuda * 7.8f);

                // The three values are joined with four and eleven spaces and left-aligned from
                // anchoE - 134, in 10 point at altoE - 355.11.
                cb.ShowTextAligned(0, DataTopr[1] + "    " + DataTopr[2] + "           " + DataTopr[3], anchoE - 134, altoH, 0);
                f1 = anchoE - 461;
                f2 = altoE - (ayuda * 16.9f);
                // "1" in DataTopr[36] marks the box at anchoE - 461, 204.49 points below the top
                // (16.9 × 12.1). Any other value leaves it empty.
                if (DataTopr[36] == "1")
                {
                    cb.SetFontAndSize(bf, 12); //editar
                    // Both calls place the same glyph at the same point. Keep their coordinates
                    // together when moving a mark.
                    cb.ShowTextAligned(2, "X", f1, f2, 0);
                    cb.ShowTextAligned(2, "X", f1, f2, 0);
                    cb.SetFontAndSize(bf, 14); //editar
                }
                f1 = anchoE - 248.5f;
                // From here the y positions are measured from the bottom edge, starting at 367
                // points, while x is still measured from the right edge.
                f2 = 367;
                // This pair is drawn only for TipoPlanilla 2. "1" in heding[30] marks the left
                // box; any other value, including an empty one, marks the box 40 points to the
                // right. So exactly one of the two is marked.
                if (TipoPlanilla==2)
                {
                    if (heding[30] == "1")
                    {
                        cb.SetFontAndSize(bf, 12); //editar
                        cb.ShowTextAligned(2, "X", f1, f2, 0);
                        cb.ShowTextAligned(2, "X", f1, f2, 0);
                        cb.SetFontAndSize(bf, 14); //editar
                    }
                    else
                    {
                        cb.SetFontAndSize(bf, 12); //editar
                        cb.ShowTextAligned(2, "X", f1+40, f2, 0);
                        cb.ShowTextAligned(2, "X", f1+40, f2, 0);
                        cb.SetFontAndSize(bf, 14); //editar
                    }
                }
                    // The DataTopr[33] pair, 25.41 points lower, is always drawn, with the same
                    // rule: "1" marks the left box, anything else the right.
                    f2 = f2 - ayuda * 2.1f;
                    // This pair sits at y 341.59, 25.41 points below the heding[30] pair.
                    if (DataTopr[33] == "1")
                    {
                        cb.SetFontAndSize(bf, 12); //editar
                        cb.ShowTextAligned(2, "X", f1, f2, 0);
                        cb.ShowTextAligned(2, "X", f1, f2, 0);
                        cb.SetFontAndSize(bf, 14); //editar
                    }
                    else
                    {
                        cb.SetFontAndSize(bf, 12); //editar
                        cb.ShowTextAligned(2, "X", f1+40, f2, 0);
                        cb.ShowTextAligned(2, "X", f1+40, f2, 0);
                        cb.SetFontAndSize(bf, 14); //editar
                    }

                // Checkbox grid; each box is marked only when its entry is exactly "1". The first
                // row is at y 309.16, with DataTopr[21], [23] and [25] at anchoE - 548.5, - 436.5
                // and - 331.5.
                f2 = f2 - ayuda * 2.68f;
                f1 = f1 - 300;
                // The == test is an exact ordinal string match, so "01", " 1" or "true" leave the
                // box empty.
                if (DataTopr[21] == "1")
                {
                    cb.SetFontAndSize(bf, 12); //editar
                    cb.ShowTextAligned(2, "X", f1, f2, 0);
                    cb.ShowTextAligned(2, "X", f1, f2, 0);
                    cb.SetFontAndSize(bf, 14); //editar
                }
                f1 = f1 + 112;
                if (DataTopr[23] == "1")
                {
                    cb.SetFontAndSize(bf, 12); //editar
                    cb.ShowTextAligned(2, "X", f1, f2, 0);
                    cb.ShowTextAligned(2, "X", f1, f2, 0);
                    cb.SetFontAndSize(bf, 14); //editar
                }
                f1 = f1 + 105;
                if (DataTopr[25] == "1")
                {
                    cb.SetFontAndSize(bf, 12); //editar
                    cb.ShowTextAligned(2, "X", f1, f2, 0);
                    cb.ShowTextAligned(2, "X", f1, f2, 0);
                    cb.SetFontAndSize(bf, 14); //editar
                }
                f2 = f2 - ayuda * 2.2f;
                // The second row is at y 282.54, with DataTopr[22], [24], [26] and [27] at anchoE
                // - 547, - 435, - 331.5 and - 237.5. The DataTopr[27] mark is raised 3 points.
                f1 = f1 - (103.5f + 112);
                if (DataTopr[22] == "1")
                {
                    cb.SetFontAndSize(bf, 12); //editar
                    cb.ShowTextAligned(2, "X", f1, f2, 0);
                    cb.ShowTextAligned(2, "X", f1, f2, 0);
                    cb.SetFontAndSize(bf, 14); //editar
                }
                f1 = f1 + 112;
                if (DataTopr[24] == "1")
                {
                    cb.SetFontAndSize(bf, 12); //editar
                    cb.ShowTextAligned(2, "X", f1, f2, 0);
                    cb.ShowTextAligned(2, "X", f1, f2, 0);
                    cb.SetFontAndSize(bf, 14); //editar
                }
                f1 = f1 + 103.5f;
                if (DataTopr[26] == "1")
                {
                    cb.SetFontAndSize(bf, 12); //editar
                    cb.ShowTextAligned(2, "X", f1, f2, 0);
                    cb.ShowTextAligned(2, "X", f1, f2, 0);
                    cb.SetFontAndSize(bf, 14); //editar
                }
                f1 = f1 + 94;
                if (DataTopr[27] == "1")
                {
                    cb.SetFontAndSize(bf, 12); //editar
                    cb.ShowTextAligned(2, "X", f1, f2 + 3, 0);
                    cb.ShowTextAligned(2, "X", f1, f2 + 3, 0);
                    cb.SetFontAndSize(bf, 14); //editar
                }
                f2 = f2 - ayuda * 2.8f;
                // The third row is at y 248.66, with DataTopr[28] to [32] at anchoE - 571.5, -
                // 503.5, - 439.5, - 354.5 and - 276.
                f1 = f1 - 334;
                if (DataTopr[28] == "1")
                {
                    cb.SetFontAndSize(bf, 12); //editar
                    cb.ShowTextAligned(2, "X", f1, f2, 0);
                    cb.ShowTextAligned(2, "X", f1, f2, 0);
                    cb.SetFontAndSize(bf, 14); //editar
                }
                f1 = f1 + 68;
                if (DataTopr[29] == "1")
                {
                    cb.SetFontAndSize(bf, 12); //editar
                    cb.ShowTextAligned(2, "X", f1, f2, 0);
                    cb.ShowTextAligned(2, "X", f1, f2, 0);
                    cb.SetFontAndSize(bf, 14); //editar
                }
                f1 = f1 + 64;
                if (DataTopr[30] == "1")
                {
                    cb.SetFontAndSize(bf, 12); //editar
                    cb.ShowTextAligned(2, "X", f1, f2, 0);
                    cb.ShowTextAligned(2, "X", f1, f2, 0);
                    cb.SetFontAndSize(bf, 14); //editar
                }
                f1 = f1 + 85;
                if (DataTopr[31] == "1")
                {
                    cb.SetFontAndSize(bf, 12); //editar
                    cb.ShowTextAligned(2, "X", f1, f2, 0);
                    cb.ShowTextAligned(2, "X", f1, f2, 0);
                    cb.SetFontAndSize(bf, 14); //editar
                }
                f1 = f1 + 78.5f;
                if (DataTopr[32] == "1")
                {
                    cb.SetFontAndSize(bf, 12); //editar
                    cb.ShowTextAligned(2, "X", f1, f2, 0);
                    cb.ShowTextAligned(2, "X", f1, f2, 0);
                    cb.SetFontAndSize(bf, 14); //editar
                }
                cb.SetFontAndSize(bf, 10); //editar
                // DataTopr[4] goes 44 points below the last checkbox row, at y 204.66.
                cb.ShowTextAligned(0, DataTopr[4], anchoE - 580, f2 - 44, 0);
                cb.SetFontAndSize(bf, 6);
                // Footer at a fixed 59 points above the bottom edge.
                cb.ShowTextAligned(0, autom.Company, anchoE - 350, 59, 0);
                // On this page the watermark and VOID are written inside the same text block as
                // the form text, which is closed once below.
                if (Vercionestudiantyl == true)
                {
                    datasalidasyactivado = true;
                    cb.SetFontAndSize(bf2, 17); //editar
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", anchoE - 420, altoE - 52, 90);
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", anchoE - 220, altoE - 52, 90);
                }
                if (datasalidasyactivado == false)
                {
                    cb.SetFontAndSize(bf, 170); //editar
                    cb.ShowTextAligned(2, "VOID", anchoE - 20, altoE - 352, 0);
                }
                cb.EndText();
                document.Close();
                return true;
            }
            catch (Exception ex)
            {
                Cautom botm = new Cautom();
                botm.trampa(1, ".errror " + ex.Message);
                if (salida != null) salida.Close();
                return false;
            }
        }
        /// <summary>
        /// Prorroga pagina 2
        /// </summary>
        public bool FomaCrimProroga2A(string[] datas, string[] datas2, string[] heding, int tIp)
        {
            // datas needs at least 22 entries. Entries 0 to 16 are cleaned by the first loop.
            // Entries 17 to 21 lose only commas and dots, just before they are drawn, so other
            // separators in them remain. datas2 is cleaned in full and needs at least 9 entries.
            // heding needs at least 30 entries (38 for TipoPlanilla 2).
            FileStream salida = null;
            try
            {
                //blanquear
                  for (int ff = 0; ff < 17; ff++) //0 - 16
                {
                    datas[ff] = datas[ff].Replace(@"\", "");
                    datas[ff] = datas[ff].Replace(@"/", "");
                    datas[ff] = datas[ff].Replace(@"-", "");
                    datas[ff] = datas[ff].Replace(@".", "");
                    datas[ff] = datas[ff].Replace(@",", "");
                }
                for (int ff = 0; ff < heding.Length; ff++)
                {
                    heding[ff] = heding[ff].Replace(@"\", "");
                    heding[ff] = heding[ff].Replace(@"/", "");
                    heding[ff] = heding[ff].Replace(@"-", "");
                    heding[ff] = heding[ff].Replace(@".", "");
                    heding[ff] = heding[ff].Replace(@",", "");
                }
                // datas2 is cleaned to its full length before the file is created, so a null entry
                // there returns false without creating the output file.
                for (int ff = 0; ff < datas2.Length; ff++)
                {
                    datas2[ff] = datas2[ff].Replace(@"\", "");
                    datas2[ff] = datas2[ff].Replace(@"/", "");
                    datas2[ff] = datas2[ff].Replace(@"-", "");
                    datas2[ff] = datas2[ff].Replace(@".", "");
                    datas2[ff] = datas2[ff].Replace(@",", "");
                }
                Assembly assembly = Assembly.GetExecutingAssembly();
                string forma = "GarveMex.crim.ProrrogaBilingue.pdf";
                if (tIp == 1)
                {
                    forma = "GarveMex.crim.ProrrogaBilingue.pdf";
                }
                System.IO.Stream inputStream = assembly.GetManifestResourceStream(forma);
                PdfReader reader = new PdfReader(inputStream);
                Int32 dd = reader.NumberOfPages;
                // Page 2 of the Prorroga template gives the output page its size.
                iTextSharp.text.Rectangle tibble = reader.GetPageSize(2);
                float anchoE = tibble.Width;
                float altoE = tibble.Height;
                float anchoH = anchoE;
                float altoH = altoE;
                Cautom autom = new Cautom();
                float f1, f2;
                float finicialx = anchoH, finicialy = altoH;
                float ayuda = 12.1f;
                f1 = finicialx;
                f2 = altoH;
                f1 += 8;
                f2 = finicialy;
                // The box width on this page is 18.62 points. It is lowered and restored around
                // the datas[18] to datas[20] row below.
                float incremento = 18.62f;
                // A call always writes ProrogaCrim2.pdf and replaces the one before it.
                pdf_generado = Direcion_Generar_pdf + "ProrogaCrim2.pdf";
                Document document = new Document(tibble, 50, 50, 50, 50);
                PdfWriter writer = PdfWriter.GetInstance(document, salida = new FileStream(pdf_generado, FileMode.Create));// Crear doc
                document.Open();
                PdfContentByte cb = writer.DirectContent;
                document.NewPage();
                PdfImportedPage page = writer.GetImportedPage(reader, 2);
                cb.AddTemplate(page, 0, 0);
                BaseFont bf = iTextSharp.text.pdf.BaseFont.CreateFont("TributaLib.TributaLib.text.pdf.fonts.ARIAL.ttf", "Cp1252", BaseFont.EMBEDDED);
                BaseFont bf2 = iTextSharp.text.pdf.BaseFont.CreateFont(BaseFont.COURIER, "Cp1250", false);
                // The header line on this page is 9 points; the other pages use 14.
                cb.SetFontAndSize(bf, 9); //editar
                cb.BeginText();
                                if (TipoPlanilla == 2)
                {
                    cb.ShowTextAligned(0, heding[37], anchoH - 550, altoH - 10, 0);
                }
                    if (TipoPlanilla == 1)
                    {
                        cb.ShowTextAligned(0, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29], anchoH - 550, altoH - 10, 0);
                    }
                    cb.SetFontAndSize(bf, 14); //editar
                // The default is heding[28], as on Prorroga page 1, so TipoPlanilla 0 picks it
                // here too.
                Int32 ddd = 28;
                if (TipoPlanilla == 1)
                {
                    ddd = 28;//escritorio
                }
                else if (TipoPlanilla == 2)
                {
                    ddd = 10;//papel
                }
                // The top field starts 226.5 points in from the right edge and 108.2 points down
                // from the top.
                f1 = anchoE - 226.5f;
                f2 = altoH - 108.2f;
                cb.SetFontAndSize(bf, 14); //editar
                // This field starts at anchoE - 226.5, with box steps of 18.62 points.
                if (heding[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, heding[ddd].Substring(heding[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (heding[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, heding[ddd].Substring(heding[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (heding[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, heding[ddd].Substring(heding[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento * 2;
                if (heding[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, heding[ddd].Substring(heding[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (heding[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, heding[ddd].Substring(heding[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento * 2;
                if (heding[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, heding[ddd].Substring(heding[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (heding[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, heding[ddd].Substring(heding[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (heding[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, heding[ddd].Substring(heding[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (heding[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, heding[ddd].Substring(heding[ddd].Length - 1, 1), f1, f2, 0);
                }
                // The top field ends at anchoE - 40.3 (start + 10 × 18.62). Going back 8.5 boxes
                // (158.27 points) gives S = anchoE - 198.57 for datas[1] to datas[5], 2.6 units
                // (31.46 points) lower.
                f1 = f1 - (incremento * 8.5f);
                f2 = f2 - ayuda * 2.6f;
                ddd = 1;
                cb.SetFontAndSize(bf, 14); //editar
                // datas[1] is at altoE - 139.66. datas[2] to datas[5] follow 27.83 points apart,
                // down to altoE - 250.98.
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                f1 = f1 - incremento * 8;
                // Rows datas[1] to datas[5] are 2.3 units (27.83 points) apart.
                f2 = f2 - ayuda * 2.3f;
                ddd = 2;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                f1 = f1 - incremento * 8;
                f2 = f2 - ayuda * 2.3f;
                ddd = 3;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                f1 = f1 - incremento * 8;
                f2 = f2 - ayuda * 2.3f;
                ddd = 4;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                f1 = f1 - incremento * 8;
                f2 = f2 - ayuda * 2.3f;
                ddd = 5;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                ddd = 7;
                f2 = f2 - ayuda * 2.4f;
                // f1 moves 303 points left of the end of datas[5] (S + 8 boxes). datas[7] gets its
                // last two characters in two boxes, 2.4 units (29.04 points) lower.
                f1 = f1 - 303;
                // The two boxes of datas[7] are at anchoE - 352.61 and - 333.99, at altoE -
                // 280.02.
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                // 6.8 boxes right of datas[7]'s second box is S + 15.8 × 18.62 - 303 = S - 8.80.
                // That is column X for the ten-box fields datas[11], datas[12] and datas[17].
                f1 = f1 + incremento*6.8f;
                cb.SetFontAndSize(bf, 10); //editar
                // anchoE still holds the page width at this point. datas[6] and the dotted
                // datas[8] go 400 points in from the right edge, 5 points above and 20 below the
                // datas[7] row.
                cb.ShowTextAligned(2, datas[6], anchoE - 400, f2 + 5, 0);
                if (datas[8].Length > 0)
                {
                    // Insert(1, ".") puts a dot after the first character: "125" prints as "1.25"
                    // and "5" as "5.". The empty case is skipped because Insert at index 1 would
                    // throw on an empty string.
                    cb.ShowTextAligned(2, datas[8].Insert(1, "."), anchoE - 400, f2 - 20, 0);
                }
                cb.SetFontAndSize(bf, 14); //editar
                ddd = 8;
                datas[ddd]=datas[ddd].Replace(",","");
                datas[ddd]=datas[ddd].Replace(".","");
                // From here on anchoE no longer holds the page width. It becomes a moving x cursor
                // for the datas[8] boxes and for the datas[18] to datas[21] rows. The footer and
                // stamps at the end of this method therefore use anchoH, which still holds the
                // width.
                anchoE = anchoE-incremento;
                anchoE = anchoE - 43;
                // The three boxes of datas[8] start at W - 61.62 (W being the page width), then W
                // - 43.0. The last is drawn 4 points left of W - 24.38. Example: "125" puts 1, 2
                // and 5 in the three boxes, next to the dotted "1.25".
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), anchoE, f2 - 20, 0);
                }
                anchoE = anchoE + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), anchoE, f2 - 20, 0);
                }
                anchoE = anchoE + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), anchoE - 4, f2 - 20, 0);
                }
                // datas[11] starts 7.9 units (95.59 points) below the datas[7] row.
                f2 = f2 - ayuda * 7.9f;
                ddd = 11;
                datas[ddd]=datas[ddd].Replace(",","");
                datas[ddd]=datas[ddd].Replace(".","");
                cb.SetFontAndSize(bf, 14); //editar
                // datas[11] starts at column X on row altoE - 375.61.
                if (datas[ddd].Length > 9)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 10, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1 , f2, 0);
                }
                // Going back nine steps restarts each ten-box field at X.
                f1 = f1 - incremento * 9;
                // The 2.35-unit gap is 28.435 points, which puts datas[12] at altoE - 404.05 and
                // datas[17] at altoE - 432.48.
                f2 = f2 - ayuda * 2.35f;
                ddd = 12;
                datas[ddd]=datas[ddd].Replace(",","");
                datas[ddd]=datas[ddd].Replace(".","");
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 9)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 10, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                 f1 = f1 - incremento * 9;
                f2 = f2 - ayuda * 2.35f;
                ddd = 17;
                datas[ddd]=datas[ddd].Replace(",","");
                datas[ddd]=datas[ddd].Replace(".","");
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 9)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 10, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                // altoFila keeps the y of the datas[17] row. The datas[18] to datas[21] group
                // below moves f2 freely, and the datas2 block is placed from this saved row rather
                // than from wherever that group ends.
                float altoFila = f2;
                // The box width drops to 15.42 points for datas[18].
                incremento = incremento - 3.2f;
                // anchoE ends the datas[8] boxes at W - 24.38. Going back 25.8 × 15.42 = 397.84
                // points puts datas[18]'s first box at W - 422.22, 3 units (36.3 points) below
                // datas[17].
                anchoE = anchoE - incremento*25.8f;
                 f2 = f2 - ayuda * 3;
                ddd = 18;
                datas[ddd]=datas[ddd].Replace(",","");
                datas[ddd]=datas[ddd].Replace(".","");
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 9)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 10, 1), anchoE, f2, 0);
                }
                anchoE = anchoE + incremento;
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), anchoE, f2, 0);
                }
                anchoE = anchoE + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), anchoE, f2, 0);
                }
                anchoE = anchoE + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), anchoE, f2, 0);
                }
                anchoE = anchoE + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), anchoE, f2, 0);
                }
                anchoE = anchoE + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), anchoE, f2, 0);
                }
                anchoE = anchoE + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), anchoE, f2, 0);
                }
                anchoE = anchoE + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), anchoE, f2, 0);
                }
                anchoE = anchoE + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), anchoE, f2, 0);
                }
                anchoE = anchoE + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), anchoE, f2, 0);
                }
                // The box width drops again, to 14.02 points, for datas[19].
                incremento = incremento - 1.4f;
                // At 14.02 points per box, 5.5 boxes is 77.11 points. Together with the 2-point
                // deltax and the extra step before the first box, datas[19] starts at W - 348.53,
                // 21.78 points below datas[18].
                anchoE = anchoE - (incremento*5.5f);
                f2 = f2 - (ayuda * 1.8f);
                float deltax;
                 deltax = 2;
                // deltax moves datas[19] 2 points left, and it is added back after the field,
                // before datas[20].
                anchoE = anchoE - (deltax);
                ddd = 19;
                datas[ddd] = datas[ddd].Replace(",", "");
                datas[ddd] = datas[ddd].Replace(".", "");
                cb.SetFontAndSize(bf, 14); //editar
                // datas[19] takes the step before its first box, so its nine boxes run from W -
                // 348.53 to W - 236.37.
                anchoE = anchoE + incremento;
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), anchoE, f2, 0);
                }
                anchoE = anchoE + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), anchoE, f2, 0);
                }
                anchoE = anchoE + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), anchoE, f2, 0);
                }
                anchoE = anchoE + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), anchoE, f2, 0);
                }
                anchoE = anchoE + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), anchoE, f2, 0);
                }
                anchoE = anchoE + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), anchoE, f2, 0);
                }
                anchoE = anchoE + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), anchoE, f2, 0);
                }
                anchoE = anchoE + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), anchoE, f2, 0);
                }
                anchoE = anchoE + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), anchoE, f2, 0);
                }
                anchoE = anchoE +deltax;
                // Back to 18.62 points for datas[20] and datas[21].
                incremento = incremento + 4.6f;
                // After deltax is added back, 1.5 boxes of 18.62 points (27.93) start datas[20] at
                // W - 206.44, on the datas[19] row.
                anchoE = anchoE + (incremento * 1.5f);
                ddd = 20;
                datas[ddd]=datas[ddd].Replace(",","");
                datas[ddd]=datas[ddd].Replace(".","");
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 9)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 10, 1), anchoE, f2, 0);
                }
                anchoE = anchoE + incremento;
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), anchoE, f2, 0);
                }
                anchoE = anchoE + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), anchoE, f2, 0);
                }
                anchoE = anchoE + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), anchoE, f2, 0);
                }
                anchoE = anchoE + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), anchoE, f2, 0);
                }
                anchoE = anchoE + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), anchoE, f2, 0);
                }
                anchoE = anchoE + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), anchoE, f2, 0);
                }
                anchoE = anchoE + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), anchoE, f2, 0);
                }
                anchoE = anchoE + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), anchoE, f2, 0);
                }
                anchoE = anchoE + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), anchoE, f2, 0);
                }
                f2 = f2 - ayuda * 2.5f;
                // datas[21] goes under datas[20], 2.5 units (30.25 points) lower, starting in the
                // same column.
                anchoE = anchoE - incremento * 9;
                ddd = 21;
                datas[ddd]=datas[ddd].Replace(",","");
                datas[ddd]=datas[ddd].Replace(".","");
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 9)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 10, 1), anchoE, f2, 0);
                }
                anchoE = anchoE + incremento;
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), anchoE, f2, 0);
                }
                anchoE = anchoE + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), anchoE, f2, 0);
                }
                anchoE = anchoE + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), anchoE, f2, 0);
                }
                anchoE = anchoE + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), anchoE, f2, 0);
                }
                anchoE = anchoE + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), anchoE, f2, 0);
                }
                anchoE = anchoE + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), anchoE, f2, 0);
                }
                anchoE = anchoE + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), anchoE, f2, 0);
                }
                anchoE = anchoE + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), anchoE, f2, 0);
                }
                anchoE = anchoE + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), anchoE, f2, 0);
                }
                // f2 returns to the datas[17] row, and the datas2 block starts 9.6 units (116.16
                // points) below it. f1 goes from the end of datas[17] (X + 9 boxes) back 8.5
                // boxes, to X + 0.5 box (9.31 points).
                f2 = altoFila;
                f1 = f1 - incremento * 8.5f;
                f2 = f2 - ayuda * 9.6f;
                ddd = 1;
                datas[ddd]=datas[ddd].Replace(",","");
                datas[ddd]=datas[ddd].Replace(".","");
                cb.SetFontAndSize(bf, 14); //editar
                // datas2[1] sits at altoE - 548.64. The following rows step down 24.14 points
                // each, so datas2[8] lands at altoE - 717.62.
                if (datas2[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 1, 1), f1, f2, 0);
                }
                // From here the row unit is 12.07, so datas2 rows are 24.14 points apart.
                ayuda = ayuda - 0.03f;
                f1 = f1 - incremento * 8;
                f2 = f2 - ayuda * 2;
                ddd = 2;
                datas[ddd]=datas[ddd].Replace(",","");
                datas[ddd]=datas[ddd].Replace(".","");
                cb.SetFontAndSize(bf, 14); //editar
                if (datas2[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 1, 1), f1, f2, 0);
                }
                f1 = f1 - incremento * 8;
                f2 = f2 - ayuda * 2;
                ddd = 3;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas2[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 1, 1), f1, f2, 0);
                }
                f1 = f1 - incremento * 8;
                f2 = f2 - ayuda * 2;
                ddd = 4;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas2[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 1, 1), f1, f2, 0);
                }
                f1 = f1 - incremento * 8;
                f2 = f2 - ayuda * 2;
                ddd = 5;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas2[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 1, 1), f1, f2, 0);
                }
                f1 = f1 - incremento * 8;
                f2 = f2 - ayuda * 2;
                ddd = 6;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas2[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 1, 1), f1, f2, 0);
                }
                f1 = f1 - incremento * 8;
                f2 = f2 - ayuda * 2;
                ddd = 7;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas2[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 1, 1), f1, f2, 0);
                }
                f1 = f1 - incremento * 8;
                f2 = f2 - ayuda * 2;
                ddd = 8;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas2[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas2[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas2[ddd].Substring(datas2[ddd].Length - 1, 1), f1, f2, 0);
                }
                cb.SetFontAndSize(bf, 6);
                // anchoH is used here, not anchoE, because anchoE was turned into a cursor above.
                // anchoH still equals the template page width, so the footer, watermark and VOID
                // land in the same places as on the other pages.
                cb.ShowTextAligned(0, autom.Company, anchoH - 350, 52, 0);
                // As on Prorroga page 1, the watermark and VOID go inside the one open text block,
                // which the EndText below closes.
                if (Vercionestudiantyl == true)
                {
                    datasalidasyactivado = true;
                    cb.SetFontAndSize(bf2, 17); //editar
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", anchoH - 420, altoE - 52, 90);
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", anchoH - 220, altoE - 52, 90);
                }
                if (datasalidasyactivado == false)
                {
                    cb.SetFontAndSize(bf, 170); //editar
                    cb.ShowTextAligned(2, "VOID", anchoH - 20, altoE - 352, 0);
                }
                cb.EndText();
                document.Close();
                return true;
            }
            catch (Exception ex)
            {
                Cautom botm = new Cautom();
                botm.trampa(1, ".errror " + ex.Message);
                if (salida != null) salida.Close();
                return false;
            }
        }
        /// <summary>
        /// Prorroga pagina 3
        /// </summary>
        public bool FomaCrimProroga3(string[] datas, string[] heding, int tIp)
        {
            // datas needs at least 22 entries. datas[4] to datas[8] and everything from datas[12]
            // to the end are cleaned. datas[1] to datas[3] and datas[9] to datas[11] are printed
            // as given. heding needs at least 30 entries. The page comes from template page 3 of
            // the Prorroga file and is written as PGa3.pdf.
            FileStream salida = null;
            try
            {
                for (int ff = 4; ff < 9; ff++) //4 - 8
                {
                    datas[ff] = datas[ff].Replace(@"\", "");
                    datas[ff] = datas[ff].Replace(@"/", "");
                    datas[ff] = datas[ff].Replace(@"-", "");
                    datas[ff] = datas[ff].Replace(@".", "");
                    datas[ff] = datas[ff].Replace(@",", "");
                }
                // The bound here is datas.Length, so every entry from 12 up is cleaned, however
                // many there are.
                for (int ff = 12; ff < datas.Length; ff++)
                {
                    datas[ff] = datas[ff].Replace(@"\", "");
                    datas[ff] = datas[ff].Replace(@"/", "");
                    datas[ff] = datas[ff].Replace(@"-", "");
                    datas[ff] = datas[ff].Replace(@".", "");
                    datas[ff] = datas[ff].Replace(@",", "");
                }
                for (int ff = 0; ff < heding.Length; ff++)
                {
                    heding[ff] = heding[ff].Replace(@"\", "");
                    heding[ff] = heding[ff].Replace(@"/", "");
                    heding[ff] = heding[ff].Replace(@"-", "");
                    heding[ff] = heding[ff].Replace(@".", "");
                    heding[ff] = heding[ff].Replace(@",", "");
                }
                Assembly assembly = Assembly.GetExecutingAssembly();
                string forma = "GarveMex.crim.ProrrogaBilingue.pdf";
                if (tIp == 1)
                {
                    forma = "GarveMex.crim.ProrrogaBilingue.pdf";
                }
                System.IO.Stream inputStream = assembly.GetManifestResourceStream(forma);
                PdfReader reader = new PdfReader(inputStream);
                Int32 dd = reader.NumberOfPages;
                // Page 3 of the Prorroga template gives the output page its size.
                iTextSharp.text.Rectangle tibble = reader.GetPageSize(3);
                float anchoE = tibble.Width;
                float altoE = tibble.Height;
                float anchoH = anchoE;
                float altoH = altoE;
                Cautom autom = new Cautom();
                float f1, f2;
                float finicialx = anchoH, finicialy = altoH;
                float ayuda = 12.1f;
                f1 = finicialx;
                f2 = altoH;
                f1 += 8;
                f2 = finicialy;
                // The top field starts 227 points in from the right edge and 84 points down from
                // the top.
                f1 = finicialx - 227;
                f2 = altoH - 84;
                float incremento = 18.75f;
                // A call always writes PGa3.pdf and replaces the one before it.
                pdf_generado = Direcion_Generar_pdf + "PGa3.pdf";
                Document document = new Document(tibble, 50, 50, 50, 50);
                PdfWriter writer = PdfWriter.GetInstance(document, salida = new FileStream(pdf_generado, FileMode.Create));// Crear doc
                document.Open();
                PdfContentByte cb = writer.DirectContent;
                document.NewPage();
                PdfImportedPage page = writer.GetImportedPage(reader, 3);
                cb.AddTemplate(page, 0, 0);
                BaseFont bf = iTextSharp.text.pdf.BaseFont.CreateFont("TributaLib.TributaLib.text.pdf.fonts.ARIAL.ttf", "Cp1252", BaseFont.EMBEDDED);
                BaseFont bf2 = iTextSharp.text.pdf.BaseFont.CreateFont(BaseFont.COURIER, "Cp1250", false);
                cb.SetFontAndSize(bf, 14); //editar
                // No header line is drawn on this page. The text block holds the fields and the
                // footer, and it is closed before the watermark.
                cb.BeginText();
                Int32 ddd = 28;
                if (TipoPlanilla == 1)
                {
                    ddd = 28;//escritorio
                }
                else if (TipoPlanilla == 2)
                {
                    ddd = 10;//papel
                }

                f1 = finicialx - 227;
                f2 = altoH - 84;
                cb.SetFontAndSize(bf, 14); //editar
                // This top field starts at anchoE - 227 and ends at anchoE - 39.5.
                if (heding[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, heding[ddd].Substring(heding[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (heding[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, heding[ddd].Substring(heding[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (heding[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, heding[ddd].Substring(heding[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento * 2;
                if (heding[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, heding[ddd].Substring(heding[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (heding[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, heding[ddd].Substring(heding[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento * 2;
                if (heding[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, heding[ddd].Substring(heding[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (heding[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, heding[ddd].Substring(heding[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (heding[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, heding[ddd].Substring(heding[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (heding[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, heding[ddd].Substring(heding[ddd].Length - 1, 1), f1, f2, 0);
                }
                // datas[1] goes 303 points in from the right edge, 15 points below the top field.
                // datas[2] and datas[3] go 18 points lower, at 400 and 260 points in.
                float anchoE2 = anchoE - 275;
                float altoH2 = f2 - 15;

                cb.SetFontAndSize(bf, 9); //editar
                // datas[1] is left-aligned at anchoE - 303 and altoE - 99. datas[2] and datas[3]
                // below are right-aligned, so they end at their x values.
                cb.ShowTextAligned(0, datas[1], anchoE2-28, altoH2, 0);
                altoH2 = altoH2 - 18;
                anchoE2 = anchoE2 - 125;
                cb.ShowTextAligned(2, datas[2], anchoE2, altoH2, 0);
                anchoE2 = anchoE2 + 140;
                cb.ShowTextAligned(2, datas[3], anchoE2, altoH2, 0);

                // The box width is 18.70 points for the rest of this page.
                incremento = incremento - 0.05f;
                // C = anchoE - 39.5 - 14.09 × 18.70 = anchoE - 302.98 is the column for datas[4]
                // to datas[7], 5.2 units (62.92 points) below the top field.
                f1 = f1 - incremento*14.09f;
                f2 = f2 - (ayuda * 5.2f);
                ddd = 4;
                cb.SetFontAndSize(bf, 14); //editar
                // datas[4] sits at altoE - 146.92. datas[5] to datas[7] follow 2.2 units (26.62
                // points) apart.
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                f1 = f1 - incremento * 8;
                f2 = f2 - ayuda * 2.2f;
                ddd = 5;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                f1 = f1 - incremento * 8;
                f2 = f2 - ayuda * 2.2f;
                ddd = 6;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                f1 = f1 - incremento * 8;
                f2 = f2 - ayuda * 2.2f;
                ddd = 7;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                // From C + 8 boxes, going back 2.4 gives C + 5.6 boxes for datas[8], so its last
                // box sits at C + 13.6 boxes.
                f1 = f1 - incremento * 2.4f;
                // The datas[8] row is at altoE - 255.82.
                f2 = f2 - (ayuda * 2.4f);
                ddd = 8;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                // datas[9] goes 260 points in from the right edge, 20 points below datas[8].
                // datas[10] and datas[11] go 35 points lower, at 405 and 245 points in.
                altoH2 = f2-20;
                cb.SetFontAndSize(bf, 9); //editar
                // Right-aligned, so datas[9] ends at anchoE - 260, at altoE - 275.82. datas[10]
                // and datas[11] end at their x values 35 points lower.
                cb.ShowTextAligned(2, datas[9], anchoE2, altoH2, 0);
                altoH2 = altoH2 - 35;
                anchoE2 = anchoE2 - 145;
                cb.ShowTextAligned(2, datas[10], anchoE2, altoH2, 0);

                anchoE2 = anchoE2 + 160;
                cb.ShowTextAligned(2, datas[11], anchoE2, altoH2, 0);

                // C + 13.6 - 13.5 = C + 0.1 box is the column for datas[12] to datas[16], 7.2
                // units (87.12 points) lower.
                f1 = f1 - incremento * 13.5f;
                f2 = f2 - (ayuda * 7.2f);
                ddd = 12;
                cb.SetFontAndSize(bf, 14); //editar
                // datas[12] sits at altoE - 342.94.
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                f1 = f1 - incremento * 8;
                // The gaps down this group are 2.75 units (33.275 points) before datas[13], then
                // 2.65 (32.065) before datas[14], then 2.4 (29.04) before datas[15] and datas[16].
                f2 = f2 - ayuda * 2.75f;
                ddd = 13;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                f1 = f1 - incremento * 8;
                f2 = f2 - ayuda * 2.65f;
                ddd = 14;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                f1 = f1 - incremento * 8;
                f2 = f2 - (ayuda * 2.4f);
                ddd = 15;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                f1 = f1 - incremento * 8;
                f2 = f2 - (ayuda * 2.4f);
                ddd = 16;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                // From C + 8.1 boxes, going back 2.5 gives C + 5.6 boxes, the column of datas[8].
                // datas[17] and datas[18] both use it.
                f1 = f1 - incremento * 2.5f;
                f2 = f2 - (ayuda * 2.4f);
                ddd = 17;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                f1 = f1 - incremento * 8;
                // datas[18] is 2.3 units (27.83 points) below datas[17].
                f2 = f2 - (ayuda * 2.3f);
                ddd = 18;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                // The ten-box field datas[19] starts at C + 4.6 boxes, so its last box matches
                // datas[18]'s at C + 13.6 boxes.
                f1 = f1 - incremento * 9;
                // The datas[19] row is 2.9 units (35.09 points) lower, at altoE - 558.32.
                f2 = f2 - (ayuda * 2.9f);
                ddd = 19;
                cb.SetFontAndSize(bf, 14); //editar
                if (datas[ddd].Length > 9)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 10, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 9, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 8, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 7, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                f1 = f1 - incremento * 6.1f;
                f2 = f2 - (ayuda * 6.2f);
                ddd = 20;
                // The six boxes of datas[20] run from C + 8.5 to C + 13.5 boxes. Its last box is
                // 0.1 box (1.87 points) left of datas[19]'s, 6.2 units (75.02 points) lower.
                f1 = f1 + incremento;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                // datas[21] uses the same six columns, 4.7 units (56.87 points) lower.
                f1 = f1 - incremento * 5;
                f2 = f2 - (ayuda * 4.7f);
                ddd = 21;
                if (datas[ddd].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 6, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 5, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 4, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 3, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 2, 1), f1, f2, 0);
                }
                f1 = f1 + incremento;
                if (datas[ddd].Length != 0)
                {
                    cb.ShowTextAligned(0, datas[ddd].Substring(datas[ddd].Length - 1, 1), f1, f2, 0);
                }
                cb.SetFontAndSize(bf, 6);
                // Footer at a fixed 52 points above the bottom edge.
                cb.ShowTextAligned(0, autom.Company, anchoE - 350, 52, 0);
                cb.EndText();
                if (Vercionestudiantyl == true)
                {
                    datasalidasyactivado = true;
                    cb.SetFontAndSize(bf2, 17); //editar
                    cb.BeginText();
                    // anchoE was never reused as a cursor on this page, so it still holds the page
                    // width for the watermark and VOID.
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", anchoE - 420, altoE - 52, 90);
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", anchoE - 220, altoE - 52, 90);
                    cb.EndText();
                }
                if (datasalidasyactivado == false)
                {
                    cb.SetFontAndSize(bf, 170); //editar
                    cb.BeginText();
                    cb.ShowTextAligned(2, "VOID", anchoE - 20, altoE - 352, 0);
                    cb.EndText();
                }
                document.Close();
                return true;
            }
            catch (Exception ex)
            {
                Cautom botm = new Cautom();
                botm.trampa(1, ".errror " + ex.Message);
                if (salida != null) salida.Close();
                return false;
            }
        }
    }
}
