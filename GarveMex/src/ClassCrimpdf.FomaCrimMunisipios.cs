/*
 * Fills a one-page PDF form: the first page of a PDF embedded in the assembly is laid down as a
 * background, and text is written over it at fixed coordinates, all rotated 90 degrees.
 * FomaCrimMunisipios first draws a two-character value and two header lines. It then strips
 * separators from both input arrays and writes one heding entry character by character into boxes.
 * Last it builds a 16-row table: 15 rows looked up by fixed labels in datas, plus a row of running
 * totals. It reads and sets several class members and returns false instead of throwing when
 * anything fails.
 */
using System;

using System.Windows.Forms;
using TributaLib;
using iTextSharp.text.pdf;
using iTextSharp.text;
using System.Drawing;
using System.IO;
using System.Reflection;
using GarveMex;
using automlib;


namespace GarveMex
{
    public partial class ClassCrimpdf
    {



        /// <summary>
        /// Writes the form to Direcion_Generar_pdf plus "AnejoCrimM1.pdf" and returns true, or
        /// reports the exception message and returns false. datas is read as a flat list in which a
        /// row label is followed by its six values. heding is indexed directly up to heding[84], so
        /// it needs at least 85 entries or the call ends through the catch. Both arrays are changed
        /// in place by the stripping loops, so the caller sees the stripped strings afterwards.
        /// </summary>
        public bool FomaCrimMunisipios(string[] datas, string[] heding, int tIp)
        {

            // Declared outside the try so the catch block can close the output file if it was
            // already opened when the failure happened.
            FileStream salida = null;
            try
            {

                Assembly _assembly;

                string _resourceName;
                System.IO.Stream _imageStream;


                // The template PDF is read from a manifest resource of the running assembly, so no
                // file path is needed; the resource name must match the embedded name exactly,
                // including case.
                _assembly = Assembly.GetExecutingAssembly();
                _resourceName = "GarveMex.crim.38316A.PDF";
                _imageStream = _assembly.GetManifestResourceStream(_resourceName);

                PdfReader reader = new PdfReader(_imageStream);

                int n = reader.NumberOfPages;
            
                // Only page 1's size is used, and the output document gets the same size so the
                // imported page lines up with the origin.
                iTextSharp.text.Rectangle pageSize = reader.GetPageSize(1);
                float width = pageSize.Width;
                float height = pageSize.Height;

                // Despite the names, y, w and f carry horizontal page coordinates and x, g and h
                // carry vertical ones; every ShowTextAligned call below passes them in that order.
                // cmbx and cmby keep the page width and height unchanged for the final placements,
                // after x and y have been reused as cursors.
                float y = width;
                float x = height;
                float cmbx = width;
                float cmby = height;
                // ancho is the step between neighbouring character boxes: 17 for the two-character
                // value, then 14.4 (17 - 2.6) for the heding digits and 12.9 (14.4 - 1.5) for the
                // table.
                float ancho = 17;
                // cauto turns each stripped table string into the value added to sumas, formats
                // the totals and supplies the company text drawn at the end.
                Cautom cauto = new Cautom();

                float w = y;
                float g = x;
                float h = x;
                float f = y;

                // FileMode.Create overwrites an earlier file of the same name, and pdf_generado is
                // set before any drawing, so it holds the path even if the call later fails.
                pdf_generado = this.Direcion_Generar_pdf + "AnejoCrimM1.pdf";
                Document document = new Document(pageSize, 50f, 50f, 50f, 50f);
                // The FileStream is assigned to salida inside the call so the catch block can
                // reach it.
                PdfWriter writer = PdfWriter.GetInstance(document, salida = new FileStream(pdf_generado, FileMode.Create));


                // Open must come before DirectContent is drawn on; NewPage then starts the page
                // that the template and all text go onto.
                document.Open();
                PdfContentByte cb = writer.DirectContent;
                document.NewPage();

                // Page 1 of the template is stamped at the origin as the background, and
                // everything else is drawn on top of it; no other template page is copied.
                PdfImportedPage page = writer.GetImportedPage(reader, 1);
                cb.AddTemplate(page, 0f, 0f);

                // The Cp1252 encoding covers accented Latin letters, and the third argument true
                // embeds the font, so the output does not depend on fonts installed where it is
                // opened. The Courier font on the next line is a built-in standard font and is not
                // embedded.
                BaseFont TxFont = iTextSharp.text.pdf.BaseFont.CreateFont("TributaLib.TributaLib.text.pdf.fonts.ARIAL.ttf", "Cp1252", true);
                BaseFont LetraBarCode = iTextSharp.text.pdf.BaseFont.CreateFont("Courier", "Cp1250", false);




                cb.SetFontAndSize(TxFont, 13);




                // w and g place the two-character value 496.5 points in from the right edge and
                // 632 points down from the top; they also anchor the header lines and, through g,
                // the start of the table.
                w = y - 496.5f;
                g = x - 632;

                // One text block stays open from here through the company line, since text can
                // only be shown between BeginText and EndText.
                cb.BeginText();

                // Two characters are split into two boxes one ancho (17) apart, both right-aligned
                // (alignment 2): for "ab", Remove(1,1) gives "a" for the first box and Remove(0,1)
                // gives "b" for the second. A one-character or empty value draws nothing. A longer
                // value is not cut to two, so "abc" would draw "ac" and "bc".
                if (DataTopr[48].Length > 1)
                {
                    cb.ShowTextAligned(2, DataTopr[48].Remove(1, 1), w, g, 90);
                    cb.ShowTextAligned(2, DataTopr[48].Remove(0, 1), w, g + ancho, 90);
                }



                // The two header lines are drawn left-aligned (0), 30 points apart horizontally,
                // before the stripping loops run, so these heding entries still keep their
                // slashes, hyphens, dots and commas.
                cb.ShowTextAligned(0, heding[37] + heding[24] + " " + heding[23] + " " + heding[22] + " " + heding[29], w + 40, g - 110, 90);
                cb.ShowTextAligned(0, heding[7] + " " + heding[8] + " " + heding[75] + " " + heding[77] + " " + heding[3] + " " + heding[84], w + 40 + 30f, g - 110, 90);


                // From here on the boxes are 14.4 points apart for the heding digits.
                ancho = ancho - 2.6f;

                // ind picks which heding entry fills the digit boxes: 10 when TipoPlanilla is 2,
                // and 28 when it is 1 or any other value.
                int ind = 28;
                if (TipoPlanilla == 1)
                {
                    ind = 28;
                }
                else if (TipoPlanilla == 2)
                {
                    ind = 10;
                }

                // Stripping backslash, slash, hyphen, dot and comma leaves only the characters
                // that go into boxes, so an amount written as "1,234.56" becomes "123456" and each
                // remaining character fills one box. The row labels are compared against datas
                // only after this step.
                for (int ct = 0; ct < datas.Length; ct++)
                {
                    datas[ct] = datas[ct].Replace("\\", "");
                    datas[ct] = datas[ct].Replace("/", "");
                    datas[ct] = datas[ct].Replace("-", "");
                    datas[ct] = datas[ct].Replace(".", "");
                    datas[ct] = datas[ct].Replace(",", "");
                }

                // heding is stripped the same way, so separators in heding[ind] do not take up
                // boxes.
                for (int ct = 0; ct < heding.Length; ct++)
                {
                    heding[ct] = heding[ct].Replace("\\", "");
                    heding[ct] = heding[ct].Replace("/", "");
                    heding[ct] = heding[ct].Replace("-", "");
                    heding[ct] = heding[ct].Replace(".", "");
                    heding[ct] = heding[ct].Replace(",", "");
                }



                // f and h start the heding[ind] boxes 547.5 points in from the right edge and 215
                // points down from the top.
                f = y - 547.5f;
                h = x - 215f;

                // The nine boxes are filled from the end of the string: the box for the k-th
                // character from the end is drawn only when the string has at least k characters.
                // A short value therefore ends up right-aligned with its leading boxes empty, and
                // a value longer than nine keeps only its last nine characters. For "6789", only
                // the last four boxes are drawn.
                if (heding[ind].Length > 8)
                {
                    cb.ShowTextAligned(0, heding[ind].Substring(heding[ind].Length - 9, 1), f, h, 90);

                }
                // Each box moves h on by one ancho, 14.4 points.
                h = h + ancho;
                if (heding[ind].Length > 7)
                {
                    cb.ShowTextAligned(0, heding[ind].Substring(heding[ind].Length - 8, 1), f, h, 90);

                }
                h = h + ancho;
                if (heding[ind].Length > 6)
                {
                    cb.ShowTextAligned(0, heding[ind].Substring(heding[ind].Length - 7, 1), f, h, 90);

                }
                // Doubling the step leaves one empty box width after the third box, and the same
                // happens after the fifth, so the nine characters are grouped three, two and four.
                h = h + ancho * 2f;

                if (heding[ind].Length > 5)
                {
                    cb.ShowTextAligned(0, heding[ind].Substring(heding[ind].Length - 6, 1), f, h, 90);

                }
                h = h + ancho;
                if (heding[ind].Length > 4)
                {
                    cb.ShowTextAligned(0, heding[ind].Substring(heding[ind].Length - 5, 1), f, h, 90);

                }
                h = h + ancho * 2f;


                if (heding[ind].Length > 3)
                {
                    cb.ShowTextAligned(0, heding[ind].Substring(heding[ind].Length - 4, 1), f, h, 90);

                }
                h = h + ancho;
                if (heding[ind].Length > 2)
                {
                    cb.ShowTextAligned(0, heding[ind].Substring(heding[ind].Length - 3, 1), f, h, 90);

                }
                h = h + ancho;
                if (heding[ind].Length > 1)
                {
                    cb.ShowTextAligned(0, heding[ind].Substring(heding[ind].Length - 2, 1), f, h, 90);

                }
                h = h + ancho;
                if (heding[ind].Length > 0)
                {
                    cb.ShowTextAligned(0, heding[ind].Substring(heding[ind].Length - 1, 1), f, h, 90);

                }



                // The table uses 11-point text and a 12.9-point box step.
                cb.SetFontAndSize(TxFont, 11);
                ancho = ancho - 1.5f;
                // The table starts 34 points below g and 138 points right of w; hx keeps this
                // vertical start so every row begins its first box at the same height.
                x = g - 34;
                y = w + 138f;


                ind = 1;

                float hx = x;
                // sumas accumulates, over the 15 looked-up rows, the values of cri, cosi, col,
                // cri1 and ts in slots 0 to 4; col1 is never summed.
                long[] sumas = new long[6];

                // Rows 0 to 14 each look up one fixed label in datas, and row 15 prints the
                // totals. Each row's strings start empty, so a label that is not found leaves its
                // row blank and adds nothing to sumas.
                for (int u = 0; u < 16; u++)
                {
                    string cri = "";
                    string cosi = "";
                    string col = "";
                    string cri1 = "";
                    string col1 = "";
                    string ts = "";


                    // Every row restarts at the same vertical position hx; only y moves between
                    // rows.
                    x = hx;
                    if (u == 0)
                    {




                        // The whole of datas is scanned for an exact, case-sensitive match, and
                        // the six entries after the label are read as cri, cosi, col, cri1, col1
                        // and ts. If the label appears more than once, the last occurrence is
                        // displayed but every occurrence is added to sumas. A match within the
                        // last six entries of datas throws an IndexOutOfRangeException, which the
                        // catch turns into a false result.
                        for (int ct = 0; ct < datas.Length; ct++)
                        {
                            if ("Adjuntas" == datas[ct])
                            {
                                cri = datas[ct + 1];
                                // Each sum is incremented by the converted value, while the string
                                // itself is kept for display.
                                sumas[0] = sumas[0] + cauto.tranformacadealong(datas[ct + 1]);
                                cosi = datas[ct + 2];
                                sumas[1] = sumas[1] + cauto.tranformacadealong(datas[ct + 2]);
                                col = datas[ct + 3];
                                sumas[2] = sumas[2] + cauto.tranformacadealong(datas[ct + 3]);
                                cri1 = datas[ct + 4];
                                sumas[3] = sumas[3] + cauto.tranformacadealong(datas[ct + 4]);
                                col1 = datas[ct + 5];
                                ts = datas[ct + 6];
                                sumas[4] = sumas[4] + cauto.tranformacadealong(datas[ct + 6]);
                            }
                        }



                    }
                    if (u == 1)
                    {




                        // Same lookup as row 0, for the label "Aguada".
                        for (int ct = 0; ct < datas.Length; ct++)
                        {
                            if ("Aguada" == datas[ct])
                            {
                                cri = datas[ct + 1];
                                sumas[0] = sumas[0] + cauto.tranformacadealong(datas[ct + 1]);
                                cosi = datas[ct + 2];
                                sumas[1] = sumas[1] + cauto.tranformacadealong(datas[ct + 2]);
                                col = datas[ct + 3];
                                sumas[2] = sumas[2] + cauto.tranformacadealong(datas[ct + 3]);
                                cri1 = datas[ct + 4];
                                sumas[3] = sumas[3] + cauto.tranformacadealong(datas[ct + 4]);
                                col1 = datas[ct + 5];
                                ts = datas[ct + 6];
                                sumas[4] = sumas[4] + cauto.tranformacadealong(datas[ct + 6]);
                            }
                        }


                    }

                    if (u == 2)
                    {




                        for (int ct = 0; ct < datas.Length; ct++)
                        {
                            if ("Aguadilla" == datas[ct])
                            {
                                cri = datas[ct + 1];
                                sumas[0] = sumas[0] + cauto.tranformacadealong(datas[ct + 1]);
                                cosi = datas[ct + 2];
                                sumas[1] = sumas[1] + cauto.tranformacadealong(datas[ct + 2]);
                                col = datas[ct + 3];
                                sumas[2] = sumas[2] + cauto.tranformacadealong(datas[ct + 3]);
                                cri1 = datas[ct + 4];
                                sumas[3] = sumas[3] + cauto.tranformacadealong(datas[ct + 4]);
                                col1 = datas[ct + 5];
                                ts = datas[ct + 6];
                                sumas[4] = sumas[4] + cauto.tranformacadealong(datas[ct + 6]);

                            }
                        }

                    }

                    if (u == 3)
                    {




                        for (int ct = 0; ct < datas.Length; ct++)
                        {
                            if ("Aguas Buenas" == datas[ct])
                            {
                                cri = datas[ct + 1];
                                sumas[0] = sumas[0] + cauto.tranformacadealong(datas[ct + 1]);
                                cosi = datas[ct + 2];
                                sumas[1] = sumas[1] + cauto.tranformacadealong(datas[ct + 2]);
                                col = datas[ct + 3];
                                sumas[2] = sumas[2] + cauto.tranformacadealong(datas[ct + 3]);
                                cri1 = datas[ct + 4];
                                sumas[3] = sumas[3] + cauto.tranformacadealong(datas[ct + 4]);
                                col1 = datas[ct + 5];
                                ts = datas[ct + 6];
                                sumas[4] = sumas[4] + cauto.tranformacadealong(datas[ct + 6]);
                            }
                        }

                    }

                    if (u == 4)
                    {




                        for (int ct = 0; ct < datas.Length; ct++)
                        {
                            if ("Aibonito" == datas[ct])
                            {
                                cri = datas[ct + 1];
                                sumas[0] = sumas[0] + cauto.tranformacadealong(datas[ct + 1]);
                                cosi = datas[ct + 2];
                                sumas[1] = sumas[1] + cauto.tranformacadealong(datas[ct + 2]);
                                col = datas[ct + 3];
                                sumas[2] = sumas[2] + cauto.tranformacadealong(datas[ct + 3]);
                                cri1 = datas[ct + 4];
                                sumas[3] = sumas[3] + cauto.tranformacadealong(datas[ct + 4]);
                                col1 = datas[ct + 5];
                                ts = datas[ct + 6];
                                sumas[4] = sumas[4] + cauto.tranformacadealong(datas[ct + 6]);

                            }
                        }

                    }
                    if (u == 5)
                    {




                        for (int ct = 0; ct < datas.Length; ct++)
                        {
                            // The label contains "ñ" and == compares ordinally, so it matches only
                            // if datas uses the same character form; the stripping step does not
                            // touch it.
                            if ("Añasco" == datas[ct])
                            {
                                cri = datas[ct + 1];
                                sumas[0] = sumas[0] + cauto.tranformacadealong(datas[ct + 1]);
                                cosi = datas[ct + 2];
                                sumas[1] = sumas[1] + cauto.tranformacadealong(datas[ct + 2]);
                                col = datas[ct + 3];
                                sumas[2] = sumas[2] + cauto.tranformacadealong(datas[ct + 3]);
                                cri1 = datas[ct + 4];
                                sumas[3] = sumas[3] + cauto.tranformacadealong(datas[ct + 4]);
                                col1 = datas[ct + 5];
                                ts = datas[ct + 6];
                                sumas[4] = sumas[4] + cauto.tranformacadealong(datas[ct + 6]);
                            }
                        }

                    }
                    if (u == 6)
                    {




                        for (int ct = 0; ct < datas.Length; ct++)
                        {
                            if ("Arecibo" == datas[ct])
                            {
                                cri = datas[ct + 1];
                                sumas[0] = sumas[0] + cauto.tranformacadealong(datas[ct + 1]);
                                cosi = datas[ct + 2];
                                sumas[1] = sumas[1] + cauto.tranformacadealong(datas[ct + 2]);
                                col = datas[ct + 3];
                                sumas[2] = sumas[2] + cauto.tranformacadealong(datas[ct + 3]);
                                cri1 = datas[ct + 4];
                                sumas[3] = sumas[3] + cauto.tranformacadealong(datas[ct + 4]);
                                col1 = datas[ct + 5];
                                ts = datas[ct + 6];
                                sumas[4] = sumas[4] + cauto.tranformacadealong(datas[ct + 6]);

                            }
                        }

                    }
                    if (u == 7)
                    {




                        for (int ct = 0; ct < datas.Length; ct++)
                        {
                            if ("Arroyo" == datas[ct])
                            {
                                cri = datas[ct + 1];
                                sumas[0] = sumas[0] + cauto.tranformacadealong(datas[ct + 1]);
                                cosi = datas[ct + 2];
                                sumas[1] = sumas[1] + cauto.tranformacadealong(datas[ct + 2]);
                                col = datas[ct + 3];
                                sumas[2] = sumas[2] + cauto.tranformacadealong(datas[ct + 3]);
                                cri1 = datas[ct + 4];
                                sumas[3] = sumas[3] + cauto.tranformacadealong(datas[ct + 4]);
                                col1 = datas[ct + 5];
                                ts = datas[ct + 6];
                                sumas[4] = sumas[4] + cauto.tranformacadealong(datas[ct + 6]);
                            }
                        }

                    }
                    if (u == 8)
                    {




                        for (int ct = 0; ct < datas.Length; ct++)
                        {
                            if ("Barceloneta" == datas[ct])
                            {
                                cri = datas[ct + 1];
                                sumas[0] = sumas[0] + cauto.tranformacadealong(datas[ct + 1]);
                                cosi = datas[ct + 2];
                                sumas[1] = sumas[1] + cauto.tranformacadealong(datas[ct + 2]);
                                col = datas[ct + 3];
                                sumas[2] = sumas[2] + cauto.tranformacadealong(datas[ct + 3]);
                                cri1 = datas[ct + 4];
                                sumas[3] = sumas[3] + cauto.tranformacadealong(datas[ct + 4]);
                                col1 = datas[ct + 5];
                                ts = datas[ct + 6];
                                sumas[4] = sumas[4] + cauto.tranformacadealong(datas[ct + 6]);
                            }
                        }

                    }
                    if (u == 9)
                    {




                        for (int ct = 0; ct < datas.Length; ct++)
                        {
                            if ("Barranquitas" == datas[ct])
                            {
                                cri = datas[ct + 1];
                                sumas[0] = sumas[0] + cauto.tranformacadealong(datas[ct + 1]);
                                cosi = datas[ct + 2];
                                sumas[1] = sumas[1] + cauto.tranformacadealong(datas[ct + 2]);
                                col = datas[ct + 3];
                                sumas[2] = sumas[2] + cauto.tranformacadealong(datas[ct + 3]);
                                cri1 = datas[ct + 4];
                                sumas[3] = sumas[3] + cauto.tranformacadealong(datas[ct + 4]);
                                col1 = datas[ct + 5];
                                ts = datas[ct + 6];
                                sumas[4] = sumas[4] + cauto.tranformacadealong(datas[ct + 6]);

                            }
                        }

                    }
                    if (u == 10)
                    {




                        for (int ct = 0; ct < datas.Length; ct++)
                        {
                            // As with "Añasco", the accented "ó" must match character for
                            // character.
                            if ("Bayamón" == datas[ct])
                            {
                                cri = datas[ct + 1];
                                sumas[0] = sumas[0] + cauto.tranformacadealong(datas[ct + 1]);
                                cosi = datas[ct + 2];
                                sumas[1] = sumas[1] + cauto.tranformacadealong(datas[ct + 2]);
                                col = datas[ct + 3];
                                sumas[2] = sumas[2] + cauto.tranformacadealong(datas[ct + 3]);
                                cri1 = datas[ct + 4];
                                sumas[3] = sumas[3] + cauto.tranformacadealong(datas[ct + 4]);
                                col1 = datas[ct + 5];
                                ts = datas[ct + 6];
                                sumas[4] = sumas[4] + cauto.tranformacadealong(datas[ct + 6]);
                            }
                        }

                    }
                    if (u == 11)
                    {




                        for (int ct = 0; ct < datas.Length; ct++)
                        {
                            if ("Cabo Rojo" == datas[ct])
                            {
                                cri = datas[ct + 1];
                                sumas[0] = sumas[0] + cauto.tranformacadealong(datas[ct + 1]);
                                cosi = datas[ct + 2];
                                sumas[1] = sumas[1] + cauto.tranformacadealong(datas[ct + 2]);
                                col = datas[ct + 3];
                                sumas[2] = sumas[2] + cauto.tranformacadealong(datas[ct + 3]);
                                cri1 = datas[ct + 4];
                                sumas[3] = sumas[3] + cauto.tranformacadealong(datas[ct + 4]);
                                col1 = datas[ct + 5];
                                ts = datas[ct + 6];
                                sumas[4] = sumas[4] + cauto.tranformacadealong(datas[ct + 6]);
                            }
                        }

                    }
                    if (u == 12)
                    {




                        for (int ct = 0; ct < datas.Length; ct++)
                        {
                            if ("Caguas" == datas[ct])
                            {
                                cri = datas[ct + 1];
                                sumas[0] = sumas[0] + cauto.tranformacadealong(datas[ct + 1]);
                                cosi = datas[ct + 2];
                                sumas[1] = sumas[1] + cauto.tranformacadealong(datas[ct + 2]);
                                col = datas[ct + 3];
                                sumas[2] = sumas[2] + cauto.tranformacadealong(datas[ct + 3]);
                                cri1 = datas[ct + 4];
                                sumas[3] = sumas[3] + cauto.tranformacadealong(datas[ct + 4]);
                                col1 = datas[ct + 5];
                                ts = datas[ct + 6];
                                sumas[4] = sumas[4] + cauto.tranformacadealong(datas[ct + 6]);

                            }
                        }

                    }

                    if (u == 13)
                    {




                        for (int ct = 0; ct < datas.Length; ct++)
                        {
                            if ("Camuy" == datas[ct])
                            {
                                cri = datas[ct + 1];
                                sumas[0] = sumas[0] + cauto.tranformacadealong(datas[ct + 1]);
                                cosi = datas[ct + 2];
                                sumas[1] = sumas[1] + cauto.tranformacadealong(datas[ct + 2]);
                                col = datas[ct + 3];
                                sumas[2] = sumas[2] + cauto.tranformacadealong(datas[ct + 3]);
                                cri1 = datas[ct + 4];
                                sumas[3] = sumas[3] + cauto.tranformacadealong(datas[ct + 4]);
                                col1 = datas[ct + 5];
                                ts = datas[ct + 6];
                                sumas[4] = sumas[4] + cauto.tranformacadealong(datas[ct + 6]);
                            }
                        }

                    }
                    if (u == 14)
                    {




                        for (int ct = 0; ct < datas.Length; ct++)
                        {
                            if ("Canovanas" == datas[ct])
                            {
                                cri = datas[ct + 1];
                                sumas[0] = sumas[0] + cauto.tranformacadealong(datas[ct + 1]);
                                cosi = datas[ct + 2];
                                sumas[1] = sumas[1] + cauto.tranformacadealong(datas[ct + 2]);
                                col = datas[ct + 3];
                                sumas[2] = sumas[2] + cauto.tranformacadealong(datas[ct + 3]);
                                cri1 = datas[ct + 4];
                                sumas[3] = sumas[3] + cauto.tranformacadealong(datas[ct + 4]);
                                col1 = datas[ct + 5];
                                ts = datas[ct + 6];
                                sumas[4] = sumas[4] + cauto.tranformacadealong(datas[ct + 6]);

                            }
                        }

                    }
                    // The totals row formats each of the five sums with
                    // cauto.quitarcentabosSolamente. col1 stays empty here, so its boxes are left
                    // blank on this row.
                    if (u == 15)
                    {
                        cri = cauto.quitarcentabosSolamente(sumas[0].ToString());
                        cosi = cauto.quitarcentabosSolamente(sumas[1].ToString());
                        col = cauto.quitarcentabosSolamente(sumas[2].ToString());
                        cri1 = cauto.quitarcentabosSolamente(sumas[3].ToString());
                        ts = cauto.quitarcentabosSolamente(sumas[4].ToString());
                    }


                    // cri gets nine right-aligned boxes one ancho apart, filled from the last
                    // character backwards as for the heding digits, so "4500" fills only the last
                    // four boxes.
                    if (cri.Length > 8)
                    {
                        cb.ShowTextAligned(0, cri.Substring(cri.Length - 9, 1), y, x, 90);

                    }
                    x = x + ancho;
                    if (cri.Length > 7)
                    {
                        cb.ShowTextAligned(0, cri.Substring(cri.Length - 8, 1), y, x, 90);

                    }
                    x = x + ancho;
                    if (cri.Length > 6)
                    {
                        cb.ShowTextAligned(0, cri.Substring(cri.Length - 7, 1), y, x, 90);

                    }

                    x = x + ancho;
                    if (cri.Length > 5)
                    {
                        cb.ShowTextAligned(0, cri.Substring(cri.Length - 6, 1), y, x, 90);

                    }
                    x = x + ancho;
                    if (cri.Length > 4)
                    {
                        cb.ShowTextAligned(0, cri.Substring(cri.Length - 5, 1), y, x, 90);

                    }

                    x = x + ancho;
                    if (cri.Length > 3)
                    {
                        cb.ShowTextAligned(0, cri.Substring(cri.Length - 4, 1), y, x, 90);

                    }
                    x = x + ancho;
                    if (cri.Length > 2)
                    {
                        cb.ShowTextAligned(0, cri.Substring(cri.Length - 3, 1), y, x, 90);

                    }
                    x = x + ancho;
                    if (cri.Length > 1)
                    {
                        cb.ShowTextAligned(0, cri.Substring(cri.Length - 2, 1), y, x, 90);

                    }
                    x = x + ancho;
                    if (cri.Length > 0)
                    {
                        cb.ShowTextAligned(0, cri.Substring(cri.Length - 1, 1), y, x, 90);

                    }





                    // After the ninth box, x is hx + 8 × 12.9 = hx + 103.2. Adding 130 and taking
                    // back 8 × ancho puts the next column's first box at exactly hx + 130, so
                    // column starts do not depend on ancho.
                    x = x + 130f;
                    x = x - ancho * 8f;




                    // cosi uses the same nine right-aligned boxes as cri.
                    if (cosi.Length > 8)
                    {

                        cb.ShowTextAligned(0, cosi.Substring(cosi.Length - 9, 1), y, x, 90);

                    }

                    x = x + ancho;
                    if (cosi.Length > 7)
                    {

                        cb.ShowTextAligned(0, cosi.Substring(cosi.Length - 8, 1), y, x, 90);

                    }

                    x = x + ancho;
                    if (cosi.Length > 6)
                    {

                        cb.ShowTextAligned(0, cosi.Substring(cosi.Length - 7, 1), y, x, 90);

                    }
                    x = x + ancho;
                    if (cosi.Length > 5)
                    {

                        cb.ShowTextAligned(0, cosi.Substring(cosi.Length - 6, 1), y, x, 90);

                    }

                    x = x + ancho;
                    if (cosi.Length > 4)
                    {

                        cb.ShowTextAligned(0, cosi.Substring(cosi.Length - 5, 1), y, x, 90);

                    }

                    x = x + ancho;
                    if (cosi.Length > 3)
                    {

                        cb.ShowTextAligned(0, cosi.Substring(cosi.Length - 4, 1), y, x, 90);

                    }
                    x = x + ancho;
                    if (cosi.Length > 2)
                    {

                        cb.ShowTextAligned(0, cosi.Substring(cosi.Length - 3, 1), y, x, 90);

                    }
                    x = x + ancho;
                    if (cosi.Length > 1)
                    {

                        cb.ShowTextAligned(0, cosi.Substring(cosi.Length - 2, 1), y, x, 90);

                    }
                    x = x + ancho;
                    if (cosi.Length > 0)
                    {

                        cb.ShowTextAligned(0, cosi.Substring(cosi.Length - 1, 1), y, x, 90);

                    }


                    // cosi ends at hx + 130 + 103.2, so this step puts col's first box at hx +
                    // 260.
                    x = x + 130f;
                    x = x - ancho * 8f;





                    // col has only five boxes, so a longer value shows only its last five
                    // characters.
                    if (col.Length > 4)
                    {

                        cb.ShowTextAligned(0, col.Substring(col.Length - 5, 1), y, x, 90);

                    }

                    x = x + ancho;
                    if (col.Length > 3)
                    {

                        cb.ShowTextAligned(0, col.Substring(col.Length - 4, 1), y, x, 90);

                    }

                    x = x + ancho;
                    if (col.Length > 2)
                    {

                        cb.ShowTextAligned(0, col.Substring(col.Length - 3, 1), y, x, 90);

                    }

                    x = x + ancho;
                    if (col.Length > 1)
                    {

                        cb.ShowTextAligned(0, col.Substring(col.Length - 2, 1), y, x, 90);

                    }
                    x = x + ancho;
                    if (col.Length > 0)
                    {

                        cb.ShowTextAligned(0, col.Substring(col.Length - 1, 1), y, x, 90);

                    }



                    // col ended at hx + 260 + 4 × 12.9; adding 78.5 and removing 4 × ancho starts
                    // cri1 at hx + 338.5.
                    x = x + 78.5f;
                    x = x - ancho * 4f;


                    if (cri1.Length > 8)
                    {

                        cb.ShowTextAligned(0, cri1.Substring(cri1.Length - 9, 1), y, x, 90);

                    }

                    x = x + ancho;
                    if (cri1.Length > 7)
                    {

                        cb.ShowTextAligned(0, cri1.Substring(cri1.Length - 8, 1), y, x, 90);

                    }

                    x = x + ancho;
                    if (cri1.Length > 6)
                    {

                        cb.ShowTextAligned(0, cri1.Substring(cri1.Length - 7, 1), y, x, 90);

                    }
                    x = x + ancho;
                    if (cri1.Length > 5)
                    {

                        cb.ShowTextAligned(0, cri1.Substring(cri1.Length - 6, 1), y, x, 90);

                    }
                    x = x + ancho;
                    if (cri1.Length > 4)
                    {

                        cb.ShowTextAligned(0, cri1.Substring(cri1.Length - 5, 1), y, x, 90);

                    }
                    x = x + ancho;
                    if (cri1.Length > 3)
                    {

                        cb.ShowTextAligned(0, cri1.Substring(cri1.Length - 4, 1), y, x, 90);

                    }
                    x = x + ancho;
                    if (cri1.Length > 2)
                    {

                        cb.ShowTextAligned(0, cri1.Substring(cri1.Length - 3, 1), y, x, 90);

                    }
                    x = x + ancho;
                    if (cri1.Length > 1)
                    {

                        cb.ShowTextAligned(0, cri1.Substring(cri1.Length - 2, 1), y, x, 90);

                    }
                    x = x + ancho;
                    if (cri1.Length > 0)
                    {

                        cb.ShowTextAligned(0, cri1.Substring(cri1.Length - 1, 1), y, x, 90);

                    }





                    // cri1 ended eight steps in, so this moves to hx + 338.5 + 129 = hx + 467.5
                    // for col1.
                    x = x + 129f;
                    x = x - ancho * 8f;

                    // col1 has three boxes and is shown exactly as read from datas.
                    if (col1.Length > 2)
                    {

                        cb.ShowTextAligned(0, col1.Substring(col1.Length - 3, 1), y, x, 90);

                    }

                    x = x + ancho;
                    if (col1.Length > 1)
                    {

                        cb.ShowTextAligned(0, col1.Substring(col1.Length - 2, 1), y, x, 90);

                    }

                    x = x + ancho;
                    if (col1.Length > 0)
                    {

                        cb.ShowTextAligned(0, col1.Substring(col1.Length - 1, 1), y, x, 90);

                    }



                    // col1 ended two steps in, so this puts ts's first box at hx + 467.5 + 40.5 =
                    // hx + 508.
                    x = x - ancho * 2f;
                    x = x + 40.5f;

                    // ts has ten boxes, the only column with a tenth.
                    if (ts.Length > 9)
                    {

                        cb.ShowTextAligned(0, ts.Substring(ts.Length - 10, 1), y, x, 90);

                    }

                    x = x + ancho;
                    if (ts.Length > 8)
                    {

                        cb.ShowTextAligned(0, ts.Substring(ts.Length - 9, 1), y, x, 90);

                    }

                    x = x + ancho;
                    if (ts.Length > 7)
                    {

                        cb.ShowTextAligned(0, ts.Substring(ts.Length - 8, 1), y, x, 90);

                    }

                    x = x + ancho;
                    if (ts.Length > 6)
                    {

                        cb.ShowTextAligned(0, ts.Substring(ts.Length - 7, 1), y, x, 90);

                    }

                    x = x + ancho;
                    if (ts.Length > 5)
                    {

                        cb.ShowTextAligned(0, ts.Substring(ts.Length - 6, 1), y, x, 90);

                    }

                    x = x + ancho;
                    if (ts.Length > 4)
                    {

                        cb.ShowTextAligned(0, ts.Substring(ts.Length - 5, 1), y, x, 90);

                    }

                    x = x + ancho;
                    if (ts.Length > 3)
                    {

                        cb.ShowTextAligned(0, ts.Substring(ts.Length - 4, 1), y, x, 90);

                    }

                    x = x + ancho;
                    if (ts.Length > 2)
                    {

                        cb.ShowTextAligned(0, ts.Substring(ts.Length - 3, 1), y, x, 90);

                    }


                    // An extra 5 points before the last two boxes sets the final two characters
                    // apart from the rest: for "123456", "1234" fills boxes 5 to 8 and "56" sits
                    // after the gap in boxes 9 and 10.
                    x = x + ancho + 5f;
                    if (ts.Length > 1)
                    {

                        cb.ShowTextAligned(0, ts.Substring(ts.Length - 2, 1), y, x, 90);

                    }

                    x = x + ancho;
                    if (ts.Length > 0)
                    {

                        cb.ShowTextAligned(0, ts.Substring(ts.Length - 1, 1), y, x, 90);

                    }
                    // Each row moves 12.9 + 7 = 19.9 points to the right on the page, so the first
                    // and sixteenth rows are 15 × 19.9 = 298.5 points apart.
                    y = y + ancho + 7f;
                }



                // The company line is drawn in 6-point text, right-aligned, at a position taken
                // from the page size kept in cmbx and cmby rather than from the row cursors.
                cb.SetFontAndSize(TxFont, 6);

                cb.ShowTextAligned(2, cauto.Company, cmbx - 30, cmby - 400, 90);

                // Closes the text block opened before the two-character value; each watermark
                // below opens its own.
                cb.EndText();
                // Setting datasalidasyactivado here is what keeps the VOID mark below off a
                // student-licence page, so these two blocks must stay in this order.
                if (Vercionestudiantyl == true)
                {
                    datasalidasyactivado = true;
                    cb.SetFontAndSize(LetraBarCode, 17);
                    cb.BeginText();
                    // The same line is drawn twice, 200 points apart horizontally, right-aligned
                    // in 17-point Courier.
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", cmbx - 420, cmby - 52, 90);
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", cmbx - 220, cmby - 52, 90);
                    cb.EndText();
                }
                // When datasalidasyactivado is false, a 170-point "VOID" is drawn across the form;
                // when it is true, whether set by the caller or by the block above, no mark is
                // drawn.
                if (datasalidasyactivado == false)
                {
                    cb.SetFontAndSize(TxFont, 170);
                    cb.BeginText();
                    cb.ShowTextAligned(2, "VOID", cmbx - 20, cmby - 352, 90);
                    cb.EndText();
                }
                // Close completes the document. An exception before this point skips it, and the
                // catch then only closes the stream.
                document.Close();



                return true;

            }
            catch (Exception ex)
            {

                // Any exception, such as an index outside heding or datas or a file that cannot be
                // created, is passed by message to cau.trampa with code 1 and becomes a false
                // result; it is not rethrown.
                Cautom cau = new Cautom();
                cau.trampa(1, ".errror " + ex.Message);
                // salida is still null if the failure came before the output file was opened,
                // hence the check.
                if (salida != null) salida.Close();
                return false;

            }


        }


    }
}
