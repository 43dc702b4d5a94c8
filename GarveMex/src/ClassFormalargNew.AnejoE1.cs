/*
 * Builds one tax-return annex page and its detail schedules on a shared PdfWriter and Document.
 * anejoE1 reads three record lists, one per annex category, keeps only the records whose three key
 * fields match the requested taxpayer, record number and annex, and sums their amounts. It then
 * lays page 31 of the caller's template as the page background and prints the header, the
 * per-category lines and a grand total. It stamps the status marks and calls anejo18 for each
 * category with a positive sum. anejo17 prints up to fifteen matching records per landscape page
 * from an embedded template.
 */
using System;
using System.Reflection;
using iTextSharp.text;
using iTextSharp.text.pdf;

namespace GarveMex
{
    public partial class ClassFormalargNew
    {

        /// <summary>
        /// Returns the same Document it is given, after adding the annex page and any detail pages.
        /// heding carries the header texts by fixed index (12–16, 21–24, 28, 29, 38, 200). tIp == 1
        /// moves some fields by a few points. cb and writer must belong to document, and reader
        /// must hold the annex template page. On any exception the error is passed to c.trampa and
        /// the document is returned as it stands, so pages already written stay in the output.
        /// </summary>
        public Document anejoE1(string[] heding, Document document, PdfContentByte cb, automlib.Efiledataextra ef, PdfWriter writer,
            PdfReader reader, int tIp, string contribullente,
            string numeroderecordenjklm, string anejoqueletocajklm, Rectangle psize, int numerosecuenciaE)
        {
            try
            {

                // Standard Type1 font names with the encoding argument and false for embedding; f
                // (Helvetica-Bold) carries almost all text, and g (Courier, CP1250) is used only
                // for the e-filed stamp.
                BaseFont h = BaseFont.CreateFont("Courier", BaseFont.CP1252, false);
                BaseFont i = BaseFont.CreateFont("Courier-Bold", BaseFont.CP1252, false);
                BaseFont f = BaseFont.CreateFont("Helvetica-Bold", BaseFont.CP1252, false);
                BaseFont g = BaseFont.CreateFont("Courier", BaseFont.CP1250, false);

                // Page-top reference; the status marks are placed at altop minus an offset, e.g.
                // 762 - 652 = 110.
                float altop = 762;
                // Index 1–3 holds the summed amounts of categories 1–3; index 0 is not used.
                // dato18check holds the two extra columns of categories 2 and 3 in slots 1–4.
                long[] dato18 = new long[10];
                long[] dato18check = new long[10];



                // Each list comes from the clien value with "1", "2" or "3" placed before
                // dt.AnejoE1, giving one flat string array per category; a null result skips that
                // category and leaves its sums at zero.
                string[] cadenadinamica12 = c.BinRecordLectorI(clien + "1" + dt.AnejoE1, Servidor);
                string[] cadenadinamica13 = c.BinRecordLectorI(clien + "2" + dt.AnejoE1, Servidor);
                string[] largekklter = c.BinRecordLectorI(clien + "3" + dt.AnejoE1, Servidor);


                if (cadenadinamica12 != null)
                {
                    for (int p = 0; p < cadenadinamica12.Length; p++)
                    {
                        // A slot equal to dt.DSP starts a record, and its fields are read at fixed
                        // offsets after it: +11, +12 and +13 are the keys and +8 is the amount.
                        if (cadenadinamica12[p].ToString() == dt.DSP)
                        {
                            // r counts matching keys, and only a record where all three match (r
                            // == 3) is summed. For example, the right taxpayer and record number
                            // under a different annex gives r = 2 and is skipped.
                            int r = 0;
                            if (contribullente == cadenadinamica12[p + 12])
                            {
                                r++;
                            }

                            if (numeroderecordenjklm == cadenadinamica12[p + 11])
                            {
                                r++;
                            }

                            if (anejoqueletocajklm == cadenadinamica12[p + 13])
                            {
                                r++;
                            }
                            if (r == 3)
                            {
                                // Category 1 contributes only its +8 amount; it has no extra
                                // columns on the page.
                                dato18[1] += c.tranformacadealong(cadenadinamica12[p + 8]);

                            }
                        }
                    }
                }


                if (cadenadinamica13 != null)
                {
                    for (int p = 0; p < cadenadinamica13.Length; p++)
                    {
                        if (cadenadinamica13[p].ToString() == dt.DSP)
                        {
                            int r = 0;
                            if (contribullente == cadenadinamica13[p + 12])
                            {
                                r++;
                            }

                            if (numeroderecordenjklm == cadenadinamica13[p + 11])
                            {
                                r++;
                            }

                            if (anejoqueletocajklm == cadenadinamica13[p + 13])
                            {
                                r++;
                            }
                            if (r == 3)
                            {
                                // Categories 2 and 3 also total the +4 and +6 fields, which are
                                // printed at x 290 and 380 on their lines.
                                dato18check[1] += c.tranformacadealong(cadenadinamica13[p + 4]);
                                dato18check[2] += c.tranformacadealong(cadenadinamica13[p + 6]);
                                dato18[2] += c.tranformacadealong(cadenadinamica13[p + 8]);

                            }
                        }
                    }
                }

                if (largekklter != null)
                {
                    for (int p = 0; p < largekklter.Length; p++)
                    {
                        if (largekklter[p].ToString() == dt.DSP)
                        {
                            int r = 0;
                            if (contribullente == largekklter[p + 12])
                            {
                                r++;
                            }

                            if (numeroderecordenjklm == largekklter[p + 11])
                            {
                                r++;
                            }

                            if (anejoqueletocajklm == largekklter[p + 13])
                            {
                                r++;
                            }
                            if (r == 3)
                            {
                                dato18check[3] += c.tranformacadealong(largekklter[p + 4]);
                                dato18check[4] += c.tranformacadealong(largekklter[p + 6]);
                                dato18[3] += c.tranformacadealong(largekklter[p + 8]);
                            }

                        }
                    }
                }


                // Coordinates are PDF points from the bottom-left corner; most of these start
                // values are overwritten before use.
                float x, y, xhoriz, whoriz, xorgh, bigw, altpag;

                x = 612f;
                y = 792;
                xhoriz = 612f;
                whoriz = 792f;
                xorgh = 12.1f;
                bigw = 792f;
                altpag = 612f;
                // The annex background is page 31 of reader for both tIp values.
                int po = 31;
                if (tIp == 1)
                {
                    po = 31;
                }

                // The page size is set before NewPage so the new page takes psize; anejo17
                // switches to landscape, so the size has to be set again here and at the end.
                document.SetPageSize(psize);
                document.NewPage();
                var page10 = writer.GetImportedPage(reader, po);
                // The imported page is laid at the origin as the background, and all later text is
                // drawn over it.
                cb.AddTemplate(page10, 0, 0);
                // The header row sits at y = 713 and altpag moves right along it. With tIp other
                // than 1 the fields fall at x 239, 269, 313, 368, 393 (period end, drawn 3 points
                // left) and 441, with the sequence number at 541. With tIp == 1 they fall at 248,
                // 269, 304, 379, 395, 434 and 534.
                y = 713;
                altpag = 239;


                cb.BeginText();
                cb.SetFontAndSize(f, (float)6);
                if (tIp == 1)
                {
                    altpag += 9;
                }
                cb.ShowTextAligned(0, heding[12], altpag, y, 0);
                altpag += 30;
                if (tIp == 1)
                {
                    altpag -= 9;
                }
                string fechapara = "";

                if (heding[200] == "1")
                {
                    fechapara = heding[13];

                }


                // The period start always comes from heding[13] and is blanked only when basio is
                // set.
                fechapara = heding[13];

                if (basio)
                {
                    fechapara = "";
                }

                cb.ShowTextAligned(0, fechapara, altpag, y, 0);

                altpag += 44;
                if (tIp == 1)
                {
                    altpag -= 9;
                }
                cb.ShowTextAligned(0, heding[14], altpag, y, 0);

                if (tIp == 1)
                {
                    altpag += 20;
                }
                altpag += 55;
                cb.ShowTextAligned(0, heding[21], altpag, y, 0);
                if (tIp == 1)
                {
                    altpag -= 9;
                }
                altpag += 28;


                // The period end defaults to the literal "diciembre". It is replaced by heding[16]
                // when heding[38] or heding[200] is "1", and blanked when basio is set.
                fechapara = "diciembre";

                if (heding[38] == "1")
                {
                    fechapara = heding[16];

                }

                if (heding[200] == "1")
                {
                    fechapara = heding[16];
                }

                if (basio)
                {
                    fechapara = "";
                }

                cb.ShowTextAligned(0, fechapara, altpag - 3, y, 0);
                altpag += 45;
                if (tIp == 1)
                {
                    altpag -= 9;
                }
                cb.ShowTextAligned(0, heding[15], altpag, y, 0);
                // numerosecuenciaE is printed 100 points right of heding[15] on the same header
                // row.
                cb.ShowTextAligned(0, numerosecuenciaE.ToString(), altpag + 100, y, 0);
                // Setting the 9-point size before EndText carries it over to the next text block,
                // so the taxpayer line prints at 9 points.
                cb.SetFontAndSize(f, (float)9);
                cb.EndText();
                xhoriz = 42;
                whoriz = 682;

                cb.BeginText();
                if (tIp == 1)
                {
                    whoriz += 3;

                }
                // The name line joins heding[24], [23], [22] and [29] with double spaces at (42,
                // 682), or 685 when tIp == 1; heding[28] goes 430 points further right.
                cb.ShowTextAligned(0, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29], xhoriz, whoriz, 0);
                xhoriz += 430;
                cb.ShowTextAligned(0, heding[28], xhoriz, whoriz, 0);

                cb.SetFontAndSize(f, (float)7.5);
                whoriz = 605;
                // The line step becomes 12.1 + 7 = 19.1. For example, 5 steps = 95.5 points, 2.2
                // steps = 42.02 and 2.5 steps = 47.75.
                xorgh += 7;
                float base3 = 32;
                float base2 = 175;
                float base1 = 125;
                float base0 = 95;
                float baseDias = 15;
                // base5, the anchor for the amount column, is 32 + 175 + 125 + 95 + 15 + 130 =
                // 572.
                float base6 = 130;

                // Only the +5 on whoriz moves anything for tIp == 1; the other additions are zero.
                if (tIp == 1)
                {
                    whoriz += 5;
                    base2 += 0;
                    base1 += 0;
                    base0 -= 0;
                    baseDias += 0;
                }

                float base5;



                // Category 1 line: its sum goes at y 605, and again 95.5 points lower at 509.5.
                // "Ver Detalle 18" is printed at x 32 only when the sum is positive, pointing to
                // the detail page added at the end.
                var cex = dato18[1];
                x = base3;
                if (cex > 0)
                {

                    cb.ShowTextAligned(0, "Ver Detalle 18", x, whoriz, 0);

                }
                x += base2;
                x += base1;
                x += base0;
                x += baseDias;
                x += base6;
                base5 = x;
                x = base3;

                cb.ShowTextAligned(2, c.quitarcentabosSolamente(cex.ToString()), base5, whoriz, 0);


                // Each category's amount is repeated five steps lower, matching a second box for
                // the same value on the template.
                whoriz -= (xorgh * 5);
                cb.ShowTextAligned(2, c.quitarcentabosSolamente(cex.ToString()), base5, whoriz, 0);

                whoriz -= (xorgh * 2.2f);

                // Category 2 line at about 467.5 (605 - 95.5 - 42.02), with its two extra totals
                // at x 290 and 380.
                cex = dato18[2];
                if (cex > 0)
                {
                    cb.ShowTextAligned(0, "Ver Detalle 18", x, whoriz, 0);
                }


                cb.ShowTextAligned(2, c.quitarcentabosSolamente(dato18check[1].ToString()), 290, whoriz, 0);
                cb.ShowTextAligned(2, c.quitarcentabosSolamente(dato18check[2].ToString()), 380, whoriz, 0);
                cb.ShowTextAligned(2, c.quitarcentabosSolamente(cex.ToString()), base5, whoriz, 0);



                whoriz -= (xorgh * 5);
                cb.ShowTextAligned(2, c.quitarcentabosSolamente(cex.ToString()), base5, whoriz, 0);
                whoriz -= (xorgh * 2.5f);

                // Category 3 line at about 324.2, with its repeat at about 228.7. A positive sum
                // also prints an X 6 points left of the amount column, 27 points above the line.
                cex = dato18[3];
                if (cex > 0)
                {
                    cb.ShowTextAligned(0, "Ver Detalle 18", x, whoriz, 0);
                    cb.ShowTextAligned(0, "X", base5 - 6, whoriz + 27, 0);
                }

                cb.ShowTextAligned(2, c.quitarcentabosSolamente(dato18check[3].ToString()), 290, whoriz, 0);
                cb.ShowTextAligned(2, c.quitarcentabosSolamente(dato18check[4].ToString()), 380, whoriz, 0);
                cb.ShowTextAligned(2, c.quitarcentabosSolamente(cex.ToString()), base5, whoriz, 0);




                // The category 3 amount is drawn twice at the same point before the repeat.
                cb.ShowTextAligned(2, c.quitarcentabosSolamente(cex.ToString()), base5, whoriz, 0);
                whoriz -= (xorgh * 5);
                cb.ShowTextAligned(2, c.quitarcentabosSolamente(cex.ToString()), base5, whoriz, 0);


                // The grand total of the three categories goes 1.2 steps below (about 205.8 from
                // the 605 start). Unlike the other amounts, it is printed straight from the long
                // without c.quitarcentabosSolamente.
                whoriz -= (xorgh * 1.2f);
                cex = dato18[1];
                cex += dato18[2];
                cex += dato18[3];
                cb.ShowTextAligned(2, cex.ToString(), base5, whoriz, 0);


                cb.SetFontAndSize(f, (float)6);


                // EfileConfirmado == 2 prints a rotated (90 degree) e-filed stamp at x 300 and the
                // confirmation number along the bottom edge at (40, 6).
                if (ef.EfileConfirmado == 2)
                {
                    cb.SetFontAndSize(g, (float)17);
                    cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 300, 652, 90);
                    cb.SetFontAndSize(g, (float)10);
                    cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 40, 6, 0);
                }

                // The three mark blocks are tested independently, so more than one can print on
                // the same page. The first set lands at y 110, 262, 362, 510 and 662.
                if (datasalidasyactivado == false)
                {
                    cb.SetFontAndSize(f, (float)15);

                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, altop - 652, 0);

                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, altop - 500, 0);

                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, altop - 400, 0);

                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, altop - 252, 0);

                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, altop - 100, 0);

                }
                // The Borrador set uses shorter text and sits 20 points higher (y 140, 282, 382,
                // 530, 682), so it does not overprint the first set.
                if (Borrador == true)
                {
                    cb.SetFontAndSize(f, (float)15);

                    cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, altop - 622, 0);

                    cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, altop - 480, 0);

                    cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, altop - 380, 0);

                    cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, altop - 232, 0);

                    cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, altop - 80, 0);

                }


                // The pending-e-filing mark prints only when datasalidasyactivado is true and
                // EfileConfirmado is 0, at the same heights as the first set.
                if (datasalidasyactivado == true && ef.EfileConfirmado == 0)
                {
                    cb.SetFontAndSize(f, (float)15);
                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, altop - 652, 0);

                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, altop - 500, 0);

                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, altop - 400, 0);

                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, altop - 252, 0);

                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, altop - 100, 0);

                }
                cb.EndText();


                // A detail schedule is added only for a category with a positive sum. Each call
                // gets the whole record list of its category and a tipodep of "1", "2" or "3", and
                // its returned Document replaces the current one.
                if (dato18[1] > 0)
                {
                    document = anejo18(heding, document, cb, ef, writer, tIp, contribullente, numeroderecordenjklm, anejoqueletocajklm, psize, cadenadinamica12, "1", numerosecuenciaE);
                }

                if (dato18[2] > 0)
                {
                    document = anejo18(heding, document, cb, ef, writer, tIp, contribullente, numeroderecordenjklm, anejoqueletocajklm, psize, cadenadinamica13, "2", numerosecuenciaE);
                }

                if (dato18[3] > 0)
                {
                    document = anejo18(heding, document, cb, ef, writer, tIp, contribullente, numeroderecordenjklm, anejoqueletocajklm, psize, largekklter, "3", numerosecuenciaE);
                }


                // anejo17 sets a 792 x 612 landscape size, so psize is restored here for whatever
                // page the caller adds next.
                document.SetPageSize(psize);
                return document;
            }
            catch (Exception E)
            {
                c.trampa(1, E.Message + ".errror  creando d1");
                return document;
            }
        }



        /// <summary>
        /// Prints the detail schedule of one record list on landscape pages of 15 rows each.
        /// tipodep ("1" to "5") picks which type row of the page gets the X, the sequence number
        /// and the two keys. Returns the same document, including after an error, which is passed
        /// to c.trampa. Nothing is added when no record matches.
        /// </summary>
        private Document anejo17(string[] heding, Document document, PdfContentByte cb, automlib.Efiledataextra ef, PdfWriter writer, int tIp, string contribullente, string numeroderecordenjklm, string anejoqueletocajklm, Rectangle psize, string[] cadenadinamica1, string tipodep, int numerosecuenciaE)
        {

            try
            {

                Assembly ass = System.Reflection.Assembly.GetExecutingAssembly();

                // The template is an embedded resource of this assembly, with a second resource
                // used when tIp == 1; page 13 of it is the schedule background.
                string ao = "GarveMex.planillreg.Detalle1a7.pdf";
                if (tIp == 1)
                {
                    ao = "GarveMex.planillreg.Detalle1a7Englis.pdf";
                }


                PdfReader lr;
                lr = new PdfReader(ass.GetManifestResourceStream(ao));


                int m = 0;
                int qtydat18;

                int numrel = 0;
                // The first pass only counts matching records (numrel), using the same dt.DSP
                // start marker and three-key test as anejoE1.
                for (int p = 0; p < cadenadinamica1.Length; p++)
                {
                    if (cadenadinamica1[p].ToString() == dt.DSP)
                    {
                        int r = 0;
                        if (contribullente == cadenadinamica1[p + 12])
                        {
                            r++;
                        }

                        if (numeroderecordenjklm == cadenadinamica1[p + 11])
                        {
                            r++;
                        }

                        if (anejoqueletocajklm == cadenadinamica1[p + 13])
                        {
                            r++;
                        }
                        if (r == 3)
                        {
                            numrel++;
                        }
                    }
                }

                // qtydat18 is the page count at 15 rows each, with no cap. For example, numrel 15
                // gives 1, 16 gives 2, 31 gives 3 and 80 gives 6.
                qtydat18 = 1;


                if (numrel > 15)
                {
                    qtydat18 = 2;
                }

                if (numrel > 30)
                {
                    qtydat18 = 3;
                }

                if (numrel > 45)
                {
                    qtydat18 = 4;
                }

                if (numrel > 60)
                {
                    qtydat18 = 5;
                }

                if (numrel > 75)
                {
                    qtydat18 = (numrel + 14) / 15;
                }

                if (numrel > 0)
                {
                    // The schedule is printed in landscape, 792 wide and 612 high.
                    Rectangle page52 = new Rectangle(0, 0, 792, 612);
                    document.SetPageSize(page52);

                    float x, y, xhoriz, whoriz, xorgh, bigw, base1, changest;
                    changest = 20;
                    bigw = 780f;
                    x = changest;
                    base1 = bigw;
                    float xbase = changest;
                    float bigwbase = bigw;
                    float xorghbase = 11;
                    float whorizbase = bigw;
                    float xhorizbase = changest;

                    // Column x positions: description at 56 (left-anchored), then amounts anchored
                    // at 250, 380, 495, 585 and 756; slots 6–11 are not used.
                    float[] forlineto1a8 = new float[12];

                    BaseFont h = BaseFont.CreateFont("Courier", BaseFont.CP1252, false);
                    BaseFont i = BaseFont.CreateFont("Courier-Bold", BaseFont.CP1252, false);
                    BaseFont g = BaseFont.CreateFont("Helvetica-Bold", BaseFont.CP1252, false);

                    BaseFont f = BaseFont.CreateFont("Helvetica", BaseFont.CP1252, false);
                    bool newpageAfter = false;
                    // Each pass prints one page. m keeps the index where the previous page
                    // stopped, so the next page resumes with the first record that did not fit.
                    do
                    {
                        document.NewPage();
                        // The template page is added as an image at the origin. It is rotated 270
                        // degrees except when tIp == 1, where the page is used as it is.
                        Image jpgt111 = Image.GetInstance(writer.GetImportedPage(lr, 13));
                        if (tIp == 1)
                        {
                            jpgt111.RotationDegrees = 0;
                        }
                        else
                        {
                            jpgt111.RotationDegrees = 270;
                        }
                        jpgt111.ScalePercent(100.0F);
                        jpgt111.SetAbsolutePosition(0, 0);
                        jpgt111.Border = 0;
                        jpgt111.Border = Rectangle.LEFT_BORDER | Rectangle.RIGHT_BORDER |
                                      Rectangle.TOP_BORDER | Rectangle.BOTTOM_BORDER;
                        jpgt111.BorderWidth = 1;
                        document.Add(jpgt111);




                        cb.BeginText();
                        cb.SetFontAndSize(g, (float)6);
                        // Header row at y = 515 starting at x 299 (315 when tIp == 1), with fields
                        // spaced roughly as on the annex page.
                        y = 515;

                        x = 299;
                        if (tIp == 1)
                        {
                            x += 16;
                        }


                        string fechapara = "";
                        cb.ShowTextAligned(0, heding[12], x, y, 0);

                        x += 50;
                        if (tIp == 1)
                        {
                            x -= 7;
                        }
                        fechapara = "enero";

                        // The period start always comes from heding[13], or is blank when basio is
                        // set.
                        fechapara = heding[13];

                        if (basio)
                        {
                            fechapara = "";
                        }
                        cb.ShowTextAligned(0, fechapara, x, y, 0);

                        x += 62;
                        if (tIp == 1)
                        {
                            x -= 14;
                        }

                        cb.ShowTextAligned(0, heding[14], x, y, 0);

                        x += 80;
                        if (tIp == 1)
                        {
                            x += 6;
                        }
                        cb.ShowTextAligned(0, heding[21], x, y, 0);

                        x += 60;
                        fechapara = "diciembre";
                        // Here only heding[38] == "1" swaps the default "diciembre" for
                        // heding[16].
                        if (heding[38] == "1")
                        {
                            fechapara = heding[16];

                        }

                        if (basio)
                        {
                            fechapara = "";
                        }
                        cb.ShowTextAligned(0, fechapara, x - 3, y, 0);
                        x += 60;
                        cb.ShowTextAligned(0, heding[15], x, y, 0);


                        cb.SetFontAndSize(g, (float)9);
                        cb.EndText();
                        xhoriz = 165;
                        whoriz = 490;
                        cb.BeginText();
                        // With basio set, the name, the type row and all record rows are skipped,
                        // and the page keeps only the header, the background and the marks.
                        if (basio == false)
                        {
                            cb.ShowTextAligned(0, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29], xhoriz, whoriz, 0);
                            whoriz -= 20;
                            cb.ShowTextAligned(0, heding[28], xhoriz, whoriz, 0);
                            cb.SetFontAndSize(g, (float)8);

                            whoriz = 427;
                            xhoriz = 56 - 0;
                            // Type rows are at y 427, 409, 392, 376 and 360 for tipodep "1" to
                            // "5"; only the matching row is filled. Rows 4 and 5 place the keys
                            // farther left (241/237 and 290).
                            if (tipodep == "1")
                            {
                                cb.ShowTextAligned(0, "X", xhoriz - 2, whoriz, 0);
                                cb.ShowTextAligned(0, numerosecuenciaE.ToString(), 120 - 0, whoriz, 0);
                                cb.ShowTextAligned(0, anejoqueletocajklm, 275 - 0, whoriz, 0);
                                cb.ShowTextAligned(0, numeroderecordenjklm, 315 - 0, whoriz, 0);
                            }

                            whoriz -= 18;
                            if (tipodep == "2")
                            {
                                cb.ShowTextAligned(0, "X", xhoriz - 2, whoriz, 0);
                                cb.ShowTextAligned(0, numerosecuenciaE.ToString(), 120 - 0, whoriz, 0);
                                cb.ShowTextAligned(0, anejoqueletocajklm, 275 - 0, whoriz, 0);
                                cb.ShowTextAligned(0, numeroderecordenjklm, 315 - 0, whoriz, 0);
                            }
                            whoriz -= 17;
                            if (tipodep == "3")
                            {
                                cb.ShowTextAligned(0, "X", xhoriz - 2, whoriz, 0);
                                cb.ShowTextAligned(0, numerosecuenciaE.ToString(), 120 - 0, whoriz, 0);
                                cb.ShowTextAligned(0, anejoqueletocajklm, 277 - 0, whoriz, 0);
                                cb.ShowTextAligned(0, numeroderecordenjklm, 315 - 0, whoriz, 0);
                            }
                            whoriz -= 16;
                            if (tipodep == "4")
                            {
                                cb.ShowTextAligned(0, "X", xhoriz - 2, whoriz, 0);
                                cb.ShowTextAligned(0, numerosecuenciaE.ToString(), 120 - 0, whoriz, 0);
                                cb.ShowTextAligned(0, anejoqueletocajklm, 241 - 0, whoriz, 0);
                                cb.ShowTextAligned(0, numeroderecordenjklm, 290 - 0, whoriz, 0);
                            }
                            whoriz -= 16;
                            if (tipodep == "5")
                            {
                                cb.ShowTextAligned(0, "X", xhoriz - 2, whoriz, 0);
                                cb.ShowTextAligned(0, numerosecuenciaE.ToString(), 120 - 0, whoriz, 0);
                                cb.ShowTextAligned(0, anejoqueletocajklm, 237 - 0, whoriz + 1, 0);
                                cb.ShowTextAligned(0, numeroderecordenjklm, 290 - 0, whoriz, 0);
                            }


                            cb.SetFontAndSize(g, (float)7);
                            // Record rows start at y 283 and step down 13.1, so the fifteenth row
                            // is at 283 - 14 × 13.1 = 99.6, above the totals at 61.
                            whoriz = 283;
                            xorgh = 13.1f;

                            forlineto1a8[0] = 56;
                            forlineto1a8[1] = 250;
                            forlineto1a8[2] = 380;
                            forlineto1a8[3] = 495;
                            forlineto1a8[4] = 585;
                            forlineto1a8[5] = 756;

                            // Totals are declared inside the loop, so each page shows the sum of
                            // only its own rows.
                            long totsum4 = 0, totsum8 = 0;

                            int contcont10 = 0;

                            for (int p = m; p < cadenadinamica1.Length; p++)
                            {

                                // m follows p on every step. When the sixteenth match is reached,
                                // the loop breaks with m on that record's start slot, so it is
                                // printed first on the next page.
                                m = p;
                                if (cadenadinamica1[p].ToString() == dt.DSP)
                                {
                                    int r = 0;
                                    if (contribullente == cadenadinamica1[p + 12])
                                    {
                                        r++;
                                    }

                                    if (numeroderecordenjklm == cadenadinamica1[p + 11])
                                    {
                                        r++;
                                    }

                                    if (anejoqueletocajklm == cadenadinamica1[p + 13])
                                    {
                                        r++;
                                    }
                                    if (r == 3)
                                    {
                                        // The limit is checked at each matching record, so a page
                                        // holds at most 15 rows (contcont10 0 to 14).
                                        if (contcont10 > 14)
                                        {
                                            break;
                                        }
                                        contcont10++;
                                        cb.ShowTextAligned(0, cadenadinamica1[p + 1], forlineto1a8[0], whoriz, 0);
                                        cb.ShowTextAligned(2, cadenadinamica1[p + 3].ToString(), forlineto1a8[1], whoriz, 0);
                                        cb.ShowTextAligned(2, cadenadinamica1[p + 4].ToString(), forlineto1a8[2], whoriz, 0);
                                        // totsum4 adds the +6 field, the one shown in column 3,
                                        // and totsum8 adds the +8 field shown in the last column.
                                        totsum4 += c.tranformacadealong(cadenadinamica1[p + 6].ToString());
                                        cb.ShowTextAligned(2, cadenadinamica1[p + 6].ToString(), forlineto1a8[3], whoriz, 0);
                                        cb.ShowTextAligned(2, cadenadinamica1[p + 7], forlineto1a8[4], whoriz, 0);
                                        cb.ShowTextAligned(2, cadenadinamica1[p + 8], forlineto1a8[5], whoriz, 0);
                                        totsum8 += c.tranformacadealong(cadenadinamica1[p + 8].ToString());
                                        whoriz -= xorgh;

                                    }
                                }

                            }


                            whoriz = 61;

                            cb.ShowTextAligned(2, totsum4.ToString(), forlineto1a8[3], whoriz, 0);
                            cb.ShowTextAligned(2, totsum8.ToString(), forlineto1a8[5], whoriz, 0);

                        }

                        cb.SetFontAndSize(g, (float)6);

                        if (ef.EfileConfirmado == 2)
                        {
                            // The e-filed stamp is drawn in gray, and the fill is set back to
                            // black so later text is not gray.
                            cb.SetColorFill(iTextSharp.text.Color.GRAY);
                            cb.SetFontAndSize(f, (float)12);
                            cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 360, 652, 90);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);


                            cb.SetFontAndSize(g, (float)7);
                            cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 40, 20, 0);
                        }


                        if (datasalidasyactivado == false)
                        {
                            cb.SetFontAndSize(g, (float)15);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 652, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 500, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 400, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 252, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 100, 0);

                        }

                        if (Borrador == true)
                        {
                            cb.SetFontAndSize(g, (float)15);
                            cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 622, 0);
                            cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 480, 0);
                            cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 380, 0);
                            cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 232, 0);
                            cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 80, 0);

                        }

                        if (datasalidasyactivado == true && ef.EfileConfirmado == 0)
                        {
                            cb.SetFontAndSize(g, (float)15);

                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 652, 0);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 500, 0);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 400, 0);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 252, 0);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 100, 0);

                        }
                        cb.EndText();

                        // Another page follows while m is not on the list's last slot; with basio
                        // set no row is scanned, so one page prints. The loop also ends once
                        // qtydat18 has already been counted down to zero at this check, so at most
                        // qtydat18 + 1 pages print.
                        newpageAfter = false;
                        if (!basio && m + 1 < cadenadinamica1.Length)
                        {
                            newpageAfter = true;
                        }
                        if (qtydat18 <= 0)
                        {
                            newpageAfter = false;
                        }
                        qtydat18--;
                    } while (newpageAfter);
                }



            }
            catch (Exception E)
            {
                c.trampa(1, E.Message + ".errror  creando d1");
                return document;

            }


            // The document is returned unchanged in size, still landscape. anejoE1 restores psize
            // after its calls.
            return document;
        }








    }
}
