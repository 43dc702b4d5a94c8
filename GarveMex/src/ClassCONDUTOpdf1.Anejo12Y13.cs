/*
 * Draws the continuation pages of two annex forms into an iTextSharp document. Each method lays
 * one page imported from reade2r (page 12 or page 13) over a landscape page as its background,
 * then writes header values, a checkbox mark, detail rows and totals on top of it. Both methods
 * read cadenadinamica1 as a flat run of records: each record starts at an entry equal to dt.DSP,
 * and its fields sit at fixed offsets after that entry. A record is kept only when its fields at
 * offsets 11 and 12 match the caller's values; anejo13 also requires a match at offset 13. A first
 * pass counts the matches to size the page loop, and a second pass, resumed on each page from the
 * cursor fff2, prints up to fifteen rows per page. Each method returns the document it was given,
 * with its pages appended.
 */
using automlib;
using System;
using iTextSharp.text;
using iTextSharp.text.pdf;

namespace GarveMex
{
    internal partial class ClassCONDUTOpdf1
    {
        /// <summary>
        /// Appends pages for records whose offset 12 field equals contribullente and whose offset
        /// 11 field equals numeroderecordenjklm, using page 12 of reade2r as the background. Every
        /// dt.DSP marker must be followed by at least twelve entries, or the index read throws and
        /// the catch ends the method with the pages made so far. With no matching record nothing is
        /// drawn and the page size is left as it was.
        /// </summary>
        private Document anejo12(PdfReader reade2r, string[] heding, Document document, PdfContentByte cb, Efiledataextra ef, PdfWriter writer, int tIp, string contribullente, string numeroderecordenjklm, string numerosecuencia, Rectangle psize, string[] cadenadinamica1, string tipodep, int numerosecuenciaE)
        {
            // CA converts the totalled fields to numbers and logs the error in the catch.
            Cautom CA = new Cautom();
            try
            {
                // Scan cursor shared by all pages. The row loop starts at it and leaves it on the
                // marker where it stopped, so the next page resumes from that record.
                int fff2 = 0;
                bool hayotraque = false;
                // Holds the number of matches after the first pass, and is then decremented as
                // each row prints, so the remaining count decides whether another page follows.
                int cantirows = 0;
                for (int i = 0; i < cadenadinamica1.Length; i++)
                {
                    if (cadenadinamica1[i].ToString() == dt.DSP)
                    {
                        int cantEN = 0;
                        if (contribullente == cadenadinamica1[i + 12])
                        {
                            cantEN++;
                        }
                        if (numeroderecordenjklm == cadenadinamica1[i + 11])
                        {
                            cantEN++;
                        }
                        // A record is counted only when both fields match; one match alone leaves
                        // cantEN at 1.
                        if (cantEN == 2)
                        {
                            cantirows++;
                        }
                    }
                }
                // Page budget, fifteen rows per page, with no cap. For example, 31
                // matching rows give 3 pages and 100 rows give 7.
                int cantP = 1;
                if (cantirows > 15)
                {
                    cantP = 2;
                }
                if (cantirows > 30)
                {
                    cantP = 3;
                }
                if (cantirows > 45)
                {
                    cantP = 4;
                }
                if (cantirows > 60)
                {
                    cantP = 5;
                }
                if (cantirows > 75)
                {
                    cantP = 6;
                }
                if (cantirows > 90)
                {
                    // Past 90 rows the ceiling of cantirows / 15 takes over. For example, 91 rows
                    // give (91 + 14) / 15 = 7 and 106 rows give 120 / 15 = 8.
                    cantP = (cantirows + 14) / 15;
                }
                if (cantirows > 0)
                {
                    // 792 by 612 points is US Letter in landscape. SetPageSize applies to pages
                    // opened after it, so it must come before the first NewPage for every page of
                    // this annex to take the size.
                    Rectangle pageSize = new Rectangle(0f, 0f, 792f, 612f);
                    document.SetPageSize(pageSize);
                    float x = 20f, y = 780f, xl = x, yl = y, fnst = 11f, y2 = y, x2 = x;
                    BaseFont bff = BaseFont.CreateFont("Helvetica-Bold", "Cp1252", false);
                    float[] widths = new float[12];
                    BaseFont courier = BaseFont.CreateFont("Courier", "Cp1252", false);
                    BaseFont courierB = BaseFont.CreateFont("Courier-Bold", "Cp1252", false);
                    BaseFont helv = BaseFont.CreateFont("Helvetica", "Cp1252", false);
                    do
                    {
                        document.NewPage();
                        // The imported template page is drawn as a full-page image at the origin.
                        // When tIp is 1 it stays upright; any other value rotates it by 270
                        // degrees.
                        Image bgw3 = Image.GetInstance(writer.GetImportedPage(reade2r, 12));
                        if (tIp == 1)
                        {
                            bgw3.RotationDegrees = 0f;
                        }
                        else
                        {
                            bgw3.RotationDegrees = 270f;
                        }
                        bgw3.ScalePercent(100f);
                        bgw3.SetAbsolutePosition(0f, 0f);
                        // 15 combines the top, bottom, left and right border flags, so the image
                        // is framed on all four sides by a 1-point line.
                        bgw3.Border = 15;
                        bgw3.BorderWidth = 1f;
                        document.Add(bgw3);
                        float mar = 40f, mov = 500;
                        // Fills a white ellipse spanning x 40 to 100 and y 500 to 560 on the
                        // direct content.
                        cb.Ellipse(0 + mar, mov, 60 + mar, 60 + mov);
                        cb.SetColorFill(iTextSharp.text.Color.WHITE);
                        cb.Fill();
                        cb.Stroke();
                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                        cb.BeginText();
                        cb.SetFontAndSize(bff, 6f);
                        // Header row at y 500, with tIp shifting each column. For any tIp other
                        // than 1 the columns fall at x 323, 357, 411, 491, 533 and 576; for tIp 1
                        // they fall at 339, 366, 406, 492, 534 and 577.
                        y2 = 500;
                        x2 = 323f;
                        if (tIp == 1)
                        {
                            x2 += 16f;
                        }
                        string texto = "";
                        // An alignment of 0 anchors the text's left edge at x; the 2 used later
                        // anchors its right edge.
                        cb.ShowTextAligned(0, heding[12], x2, y2, 0f);
                        x2 += 34f;
                        if (tIp == 1)
                        {
                            x2 -= 7f;
                        }
                        texto = heding[13];
                        cb.ShowTextAligned(0, texto, x2, y2, 0f);
                        x2 += 54f;
                        if (tIp == 1)
                        {
                            x2 -= 14f;
                        }
                        cb.ShowTextAligned(0, heding[14], x2, y2, 0f);
                        x2 += 80f;
                        if (tIp == 1)
                        {
                            x2 += 6f;
                        }
                        cb.ShowTextAligned(0, heding[21], x2, y2, 0f);
                        x2 += 45f;
                        texto = "diciembre";
                        texto = heding[16];
                        // When basio is set, the header slot for heding[16] is drawn empty; the
                        // other header values still print.
                        if (basio)
                        {
                            texto = "";
                        }
                        cb.ShowTextAligned(0, texto, x2 - 3f, y2, 0f);
                        x2 += 40f;
                        cb.ShowTextAligned(0, heding[15], x2, y2, 0f);
                        // The font size is part of the graphics state, so this 9-point setting
                        // still applies after the next BeginText and is used for heding[37] and
                        // heding[10].
                        cb.SetFontAndSize(bff, 9f);
                        cb.EndText();
                        xl = 165f;
                        yl = 478;
                        cb.BeginText();
                        // When basio is set, the whole body is skipped (names, checkbox, rows and
                        // totals). The page then carries only the header, the filing stamp and the
                        // draft watermark.
                        if (!basio)
                        {
                            cb.ShowTextAligned(0, heding[37], xl, yl, 0f);
                            yl -= 20f;
                            cb.ShowTextAligned(0, heding[10], xl + 45f, yl, 0f);
                            cb.SetFontAndSize(bff, 8f);
                            yl = 421;
                            xl = 76;
                            // tipodep picks one of five checkbox rows, at y 421, 405, 389, 373 and
                            // 356. The X goes at x 76 and numerosecuenciaE at x 141 on the same
                            // row; any value other than "1" to "5" marks nothing.
                            if (tipodep == "1")
                            {
                                cb.ShowTextAligned(0, "X", xl, yl, 0f);
                                cb.ShowTextAligned(0, numerosecuenciaE.ToString(), 141f, yl, 0f);
                            }
                            yl -= 16;
                            if (tipodep == "2")
                            {
                                cb.ShowTextAligned(0, "X", xl, yl, 0f);
                                cb.ShowTextAligned(0, numerosecuenciaE.ToString(), 141f, yl, 0f);
                            }
                            yl -= 16;
                            if (tipodep == "3")
                            {
                                cb.ShowTextAligned(0, "X", xl, yl, 0f);
                                cb.ShowTextAligned(0, numerosecuenciaE.ToString(), 141f, yl, 0f);
                            }
                            yl -= 16;
                            if (tipodep == "4")
                            {
                                cb.ShowTextAligned(0, "X", xl, yl, 0f);
                                cb.ShowTextAligned(0, numerosecuenciaE.ToString(), 141f, yl, 0f);
                            }
                            yl -= 17;
                            if (tipodep == "5")
                            {
                                cb.ShowTextAligned(0, "X", xl, yl, 0f);
                                cb.ShowTextAligned(0, numerosecuenciaE.ToString(), 141f, yl, 0f);
                            }
                            cb.SetFontAndSize(bff, 7f);
                            yl = 277;
                            fnst = 12.5f;
                            // Column anchors: the first column is left-aligned at x 81, and the
                            // next five are right-aligned at the following x values so that
                            // amounts line up on their right edge.
                            float[] widthszszxx = new float[10];
                            widthszszxx[0] = 81;
                            widthszszxx[1] = 270;
                            widthszszxx[2] = 380;
                            widthszszxx[3] = 505;
                            widthszszxx[4] = 605;
                            widthszszxx[5] = 737;
                            // These totals are declared inside the page loop, so each page's sums
                            // cover only the rows printed on that page.
                            long totalxr1 = 0L;
                            long totalxr2 = 0L;
                            int xcanti = 0;
                            // Runs from fff2 and stops at the first marker reached after fifteen
                            // rows have printed. Non-matching records are passed over and do not
                            // count toward the fifteen.
                            for (int i2 = fff2; i2 < cadenadinamica1.Length; i2++)
                            {
                                // The cursor is stored before the break test, so a break leaves
                                // fff2 on the marker that was not printed, and the next page reads
                                // that record first.
                                fff2 = i2;
                                if (cadenadinamica1[i2].ToString() == dt.DSP)
                                {
                                    if (xcanti > 14)
                                    {
                                        break;
                                    }
                                    int cantEN = 0;
                                    if (contribullente == cadenadinamica1[i2 + 12])
                                    {
                                        cantEN++;
                                    }
                                    if (numeroderecordenjklm == cadenadinamica1[i2 + 11])
                                    {
                                        cantEN++;
                                    }
                                    if (cantEN == 2)
                                    {
                                        xcanti++;
                                        // Consuming the row here is what lets the page loop's
                                        // cantirows test end once the last match has printed.
                                        cantirows--;
                                        // Prints offset 1 left-aligned, then offsets 3, 4, 6, 7
                                        // and 8 right-aligned at the anchors.
                                        cb.ShowTextAligned(0, cadenadinamica1[i2 + 1], widthszszxx[0], yl, 0f);
                                        cb.ShowTextAligned(2, cadenadinamica1[i2 + 3].ToString(), widthszszxx[1], yl, 0f);
                                        cb.ShowTextAligned(2, cadenadinamica1[i2 + 4].ToString(), widthszszxx[2], yl, 0f);
                                        // The offset 6 field is also added to totalxr1, and offset
                                        // 8 below to totalxr2, each through CA.tranformacadealong.
                                        totalxr1 += CA.tranformacadealong(cadenadinamica1[i2 + 6].ToString());
                                        cb.ShowTextAligned(2, cadenadinamica1[i2 + 6].ToString(), widthszszxx[3], yl, 0f);
                                        cb.ShowTextAligned(2, cadenadinamica1[i2 + 7], widthszszxx[4], yl, 0f);
                                        cb.ShowTextAligned(2, cadenadinamica1[i2 + 8], widthszszxx[5], yl, 0f);
                                        totalxr2 += CA.tranformacadealong(cadenadinamica1[i2 + 8].ToString());
                                        // Rows step down 12.5 points from y 277, so the fifteenth
                                        // row sits at 277 − 14 × 12.5 = 102, above the totals line
                                        // at y 65.
                                        yl -= fnst;
                                    }
                                }
                            }
                            yl = 65;
                            cb.ShowTextAligned(2, totalxr1.ToString(), widthszszxx[3], yl, 0f);
                            cb.ShowTextAligned(2, totalxr2.ToString(), widthszszxx[5], yl, 0f);
                        }
                        cb.SetFontAndSize(bff, 6f);
                        // An EfileConfirmado of 3 adds a gray stamp turned 90 degrees and prints
                        // the confirmation number at the bottom left.
                        if (ef.EfileConfirmado == 3)
                        {
                            cb.SetColorFill(iTextSharp.text.Color.GRAY);
                            cb.SetFontAndSize(helv, 12f);
                            cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 360f, 652f, 90f);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.SetFontAndSize(bff, 7f);
                            cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 40f, 20f, 0f);
                        }
                        // Unless datasalidasyactivado is set, five BORRADOR lines are written down
                        // the page.
                        if (!datasalidasyactivado)
                        {
                            cb.SetFontAndSize(bff, 15f);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500f, 652f, 0f);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500f, 500f, 0f);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500f, 400f, 0f);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500f, 252f, 0f);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500f, 100f, 0f);
                        }
                        cb.EndText();
                        hayotraque = false;
                        // Another page follows only while matching rows are left to print. A page
                        // that breaks at the marker after its fifteenth row, with no matching row
                        // left after it, is the last one.
                        if (cantirows > 0)
                        {
                            hayotraque = true;
                        }
                        // Bounds the loop by the page budget even while cantirows stays positive.
                        // This is the only exit when basio is set, because rows are then never
                        // consumed. The check runs before the decrement, so a budget of 2 stops
                        // the loop after the third page at the latest.
                        if (cantP <= 0)
                        {
                            hayotraque = false;
                        }
                        cantP--;
                    }
                    while (hayotraque);
                }
            }
            catch (Exception ex)
            {
                // The error is logged through CA.trampa and the document is returned with any
                // pages already added; the page loop does not resume.
                CA.trampa(1, ex.Message + ".errror  creando d1");
                return document;
            }
            return document;
        }
        /// <summary>
        /// Follows the same flow as anejo12, with these differences: page 13 is the background, a
        /// record must also match numerosecuencia at offset 13, there are three checkbox rows, the
        /// coordinates differ, and only one total is printed. Markers need at least thirteen
        /// following entries.
        /// </summary>
        private Document anejo13(PdfReader reade2r, string[] heding, Document document, PdfContentByte cb, Efiledataextra ef, PdfWriter writer, int tIp, string contribullente, string numeroderecordenjklm, string numerosecuencia, Rectangle psize, string[] cadenadinamica1, string tipodep, int numerosecuenciaE)
        {
            Cautom CA = new Cautom();
            try
            {
                int fff2 = 0;
                bool hayotraque = false;
                int cantirows = 0;
                for (int i = 0; i < cadenadinamica1.Length; i++)
                {
                    if (cadenadinamica1[i].ToString() == dt.DSP)
                    {
                        int cantEN = 0;
                        if (contribullente == cadenadinamica1[i + 12])
                        {
                            cantEN++;
                        }
                        if (numeroderecordenjklm == cadenadinamica1[i + 11])
                        {
                            cantEN++;
                        }
                        if (numerosecuencia == cadenadinamica1[i + 13])
                        {
                            cantEN++;
                        }
                        // All three fields must match; any two alone leave cantEN below 3.
                        if (cantEN == 3)
                        {
                            cantirows++;
                        }
                    }
                }
                // Fifteen rows per page, with no cap, the same as anejo12.
                int cantP = 1;
                if (cantirows > 15)
                {
                    cantP = 2;
                }
                if (cantirows > 30)
                {
                    cantP = 3;
                }
                if (cantirows > 45)
                {
                    cantP = 4;
                }
                if (cantirows > 60)
                {
                    cantP = 5;
                }
                if (cantirows > 75)
                {
                    cantP = 6;
                }
                if (cantirows > 90)
                {
                    // Ceiling of cantirows / 15 past 90 rows; for example, 100 rows give 114 / 15
                    // = 7.
                    cantP = (cantirows + 14) / 15;
                }
                if (cantirows > 0)
                {
                    Rectangle pageSize = new Rectangle(0f, 0f, 792f, 612f);
                    document.SetPageSize(pageSize);
                    float x = 20f, y = 780f, xl = x, yl = y, fnst = 11f, y2 = y, x2 = x;
                    BaseFont bff = BaseFont.CreateFont("Helvetica-Bold", "Cp1252", false);
                    float[] widths = new float[12];
                    BaseFont courier = BaseFont.CreateFont("Courier", "Cp1252", false);
                    BaseFont courierB = BaseFont.CreateFont("Courier-Bold", "Cp1252", false);
                    BaseFont helv = BaseFont.CreateFont("Helvetica", "Cp1252", false);
                    do
                    {
                        document.NewPage();
                        Image bgw3 = Image.GetInstance(writer.GetImportedPage(reade2r, 13));
                        if (tIp == 1)
                        {
                            bgw3.RotationDegrees = 0f;
                        }
                        else
                        {
                            bgw3.RotationDegrees = 270f;
                        }
                        bgw3.ScalePercent(100f);
                        bgw3.SetAbsolutePosition(0f, 0f);
                        bgw3.Border = 15;
                        bgw3.BorderWidth = 1f;
                        document.Add(bgw3);
                        // White ellipse spanning x 72 to 129 and y 499 to 559.
                        float mar = 72f, mov = 499;
                        cb.Ellipse(0 + mar, mov, 57 + mar, 60 + mov);
                        cb.SetColorFill(iTextSharp.text.Color.WHITE);
                        cb.Fill();
                        cb.Stroke();
                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                        cb.BeginText();
                        cb.SetFontAndSize(bff, 6f);
                        // Header row at y 492. For any tIp other than 1 the columns fall at x 316,
                        // 356, 412, 504, 546 and 596; for tIp 1 they fall at 332, 365, 407, 505,
                        // 547 and 597.
                        y2 = 492;
                        x2 = 316f;
                        if (tIp == 1)
                        {
                            x2 += 16f;
                        }
                        string texto = "";
                        cb.ShowTextAligned(0, heding[12], x2, y2, 0f);
                        x2 += 40f;
                        if (tIp == 1)
                        {
                            x2 -= 7f;
                        }
                        texto = "enero";
                        if (basio)
                        {
                            texto = "";
                        }
                        cb.ShowTextAligned(0, heding[13], x2, y2, 0f);
                        x2 += 56f;
                        if (tIp == 1)
                        {
                            x2 -= 14f;
                        }
                        cb.ShowTextAligned(0, heding[14], x2, y2, 0f);
                        x2 += 92f;
                        if (tIp == 1)
                        {
                            x2 += 6f;
                        }
                        cb.ShowTextAligned(0, heding[21], x2, y2, 0f);
                        x2 += 45f;
                        texto = "diciembre";
                        texto = heding[16];
                        if (basio)
                        {
                            texto = "";
                        }
                        cb.ShowTextAligned(0, texto, x2 - 3f, y2, 0f);
                        x2 += 47f;
                        cb.ShowTextAligned(0, heding[15], x2, y2, 0f);
                        cb.SetFontAndSize(bff, 9f);
                        cb.EndText();
                        xl = 181f;
                        yl = 476;
                        cb.BeginText();
                        if (!basio)
                        {
                            cb.ShowTextAligned(0, heding[37], xl, yl, 0f);
                            yl -= 20f;
                            cb.ShowTextAligned(0, heding[10], xl + 35f, yl, 0f);
                            cb.SetFontAndSize(bff, 8f);
                            yl = 407;
                            xl = 66;
                            // Only tipodep "1" to "3" mark a row, at y 407, 389 and 370.
                            // numerosecuenciaE is drawn at x 155 at y 405, 387 and 371
                            // respectively.
                            if (tipodep == "1")
                            {
                                cb.ShowTextAligned(0, "X", xl, yl, 0f);
                                cb.ShowTextAligned(0, numerosecuenciaE.ToString(), 155f, yl - 2f, 0f);
                            }
                            yl -= 18;
                            if (tipodep == "2")
                            {
                                cb.ShowTextAligned(0, "X", xl, yl, 0f);
                                cb.ShowTextAligned(0, numerosecuenciaE.ToString(), 155f, yl - 2f, 0f);
                            }
                            yl -= 19;
                            if (tipodep == "3")
                            {
                                cb.ShowTextAligned(0, "X", xl, yl, 0f);
                                cb.ShowTextAligned(0, numerosecuenciaE.ToString(), 155f, yl + 1f, 0f);
                            }
                            cb.SetFontAndSize(bff, 7f);
                            yl = 311;
                            fnst = 14.5f;
                            float[] widthszszxx = new float[10];
                            // Column anchors for this form: the first is left-aligned at x 100,
                            // and the other five are right-aligned.
                            widthszszxx[0] = 100;
                            widthszszxx[1] = 260;
                            widthszszxx[2] = 380;
                            widthszszxx[3] = 495;
                            widthszszxx[4] = 585;
                            widthszszxx[5] = 740;
                            long totalxr1 = 0L;
                            long totalxr2 = 0L;
                            int xcanti = 0;
                            // The same resumable scan as in anejo12, breaking at the first marker
                            // reached after fifteen printed rows.
                            for (int i2 = fff2; i2 < cadenadinamica1.Length; i2++)
                            {
                                fff2 = i2;
                                if (cadenadinamica1[i2].ToString() == dt.DSP)
                                {
                                    if (xcanti > 14)
                                    {
                                        break;
                                    }
                                    int cantEN = 0;
                                    if (contribullente == cadenadinamica1[i2 + 12])
                                    {
                                        cantEN++;
                                    }
                                    if (numeroderecordenjklm == cadenadinamica1[i2 + 11])
                                    {
                                        cantEN++;
                                    }
                                    if (numerosecuencia == cadenadinamica1[i2 + 13])
                                    {
                                        cantEN++;
                                    }
                                    if (cantEN == 3)
                                    {
                                        xcanti++;
                                        cantirows--;
                                        cb.ShowTextAligned(0, cadenadinamica1[i2 + 1], widthszszxx[0], yl, 0f);
                                        cb.ShowTextAligned(2, cadenadinamica1[i2 + 3].ToString(), widthszszxx[1], yl, 0f);
                                        cb.ShowTextAligned(2, cadenadinamica1[i2 + 4].ToString(), widthszszxx[2], yl, 0f);
                                        totalxr1 += CA.tranformacadealong(cadenadinamica1[i2 + 6].ToString());
                                        cb.ShowTextAligned(2, cadenadinamica1[i2 + 6].ToString(), widthszszxx[3], yl, 0f);
                                        cb.ShowTextAligned(2, cadenadinamica1[i2 + 7], widthszszxx[4], yl, 0f);
                                        cb.ShowTextAligned(2, cadenadinamica1[i2 + 8], widthszszxx[5], yl, 0f);
                                        totalxr2 += CA.tranformacadealong(cadenadinamica1[i2 + 8].ToString());
                                        // Rows step down 14.5 points from y 311, so the fifteenth
                                        // row sits at 311 − 14 × 14.5 = 108, just above the total
                                        // at y 100.
                                        yl -= fnst;
                                    }
                                }
                            }
                            yl = 100;
                            // Only the offset 8 total is drawn on this form, right-aligned under
                            // the last column.
                            cb.ShowTextAligned(2, totalxr2.ToString(), widthszszxx[5], yl, 0f);
                        }
                        cb.SetFontAndSize(bff, 6f);
                        // Same filing stamp and confirmation line as in anejo12.
                        if (ef.EfileConfirmado == 3)
                        {
                            cb.SetColorFill(iTextSharp.text.Color.GRAY);
                            cb.SetFontAndSize(helv, 12f);
                            cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 360f, 652f, 90f);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.SetFontAndSize(bff, 7f);
                            cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 40f, 20f, 0f);
                        }
                        if (!datasalidasyactivado)
                        {
                            cb.SetFontAndSize(bff, 15f);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500f, 652f, 0f);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500f, 500f, 0f);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500f, 400f, 0f);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500f, 252f, 0f);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500f, 100f, 0f);
                        }
                        cb.EndText();
                        hayotraque = false;
                        if (cantirows > 0)
                        {
                            hayotraque = true;
                        }
                        // Same budget guard as in anejo12, checked before the decrement.
                        if (cantP <= 0)
                        {
                            hayotraque = false;
                        }
                        cantP--;
                    }
                    while (hayotraque);
                }
            }
            catch (Exception)
            {
                // Any exception ends the method without logging, and the document is returned with
                // whatever pages were already added.
                return document;
            }
            return document;
        }
    }
}
