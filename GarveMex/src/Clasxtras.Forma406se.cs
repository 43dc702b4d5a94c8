/*
 * Fills a two-page PDF form template embedded in the assembly with values from two string arrays,
 * and writes the result to Informat4806se.pdf under Direcion_Generar_pdf. forma406se scans datas
 * for elements equal to dt.DSP. Each match starts a record whose fields sit at fixed offsets after
 * that index, and each record appends a copy of template page 1 and page 2, with text drawn at
 * absolute coordinates on the writer's direct content. heding supplies shared header values and is
 * cloned for each copy, so trimming stays local. The members Vercionestudiantyl and
 * datasalidasyactivado choose between a rotated license watermark and a large VOID stamp, and any
 * exception is reported through Cautom.trampa and returns false.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using System.Reflection;
using System.IO;
using automlib;
using iTextSharp.text.pdf;
using System.IO.IsolatedStorage;

using iTextSharp.text;

namespace GarveMex
{
    public partial class Clasxtras
    {

        /// <summary>
        /// Returns true once the document is closed and false if any step throws. For every
        /// matching cont1, datas must reach index cont1 + 89 and heding must reach index 140;
        /// shorter arrays throw IndexOutOfRangeException, which the catch turns into false. Copies
        /// appear in the same order as their matches in datas.
        /// </summary>
        public bool forma406se(string[] datas, string[] heding, int tIp)
        {

            try
            {
                // The parameter is overwritten before it is read, so the value passed in never
                // chooses the template: the first resource name and the 50 by 20 box branch below
                // are the ones taken.
                tIp = 0;
                // The template is read from an embedded manifest resource, so the name must match
                // the full resource name in this assembly; an unmatched name gives a null stream
                // and the read fails into the catch.
                Assembly asm = Assembly.GetExecutingAssembly();

                string a487 = "GarveMex.clasescorp.infosocios.480620SE.pdf";
                if (tIp == 1)
                {
                    a487 = "GarveMex.clasescorp.infosocios.48060SEING.pdf";
                }

                PdfReader reader = new PdfReader(asm.GetManifestResourceStream(a487));
                int n = reader.NumberOfPages;

                // Page 1's size becomes the size of every output page, so imported pages placed at
                // 0,0 line up with the fixed coordinates used below. The 50-point margins do not
                // affect direct-content text, which is placed absolutely.
                iTextSharp.text.Rectangle psize = reader.GetPageSize(1);
                float width = psize.Width;
                float height = psize.Height;

                // This single instance formats every amount below through FormatNumeroComayCent.
                Cautom ctaX = new Cautom();

                float widthHeight = width;
                float heightwidth = height;
                float widthHeight2 = width;
                float heightwidth2 = height;
                
                float xt = heightwidth;
                float yt = widthHeight;

                // fontDsize is the unit for every vertical step: offsets are multiples of it, so
                // for example 2.6 times 12.1 moves down 31.46 points.
                float fontDsize = 12.1f;
                float c1 = heightwidth;
                float c2 = widthHeight;
                float c3 = widthHeight;
                float c4 = heightwidth;

                // The output path is kept in the pdf_generado member. FileMode.Create below
                // replaces any file already at that path.
                pdf_generado = Direcion_Generar_pdf + "Informat4806se.pdf";             
                  

                Document document = new Document(psize, 50f, 50f, 50f, 50f);               

                 PdfWriter writer = PdfWriter.GetInstance(document, new FileStream(this.pdf_generado, FileMode.Create));
                 document.Open();

                // All drawing goes to this one direct content, shared by both pages of every copy.
                // Text is written only between BeginText and EndText pairs.
                PdfContentByte cb = writer.DirectContent;
                // Each copy trims the header fields in its own copy of heding, so the
                // caller's array and the later copies keep the values as given.
                string[] hedingdado = heding;
                // A null datas skips the loop, so the document is opened and closed without any
                // copy drawn.
                if (datas != null)
                {
                    // Every index is tested, and a match at cont1 reads its fields as datas[cont1
                    // + k], so the element equal to dt.DSP marks the start of one record; for
                    // example, a match at index 10 takes the page-2 amounts from datas[63] to
                    // datas[72].
                    for (int cont1 = 0; cont1 < datas.Length; cont1++)
                    {
                        if (dt.DSP == datas[cont1])
                        {
                            heding = (string[])hedingdado.Clone();

                            // On the first copy nothing has been drawn yet, so iText does not add
                            // an empty page and the template lands on page 1; later copies start a
                            // new page here.
                            document.NewPage();
                            // Page 1 of the template is stamped as an unscaled background at the
                            // origin, and the fields below are drawn on top of it.
                            PdfImportedPage newPage = writer.GetImportedPage(reader, 1);
                            cb.AddTemplate(newPage, 0, 0);

                      

                            BaseFont bF;
                            BaseFont Courier;
                           

                            // Both are standard fonts created without embedding and created again
                            // for each copy. bF carries all form text and Courier only the license
                            // watermark.
                            bF = BaseFont.CreateFont("Helvetica-Bold", "Cp1252", false);
                            Courier = BaseFont.CreateFont("Courier", "Cp1250", false);

                            cb.BeginText();
                            cb.SetFontAndSize(bF, 7);

                            widthHeight = widthHeight2;
                            heightwidth = heightwidth2;
                            // Header row at y 687: heding[12], [13], [14], [21], [16] and [15] go
                            // at x 249, 279, 307, 353, 380 and 407, each step added to the
                            // previous x.
                            yt = 687;
                            xt = 249;
                            cb.ShowTextAligned(0, heding[12], xt, yt, 0);

                            xt = xt + 30;

                            cb.ShowTextAligned(0, heding[13], xt, yt, 0);

                            xt = (xt + 28);

                            if (heding[14].Length > 3)
                            {
                                // Strips the first two characters only when the value is longer
                                // than three, so "ABCD" prints "CD" and "ABC" prints unchanged.
                                // The result is written back into this copy's heding, not the
                                // caller's array.
                                heding[14] = heding[14].Remove(0, 2);
                            }
                            cb.ShowTextAligned(0, heding[14], xt, yt, 0);

                            xt = (xt + 46);

                            cb.ShowTextAligned(0, heding[21], xt, yt, 0);

                            xt = (xt + 27);

                            cb.ShowTextAligned(0, heding[16], xt, yt, 0);

                            xt = (xt + 27);

                            // Same trim rule as heding[14], applied to heding[15] before it prints
                            // at x 407.
                            if (heding[15].Length > 3)
                            {
                                heding[15] = heding[15].Remove(0, 2);
                            }
                            cb.ShowTextAligned(0, heding[15], xt, yt, 0);

                             

                                // Both variables were just reset to the page width and height, so
                                // this places the year 88 points below the top and, after the year
                                // call subtracts 10 more, 96 points left of the right edge; on a
                                // 612 by 792 page that is x 516, y 704.
                                heightwidth = (heightwidth - 88);
                                widthHeight = (widthHeight - 86);


                            // The text object must be closed before the rectangle path below,
                            // because path operators are not allowed inside BeginText and EndText.
                            cb.EndText();

                            float accx = width;
                            float accy = height;

                            if (tIp == 1)
                            {
                                accx = accx - 115;
                                accy = accy - 90;
                                accx += 286;
                                accy += 16.5F;
                                cb.Rectangle(accx, accy, 50, 30);
                                cb.SetColorFill(iTextSharp.text.Color.WHITE);

                            }
                            else
                            {
                                // The 50 by 20 box spans x from width-115 to width-65 and y from
                                // height-90 to height-70. It contains the year drawn next at x
                                // width-96, y height-88, so the white fill covers that spot of the
                                // template under the year.
                                accx = accx - 115;
                                accy = accy - 90;
                                cb.Rectangle(accx, accy, 50, 20);
                                cb.SetColorFill(iTextSharp.text.Color.WHITE);
                            }
                         
                            // Fill paints the box white, then the fill color changes to blue, so
                            // all text drawn afterwards on this page comes out blue.
                            cb.Fill();
                            cb.Stroke();
                            cb.SetColorFill(iTextSharp.text.Color.BLUE);

                            cb.BeginText();
                            cb.SetFontAndSize(bF, 14);
                            // Prints the literal "20" followed by heding[140] in 14 point.
                            cb.ShowTextAligned(0, "20" + heding[140], widthHeight - 10, heightwidth, 0);

                            cb.SetFontAndSize(bF, 6);
                            heightwidth = (607 + 53);
                            widthHeight = 490 + 54;

                            // datas[cont1 + 89] is the highest offset read, so each record needs
                            // 90 elements from its start. Only a value of exactly "1" prints XX,
                            // at x 544, y 660.
                            if (datas[89+cont1 ] == "1")
                            {
                                cb.ShowTextAligned(0, "XX", widthHeight, heightwidth, 0);
                            }

                            heightwidth = (607 + 58);
                            widthHeight = 40;
                            c1 = heightwidth;
                            // The record's first two fields share the row at y 665: datas[cont1 +
                            // 1] at x 40 in 6 point and datas[cont1 + 2] at x 380 in 9 point. The
                            // assignment inside the second call leaves widthHeight at 380 until it
                            // is set back to 40.
                            cb.ShowTextAligned(0, datas[1 + cont1], widthHeight, c1, 0);

                            cb.SetFontAndSize(bF, 9);
                            cb.ShowTextAligned(0, datas[2 + cont1], widthHeight = 380, c1, 0);

                            cb.SetFontAndSize(bF, 6);

                            // The next row is 2.6 units lower, 665 minus 31.46 giving y 633.54,
                            // where five header values joined by single spaces start at x 40.
                            heightwidth = heightwidth - (fontDsize * 2.6f);
                            widthHeight = 40;


                            cb.ShowTextAligned(0, heding[37] + " " + heding[4] + " " + heding[5] + " " + heding[76] + " " + heding[74], widthHeight, heightwidth, 0);
                            c1 = heightwidth;
                            cb.SetFontAndSize(bF, 9);
                            // The assignment inside the argument sets c2 to 340, so datas[cont1 +
                            // 3] lands 120 points further, at x 460, on the same row.
                            cb.ShowTextAligned(0, heding[10], c2 = 340, c1, 0);
                            cb.ShowTextAligned(0, datas[3 + cont1], c2 + 120, c1, 0);

                            cb.SetFontAndSize(bF, 7);
                            // The checkbox column starts another 31.46 points down, at y 602.08,
                            // and x 120. Each of datas[cont1 + 71] to datas[cont1 + 78] prints an
                            // X only when it equals "1", and y advances by the fixed gap after
                            // each check whether or not a mark is drawn.
                            heightwidth = heightwidth - (fontDsize * 2.6f);
                            widthHeight = widthHeight + 80;

                            if (datas[71 + cont1] == "1")
                            {
                                cb.ShowTextAligned(0, "X", widthHeight, heightwidth, 0);
                            }
                            heightwidth = heightwidth - (fontDsize * 0.95f);

                            if (datas[72 + cont1] == "1")
                            {
                                cb.ShowTextAligned(0, "X", widthHeight, heightwidth, 0);
                            }
                            heightwidth = heightwidth - (fontDsize * 0.95f);

                            if (datas[73 + cont1] == "1")
                            {
                                cb.ShowTextAligned(0, "X", widthHeight, heightwidth, 0);
                            }
                            heightwidth = heightwidth - (fontDsize * 1.9f);

                            if (datas[74 + cont1] == "1")
                            {
                                cb.ShowTextAligned(0, "X", widthHeight, heightwidth, 0);
                            }
                            heightwidth = heightwidth - (fontDsize * 0.95f);

                            if (datas[75 + cont1] == "1")
                            {
                                cb.ShowTextAligned(0, "X", widthHeight, heightwidth, 0);
                            }
                            heightwidth = heightwidth - (fontDsize * 1.0f);

                            if (datas[76 + cont1] == "1")
                            {
                                cb.ShowTextAligned(0, "X", widthHeight, heightwidth, 0);
                            }
                            heightwidth = heightwidth - (fontDsize * 2.3f);

                            if (datas[77 + cont1] == "1")
                            {
                                cb.ShowTextAligned(0, "X", widthHeight, heightwidth, 0);
                            }
                            heightwidth = heightwidth - (fontDsize * 1.0f);

                            if (datas[78 + cont1] == "1")
                            {
                                cb.ShowTextAligned(0, "X", widthHeight, heightwidth, 0);
                            }

                            // A second check column restarts at x 507, y 576, taking offsets 79 to
                            // 82 and then 84 to 86 in that order; offset 83 sits apart, at x 110,
                            // y 466.
                            heightwidth = 576;
                            widthHeight = 507;

                            if (datas[79+cont1] == "1")
                            {
                                cb.ShowTextAligned(0, "X", widthHeight, heightwidth, 0);
                            }

                            heightwidth = heightwidth - (fontDsize * 0.8f);

                            if (datas[80 + cont1] == "1")
                            {
                                cb.ShowTextAligned(0, "X", widthHeight, heightwidth, 0);
                            }

                            heightwidth = heightwidth - (fontDsize * 0.8f);

                            if (datas[81 + cont1] == "1")
                            {
                                cb.ShowTextAligned(0, "X", widthHeight, heightwidth, 0);
                            }

                            heightwidth = heightwidth - (fontDsize * 0.8f);

                            if (datas[82 + cont1] == "1")
                            {
                                cb.ShowTextAligned(0, "X", widthHeight, heightwidth, 0);
                            }

                            heightwidth = heightwidth - (fontDsize * 0.7f);

                            if (datas[84 + cont1] == "1")
                            {
                                cb.ShowTextAligned(0, "X", widthHeight, heightwidth, 0);
                            }

                            heightwidth = heightwidth - (fontDsize * 0.7f);

                            if (datas[85 + cont1] == "1")
                            {
                                cb.ShowTextAligned(0, "X", widthHeight, heightwidth, 0);
                            }

                            heightwidth = heightwidth - (fontDsize * 0.7f);

                            if (datas[86 + cont1] == "1")
                            {
                                cb.ShowTextAligned(0, "X", widthHeight, heightwidth, 0);
                            }

                            heightwidth = heightwidth - (fontDsize * 0.7f);

                            heightwidth = heightwidth - (fontDsize * 0.8f);

                            heightwidth = 466;
                            widthHeight = 110;

                            if (datas[83+cont1] == "1")
                            {
                                cb.ShowTextAligned(0, "X", widthHeight, heightwidth, 0);
                            }

                            cb.SetFontAndSize(bF, 7);

                            // Trace with 12.1-point units: datas[cont1 + 4] at (233, 589) and +5
                            // at y 579.20; x then moves to 268 for +6 at y 545.32 and +7 at y
                            // 535.52; +8 and +9 share y 496.80, at x 268 and 485.
                            c1 = 589;
                            c2 = 233;

                            cb.ShowTextAligned(0, datas[4 + cont1], c2, c1, 0);
                            c1 = c1 - (fontDsize * .81f);
                            cb.ShowTextAligned(0, datas[5 + cont1], c2, c1, 0);

                            c2 = c2 + 35;
                            c1 = c1 - (fontDsize * 2.8f);
                            cb.ShowTextAligned(0, datas[6 + cont1], c2, c1, 0);

                            c1 = c1 - (fontDsize * 0.81f);
                            cb.ShowTextAligned(0, datas[7 + cont1], c2, c1, 0);

                            c1 = c1 - (fontDsize * 3.2f);
                            cb.ShowTextAligned(0, datas[8 + cont1], c2, c1, 0);

                            c2 =  c2 + 217;
                            cb.ShowTextAligned(0, datas[9 + cont1], c2, c1, 0);

                            // datas[cont1 + 10] goes at (315, 453). The next row is 56.87 lower,
                            // at y 396.13, with offsets 11, 12, 13, 14, 63 and 65 at x 40, 120,
                            // 190, 317, 447 and 527.
                            c3 = 315;
                            c4 = 453;

                            cb.ShowTextAligned(0, datas[10 + cont1], c3, c4, 0);
                            c4 = c4 - (fontDsize * 4.7f);
                            c3 = 40;
                            cb.ShowTextAligned(0, datas[11 + cont1], c3, c4, 0);
                            c3 = c3 + 80;
                            cb.ShowTextAligned(0, datas[12 + cont1], c3, c4, 0);

                            c3 = c3 + 70;


                            cb.ShowTextAligned(0, datas[13 + cont1], c3, c4, 0);

                            c3 = c3 + 127;
                            cb.ShowTextAligned(0, datas[14 + cont1], c3, c4, 0);
                            c3 = c3 + 130;
                            cb.ShowTextAligned(0, datas[63 + cont1], c3, c4, 0);

                            c3 = c3 + 80;
                            cb.ShowTextAligned(0, datas[65 + cont1], c3, c4, 0);

                            // Amounts are right-aligned, so each ends at x 492 in the first column
                            // and at 577 (c3 + 85) in the second. The first amount row is 35.09
                            // lower, at y 361.04, and each later row steps down by its factor
                            // times 12.1.
                            c3 = 492;
                            c4 = c4 - (fontDsize * 2.9f);
                           


                            // Each value passes through ctaX.FormatNumeroComayCent with 8 as the
                            // second argument before drawing. Offsets are not in numeric order, so
                            // a field is found by its row, not its index; offset 55 is drawn here
                            // and again on page 2.
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[15 + cont1], 8), c3, c4, 0);
                            c4 = c4 - (fontDsize * 1.0f);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[66 + cont1], 8), c3, c4, 0);
                            c4 = c4 - (fontDsize * 1.0f);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[16 + cont1], 8), c3, c4, 0);
                            c4 = c4 - (fontDsize * 1.5f);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[17 + cont1], 8), c3, c4, 0);
                            c4 = c4 - (fontDsize * 1.0f);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[18 + cont1], 8), c3, c4, 0);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[19 + cont1], 8), c3 + 85, c4, 0);
                            c4 = c4 - (fontDsize * 1.0f);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[20 + cont1], 8), c3, c4, 0);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[21 + cont1], 8), c3 + 85, c4, 0);
                            c4 = c4 - (fontDsize * .71f);
                            // Offsets 42 and 43 sit alone on rows ending at x 406 (c3 - 86), each
                            // 0.71 units (8.59 points) lower.
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[42 + cont1], 8), c3 - 86, c4, 0);
                            c4 = c4 - (fontDsize * .71f);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[43 + cont1], 8), c3 - 86, c4, 0);
                            c4 = c4 - (fontDsize * 0.91f);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[22 + cont1], 8), c3, c4, 0);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[23 + cont1], 8), c3 + 85, c4, 0);
                            c4 = c4 - (fontDsize * 0.91f);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[24 + cont1], 8), c3, c4, 0);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[25 + cont1], 8), c3 + 85, c4, 0);
                            c4 = c4 - (fontDsize * 1.6f);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[26 + cont1], 8), c3, c4, 0);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[27 + cont1], 8), c3 + 85, c4, 0);
                            c4 = c4 - (fontDsize * 0.91f);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[67 + cont1], 8), c3, c4, 0);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[68 + cont1], 8), c3 + 85, c4, 0);
                            c4 = c4 - (fontDsize * 0.81f);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[28 + cont1], 8), c3, c4, 0);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[29 + cont1], 8), c3 + 85, c4, 0);
                            c4 = c4 - (fontDsize * 1.7f);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[30 + cont1], 8), c3, c4, 0);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[31 + cont1], 8), c3 + 85, c4, 0);
                            c4 = c4 - (fontDsize * 0.91f);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[39 + cont1], 8), c3, c4, 0);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[40 + cont1], 8), c3 + 85, c4, 0);
                            c4 = c4 - (fontDsize * .81f);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[44 + cont1], 8), c3, c4, 0);
                            c4 = c4 - (fontDsize * .81f);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[45 + cont1], 8), c3, c4, 0);
                            c4 = c4 - (fontDsize * .81f);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[46 + cont1], 8), c3, c4, 0);
                            c4 = c4 - (fontDsize * .81f);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[47 + cont1], 8), c3, c4, 0);
                            c4 = c4 - (fontDsize * .81f);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[64 + cont1], 8), c3, c4, 0);

                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[69 + cont1], 8), c3 + 85, c4, 0);
                            // The last block jumps to the fixed y 106 for offsets 48 and 49.
                            c4 = 106;
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[48 + cont1], 8), c3, c4, 0);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[49 + cont1], 8), c3 + 85, c4, 0);
                            // fontDsize drops to 11.1 here, so the following rows at x 577 step
                            // 22.2 and then 10.10 points: y 83.80, 73.70, 63.60 and so on, for
                            // offsets 33, 34, 35, 37, 55 and 38.
                            fontDsize--;
                            c4 = c4 - (fontDsize * 2.0f);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[33 + cont1], 8), c3 + 85, c4, 0);
                            c4 = c4 - (fontDsize * .91f);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[34 + cont1], 8), c3 + 85, c4, 0);
                            c4 = c4 - (fontDsize * .91f);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[35 + cont1], 8), c3 + 85, c4, 0);
                            c4 = c4 - (fontDsize * .91f);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[37 + cont1], 8), c3 + 85, c4, 0);
                            c4 = c4 - (fontDsize * .91f);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[55 + cont1], 8), c3 + 85, c4, 0);
                            c4 = c4 - (fontDsize * .91f);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[38 + cont1], 8), c3 + 85, c4, 0);

                           // When the Vercionestudiantyl member is true, it also sets
                           // datasalidasyactivado, and two lines of watermark text are drawn
                           // rotated 90 degrees in Courier 17, right-aligned at x width-420 and
                           // width-220, y height-52.
                           if(Vercionestudiantyl)
                            {

                                datasalidasyactivado = true;
                                        cb.SetFontAndSize(Courier, 17);
                                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 420, height - 52, 90);
                                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 220, height - 52, 90);
                            }

                           // VOID is stamped in 170-point type only while datasalidasyactivado is
                           // false. The student branch sets it true and nothing in this method
                           // sets it back to false, so after that no later page in this run gets
                           // VOID.
                           if(datasalidasyactivado == false)
                            {
                                        cb.SetFontAndSize(bF, 170);
                                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "VOID", width - 20, height - 352, 0);
                                    
                            }

                            cb.EndText();

                            // Page 2 of the template follows as the second page of the same copy.
                            // The new page starts with a fresh graphics state, so the blue fill
                            // from page 1 does not carry over.
                            document.NewPage();
                            PdfImportedPage infoA = writer.GetImportedPage(reader, 2);
                            cb.AddTemplate(infoA, 0, 0);
                            cb.BeginText();

                            c2 = width;
                            c1 = height;
                            widthHeight = width;
                            heightwidth = height;
                            // fontDsize goes back to 12.1 before the next copy; without this, the
                            // next copy's page 1 would start from 11.1 and all its rows would
                            // shift.
                            fontDsize = 12.1f;
                            c1 = height;
                            widthHeight = width;
                            c3 = width;
                            heightwidth = height;

                          
                            
                            // Page 2 trace: datas[cont1 + 50] to +52 at y 705, x 235, 310 and 380.
                            // Amounts +53 to +57 are right-aligned at y 688.06, ending at x 290,
                            // 365, 435, 509 and 580, and amounts +58 to +62 sit 14.52 lower, at y
                            // 673.54, on the same x positions.
                            cb.SetFontAndSize(bF, 7);
                            c2 = 235;
                            c1 =  705;


                            cb.ShowTextAligned(0, datas[50 + cont1], c2, c1, 0);
                            c2 = c2 + 75;
                            cb.ShowTextAligned(0, datas[51 + cont1], c2, c1, 0);
                            c2 = c2 + 70;
                            cb.ShowTextAligned(0, datas[52 + cont1], c2, c1, 0);
                            c1 = c1 - (fontDsize * 1.40f);
                            c2 = 290;
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[53 + cont1], 8), c2, c1, 0);
                            c2 = c2 + 75;
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[54 + cont1], 8), c2, c1, 0);
                            c2 = c2 + 70;
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[55 + cont1], 8), c2, c1, 0);
                            c2 = c2 + 74;
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[56 + cont1], 8), c2, c1, 0);
                            c2 = c2 + 71;
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[57 + cont1], 8), c2, c1, 0);
                            c1 = c1 - (fontDsize * 1.20f);

                            c2 = 290;
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[58 + cont1], 8), c2, c1, 0);
                            c2 = c2 + 75;
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[59 + cont1], 8), c2, c1, 0);
                            c2 = c2 + 70;
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[60 + cont1], 8), c2, c1, 0);
                            c2 = c2 + 74;
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[61 + cont1], 8), c2, c1, 0);
                            c2 = c2 + 71;
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ctaX.FormatNumeroComayCent(datas[62 + cont1], 8), c2, c1, 0);

                            // Same watermark and VOID rules as page 1, so both pages of one copy
                            // carry the same mark.
                            if(Vercionestudiantyl == true)
                            {

                                datasalidasyactivado = true;
                                cb.SetFontAndSize(Courier, 17);
                                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 420, height - 52, 90);
                                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 220, height - 52, 90);
                            }

                            if(datasalidasyactivado == false)
                            {

                                cb.SetFontAndSize(bF, 170);
                                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "VOID", width - 20, height - 352, 0);
                                
                            }

                            cb.EndText();
                        }


                      
                    }

                }

                // Closing finishes the PDF and flushes it to the file stream; true is returned
                // only after this succeeds.
                document.Close();

                return true;
            }

            catch (Exception ex)
            {
                // Any failure, from a missing resource to a short array, is passed to
                // Cautom.trampa with code 1 and the exception message plus a fixed suffix, and the
                // method then returns false.
                Cautom xC = new Cautom();
                xC.trampa(1, ex.Message + ".errror  creando d1");
                return false;

            }
        }


    }

}
