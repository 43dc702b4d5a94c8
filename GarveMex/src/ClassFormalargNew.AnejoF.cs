/*
 * Builds landscape annex pages in the PDF for each record of the class member Fdatas that
 * qualifies, by importing a template page from reader as an image and drawing text, marks and
 * stamps over it through cb. The first pass over Fdatas always runs, uses template page 32 and
 * draws the Fdatas2 grid. The second pass runs only when CKBAnejoF2 is set, uses template page 33
 * and draws the Fdatas2x and Fdatas6 grids. The first pass fills usardata, which the second pass
 * reads, so the two passes must keep this order. Both passes decide which records get a page from
 * an income sum, the category code at offset 90 and several class flags, and the caller's page
 * size psize is restored before the same document is returned.
 */
using System;
using iTextSharp.text;
using automlib;
using iTextSharp.text.pdf;
using System.Windows.Forms;

namespace GarveMex
{
    public partial class ClassFormalargNew
    {
        /// <summary>
        /// Reads the header strings from heding only by fixed index (12 to 16, 21 to 24, 28, 29, 38
        /// and 200), so the array must be long enough for index 200. tIp switches a few small
        /// coordinate shifts and ellipse sizes. printformat values 14, 13 and 2 each change one
        /// behaviour below. prendeverdetallesenlosgrid turns every shown grid slot into a totals
        /// line. The page size is changed to 792 by 612 for every annex page and set back to psize
        /// after each pass.
        /// </summary>
        public Document anejoF(string[] heding, Document document, PdfContentByte cb, Efiledataextra ef, PdfWriter writer, PdfReader reader, int tIp, PdfReader reader686, float lado, Rectangle psize, int printformat, bool prendeverdetallesenlosgrid)
        {
            float x0 = 20f;
            float y = 780F;
            float x2 = 780f;
            float x1 = x0;
            float y1 = y;
            float h = 12.1F;
            float v1 = y;
            float x3 = x0;

            // x4l and y4l are reassigned for every printed record before the white ellipse is
            // drawn, so these first values are never drawn.
            float x4l = lado;
            float y4l = x2;

            // Creates the fonts once per call and shares them across both passes and all records.
            // bfBold (Helvetica bold) carries almost all text. bfBold2 (Courier) is used only for
            // the first column of plainly drawn rows in the first grid. bfBoldxx (Courier, CP1250)
            // is used only for the rotated filing stamp, its confirmation number and the licence
            // stamp. The fonts are standard base fonts and are not embedded in the file.
            BaseFont bfBold = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, BaseFont.NOT_EMBEDDED);
            BaseFont bfBoldxx = BaseFont.CreateFont(BaseFont.COURIER, BaseFont.CP1250, BaseFont.NOT_EMBEDDED);
            float[] x = new float[12];
            BaseFont bfBold2 = BaseFont.CreateFont(BaseFont.COURIER, BaseFont.CP1252, BaseFont.NOT_EMBEDDED);
            BaseFont bfBoldx = BaseFont.CreateFont(BaseFont.COURIER_BOLD, BaseFont.CP1252, BaseFont.NOT_EMBEDDED);
            cb.SetColorFill(iTextSharp.text.Color.BLACK);
            // Holds one slot for each category code "1", "2" and "3". The first pass sets a slot
            // when any record of that category has a positive income sum. The second pass reads
            // these slots when ef.EfileConfirmado is 2, so a category already seen with income on
            // the first pass can get a second-page annex.
            bool[] usardata = new bool[4];
            // When basio is set, dt.DSP is written into Fdatas[0], so the first element of the
            // member array is treated as a record start in both passes. The write changes the
            // shared array and stays after the call. basio also forces prender on (unless income
            // is zero) and blanks both month texts in the header.
            if (basio)
                Fdatas[0] = dt.DSP;
            float y3 = 0;
            // Every element equal to dt.DSP is read as the start of a record, and its fields are
            // read at fixed offsets from i, up to i + 97. The array must therefore hold that many
            // elements after each match.
            for (int i = 0; i < Fdatas.Length; i++)
            {
                if (dt.DSP == Fdatas[i])
                {
                    long tIngresos = 0;
                    bool prender = false;
                    prender = false;
                    // Adds up the values c.tranformacadealong returns for a fixed set of field
                    // offsets of this record (10 to 15, 22 to 28, 30 to 33, 35 to 37 and others up
                    // to 96). Only the sign of the result is used. Above zero, the record's
                    // category is noted in usardata. Exactly zero suppresses the page whatever the
                    // flags below say. For example, a record whose listed fields all give 0 never
                    // gets a first-page annex.
                    tIngresos = tIngresos + c.tranformacadealong(Fdatas[i + 10]) + c.tranformacadealong(Fdatas[i + 11]) + c.tranformacadealong(Fdatas[i + 12]) + c.tranformacadealong(Fdatas[i + 13]) + c.tranformacadealong(Fdatas[i + 14]) + c.tranformacadealong(Fdatas[i + 15]) + c.tranformacadealong(Fdatas[i + 22]) + c.tranformacadealong(Fdatas[i + 23]) + c.tranformacadealong(Fdatas[i + 24]) + c.tranformacadealong(Fdatas[i + 25]) + c.tranformacadealong(Fdatas[i + 26]) + c.tranformacadealong(Fdatas[i + 27]) + c.tranformacadealong(Fdatas[i + 28]) + c.tranformacadealong(Fdatas[i + 30]) + c.tranformacadealong(Fdatas[i + 31]) + c.tranformacadealong(Fdatas[i + 32]) + c.tranformacadealong(Fdatas[i + 33]) + c.tranformacadealong(Fdatas[i + 35]) + c.tranformacadealong(Fdatas[i + 36]) + c.tranformacadealong(Fdatas[i + 37]) + c.tranformacadealong(Fdatas[i + 43]) + c.tranformacadealong(Fdatas[i + 44]) + c.tranformacadealong(Fdatas[i + 46]) + c.tranformacadealong(Fdatas[i + 48]) + c.tranformacadealong(Fdatas[i + 47]) + c.tranformacadealong(Fdatas[i + 49]) + c.tranformacadealong(Fdatas[i + 50]) + c.tranformacadealong(Fdatas[i + 52]) + c.tranformacadealong(Fdatas[i + 57]) + c.tranformacadealong(Fdatas[i + 59]) + c.tranformacadealong(Fdatas[i + 60]) + c.tranformacadealong(Fdatas[i + 61]) + c.tranformacadealong(Fdatas[i + 62]) + c.tranformacadealong(Fdatas[i + 63]) + c.tranformacadealong(Fdatas[i + 64]) + c.tranformacadealong(Fdatas[i + 72]) + c.tranformacadealong(Fdatas[i + 73]) + c.tranformacadealong(Fdatas[i + 74]) + c.tranformacadealong(Fdatas[i + 75]) + c.tranformacadealong(Fdatas[i + 76]) + c.tranformacadealong(Fdatas[i + 77]) + c.tranformacadealong(Fdatas[i + 78]) + c.tranformacadealong(Fdatas[i + 80]) + c.tranformacadealong(Fdatas[i + 84]) + c.tranformacadealong(Fdatas[i + 92]) + c.tranformacadealong(Fdatas[i + 93]) + c.tranformacadealong(Fdatas[i + 94]) + c.tranformacadealong(Fdatas[i + 96]);
                    // usardata is set only for codes "1", "2" or "3". Any other code at offset 90
                    // leaves it unchanged, but prender stays true from the income test.
                    if (tIngresos > 0)
                    {
                        prender = true;
                        if (Fdatas[i + 90] == "1")
                            usardata[1] = true;
                        if (Fdatas[i + 90] == "2")
                            usardata[2] = true;
                        if (Fdatas[i + 90] == "3")
                            usardata[3] = true;
                    }
                    // Picks the categories that are printed. With estadopersonalfinalano equal to
                    // "1" and either UsarCO or tratamiento86 set, codes "1" and "2" print and "3"
                    // does not. With "1" and neither flag, only "3" prints. For any other value of
                    // estadopersonalfinalano, only "1" prints. For example, with
                    // estadopersonalfinalano "0", code "2" and income 500, prender ends false. A
                    // code outside "1" to "3" keeps the value from the income test.
                    if (estadopersonalfinalano == "1")
                    {
                        if (UsarCO)
                        {
                            if (Fdatas[i + 90] == "1")
                                prender = true;
                            if (Fdatas[i + 90] == "2")
                                prender = true;
                            if (Fdatas[i + 90] == "3")
                                prender = false;
                        }
                        else
                        {
                            if (tratamiento86)
                            {
                                if (Fdatas[i + 90] == "3")
                                    prender = false;
                                if (Fdatas[i + 90] == "1")
                                    prender = true;
                                if (Fdatas[i + 90] == "2")
                                    prender = true;
                            }
                            else
                            {
                                if (Fdatas[i + 90] == "3")
                                    prender = true;
                                if (Fdatas[i + 90] == "1")
                                    prender = false;
                                if (Fdatas[i + 90] == "2")
                                    prender = false;
                            }
                        }
                    }
                    else
                    {
                        if (Fdatas[i + 90] == "1")
                            prender = true;
                        if (Fdatas[i + 90] == "2")
                            prender = false;
                        if (Fdatas[i + 90] == "3")
                            prender = false;
                    }
                    // These two overrides run last and in this order. basio forces a page even
                    // when the category rules said no, but a zero income sum, checked after it,
                    // still wins.
                    if (basio) prender = true;
                    if (tIngresos == 0) prender = false;
                    if (prender)
                    {
                        // Resets the drawing positions for each printed record so that no
                        // coordinate carries over from a previous record's page. h goes back to
                        // 12.1 because the grid step below adds 5.7 to it.
                        x0 = lado; y = x2; x1 = lado; y1 = x2; h = 12.1F; v1 = x2; x3 = lado;
                        int pagina = 32;
                        if (tIp == 1) pagina = 32;
                        // Sets the 792 by 612 point (landscape) size before NewPage, so the new
                        // page takes it. Template page 32 from reader is placed at the origin at
                        // full scale to form the page background, and everything after is drawn
                        // over it through cb.
                        Rectangle psize2 = new Rectangle(0, 0, 792, 612);
                        document.SetPageSize(psize2);
                        document.NewPage();
                        Image img687 = Image.GetInstance(writer.GetImportedPage(reader, pagina));
                        if (tIp == 1) img687.RotationDegrees = 0;
                        else img687.RotationDegrees = 0;
                        img687.ScalePercent(100);
                        img687.SetAbsolutePosition(0, 0);
                        img687.Border = 15;
                        img687.BorderWidth = 1;
                        document.Add(img687);
                        // Writes the header row at height 525 from left to right, starting at x
                        // 337 and stepping by fixed widths. heding[12] goes at 337, the start
                        // month at 367, heding[14] at 404, heding[21] at 464, the end month at 491
                        // and heding[15] at 533.
                        v1 = 525; x3 = 337;
                        cb.BeginText();
                        cb.SetFontAndSize(bfBold, 6);
                        String a1;
                        cb.ShowTextAligned(0, heding[12], x3, v1, 0);
                        x3 += 30;
                        a1 = "enero"; if (heding[200] == "1") a1 = heding[13];
                        a1 = heding[13];
                        // Under basio both month slots are written as empty strings, so the header
                        // shows only the other fields.
                        if (basio) a1 = "";
                        cb.ShowTextAligned(0, a1, x3, v1, 0);
                        x3 += 37;
                        if (tIp == 1) x3 -= 0;
                        cb.ShowTextAligned(0, heding[14], x3, v1, 0);
                        x3 += 60;
                        if (tIp == 1) x3 += 0;
                        cb.ShowTextAligned(0, heding[21], x3, v1, 0);
                        x3 += 27;
                        // The end month text defaults to "diciembre". It becomes heading[16] when
                        // heding[38] or heding[200] is "1", and it is blank under basio.
                        a1 = "diciembre"; if (heding[38] == "1") a1 = heding[16];
                        if (heding[200] == "1") a1 = heding[16];
                        if (basio) a1 = "";
                        cb.ShowTextAligned(0, a1, x3, v1, 0);
                        x3 += 42;
                        cb.ShowTextAligned(0, heding[15], x3, v1, 0);
                        cb.EndText();
                        cb.SetFontAndSize(bfBold, 9);
                        x4l = lado; y4l = x2;
                        // Draws a white-filled ellipse over the template at a fixed place. When
                        // tIp is 1 its box runs from (69,524) to (117,572); otherwise it runs from
                        // (72,524) to (119,571). Blue is then set as the fill colour for the text
                        // that follows.
                        if (tIp == 1)
                        {
                            x4l = 69;
                            y4l = 524;
                            cb.Ellipse(0 + x4l, y4l, 48 + x4l, 48 + y4l);
                            cb.SetColorFill(iTextSharp.text.Color.WHITE);
                            cb.Fill();
                            cb.Stroke();
                            cb.SetColorFill(iTextSharp.text.Color.BLUE);
                        }
                        else
                        {
                            x4l = 72;
                            y4l = 524;
                            cb.Ellipse(0 + x4l, y4l, 47 + x4l, 47 + y4l);
                            cb.SetColorFill(iTextSharp.text.Color.WHITE);
                            cb.Fill();
                            cb.Stroke();
                            cb.SetColorFill(iTextSharp.text.Color.BLUE);
                        }
                        cb.SetColorFill(iTextSharp.text.Color.BLUE);
                        String printformatVa = "";
                        // Draws the category mark as a black filled ellipse, 12 by 8 points, on
                        // row 499. printformat 14 always marks the first box at x 445 and records
                        // "1". Otherwise the code at Fdatas[90 + i] picks the box: "1" at 445, "2"
                        // at 524 (445 + 79) and "3" at 583 (524 + 59). printformatVa keeps the
                        // marked code and filters the grid rows. It stays empty for any other
                        // code, and then only rows whose category field is empty match.
                        v1 = 499; x3 = 445;
                        if (tIp == 1)
                        {
                            h += 0;
                            x3 += 0;
                            v1 -= 0;
                        }
                        String v2 = "";
                        v2 = Fdatas[90 + i];
                        if (printformat == 14)
                        {
                            printformatVa = "1";
                            cb.Ellipse(0 + x3, v1, 12 + x3, 8 + v1);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                        else
                        {
                            if (v2 == "1") { printformatVa = "1"; cb.Ellipse(0 + x3, v1, 12 + x3, 8 + v1); cb.SetColorFill(iTextSharp.text.Color.BLACK); cb.Fill(); cb.Stroke(); }
                            if (tIp == 1) x3 -= 0;
                            x3 += 79;
                            if (v2 == "2") { printformatVa = "2"; cb.Ellipse(0 + x3, v1, 12 + x3, 8 + v1); cb.SetColorFill(iTextSharp.text.Color.BLACK); cb.Fill(); cb.Stroke(); }
                            if (tIp == 1) x3 -= 0;
                            x3 += 59;
                            if (v2 == "3") { printformatVa = "3"; cb.Ellipse(0 + x3, v1, 12 + x3, 8 + v1); cb.SetColorFill(iTextSharp.text.Color.BLACK); cb.Fill(); cb.Stroke(); }
                        }
                        cb.SetColorFill(iTextSharp.text.Color.BLUE);
                        // Writes the name row at (50,500): heding[24], [23], [22] and [29], joined
                        // by two spaces. heding[28] goes at x 660.
                        x1 = 50; y1 = 500;
                        cb.BeginText();
                        cb.ShowTextAligned(0, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29], x1, y1, 0);
                        x1 += 610;
                        cb.ShowTextAligned(0, heding[28], x1, y1, 0);
                        cb.SetFontAndSize(bfBold, 7);
                        // h becomes 17.8 (12.1 + 5.7), so each grid row below steps down 17.8 ×
                        // 1.7 = 30.26 points.
                        h += (float)(5.7);
                        // Sets the column widths of the Fdatas2 grid, added up from a start x of
                        // 25. Offset 1 goes at 25, offset 2 at 120 and offset 3 at 180. The "X"
                        // goes at 247. The amounts at offsets 5 to 12 go at 317, 377, 439, 503,
                        // 567, 631, 695 and 755. The summary block further down reuses the same
                        // steps.
                        x[0] = 95;
                        x[1] = 60;
                        x[2] = 67;
                        x[3] = 70;
                        x[4] = 60;
                        x[5] = 62;
                        x[6] = 64;
                        x[7] = 64;
                        x[8] = 64;
                        x[9] = 64;
                        x[10] = 60;
                        if (tIp == 1)
                        {
                            x[1] += 0;
                            x[2] -= 0;
                            x[7] -= 0;
                        }
                        // The first loop over Fdatas2 counts the rows of this record whose field
                        // at offset 13 equals printformatVa. Rows after the fourth add their
                        // offsets 5 to 12 into vls[2] to vls[9]; with prendeverdetallesenlosgrid,
                        // every row adds. For example, six matching rows give qy 6, and vls holds
                        // the sums of rows 5 and 6 only.
                        long[] vls = new long[10];
                        int qy = 0;
                        bool trcosto = false;
                        for (int f = 0; f < Fdatas2.Length; f++)
                        {
                            if (Fdatas2[f] == dt.DSP)
                            {
                                if (printformatVa == Fdatas2[f + 13])
                                {
                                    qy++;
                                    if (qy > 4 | prendeverdetallesenlosgrid)
                                    {
                                        vls[2] = vls[2] + c.tranformacadealong(Fdatas2[f + 5]);
                                        vls[3] = vls[3] + c.tranformacadealong(Fdatas2[f + 6]);
                                        vls[4] = vls[4] + c.tranformacadealong(Fdatas2[f + 7]);
                                        vls[5] = vls[5] + c.tranformacadealong(Fdatas2[f + 8]);
                                        vls[6] = vls[6] + c.tranformacadealong(Fdatas2[f + 9]);
                                        vls[7] = vls[7] + c.tranformacadealong(Fdatas2[f + 10]);
                                        vls[8] = vls[8] + c.tranformacadealong(Fdatas2[f + 11]);
                                        vls[9] = vls[9] + c.tranformacadealong(Fdatas2[f + 12]);
                                    }
                                }
                            }
                        }
                        trcosto = false;
                        // trcosto records whether there were more matching rows than the four grid
                        // slots can show.
                        if (qy > 4)
                        {
                            trcosto = true;
                        }
                        // printformat 13 turns prendeverdetallesenlosgrid off only after the
                        // totals above were summed. Because this assigns the parameter, the flag
                        // stays off for the rest of the call, including later records and the
                        // whole second pass.
                        if (printformat == 13) prendeverdetallesenlosgrid = false;
                        // The drawing loop starts at y 399 and fills at most four slots with
                        // matching rows, stepping 30.26 points down each time: 399, 368.74, 338.48
                        // and 308.22. Rows are taken in array order.
                        y1 = 399; int qy1 = 0;
                        for (int f = 0; f < Fdatas2.Length; f++)
                        {
                            if (Fdatas2[f] == dt.DSP)
                            {
                                if (f + 11 < Fdatas2.Length)
                                {
                                    if (qy1 < 4 && printformatVa == Fdatas2[f + 13])
                                    {
                                        qy1++;
                                        // Handles the fourth slot. With more than four matching
                                        // rows, it becomes a "VER DETALLE 19" line carrying the
                                        // vls totals in the amount columns. With exactly four, the
                                        // fourth row is drawn like any other. With
                                        // prendeverdetallesenlosgrid set, every slot comes through
                                        // this branch.
                                        if (qy1 == 4 | prendeverdetallesenlosgrid)
                                        {
                                            if (trcosto | prendeverdetallesenlosgrid)
                                            {
                                                x1 = 25;
                                                cb.SetFontAndSize(bfBold, 6);
                                                // The totals line does not lower y1, so it sits at
                                                // the height of the slot it takes. Its amounts use
                                                // the same x positions as the row amounts, 317 to
                                                // 755.
                                                cb.ShowTextAligned(0, "VER DETALLE 19", x1, y1, 0);
                                                cb.SetFontAndSize(bfBold, 7);
                                                x1 += x[0];
                                                x1 += x[1];
                                                x1 += x[2];
                                                x1 += x[3];
                                                cb.ShowTextAligned(2, vls[2].ToString(), x1, y1, 0);
                                                x1 += x[4];
                                                cb.SetFontAndSize(bfBold, 6);
                                                cb.ShowTextAligned(2, vls[3].ToString(), x1, y1, 0);
                                                cb.SetFontAndSize(bfBold, 7);
                                                x1 += x[5];
                                                cb.ShowTextAligned(2, vls[4].ToString(), x1, y1, 0);
                                                x1 += x[6];
                                                cb.ShowTextAligned(2, vls[5].ToString(), x1, y1, 0);
                                                x1 += x[7];
                                                cb.ShowTextAligned(2, vls[6].ToString(), x1, y1, 0);
                                                x1 += x[8];
                                                cb.ShowTextAligned(2, vls[7].ToString(), x1, y1, 0);
                                                x1 += x[9];
                                                cb.ShowTextAligned(2, vls[8].ToString(), x1, y1, 0);
                                                x1 += x[10];
                                                cb.ShowTextAligned(2, vls[9].ToString(), x1, y1, 0);
                                            }
                                            else
                                            {
                                                x1 = 25;
                                                cb.ShowTextAligned(0, Fdatas2[1 + f], x1, y1, 0);
                                                x1 += x[0];
                                                cb.ShowTextAligned(0, Fdatas2[2 + f], x1, y1, 0);
                                                x1 += x[1];
                                                cb.SetFontAndSize(bfBold, 6);
                                                cb.ShowTextAligned(0, Fdatas2[3 + f], x1, y1, 0);
                                                cb.SetFontAndSize(bfBold, 7);
                                                x1 += x[2];
                                                // The column at 247 shows "X" only when the offset-4
                                                // field is exactly "SI"; any other value leaves it
                                                // blank.
                                                if (Fdatas2[4 + f] == "SI")
                                                    cb.ShowTextAligned(0, "X", x1, y1, 0);
                                                x1 += x[3];
                                                cb.ShowTextAligned(2, Fdatas2[5 + f], x1, y1, 0);
                                                x1 += x[4];
                                                cb.ShowTextAligned(2, Fdatas2[6 + f], x1, y1, 0);
                                                x1 += x[5];
                                                cb.ShowTextAligned(2, Fdatas2[7 + f], x1, y1, 0);
                                                x1 += x[6];
                                                cb.ShowTextAligned(2, Fdatas2[8 + f], x1, y1, 0);
                                                x1 += x[7];
                                                cb.ShowTextAligned(2, Fdatas2[9 + f], x1, y1, 0);
                                                x1 += x[8];
                                                cb.ShowTextAligned(2, Fdatas2[10 + f], x1, y1, 0);
                                                x1 += x[9];
                                                cb.ShowTextAligned(2, Fdatas2[11 + f], x1, y1, 0);
                                                x1 += x[10];
                                                cb.ShowTextAligned(2, Fdatas2[12 + f], x1, y1, 0);
                                                y1 -= h * 1.7F;
                                            }
                                        }
                                        else
                                        {
                                            // Draws rows that are not replaced by a totals line.
                                            // The first column uses bfBold2 at size 6, the third
                                            // uses size 6, and the rest use bfBold at size 7.
                                            x1 = 25;
                                            cb.SetFontAndSize(bfBold2, 6);
                                            cb.ShowTextAligned(0, Fdatas2[1 + f], x1, y1, 0);
                                            cb.SetFontAndSize(bfBold, 7);
                                            x1 += x[0];
                                            cb.ShowTextAligned(0, Fdatas2[2 + f], x1, y1, 0);
                                            x1 += x[1];
                                            cb.SetFontAndSize(bfBold, 6);
                                            cb.ShowTextAligned(0, Fdatas2[3 + f], x1, y1, 0);
                                            cb.SetFontAndSize(bfBold, 7);
                                            x1 += x[2];
                                            if (Fdatas2[4 + f] == "SI")
                                                cb.ShowTextAligned(0, "X", x1, y1, 0);
                                            x1 += x[3];
                                            cb.ShowTextAligned(2, Fdatas2[5 + f], x1, y1, 0);
                                            x1 += x[4];
                                            cb.ShowTextAligned(2, Fdatas2[6 + f], x1, y1, 0);
                                            x1 += x[5];
                                            cb.ShowTextAligned(2, Fdatas2[7 + f], x1, y1, 0);
                                            x1 += x[6];
                                            cb.ShowTextAligned(2, Fdatas2[8 + f], x1, y1, 0);
                                            x1 += x[7];
                                            cb.ShowTextAligned(2, Fdatas2[9 + f], x1, y1, 0);
                                            x1 += x[8];
                                            cb.ShowTextAligned(2, Fdatas2[10 + f], x1, y1, 0);
                                            x1 += x[9];
                                            cb.ShowTextAligned(2, Fdatas2[11 + f], x1, y1, 0);
                                            x1 += x[10];
                                            cb.ShowTextAligned(2, Fdatas2[12 + f], x1, y1, 0);
                                            y1 -= h * 1.7F;
                                        }
                                    }
                                }
                            }
                        }

                        // The summary block sets h to 15 and rebuilds x1 as 25 + 95 + 60 + 67 + 70
                        // = 317, so the amounts line up with the grid's amount columns. On row
                        // 248, Fdatas[11..17] go at 317 to 695 and Fdatas[62] at 755. Fdatas[67]
                        // and [68] sit 25 points higher, at 317 and 755. Fdatas[18] goes at 755,
                        // 22.5 points lower (225.5).
                        h = 15;
                        y1 = 248;
                        x1 = 25;
                        x1 += x[0];
                        x1 += x[1];
                        x1 += x[2];
                        x1 += x[3];
                        cb.ShowTextAligned(2, Fdatas[67 + i], x1, y1 + 25, 0);
                        cb.ShowTextAligned(2, Fdatas[11 + i], x1, y1, 0);
                        x1 += x[4];
                        cb.ShowTextAligned(2, Fdatas[12 + i], x1, y1, 0);
                        x1 += x[5];
                        cb.ShowTextAligned(2, Fdatas[13 + i], x1, y1, 0);
                        x1 += x[6];
                        cb.ShowTextAligned(2, Fdatas[14 + i], x1, y1, 0);
                        x1 += x[7];
                        cb.ShowTextAligned(2, Fdatas[15 + i], x1, y1, 0);
                        x1 += x[8];
                        cb.ShowTextAligned(2, Fdatas[16 + i], x1, y1, 0);
                        x1 += x[9];
                        cb.ShowTextAligned(2, Fdatas[17 + i], x1, y1, 0);
                        x1 += x[10];
                        cb.ShowTextAligned(2, Fdatas[62 + i], x1, y1, 0);
                        cb.ShowTextAligned(2, Fdatas[68 + i], x1, y1 + 25, 0);
                        y1 -= h * 1.5f;
                        cb.ShowTextAligned(2, Fdatas[18 + i], x1, y1, 0);
                        // y1 drops 78 points (15 × 5.2) to 147.5. The following rows use absolute
                        // x positions instead of added widths.
                        y1 -= h * 5.2f;

                        // Only x[0] to x[5], x[7] and x[8] are reassigned. The rows below read
                        // only those.
                        x[0] = 307;
                        x[1] = 343;
                        x[2] = 422;
                        x[3] = 493;
                        x[4] = 558;
                        x[5] = 624;
                        x[7] = 692;
                        x[8] = 754;
                        if (tIp == 1)
                        {
                            x[1] -= 0;
                        }
                        // On row 147.5, an "X" goes at 307 when Fdatas[82 + i] is "1", the text
                        // Fdatas[19 + i] at 343 in size 6, and the amounts [20] to [23] at 422,
                        // 493, 558 and 624 in size 8.5.
                        y3 = y1; x1 = x[0]; if (Fdatas[82 + i] == "1") cb.ShowTextAligned(0, "X", x1, y3, 0);
                        cb.SetFontAndSize(bfBold, 6);
                        cb.ShowTextAligned(0, Fdatas[19 + i], x[1], y1, 0);
                        cb.SetFontAndSize(bfBold, 8.5f);
                        cb.ShowTextAligned(2, Fdatas[20 + i], x[2], y1, 0);
                        cb.ShowTextAligned(2, Fdatas[21 + i], x[3], y1, 0);
                        cb.ShowTextAligned(2, Fdatas[22 + i], x[4], y1, 0);
                        cb.ShowTextAligned(2, Fdatas[23 + i], x[5], y1, 0);

                        // The next row is 22.5 points lower, at 125. It holds the "X" for offset
                        // 83, text [24] at 343, amounts [25] and [26] at 422 and 493, and [27] and
                        // [28] at 692 and 754. Fdatas[29 + i] follows 30 points lower, at 95.
                        y1 -= h * 1.5f;
                        x1 = x[0]; y3 = y1; if (Fdatas[83 + i] == "1") cb.ShowTextAligned(0, "X", x1, y3, 0);
                        cb.SetFontAndSize(bfBold, 6);
                        cb.ShowTextAligned(0, Fdatas[24 + i], x[1], y1, 0);
                        cb.SetFontAndSize(bfBold, 8.5f);
                        cb.ShowTextAligned(2, Fdatas[25 + i], x[2], y1, 0);
                        cb.ShowTextAligned(2, Fdatas[26 + i], x[3], y1, 0);
                        cb.ShowTextAligned(2, Fdatas[27 + i], x[7], y1, 0);
                        cb.ShowTextAligned(2, Fdatas[28 + i], x[8], y1, 0);
                        y1 -= h * 2f;
                        cb.ShowTextAligned(2, Fdatas[29 + i], x[8], y1, 0);
                        // y1 falls 61.5 points to 33.5 for the last row. The x positions are reset
                        // so the "X" for offset 84 lands at 416 (x[2] − 6), text [30] at 475 and
                        // amounts [31] to [33] at 588, 680 and 754.
                        y1 -= h * 4.1f;
                        x1 = x3; y3 = y1;
                        x[5] = 475;
                        x[6] = 588;
                        x[7] = 680;
                        x[8] = 754;
                        x1 = x[2] - 6; if (Fdatas[84 + i] == "1") cb.ShowTextAligned(0, "X", x1, y3, 0);
                        cb.SetFontAndSize(bfBold, 6);
                        cb.ShowTextAligned(0, Fdatas[30 + i], x[5], y1, 0);
                        cb.SetFontAndSize(bfBold, 8.5f);
                        cb.ShowTextAligned(2, Fdatas[31 + i], x[6], y1, 0);
                        cb.ShowTextAligned(2, Fdatas[32 + i], x[7], y1, 0);
                        cb.ShowTextAligned(2, Fdatas[33 + i], x[8], y1, 0);
                        cb.SetFontAndSize(bfBold, 6);

                        // When ef.EfileConfirmado is 2, the filing stamp is drawn rotated 90
                        // degrees at (300,580) in Courier size 17. ef.Eileconfirmacionnum is
                        // written after its label at (40,6).
                        if (ef.EfileConfirmado == 2)
                        {
                            cb.SetFontAndSize(bfBoldxx, 17);
                            cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 300, 580, 90);
                            cb.SetFontAndSize(bfBoldxx, 10);
                            cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 40, 6, 0);
                        }
                        // Vercionestudiantyl sets the class member datasalidasyactivado before the
                        // draft checks run. On licence pages the plain BORRADOR block is therefore
                        // skipped, and the long BORRADOR text appears whenever EfileConfirmado is
                        // 0. The member stays true for later records and calls. The licence text
                        // is drawn twice, rotated, at x lado − 420 and lado − 220 and y 728 (x2 −
                        // 52).
                        if (Vercionestudiantyl)
                        {
                            datasalidasyactivado = true;
                            cb.SetFontAndSize(bfBoldxx, 17);
                            cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", lado - 420, x2 - 52, 90);
                            cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", lado - 220, x2 - 52, 90);
                        }
                        // Without datasalidasyactivado, the spaced BORRADOR row is drawn at x 500
                        // at heights 128, 280, 380, 528 and 680 (780 minus each offset).
                        if (!datasalidasyactivado)
                        {
                            cb.SetFontAndSize(bfBold, 15);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, x2 - 652, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, x2 - 500, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, x2 - 400, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, x2 - 252, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, x2 - 100, 0);
                        }
                        // Borrador adds a second set at 158, 300, 400, 548 and 700, independent of
                        // the other stamps, so both sets can appear on one page.
                        if (Borrador)
                        {
                            cb.SetFontAndSize(bfBold, 15);
                            cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, x2 - 622, 0);
                            cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, x2 - 480, 0);
                            cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, x2 - 380, 0);
                            cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, x2 - 232, 0);
                            cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, x2 - 80, 0);
                        }
                        // The long BORRADOR text uses the same heights as the plain set. It
                        // appears only when datasalidasyactivado is true and EfileConfirmado is
                        // exactly 0; a value such as 1 shows neither this text nor the filing
                        // stamp.
                        if (datasalidasyactivado && ef.EfileConfirmado == 0)
                        {
                            cb.SetFontAndSize(bfBold, 15);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, x2 - 652, 0);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, x2 - 500, 0);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, x2 - 400, 0);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, x2 - 252, 0);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, x2 - 100, 0);
                        }
                        cb.EndText();
                    }
                }
            }
            // Restores the caller's page size after the first pass, so any page the document opens
            // next, outside the annex passes, uses psize.
            document.SetPageSize(psize);

            // The second pass runs only when CKBAnejoF2 is set. It scans Fdatas again with the
            // same record layout and offsets.
            if (CKBAnejoF2)
                for (int i = 0; i < Fdatas.Length; i++)
                {

                    if (dt.DSP == Fdatas[i])
                    {
                        // Resets positions for each record. h goes back to 12.1 and becomes 18.1
                        // before drawing, so the multiples below are based on 18.1.
                        x0 = lado; y = x2; x1 = lado; y1 = x2; h = 12.1F; v1 = x2; x3 = lado;
                        long tIngresos = 0;



                        tIngresos = tIngresos + c.tranformacadealong(Fdatas[i + 10]) + c.tranformacadealong(Fdatas[i + 11]) + c.tranformacadealong(Fdatas[i + 12]) + c.tranformacadealong(Fdatas[i + 13]) + c.tranformacadealong(Fdatas[i + 14]) + c.tranformacadealong(Fdatas[i + 15]) + c.tranformacadealong(Fdatas[i + 22]) + c.tranformacadealong(Fdatas[i + 23]) + c.tranformacadealong(Fdatas[i + 24]) + c.tranformacadealong(Fdatas[i + 25]) + c.tranformacadealong(Fdatas[i + 26]) + c.tranformacadealong(Fdatas[i + 27]) + c.tranformacadealong(Fdatas[i + 28]) + c.tranformacadealong(Fdatas[i + 30]) + c.tranformacadealong(Fdatas[i + 31]) + c.tranformacadealong(Fdatas[i + 32]) + c.tranformacadealong(Fdatas[i + 33]) + c.tranformacadealong(Fdatas[i + 35]) + c.tranformacadealong(Fdatas[i + 36]) + c.tranformacadealong(Fdatas[i + 37]) + c.tranformacadealong(Fdatas[i + 43]) + c.tranformacadealong(Fdatas[i + 44]) + c.tranformacadealong(Fdatas[i + 46]) + c.tranformacadealong(Fdatas[i + 48]) + c.tranformacadealong(Fdatas[i + 47]) + c.tranformacadealong(Fdatas[i + 49]) + c.tranformacadealong(Fdatas[i + 50]) + c.tranformacadealong(Fdatas[i + 52]) + c.tranformacadealong(Fdatas[i + 57]) + c.tranformacadealong(Fdatas[i + 59]) + c.tranformacadealong(Fdatas[i + 60]) + c.tranformacadealong(Fdatas[i + 61]) + c.tranformacadealong(Fdatas[i + 62]) + c.tranformacadealong(Fdatas[i + 63]) + c.tranformacadealong(Fdatas[i + 64]) + c.tranformacadealong(Fdatas[i + 72]) + c.tranformacadealong(Fdatas[i + 73]) + c.tranformacadealong(Fdatas[i + 74]) + c.tranformacadealong(Fdatas[i + 75]) + c.tranformacadealong(Fdatas[i + 76]) + c.tranformacadealong(Fdatas[i + 77]) + c.tranformacadealong(Fdatas[i + 78]) + c.tranformacadealong(Fdatas[i + 80]) + c.tranformacadealong(Fdatas[i + 84]) + c.tranformacadealong(Fdatas[i + 92]) + c.tranformacadealong(Fdatas[i + 93]) + c.tranformacadealong(Fdatas[i + 94]) + c.tranformacadealong(Fdatas[i + 96]);
                        bool prender = false;
                        // When EfileConfirmado is 2, prender starts from usardata. A record gets a
                        // page only if the first pass found positive income for some record of the
                        // same category code. The category rules below are then applied on top of
                        // this.
                        if (ef.EfileConfirmado == 2)
                        {
                            prender = false;
                            if (Fdatas[i + 90] == "1" && usardata[1] == true) prender = true;
                            if (Fdatas[i + 90] == "2" && usardata[2] == true) prender = true;
                            if (Fdatas[i + 90] == "3" && usardata[3] == true) prender = true;
                        }

                        if (estadopersonalfinalano == "1")
                        {
                            if (UsarCO)
                            {
                                if (Fdatas[i + 90] == "1")
                                    prender = true;
                                if (Fdatas[i + 90] == "2")
                                    prender = true;
                                if (Fdatas[i + 90] == "3")
                                    prender = false;
                            }
                            else
                            {
                                // Uses the same table as the first pass, but the record's own
                                // field at offset 86 being "1" takes the place of tratamiento86.
                                // With it, codes "1" and "2" print; without it, only "3" prints.
                                if (Fdatas[i + 86] == "1")
                                {
                                    if (Fdatas[i + 90] == "3")
                                        prender = false;
                                    if (Fdatas[i + 90] == "1")
                                        prender = true;
                                    if (Fdatas[i + 90] == "2")
                                        prender = true;
                                }
                                else
                                {
                                    if (Fdatas[i + 90] == "3")
                                        prender = true;
                                    if (Fdatas[i + 90] == "1")
                                        prender = false;
                                    if (Fdatas[i + 90] == "2")
                                        prender = false;
                                }
                            }
                        }
                        else
                        {
                            if (Fdatas[i + 90] == "1")
                                prender = true;
                            if (Fdatas[i + 90] == "2")
                                prender = false;
                            if (Fdatas[i + 90] == "3")
                                prender = false;
                        }
                        // Same closing overrides as the first pass: basio forces a page, then a
                        // zero income sum suppresses it.
                        if (basio) prender = true;
                        if (tIngresos == 0) prender = false;
                        if (prender)
                        {

                            // Template page 33 goes onto a new 792 by 612 page in the same way as
                            // page 32 above.
                            int pagina = 33;

                            if (tIp == 1) pagina = 33;

                            Rectangle psize2 = new Rectangle(0, 0, 792, 612);
                            document.SetPageSize(psize2);
                            document.NewPage();
                            Image img687 = Image.GetInstance(writer.GetImportedPage(reader, pagina));
                            if (tIp == 1) img687.RotationDegrees = 0;
                            else img687.RotationDegrees = 0;
                            img687.ScalePercent(100);
                            img687.SetAbsolutePosition(0, 0);
                            img687.Border = 15;
                            img687.BorderWidth = 1;
                            document.Add(img687);

                            cb.SetFontAndSize(bfBold, 8.5f);

                            // h becomes 18.1. Every vertical step on this page multiplies it; for
                            // example, 4.8 × 18.1 = 86.88.
                            h += (float)6;


                            y3 = lado - 733f;


                            // v2 is "1" under printformat 14. Otherwise it is the record's code
                            // when that code is "1", "2" or "3", and empty for anything else. v2
                            // selects the matching rows in Fdatas2x and Fdatas6.
                            string v2 = "";
                            if (printformat == 14)
                            {
                                v2 = "1";
                            }
                            else
                            { if (Fdatas[90 + i] == "1") v2 = "1"; if (Fdatas[90 + i] == "2") v2 = "2"; if (Fdatas[90 + i] == "3") v2 = "3"; }
                            x1 = y3;
                            cb.BeginText();
                            // Writes the name row at (100,598), with four spaces between
                            // heding[23] and heding[22]. heding[28] goes at x 620.
                            cb.ShowTextAligned(0, heding[24] + "  " + heding[23] + "    " + heding[22] + "  " + heding[29], 100f, 598, 0);
                            cb.ShowTextAligned(0, heding[28], 620f, 598, 0);
                            // On the top row at 531, an "X" goes at (406,533) when Fdatas[85 + i]
                            // is "1", text [34] at 475 in size 6, and amounts [35] to [37] at 589,
                            // 670 and 756 in size 7.5.
                            y1 = 531;
                            x[4] = 409f;
                            x[5] = 475f;
                            x[6] = 589;
                            x[7] = 670f;
                            x[8] = 756;
                            if (tIp == 1)
                            {
                                x[1] -= 0;
                            }
                            x1 = x[4]; y3 = y1; if (Fdatas[85 + i] == "1") cb.ShowTextAligned(0, "X", x1 - 3, y3 + 2, 0);
                            cb.SetFontAndSize(bfBold, 6);
                            cb.ShowTextAligned(0, Fdatas[34 + i], x[5], y1, 0);
                            cb.SetFontAndSize(bfBold, 7.5f);
                            cb.ShowTextAligned(2, Fdatas[35 + i], x[6], y1, 0);
                            cb.ShowTextAligned(2, Fdatas[36 + i], x[7], y1, 0);
                            cb.ShowTextAligned(2, Fdatas[37 + i], x[8], y1, 0);
                            // y1 drops 86.88 points to 444.12 (450.12 when tIp is 1) for the
                            // Fdatas2x grid. Its columns sit at 185, 282, 390, 460, 535, 610, 677
                            // and 758.
                            y1 -= h * 4.8F;
                            x[0] = 185F;
                            x[1] = 282F;
                            x[2] = 390F;
                            x[3] = 460F;
                            x[4] = 535F;
                            x[5] = 610F;
                            x[6] = 677F;
                            x[7] = 758F;
                            if (tIp == 1)
                                y1 += 6;

                            // Totals for the Fdatas2x grid come from rows whose offset-10 field
                            // equals v2. Rows after the third, or all rows when
                            // prendeverdetallesenlosgrid is set, add their offsets 4 to 9 into
                            // vls[1] to vls[6]. trcosto is set when more than three rows match.
                            long[] vls = new long[10];
                            int qy = 0;
                            for (int f = 0; f < Fdatas2x.Length; f++)
                            {
                                if (Fdatas2x[f] == dt.DSP)
                                {
                                    if (v2 == Fdatas2x[f + 10])
                                    {
                                        qy++;
                                        if (qy > 3 | prendeverdetallesenlosgrid)
                                        {
                                            vls[1] = vls[1] + c.tranformacadealong(Fdatas2x[f + 4]);
                                            vls[2] = vls[2] + c.tranformacadealong(Fdatas2x[f + 5]);
                                            vls[3] = vls[3] + c.tranformacadealong(Fdatas2x[f + 6]);
                                            vls[4] = vls[4] + c.tranformacadealong(Fdatas2x[f + 7]);
                                            vls[5] = vls[5] + c.tranformacadealong(Fdatas2x[f + 8]);
                                            vls[6] = vls[6] + c.tranformacadealong(Fdatas2x[f + 9]);
                                        }
                                    }
                                }
                            }
                            bool trcosto = false;
                            if (qy > 3)
                            {
                                trcosto = true;
                            }
                            int qy1 = 0;
                            // Draws at most three matching rows, each 16.109 points (18.1 × 0.89)
                            // below the last: 444.12, 428.011 and 411.902. Offset 1 goes at x 30
                            // in size 6, offsets 2 and 3 at 185 and 282, and amounts 4 to 9 at 390
                            // to 758.
                            for (int f = 0; f < Fdatas2x.Length; f++)
                            {
                                if (Fdatas2x[f] == dt.DSP)
                                {
                                    int d = 8;
                                    if (f + d <= Fdatas2x.Length)
                                    {
                                        if (qy1 < 3 && v2 == Fdatas2x[f + 10])
                                        {
                                            qy1++;
                                            // With more than three rows, or with the details flag,
                                            // the slot becomes a "Ver Detalle 20 " line with the
                                            // vls totals. y1 is not lowered here, so the totals
                                            // stay at the slot's height.
                                            if (qy1 == 3 | prendeverdetallesenlosgrid)
                                            {
                                                if (trcosto | prendeverdetallesenlosgrid)
                                                {
                                                    x1 = 30;
                                                    cb.ShowTextAligned(0, "Ver Detalle 20 ", x1, y1, 0);
                                                    cb.ShowTextAligned(2, vls[1].ToString(), x[2], y1, 0);
                                                    cb.ShowTextAligned(2, vls[2].ToString(), x[3], y1, 0);
                                                    cb.ShowTextAligned(2, vls[3].ToString(), x[4], y1, 0);
                                                    cb.ShowTextAligned(2, vls[4].ToString(), x[5], y1, 0);
                                                    cb.ShowTextAligned(2, vls[5].ToString(), x[6], y1, 0);
                                                    cb.ShowTextAligned(2, vls[6].ToString(), x[7], y1, 0);
                                                }
                                                else
                                                {
                                                    x1 = 30;
                                                    cb.SetFontAndSize(bfBold, 6);
                                                    cb.ShowTextAligned(0, Fdatas2x[1 + f], x1, y1, 0);
                                                    cb.SetFontAndSize(bfBold, 7.5f);
                                                    cb.ShowTextAligned(0, Fdatas2x[2 + f], x[0], y1, 0);
                                                    cb.ShowTextAligned(0, Fdatas2x[3 + f], x[1], y1, 0);
                                                    cb.ShowTextAligned(2, Fdatas2x[4 + f], x[2], y1, 0);
                                                    cb.ShowTextAligned(2, Fdatas2x[5 + f], x[3], y1, 0);
                                                    cb.ShowTextAligned(2, Fdatas2x[6 + f], x[4], y1, 0);
                                                    cb.ShowTextAligned(2, Fdatas2x[7 + f], x[5], y1, 0);
                                                    cb.ShowTextAligned(2, Fdatas2x[8 + f], x[6], y1, 0);
                                                    cb.ShowTextAligned(2, Fdatas2x[9 + f], x[7], y1, 0);
                                                    y1 -= h * 0.89F;
                                                }
                                            }
                                            else
                                            {
                                                x1 = 30;
                                                cb.SetFontAndSize(bfBold, 6);
                                                cb.ShowTextAligned(0, Fdatas2x[1 + f], x1, y1, 0);
                                                cb.SetFontAndSize(bfBold, 7.5f);
                                                cb.ShowTextAligned(0, Fdatas2x[2 + f], x[0], y1, 0);
                                                cb.ShowTextAligned(0, Fdatas2x[3 + f], x[1], y1, 0);
                                                cb.ShowTextAligned(2, Fdatas2x[4 + f], x[2], y1, 0);
                                                cb.ShowTextAligned(2, Fdatas2x[5 + f], x[3], y1, 0);
                                                cb.ShowTextAligned(2, Fdatas2x[6 + f], x[4], y1, 0);
                                                cb.ShowTextAligned(2, Fdatas2x[7 + f], x[5], y1, 0);
                                                cb.ShowTextAligned(2, Fdatas2x[8 + f], x[6], y1, 0);
                                                cb.ShowTextAligned(2, Fdatas2x[9 + f], x[7], y1, 0);
                                                y1 -= h * 0.89F;
                                            }
                                        }
                                    }
                                }
                            }
                            // The fixed summary rows start at 392 (404 when tIp is 1), however
                            // many grid rows were drawn. Fdatas[46..50] go at 390 to 677 and
                            // Fdatas[60] at 758.
                            y1 = 392;
                            if (tIp == 1)
                            {
                                y1 += 12;
                            }
                            cb.ShowTextAligned(2, Fdatas[46 + i], x[2], y1, 0);
                            cb.ShowTextAligned(2, Fdatas[47 + i], x[3], y1, 0);
                            cb.ShowTextAligned(2, Fdatas[48 + i], x[4], y1, 0);
                            cb.ShowTextAligned(2, Fdatas[49 + i], x[5], y1, 0);
                            cb.ShowTextAligned(2, Fdatas[50 + i], x[6], y1, 0);
                            cb.ShowTextAligned(2, Fdatas[60 + i], x[7], y1, 0);

                            // The next row is 9.231 points lower (382.769), with [51] to [53] at
                            // 390, 460 and 535 and [54] at 677. The row after is 25.34 points
                            // lower (357.429), with [55] to [59] at 390 to 677. Fdatas[97] is
                            // added at 758 unless printformat is 2.
                            y1 -= h * 0.51f;
                            cb.ShowTextAligned(2, Fdatas[51 + i], x[2], y1, 0);
                            cb.ShowTextAligned(2, Fdatas[52 + i], x[3], y1, 0);
                            cb.ShowTextAligned(2, Fdatas[53 + i], x[4], y1, 0);
                            cb.ShowTextAligned(2, Fdatas[54 + i], x[6], y1, 0);
                            y1 -= h * 1.4f;
                            cb.ShowTextAligned(2, Fdatas[55 + i], x[2], y1, 0);
                            cb.ShowTextAligned(2, Fdatas[56 + i], x[3], y1, 0);
                            cb.ShowTextAligned(2, Fdatas[57 + i], x[4], y1, 0);
                            cb.ShowTextAligned(2, Fdatas[58 + i], x[5], y1, 0);
                            cb.ShowTextAligned(2, Fdatas[59 + i], x[6], y1, 0);
                            if (printformat != 2) cb.ShowTextAligned(2, Fdatas[97 + i], x[7], y1, 0);
                            
                            // Steps 21.72 points down (335.709; 5 more when tIp is 1) to place
                            // [95] at the fixed x 305 and [96] at 677. Then 12.851 points down,
                            // [70] goes at 758. After one more step of 18.1, v1 keeps that height.
                            y1 -= h * 1.2f;
                            if (tIp == 1)
                            {
                                y1 -= 5;
                            }
                            cb.ShowTextAligned(2, Fdatas[95 + i], 305, y1, 0);
                            cb.ShowTextAligned(2, Fdatas[96 + i], x[6], y1, 0);

                            y1 -= h * 0.71f;

                            cb.ShowTextAligned(2, Fdatas[70 + i], x[7], y1, 0);
                            y1 -= h * 1f;
                            v1 = y1;

                            // Sets the columns for the Fdatas6 table and the lower block: 25, 180,
                            // 282, 390, 440, 534, 607, 690 and 757. y1 then falls 65.16 points
                            // (239.598 when tIp is not 1; 9 points higher when it is).
                            x[0] = 25;
                            x[1] = 180;
                            x[2] = 282;
                            x[3] = 390;
                            x[4] = 440;
                            x[5] = 534;
                            x[6] = 607;
                            x[7] = 690;
                            x[8] = 757;
                            if (tIp == 1)
                            {
                                y1 += 9;
                                x[0] += 0;
                                x[1] += 0;
                                x[3] -= 0;
                                x[4] -= 0;
                            }

                            y1 -= h * 3.6f;
                            // The Fdatas6 table and its summary rows are drawn only when Fdatas6
                            // is not null. The lower block after it is drawn either way.
                            if ( Fdatas6 != null)
                            {
                                String rs = "RESUMEN";

                                long prl = 0;
                                long prc = 0;
                                long prigr = 0;
                                long pmrigr = 0;

                                long prl2 = 0;
                                long prc2 = 0;
                                long prigr2 = 0;
                                long pmrigr2 = 0;

                                // The first Fdatas6 loop looks at rows of this record whose
                                // offset-10 field equals v2. Rows whose offset-11 field is "xp504"
                                // are counted and add offsets 6 to 9 into prl, prc, prigr and
                                // pmrigr, and rs takes the offset-1 text of the last such row.
                                // After more than five of those rows, other matching rows add
                                // offsets 4 to 7 into the totals ending in 2.
                                int prendecontadorxp504max = 0;
                                int prendecontadorxp504 = 0;

                                for (int f = 0; f < Fdatas6.Length; f++)
                                {
                                    if (Fdatas6[f] == dt.DSP)
                                    {
                                        if (v2 == Fdatas6[10 + f])
                                        {
                                            if (Fdatas6[11 + f] == "xp504")
                                            {
                                                prendecontadorxp504max++;
                                                prendecontadorxp504++;
                                                rs = Fdatas6[1 + f];
                                                prl = prl + c.tranformacadealong(Fdatas6[6 + f]);
                                                prc = prc + c.tranformacadealong(Fdatas6[7 + f]);
                                                prigr = prigr + c.tranformacadealong(Fdatas6[8 + f]);
                                                pmrigr = pmrigr + c.tranformacadealong(Fdatas6[9 + f]);
                                            }
                                            if (prendecontadorxp504max > 5 && Fdatas6[11 + f] != "xp504")
                                            {
                                                prl2 = prl2 + c.tranformacadealong(Fdatas6[4 + f]);
                                                prc2 = prc2 + c.tranformacadealong(Fdatas6[5 + f]);
                                                prigr2 = prigr2 + c.tranformacadealong(Fdatas6[6 + f]);
                                                pmrigr2 = pmrigr2 + c.tranformacadealong(Fdatas6[7 + f]);
                                            }
                                        }
                                    }
                                }
                                // Both counters rise together, so se reaches 2 exactly when at
                                // least five "xp504" rows matched. For example, five such rows
                                // give a max of 5 (≥ 5) and a count of 5 (> 0), so se is 2 and the
                                // condensed layout is used.
                                int se = 0;
                                if (prendecontadorxp504max >= 5) se++;
                                if (prendecontadorxp504 > 0) se++;
                                bool prender1lineaesp = false;
                                if (se == 2)
                                {
                                    prender1lineaesp = true;
                                }
                                int ifmax1 = 0;
                                // The drawing loop matches v2 against the offset-10 field of each
                                // Fdatas6 row of this record.
                                for (int f = 0; f < Fdatas6.Length; f++)
                                {
                                    if (Fdatas6[f] == dt.DSP)
                                    {
                                        if (prender1lineaesp)
                                        {
                                            if (v2 == Fdatas6[10 + f])
                                            {
                                                // In the condensed layout, the first five matching
                                                // rows are drawn in full, 18.1 points apart. The
                                                // sixth slot holds "RESUMEN " with the totals ending
                                                // in 2, and the seventh holds "RESUMEN " plus rs
                                                // with the prl totals. ifmax1 keeps counting past
                                                // that, so later rows draw nothing.
                                                if (ifmax1 < 5)
                                                {
                                                    cb.ShowTextAligned(0, Fdatas6[1 + f], x[0], y1, 0);
                                                    cb.ShowTextAligned(0, Fdatas6[2 + f], x[1], y1, 0);
                                                    cb.ShowTextAligned(0, Fdatas6[3 + f], x[2], y1, 0);
                                                    cb.ShowTextAligned(2, Fdatas6[4 + f], x[3], y1, 0);
                                                    // An offset-5 value of "1" puts "XX" 4 points above
                                                    // the row at x 439; "2" puts it 4 points below. Any
                                                    // other value draws no mark.
                                                    if (Fdatas6[5 + f] == "1")
                                                    {
                                                        cb.ShowTextAligned(2, "XX", x[4] - 1, y1 + 4, 0);
                                                    }
                                                    if (Fdatas6[5 + f] == "2")
                                                    {
                                                        cb.ShowTextAligned(2, "XX", x[4] - 1, y1 - 4, 0);
                                                    }
                                                    x1 += x[4];
                                                    cb.ShowTextAligned(2, Fdatas6[6 + f], x[5], y1, 0);
                                                    x1 += x[5];
                                                    cb.ShowTextAligned(2, Fdatas6[7 + f], x[6], y1, 0);
                                                    cb.ShowTextAligned(2, Fdatas6[8 + f], x[7], y1, 0);
                                                    cb.ShowTextAligned(2, Fdatas6[9 + f], x[8], y1, 0);

                                                    y1 -= h * 1f;
                                                }
                                                if (ifmax1 == 5)
                                                {
                                                    cb.ShowTextAligned(0, "RESUMEN ", x[0], y1, 0);
                                                    x1 += x[0] + 15;
                                                    cb.ShowTextAligned(0, " ", x[1], y1, 0);
                                                    x1 += x[1];
                                                    cb.ShowTextAligned(0, "  ", x[2], y1, 0);
                                                    cb.ShowTextAligned(0, "  ", x[2], y1, 0);
                                                    x1 += x[2];
                                                    cb.ShowTextAligned(0, "  ", x[2], y1, 0);
                                                    x1 += x[2];
                                                    x1 += x[2];
                                                    cb.ShowTextAligned(2, prl2.ToString(), x[3], y1, 0);
                                                    x1 += x[3];
                                                    cb.ShowTextAligned(2, prc2.ToString(), x[4], y1, 0);
                                                    x1 += x[4];
                                                    cb.ShowTextAligned(2, prigr2.ToString(), x[5], y1, 0);
                                                    x1 += x[5];
                                                    cb.ShowTextAligned(2, pmrigr2.ToString(), x[6], y1, 0);

                                                    y1 -= h * 1f;
                                                }
                                                if (ifmax1 == 6)
                                                {
                                                    cb.ShowTextAligned(0, "RESUMEN " + rs, x[0], y1, 0);
                                                    x1 += x[0] + 15;
                                                    cb.ShowTextAligned(0, " ", x[1], y1, 0);
                                                    x1 += x[1];
                                                    cb.ShowTextAligned(0, "  ", x[2], y1, 0);
                                                    x1 += x[2];
                                                    cb.ShowTextAligned(0, "  ", x[2], y1, 0);
                                                    x1 += x[2];
                                                    cb.ShowTextAligned(0, "  ", x[2], y1, 0);
                                                    x1 += x[2];
                                                    cb.ShowTextAligned(2, prl.ToString(), x[3], y1, 0);
                                                    x1 += x[3];
                                                    cb.ShowTextAligned(2, prc.ToString(), x[4], y1, 0);
                                                    x1 += x[4];
                                                    cb.ShowTextAligned(2, prigr.ToString(), x[5], y1, 0);
                                                    x1 += x[5];
                                                    cb.ShowTextAligned(2, pmrigr.ToString(), x[6], y1, 0);
                                                    y1 -= h * 1f;
                                                }
                                                ifmax1++;
                                            }
                                        }
                                        else
                                        {
                                            // In the normal layout, up to six matching rows are
                                            // drawn in full, each 17.557 points (18.1 × 0.97)
                                            // below the last. Any further rows are skipped.
                                            if (v2 == Fdatas6[10 + f] && ifmax1 < 6)
                                            {
                                                ifmax1++;
                                                cb.ShowTextAligned(0, Fdatas6[1 + f], x[0], y1, 0);
                                                x1 += x[0] + 15;
                                                cb.ShowTextAligned(0, Fdatas6[2 + f], x[1], y1, 0);
                                                x1 += x[1];
                                                cb.ShowTextAligned(0, Fdatas6[3 + f], x[2], y1, 0);
                                                x1 += x[2];
                                                cb.ShowTextAligned(2, Fdatas6[4 + f], x[3], y1, 0);
                                                x1 += x[3];
                                                if (Fdatas6[5 + f] == "1")
                                                {
                                                    cb.ShowTextAligned(2, "XX", x[4] - 1, y1 + 4, 0);
                                                }

                                                if (Fdatas6[5 + f] == "2")
                                                {
                                                    cb.ShowTextAligned(2, "XX", x[4] - 1, y1 - 4, 0);
                                                }
                                                x1 += x[4];
                                                cb.ShowTextAligned(2, Fdatas6[6 + f], x[5], y1, 0);
                                                x1 += x[5];
                                                cb.ShowTextAligned(2, Fdatas6[7 + f], x[6], y1, 0);
                                                cb.ShowTextAligned(2, Fdatas6[8 + f], x[7], y1, 0);
                                                cb.ShowTextAligned(2, Fdatas6[9 + f], x[8], y1, 0);
                                                y1 -= h * 0.97f;
                                            }
                                        }
                                    }
                                }
                            }

                            // The lower block restarts at the fixed height 151 (166 when tIp is
                            // 1), however many table rows were drawn.
                            y1 = 151;

                            long liquido = 0;
                            if (tIp == 1)
                            {
                                y1 += 15;
                            }
                            liquido = liquido + c.tranformacadealong(Fdatas[63 + i]) + c.tranformacadealong(Fdatas[64 + i]) + c.tranformacadealong(Fdatas[65 + i]) + c.tranformacadealong(Fdatas[66 + i]) + c.tranformacadealong(Fdatas[92 + i]);
                            v1 -= 15;
                            // Fdatas[63..66] go at 534, 607, 690 and 757. Stepping down from 151,
                            // [92] goes at 757 on 140.14, [93] on 131.09, [94] on 122.04 (3 lower
                            // when tIp is 1), and [71] on 100.32.
                            cb.ShowTextAligned(2, Fdatas[63 + i], x[5], y1, 0);
                            cb.ShowTextAligned(2, Fdatas[64 + i], x[6], y1, 0);
                            cb.ShowTextAligned(2, Fdatas[65 + i], x[7], y1, 0);
                            cb.ShowTextAligned(2, Fdatas[66 + i], x[8], y1, 0);
                            y1 -= 0.6f * h;
                            cb.ShowTextAligned(2, Fdatas[92 + i], x[8], y1, 0);

                            y1 -= 0.5f * h;
                            if (tIp == 1)
                            {
                                y1 += 0;
                            }
                            cb.ShowTextAligned(2, Fdatas[93 + i], x[8], y1, 0);

                            y1 -= 0.5f * h;
                            if (tIp == 1)
                            {
                                y1 -= 3;
                            }
                            cb.ShowTextAligned(2, Fdatas[94 + i], x[8], y1, 0);
                            if (tIp == 1)
                            {
                                y1 -= 3;
                            }
                            y1 -= h * 1.2f;
                            cb.ShowTextAligned(2, Fdatas[71 + i], x[8], y1, 0);

                            // The row 7.24 points lower (93.08) places [72] at x 407 (390 + 17).
                            // When tIp is 1, x[3] moves to 237, and [72] is written at 255, 6
                            // points lower. [73] goes at 681 (x[7] − 9).
                            y1 -= h * 0.4f;
                            if (tIp == 1)
                            {
                                y1 -= 2;
                                x[3] -= 153;
                            }
                            if (tIp == 1)
                            {
                                cb.ShowTextAligned(2, Fdatas[72 + i], x[3] + 18, y1 - 6, 0);
                            }
                            else
                            {
                                cb.ShowTextAligned(2, Fdatas[72 + i], x[3] + 17, y1, 0);
                            }
                            cb.ShowTextAligned(2, Fdatas[73 + i], x[7] - 9, y1, 0);

                            // The next row is 10.317 points lower. It places [74] at x[3] + 20
                            // (410, or 262 when tIp is 1), 2 points below the row, and [75] at
                            // 681. Then, 11.765 points lower, [76] goes at 757.
                            if (tIp == 1)
                            {
                                x[3] += 5;
                                y1 -= 2;
                            }
                            y1 -= 0.57f * h;
                            cb.ShowTextAligned(2, Fdatas[74 + i], x[3] + 20, y1 - 2, 0);
                            cb.ShowTextAligned(2, Fdatas[75 + i], x[7] - 9, y1, 0);

                            y1 -= h * 0.65f;
                            cb.ShowTextAligned(2, Fdatas[76 + i], x[8], y1, 0);
                            cb.SetFontAndSize(bfBold, 6);

                            // On this page the filing stamp sits at (300,652) and the confirmation
                            // number at (40,12). The licence and BORRADOR stamps follow the same
                            // rules and positions as on the first page.
                            if (ef.EfileConfirmado == 2)
                            {
                                cb.SetFontAndSize(bfBoldxx, 17);
                                cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 300, 652, 90);
                                cb.SetFontAndSize(bfBoldxx, 10);
                                cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 40, 12, 0);
                            }
                            if (Vercionestudiantyl)
                            {
                                datasalidasyactivado = true;
                                cb.SetFontAndSize(bfBoldxx, 17);
                                cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", lado - 420, x2 - 52, 90);
                                cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", lado - 220, x2 - 52, 90);
                            }
                            if (!datasalidasyactivado)
                            {
                                cb.SetFontAndSize(bfBold, 15);
                                cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, x2 - 652, 0);
                                cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, x2 - 500, 0);
                                cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, x2 - 400, 0);
                                cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, x2 - 252, 0);
                                cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, x2 - 100, 0);
                            }
                            if (Borrador)
                            {
                                cb.SetFontAndSize(bfBold, 15);
                                cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, x2 - 622, 0);
                                cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, x2 - 480, 0);
                                cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, x2 - 380, 0);
                                cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, x2 - 232, 0);
                                cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, x2 - 80, 0);
                            }
                            if (datasalidasyactivado && ef.EfileConfirmado == 0)
                            {
                                cb.SetFontAndSize(bfBold, 15);
                                cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, x2 - 652, 0);
                                cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, x2 - 500, 0);
                                cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, x2 - 400, 0);
                                cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, x2 - 252, 0);
                                cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, x2 - 100, 0);
                            }
                            cb.EndText();
                        }
                    }
                }

            // Restores psize after the second pass. This also covers the case where the first
            // restore was followed by more annex pages.
            document.SetPageSize(psize);

            // Returns the same document object that was passed in, now holding every annex page
            // added by both passes.
            return document;
        }
    }
}
