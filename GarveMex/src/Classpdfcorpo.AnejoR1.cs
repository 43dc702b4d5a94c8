/*
 * Fills two form pages by stamping a page imported from the PdfReader as a full-page image and
 * then drawing text with the PdfContentByte at fixed coordinates. anejoR1 makes one landscape page
 * over template page 26. It draws header values from heding, then up to three record columns from
 * R1datas, each starting at an entry equal to dt.DSP and read at fixed offsets from it, with two
 * column totals at the foot. detalle15 makes one or more pages over template page 13 with one row
 * per record and per-page totals. Both read shared class state (basio, datasalidasyactivado, dt)
 * and pair every BeginText with an EndText. Each catches any exception, reports it through trampa
 * and hands back the same Document.
 */
using System;
using iTextSharp.text;
using iTextSharp.text.pdf;



namespace GarveMex
{
    public partial class Classpdfcorpo
    {
        /// <summary>
        /// Builds the page and returns the same Document it was given. The caller must supply
        /// iddata as the index where the scan for record markers begins. When entidad is true,
        /// every record value is read 300 entries further on than otherwise, so a record needs
        /// entries up to its marker plus 384 (plus 84 without entidad). A shorter array throws
        /// inside the loop and ends in the catch.
        /// </summary>
        private Document anejoR1(string[] heding, Document document, PdfContentByte cb, automlib.Efiledataextra ef, PdfWriter writer, PdfReader reader, int tIp, string[] R1datas, int iddata, bool entidad)
        {
            // This one helper instance does every value conversion on the page and makes the error
            // report in the catch.
            automlib.Cautom c = new automlib.Cautom();
            try
            {


                // Starting positions only; h, k, l, g and e are all reassigned before the text
                // that uses them is drawn.
                float w = 20;
                float e = 780;
                float g = 780;
                float h = w;
                float i = g;
                float s = 11;
                float j = g;
                float k = w;
                float l = w;
                BaseFont bf = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.WINANSI, BaseFont.NOT_EMBEDDED);
                BaseFont bftext = BaseFont.CreateFont(BaseFont.COURIER, BaseFont.WINANSI, BaseFont.NOT_EMBEDDED);
                BaseFont bfboldiff = BaseFont.CreateFont(BaseFont.COURIER_BOLD, BaseFont.WINANSI, BaseFont.NOT_EMBEDDED);
                float[] parameters = new float[12];

                // 792 by 612 points is an 11 by 8.5 inch landscape page. SetPageSize applies to
                // the next page, so it has to come before NewPage.
                Rectangle layout = new Rectangle(00, 00, 792, 612);
                document.SetPageSize(layout);
                document.NewPage();
                // Page numbers in GetImportedPage start at 1. Wrapping the imported page as an
                // Image lets document.Add place it under the text drawn later.
                iTextSharp.text.Image jpg = iTextSharp.text.Image.GetInstance(writer.GetImportedPage(reader, 26));

                // Both branches give rotation 0, so tIp does not change how the template is
                // placed.
                if (tIp == 1)
                {
                    jpg.RotationDegrees = 0;
                }
                else
                {
                    jpg.RotationDegrees = 0;
                }

                // Full scale at the origin keeps the template's own coordinates aligned with the
                // absolute coordinates used for every piece of text below.
                jpg.ScalePercent(100f);
                jpg.SetAbsolutePosition(0, 0);
                jpg.Border = iTextSharp.text.Rectangle.LEFT_BORDER | iTextSharp.text.Rectangle.BOTTOM_BORDER | iTextSharp.text.Rectangle.TOP_BORDER | iTextSharp.text.Rectangle.RIGHT_BORDER;
                jpg.BorderWidth = 1f;

                document.Add(jpg);

                k += 549;// y de la primera linerita
                // The header row starts at y 569 (563 when tIp is 1). Its six values land at x
                // 330, 360, 394, 454, 478 and 523, because every tIp adjustment on this row adds
                // zero.
                l = 330;
                if (tIp == 1)
                {
                    k -= 6;
                }
                // This text block closes at the EndText below. Another BeginText must not start
                // before that.
                cb.BeginText();
                cb.SetFontAndSize(bf, 6);

                //LINERA NOMBRE
                if (tIp == 1)
                {
                    l += 0;
                }
                string mistringe = "";
                cb.ShowTextAligned(0, heding[12], l, k, 0);
                l += 30;
                if (tIp == 1)
                {
                    l -= 0;
                }
                mistringe = heding[13];
                // With basio set, the second and fifth header values are printed blank, but their
                // x steps are still taken, so the later values keep their places.
                if (basio) mistringe = "";
                cb.ShowTextAligned(0, mistringe, l, k, 0);
                l += 34;
                if (tIp == 1)
                {
                    l -= 0;
                }
                cb.ShowTextAligned(0, heding[14], l, k, 0);
                l += 60;
                if (tIp == 1)
                {
                    l += 0;
                }
                cb.ShowTextAligned(0, heding[21], l, k, 0);
                l += 24;
                mistringe = heding[16];
                if (basio) mistringe = "";
                cb.ShowTextAligned(0, mistringe, l, k, 0);
                l += 45;
                cb.ShowTextAligned(0, heding[15], l, k, 0);
                // Size 9 is set before the block closes so that the next block's number and
                // heding[37]/heding[10] use it. Those lines set no font of their own.
                cb.SetFontAndSize(bf, 9);
                cb.EndText();
                // Second line: i is 544, or 540 when tIp is 1. numeroder1s goes at (569, 550), and
                // heding[37] and heding[10] at x 32 and 632.
                k = 544;// y de la primera linerita
                l = 398;
                h = 32;
                i = k;
                cb.BeginText();
                if (tIp == 1)
                {
                    i -= 4;
                }
                // numeroder1s is printed even when basio is set; the two values after it are not.
                cb.ShowTextAligned(0, numeroder1s.ToString(), h + 537, i + 6, 0);
                if (!basio) cb.ShowTextAligned(0, heding[37], h, i, 0);

                h += 600;
                if (!basio) cb.ShowTextAligned(0, heding[10], h, i, 0);
                cb.SetFontAndSize(bf, 7);
                // Base x of the first record column. It grows by 98 per record, so the three
                // columns sit at 528, 626 and 724.
                float xpos = 0528f;

                e = xpos;
                // Both sums are long and run across all printed columns. They are filled by
                // tranformacadealong on one value per record.
                long totalcobrado = 0;
                long totalrete = 0;
                string m = "";
                // contar counts markers found. The fourth marker ends the scan, so no more than
                // three columns are drawn. bookmarkdelosr1echos is raised before that check, so it
                // also counts the fourth marker.
                int contar = 0;
                for (int o = iddata; o < R1datas.Length; o++)
                {
                    // iddata is a by-value parameter. Changing it here only makes it the marker
                    // index for the offsets below; the caller's value is not affected.
                    iddata = o;
                    // Entries between markers are skipped because they differ from dt.DSP. Any
                    // data entry that happens to equal dt.DSP would be taken as a new record.
                    if (R1datas[iddata] == dt.DSP)
                    {
                        // s is the base line spacing. It is reset per record because the tIp 1
                        // path raises it by one partway down and lowers it again later.
                        s = 11;
                        bookmarkdelosr1echos++;
                        contar++;
                        if (contar > 3) break;
                        // Each column's marks start at y 522 (514 when tIp is 1). e is reset to
                        // the column's x, since the amounts below move it 30 to the right.
                        g = 522;
                        e = xpos;
                        if (tIp == 1)
                        {
                            g -= 8;
                        }
                        if (entidad)
                        {
                            // With entidad the left box of the first line is always marked.
                            // Without it, that box is marked on the second line only when offset
                            // 44 holds "1".
                            cb.ShowTextAligned(0, "X", e - 41, g, 0);
                        }


                        if (entidad)
                        {
                            m = R1datas[iddata + 376];
                        }
                        else
                        {
                            m = R1datas[iddata + 76];
                        }
                        // Offset 76 (376) is read twice. It marks the box at e+18 on the first
                        // line and the box at e+2 on the third line.
                        if (m == "1")
                        {
                            cb.ShowTextAligned(0, "X", e + 18, g, 0);
                        }

                        g -= 8;
                        if (!entidad && R1datas[iddata + 44] == "1")
                        {
                            cb.ShowTextAligned(0, "X", e - 41, g, 0);
                        }


                        g -= 11;
                        if (tIp == 1)
                        {
                            g -= 0;
                        }
                        if (entidad)
                        {
                            m = R1datas[iddata + 375];
                        }
                        else
                        {
                            m = R1datas[iddata + 75];
                        }
                        // On the third line (y 503 for tIp 0), offset 75 (375) equal to "1" marks
                        // the left box.
                        if (m == "1")
                        {
                            cb.ShowTextAligned(0, "X", e - 40, g, 0);
                        }
                        if (entidad)
                        {
                            m = R1datas[iddata + 376];
                        }
                        else
                        {
                            m = R1datas[iddata + 76];
                        }
                        if (m == "1")
                        {
                            cb.ShowTextAligned(0, "X", e + 2, g, 0);
                        }

                        g -= 10;
                        if (tIp == 1)
                        {
                            g += 0;
                        }
                        if (entidad)
                        {
                            m = R1datas[iddata + 377];
                        }
                        else
                        {
                            m = R1datas[iddata + 77];
                        }
                        // Exactly one of the two boxes on this line is marked. Only "1" picks the
                        // left one; any other value, including an empty one, picks the right.
                        if (m == "1")
                        {
                            cb.ShowTextAligned(0, "X", e - 40, g, 0);
                        }
                        else
                        {
                            cb.ShowTextAligned(0, "X", e + 2, g, 0);
                        }
                        // Text values start 9 points lower, at 484 for tIp 0. They are
                        // left-aligned at e-40 and spaced s*0.81, which is 8.91 points with s at
                        // 11.
                        g -= 9;
                        if (tIp == 1)
                        {
                            g -= 0;
                        }
                        if (entidad)
                        {
                            m = R1datas[iddata + 301];
                        }
                        else
                        {m = R1datas[iddata + 1];
                        }
                        cb.ShowTextAligned(0, m, e - 40, g, 0);
                        g -= s * 0.81f;
                        if (entidad)
                        {
                            m = R1datas[iddata + 302];
                        }
                        else
                        {m = R1datas[iddata + 2];
                        }
                        cb.ShowTextAligned(0, m, e - 40, g, 0);
                        g -= s * 0.81f;
                        if (entidad)
                        {
                            m = R1datas[iddata + 335];
                        }
                        else
                        {m = R1datas[iddata + 35];
                        }
                        // An empty value prints nothing, but the line is still skipped. A value
                        // already holding a percent sign is printed as is; otherwise one is
                        // appended, so "19" prints as "19%".
                        if (m != "")
                        {
                            if (!m.Contains("%")) m += "%";
                            cb.ShowTextAligned(0, m, e - 40, g, 0);
                        }
                        g -= s * 0.81f;
                        if (entidad)
                        {
                            m = R1datas[iddata + 303];
                        }
                        else
                        {m = R1datas[iddata + 3];
                        }
                        cb.ShowTextAligned(0, m, e - 40, g, 0);
                        g -= s * 0.81f;
                        if (entidad)
                        {
                            m = R1datas[iddata + 304];
                        }
                        else
                        {m = R1datas[iddata + 4];
                        }
                        cb.ShowTextAligned(0, m, e - 40, g, 0);
                        if (tIp == 1)
                        {
                            g += 2;
                        }

                        // From here on, values are right-aligned (alignment 2) on x = column base
                        // + 30, that is 558, 656 or 754. Each goes through FormatNumeroComayCent
                        // with 8.
                        e += 30;
                        // For tIp 0, g drops from 448.36 to 437.36 for offset 81, then by 18.7 to
                        // 418.66 for offset 82.
                        g -= s * 1f;
                        if (entidad)
                        {
                            m = R1datas[iddata + 381];
                        }
                        else
                        {m = R1datas[iddata + 81];
                        }
                        cb.ShowTextAligned(2, c.FormatNumeroComayCent(m, 8), e, g, 0);
                        g -= s * 1.7f;
                        if (tIp == 1)
                        {
                            g += 6;
                        }
                        if (entidad)
                        {
                            m = R1datas[iddata + 382];
                        }
                        else
                        {m = R1datas[iddata + 82];
                        }
                        cb.ShowTextAligned(2, c.FormatNumeroComayCent(m, 8), e, g, 0);
                        g -= s;
                        if (entidad)
                        {
                            m = R1datas[iddata + 383];
                        }
                        else
                        {m = R1datas[iddata + 83];
                        }
                        cb.ShowTextAligned(2, c.FormatNumeroComayCent(m, 8), e, g, 0);
                        g -= s * 1.5f;
                        if (tIp == 1)
                        {
                            g += 8;
                        }
                        if (entidad)
                        {
                            m = R1datas[iddata + 384];
                        }
                        else
                        {m = R1datas[iddata + 84];
                        }
                        cb.ShowTextAligned(2, c.FormatNumeroComayCent(m, 8), e, g, 0);
                        if (tIp == 1)
                        {
                            g += 2;
                        }
                        g -= s * 1f;
                        if (entidad)
                        {
                            m = R1datas[iddata + 305];
                        }
                        else
                        {m = R1datas[iddata + 5];
                        }
                        cb.ShowTextAligned(2, c.FormatNumeroComayCent(m, 8), e, g, 0);
                        g -= s * 1.8f;
                        if (tIp == 1)
                        {
                            // For tIp 1, s is 12 from here until it is lowered again, so gaps of
                            // s*0.91 become 10.92 points instead of 10.01.
                            s++;
                        }
                        if (entidad)
                        {
                            m = R1datas[iddata + 306];
                        }
                        else
                        {m = R1datas[iddata + 6];
                        }
                        cb.ShowTextAligned(2, c.FormatNumeroComayCent(m, 8), e, g, 0);
                        g -= s * 0.91f;
                        if (entidad)
                        {
                            m = R1datas[iddata + 307];
                        }
                        else
                        {m = R1datas[iddata + 7];
                        }
                        cb.ShowTextAligned(2, c.FormatNumeroComayCent(m, 8), e, g, 0);
                        g -= s * 0.81f;
                        if (entidad)
                        {
                            m = R1datas[iddata + 308];
                        }
                        else
                        {m = R1datas[iddata + 8];
                        }
                        cb.ShowTextAligned(2, c.FormatNumeroComayCent(m, 8), e, g, 0);
                        g -= s * 0.8f;
                        if (entidad)
                        {
                            m = R1datas[iddata + 309];
                        }
                        else
                        {m = R1datas[iddata + 9];
                        }
                        cb.ShowTextAligned(2, c.FormatNumeroComayCent(m, 8), e, g, 0);
                        g -= s * 0.8f;
                        if (entidad)
                        {
                            m = R1datas[iddata + 310];
                        }
                        else
                        {m = R1datas[iddata + 10];
                        }
                        cb.ShowTextAligned(2, c.FormatNumeroComayCent(m, 8), e, g, 0);
                        g -= s * 0.81f;
                        if (entidad)
                        {
                            // Offsets are not printed in numeric order: 36 follows 10, 37 follows
                            // 21, 12 follows 26, and 68 and 69 follow 31. Moving a line means
                            // moving its offset with it.
                            m = R1datas[iddata + 336];
                        }
                        else
                        {m = R1datas[iddata + 36];
                        }
                        cb.ShowTextAligned(2, c.FormatNumeroComayCent(m, 8), e, g, 0);
                        g -= s * 0.81f;
                        if (entidad)
                        {
                            m = R1datas[iddata + 311];
                        }
                        else
                        {m = R1datas[iddata + 11];
                        }
                        cb.ShowTextAligned(2, c.FormatNumeroComayCent(m, 8), e, g, 0);
                        if (tIp == 1)
                        {
                            g += 0;
                        }
                        g -= s * 1.5f;
                        if (entidad)
                        {
                            m = R1datas[iddata + 313];
                        }
                        else
                        {m = R1datas[iddata + 13];
                        }
                        cb.ShowTextAligned(2, c.FormatNumeroComayCent(m, 8), e, g, 0);
                        g -= s * 0.9f;
                        if (entidad)
                        {
                            m = R1datas[iddata + 314];
                        }
                        else
                        {m = R1datas[iddata + 14];
                        }
                        cb.ShowTextAligned(2, c.FormatNumeroComayCent(m, 8), e, g, 0);
                        g -= s * 0.9f;
                        if (entidad)
                        {
                            m = R1datas[iddata + 315];
                        }
                        else
                        {m = R1datas[iddata + 15];
                        }
                        cb.ShowTextAligned(2, c.FormatNumeroComayCent(m, 8), e, g, 0);
                        g -= s * 0.9f;
                        if (entidad)
                        {
                            m = R1datas[iddata + 316];
                        }
                        else
                        {m = R1datas[iddata + 16];
                        }
                        cb.ShowTextAligned(2, c.FormatNumeroComayCent(m, 8), e, g, 0);
                        g -= s * 0.9f;
                        if (entidad)
                        {
                            m = R1datas[iddata + 317];
                        }
                        else
                        {m = R1datas[iddata + 17];
                        }
                        cb.ShowTextAligned(2, c.FormatNumeroComayCent(m, 8), e, g, 0);
                        g -= s * 0.81f;
                        if (entidad)
                        {
                            m = R1datas[iddata + 318];
                        }
                        else
                        {m = R1datas[iddata + 18];
                        }
                        cb.ShowTextAligned(2, c.FormatNumeroComayCent(m, 8), e, g, 0);
                        g -= s * 0.81f;
                        if (entidad)
                        {
                            m = R1datas[iddata + 319];
                        }
                        else
                        {m = R1datas[iddata + 19];
                        }
                        cb.ShowTextAligned(2, c.FormatNumeroComayCent(m, 8), e, g, 0);
                        g -= s * 0.91f;
                        if (entidad)
                        {
                            m = R1datas[iddata + 320];
                        }
                        else
                        {m = R1datas[iddata + 20];
                        }
                        cb.ShowTextAligned(2, c.FormatNumeroComayCent(m, 8), e, g, 0);
                        g -= s * 0.81f;
                        if (entidad)
                        {
                            m = R1datas[iddata + 321];
                        }
                        else
                        {m = R1datas[iddata + 21];
                        }
                        cb.ShowTextAligned(2, c.FormatNumeroComayCent(m, 8), e, g, 0);
                        g -= s * 0.81f;
                        if (entidad)
                        {
                            m = R1datas[iddata + 337];
                        }
                        else
                        {m = R1datas[iddata + 37];
                        }
                        cb.ShowTextAligned(2, c.FormatNumeroComayCent(m, 8), e, g, 0);
                        g -= s * 1.1f;
                        if (entidad)
                        {
                            m = R1datas[iddata + 322];
                        }
                        else
                        {m = R1datas[iddata + 22];
                        }
                        // This value is drawn 3 points above the current line without changing g,
                        // so the next line's spacing still counts from g.
                        cb.ShowTextAligned(2, c.FormatNumeroComayCent(m, 8), e, g + 3, 0);

                        g -= s * 0.81f;
                        if (entidad)
                        {
                            m = R1datas[iddata + 323];
                        }
                        else
                        {m = R1datas[iddata + 23];
                        }
                        cb.ShowTextAligned(2, c.FormatNumeroComayCent(m, 8), e, g, 0);

                        if (tIp == 1)
                        {
                            g += 4;
                            s -= 1;
                        }
                        // A double gap of 22 points (tIp 0) separates this group from the one
                        // above. For tIp 1, g first rises 4 and s returns to 11.
                        g -= s * 2;
                        if (entidad)
                        {
                            m = R1datas[iddata + 324];
                        }
                        else
                        {m = R1datas[iddata + 24];
                        }
                        cb.ShowTextAligned(2, c.FormatNumeroComayCent(m, 8), e, g, 0);
                        g -= s * 0.9f;
                        if (entidad)
                        {
                            m = R1datas[iddata + 325];
                        }
                        else
                        {m = R1datas[iddata + 25];
                        }
                        cb.ShowTextAligned(2, c.FormatNumeroComayCent(m, 8), e, g, 0);
                        g -= s * 0.9f;
                        if (entidad)
                        {
                            m = R1datas[iddata + 326];
                        }
                        else
                        {m = R1datas[iddata + 26];
                        }
                        cb.ShowTextAligned(2, c.FormatNumeroComayCent(m, 8), e, g, 0);
                        if (tIp == 1)
                        {
                            g -= 1;
                        }

                        g -= s * 0.9f;
                        if (entidad)
                        {
                            m = R1datas[iddata + 312];
                        }
                        else
                        {m = R1datas[iddata + 12];
                        }
                        cb.ShowTextAligned(2, c.FormatNumeroComayCent(m, 8), e, g, 0);
                        g -= s * 0.9f;
                        if (entidad)
                        {
                            m = R1datas[iddata + 327];
                        }
                        else
                        {m = R1datas[iddata + 27];
                        }
                        cb.ShowTextAligned(2, c.FormatNumeroComayCent(m, 8), e, g, 0);
                        g -= s * 0.9f;
                        if (entidad)
                        {
                            m = R1datas[iddata + 328];
                        }
                        else
                        {m = R1datas[iddata + 28];
                        }
                        cb.ShowTextAligned(2, c.FormatNumeroComayCent(m, 8), e, g, 0);
                        if (tIp == 1)
                        {
                            g -= 1;
                        }

                        g -= s * 0.9f;
                        if (entidad)
                        {
                            m = R1datas[iddata + 329];
                        }
                        else
                        {m = R1datas[iddata + 29];
                        }
                        cb.ShowTextAligned(2, c.FormatNumeroComayCent(m, 8), e, g, 0);
                        g -= s * 0.9f;
                        if (entidad)
                        {
                            m = R1datas[iddata + 330];
                        }
                        else
                        {m = R1datas[iddata + 30];
                        }
                        cb.ShowTextAligned(2, c.FormatNumeroComayCent(m, 8), e, g, 0);
                        g -= s * 0.8f;
                        if (entidad)
                        {
                            m = R1datas[iddata + 331];
                        }
                        else
                        {m = R1datas[iddata + 31];
                        }
                        cb.ShowTextAligned(2, c.FormatNumeroComayCent(m, 8), e, g, 0);

                        if (tIp == 1)
                        {
                            g -= 0;
                        }

                        g -= 11;

                        if (entidad)
                        {
                            m = R1datas[iddata + 368];
                        }
                        else
                        {m = R1datas[iddata + 68];
                        }
                        cb.ShowTextAligned(2, c.FormatNumeroComayCent(m, 8), e, g, 0);
                        g -= s * 0.9f;
                        if (entidad)
                        {
                            m = R1datas[iddata + 369];
                        }
                        else
                        {m = R1datas[iddata + 69];
                        }
                        cb.ShowTextAligned(2, c.FormatNumeroComayCent(m, 8), e, g, 0);

                        // Only the second of the two values just printed (offset 69, or 369 for
                        // entidad) goes into totalcobrado. The one at 68/368 is printed but not
                        // summed.
                        totalcobrado += c.tranformacadealong(m);
                        if (tIp == 1)
                        {
                            g++;
                        }

                        g -= s * 1f;
                        if (entidad)
                        {
                            m = R1datas[iddata + 332];
                        }
                        else
                        {m = R1datas[iddata + 32];
                        }
                        cb.ShowTextAligned(2, c.FormatNumeroComayCent(m, 8), e, g, 0);
                        // Only offset 32 (332) feeds totalrete; it is the last value drawn in the
                        // column.
                        totalrete += c.tranformacadealong(m);
                        // The next record's column starts 98 points to the right. e itself is
                        // reset from xpos at the top of the next record.
                        xpos += 98;


                    }
                }
                // Totals are right-aligned at x 757, the assignment inside the call. They sit at y
                // 37 and 24.9, since s is 11 on every path that reaches here. With no markers
                // found, both print as formatted zeros.
                g = 37;
                cb.ShowTextAligned(2, c.FormatNumeroComayCent(totalcobrado.ToString(), 8), e = 757, g, 0);

                g -= s * 1.1f;

                cb.ShowTextAligned(2, c.FormatNumeroComayCent(totalrete.ToString(), 8), e, g, 0);
                float x = 612;
                float y = 762;
                // A value of 2 draws a banner rotated 90 degrees and prints the confirmation
                // number at (30, 12).
                if (ef.EfileConfirmado == 2)
                {
                    cb.SetFontAndSize(bf, 17);
                    cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 315, 652, 90);
                    cb.SetFontAndSize(bf, 7);
                    cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 30, y - 750, 0);
                }
                if (Vercionestudiantyl)
                {
                    // datasalidasyactivado is class state, not a local. Setting it here suppresses
                    // the BORRADOR lines below, and it stays set for whatever reads it afterwards.
                    datasalidasyactivado = true;
                    cb.SetFontAndSize(bf, 17);
                    // The two rotated lines run at x 192 and 392 from y 710.
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", x - 420, y - 52, 90);
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", x - 220, y - 52, 90);
                }

                // Five right-aligned lines at x 500, at y 110, 262, 362, 510 and 662.
                if (!datasalidasyactivado)
                {
                    cb.SetFontAndSize(bf, 15);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, y - 652, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, y - 500, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, y - 400, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, y - 252, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, y - 100, 0);
                
                }
                // Drawn only when the page is not blank, the e-file requirement is on and
                // EfileConfirmado is 0, at y 562, 312 and 162.
                if (!basio && EFILEREQUERIDO && ef.EfileConfirmado == 0)
                {
                    cb.SetFontAndSize(bf, 15);
                    cb.ShowTextAligned(2, " REQUIERE RADICACION ELECTRONICA", 500, y - 600, 0);
                    cb.ShowTextAligned(2, " REQUIERE RADICACION ELECTRONICA", 500, y - 450, 0);
                    cb.ShowTextAligned(2, " REQUIERE RADICACION ELECTRONICA", 500, y - 200, 0);
                }
                // Closes the text block opened before numeroder1s; every marker, amount and
                // overlay above is inside it.
                cb.EndText();
            }
            catch (Exception ex)
            {

                // Any failure, including an index past the end of R1datas, is reported with its
                // message. The same document is returned, so the caller carries on with whatever
                // was drawn up to that point.
                c.trampa(1, ex.Message + ".errror  creando d1");
                return document;
            }
            return document;
        }


        /// <summary>
        /// Draws pages over template page 13. Each places the header, one mark chosen by
        /// laxqueletoca, a row per record in datas, the column totals and the watermarks. The same
        /// document is returned whether or not drawing succeeds.
        /// Twenty-two rows fit above the totals, so each further twenty-two go on another page
        /// with totals of its own.
        /// </summary>
        private Document detalle15(string[] heding, Document document, PdfContentByte cb, automlib.Efiledataextra ef, PdfWriter writer, PdfReader reader, int tIp, string[] datas, int laxqueletoca)
        {
            // This helper does every value conversion on the page and makes the error report in
            // the catch.
            automlib.Cautom c = new automlib.Cautom();
            try
            {

                // e keeps 780 throughout; it is only the reference height for the BORRADOR lines
                // at the end of each page.
                float w = 20;
                float e = 780;
                float g = 780;
                float h = w;
                float i = g;
                float j = g;
                float k = w;
                BaseFont bf = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.WINANSI, BaseFont.NOT_EMBEDDED);
                BaseFont bftext = BaseFont.CreateFont(BaseFont.COURIER, BaseFont.WINANSI, BaseFont.NOT_EMBEDDED);
                BaseFont bfboldiff = BaseFont.CreateFont(BaseFont.COURIER_BOLD, BaseFont.WINANSI, BaseFont.NOT_EMBEDDED);
                // Only the first ten of the twenty slots are set below; they hold the column x
                // positions.
                float[] parameters = new float[20];

                // The page size comes from template page 13 itself, so each new page matches the
                // template image laid over it.
                Rectangle layout = reader.GetPageSize(13);
                document.SetPageSize(layout);
                // desde is where the next page's scan starts; otrapagina is set when a row is
                // left for another page.
                int desde = 0;
                bool otrapagina;
                // Each pass makes one page, and the loop repeats while the row scan left a record
                // over. Because basio skips the whole row block, a blank form always ends after
                // one page.
                do
                {
                otrapagina = false;
                document.NewPage();
                // Each page imports and stamps the template again, since NewPage starts an empty
                // page.
                iTextSharp.text.Image jpg = iTextSharp.text.Image.GetInstance(writer.GetImportedPage(reader, 13));
                jpg.RotationDegrees = 0;
                jpg.ScalePercent(100f);
                jpg.SetAbsolutePosition(0, 0);
                jpg.Border = iTextSharp.text.Rectangle.LEFT_BORDER | iTextSharp.text.Rectangle.BOTTOM_BORDER | iTextSharp.text.Rectangle.TOP_BORDER | iTextSharp.text.Rectangle.RIGHT_BORDER;
                jpg.BorderWidth = 1f;
                document.Add(jpg);

                float a = 20;
                float b = e;
                a = 55;
                b = 508;
                // Draws a white-filled ellipse in the 52 by 52 box from (55, 508) to (107, 560)
                // over the template. The fill color goes back to black so that all later text is
                // black.
                cb.Ellipse(0 + a, b, 52 + a, 52 + b);
                cb.SetColorFill(iTextSharp.text.Color.WHITE);
                cb.Fill();
                cb.Stroke();
                cb.SetColorFill(iTextSharp.text.Color.BLACK);
                // Header values land at y 507 and x 334, 362, 408, 478, 510 and 552. tIp 1 moves
                // only heding[14] 10 points left and then restores k.
                j = 507;// y de la primera linerita
                k = 334;
                cb.BeginText();

                cb.SetFontAndSize(bf, 6);
                // Everything inside this block (header, mark, rows and totals) is drawn only for a
                // non-blank form. With basio, a page gets just the template, the ellipse and the
                // overlays.
                if (!basio)
                {
                    if (tIp == 1)
                    {
                        j += 0;
                    }
                    if (tIp == 1)
                    {
                        k += 0;
                    }

                    cb.ShowTextAligned(0, heding[12], k, j, 0);
                    k += 28;
                    if (tIp == 1)
                    {
                        k -= 0;
                    }
                    string mistringe = "enero";
                    mistringe = heding[13];
                    if (basio) mistringe = "";
                    cb.ShowTextAligned(0, mistringe, k, j, 0);
                    k += 46;
                    if (tIp == 1)
                    {
                        k -= 10;
                    }
                    cb.ShowTextAligned(0, heding[14], k, j, 0);
                    if (tIp == 1)
                    {
                        k += 10;
                    }
                    k += 70;
                    cb.ShowTextAligned(0, heding[21], k, j, 0);
                    k += 32;
                    mistringe = heding[16];
                    if (basio) mistringe = "";
                    cb.ShowTextAligned(0, mistringe, k, j, 0);
                    k += 42;
                    if (tIp == 1)
                    {
                        k -= 0;
                    }
                    cb.ShowTextAligned(0, heding[15], k, j, 0);
                    cb.SetFontAndSize(bf, 8);
                    k = 78;// x de la segunda linerita
                    j = 424;// y de la segunda linerita
                    // laxqueletoca 1 marks (78, 424) and 2 marks (78, 409). Any other value leaves
                    // both boxes empty.
                    if (laxqueletoca == 1)
                    {
                        cb.ShowTextAligned(0, "X", k, j, 0);
                    }
                    if (laxqueletoca == 2)
                    {
                        cb.ShowTextAligned(0, "X", k, j - 15, 0);
                    }

                    h = 210;// x de la tercera linerita
                    i = 479;
                    if (tIp == 1)
                    {
                        i += 0;
                    }

                    // heding[37] goes at (210, 479), and heding[10] 16 points lower and 20 to the
                    // right, at (230, 463).
                    cb.ShowTextAligned(0, heding[37], h, i, 0);
                    i -= 16;
                    cb.ShowTextAligned(0, heding[10], h + 20, i, 0);

                    // Columns: 81 is a left text, 253 a right-aligned X, 280 and 365 left texts,
                    // 465 and 535 formatted amounts, and 602, 660 and 734 raw right-aligned
                    // strings.
                    parameters[0] = 81;
                    parameters[1] = 253;
                    parameters[2] = 280;
                    parameters[3] = 365;
                    parameters[4] = 465;
                    parameters[5] = 535;
                    parameters[6] = 602;
                    parameters[7] = 660;
                    parameters[8] = 734;
                    parameters[9] = 750;
                    // Declared inside the page loop, so the sums start at zero on each page. Only
                    // slots 0 to 4 are used, one for each of columns 5 to 9.
                    long[] totals = new long[10];
                    cb.SetFontAndSize(bf, 6.7f);

                    g = 340;
                    if (tIp == 1)
                    {
                        g += 6;
                    }
                    int filas = 0;
                    // Each row reads the nine entries after its marker, so datas must reach index
                    // s+9 for every marker. A shorter array throws and ends in the catch.
                    for (int s = desde; s < datas.Length; s++)
                    {
                        if (dt.DSP == datas[s])
                        {
                            // A twenty-third row ends the page and starts the next one.
                            if (filas == 22)
                            {
                                // desde takes the marker's own index, so the next page's scan
                                // begins on that record and counts it as its first row.
                                desde = s;
                                otrapagina = true;
                                break;
                            }
                            filas++;

                            cb.ShowTextAligned(0, datas[s + 1], parameters[0], g, 0);
                            // The X is drawn only for the exact lowercase string "si".
                            if (datas[s + 2] == "si")
                            {
                                cb.ShowTextAligned(2, "X", parameters[1], g, 0);
                            }
                            cb.ShowTextAligned(0, datas[s + 3], parameters[2], g, 0);
                            cb.ShowTextAligned(0, datas[s + 4], parameters[3], g, 0);
                            cb.ShowTextAligned(2, c.FormatNumeroComayCent(datas[s + 5], 8), parameters[4], g, 0);
                            cb.ShowTextAligned(2, c.FormatNumeroComayCent(datas[s + 6], 8), parameters[5], g, 0);
                            // These three columns are printed as given but still parsed into
                            // totals. Their totals are formatted even though the rows are not.
                            cb.ShowTextAligned(2, datas[s + 7], parameters[6], g, 0);
                            cb.ShowTextAligned(2, datas[s + 8], parameters[7], g, 0);
                            cb.ShowTextAligned(2, datas[s + 9], parameters[8], g, 0);

                            totals[0] += c.tranformacadealong(datas[s + 5]);
                            totals[1] += c.tranformacadealong(datas[s + 6]);
                            totals[2] += c.tranformacadealong(datas[s + 7]);
                            totals[3] += c.tranformacadealong(datas[s + 8]);
                            totals[4] += c.tranformacadealong(datas[s + 9]);
                            // Rows are 11 points apart, starting at 340 (346 for tIp 1), so the
                            // tenth row sits at 241 and the twenty-second at 109.
                            g -= 11;
                        }
                    }
                    // Totals sit at y 100 (106 for tIp 1), just below the last possible row at 109
                    // (115 for tIp 1). They are right-aligned under their columns.
                    g = 100;
                    if (tIp == 1)
                    {
                        g += 6;
                    }
                    cb.ShowTextAligned(2, c.FormatNumeroComayCent(totals[0].ToString(), 8), parameters[4], g, 0);
                    cb.ShowTextAligned(2, c.FormatNumeroComayCent(totals[1].ToString(), 8), parameters[5], g, 0);
                    cb.ShowTextAligned(2, c.FormatNumeroComayCent(totals[2].ToString(), 8), parameters[6], g, 0);
                    cb.ShowTextAligned(2, c.FormatNumeroComayCent(totals[3].ToString(), 8), parameters[7], g, 0);
                    cb.ShowTextAligned(2, c.FormatNumeroComayCent(totals[4].ToString(), 8), parameters[8], g, 0);

                }
                if (tIp != 1)
                {
                    cb.SetFontAndSize(bf, 6);
                }

                // The rotated banner goes at x 300 and the confirmation number at (40, 20). It is
                // repeated on every page of the set.
                if (ef.EfileConfirmado == 2)
                {
                    cb.SetFontAndSize(bf, 17);
                    cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 300, 652, 90);
                    cb.SetFontAndSize(bf, 10);
                    cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 40, 780 - 760, 0);
                }
                // With e at 780, the lines fall at y 128, 280, 380, 528 and 680, again on every
                // page.
                if (!datasalidasyactivado)
                {
                    cb.SetFontAndSize(bf, 15);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, e - 652, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, e - 500, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, e - 400, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, e - 252, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, e - 100, 0);
                }
                // The text block is closed on every page before the loop decides whether another
                // page follows.
                cb.EndText();
                } while (otrapagina);

            }
            catch (Exception ex)
            {

                // Any failure is reported with its message, and the same document is returned.
                // Pages already made stay in it.
                c.trampa(1, ex.Message + ".errror  creando d1");
                return document;
            }
            return document;
        }
    }

}
