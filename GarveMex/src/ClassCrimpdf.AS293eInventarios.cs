/*
 * Fills an embedded PDF form template with caller-supplied values and writes the result to a file.
 * AS293eInventarios loads page 1 of the template from the assembly's manifest resources and
 * imports it as a background. It then draws text at fixed offsets from the page size: the ID
 * digits from heding, two header lines, checkbox marks, the datas fields and a 13-row product
 * grid. It also reads several class fields: TipoPlanilla, DataTopr, Direcion_Generar_pdf,
 * Vercionestudiantyl and datasalidasyactivado. It stores the output path in pdf_generado and
 * returns true after the document closes, or false after logging any exception.
 */
using System;
using System.Windows.Forms;
using iTextSharp.text;
using iTextSharp.text.pdf;
using System.Reflection;
using System.IO;
using automlib;
using Garmebex;
namespace GarveMex
{
    public partial class ClassCrimpdf
    {
        /// <summary>
        /// Anejo AS-29 PLANILLA DE DECLARACIÓN INVENTARIO DE MERCANCÍA PARA NEGOCIOS/COMERCIO AL DETALLE.
        /// </summary>
        /// <param name="datas">Lista con las variables generales del pdf.</param>
        /// <param name="heding">Lista para el eie y encabezado.</param>
        public Boolean AS293eInventarios(string[] datas, string[] heding, int tIp)
        {
            // Declared outside the try so the catch can close the output file if a failure happens
            // after it was opened.
            FileStream salida = null;
            try
            {
                // Removes separators from every heding entry, changing the caller's array in
                // place; for example "123-45-6789" becomes "123456789". A null entry throws here
                // and the method returns false.
                for (int i = 0; i < heding.Length; i++) {
                    heding[i] = heding[i].Replace("\\", "");
                    heding[i] = heding[i].Replace("/", "");
                    heding[i] = heding[i].Replace("-", "");
                    heding[i] = heding[i].Replace(".", "");
                    heding[i] = heding[i].Replace(",", "");
                }
                // lector de plantillas.
                Assembly assem = Assembly.GetExecutingAssembly();
                // Must match the embedded resource name exactly, including the namespace prefix,
                // or the template cannot be read.
                string resourceName = "GarveMex.crim.AS-29.3e(I)_Inventarios.pdf";
                Stream pdf34Resource = assem.GetManifestResourceStream(resourceName);

                iTextSharp.text.pdf.PdfReader reader = new iTextSharp.text.pdf.PdfReader(pdf34Resource);
                int NumberOfPages = reader.NumberOfPages;
                // All page-relative positions below come from page 1's size; PDF coordinates start
                // at the bottom left, so "height - 168" means 168 points below the top edge.
                iTextSharp.text.Rectangle pageSize = reader.GetPageSize(1);

                float width = pageSize.Width;
                float height = pageSize.Height;

                float xpos = width;
                float ypos = height;


                float x = xpos;
                float y = ypos;

                float x1 = xpos;
                float y1 = ypos;
                // Vertical line step for the header and employer blocks; it is raised to 18 before
                // the product grid. sumaresta22 is the horizontal spacing between ID digit boxes.
                float sumaresta = 13;
                float y8 = ypos;
                float x5 = xpos;
                float sumaresta22 = 13.9f;

                Cautom tauto;
                tauto = new automlib.Cautom();

                // Fixed output name; FileMode.Create overwrites any earlier file at this path.
                pdf_generado = Direcion_Generar_pdf + "AnejoCrimIn293.pdf";

                // The margins have no effect on the layout, because every value is drawn through
                // direct content at absolute coordinates.
                Document doc = new Document(pageSize, 50f, 50f, 50f, 50f); //pdf_generado
                PdfWriter writer = PdfWriter.GetInstance(doc, salida = new FileStream(pdf_generado, FileMode.Create));
                doc.Open();

                PdfContentByte cb = writer.DirectContent;
                doc.NewPage();
                PdfImportedPage page = writer.GetImportedPage(reader, 1);
                // Placed at the origin so the overlay coordinates line up with the template's
                // boxes.
                cb.AddTemplate(page, 0, 0);

                // bf11 is embedded with CP1252 so accented Spanish characters render; bfB11 is the
                // built-in Courier font, used only for the student-licence watermark.
                BaseFont bf11 = iTextSharp.text.pdf.BaseFont.CreateFont("TributaLib.TributaLib.text.pdf.fonts.ARIAL.ttf", BaseFont.CP1252, true);
                BaseFont bfB11 = iTextSharp.text.pdf.BaseFont.CreateFont("Courier", BaseFont.CP1250, false);
                cb.SetFontAndSize(bf11, 11);
                cb.BeginText();

                // Separamos el numero del ID.
                int p = 28;
                // p selects which heding entry holds the ID; any TipoPlanilla other than 2 keeps
                // index 28.
                if (TipoPlanilla == 1)
                {
                    p = 28;
                }
                else if (TipoPlanilla == 2)
                {
                    p = 10;
                }// crime eje.

                // The ID is right-aligned into nine boxes: the last nine characters are written
                // one per box, and an extra gap follows the 3rd and 5th boxes. Box offsets from
                // here are 0, 13.9, 27.8, 55.6, 69.5, 97.3, 111.2, 125.1 and 139.0.
                x5 = width - 166.5f;
                y8 = height - 168;
                // A length above 8 guarantees Length - 9 is at least 0. For "123456789", this
                // first box gets "1".
                if (heding[p].Length > 8)
                {
                    cb.ShowTextAligned(0, heding[p].Substring(heding[p].Length - 9, 1), x5, y8, 0);
                }
                // x5 advances even when nothing was drawn, so a short ID such as "6789" fills only
                // the last four boxes and leaves the leading boxes blank.
                x5 = x5 + sumaresta22;

                if (heding[p].Length > 7)
                {
                    cb.ShowTextAligned(0, heding[p].Substring(heding[p].Length - 8, 1), x5, y8, 0);
                }
                x5 = x5 + sumaresta22;

                if (heding[p].Length > 6)
                {
                    cb.ShowTextAligned(0, heding[p].Substring(heding[p].Length - 7, 1), x5, y8, 0);
                }
                // The double step leaves the gap after the third digit.
                x5 = x5 + sumaresta22 * 2;

                if (heding[p].Length > 5)
                {
                    cb.ShowTextAligned(0, heding[p].Substring(heding[p].Length - 6, 1), x5, y8, 0);
                }
                x5 = x5 + sumaresta22;

                if (heding[p].Length > 4)
                {
                    cb.ShowTextAligned(0, heding[p].Substring(heding[p].Length - 5, 1), x5, y8, 0);
                }
                // The double step leaves the gap after the fifth digit.
                x5 = x5 + sumaresta22 * 2;

                if (heding[p].Length > 3)
                {
                    cb.ShowTextAligned(0, heding[p].Substring(heding[p].Length - 4, 1), x5, y8, 0);
                }
                x5 = x5 + sumaresta22;

                if (heding[p].Length > 2)
                {
                    cb.ShowTextAligned(0, heding[p].Substring(heding[p].Length - 3, 1), x5, y8, 0);
                }
                x5 = x5 + sumaresta22;

                if (heding[p].Length > 1)
                {
                    cb.ShowTextAligned(0, heding[p].Substring(heding[p].Length - 2, 1), x5, y8, 0);
                }
                x5 = x5 + sumaresta22;

                // An empty ID draws nothing at all, and x5 still ends at width - 27.5.
                if (heding[p].Length != 0)
                {
                    cb.ShowTextAligned(0, heding[p].Substring(heding[p].Length - 1, 1), x5, y8, 0);
                }

                // crime tasaciones.

                if(DataTopr != null)
                {
                    // Alignment 2 right-aligns the text at the given x; the same DataTopr[48]
                    // value is drawn at two nearby spots, and DataTopr must have at least 49
                    // entries when set.
                    cb.ShowTextAligned(2, DataTopr[48], x1 - 487, y1 - 116, 0);

                    cb.ShowTextAligned(2, DataTopr[48], x1 - 492, y1 - 127, 0);
                }

                // encabezado.
                string pf = "";
                string emptr = "";
                // For type 1 the first header line joins four heding fields with double spaces;
                // for type 2 it is heding[37]. Any other type leaves both lines empty.
                if (TipoPlanilla == 1)
                {
                    pf = heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29];
                    emptr = heding[4] + " " + heding[5] + " " + heding[76] + " " + heding[74];
                }
                else if (TipoPlanilla == 2)
                {
                    pf = heding[37];
                    emptr = heding[4] + " " + heding[5] + " " + heding[76] + " " + heding[74];
                }
                // Caps the second header line at 60 characters to fit its field.
                if (emptr.Length > 60)
                {
                    emptr = emptr.Substring(0, 60);
                }
                x1 = x1 - 500;
                y1 = y1 - 152;

                // The smaller size is chosen from heding[37]'s length for every planilla type, so
                // heding needs at least 38 entries. For types 1 and 2 it needs 77, because index
                // 76 is read.
                if (heding[37].Length > 25)
                {
                    cb.SetFontAndSize(bf11, 8);
                }
                cb.ShowTextAligned(0, pf, x1, y1, 0);

                // Restores the normal size so only the first header line can be shrunk.
                cb.SetFontAndSize(bf11, 11);
                y1 = y1 - (sumaresta + 2);
                cb.ShowTextAligned(0, emptr, x1, y1, 0);
                // From the end of the digit boxes (width - 27.5) this gives width - 475.5 and
                // height - 394.5, the first of three checkboxes. The others sit at width - 273.5
                // and width - 102.5.
                x5 = x5 - 448;
                y8 = y8 - 226.5f;

                // tipos de planillas //
                if (datas[71] == "1")
                {
                    // The size set here carries into the employer text, so those lines print at 10
                    // points if any box is marked and at 11 otherwise.
                    cb.SetFontAndSize(bf11, 10);
                    cb.ShowTextAligned(2, "X", x5, y8, 0);
                    cb.ShowTextAligned(2, "X", x5, y8, 0);
                }
                x5 = x5 + 202;
                if (datas[72] == "1")
                {
                    cb.SetFontAndSize(bf11, 10);
                    cb.ShowTextAligned(2, "X", x5, y8, 0);
                    cb.ShowTextAligned(2, "X", x5, y8, 0);
                }
                x5 = x5 + 171;
                if (datas[73] == "1")
                {
                    cb.SetFontAndSize(bf11, 10);
                    cb.ShowTextAligned(2, "X", x5, y8, 0);
                    cb.ShowTextAligned(2, "X", x5, y8, 0);
                }

                // Datos del patrono.
                cb.ShowTextAligned(0, datas[1], x5 = x5 - 500, y8 = y8 - 71, 0);
                y8 = y8 - (sumaresta * 1.1f);
                cb.ShowTextAligned(0, datas[2], x5, y8, 0);
                y8 = y8 - (sumaresta * 1.1f);
                cb.ShowTextAligned(0, datas[3], x5, y8, 0);
                y8 = y8 - (sumaresta * 1.1f);
                cb.ShowTextAligned(0, datas[4], x5, y8, 0);
                y8 = y8 - (sumaresta * 0.9f);
                cb.ShowTextAligned(0, datas[5], x5, y8, 0);
                y8 = y8 - (sumaresta * 1.1f);
                cb.ShowTextAligned(0, datas[6], x5, y8, 0);

                // importacion de mercancia y nombre del testigo.
                x5 = x5 + 540;
                y8 = y8 + 89;
                cb.ShowTextAligned(2, datas[7], x5, y8, 0);
                y8 = y8 - (sumaresta * 1.5f);
                cb.ShowTextAligned(2, datas[8], x5, y8, 0);
                y8 = y8 - (sumaresta * 1.7f);
                cb.ShowTextAligned(2, datas[9], x5, y8, 0);
                y8 = y8 - (sumaresta * 2.0f);
                cb.ShowTextAligned(2, datas[10], x5, y8, 0);
                y8 = y8 - (sumaresta * 2.0f);
                // datas[59] is drawn here, offset from the column, which is why the product grid
                // below skips index 59.
                cb.ShowTextAligned(2, datas[59], x5 - 133, y8 - 100, 0);

                // Datos de los productos.
                y1 = 300;
                x1 = 200;
                y1 = y1 - 8;

                float[] anchos = new float[10];
                // Right edges of the four columns: 240, 354, 475 and 593.
                anchos[1] = x1 + 40;
                anchos[2] = 114;
                anchos[3] = 121;
                anchos[4] = 118;

                cb.SetFontAndSize(bf11, 14);
                // The rows are now 18 points apart, so the thirteenth row lands at 292 - 12 * 18 =
                // 76.
                sumaresta = sumaresta + 5f;
                x1 = anchos[1];

                // Each row right-aligns four consecutive datas values; the rows run from datas[11]
                // to datas[58], and the last one uses datas[60..63].
                cb.ShowTextAligned(2, datas[11], x1, y1, 0);
                x1 = x1 + anchos[2];
                cb.ShowTextAligned(2, datas[12], x1, y1, 0);
                x1 = x1 + anchos[3];
                cb.ShowTextAligned(2, datas[13], x1, y1, 0);
                x1 = x1 + anchos[4];
                cb.ShowTextAligned(2, datas[14], x1, y1, 0);
                y1 = y1 - sumaresta;

                x1 = anchos[1];
                cb.ShowTextAligned(2, datas[15], x1, y1, 0);
                x1 = x1 + anchos[2];
                cb.ShowTextAligned(2, datas[16], x1, y1, 0);
                x1 = x1 + anchos[3];
                cb.ShowTextAligned(2, datas[17], x1, y1, 0);
                x1 = x1 + anchos[4];
                cb.ShowTextAligned(2, datas[18], x1, y1, 0);
                y1 = y1 - sumaresta;

                x1 = anchos[1];
                cb.ShowTextAligned(2, datas[19], x1, y1, 0);
                x1 = x1 + anchos[2];
                cb.ShowTextAligned(2, datas[20], x1, y1, 0);
                x1 = x1 + anchos[3];
                cb.ShowTextAligned(2, datas[21], x1, y1, 0);
                x1 = x1 + anchos[4];
                cb.ShowTextAligned(2, datas[22], x1, y1, 0);
                y1 = y1 - sumaresta;

                x1 = anchos[1];
                cb.ShowTextAligned(2, datas[23], x1, y1, 0);
                x1 = x1 + anchos[2];
                cb.ShowTextAligned(2, datas[24], x1, y1, 0);
                x1 = x1 + anchos[3];
                cb.ShowTextAligned(2, datas[25], x1, y1, 0);
                x1 = x1 + anchos[4];
                cb.ShowTextAligned(2, datas[26], x1, y1, 0);
                y1 = y1 - sumaresta;

                x1 = anchos[1];
                cb.ShowTextAligned(2, datas[27], x1, y1, 0);
                x1 = x1 + anchos[2];
                cb.ShowTextAligned(2, datas[28], x1, y1, 0);
                x1 = x1 + anchos[3];
                cb.ShowTextAligned(2, datas[29], x1, y1, 0);
                x1 = x1 + anchos[4];
                cb.ShowTextAligned(2, datas[30], x1, y1, 0);
                y1 = y1 - sumaresta;

                x1 = anchos[1];
                cb.ShowTextAligned(2, datas[31], x1, y1, 0);
                x1 = x1 + anchos[2];
                cb.ShowTextAligned(2, datas[32], x1, y1, 0);
                x1 = x1 + anchos[3];
                cb.ShowTextAligned(2, datas[33], x1, y1, 0);
                x1 = x1 + anchos[4];
                cb.ShowTextAligned(2, datas[34], x1, y1, 0);
                y1 = y1 - sumaresta;

                x1 = anchos[1];
                cb.ShowTextAligned(2, datas[35], x1, y1, 0);
                x1 = x1 + anchos[2];
                cb.ShowTextAligned(2, datas[36], x1, y1, 0);
                x1 = x1 + anchos[3];
                cb.ShowTextAligned(2, datas[37], x1, y1, 0);
                x1 = x1 + anchos[4];
                cb.ShowTextAligned(2, datas[38], x1, y1, 0);
                y1 = y1 - sumaresta;

                x1 = anchos[1];
                cb.ShowTextAligned(2, datas[39], x1, y1, 0);
                x1 = x1 + anchos[2];
                cb.ShowTextAligned(2, datas[40], x1, y1, 0);
                x1 = x1 + anchos[3];
                cb.ShowTextAligned(2, datas[41], x1, y1, 0);
                x1 = x1 + anchos[4];
                cb.ShowTextAligned(2, datas[42], x1, y1, 0);
                y1 = y1 - sumaresta;

                x1 = anchos[1];
                cb.ShowTextAligned(2, datas[43], x1, y1, 0);
                x1 = x1 + anchos[2];
                cb.ShowTextAligned(2, datas[44], x1, y1, 0);
                x1 = x1 + anchos[3];
                cb.ShowTextAligned(2, datas[45], x1, y1, 0);
                x1 = x1 + anchos[4];
                cb.ShowTextAligned(2, datas[46], x1, y1, 0);
                y1 = y1 - sumaresta;

                x1 = anchos[1];
                cb.ShowTextAligned(2, datas[47], x1, y1, 0);
                x1 = x1 + anchos[2];
                cb.ShowTextAligned(2, datas[48], x1, y1, 0);
                x1 = x1 + anchos[3];
                cb.ShowTextAligned(2, datas[49], x1, y1, 0);
                x1 = x1 + anchos[4];
                cb.ShowTextAligned(2, datas[50], x1, y1, 0);
                y1 = y1 - sumaresta;

                x1 = anchos[1];
                cb.ShowTextAligned(2, datas[51], x1, y1, 0);
                x1 = x1 + anchos[2];
                cb.ShowTextAligned(2, datas[52], x1, y1, 0);
                x1 = x1 + anchos[3];
                cb.ShowTextAligned(2, datas[53], x1, y1, 0);
                x1 = x1 + anchos[4];
                cb.ShowTextAligned(2, datas[54], x1, y1, 0);
                y1 = y1 - sumaresta;

                x1 = anchos[1];
                cb.ShowTextAligned(2, datas[55], x1, y1, 0);
                x1 = x1 + anchos[2];
                cb.ShowTextAligned(2, datas[56], x1, y1, 0);
                x1 = x1 + anchos[3];
                cb.ShowTextAligned(2, datas[57], x1, y1, 0);
                x1 = x1 + anchos[4];
                cb.ShowTextAligned(2, datas[58], x1, y1, 0);
                y1 = y1 - sumaresta;

                x1 = anchos[1];
                cb.ShowTextAligned(2, datas[60], x1, y1, 0);
                x1 = x1 + anchos[2];
                cb.ShowTextAligned(2, datas[61], x1, y1, 0);
                x1 = x1 + anchos[3];
                cb.ShowTextAligned(2, datas[62], x1, y1, 0);
                x1 = x1 + anchos[4];
                cb.ShowTextAligned(2, datas[63], x1, y1, 0);
                // A larger 30.6-point gap puts the total line at y = 45.4.
                y1 = y1 - (sumaresta * 1.7f);

                x1 = anchos[1];
                x1 = x1 + anchos[2];
                x1 = x1 + anchos[3];
                // The total goes in the third column, at x = 485.
                cb.ShowTextAligned(2, datas[65], x1 + 10, y1, 0);

                cb.SetFontAndSize(bf11, 6);
                // Small 6-point line placed 25 points above the bottom edge.
                cb.ShowTextAligned(0, tauto.Company, width - 350, height - height + 25, 0);

                // Closes the main text block before the watermark blocks open their own.
                cb.EndText();
                if (Vercionestudiantyl)
                {
                    // Setting this field suppresses the VOID stamp below; it stays set on this
                    // instance for later calls.
                    datasalidasyactivado = true;
                    cb.SetFontAndSize(bfB11, 17);
                    cb.BeginText();
                    // Rotated 90 degrees, so the text runs vertically up the page.
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 420, height - 52, 90);
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 220, height - 52, 90);
                    cb.EndText();
                }
                // Without the flag, a 170-point "VOID" is drawn right-aligned near the right edge.
                if (!datasalidasyactivado)
                {
                    cb.SetFontAndSize(bf11, 170);
                    cb.BeginText();
                    cb.ShowTextAligned(2, "VOID", width - 20, height - 252, 0);
                    cb.EndText();
                }

                // Closing the document writes the PDF out; true is returned only after that
                // succeeds.
                doc.Close();
                return true;
            }
            catch (Exception err) {
                Cautom tauto;
                tauto = new automlib.Cautom();
                // Any failure, including an index beyond the end of datas (which needs at least 74
                // entries) or heding, is logged with code 1 and the message.
                tauto.trampa(1,".errror " + err.Message);
                
                // Any partially written output file is left on disk; only the stream is closed.
                if (salida != null) salida.Close();
                return false;
            }
        }
    }
    }
