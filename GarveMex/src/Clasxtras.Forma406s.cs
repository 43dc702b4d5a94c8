/*
 * Fills a PDF template that is embedded in the assembly and writes the result to Informat4806.pdf
 * under Direcion_Generar_pdf. For each entry of datas equal to dt.DSP, two pages are added: a copy
 * of the template's page 1 and a copy of its page 2. Each entry of datas is read at fixed offsets
 * from the matching position, and each header value comes from a per-record clone of heding. The
 * text is drawn at absolute coordinates through the writer's direct content. The shared flags
 * S480Spelada, Vercionestudiantyl and datasalidasyactivado change where marks go and which
 * watermark each page gets.
 */
using System;
using System.Collections.Generic;
using automlib;
using System.IO;

namespace GarveMex
{
    public partial class Clasxtras
    {
        /// <summary>
        /// Wraps the field vall. forma406s reads it only once, where a true value lowers the first
        /// column of check marks by one point.
        /// </summary>
        public bool S480Spelada
        {
            get{ return vall; } set{
                vall = value;
                }
        }

        /// <summary>
        /// Returns true once the document is closed, or false after any exception, since the whole
        /// body is inside one try. A match at position i reads up to datas[i + 90] and heding[140].
        /// A shorter array throws, so the method returns false. datas may be null; the document is
        /// then opened and closed with no records drawn.
        /// </summary>
        public bool forma406s(string[] datas,string[] heding,int tIp)
        {
            try
            {
                tIp =0;
                System.Reflection.Assembly a;
                // The template is read from the manifest resource stream of this assembly, so the
                // resource name must match the embedded file exactly.
                a = System.Reflection.Assembly.GetExecutingAssembly();

                string s;
                s =   "GarveMex.clasescorp.infosocios.4806_S.pdf";

                iTextSharp.text.pdf.PdfReader reader = new iTextSharp.text.pdf.PdfReader(
                    a.GetManifestResourceStream(s));

                int n = reader.NumberOfPages;
                // Only page 1's size is read. It is used for the output page size and for the
                // rectangle and watermark positions on both pages, so the template's page 2 is
                // assumed to have the same size.
                iTextSharp.text.Rectangle psize = reader.GetPageSize(1);

                float width = psize.Width;
                float height = psize.Height;
                float nh = width;
                float nw = height;

                Cautom aut = new Cautom();

                float Xx = nh;
                float Xy = nw;
                float dX = nh;
                float dY = nw;
                float iX = 12.1f;
                float iY = nw;
                float X = nh;


                // The output file name is fixed, so each call replaces the previous output in the
                // same folder. pdf_generado keeps the path after the method returns.
                this.pdf_generado = Direcion_Generar_pdf + "Informat4806.pdf";

                // The 50-point margins affect only flowing content. Every element here is placed
                // by absolute coordinates on the direct content.
                Document docimprimir = new Document(psize, 50, 50, 50, 50);

                // FileMode.Create truncates or creates the file. The writer must be bound to the
                // document before Open for the page events to be recorded.
                iTextSharp.text.pdf.PdfWriter writer = iTextSharp.text.pdf.PdfWriter.GetInstance(docimprimir,
                    new FileStream(pdf_generado, FileMode.Create));
                docimprimir.Open();
                // All drawing goes through this direct content. Coordinates are PDF points from
                // the bottom-left corner, and each template page is placed at 0,0, so the numbers
                // below line up with the template's own layout.
                iTextSharp.text.pdf.PdfContentByte cb = writer.DirectContent;
                // Each matching record is drawn from its own copy of heding.
                string[] hedingdado = heding;




                // With a null datas, no page is added before Close.
                if (datas != null)
                {
                    // datas is a flat array. Position i holds the key compared with dt.DSP, and
                    // the record's fields follow it at offsets 1 to 90. Several matches can
                    // therefore share overlapping slots if their keys sit close together.
                    for (int i=0;i< datas.Length;i++)
                    {
                        // Only exact string equality with dt.DSP selects a record. Each match,
                        // including duplicates, produces its own pair of pages.
                        if (dt.DSP == datas[i])
                        {
                            // The clone is shallow, but the elements are strings. Replacing
                            // heding[14] or heding[15] here changes only this copy and never
                            // hedingdado.
                            heding = (string[])hedingdado.Clone();
                            // NewPage starts the record's first page. The template and all text
                            // below land on that page.
                            docimprimir.NewPage();
                            //page 1
                            iTextSharp.text.pdf.PdfImportedPage page =
                                writer.GetImportedPage(reader, 1);
                            // The fonts are created inside the loop, once per matching record.
                            // Helvetica-Bold is used for all data and Courier only for the
                            // watermark.
                            cb.AddTemplate(page, 0, 0);
                            iTextSharp.text.pdf.BaseFont bf1 =
                                iTextSharp.text.pdf.BaseFont.CreateFont(
                                "Helvetica-Bold", "Cp1252", false);

                            iTextSharp.text.pdf.BaseFont bf3 =
                                iTextSharp.text.pdf.BaseFont.CreateFont(
                                "Courier", "Cp1250", false);

                            cb.BeginText();
                            

                            // Header row at y 687, in 7-point type. X advances by 30, 40, 52, 27
                            // and 47, giving x positions 234, 264, 304, 356, 383 and 430. The
                            // values come from heding[12], [13], [14], [21], [16] and [15], in
                            // that order.
                            cb.SetFontAndSize(bf1, 7);
                            dY = 687f;
                            X = 234f;

                            cb.ShowTextAligned(0,heding[12],X,dY, 0); X += 30;
                            cb.ShowTextAligned(0, heding[13], X, dY, 0); X += 40;
                            // Remove writes into this record's copy of heding, so the caller's
                            // array keeps the value and each record trims two characters if it is
                            // longer than 3.
                            if (heding[14].Length > 3)
                            {
                                heding[14] = heding[14].Remove(0, 2);
                            }
                            cb.ShowTextAligned(0, heding[14], X, dY, 0); X += 52;

                            cb.ShowTextAligned(0, heding[21], X, dY, 0); X += 27;

                            cb.ShowTextAligned(0, heding[16], X, dY, 0); X += 47;
                            if (heding[15].Length > 3)
                            {
                                heding[15] = heding[15].Remove(0, 2);
                            }
                            cb.ShowTextAligned(0, heding[15], X, dY, 0);
                            


                            // These values are used only by the 14-point text at 152, after the
                            // rectangle is drawn. dX is 526, so that text starts at x 516.
                            dY = 704f;
                            dX = 526f;
                            cb.EndText();
                            

                            float auxx = width;
                            float auy = height;
                            
                            if(tIp==1)
                            {
                                // Net offsets from the page size are +171 in x and -73.5 in y,
                                // with a box 30 high instead of 20.
                                auxx -= 115f;
                                auy -= 90f;

                                auxx += 286f;
                                auy += 16.5f;

                                cb.Rectangle(auxx, auy, 50, 30);
                                cb.SetColorFill(iTextSharp.text.Color.WHITE);
                                cb.Fill();
                                cb.Stroke();
                                cb.SetColorFill(iTextSharp.text.Color.BLUE);

                            }
                            else
                            {
                                // With a page of width w and height h, the 50 by 20 box is placed
                                // at (w - 115, h - 90) and filled white. Setting the fill color to
                                // blue afterwards makes the text drawn later on this page blue.
                                auxx -= 115f;
                                auy -= 90f;

                                cb.Rectangle(auxx, auy, 50, 20);
                                cb.SetColorFill(iTextSharp.text.Color.WHITE);
                                cb.Fill();
                                cb.Stroke();
                                cb.SetColorFill(iTextSharp.text.Color.BLUE);

                            }

                            cb.BeginText();                                  
                            cb.SetFontAndSize(bf1, 14);
                            // Draws "20" followed by heding[140] in 14-point type.
                            cb.ShowTextAligned(0, "20" + heding[140], dX - 10, dY, 0);
                            cb.SetFontAndSize(bf1, 6);

                            // The expression evaluates to 666. A "1" in slot 89 prints "XX" at
                            // (544, 666); any other value leaves the spot blank.
                            dY = 660 + 6f +1-1;
                            dX = 544;

                            if (datas[89 + i] == "1")
                            {
                                cb.ShowTextAligned(0, "XX", dX, dY, 0);
                            }

                            // dX evaluates to 40 and Xy to 663. Slot 1 is drawn there in 6-point
                            // type, and slot 2 at x 380 in 9-point type. The inline assignment
                            // leaves dX at 380 until it is reset.
                            dY = 665f;
                            dX = 482 - 442;
                            Xy = dY;
                            Xy -= 2;
                            cb.ShowTextAligned(0, datas[1 + i], dX, Xy, 0);
                            cb.SetFontAndSize(bf1, 9);
                            cb.ShowTextAligned(0, datas[2 + i], dX = 380, Xy, 0);
                            cb.SetFontAndSize(bf1, 6);
                            // iX is 12.1, so 2.6 * iX is 31.46. Starting from 665, dY becomes
                            // 633.54 and then 636.54 after the +3.
                            dY -= (iX * 2.6f);
                            dX = 40;
                            dY +=3;

                            // Five header values are joined with single spaces into one line. An
                            // empty element still leaves its separating spaces.
                            cb.ShowTextAligned(0, heding[37] + " " + heding[4] +
                                " " + heding[5] + " " + heding[76] + " "
                                + heding[74], dX, dY, 0);

                            Xy = dY;

                            cb.SetFontAndSize(bf1, 9);
                            // heding[10] is drawn at x 340 and slot 3 at x 460 on the same
                            // baseline, in 9-point type. Xx keeps the value 340.
                            cb.ShowTextAligned(0, heding[10], Xx= 340, Xy, 0);
                            
                            cb.ShowTextAligned(0, datas[3 + i], Xx+120, Xy, 0);
                            cb.SetFontAndSize(bf1, 7);

                            // The first checkbox column is at x 120 and starts at y 605.08, or
                            // 604.08 when S480Spelada is true. Only this column is shifted,
                            // because dY is reset at 242.
                            dY -= (iX * 2.6f);
                            dX += 80;
                            if(S480Spelada)
                            {
                                dY--;
                            }


                            // Slots 71 to 78 each print "X" only when equal to "1". The steps of
                            // 0.95, 0.95, 1.9, 0.95, 1, 2.3 and 1 times iX give y positions of
                            // about 605.08, 593.59, 582.09, 559.10, 547.61, 535.51, 507.68 and
                            // 495.58.
                            if (datas[71 + i] == "1")
                            {
                                cb.ShowTextAligned(0, "X", dX, dY, 0);
                            }

                            dY -= (iX * 0.95f);
                            if (datas[72 + i] == "1")
                            {
                                cb.ShowTextAligned(0, "X", dX, dY, 0);
                            }

                            dY -= (iX * 0.95f);
                            if (datas[73 + i] == "1")
                            {
                                cb.ShowTextAligned(0, "X", dX, dY, 0);
                            }

                            dY -= (iX * 1.9f);
                            if (datas[74 + i] == "1")
                            {
                                cb.ShowTextAligned(0, "X", dX, dY, 0);
                            }

                            dY -= (iX * 0.95f);
                            if (datas[75 + i] == "1")
                            {
                                cb.ShowTextAligned(0, "X", dX, dY, 0);
                            }

                            dY -= (iX * 1f);
                            if (datas[76 + i] == "1")
                            {
                                cb.ShowTextAligned(0, "X", dX, dY, 0);
                            }

                            dY -= (iX * 2.3f);
                            if (datas[77 + i] == "1")
                            {
                                cb.ShowTextAligned(0, "X", dX, dY, 0);
                            }

                            dY -= (iX * 1f);
                            if (datas[78 + i] == "1")
                            {
                                cb.ShowTextAligned(0, "X", dX, dY, 0);
                            }

                            // The second column is at x 482, starting at y 577. Slots 79 to 82
                            // step down by 9.68 each, giving 577, 567.32, 557.64 and 547.96.
                            dY = 576f;
                            dX = 507f;
                            dY++;
                            dX -= 25;
                            if (datas[79 + i] == "1")
                            {
                                cb.ShowTextAligned(0, "X", dX, dY, 0);
                            }

                            dY -= (iX * 0.8f);
                            if (datas[80 + i] == "1")
                            {
                                cb.ShowTextAligned(0, "X", dX, dY, 0);
                            }
                            
                            dY -= (iX * 0.8f);
                            if (datas[81 + i] == "1")
                            {
                                cb.ShowTextAligned(0, "X", dX, dY, 0);
                            }

                            dY -= (iX * 0.8f);
                            if (datas[82 + i] == "1")
                            {
                                cb.ShowTextAligned(0, "X", dX, dY, 0);
                            }

                            // The third column is at x 562. dY goes back up to 584.96, then drops
                            // by 8.47 per mark: slots 84 to 87 land at 576.49, 568.02, 559.55 and
                            // 551.08. Slot 90 lands 9.68 lower, at 541.4.
                            dY += 37f;
                            dX += 80;

                            dY -= (iX * 0.7f);
                            if (datas[84 + i] == "1")
                            {
                                cb.ShowTextAligned(0, "X", dX, dY, 0);
                            }

                            dY -= (iX * 0.7f);
                            if (datas[85 + i] == "1")
                            {
                                cb.ShowTextAligned(0, "X", dX, dY, 0);
                            }

                            dY -= (iX * 0.7f);
                            if (datas[86 + i] == "1")
                            {
                                cb.ShowTextAligned(0, "X", dX, dY, 0);
                            }

                            dY -= (iX * 0.7f);
                            if (datas[87 + i] == "1")
                            {
                                cb.ShowTextAligned(0, "X", dX, dY, 0);
                            }

                            dY -= (iX * 0.8f);
                            if (datas[90 + i] == "1")
                            {
                                cb.ShowTextAligned(0, "X", dX, dY, 0);
                            }

                            // Slots 83 and 88 lie outside the columns above. They go to (508, 486)
                            // and (542, 486).
                            dY = 466f;
                            dX = 110;
                            if (datas[83 + i] == "1")
                            {
                                cb.ShowTextAligned(0, "X", dX + 398,
                                    dY + 20, 0);
                            }

                            if (datas[88 + i] == "1")
                            {
                                cb.ShowTextAligned(0, "X", dX + 432,
                                    dY + 20, 0);
                            }

                            cb.SetFontAndSize(bf1, 7);

                            // The text block starts at x 233. Slot 4 is drawn at y 591 and slot 5
                            // at 581.2. At x 268, slot 6 is at 547.32, slot 7 at 537.52 and slot 8
                            // at 496.38. Slot 9 is at (485, 506.38).
                            Xy = 589f;

                            Xx= 233;
                            Xy += 2;
                            cb.ShowTextAligned(0, datas[4 + i], Xx, Xy, 0);
                            Xy -= (iX * 0.81f); cb.ShowTextAligned(0, datas[5 + i], Xx, Xy, 0);

                            Xx += 35;
                            Xy -= (iX * 2.8f);
                            cb.ShowTextAligned(0, datas[6 + i], Xx, Xy, 0);

                            Xy -= (iX * 0.81f); cb.ShowTextAligned(0, datas[7 + i], Xx, Xy, 0); Xy -= (iX * 3.4f);


                            cb.ShowTextAligned(0, datas[8 + i], Xx, Xy, 0);

                            Xx += 217; Xy += 10;
                            cb.ShowTextAligned(0, datas[9 + i], Xx, Xy, 0);



                            //tabla de canday cantidad
                            Xx = 315f;


                            // The table row's baseline works out to 453 - 56.87 + 35 = 431.13.
                            Xy = 453f;
                            Xy -= (iX * 4.7f);
                            Xy += 35;

                            

                            // The row's x positions are 40, 120, 205, 332, 462 and 542, for slots
                            // 11, 12, 13, 14, 63 and 65.
                            Xx = 40; 
                            cb.ShowTextAligned(0, datas[11 + i], Xx, Xy, 0);
                            Xx += 80; cb.ShowTextAligned(0, datas[12 + i], Xx, Xy, 0);
                            Xx += 70;
                            Xx += 15; cb.ShowTextAligned(0, datas[13 + i], Xx, Xy, 0);
                            Xx += 127; cb.ShowTextAligned(0, datas[14 + i], Xx, Xy, 0);
                            Xx += 130; cb.ShowTextAligned(0, datas[63 + i], Xx, Xy, 0);
                            Xx += 80; cb.ShowTextAligned(0, datas[65 + i], Xx, Xy, 0);



////////////totales


                            Xx =491;
                            // The amounts start 56 points below the table row, at y 375.13. Each
                            // step below is a multiple of iX (12.1). The on-page order does not
                            // follow the slot order, so a new amount must be placed by its
                            // position in this sequence, not by its index.
                            Xy -= 51+5;

                            // Alignment 2 right-aligns at the given x. The amounts end at x 491 in
                            // the left column and at 576 (Xx + 85) in the right column. Each value
                            // is first passed through aut.FormatNumeroComayCent with 8.
                            cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(15 + i)], 8), Xx, Xy, 0);
                            Xy -= (iX * 1f); cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(51 + i)], 8), Xx, Xy, 0);
                            Xy -= (iX * 0.81f); cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(16 + i)], 8), Xx, Xy, 0);
                            Xy -= (iX * 1.5f); cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(17 + i)], 8), Xx, Xy, 0);
                            Xy -= (iX * 1f); cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(18 + i)], 8), Xx, Xy, 0);
                            cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(19 + i)], 8), Xx + 85, Xy, 0);
                            Xy -= (iX * 1f); cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(20 + i)], 8), Xx, Xy, 0);
                            cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(21 + i)], 8), Xx + 85, Xy, 0);
                            // Slots 42 and 43 end at x 405 (Xx - 86), in a third column to the
                            // left.
                            Xy -= (iX * 0.71f); cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(42 + i)], 8), Xx - 86, Xy, 0);
                            Xy -= (iX * 0.71f); cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(43 + i)], 8), Xx - 86, Xy, 0);
                            Xy -= (iX * 0.91f); cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(22 + i)], 8), Xx, Xy, 0);
                            cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(23 + i)], 8), Xx + 85, Xy, 0);
                            Xy -= (iX * 0.91f); cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(24 + i)], 8), Xx, Xy, 0);
                            cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(25 + i)], 8), Xx + 85, Xy, 0);

                            Xy -= (iX * 1.61f); cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(26 + i)], 8), Xx, Xy, 0);
                            cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(27 + i)], 8), Xx + 85, Xy, 0);
                            Xy -= (iX * 0.91f); cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(52 + i)], 8), Xx, Xy, 0);
                            cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(53 + i)], 8), Xx + 85, Xy, 0);
                            Xy -= (iX * 0.81f); cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(28 + i)], 8), Xx, Xy, 0);
                            cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(29 + i)], 8), Xx + 85, Xy, 0);
                            Xy -= (iX * 1.7f); cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(30 + i)], 8), Xx, Xy, 0);
                            cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(31 + i)], 8), Xx + 85, Xy, 0);
                            Xy -= (iX * 0.91f); cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(39 + i)], 8), Xx, Xy, 0);
                            cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(40 + i)], 8), Xx + 85, Xy, 0);

                            Xy -= (iX * 0.81f); cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(44 + i)], 8), Xx, Xy, 0);
                            Xy -= (iX * 0.81f); cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(45 + i)], 8), Xx, Xy, 0);
                            Xy -= (iX * 0.81f); cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(46 + i)], 8), Xx, Xy, 0);
                            Xy -= (iX * 0.81f); cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(47 + i)], 8), Xx, Xy, 0);
                            Xy -= (iX * 0.81f); cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(48 + i)], 8), Xx, Xy, 0);
                            Xy -= (iX * 1f); cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(49 + i)], 8), Xx, Xy, 0);
                            // Slot 10 sits on the same line as slot 49, in the right column.
                            cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(10 + i)], 8), Xx + 85, Xy, 0);

                            // The last seven amounts are in the right column only, 10.285 points
                            // apart, in the order 32, 33, 34, 35, 41, 50 and 38.
                            Xy -= (iX * 2.1f); cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(32 + i)], 8), Xx + 85, Xy, 0);
                            Xy -= (iX * 0.85f); cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(33 + i)], 8), Xx + 85, Xy, 0);
                            Xy -= (iX * 0.85f); cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(34 + i)], 8), Xx + 85, Xy, 0);
                            Xy -= (iX * 0.85f); cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(35 + i)], 8), Xx + 85, Xy, 0);
                            Xy -= (iX * 0.85f); cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(41 + i)], 8), Xx + 85, Xy, 0);
                            Xy -= (iX * 0.85f); cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(50 + i)], 8), Xx + 85, Xy, 0);
                            Xy -= (iX * 0.85f); cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(38 + i)], 8), Xx + 85, Xy, 0);

                            // The watermark is rotated 90 degrees and right-aligned, in 17-point
                            // Courier, at x = width - 420 and x = width - 220. Setting
                            // datasalidasyactivado here also prevents the VOID stamp below. This
                            // method never clears the flag, so it stays true for later records and
                            // calls.
                            if (Vercionestudiantyl)
                            {
                                datasalidasyactivado = true;
                                cb.SetFontAndSize(bf3, 17);
                                cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL",
                                    width - 420f, height - 52, 90);
                                cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL",
                                    width - 220f, height - 52, 90);   
                            }
                            // The 170-point VOID stamp, right-aligned at (width - 20, height -
                            // 352), is drawn only while datasalidasyactivado is false.
                            if(!datasalidasyactivado)
                            {

                                cb.SetFontAndSize(bf1, 170);
                                cb.ShowTextAligned(2, "VOID",width - 20f,height - 352,0);
                            }

                            cb.EndText();



                            //aqui la pagina 2
                            docimprimir.NewPage();
                            // Every matching record imports page 2 of the template, so a template
                            // with fewer than two pages throws here and the method returns false.
                            iTextSharp.text.pdf.PdfImportedPage page1 = writer.GetImportedPage(reader, 2);
                            cb.AddTemplate(page1, 0, 0);
                            cb.BeginText();

                            // The layout variables are reset to their starting values. Xx is
                            // overwritten right away, so page 2 depends only on iX being 12.1
                            // again.
                            Xx = nh;
                            Xy = nw;
                            dX = nh;
                            dY = nw;
                            iX = 12.1f;
                            iY = nw;
                            X = nh;
                            Xx = 235;
                            
                            cb.SetFontAndSize(bf1, 7);
                            // Slots 54, 55 and 56 are left-aligned at y 705, at x 235, 310 and
                            // 380.
                            Xy = 705f;
                            cb.ShowTextAligned(0, datas[54 + i], Xx, Xy, 0);
                            Xx += 75; cb.ShowTextAligned(0, datas[55 + i], Xx, Xy, 0);
                            Xx += 70; cb.ShowTextAligned(0, datas[56 + i], Xx, Xy, 0);


                            Xy -= (iX * 1.4f);

                            Xx = 285f;
                            // The first row of amounts is at y 688.06 (705 - 16.94). Slots 57 to
                            // 61 are right-aligned at x 285, 360, 430, 503 and 573.
                            cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(57 + i)], 8), Xx, Xy, 0);
                            Xx += 75; cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(58 + i)], 8), Xx, Xy, 0);
                            Xx += 70; cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(59 + i)], 8), Xx, Xy, 0);
                            Xx += 73; cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(60 + i)], 8), Xx, Xy, 0);
                            Xx += 70; cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(61 + i)], 8), Xx, Xy, 0);

                            // The second row is 14.52 lower, at 673.54, using the same x
                            // positions. It takes slots 62, 64, 66, 67 and 68, skipping 63 and 65,
                            // which belong to page 1's table row.
                            Xy -= (iX * 1.2f );
                            Xx= 285 ;

                            cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(62 + i)], 8), Xx, Xy, 0);
                            Xx += 75; cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(64 + i)], 8), Xx, Xy, 0);
                            Xx += 70; cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(66 + i)], 8), Xx, Xy, 0);
                            Xx += 73; cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(67 + i)], 8), Xx, Xy, 0);
                            Xx += 70; cb.ShowTextAligned(2, aut.FormatNumeroComayCent(datas[(68 + i)], 8), Xx, Xy, 0);



                            // The same watermark rule as on page 1 applies here. A true
                            // Vercionestudiantyl sets the flag again and blocks the VOID stamp.
                            if (Vercionestudiantyl)
                            {
                                datasalidasyactivado = true;
                                cb.SetFontAndSize(bf3, 17);
                                cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", 
                                    width - 420f, height - 52, 90);
                                cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL",
                                    width - 220f, height - 52, 90);
                                
                                
                            }
                            // The VOID stamp is drawn here under the same condition as on page 1.
                            if (!datasalidasyactivado)
                            {

                                cb.SetFontAndSize(bf1, 170);
                                cb.ShowTextAligned(2, "VOID", width - 20f, height - 352, 0);
                            }


                            cb.EndText();
                        }

                    }




                }

                // Closing the document finishes the PDF and writes it to pdf_generado. On the
                // normal path, this is the only place the output is completed.
                docimprimir.Close();

                return true;
            }
            catch(Exception Ex)
            {
                // An exception from any step lands here. The message, with a suffix, goes to
                // aut.trampa with code 1, and the method returns false. Callers learn of the
                // failure only through the return value.
                Cautom aut = new Cautom();
                aut.trampa(1, Ex.Message + ".errror  creando d1");
                return false;
            }
        }

    }
}
