/*
 * Fills in a two-page annex by stamping pages 7 and 8 of a template PDF as backgrounds and drawing
 * header text, right-aligned amounts, check marks and watermarks on top of them through the shared
 * content byte cb. Header strings come from heding and the amounts from the class array DataA.
 * Every position is an absolute PDF point (origin at the bottom-left), moved down one row at a
 * time. tIp == 1 selects a layout variant that nudges some positions. The flags incentivosind,
 * basio, EFILEREQUERIDO, Vercionestudiantyl and datasalidasyactivado decide which stamps are
 * drawn.
 */
using System;
using iTextSharp.text;
using iTextSharp.text.pdf;
using automlib;

namespace GarveMex
{
    public partial class Classpdfcorpo
    {
        /// <summary>
        /// When true, the first page leaves out both the e-filing confirmation stamp and the
        /// "requires e-filing" banners. Page 8 does not check it. Backed by valbool856.
        /// </summary>
        public bool incentivosind
        {
            get { return valbool856; }
            set { valbool856 = value; }
        }

        /// <summary>
        /// Appends two pages to document and returns that same instance. heding must have entries
        /// up to index 37 and DataA up to index 160, or the index error is caught below and the
        /// pages stay partly drawn. tIp picks the positioning variant.
        /// </summary>
        public Document anejoA(string[] heding, Document document, PdfContentByte cb, Efiledataextra ef, PdfWriter writer, PdfReader reader, int tIp)
        {
            // c formats every amount before it is drawn and receives the error report in the catch
            // block.
            Cautom c = new Cautom();
            try
            {
                // kIndex stays 0 in this method, so every DataA[n + kIndex] reads DataA[n].
                int kIndex = 0;
                document.NewPage();

                // PdfReader page numbers are 1-based, so this is the seventh page of the template.
                // It becomes 8 for the second page.
                int pagina = 7;
                int sw1 = 0;

                float w = 612;
                float ph = 0;
                float h = 780;


                float py = 780;
                float pw = 612;

                // Base row step in points on page 7, copied into yinc. Multiples such as 1.8 or
                // 0.91 of it give the uneven gaps between the form's rows.
                float sep = 12.1f;

                float x = h;
                float y = py;
                float yinc = sep;
                float cy = py;
                float c1 = w;

                // Standard Type 1 fonts with Cp1252 encoding, not embedded (third argument false).
                // Only boldFont and miniFont are used for drawing below.
                BaseFont boldFont = iTextSharp.text.pdf.BaseFont.CreateFont("Helvetica-Bold", "Cp1252", false);
                float subx = 89;
                float vsep = 612;
                float[] sl = new float[12];

                BaseFont minifontc = iTextSharp.text.pdf.BaseFont.CreateFont("Courier", "Cp1252", false);
                BaseFont minifontcb = iTextSharp.text.pdf.BaseFont.CreateFont("Courier-Bold", "Cp1252", false);

                BaseFont miniFont = iTextSharp.text.pdf.BaseFont.CreateFont("Courier", "Cp1250", false);

                BaseFont minifonto = iTextSharp.text.pdf.BaseFont.CreateFont("Helvetica", "Cp1252", false);

                document.NewPage();
                // The imported template page is drawn at 0,0 before any text, so everything
                // written afterwards appears on top of the form.
                PdfImportedPage page = writer.GetImportedPage(reader, pagina);

                cb.AddTemplate(page, 0, 0);

                cb.BeginText();
                cb.SetFontAndSize(boldFont, 6);

                // Header row at y = 780 - 65 = 715. Each heading is right-aligned at c1, and c1
                // moves right by a fixed step between headings.
                cy = py - 65;
                c1 = pw - 345;

                // Worked positions: without tIp the columns end at 267, 287, 321, 366, 391, 426.
                // With tIp == 1 they end at 277, 297, 321, 366, 384, 404.
                if (tIp == 1) c1 = c1 + 10;
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, heding[12], c1, cy, 0);

                c1 = c1 + 20;
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, heding[13], c1, cy, 0);

                // Takes back the earlier +10, so heding[14] lands at 321 in both variants.
                if (tIp == 1) c1 = c1 - 10;
                c1 = c1 + 34;
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, heding[14], c1, cy, 0);

                c1 = c1 + 45;
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, heding[21], c1, cy, 0);

                c1 = c1 + 25;
                if (tIp == 1) c1 = c1 - 7;
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, heding[16], c1, cy, 0);

                c1 = c1 + 35;
                if (tIp == 1) c1 = c1 - 15;
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, heding[15], c1, cy, 0);


                // Title line at x 42 and y 780 - 91 = 689, with heding[10] 430 points further
                // right at x 472.
                cb.SetFontAndSize(boldFont, 9);
                x = 42;
                y = py - 91;

                if (tIp == 1) y = y - 0;


                
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, heding[37], x, y, 0);
                ;
                x = x + 430;
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, heding[10], x, y, 0);

                cb.SetFontAndSize(boldFont, 8);
                // Amounts use two right-edge columns: w = 572 - 89 = 483 for the inner column and
                // w + subx = 572 for the outer one. Adding or subtracting subx moves the next
                // value between them.
                w = 572;
                ph = 660;

                if (tIp == 1) ph = ph - 0;

                w = w - subx;

                // Right alignment makes the digits of every value end at the column edge. ph then
                // steps down to the next printed row of the form.
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[1 + kIndex], 8), w, ph, 0);
                // Example: 660 - 12.1 * 1.8 = 638.22 for the row of DataA[2].
                ph = ph - (yinc * (float)(1.8));

                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[2 + kIndex], 8), w, ph, 0);
                ph = ph - (yinc * 2);

                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[3 + kIndex], 8), w, ph, 0);
                ph = ph - (yinc * (float)(2));

                // Slot 42 is printed between slots 3 and 4, so array order does not follow row
                // order on the page. Slots 43 and 44 likewise follow slot 21.
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[42 + kIndex], 8), w, ph, 0);
                w = w + subx;

                ph = ph - (yinc * (float)(2.8));


                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[4 + kIndex], 8), w, ph, 0);
                w = w - subx;

                // In variant 1 this row and every row after it sit 9 points higher, because ph
                // keeps the offset.
                if (tIp == 1) ph = ph + (float)(9);

                ph = ph - (yinc * (float)(1.9));
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[5 + kIndex], 8), w, ph, 0);

                ph = ph - (yinc * (float)(1));
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[6 + kIndex], 8), w, ph, 0);

                ph = ph - (yinc * (float)(1));
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[7 + kIndex], 8), w, ph, 0);

                ph = ph - (yinc * (float)(1));
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[8 + kIndex], 8), w, ph, 0);

                if (tIp == 1) ph = ph - (float)(0);

                ph = ph - (yinc * (float)(1));
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[9 + kIndex], 8), w, ph, 0);

                ph = ph - (yinc * (float)(1));
                w = w + subx;
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[10 + kIndex], 8), w, ph, 0);

                ph = ph - (yinc * (float)(1));
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[11 + kIndex], 8), w, ph, 0);

                if (tIp == 1) ph = ph + (float)(2);
                ph = ph - (yinc * (float)(1.9));

                w = w - subx;
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[12 + kIndex], 8), w, ph, 0);

                // 0.91 * 12.1 ≈ 11 points, the spacing of the tightly packed rows.
                ph = ph - (yinc * (float)(0.91));
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[13 + kIndex], 8), w, ph, 0);

                ph = ph - (yinc * (float)(0.91));
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[14 + kIndex], 8), w, ph, 0);

                ph = ph - (yinc * (float)(0.91));
                if (tIp == 1) ph = ph - (float)(0);

                w = w + subx;
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[15 + kIndex], 8), w, ph, 0);
                w = w - subx;

                ph = ph - (yinc * (float)(0.91));
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[16 + kIndex], 8), w, ph, 0);

                ph = ph - (yinc * (float)(1.5));
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[17 + kIndex], 8), w, ph, 0);

                ph = ph - (yinc * (float)(1.5));
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[18 + kIndex], 8), w, ph, 0);

                if (tIp == 1) ph = ph - (float)(0);

                ph = ph - (yinc * (float)(1));
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[19 + kIndex], 8), w, ph, 0);

                ph = ph - (yinc * (float)(1));
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[20 + kIndex], 8), w, ph, 0);

                ph = ph - (yinc * (float)(1.8));
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[21 + kIndex], 8), w, ph, 0);

                ph = ph - (yinc * (float)(0.9));
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[43 + kIndex], 8), w, ph, 0);

                ph = ph - (yinc * (float)(0.9));
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[44 + kIndex], 8), w, ph, 0);

                w = w + subx;
                ph = ph - (yinc * (float)(1));
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[22 + kIndex], 8), w, ph, 0);

                ph = ph - (yinc * (float)(0.91));
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[23 + kIndex], 8), w, ph, 0);

                ph = ph - (yinc * (float)(0.91));
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[24 + kIndex], 8), w, ph, 0);

                ph = ph - (yinc * (float)(1.82));
                // Net effect in variant 1: -2 + 12.1 * 0.92 ≈ +9.13 points, so DataA[25] and all
                // later rows sit about 9 points higher.
                if (tIp == 1)
                {
                    ph = ph - (float)(2);
                    ph = ph + (float)((yinc * (float)0.92));
                }

                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[25 + kIndex], 8), w, ph, 0);

                ph = ph - (yinc * (float)(2));
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[26 + kIndex], 8), w, ph, 0);

                ph = ph - (yinc * (float)(1.81));

                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[27 + kIndex], 8), w, ph, 0);

                ph = ph - (yinc * (float)(0.91));
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[28 + kIndex], 8), w, ph, 0);

                ph = ph - (yinc * (float)(0.91));
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[29 + kIndex], 8), w, ph, 0);

                ph = ph - (yinc * (float)(1));
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[30 + kIndex], 8), w, ph, 0);

                w = w - subx;
                ph = ph - (yinc * (float)(2.7));

                if (sw1 == 7) DataA[157 + kIndex] = "";
                // A value of exactly "1" in slot 157 or 158 draws an X at fixed x 322 or 370, 2
                // points below the current row. Any other value draws nothing.
                if (DataA[157 + kIndex] == "1")
                {
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "X", 322, (float)(ph - 2.0), 0);
                }

                if (DataA[158 + kIndex] == "1")
                {
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "X", 370, (float)(ph - 2.0), 0);
                }

                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[31 + kIndex], 8), w, ph, 0);

                ph = ph - (yinc * (float)(0.91));
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[32 + kIndex], 8), w, ph, 0);
                ph = ph - (yinc * (float)(0.91));
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[33 + kIndex], 8), w, ph, 0);

                if (tIp == 1)
                    ph = ph - (float)(0);

                ph = ph - (yinc * (float)(0.91));
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[34 + kIndex], 8), w, ph, 0);

                ph = ph - (yinc * (float)(1));

                // The two check boxes for slots 159 and 160 sit at different x positions per
                // variant: 335/378 for tIp 1, otherwise 346/384.
                if (tIp == 1)
                {

                    if (DataA[159 + kIndex] == "1") 
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "X", 335, (float)(ph), 0);
                    
                    if (DataA[160 + kIndex] == "1") 
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "X", 378, (float)(ph), 0);
                    
                }
                else
                {
                    if (DataA[159 + kIndex] == "1") 
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "X", 346, (float)(ph), 0);

                    if (DataA[160 + kIndex] == "1") 
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "X", 384, (float)(ph), 0);
                }

                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[35 + kIndex], 8), w, ph, 0);

                w = w + subx;
                ph = ph - (yinc * (float)(0.8));

                if (tIp == 1) ph = ph + (float)(0);
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[36 + kIndex], 8), w, ph, 0);

                ph = ph - (yinc * (float)(1));
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[37 + kIndex], 8), w, ph, 0);

                ph = ph - (yinc * (float)(1.7));

                if (tIp == 1) ph = ph + (float)(10);
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[38 + kIndex], 8), w, ph, 0);


                cb.SetFontAndSize(boldFont, 6);

                // Both stamps below are skipped when incentivosind is true.
                if (!incentivosind)
                {
                    // Confirmed states 2 and 4 draw a 90° rotated stamp with its right end at
                    // (300, 652) and the confirmation number at the bottom-left (40, 15).
                    if (ef.EfileConfirmado == 2 || ef.EfileConfirmado == 4)
                    {
                        cb.SetFontAndSize(miniFont, 17);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 300, 652, 90);
                        cb.SetFontAndSize(miniFont, 10);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 40, 15, 0);
                    }

                    // Drawn only for an unconfirmed (0) filing that needs e-filing while basio is
                    // false. The three banners sit at y 180, 330 and 580.
                    if (basio == false && EFILEREQUERIDO == true && ef.EfileConfirmado == 0)
                    {
                        cb.SetFontAndSize(boldFont, 15);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, " REQUIERE RADICACION ELECTRONICA", 500, py - 600, 0);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, " REQUIERE RADICACION ELECTRONICA", 500, py - 450, 0);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, " REQUIERE RADICACION ELECTRONICA", 500, py - 200, 0);

                    }
                }

                // PDF path operators are not allowed inside a text object, so the text block must
                // end before the ellipse is drawn.
                cb.EndText();

                float xd = vsep;
                float yd = py;

                // Draws a 40 by 40 point ellipse filled white: from (69, 711) in variant 1,
                // otherwise from (70, 711.5).
                if (tIp == 1)
                {

                    xd = 69;
                    yd = 711;

                    cb.Ellipse(0 + xd, yd, 40 + xd, 40 + yd);

                    cb.SetColorFill(iTextSharp.text.Color.WHITE);
                    cb.Fill();
                    cb.Stroke();
                    // Sets the fill colour back to black, since later text uses the fill colour
                    // and would otherwise come out white.
                    cb.SetColorFill(iTextSharp.text.Color.BLACK);

                }
                else
                {

                    xd = 70;
                    yd = 711.5f;

                    cb.Ellipse(0 + xd, yd, 40 + xd, 40 + yd);

                    cb.SetColorFill(iTextSharp.text.Color.WHITE);
                    cb.Fill();
                    cb.Stroke();
                    cb.SetColorFill(iTextSharp.text.Color.BLACK);

                }

                cb.BeginText();

                
                // The student version draws two rotated strips, ending at x 192 and x 392 at y
                // 728. It also sets datasalidasyactivado, which suppresses the draft watermark
                // below. This method never clears that flag.
                if (this.Vercionestudiantyl)
                {
                    datasalidasyactivado = true;

                    cb.SetFontAndSize(miniFont, 17);

                    
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT,
                    "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", vsep - 420, py - 52, 90);
               

                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT,
                    "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", vsep - 220, py - 52, 90);

                }

                // Draft watermark of five rows at y 680, 528, 380, 280 and 128, drawn only when
                // datasalidasyactivado is false.
                if (!datasalidasyactivado)
                {
                    cb.SetFontAndSize(boldFont, 15);
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT,
                    "BORRADOR        BORRADOR        BORRADOR", 500, py - 652, 0);
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT,
                    "BORRADOR        BORRADOR        BORRADOR", 500, py - 500, 0);
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT,
                    "BORRADOR        BORRADOR        BORRADOR", 500, py - 400, 0);
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT,
                    "BORRADOR        BORRADOR        BORRADOR", 500, py - 252, 0);
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT,
                    "BORRADOR        BORRADOR        BORRADOR", 500, py - 100, 0);
                }


                cb.EndText();

                // Position state is reset for the second page. yinc drops to 10, so every step
                // multiple on page 8 is in 10-point units.
                y = py;
                x = vsep;
                yd = py;
                yinc = 10;
                cy = py;
                c1 = vsep;

                pagina = 8;

                document.NewPage();

                // Page 8 of the template becomes the background of the new output page, again
                // before any text.
                PdfImportedPage page2 = writer.GetImportedPage(reader, pagina);
                cb.AddTemplate(page2, 0, 0);

                cb.SetFontAndSize(boldFont, 7.5F);

                cb.BeginText();

           

                // x - vsep is 0 here, so the combined title starts at (200, 765).
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, heding[37] + " " + heding[10], 200 + x - vsep, yd - 15, 0);

                w = 571;
                ph = 733;

                // Variant 1 raises the whole page-8 column by 10 points, because every later row
                // is derived from ph.
                if (tIp == 1) ph = ph + 10;
                // Slots 39 to 41 and 51 to 54 are read without kIndex and are right-aligned at x
                // 571.
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[39], 8), w, ph, 0);

                ph = ph - (yinc * (float)(2));

                if (tIp == 1) ph = ph + (float)(0);


                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[40], 8), w, ph, 0);
                ph = ph - (yinc * (float)(2));

                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[41], 8), w, ph, 0);
                // A 40-point gap skips printed rows of the form before slot 51, which is also
                // drawn 2 points higher than ph.
                ph = ph - (yinc * (float)(4));

                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[51], 8), w, ph + 2, 0);

                ph = ph - (yinc * (float)(1.1));
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[52], 8), w, ph, 0);

                ph = ph - (yinc * (float)(1.1));
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[53], 8), w, ph, 0);

                ph = ph - (yinc * (float)(1.2));
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[54], 8), w, ph, 0);

                // Table layout: labels left-aligned at x 40, and three amount columns
                // right-aligned at 280, 423 and 570.
                x = 40;
                w = 280;
                float wb = 423;
                float wc = 570;

                // Drops 80.5 points to the first table row.
                ph = ph - (yinc * (float)(8.05));

                // Table rows are 12 points apart, different from the 10-point steps above.
                yinc = yinc + 2;
                // Row k (0 to 9) uses DataA[55 + 4k] as the raw label, without formatting, and the
                // next three slots as amounts. The ten rows cover slots 55 to 94.
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, DataA[55], x, ph, 0);
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[56], 8), w, ph, 0);
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[57], 8), wb, ph, 0);
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[58], 8), wc, ph, 0);

                ph = ph - (yinc * (float)(1));
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, DataA[59], x, ph, 0);
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[60], 8), w, ph, 0);
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[61], 8), wb, ph, 0);
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[62], 8), wc, ph, 0);

                ph = ph - (yinc * (float)(1));
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, DataA[63], x, ph, 0);
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[64], 8), w, ph, 0);
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[65], 8), wb, ph, 0);
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[66], 8), wc, ph, 0);

                ph = ph - (yinc * (float)(1));
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, DataA[67], x, ph, 0);
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[68], 8), w, ph, 0);
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[69], 8), wb, ph, 0);
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[70], 8), wc, ph, 0);

                ph = ph - (yinc * (float)(1));
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, DataA[71], x, ph, 0);
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[72], 8), w, ph, 0);
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[73], 8), wb, ph, 0);
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[74], 8), wc, ph, 0);

                ph = ph - (yinc * (float)(1));
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, DataA[75], x, ph, 0);
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[76], 8), w, ph, 0);
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[77], 8), wb, ph, 0);
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[78], 8), wc, ph, 0);

                ph = ph - (yinc * (float)(1));
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, DataA[79], x, ph, 0);
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[80], 8), w, ph, 0);
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[81], 8), wb, ph, 0);
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[82], 8), wc, ph, 0);

                ph = ph - (yinc * (float)(1));
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, DataA[83], x, ph, 0);
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[84], 8), w, ph, 0);
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[85], 8), wb, ph, 0);
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[86], 8), wc, ph, 0);

                ph = ph - (yinc * (float)(1));
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, DataA[87], x, ph, 0);
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[88], 8), w, ph, 0);
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[89], 8), wb, ph, 0);
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[90], 8), wc, ph, 0);

                ph = ph - (yinc * (float)(1));
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, DataA[91], x, ph, 0);
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[92], 8), w, ph, 0);
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[93], 8), wb, ph, 0);
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[94], 8), wc, ph, 0);

                ph = ph - (yinc * (float)(1));
                // Slot 95 sits one row below the table, in the last column only.
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, c.FormatNumeroComayCent(DataA[95], 8), wc, ph, 0);



                // The same confirmation stamp is drawn on page 8 without checking incentivosind.
                // Here the number is placed at y 220 instead of 15.
                if (ef.EfileConfirmado == 2 || ef.EfileConfirmado == 4)
                {
                    cb.SetFontAndSize(miniFont, 17);
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 300, 652, 90);
                    cb.SetFontAndSize(miniFont, 10);
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 40, 220, 0);
                }

                cb.EndText();
            }
            catch (Exception e24)
            {
                // Any failure, such as a short heding or DataA array, is handed to c.trampa with
                // code 1, and the partly drawn document is still returned.
                c.trampa(1, e24.Message + ".errror  creando d1");
                return document;
            }

            // Returns the same Document that was passed in, now two pages longer.
            return document;
        }
    }
}
