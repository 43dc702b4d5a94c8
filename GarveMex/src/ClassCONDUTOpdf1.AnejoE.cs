/*
 * Builds the Anejo E and Anejo E1 pages of a PDF by stamping a blank form page from reader and
 * writing header fields, record rows and totals onto it, then handing off to anejo12 or anejo13
 * for further detail pages. Each method first reads several record arrays through
 * aut.BinRecordLector and sums the amount fields of records that match the caller's keys. A page
 * is drawn only when one of those sums is above zero. All drawing goes through the shared
 * PdfContentByte, so text stays between BeginText and EndText, and the follow-up pages are
 * requested only after EndText. Both methods return the Document they were given, including when
 * an exception is caught and logged through aut.trampa.
 */
using System;
using automlib;
using iTextSharp.text;
using iTextSharp.text.pdf;


namespace GarveMex
{
    internal partial class ClassCONDUTOpdf1
    {

        #region
        /// <summary>
        /// Draws one Anejo E form page, imported page 16 of reader, for records whose fields at
        /// offsets 12 and 11 equal Tipodeplanilla and numeroderecordenjklm, then adds anejo12 pages
        /// for flagged sections. Files 1 to 5 feed sections 1 to 5 and file 6 feeds the two totals
        /// near the bottom. numerosecuenciaE is a ref counter that rises by one only when the page
        /// is drawn, and the new value is printed on it. If no sum in slots 1 to 6 is above zero,
        /// nothing is drawn and document comes back unchanged.
        /// </summary>
        private Document anejoE(string[] heding, Document document,
               PdfContentByte cb, Efiledataextra ef,
               PdfWriter writer, PdfReader reader, PdfReader reade2r, int tIp, string Tipodeplanilla, string numeroderecordenjklm, string numerosecuencia, iTextSharp.text.Rectangle psize, ref int numerosecuenciaE)
        {
            // One instance serves the whole call: record reading, string-to-long conversion,
            // amount formatting through quitarcentabosSolamente, and the error log in the catch
            // block.
            Cautom aut = new Cautom();

            try
            {

                // Scratch total, reused for whichever section is printed in summary form and
                // finally for the grand total at the bottom.
                long valorP;
                // Four base fonts are created, but only Plane (Helvetica Bold, CP1252) and
                // PlaneCourier (Courier, CP1250) are set on cb further down.
                iTextSharp.text.pdf.BaseFont Courier = iTextSharp.text.pdf.BaseFont.CreateFont(iTextSharp.text.pdf.BaseFont.COURIER, iTextSharp.text.pdf.BaseFont.CP1252, iTextSharp.text.pdf.BaseFont.NOT_EMBEDDED);
                iTextSharp.text.pdf.BaseFont Coubf = iTextSharp.text.pdf.BaseFont.CreateFont(iTextSharp.text.pdf.BaseFont.COURIER_BOLD, iTextSharp.text.pdf.BaseFont.CP1252, iTextSharp.text.pdf.BaseFont.NOT_EMBEDDED);
                iTextSharp.text.pdf.BaseFont Plane = iTextSharp.text.pdf.BaseFont.CreateFont(iTextSharp.text.pdf.BaseFont.HELVETICA_BOLD, iTextSharp.text.pdf.BaseFont.CP1252, iTextSharp.text.pdf.BaseFont.NOT_EMBEDDED);
                iTextSharp.text.pdf.BaseFont PlaneCourier = iTextSharp.text.pdf.BaseFont.CreateFont(iTextSharp.text.pdf.BaseFont.COURIER, iTextSharp.text.pdf.BaseFont.CP1250, iTextSharp.text.pdf.BaseFont.NOT_EMBEDDED);

                // Slot 0 is never used, so section n uses slot n. totalporcad[6] and [7] hold the
                // two sums from file 6. total1041 and total1042 are filled only for section 1,
                // from the amounts at offsets 4 and 6.
                long[] totalporcad = new long[10];
                long[] total1041 = new long[10];
                long[] total1042 = new long[10];

                // detalle decides whether any page is drawn. hayaqdetalle[n] decides whether
                // section n is printed row by row or as a summary line, and whether an anejo12
                // page follows.
                bool detalle = false;
                bool[] hayaqdetalle = new bool[10];

                // Anejo E

                string[] strg1E = aut.BinRecordLector(clien + "1" + dt.AnejoE, Servidor);
                // These six reads differ only in the digit between clien and dt.AnejoE. Each
                // result is a flat string array, or null. The loops below treat an entry equal to
                // dt.DSP as the start of a record, with its fields at fixed offsets after it.
                string[] strg2E = aut.BinRecordLector(clien + "2" + dt.AnejoE, Servidor);
                string[] strg3E = aut.BinRecordLector(clien + "3" + dt.AnejoE, Servidor);
                string[] strg4E = aut.BinRecordLector(clien + "4" + dt.AnejoE, Servidor);
                string[] strg5E = aut.BinRecordLector(clien + "5" + dt.AnejoE, Servidor);
                string[] strg6E = aut.BinRecordLector(clien + "6" + dt.AnejoE, Servidor);

                // Counts the matching records of the current file. It is reset to zero before each
                // of files 2 to 5, so each section is counted on its own.
                int registro = 0;

                // A null array leaves that section's sums at zero and its flag false.
                if (strg1E != null)
                {
                    for (int i = 0; i < strg1E.Length; i++)
                    {
                        // Only entries equal to dt.DSP are taken as record starts and every other
                        // index is passed over. The loop therefore steps through the array one
                        // entry at a time, not one record at a time.
                        if (strg1E[i] == dt.DSP)
                        {
                            // A record counts only when both keys agree: offset 12 must equal
                            // Tipodeplanilla and offset 11 must equal numeroderecordenjklm, so
                            // existe must reach 2. For example, a record with the right
                            // Tipodeplanilla but a different numeroderecordenjklm gives existe 1
                            // and adds nothing.
                            int existe = 0;
                            if (Tipodeplanilla == strg1E[i + 12])
                            {
                                existe++;
                            }
                            if (numeroderecordenjklm == strg1E[i + 11])
                            {
                                existe++;
                            }
                            if (existe == 2)
                            {
                                registro++;
                                // Section 1 is the only one that also keeps column totals for
                                // offsets 4 and 6. Offset 8 goes into the section total, as in the
                                // other sections. aut.tranformacadealong converts each string to
                                // long before it is added.
                                total1041[1] += aut.tranformacadealong(strg1E[i + 4]);
                                total1042[1] += aut.tranformacadealong(strg1E[i + 6]);
                                totalporcad[1] += aut.tranformacadealong(strg1E[i + 8]);
                            }
                        }
                    }

                }


                // Four or more matching records switch section 1 to summary mode; three or fewer
                // keep itemized rows. For example, registro 3 leaves hayaqdetalle[1] false and
                // registro 4 sets it true.
                if (registro > 3)
                {
                    hayaqdetalle[1] = true;
                }

                registro = 0;

                if (strg2E != null)
                {
                    for (int i = 0; i < strg2E.Length; i++)
                    {
                        if (strg2E[i] == dt.DSP)
                        {
                            int existe = 0;
                            if (Tipodeplanilla == strg2E[i + 12])
                            {
                                existe++;
                            }
                            if (numeroderecordenjklm == strg2E[i + 11])
                            {
                                existe++;
                            }
                            if (existe == 2)
                            {
                                registro++;
                                // Sections 2 to 5 keep only the offset 8 sum and apply the same
                                // four-record threshold as section 1.
                                totalporcad[2] += aut.tranformacadealong(strg2E[i + 8]);
                            }
                        }
                    }

                }

                if (registro > 3)
                {
                    hayaqdetalle[2] = true;
                }

                registro = 0;

                if (strg3E != null)
                {
                    for (int i = 0; i < strg3E.Length; i++)
                    {
                        if (strg3E[i] == dt.DSP)
                        {
                            int existe = 0;
                            if (Tipodeplanilla == strg3E[i + 12])
                            {
                                existe++;
                            }
                            if (numeroderecordenjklm == strg3E[i + 11])
                            {
                                existe++;
                            }

                            if (existe == 2)
                            {
                                registro++;
                                totalporcad[3] += aut.tranformacadealong(strg3E[i + 8]);
                            }
                        }
                    }

                }


                if (registro > 3)
                {
                    hayaqdetalle[3] = true;
                }

                registro = 0;

                if (strg4E != null)
                {
                    for (int i = 0; i < strg4E.Length; i++)
                    {
                        if (strg4E[i] == dt.DSP)
                        {
                            int existe = 0;
                            if (Tipodeplanilla == strg4E[i + 12])
                            {
                                existe++;
                            }
                            if (numeroderecordenjklm == strg4E[i + 11])
                            {
                                existe++;
                            }
                            if (existe == 2)
                            {
                                registro++;
                                totalporcad[4] += aut.tranformacadealong(strg4E[i + 8]);
                            }
                        }
                    }

                }

                if (registro > 3)
                {
                    hayaqdetalle[4] = true;
                }

                registro = 0;

                if (strg5E != null)
                {
                    for (int i = 0; i < strg5E.Length; i++)
                    {
                        if (strg5E[i] == dt.DSP)
                        {
                            int existe = 0;
                            if (Tipodeplanilla == strg5E[i + 12])
                            {
                                existe++;
                            }
                            if (numeroderecordenjklm == strg5E[i + 11])
                            {
                                existe++;
                            }
                            if (existe == 2)
                            {
                                registro++;
                                totalporcad[5] += aut.tranformacadealong(strg5E[i + 8]);
                            }
                        }
                    }

                }

                if (registro > 3)
                {
                    hayaqdetalle[5] = true;
                }

                registro = 0;

                if (strg6E != null)
                {
                    for (int i = 0; i < strg6E.Length; i++)
                    {
                        // File 6 has its own layout. The keys sit at offset 3 (Tipodeplanilla) and
                        // offset 4 (numeroderecordenjklm), and its two amounts at offsets 1 and 2
                        // go to totalporcad[6] and [7]. No count is kept, so file 6 never gets
                        // itemized rows or an anejo12 page.
                        if (strg6E[i] == dt.DSP)
                        {
                            int existe = 0;
                            if (Tipodeplanilla == strg6E[i + 3])
                            {
                                existe++;
                            }
                            if (numeroderecordenjklm == strg6E[i + 4])
                            {
                                existe++;
                            }
                            if (existe == 2)
                            {
                                totalporcad[6] += aut.tranformacadealong(strg6E[i + 1]);
                                totalporcad[7] += aut.tranformacadealong(strg6E[i + 2]);
                            }
                        }
                    }

                }

                // A page is drawn when any of slots 1 to 6 is above zero; slot 7 alone does not
                // trigger it, and zero or negative totals count as nothing. For example, if every
                // section is empty but totalporcad[6] is 150, the page is still produced.
                if (totalporcad[1] > 0)
                {
                    detalle = true;
                }

                if (totalporcad[2] > 0)
                {
                    detalle = true;
                }

                if (totalporcad[3] > 0)
                {
                    detalle = true;
                }

                if (totalporcad[4] > 0)
                {
                    detalle = true;
                }

                if (totalporcad[5] > 0)
                {
                    detalle = true;
                }

                if (totalporcad[6] > 0)
                {
                    detalle = true;
                }


                // CREAR ANEJOE

                if (detalle)
                {
                    // These start from the US Letter size in points (612 by 792) and are reused as
                    // running positions. ypluss becomes the row spacing.
                    Single x1 = 612, y1 = 792, x2 = 612, y2 = 792, ypluss = 12.1F;
                    Single current_y = 792F;
                    Single current_x = 612F;

                    // Both branches pick page 16, so the form template does not depend on tIp.
                    int pagaespecial = 16;

                    if (tIp == 1)
                    {
                        pagaespecial = 16;
                    }

                    // NewPage must come before AddTemplate so the imported form lands on the fresh
                    // page and not on the previous one.
                    document.NewPage();

                    // taking form 
                    PdfImportedPage page1;
                    page1 = writer.GetImportedPage(reader, pagaespecial);

                    // The template is placed at the origin, so every coordinate below is an
                    // absolute point on the form.
                    cb.AddTemplate(page1, 0, 0);

                    cb.BeginText();

                    // The header row is written in 6-point Helvetica Bold.
                    cb.SetFontAndSize(Plane, 6);


                    // Nombre 
                    if (tIp == 1)
                    {
                        current_x = current_x + 9;
                    }

                    // After this run of assignments, current_x is 612 - 383 = 229 and current_y is
                    // 792 - 102 = 690. That is where the header row starts.
                    current_x = 0;

                    current_y = 400;

                    current_x = 7;
                    current_y = 0;

                    current_y = 792;
                    current_x = 612;

                    current_y = current_y - 102;

                    current_x = current_x - 383;

                    // Header positions when tIp is not 1: heding[12] at 229, heding[13] at 259,
                    // heding[14] at 299, heding[21] at 351, the month at 379 - 3 = 376, heding[15]
                    // at 419 and the sequence number at 530. With tIp 1 they are 229, 250, 281,
                    // 353, 369, 403 and 514.
                    string dd1 = "";


                    cb.ShowTextAligned(0, heding[12], current_x, current_y, 0);
                    current_x = current_x + 30;
                    if (tIp == 1)
                    {
                        current_x = current_x - 9;
                    }

                    dd1 = heding[13];
                    // When basio is set, heding[13] is swapped for an empty string; the other
                    // header values are still printed.
                    if (basio)
                    {
                        dd1 = "";
                    }


                    cb.ShowTextAligned(0, dd1, current_x, current_y, 0);
                    current_x = current_x + 40;
                    if (tIp == 1)
                    {
                        current_x = current_x - 9;
                    }
                    cb.ShowTextAligned(0, heding[14], current_x, current_y, 0);

                    if (tIp == 1)
                    {
                        current_x = current_x + 20;
                    }
                    current_x = current_x + 52;
                    cb.ShowTextAligned(0, heding[21], current_x, current_y, 0);

                    if (tIp == 1)
                    {
                        current_x = current_x - 9;
                    }

                    current_x = current_x + 28;

                    // The month defaults to "diciembre". Either heding[38] or heding[200] equal to
                    // "1" replaces it with heding[16], and basio blanks it in every case.
                    dd1 = "diciembre";
                    if (heding[38] == "1")
                    {
                        dd1 = heding[16];
                    }
                    if (heding[200] == "1")
                    {
                        dd1 = heding[16];
                    }
                    if (basio)
                    {
                        dd1 = "";
                    }

                    cb.ShowTextAligned(0, dd1, current_x - 3, current_y, 0);
                    current_x = current_x + 40;
                    if (tIp == 1)
                    {
                        current_x = current_x - 9;
                    }
                    cb.ShowTextAligned(0, heding[15], current_x, current_y, 0);

                    // A heding[10] ending in "8749" forces section 1 into summary mode, with an
                    // anejo12 page, even when it has three or fewer rows.
                    if (heding[10].EndsWith("8749"))
                    {
                        hayaqdetalle[1] = true;
                    }

                    // The counter rises before it is printed, so the page shows the caller's value
                    // plus one and the caller sees the new value on return. The anejo12 calls
                    // below get a copy, so they do not move it.
                    numerosecuenciaE = (numerosecuenciaE) + 1;

                    cb.ShowTextAligned(0, numerosecuenciaE.ToString(), current_x + 111, current_y, 0);

                    // The 14-point setting is replaced at once by 9; no text is shown between
                    // them.
                    cb.SetFontAndSize(Plane, 14);

                    cb.SetFontAndSize(Plane, 9);


                    // The header text block is closed before the ellipse is drawn, because PDF
                    // does not allow path painting inside a text object.
                    cb.EndText();

                    Single x, y, xc;

                    x = 612;
                    y = 792;
                    xc = 612;

                    // A white filled ellipse is painted over part of the form. Its bounding box is
                    // (57, 689) to (114, 749) for tIp 1, and (64, 684) to (114, 734) otherwise.
                    if (tIp == 1)
                    {
                        xc = 57;
                        y = 689;

                        cb.Ellipse(0 + xc, y, 57 + xc, 60 + y);
                        cb.SetColorFill(iTextSharp.text.Color.WHITE);
                        cb.Fill();
                        cb.Stroke();

                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                    }

                    else
                    {
                        xc = 64;
                        y = 684;

                        cb.Ellipse(0 + xc, y, 50 + xc, 50 + y);
                        cb.SetColorFill(iTextSharp.text.Color.WHITE);
                        cb.Fill();
                        cb.Stroke();

                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                    }


                    // These steps place heding[37] at (42, 657), or (42, 660) for tIp 1, and
                    // heding[10] at x 472 on the same line.
                    x1 = x1 - 570;
                    y1 = y1 - 135;

                    cb.BeginText();
                    if (tIp == 1)
                    {
                        y1 = y1 + 3;
                    }

                    cb.ShowTextAligned(0, heding[37], x1, y1, 0);


                    x1 = x1 + 430;
                    cb.ShowTextAligned(0, heding[10], x1, y1, 0);


                    // d is the first-column label of summary lines. It also replaces the name on
                    // itemized section 1 rows when heding[10] ends in "9877".
                    string d = "Ver Detalle 12";

                    cb.SetFontAndSize(Plane, 7.5F);

                    // The rows below use 7.5-point type. Row spacing becomes 12.1 + 7 = 19.1
                    // points. The column steps give these positions from the left: 32 for the
                    // name, 207, 332 (right edge of the offset 4 amount), 427 (right edge of the
                    // offset 6 amount), 442, and 572 for the section total in x2.
                    x1 = 530;

                    ypluss = ypluss + 7;

                    x2 = 572;

                    float x3 = 32;

                    float x4 = 175;

                    float x5 = 125 + 0;

                    float x6 = 95 - 0;

                    float x7 = 15 + 0;

                    float x8 = 130 + 0;


                    //1
                    x1 = 530;

                    // In itemized mode each matching record gets one row, starting at y 530 and
                    // moving down 19.1 points per row. Three rows therefore sit at 530, 510.9 and
                    // 491.8.
                    if (hayaqdetalle[1] == false)
                    {

                        if (strg1E != null)
                        {

                            for (int i = 0; i < strg1E.Length; i++)
                            {
                                if (strg1E[i] == dt.DSP)
                                {
                                    int existe = 0;
                                    if (Tipodeplanilla == strg1E[i + 12])
                                    {
                                        existe++;
                                    }
                                    if (numeroderecordenjklm == strg1E[i + 11])
                                    {
                                        existe++;
                                    }
                                    if (existe == 2)
                                    {
                                        x = x3;

                                        if (heding[10].EndsWith("9877"))
                                        {
                                            cb.ShowTextAligned(0, d, x, x1, 0);
                                        }
                                        else
                                        {
                                            // The first column shows the record field at offset 1,
                                            // unless heding[10] ends in "9877"; then d appears on
                                            // every row instead.
                                            cb.ShowTextAligned(0, strg1E[1 + i], x, x1, 0);
                                        }
                                        x += x4;
                                        cb.ShowTextAligned(0, strg1E[3 + i], x, x1, 0);
                                        x += x5;
                                        cb.ShowTextAligned(2, strg1E[4 + i], x, x1, 0);
                                        x += x6;
                                        cb.ShowTextAligned(2, strg1E[6 + i], x, x1, 0);
                                        x += x7;
                                        cb.ShowTextAligned(0, strg1E[7 + i], x, x1, 0);
                                        x += x8;
                                        // The offset 8 amount is right-aligned on x2, which is 572
                                        // at this point.
                                        cb.ShowTextAligned(2, strg1E[8 + i], x2, x1, 0);
                                        x1 -= ypluss;
                                    }
                                }
                            }
                            // After the rows, the section 1 totals are written at y 475. The
                            // offset 6 total is right-aligned at 427 and the section total at x,
                            // which is 572 after a row has been drawn. Both are formatted by
                            // aut.quitarcentabosSolamente.
                            cb.ShowTextAligned(2, aut.quitarcentabosSolamente(total1042[1].ToString()), 427, 475, 0);
                            cb.ShowTextAligned(2, aut.quitarcentabosSolamente(totalporcad[1].ToString()), x, 475, 0);

                        }
                    }
                    else
                    {

                        // For tIp 1 only x1 actually moves, up 5 points to 535; the other
                        // adjustments add or subtract zero.
                        if (tIp == 1)
                        {
                            x1 = x1 + 5;
                            x4 = x4 + 0;
                            x5 = x5 + 0;
                            x6 = x6 - 0;
                            x7 = x7 + 0;

                        }


                        // Summary mode prints one line at y 530: d, the word "Varios" twice, the
                        // offset 4 total right-aligned at 332, and the section total at 572.
                        valorP = totalporcad[1];

                        x = x3;
                        cb.ShowTextAligned(0, d, x, x1, 0);
                        x += x4;
                        cb.ShowTextAligned(0, "Varios", x, x1, 0);
                        x += x5;
                        cb.ShowTextAligned(2, aut.quitarcentabosSolamente(total1041[1].ToString()), x, x1, 0);
                        x += x6;
                        x += x7;
                        cb.ShowTextAligned(0, "Varios", x, x1, 0);
                        x += x8;
                        // x2 takes the running x here, which again comes to 32 + 175 + 125 + 95 +
                        // 15 + 130 = 572, so later sections still align on 572.
                        x2 = x;
                        cb.ShowTextAligned(2, aut.quitarcentabosSolamente(valorP.ToString()), x2, x1, 0);

                        // Three row steps below the summary line (530 - 57.3 = 472.7), the section
                        // total is printed again in the total column.
                        x1 -= ypluss;
                        x = x3;
                        x1 -= ypluss;
                        x1 -= ypluss;
                        cb.ShowTextAligned(2, aut.quitarcentabosSolamente(valorP.ToString()), x - 145, x1, 0);
                        cb.ShowTextAligned(2, aut.quitarcentabosSolamente(valorP.ToString()), x2, x1, 0);
                    }

                    // Setting the flag only after section 1 is drawn keeps its itemized rows on
                    // this page but still requests an anejo12 page for it further down.
                    if (heding[10].EndsWith("9877"))
                    {
                        hayaqdetalle[1] = true;
                    }
                    //2

                    x1 = 439;

                    // Sections 2 to 5 start at the fixed heights 439, 345, 249 and 151 and print
                    // the same six columns. Their last column is aligned on the running x, which
                    // is 572 after the final step.
                    if (hayaqdetalle[2] == false)
                    {
                        if (strg2E != null)
                        {
                            for (int i = 0; i < strg2E.Length; i++)
                            {
                                if (strg2E[i] == dt.DSP)
                                {
                                    int existe = 0;
                                    if (Tipodeplanilla == strg2E[i + 12])
                                    {
                                        existe++;
                                    }
                                    if (numeroderecordenjklm == strg2E[i + 11])
                                    {
                                        existe++;
                                    }
                                    if (existe == 2)
                                    {
                                        x = x3;
                                        cb.ShowTextAligned(0, strg2E[1 + i], x, x1, 0);
                                        x += x4;
                                        cb.ShowTextAligned(0, strg2E[3 + i], x, x1, 0);
                                        x += x5;
                                        cb.ShowTextAligned(2, strg2E[4 + i], x, x1, 0);
                                        x += x6;
                                        cb.ShowTextAligned(2, strg2E[6 + i], x, x1, 0);
                                        x += x7;
                                        cb.ShowTextAligned(0, strg2E[7 + i], x, x1, 0);
                                        x += x8;
                                        cb.ShowTextAligned(2, strg2E[8 + i], x, x1, 0);
                                        x1 -= ypluss;
                                    }
                                }
                            }
                        }
                    }
                    else
                    {
                        // The section 2 summary puts d in the first column and the section total
                        // at x2. The total is repeated three rows lower, at 439 - 57.3 = 381.7.
                        cb.ShowTextAligned(0, d, x3, x1, 0);
                        valorP = totalporcad[2];
                        cb.ShowTextAligned(2, aut.quitarcentabosSolamente(valorP.ToString()), x2, x1, 0);
                        x1 -= ypluss;
                        x1 -= ypluss;
                        x1 -= ypluss;
                        cb.ShowTextAligned(2, aut.quitarcentabosSolamente(valorP.ToString()), x2, x1, 0);
                    }

                    //3

                    x1 = 345;

                    if (hayaqdetalle[3] == false)
                    {
                        if (strg3E != null)
                        {
                            for (int i = 0; i < strg3E.Length; i++)
                            {
                                if (strg3E[i] == dt.DSP)
                                {
                                    int existe = 0;
                                    if (Tipodeplanilla == strg3E[i + 12])
                                    {
                                        existe++;
                                    }
                                    if (numeroderecordenjklm == strg3E[i + 11])
                                    {
                                        existe++;
                                    }
                                    if (existe == 2)
                                    {
                                        x = x3;
                                        cb.ShowTextAligned(0, strg3E[1 + i], x, x1, 0);
                                        x += x4;
                                        cb.ShowTextAligned(0, strg3E[3 + i], x, x1, 0);
                                        x += x5;
                                        cb.ShowTextAligned(2, strg3E[4 + i], x, x1, 0);
                                        x += x6;
                                        cb.ShowTextAligned(2, strg3E[6 + i], x, x1, 0);
                                        x += x7;
                                        cb.ShowTextAligned(0, strg3E[7 + i], x, x1, 0);
                                        x += x8;
                                        cb.ShowTextAligned(2, strg3E[8 + i], x, x1, 0);
                                        x1 -= ypluss;
                                    }
                                }
                            }
                        }
                    }
                    else
                    {
                        // The section 3 summary also prints d a second time, one row below the
                        // first line, before repeating the total three rows down.
                        cb.ShowTextAligned(0, d, x3, x1, 0);
                        valorP = totalporcad[3];
                        cb.ShowTextAligned(2, aut.quitarcentabosSolamente(valorP.ToString()), x2, x1, 0);
                        x1 -= ypluss;
                        cb.ShowTextAligned(0, d, x3, x1, 0);
                        x1 -= ypluss;
                        x = x3;
                        x1 -= ypluss;
                        cb.ShowTextAligned(2, aut.quitarcentabosSolamente(valorP.ToString()), x2, x1, 0);
                    }

                    //4
                    x1 = 249;
                    if (hayaqdetalle[4] == false)
                    {
                        if (strg4E != null)
                        {
                            for (int i = 0; i < strg4E.Length; i++)
                            {
                                if (strg4E[i] == dt.DSP)
                                {
                                    int existe = 0;
                                    if (Tipodeplanilla == strg4E[i + 12])
                                    {
                                        existe++;
                                    }
                                    if (numeroderecordenjklm == strg4E[i + 11])
                                    {
                                        existe++;
                                    }
                                    if (existe == 2)
                                    {
                                        x = x3;
                                        cb.ShowTextAligned(0, strg4E[1 + i], x, x1, 0);
                                        x += x4;
                                        cb.ShowTextAligned(0, strg4E[3 + i], x, x1, 0);
                                        x += x5;
                                        cb.ShowTextAligned(2, strg4E[4 + i], x, x1, 0);
                                        x += x6;
                                        cb.ShowTextAligned(2, strg4E[6 + i], x, x1, 0);
                                        x += x7;
                                        cb.ShowTextAligned(0, strg4E[7 + i], x, x1, 0);
                                        x += x8;
                                        cb.ShowTextAligned(2, strg4E[8 + i], x, x1, 0);
                                        x1 -= ypluss;
                                    }
                                }
                            }
                        }
                    }
                    else
                    {

                        // This adjustment subtracts zero, so both form types share the same height
                        // for section 4.
                        if (tIp == 1)
                        {
                            x1 = x1 - 0;
                        }

                        cb.ShowTextAligned(0, d, x3, x1, 0);
                        valorP = totalporcad[4];
                        cb.ShowTextAligned(2, aut.quitarcentabosSolamente(valorP.ToString()), x2, x1, 0);
                        x1 -= ypluss;
                        x1 -= ypluss;
                        x1 -= ypluss;
                        cb.ShowTextAligned(2, aut.quitarcentabosSolamente(valorP.ToString()), x2, x1, 0);
                    }

                    x1 = 151;
                    if (hayaqdetalle[5] == false)
                    {
                        if (strg5E != null)
                        {
                            for (int i = 0; i < strg5E.Length; i++)
                            {
                                if (strg5E[i] == dt.DSP)
                                {
                                    int existe = 0;
                                    if (Tipodeplanilla == strg5E[i + 12])
                                    {
                                        existe++;
                                    }
                                    if (numeroderecordenjklm == strg5E[i + 11])
                                    {
                                        existe++;
                                    }
                                    if (existe == 2)
                                    {
                                        x = x3;
                                        cb.ShowTextAligned(0, strg5E[1 + i], x, x1, 0);
                                        x += x4;
                                        cb.ShowTextAligned(0, strg5E[3 + i], x, x1, 0);
                                        x += x5;
                                        cb.ShowTextAligned(2, strg5E[4 + i], x, x1, 0);
                                        x += x6;
                                        cb.ShowTextAligned(2, strg5E[6 + i], x, x1, 0);
                                        x += x7;
                                        cb.ShowTextAligned(0, strg5E[7 + i], x, x1, 0);
                                        x += x8;
                                        cb.ShowTextAligned(2, strg5E[8 + i], x, x1, 0);
                                        x1 -= ypluss;
                                    }
                                }
                            }
                        }
                    }
                    else
                    {
                        // The section 5 summary prints the raw long from totalporcad[5] without
                        // passing it through aut.quitarcentabosSolamente.
                        cb.ShowTextAligned(0, d, x3, x1, 0);
                        cb.ShowTextAligned(2, totalporcad[5].ToString(), x2, x1, 0);
                        x1 -= ypluss;
                        x1 -= ypluss;
                        x1 -= ypluss;
                        cb.ShowTextAligned(2, totalporcad[5].ToString(), x2, x1, 0);
                    }

                    // total por casillero 

                    x1 = 75;

                    // The two file 6 totals sit on y 75 and are printed unformatted:
                    // totalporcad[7] right-aligned at 572 - 174 = 398 and totalporcad[6] at 572.
                    if (tIp == 1)
                    {
                        x -= 95;
                    }
                    cb.ShowTextAligned(2, totalporcad[7].ToString(), x2 - 174, x1, 0);

                    if (tIp == 1)
                    {
                        x += 95;
                    }
                    cb.ShowTextAligned(2, totalporcad[6].ToString(), x2, x1, 0);
                    x1 -= ypluss * 1.2F;

                    // The grand total at y 44 adds slots 1 to 6. totalporcad[7], shown on the line
                    // above, is not part of this sum.
                    valorP = totalporcad[1];
                    valorP += totalporcad[2];
                    valorP += totalporcad[3];
                    valorP += totalporcad[4];
                    valorP += totalporcad[5];
                    valorP += totalporcad[6];


                    x1 = 44;

                    cb.ShowTextAligned(2, valorP.ToString(), x2, x1, 0);
                    cb.SetFontAndSize(Plane, 6);



                    // RADICADO 
                    if (ef.EfileConfirmado == 3)
                    {
                        // When ef.EfileConfirmado is 3, a 17-point banner is drawn rotated 90
                        // degrees and right-aligned on (300, 652). The confirmation number follows
                        // in 10 point along the bottom at (40, 6).
                        cb.SetFontAndSize(PlaneCourier, 17);
                        cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 300, 652, 90);
                        cb.SetFontAndSize(PlaneCourier, 10);
                        cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 40f, 6f, 0);

                    }

                    // The text block must be closed before anejo12 runs, because those calls start
                    // new pages on the same cb.
                    cb.EndText();


                    // Each flagged section gets its own anejo12 call, in order 1 to 5, with that
                    // section's record array and its digit as a string. The returned Document
                    // replaces the local one, so each call builds on the pages the previous one
                    // added.
                    if (hayaqdetalle[1])
                    {
                        document = anejo12(reade2r, heding, document, cb, ef,
                                         writer, tIp, Tipodeplanilla, numeroderecordenjklm, numerosecuencia, psize, strg1E, "1", numerosecuenciaE);
                    }

                    if (hayaqdetalle[2])
                    {
                        document = anejo12(reade2r, heding, document, cb, ef,
                                         writer, tIp, Tipodeplanilla, numeroderecordenjklm, numerosecuencia, psize, strg2E, "2", numerosecuenciaE);
                    }
                    if (hayaqdetalle[3])
                    {
                        document = anejo12(reade2r, heding, document, cb, ef,
                                         writer, tIp, Tipodeplanilla, numeroderecordenjklm, numerosecuencia, psize, strg3E, "3", numerosecuenciaE);
                    }
                    if (hayaqdetalle[4])
                    {
                        document = anejo12(reade2r, heding, document, cb, ef,
                                         writer, tIp, Tipodeplanilla, numeroderecordenjklm, numerosecuencia, psize, strg4E, "4", numerosecuenciaE);
                    }
                    if (hayaqdetalle[5])
                    {
                        document = anejo12(reade2r, heding, document, cb, ef,
                                         writer, tIp, Tipodeplanilla, numeroderecordenjklm, numerosecuencia, psize, strg5E, "5", numerosecuenciaE);
                    }


                    // Restores psize after any continuation pages. This runs only when this page
                    // was drawn.
                    document.SetPageSize(psize);


                }


                // Also returned when detalle is false, in which case no page was added.
                return document;

            }
            catch (Exception ex)
            {

                // Any exception raised in the try is logged through aut.trampa with its message
                // and a fixed suffix. The document is returned as it stood, so pages drawn before
                // the failure remain.
                aut.trampa(1, ex.Message + ".errror  creando d1");
                return document;
            }




        }
        #endregion


        #region
        /// <summary>
        /// Draws one Anejo E1 form page, imported page 17, from three record files. A record
        /// matches only when its offsets 12, 11 and 13 equal contribullente, numeroderecordenjklm
        /// and numerosecuencia. Each file gets one block with a label, its total, and the total
        /// repeated lower down, and the three totals are summed at the bottom. Draft or filing
        /// watermarks depend on datasalidasyactivado and ef.EfileConfirmado, and each file with a
        /// positive total then gets an anejo13 page. numerosecuenciaE is taken by value and only
        /// printed.
        /// </summary>
        private Document anejoE1(string[] heding, Document document,
               PdfContentByte cb, Efiledataextra ef,
               PdfWriter writer, PdfReader reader, PdfReader reade2r, int tIp, string contribullente, string numeroderecordenjklm, string numerosecuencia, iTextSharp.text.Rectangle psize, int numerosecuenciaE)
        {
            Cautom aut = new Cautom();

            try
            {
                iTextSharp.text.pdf.BaseFont Courier = iTextSharp.text.pdf.BaseFont.CreateFont(iTextSharp.text.pdf.BaseFont.COURIER, iTextSharp.text.pdf.BaseFont.CP1252, iTextSharp.text.pdf.BaseFont.NOT_EMBEDDED);
                iTextSharp.text.pdf.BaseFont Coubf = iTextSharp.text.pdf.BaseFont.CreateFont(iTextSharp.text.pdf.BaseFont.COURIER_BOLD, iTextSharp.text.pdf.BaseFont.CP1252, iTextSharp.text.pdf.BaseFont.NOT_EMBEDDED);
                iTextSharp.text.pdf.BaseFont Plane = iTextSharp.text.pdf.BaseFont.CreateFont(iTextSharp.text.pdf.BaseFont.HELVETICA_BOLD, iTextSharp.text.pdf.BaseFont.CP1252, iTextSharp.text.pdf.BaseFont.NOT_EMBEDDED);
                iTextSharp.text.pdf.BaseFont PlaneCourier = iTextSharp.text.pdf.BaseFont.CreateFont(iTextSharp.text.pdf.BaseFont.COURIER, iTextSharp.text.pdf.BaseFont.CP1250, iTextSharp.text.pdf.BaseFont.NOT_EMBEDDED);

                // Base height for the watermark lines. Subtracting 652, 500, 400, 252 and 100 puts
                // them at y 110, 262, 362, 510 and 662.
                float y1a = 762;

                long[] totalporcad = new long[10];

                bool detalle = false;

                // strg4e1, strg5e2 and strg6e3 read files 1, 2 and 3 of dt.AnejoE1 and feed slots
                // 1, 2 and 3 of totalporcad.
                string[] strg4e1 = aut.BinRecordLector(clien + "1" + dt.AnejoE1, Servidor);
                string[] strg5e2 = aut.BinRecordLector(clien + "2" + dt.AnejoE1, Servidor);
                string[] strg6e3 = aut.BinRecordLector(clien + "3" + dt.AnejoE1, Servidor);

                if (strg4e1 != null)
                {
                    for (int i = 0; i < strg4e1.Length; i++)
                    {
                        if (strg4e1[i] == dt.DSP)
                        {
                            int existe = 0;
                            if (contribullente == strg4e1[i + 12])
                            {
                                existe++;
                            }
                            if (numeroderecordenjklm == strg4e1[i + 11])
                            {
                                existe++;
                            }
                            if (numerosecuencia == strg4e1[i + 13])
                            {
                                existe++;
                            }
                            // All three keys must agree, so existe has to reach 3; a record that
                            // matches on only two fields adds nothing. Only the offset 8 amount is
                            // summed and no count is kept, so this page has a single fixed layout.
                            if (existe == 3)
                            {
                                totalporcad[1] += aut.tranformacadealong(strg4e1[i + 8]);
                            }
                        }
                    }
                }

                if (strg5e2 != null)
                {
                    for (int i = 0; i < strg5e2.Length; i++)
                    {
                        if (strg5e2[i] == dt.DSP)
                        {
                            int existe = 0;
                            if (contribullente == strg5e2[i + 12])
                            {
                                existe++;
                            }
                            if (numeroderecordenjklm == strg5e2[i + 11])
                            {
                                existe++;
                            }
                            if (numerosecuencia == strg5e2[i + 13])
                            {
                                existe++;
                            }
                            if (existe == 3)
                            {
                                totalporcad[2] += aut.tranformacadealong(strg5e2[i + 8]);
                            }
                        }
                    }
                }

                if (strg6e3 != null)
                {
                    for (int i = 0; i < strg6e3.Length; i++)
                    {
                        if (strg6e3[i] == dt.DSP)
                        {
                            int existe = 0;
                            if (contribullente == strg6e3[i + 12])
                            {
                                existe++;
                            }
                            if (numeroderecordenjklm == strg6e3[i + 11])
                            {
                                existe++;
                            }
                            if (numerosecuencia == strg6e3[i + 13])
                            {
                                existe++;
                            }
                            if (existe == 3)
                            {
                                totalporcad[3] += aut.tranformacadealong(strg6e3[i + 8]);
                            }
                        }
                    }
                }

                // As in anejoE, the page is drawn only when at least one of the three totals is
                // above zero.
                if (totalporcad[1] > 0)
                {
                    detalle = true;
                }

                if (totalporcad[2] > 0)
                {
                    detalle = true;
                }

                if (totalporcad[3] > 0)
                {
                    detalle = true;
                }





                if (detalle)
                {
                    Single x1 = 612, y1 = 792, x2 = 612, y2 = 792, ypluss = 12.1F;
                    Single current_y = 792F;
                    Single current_x = 612F;

                    // Both branches pick page 17, so tIp does not change the template.
                    int pagaespecial = 17;

                    if (tIp == 1)
                    {
                        pagaespecial = 17;
                    }

                    // NewPage comes first so the imported form is stamped on the new page.
                    document.NewPage();

                    // taking form 
                    PdfImportedPage page1;
                    page1 = writer.GetImportedPage(reader, pagaespecial);

                    cb.AddTemplate(page1, 0, 0);

                    // The header starts at (239, 713), or x 248 for tIp 1. When tIp is not 1:
                    // heding[12] at 239, heding[13] at 269, heding[14] at 313, heding[21] at 368,
                    // the month at 393, heding[15] at 441 and numerosecuenciaE at 541.
                    current_y = 713;
                    current_x = 239;
                    cb.BeginText();

                    cb.SetFontAndSize(Plane, 6);


                    if (tIp == 1)
                    {
                        current_x = current_x + 9;
                    }

                    string ss1 = "";


                    cb.ShowTextAligned(0, heding[12], current_x, current_y, 0);
                    current_x = current_x + 30;
                    if (tIp == 1)
                    {
                        current_x = current_x - 9;
                    }
                    // "enero" is overwritten by heding[13] immediately; only basio changes what is
                    // printed.
                    ss1 = "enero";
                    ss1 = heding[13];
                    if (basio)
                    {
                        ss1 = "";
                    }

                    cb.ShowTextAligned(0, ss1, current_x, current_y, 0);
                    current_x = current_x + 44;
                    if (tIp == 1)
                    {
                        current_x = current_x - 9;
                    }
                    cb.ShowTextAligned(0, heding[14], current_x, current_y, 0);

                    if (tIp == 1)
                    {
                        current_x = current_x + 20;
                    }
                    current_x = current_x + 55;
                    cb.ShowTextAligned(0, heding[21], current_x, current_y, 0);

                    if (tIp == 1)
                    {
                        current_x = current_x - 9;
                    }

                    current_x = current_x + 28;

                    // The month follows the same rule as in anejoE: "diciembre", unless heading
                    // flag 38 or 200 is "1", and blank under basio.
                    ss1 = "diciembre";
                    if (heding[38] == "1")
                    {
                        ss1 = heding[16];
                    }
                    if (heding[200] == "1")
                    {
                        ss1 = heding[16];
                    }

                    if (basio)
                    {
                        ss1 = "";
                    }
                    cb.ShowTextAligned(0, ss1, current_x - 3, current_y, 0);
                    current_x = current_x + 45;
                    if (tIp == 1)
                    {
                        current_x = current_x - 9;
                    }
                    cb.ShowTextAligned(0, heding[15], current_x, current_y, 0);

                    // The sequence number is printed as received; this method never changes it.
                    cb.ShowTextAligned(0, numerosecuenciaE.ToString(), current_x + 100, current_y, 0);

                    cb.SetFontAndSize(Plane, 9);
                    cb.EndText();



                    Single x, y;

                    x = 612;
                    y = 792;

                    // CIRCULO

                    if (tIp == 1)
                    {
                        // Only tIp 1 gets the white ellipse, over (57, 689) to (114, 749).
                        x = 57;
                        y = 689;

                        cb.Ellipse(0 + x, y, 57 + x, 60 + y);
                        cb.SetColorFill(iTextSharp.text.Color.WHITE);
                        cb.Fill();
                        cb.Stroke();

                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                    }

                    // x2 and y2 are reused as plain positions: heding[37] at (42, 682), or 685 for
                    // tIp 1, and heding[10] at x 472 on the same line.
                    x2 = 42;
                    y2 = 682;


                    // ESTE TEXTO ES REPETIDO EN OTROS SITIOS 
                    cb.BeginText();

                    if (tIp == 1)
                    {
                        y2 = y2 + 3;
                    }

                    cb.ShowTextAligned(0, heding[37], x2, y2, 0);

                    x2 = x2 + 430F;

                    cb.ShowTextAligned(0, heding[10], x2, y2, 0);


                    cb.SetFontAndSize(Plane, 7.5F);


                    // PRIMER DETALLE

                    y1 = 605;

                    // Row spacing is 19.1 points. The column steps below add up to 32 + 175 + 125
                    // + 95 + 15 + 130 = 572, which becomes x, the right edge for every amount on
                    // this page. x2 goes back to 32 for the labels.
                    ypluss = ypluss + 7;

                    if (tIp == 1)
                    {
                        y1 = y1 + 5;
                    }

                    x1 = 32 + 0;

                    float x3 = 175 + 0;

                    float x4 = 125 + 0;

                    float x5 = 95 - 0;

                    float x6 = 15 + 0;

                    float x7 = 130 + 0;


                    string d = "Ver Detalle 13";

                    // Block heights when tIp is not 1: block 1 label and total at 605, with its
                    // repeat at 605 - 95.5 = 509.5. Block 2 is at 509.5 - 42.02 = 467.48, repeat
                    // at 371.98. Block 3 is at 371.98 - 47.75 = 324.23, repeat at 228.73. The
                    // grand total sits at 228.73 - 22.92 = 205.81. With tIp 1 every height is 5
                    // points higher.
                    long valorCad = totalporcad[1];

                    x2 = x1;
                    cb.ShowTextAligned(0, d, x2, y1, 0);
                    x2 += x3;
                    x2 += x4;
                    x2 += x5;
                    x2 += x6;
                    x2 += x7;
                    x = x2;
                    x2 = x1;
                    cb.ShowTextAligned(2, aut.quitarcentabosSolamente(valorCad.ToString()), x, y1, 0);

                    y1 -= ypluss * 5;

                    cb.ShowTextAligned(2, aut.quitarcentabosSolamente(valorCad.ToString()), x, y1, 0);
                    y1 -= ypluss * 2.2F;

                    cb.ShowTextAligned(0, d, x2, y1, 0);

                    valorCad = totalporcad[2];

                    cb.ShowTextAligned(2, aut.quitarcentabosSolamente(valorCad.ToString()), x, y1, 0);
                    y1 -= ypluss * 5;
                    cb.ShowTextAligned(2, aut.quitarcentabosSolamente(valorCad.ToString()), x, y1, 0);
                    y1 -= ypluss * 2.5F;
                    cb.ShowTextAligned(0, d, x2, y1, 0);

                    valorCad = totalporcad[3];

                    cb.ShowTextAligned(2, aut.quitarcentabosSolamente(valorCad.ToString()), x, y1, 0);
                    y1 -= ypluss * 5;
                    cb.ShowTextAligned(2, aut.quitarcentabosSolamente(valorCad.ToString()), x, y1, 0);
                    y1 -= ypluss * 1.2F;

                    //TOTAL 
                    valorCad = totalporcad[1];
                    // The grand total is the plain sum of the three slots and is printed without
                    // aut.quitarcentabosSolamente.
                    valorCad += totalporcad[2];
                    valorCad += totalporcad[3];


                    cb.ShowTextAligned(2, valorCad.ToString(), x, y1, 0);
                    cb.SetFontAndSize(Plane, 6);



                    // RADICADO 
                    if (ef.EfileConfirmado == 3)
                    {
                        // Same electronic filing banner and confirmation line as on the Anejo E
                        // page, drawn only when ef.EfileConfirmado is 3.
                        cb.SetFontAndSize(PlaneCourier, 17);
                        cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 300, 652, 90);
                        cb.SetFontAndSize(PlaneCourier, 10);
                        cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 40f, 6f, 0);


                    }


                    // When datasalidasyactivado is false, five "BORRADOR" lines are right-aligned
                    // at x 500. When it is true and ef.EfileConfirmado is 0, the five lines carry
                    // the electronic filing notice instead. With the flag set and any other
                    // EfileConfirmado value, no watermark is written.
                    if (datasalidasyactivado == false)
                    {
                        cb.SetFontAndSize(Plane, 15);

                        cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, y1a - 652, 0);
                        cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, y1a - 500, 0);
                        cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, y1a - 400, 0);
                        cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, y1a - 252, 0);
                        cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, y1a - 100, 0);
                    }

                    if (datasalidasyactivado == true && ef.EfileConfirmado==0)
                    {
                        cb.SetFontAndSize(Plane, 15);

                        cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, y1a - 652, 0);
                        cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, y1a - 500, 0);
                        cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, y1a - 400, 0);
                        cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, y1a - 252, 0);
                        cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, y1a - 100, 0);

                       
                    }



                    // The text block is closed before the anejo13 calls, which start new pages on
                    // the same cb.
                    cb.EndText();




                    // Each file with a positive total gets an anejo13 page, in file order, with
                    // that file's array and its digit as a string. The returned Document carries
                    // on to the next call.
                    if (totalporcad[1] > 0)
                    {
                        document = anejo13(reade2r, heding, document, cb, ef,
                                         writer, tIp, contribullente, numeroderecordenjklm, numerosecuencia, psize, strg4e1, "1", numerosecuenciaE);
                    }

                    if (totalporcad[2] > 0)
                    {
                        document = anejo13(reade2r, heding, document, cb, ef,
                                         writer, tIp, contribullente, numeroderecordenjklm, numerosecuencia, psize, strg5e2, "2", numerosecuenciaE);
                    }
                    if (totalporcad[3] > 0)
                    {
                        document = anejo13(reade2r, heding, document, cb, ef,
                                         writer, tIp, contribullente, numeroderecordenjklm, numerosecuencia, psize, strg6e3, "3", numerosecuenciaE);
                    }


                }

                // Unlike anejoE, this resets the page size even when no page was drawn.
                document.SetPageSize(psize);

                return document;




            }
            catch (Exception ex)
            {

                // Exceptions are logged through aut.trampa with the same suffix as anejoE, and the
                // document is returned as it stood, keeping any pages already added.
                aut.trampa(1, ex.Message + ".errror  creando d1");
                return document;
            }
        }
        #endregion

    }
}
