/*
 * Scans the flat string array R1datas for entry markers and keeps each entry whose filer field
 * equals contry12conyuge, or every entry when that value is 3. For each kept entry it prints
 * fields read at fixed offsets from the marker. A counting pass first sizes both page loops and
 * sets Esd3 when any of four amounts is non-zero. The first do-while fills up to three columns per
 * page over template page 53 and carries the scan start in jk from page to page. Only when Esd3 is
 * set does a second do-while rescan from the start over template page 52.
 */
using System;
using TributaLib;
using iTextSharp.text.pdf;
using iTextSharp.text;
using automlib;
namespace GarveMex
{
    public partial class ClassFormalargNew
    {
        /// <summary>
        /// Appends pages to document and returns that same object, from the catch block too. All
        /// drawing goes through cb, and template pages come from reader via writer. heding holds
        /// header strings read by index, and tIp equal to 1 shifts a few header coordinates. ef
        /// carries the e-filing status and confirmation number. contry12conyuge picks filer 1, 2 or
        /// both (3), and entidad switches the offset layout used for every field of an entry.
        /// </summary>
        public Document anejoR1New(String[] heding, Document document, PdfContentByte cb, Efiledataextra ef, PdfWriter writer, PdfReader reader, int tIp, String[] R1datas, int cantidaddeanejosr1,int contry12conyuge,bool entidad)
        {
            try
            {
                // Set during the counting pass and read only after the first page loop, where it
                // decides whether any second-schedule pages are drawn; once set it stays true for
                // the rest of the method.
                bool Esd3 = false;
                BaseFont Courier = BaseFont.CreateFont("Courier", "Cp1252", false);
                BaseFont Courierb = BaseFont.CreateFont("Courier-Bold", "Cp1252", false);
                // Every SetFontAndSize call below uses this bold face, at sizes 6, 7, 9, 10, 15
                // and 17; the Cp1252 encoding includes the accented letter of the Cónyuge label
                // printed on the second schedule.
                BaseFont Helvetica_Bold = BaseFont.CreateFont("Helvetica-Bold", "Cp1252", false);


                // Counts the entries placed on the current page; it is reset before each page scan
                // and compared against 2 so that a page stops after its third entry.
                int j = 0;


                // addcpbo2016 sizes the second-schedule loop and cantidad1oq the first; both come
                // from the single pass below over the whole array.
                int addcpbo2016 = 0;
                int cantidad1oq = 0;
                // Entries are located by marker, not by record width: every element equal to
                // dt.DSP starts an entry, and each field is read at i plus a constant. The array
                // must therefore reach 284 places past a marker (384 with entidad), or the read
                // throws and the catch block ends drawing.
                for (int i = 0; i < R1datas.Length; i++)
                {
                    // The test is plain string equality, so only an element exactly equal to
                    // dt.DSP starts an entry.
                    if (R1datas[i] == dt.DSP)
                    {
                        Boolean buesearmego = false;
                        int lugaridr1 = 0;
                        // The filer field is 130 past the marker with entidad and 100 past it
                        // otherwise. The same pair appears in both page scans below and must match
                        // this one, or the page counts would disagree with the columns actually
                        // printed.
                        if(entidad== true)
                        {
                            lugaridr1 = 130;
                        }
                        else
                        {
                            lugaridr1 = 100;
                        }
                        
                        // Keeps the entry when the filer field's text equals the number as a
                        // string. For example, contry12conyuge 2 keeps entries whose field is "2",
                        // and a value of 3 keeps every entry whatever the field holds.
                        if (R1datas[i + lugaridr1] == contry12conyuge.ToString())
                        {
                            buesearmego = true;
                        }
                        if ("3" == contry12conyuge.ToString())
                        {
                            buesearmego = true;
                        }
                        if (buesearmego)
                        {
                            // This count of kept entries alone decides how many first-schedule
                            // pages are drawn.
                            cantidad1oq++;
                            String datakk = "";
                            if (entidad == true)
                            {
                                // With entidad the same field lies 100 places further from the
                                // marker, here 345 against 245. Most fields read below follow that
                                // same shift of 100.
                                datakk = R1datas[i + 345];
                            }
                            else
                            {
                                datakk = R1datas[i + 245];
                            }
                          

                            // The amounts checked at offsets 245, 256, 264 and 265 (345, 356, 364
                            // and 365 with entidad) are all printed on the second schedule. A
                            // non-zero result from c.tranformacadealong for any of them sets Esd3.
                            if (c.tranformacadealong(datakk) != 0)
                            { Esd3 = true; }
                            if (entidad == true)
                            {
                                datakk = R1datas[i + 356];
                            }
                            else
                            {
                                datakk = R1datas[i + 256];
                            }
                            if (c.tranformacadealong(datakk) != 0)
                            { Esd3 = true; }
                            if (entidad == true)
                            {
                                datakk = R1datas[i + 364];
                            }
                            else
                            {
                                datakk = R1datas[i + 264];
                            }
                            if (c.tranformacadealong(datakk) != 0)
                            { Esd3 = true; }
                            if (entidad == true)
                            {
                                datakk = R1datas[i + 365];
                            }
                            else
                            {
                                datakk = R1datas[i + 265];
                            }
                            if (c.tranformacadealong(datakk) != 0)
                            { Esd3 = true; }
                            // addcpbo2016 grows by one for each kept entry, as the second schedule
                            // lists every kept entry, and it alone sizes the second-schedule loop.
                            if (buesearmego)
                            {
                                addcpbo2016++;
                            }
                        }
                    }
                }
                // Numbers the first-schedule pages from 1; second-schedule pages carry no page
                // number.
                int page = 1;
                int cantidad = 0;


                // Turns the entry count into pages at three per page: 0 to 3 gives 1, 4 to 6 gives
                // 2 and 7 to 9 gives 3. With 5 entries cantidad is 2, so page one shows entries 1
                // to 3 and page two shows entries 4 and 5. Zero entries still give one page, with
                // empty columns and totals of 0.
                if (cantidad1oq <= 3)
                { cantidad = 1; }
                if (cantidad1oq > 3 && cantidad1oq <= 6)
                { cantidad = 2; }
                if (cantidad1oq > 6 && cantidad1oq <= 9)
                { cantidad = 3; }
                // Counts from 10 to 12 map to 4 pages; above 12 every further three entries add a
                // page, so 14 entries give 5.
                if (cantidad1oq > 9 && cantidad1oq <= 12)
                { cantidad = 4; }
                if (cantidad1oq > 12)
                { cantidad = (cantidad1oq + 2) / 3; }


                // Same count-to-page mapping for the second schedule, applied to addcpbo2016.
                int cantidad2 = 0;
                if (addcpbo2016 <= 3)
                { cantidad2 = 1; }
                if (addcpbo2016 > 3 && addcpbo2016 <= 6)
                { cantidad2 = 2; }
                if (addcpbo2016 > 6 && addcpbo2016 <= 9)
                { cantidad2 = 3; }
                if (addcpbo2016 > 9 && addcpbo2016 <= 12)
                { cantidad2 = 4; }
                if (addcpbo2016 > 12)
                { cantidad2 = (addcpbo2016 + 2) / 3; }

                // Index where the next page's scan begins; it starts at 0 and moves past the last
                // entry that each page printed.
                int jk = 0;

                // cantidad is counted down by the loop, so its starting value is kept here; realp
                // is printed beside each page number as the page total.
                int cantidadgk = cantidad;
                int realp = cantidad;
                do
                {
                    // Decrementing at the top makes the body run exactly the starting count when
                    // that count is 1 or more. A count of 3 runs with 2, 1 and 0 left, and the
                    // while test then sees 0 and stops.
                    cantidad--;
                    float y = 730; float x = 20;
                    float x2 = x;
                    float dife = 11;
                    float y2 = 780;
                    float xpp = 20;
                    // 792 by 612 points is an 11 by 8.5 inch landscape sheet at 72 points per
                    // inch. SetPageSize must come before NewPage because the size applies to the
                    // page NewPage opens. Second-schedule pages set no size of their own and keep
                    // this one.
                    Rectangle rectanguloHOja = new Rectangle(0f, 0f, 792f, 612f);
                    document.SetPageSize(rectanguloHOja);
                    document.NewPage();


                    // Template page 53 of reader is imported and drawn at 100 percent from the
                    // lower-left corner, so it covers the sheet as a background and all later text
                    // sits on top of it. The box border adds a 1-point frame. Both rotation
                    // branches set 0.
                    Image buscarpage = Image.GetInstance(writer.GetImportedPage(reader, 53));
                    if (tIp == 1)
                    { buscarpage.RotationDegrees = 0; }
                    else
                    { buscarpage.RotationDegrees = 0; }
                    buscarpage.ScalePercent(100f);
                    buscarpage.SetAbsolutePosition(0f, 0);
                    buscarpage.Border = Rectangle.BOX;
                    buscarpage.BorderWidth = 1f;
                    document.Add(buscarpage);
                    // The header baseline is 565, or 575 when tIp is 1. At 6 points the strings
                    // run left to right: heding[12] at x 320, start date at 350, heding[14] at
                    // 384, heding[21] at 438, end date at 462 and heding[15] at 502.
                    y = 565;
                    xpp = 320;
                    if (tIp == 1)
                    { y= y + 10; }
                    // Text calls on cb are bracketed by BeginText and EndText. The filer marks
                    // below are path drawing, which a PDF text object may not contain, so this
                    // block is closed before they are drawn.
                    cb.BeginText();
                    cb.SetFontAndSize(Helvetica_Bold, 6);
                    if (tIp == 1)
                    { xpp = xpp + 0; }
                    if (datas[132] == null)

                    { datas[132] = ""; }
                    String dato10 = "";

                    cb.ShowTextAligned(0, heding[12], xpp, y, 0);
                    xpp = xpp + 30;
                    if (tIp == 1)
                    { xpp = xpp - 0; }

                    dato10 = "enero";
                    if (heding[200] == "1")
                    { dato10 = heding[13]; }
                    dato10 = heding[13];

                    // When basio is set, both date fields are blanked, and further down the filer
                    // marks, page numbers and name line are skipped; entry values and totals are
                    // still printed.
                    if (basio)
                    { dato10 = ""; }


                    cb.ShowTextAligned(0, dato10, xpp, y, 0);
                    xpp = xpp + 34;
                    if (tIp == 1)
                    { xpp = xpp - 0; }
                    cb.ShowTextAligned(0, heding[14], xpp, y, 0);
                    xpp = xpp + 54;
                    if (tIp == 1)
                    { xpp = xpp + 0; }
                    cb.ShowTextAligned(0, heding[21], xpp, y, 0);
                    xpp = xpp + 24;
                    // The end date defaults to the text diciembre and becomes heding[16] when
                    // heding[38] or heding[200] is "1"; basio then empties it in every case.
                    dato10 = "diciembre";
                    if (heding[38] == "1")
                    { dato10 = heding[16]; }
                    if (heding[200] == "1")
                    { dato10 = heding[16]; }
                    if (basio)
                    { dato10 = ""; }
                    cb.ShowTextAligned(0, dato10, xpp, y, 0);
                    xpp = xpp + 40;
                    cb.ShowTextAligned(0, heding[15], xpp, y, 0);
                    // This size 9 stays in effect for the page numbers and name line drawn in the
                    // next text block.
                    cb.SetFontAndSize(Helvetica_Bold, 9);
                    cb.EndText();

                    // Filer marks sit on baseline 541, or 543 when tIp is 1. They are filled 12 by
                    // 8 point ellipses at x 398 for value 1, 479 for 2 and 549 for 3. At most one
                    // is drawn, and none when contry12conyuge is outside 1 to 3.
                    y = 541;
                    xpp = 398;
                    if (!basio)
                    {
                        if (tIp == 1)
                        {
                            dife = dife + 0;
                            xpp = xpp + 0;
                            y = y + 2;
                        }
                        int contry12conyugex = contry12conyuge;

                        if (contry12conyugex == 1)
                        {
                            // Ellipse takes the corners of its bounding box, so this mark spans
                            // xpp to xpp + 12 and y to y + 8; Fill paints it with the black set
                            // just before.
                            cb.Ellipse(0f + xpp, y, 12f + xpp, 8f + y);
                            cb.SetColorFill(Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }

                        if (tIp == 1)
                        {
                            xpp = xpp - 0;
                        }




                        xpp = xpp + 81;
                        if (contry12conyugex == 2)
                        {
                            cb.Ellipse(0f + xpp, y, 12f + xpp, 8f + y);
                            cb.SetColorFill(Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                        xpp = xpp + 70;
                        if (contry12conyugex == 3)
                        {
                            cb.Ellipse(0f + xpp, y, 12f + xpp, 8f + y);
                            cb.SetColorFill(Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                    }
                    // The name line reuses the mark baseline: y2 is 541, or 547 when tIp is 1
                    // after both raises. The page number goes at x 326 and the page total at x
                    // 364, both 4 points above y2.
                    x2 = 32;
                    y2 = y;
                    cb.BeginText();
                    if (tIp == 1)
                    {
                        y2 = y2 + 4;
                    }

                    if (!basio)
                    {
                        // For example, the second of three pages shows 2 at x 326 and 3 at x 364.
                        cb.ShowTextAligned(0, page.ToString(), x2 + 294, y2 + 4, 0);
                    }
                    if (!basio)
                    {
                        cb.ShowTextAligned(0, realp.ToString(), x2 + 332, y2 + 4, 0);
                    }

                    // Advanced after printing, so the next pass of the loop prints the following
                    // number.
                    page++;
                    if (!basio)
                    {
                        // The name line joins heding[24], heding[23], heding[22] and heding[29]
                        // with two spaces at x 32, and heding[28] stands alone 600 points to the
                        // right at x 632.
                        cb.ShowTextAligned(0, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29], x2, y2, 0);
                    }
                    x2 = x2 + 600;
                    if (!basio)
                    {
                        cb.ShowTextAligned(0, heding[28], x2, y2, 0);
                    }
                   
                    // Entry rows use size 7, smaller than the 9 used for the name line.
                    cb.SetFontAndSize(Helvetica_Bold, 7);

                    // posiciony holds the x of the current entry column here, not a y. It is 528
                    // for the first column, then 626 and 724 as it grows by 98 per printed entry.
                    float posiciony = 528;
                    x = posiciony;


                    // Totals and j restart on every page, so each page's totals cover only its own
                    // entries, at most three.
                    Decimal totaldif = 0;
                    Decimal totaldif2 = 0;
                    String mandames = "";
                    j = 0;
                    // Scanning resumes at jk, so entries printed on earlier pages are not visited
                    // again.
                    for (int i = jk; i < R1datas.Length; i++)
                    {
                        if (R1datas[i] == dt.DSP)
                        {
                            int lugaridr1 = 0;
                            if (entidad == true)
                            {
                                lugaridr1 = 130;
                            }
                            else
                            {
                                lugaridr1 = 100;
                            }
                            Boolean buesearmego = false;
                            if (R1datas[i + lugaridr1] == contry12conyuge.ToString())
                            {
                                buesearmego = true;
                            }
                            if ("3" == contry12conyuge.ToString())
                            {
                                buesearmego = true;
                            }
                            if (buesearmego)
                            {
                                j++;
                                // Each entry column starts again from baseline 518 and steps down
                                // by multiples of dife, which is 11. The first rows land at 518,
                                // 507, 497 and 488, then 477, 466.99 and 455.99 for the next
                                // three.
                                y2 = 518;
                                x2 = posiciony;

                                if (tIp == 1)
                                {
                                    y2 = y2 + 0;
                                }

                                // The first mark goes at x2 - 40 with entidad and at x2 + 16
                                // otherwise: two positions on the same row, chosen only by the
                                // layout flag.
                                if (entidad == true)
                                {
                                    cb.ShowTextAligned(0, "X", x2 - 40, y2, 0);
                                }
                                else
                                {
                                    cb.ShowTextAligned(0, "X", x2 + 16, y2, 0); ;
                                }

                                y2 = y2 - 11;
                                if (tIp == 1)
                                {
                                    y2 = y2 - 0;
                                }
                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 376];
                                }
                                else
                                {
                                    mandames = R1datas[i + 276];
                                }
                              
                                // Offset 276 (376 with entidad) equal to "1" puts this mark at x2
                                // + 2, and any other value puts it at x2 - 40. Offset 277 below
                                // does the reverse kind of choice: x2 - 40 for "1" and x2 + 20
                                // otherwise. Either way each of these rows always gets one mark.
                                if (mandames == "1")
                                {
                                    cb.ShowTextAligned(0, "X", x2 + 2, y2, 0);
                                }
                                else
                                {
                                    cb.ShowTextAligned(0, "X", x2 - 40, y2, 0);
                                }
                                y2 = y2 - 10;
                                if (tIp == 1)
                                {
                                    y2 = y2 + 0;
                                }

                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 377];
                                }
                                else
                                {
                                    mandames = R1datas[i + 277];
                                }
                          
                                if (mandames == "1")
                                {
                                    cb.ShowTextAligned(0, "X", x2 - 40, y2, 0);
                                }
                                else
                                {
                                    cb.ShowTextAligned(0, "X", x2 +  20, y2, 0);
                                }

                                y2 = y2 - 9;
                                if (tIp == 1)
                                { y2 = y2 - 0; }


                                // Four short texts, starting with offsets 201 to 203 (301 to 303
                                // with entidad), are printed with first argument 0 at x2 - 40,
                                // which is x 488 in the first column.
                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 301];
                                }
                                else
                                {
                                    mandames = R1datas[i + 201];
                                }
                           
                                cb.ShowTextAligned(0, mandames, x2 - 40, y2, 0);
                                y2 = y2 - dife;
                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 302];
                                }
                                else
                                {
                                    mandames = R1datas[i + 202];
                                }
                           
                                cb.ShowTextAligned(0, mandames, x2 - 40, y2, 0);
                                y2 = y2 - (dife * 0.91f);
                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 303];
                                }
                                else
                                {
                                    mandames = R1datas[i + 203];
                                }
                           
                                cb.ShowTextAligned(0, mandames, x2 - 40, y2, 0);
                                y2 = y2 - (dife * 1);
                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 304];
                                }
                                else
                                {
                                    mandames = R1datas[i + 204];
                                }
                           
                                cb.ShowTextAligned(0, mandames, x2 - 40, y2, 0);
                                // From here on the column's values are drawn with first argument 2
                                // at x2 + 30, which gives x 558, 656 and 754 for the three
                                // columns.
                                x2 = x2 + 30;
                                y2 = y2 - dife;
                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 381];
                                }
                                else
                                {
                                    mandames = R1datas[i + 281];
                                }
                         
                                cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                // dife * 1.8 is 19.8 points, a wider gap than the roughly 10 to 11
                                // point rows around it, and it separates one group of rows from
                                // the next.
                                y2 = y2 - (dife * 1.8f);
                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 382];
                                }
                                else
                                {
                                    mandames = R1datas[i + 282];
                                }
                           
                                cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                y2 = y2 - (dife * 1);
                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 383];
                                }
                                else
                                {
                                    mandames = R1datas[i + 283];
                                }
                           
                                cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                y2 = y2 - (dife * 1);
                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 384];
                                }
                                else
                                {
                                    mandames = R1datas[i + 284];
                                }
                           
                                cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                y2 = y2 - (dife * 1);
                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 305];
                                }
                                else
                                {
                                    mandames = R1datas[i + 205];
                                }
                       
                                cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                y2 = y2 - (dife * 1.8f);
                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 306];
                                }
                                else
                                {
                                    mandames = R1datas[i + 206];
                                }
                           
                                cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                y2 = y2 - (dife * 0.91f);
                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 307];
                                }
                                else
                                {
                                    mandames = R1datas[i + 207];
                                }
                       
                                cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                y2 = y2 - (dife * 0.91f);
                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 308];
                                }
                                else
                                {
                                    mandames = R1datas[i + 208];
                                }
                           
                                cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                y2 = y2 - (dife * 0.91f);
                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 309];
                                }
                                else
                                {
                                    mandames = R1datas[i + 209];
                                }
                           
                                cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                y2 = y2 - (dife * 0.91f);
                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 310];
                                }
                                else
                                {
                                    mandames = R1datas[i + 210];
                                }
                           
                                cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                y2 = y2 - (dife * 0.91f);
                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 311];
                                }
                                else
                                {
                                    mandames = R1datas[i + 211];
                                }
                           
                                cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                if (tIp == 1)
                                {
                                    y2 = y2 + 0;
                                }
                                // dife * 2 is a 22-point gap before the group of eleven values at
                                // offsets 213 to 223 (313 to 323 with entidad).
                                y2 = y2 - (dife * 2);
                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 313];
                                }
                                else
                                {
                                    mandames = R1datas[i + 213];
                                }
                           
                                cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                y2 = y2 - (dife * 0.9f);
                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 314];
                                }
                                else
                                {
                                    mandames = R1datas[i + 214];
                                }
                           
                                cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                y2 = y2 - (dife * 0.9f);
                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 315];
                                }
                                else
                                {
                                    mandames = R1datas[i + 215];
                                }
                           
                                cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                y2 = y2 - (dife * 0.9f);
                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 316];
                                }
                                else
                                {
                                    mandames = R1datas[i + 216];
                                }
                           
                                cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                y2 = y2 - (dife * 0.9f);
                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 317];
                                }
                                else
                                {
                                    mandames = R1datas[i + 217];
                                }
                           
                                cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                y2 = y2 - (dife * 1);
                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 318];
                                }
                                else
                                {
                                    mandames = R1datas[i + 218];
                                }
                           
                                cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                y2 = y2 - (dife * 1);
                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 319];
                                }
                                else
                                {
                                    mandames = R1datas[i + 219];
                                }
                           
                                cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                y2 = y2 - (dife * 1);
                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 320];
                                }
                                else
                                {
                                    mandames = R1datas[i + 220];
                                }
                           
                                cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                y2 = y2 - (dife * 0.91f);
                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 321];
                                }
                                else
                                {
                                    mandames = R1datas[i + 221];
                                }
                           
                                cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                y2 = y2 - (dife * 0.91f);
                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 322];
                                }
                                else
                                {
                                    mandames = R1datas[i + 222];
                                }
                           
                                cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                y2 = y2 - (dife * 0.81f);
                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 323];
                                }
                                else
                                {
                                    mandames = R1datas[i + 223];
                                }
                           
                                cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                if (tIp == 1)
                                {
                                    y2 = y2 - 0;
                                }
                                // dife * 2.5 is 27.5 points. The nine rows that follow read
                                // offsets 224 to 226, then 212, then 227 to 231, so the order on
                                // the page is not the order of the offsets.
                                y2 = y2 - (dife * 2.5f);
                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 324];
                                }
                                else
                                {
                                    mandames = R1datas[i + 224];
                                }
                           
                                cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                y2 = y2 - (dife * 0.9f);
                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 325];
                                }
                                else
                                {
                                    mandames = R1datas[i + 225];
                                }
                           
                                cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                y2 = y2 - (dife * 0.9f);
                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 326];
                                }
                                else
                                {
                                    mandames = R1datas[i + 226];
                                }
                           
                                cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                y2 = y2 - (dife * 0.9f);
                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 312];
                                }
                                else
                                {
                                    mandames = R1datas[i + 212];
                                }
                           
                                cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                y2 = y2 - (dife * 0.9f);
                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 327];
                                }
                                else
                                {
                                    mandames = R1datas[i + 227];
                                }
                           
                                cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                y2 = y2 - (dife * 0.9f);
                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 328];
                                }
                                else
                                {
                                    mandames = R1datas[i + 228];
                                }
                           
                                cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                y2 = y2 - (dife * 0.9f);
                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 329];
                                }
                                else
                                {
                                    mandames = R1datas[i + 229];
                                }
                           
                                cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                y2 = y2 - (dife * 0.9f);
                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 330];
                                }
                                else
                                {
                                    mandames = R1datas[i + 230];
                                }
                           
                                cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                y2 = y2 - (dife * 0.8f);
                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 331];
                                }
                                else
                                {
                                    mandames = R1datas[i + 231];
                                }
                            
                                cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                if (tIp == 1)
                                {
                                    y2 = y2 - 0;
                                }
                                // A fixed 11-point step leads to the last three rows, at offsets
                                // 268, 269 and 232 (368, 369 and 332 with entidad).
                                y2 = y2 - 11;
                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 368];
                                }
                                else
                                {
                                    mandames = R1datas[i + 268];
                                }
                           
                                cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                y2 = y2 - (dife * 0.9f);
                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 369];
                                }
                                else
                                {
                                    mandames = R1datas[i + 269];
                                }
                           
                                cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                // Only the last two rows feed the page totals: offset 269 into
                                // totaldif and offset 232 into totaldif2. Each value passes
                                // through c.tranformacadealong before the Decimal sum.
                                totaldif = totaldif + c.tranformacadealong(mandames);
                                y2 = y2 - (dife * 0.9f);
                                if (entidad == true)
                                {
                                    mandames = R1datas[i + 332];
                                }
                                else
                                {
                                    mandames = R1datas[i + 232];
                                }
                           
                                cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                totaldif2 = totaldif2 + c.tranformacadealong(mandames);
                            

                                // Moves to the next column 98 points to the right; with three
                                // entries the columns stand at 528, 626 and 724.
                                posiciony = posiciony + 98;
                      
                            }
                            // j is checked at each marker after that entry is handled, so the page
                            // stops right after its third kept entry. The next scan then starts
                            // 130 elements after that entry's marker; a third marker at index 800,
                            // for example, sets jk to 930. A kept entry whose marker lies less
                            // than 130 elements later is therefore not reached.
                            if (j > 2)
                            {
                                jk = i + 130;
                                break;
                            }
                        }
                    }
                    // Page totals go at the foot of the sheet: totaldif on baseline 50.51 and
                    // totaldif2 on 50.51 - 12.1 = 38.41. The assignment inside the call also sets
                    // x2 to 757 for the second total. Both are drawn inside the text block opened
                    // for the name line.
                    y2 = 50.51f;
                    cb.ShowTextAligned(2, totaldif.ToString(), x2 = 757, y2, 0);
                    y2 = y2 - (dife * 1.1f);
                    cb.ShowTextAligned(2, totaldif2.ToString(), x2, y2, 0);
                    // An EfileConfirmado of 2 adds the e-filed banner, drawn with a last argument
                    // of 90 where every other text passes 0. It also prints the confirmation
                    // number near the bottom-left at size 10.
                    if (ef.EfileConfirmado == 2)
                    {
                        cb.SetFontAndSize(Helvetica_Bold, 17);
                        cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 300, 500, 90);
                        cb.SetFontAndSize(Helvetica_Bold, 10);
                        cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 40, 15, 0);

                    }
                    // Closes the text block opened for the name line; every entry text and total
                    // above was drawn inside it.
                    cb.EndText();

                } while (cantidad > 0);

                // The second schedule is produced only when the counting pass set Esd3; otherwise
                // the method returns after the first-schedule pages.
                if (Esd3)
                {

                    // jk is reset so the second schedule walks the entries from the start again,
                    // with the same filter and the same three-per-page split as the first.
                    jk = 0;
                    cantidaddeanejosr1 = cantidadgk;
                    do
                    {
                        cantidad2--;
                        float y = 730; float x = 20;
                        float x2 = x;
                        float y2 = 780;
                        float xpp = 20;
                        // No SetPageSize here, so these pages keep the 792 by 612 size set in the
                        // first loop. Template page 52 is drawn as the background in the same way
                        // as before.
                        document.NewPage();
                        Image buscarpage2 = Image.GetInstance(writer.GetImportedPage(reader, 52));
                        if (tIp == 1)
                        { buscarpage2.RotationDegrees = 0; }
                        else
                        { buscarpage2.RotationDegrees = 0; }
                        buscarpage2.ScalePercent(100f);
                        buscarpage2.SetAbsolutePosition(0f, 0);
                        buscarpage2.Border = Rectangle.BOX;
                        buscarpage2.BorderWidth = 1f;
                        document.Add(buscarpage2);
                        cb.BeginText();
                        cb.SetFontAndSize(Helvetica_Bold, 7);
                        // On these pages posiciony is the row step, 12.1 points, not a column
                        // position; the column x is kept in pp instead.
                        float posiciony = 12.1f;
                        y = 600;
                        x = 200;
                        // The label before the name follows contry12conyuge: Contribuyente by
                        // default, Cónyuge for 2 and Ambos for 3. The name line goes at x 200, y
                        // 600, and uses heding[28] where the first schedule's line used
                        // heding[29].
                        String dato10 = "Contribuyente ";
                        if (contry12conyuge == 2)
                        { dato10 = "Cónyuge "; }
                        if (contry12conyuge == 3)
                        { dato10 = "Ambos "; }
                        if (!basio)
                        {

                            cb.ShowTextAligned(0, dato10 + " " + heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[28], x, y, 0);
                        }
                        // Entry columns start at x 560 here and advance 98 per entry, giving 560,
                        // 658 and 756.
                        x = 560;
                        float pp = x;
                        y = 563f;
                        // Filer marks on these pages are the text XX at x 128, 199 and 263 on
                        // baseline 563 rather than filled ellipses, so they stay inside the text
                        // block. They are printed even when basio is set.
                        xpp = 128;
                        if (tIp == 1)
                        {
                            posiciony = posiciony + 0;
                            xpp = xpp + 0;
                            y = y + 0;
                        }
                        int contry12conyugex = contry12conyuge;

                        if (contry12conyugex == 1)
                        {
                            cb.ShowTextAligned(0, "XX", xpp, y, 0);
                        }

                        if (tIp == 1)
                        {
                            xpp = xpp - 0;
                        }

                        xpp = xpp + 71;
                        if (contry12conyugex == 2)
                        {
                            cb.ShowTextAligned(0, "XX", xpp, y, 0);
                        }
                        xpp = xpp + 64;
                        if (tIp == 1)
                        {
                            xpp = xpp - 0;
                        }
                        if (contry12conyugex == 3)
                        {
                            cb.ShowTextAligned(0, "XX", xpp, y, 0);
                        }



                        String mandames = "";
                        Decimal totaldif = 0;
                        Decimal totaldif2 = 0;
                        // The same scan as on the first schedule: filter on the filer field, count
                        // kept entries in j, and stop after the third.
                        j = 0;
                        for (int i = jk; i < R1datas.Length; i++)
                        {
                            if (R1datas[i] == dt.DSP)
                            {
                                int lugaridr1 = 0;
                                if(entidad== true)
                                {
                                    lugaridr1 = 130;
                                }
                                else
                                {
                                    lugaridr1 = 100;
                                }
                                Boolean buesearmego = false;
                                if (R1datas[i + lugaridr1] == contry12conyuge.ToString())
                                {
                                    buesearmego = true;
                                }
                                if ("3" == contry12conyuge.ToString())
                                {
                                    buesearmego = true;
                                }
                                if (buesearmego)
                                {
                                    j++;
                                    // x2 is taken from pp and stays fixed for the whole column.
                                    // Labels go at x2 - 65 and values at x2, whereas the first
                                    // schedule moved x2 30 points to the right partway down.
                                    x2 = pp;
                                    y2 = 554;
                                    if (tIp == 1)
                                    {
                                        y2 = y2 + 0;
                                    }
                                    if (entidad == true)
                                    {
                                        mandames = R1datas[i + 378];
                                    }
                                    else
                                    {
                                        mandames = R1datas[i + 278];
                                    }
                                  
                                    // Two independent marks: offset 278 equal to "1" draws an X at
                                    // x2 - 69, and offset 279 equal to "1" draws one at x2 - 27.
                                    // Both, one or neither may appear.
                                    if (mandames == "1")
                                    {
                                        cb.ShowTextAligned(0, "X", x2 - 69, y2, 0);
                                    }
                                    if (entidad == true)
                                    {
                                        mandames = R1datas[i + 379];
                                    }
                                    else
                                    {
                                        mandames = R1datas[i + 279];
                                    }
                              
                                    if (mandames == "1")
                                    {
                                        if (tIp == 1)
                                        {
                                            x2 = x2 + 0;
                                        }
                                        cb.ShowTextAligned(0, "X", x2 - 27, y2, 0);
                                        if (tIp == 1)
                                        {
                                            x2 = x2 - 0;
                                        }

                                    }
                                    y2 = y2 - 11;
                                    if (entidad == true)
                                    {
                                        mandames = R1datas[i + 377];
                                    }
                                    else
                                    {
                                        mandames = R1datas[i + 277];
                                    }
                              
                                    // Rows step by multiples of posiciony. From 554, the 11-point
                                    // and 14.52-point steps put the first label at 528.48, then
                                    // 516.48, 504.38 and 491.07.
                                    y2 = y2 - (posiciony * 1.2f);
                                    if (tIp == 1)
                                    {
                                        y2 = y2 - 0; posiciony = posiciony + 0;
                                    }
                                    if (entidad == true)
                                    {
                                        mandames = R1datas[i + 335];
                                    }
                                    else
                                    {
                                        mandames = R1datas[i + 235];
                                    }
                                    cb.ShowTextAligned(0, mandames, x2 - 65, y2, 0);
                                    y2 = y2 - (12);
                                    if (entidad == true)
                                    {
                                        mandames = R1datas[i + 336];
                                    }
                                    else
                                    {
                                        mandames = R1datas[i + 236];
                                    }
                               
                                    cb.ShowTextAligned(0, mandames, x2 - 65, y2, 0);
                                    y2 = y2 - (posiciony * 1);
                                    if (entidad == true)
                                    {
                                        mandames = R1datas[i + 337];
                                    }
                                    else
                                    {
                                        mandames = R1datas[i + 237];
                                    }
                                
                                    cb.ShowTextAligned(0, mandames, x2 - 65, y2, 0);
                                    y2 = y2 - (posiciony * 1.1f);
                                    if (entidad == true)
                                    {
                                        mandames = R1datas[i + 338];
                                    }
                                    else
                                    {
                                        mandames = R1datas[i + 238];
                                    }
                                
                                    // Offsets 235 to 238 are labels drawn with first argument 0 at
                                    // x2 - 65. From offset 270 on, values use first argument 2 at
                                    // x2, and the first of them sits 26.62 points lower (12.1 *
                                    // 2.2).
                                    cb.ShowTextAligned(0, mandames, x2 - 65, y2, 0);
                                    y2 = y2 - (posiciony * 2.2f);
                                    if (entidad == true)
                                    {
                                        mandames = R1datas[i + 370];
                                    }
                                    else
                                    {
                                        mandames = R1datas[i + 270];
                                    }
                           
                                    // Rows here read offsets 270 and 271 first and only then 239
                                    // onward, so with entidad 370 and 371 come before 339.
                                    cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                    y2 = y2 - (posiciony * 2.2f);
                                    if (entidad == true)
                                    {
                                        mandames = R1datas[i + 371];
                                    }
                                    else
                                    {
                                        mandames = R1datas[i + 271];
                                    }
                                
                                    cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                    y2 = y2 - (posiciony * 1);
                                    if (entidad == true)
                                    {
                                        mandames = R1datas[i + 339];
                                    }
                                    else
                                    {
                                        mandames = R1datas[i + 239];
                                    }
                                
                                    cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                    // posiciony * 1.8 is 21.78 points, a group gap before offset
                                    // 240.
                                    y2 = y2 - (posiciony * 1.8f);
                                    if (tIp == 1)
                                    {
                                        y2 = y2 - 0;
                                    }
                                    if (entidad == true)
                                    {
                                        mandames = R1datas[i + 340];
                                    }
                                    else
                                    {
                                        mandames = R1datas[i + 240];
                                    }
                                
                                    cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                    y2 = y2 - (posiciony * 1);
                                    if (entidad == true)
                                    {
                                        mandames = R1datas[i + 341];
                                    }
                                    else
                                    {
                                        mandames = R1datas[i + 241];
                                    }
                                
                                    cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                    y2 = y2 - (posiciony * 1);
                                    if (entidad == true)
                                    {
                                        mandames = R1datas[i + 342];
                                    }
                                    else
                                    {
                                        mandames = R1datas[i + 242];
                                    }
                              
                                    cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                  
                                    y2 = y2 - (posiciony * 0.91f);
                                    if (entidad == true)
                                    {
                                        mandames = R1datas[i + 344];
                                    }
                                    else
                                    {
                                        mandames = R1datas[i + 244];
                                    }
                               
                                    cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                    y2 = y2 - (posiciony * 1);
                                    if (entidad == true)
                                    {
                                        mandames = R1datas[i + 345];
                                    }
                                    else
                                    {
                                        mandames = R1datas[i + 245];
                                    }
                                
                                    // Offset 245 printed here is one of the four amounts whose
                                    // non-zero value set Esd3; 256, 264 and 265 follow further
                                    // down.
                                    cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                    y2 = y2 - (posiciony * 1);
                                    if (entidad == true)
                                    {
                                        mandames = R1datas[i + 346];
                                    }
                                    else
                                    {
                                        mandames = R1datas[i + 246];
                                    }
                                
                                    cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                    y2 = y2 - (posiciony * 2f);
                                    if (entidad == true)
                                    {
                                        mandames = R1datas[i + 347];
                                    }
                                    else
                                    {
                                        mandames = R1datas[i + 247];
                                    }
                                
                                    cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                    if (tIp == 1)
                                    {
                                        y2 = y2 - 0;
                                    }
                                    // 0.71 * 12.1 is about 8.6 points, the tightest step on this
                                    // page.
                                    y2 = y2 - (posiciony * 0.71f);
                                    if (entidad == true)
                                    {
                                        mandames = R1datas[i + 348];
                                    }
                                    else
                                    {
                                        mandames = R1datas[i + 248];
                                    }
                             
                                    cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                    y2 = y2 - (posiciony * 1);
                                    if (entidad == true)
                                    {
                                        mandames = R1datas[i + 349];
                                    }
                                    else
                                    {
                                        mandames = R1datas[i + 249];
                                    }
                                
                                    cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                    y2 = y2 - (posiciony * 1);
                                    if (entidad == true)
                                    {
                                        mandames = R1datas[i + 350];
                                    }
                                    else
                                    {
                                        mandames = R1datas[i + 250];
                                    }
                              
                                    cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                    y2 = y2 - (posiciony * 1);
                                    if (tIp == 1)
                                    {
                                        y2 = y2 + 0;
                                    }
                                    if (entidad == true)
                                    {
                                        mandames = R1datas[i + 351];
                                    }
                                    else
                                    {
                                        mandames = R1datas[i + 251];
                                    }
                                
                                    cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                    y2 = y2 - (posiciony * 1);
                                    if (entidad == true)
                                    {
                                        mandames = R1datas[i + 352];
                                    }
                                    else
                                    {
                                        mandames = R1datas[i + 252];
                                    }
                                
                                    cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                    if (tIp == 1)
                                    {
                                        y2 = y2 + 0;
                                    }
                                    y2 = y2 - (posiciony * 0.91f);
                                    if (entidad == true)
                                    {
                                        mandames = R1datas[i + 353];
                                    }
                                    else
                                    {
                                        mandames = R1datas[i + 253];
                                    }
                              
                                    cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                    y2 = y2 - (posiciony * 0.9f);
                                    if (entidad == true)
                                    {
                                        mandames = R1datas[i + 354];
                                    }
                                    else
                                    {
                                        mandames = R1datas[i + 254];
                                    }
                              
                                    cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                    y2 = y2 - (posiciony * 0.91f);
                                    if (entidad == true)
                                    {
                                        mandames = R1datas[i + 355];
                                    }
                                    else
                                    {
                                        mandames = R1datas[i + 255];
                                    }
                               
                                    cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                    y2 = y2 - (posiciony * 0.91f);
                                    if (entidad == true)
                                    {
                                        mandames = R1datas[i + 356];
                                    }
                                    else
                                    {
                                        mandames = R1datas[i + 256];
                                    }
                               
                                    cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                    if (tIp == 1)
                                    {
                                        y2 = y2 + 0; posiciony = posiciony - 0;
                                    }
                                    // 12.1 * 2.2 = 26.62 points separate the group that ends at
                                    // offset 256 from the one that starts at 257.
                                    y2 = y2 - (posiciony * 2.2f);
                                    if (entidad == true)
                                    {
                                        mandames = R1datas[i + 357];
                                    }
                                    else
                                    {
                                        mandames = R1datas[i + 257];
                                    }
                               
                                    cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                    y2 = y2 - (posiciony * 0.9f);
                                    if (entidad == true)
                                    {
                                        mandames = R1datas[i + 358];
                                    }
                                    else
                                    {
                                        mandames = R1datas[i + 258];
                                    }
                               
                                    cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                    y2 = y2 - (posiciony * 0.9f);
                                    if (entidad == true)
                                    {
                                        mandames = R1datas[i + 359];
                                    }
                                    else
                                    {
                                        mandames = R1datas[i + 259];
                                    }
                                
                                    cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                    y2 = y2 - (posiciony * 1);
                                    if (entidad == true)
                                    {
                                        mandames = R1datas[i + 360];
                                    }
                                    else
                                    {
                                        mandames = R1datas[i + 260];
                                    }
                                   
                                    cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                    y2 = y2 - (posiciony * 1);
                                    if (entidad == true)
                                    {
                                        mandames = R1datas[i + 361];
                                    }
                                    else
                                    {
                                        mandames = R1datas[i + 261];
                                    }
                                 
                                    cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                    y2 = y2 - (posiciony * 1);
                                    if (entidad == true)
                                    {
                                        mandames = R1datas[i + 362];
                                    }
                                    else
                                    {
                                        mandames = R1datas[i + 262];
                                    }
                                
                                    cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                    y2 = y2 - (posiciony * 0.9f);
                                    if (entidad == true)
                                    {
                                        mandames = R1datas[i + 363];
                                    }
                                    else
                                    {
                                        mandames = R1datas[i + 263];
                                    }
                                
                                    cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                    y2 = y2 - (posiciony * 0.9f);
                                    if (entidad == true)
                                    {
                                        mandames = R1datas[i + 364];
                                    }
                                    else
                                    {
                                        mandames = R1datas[i + 264];
                                    }
                                
                                    cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                    // The last two rows feed the page totals: offset 264 into
                                    // totaldif and 265 into totaldif2. This is the same pair that,
                                    // together with 245 and 256, decided whether this schedule is
                                    // drawn at all.
                                    totaldif = totaldif + c.tranformacadealong(mandames);
                                    y2 = y2 - (posiciony * 1.1f);
                                    if (entidad == true)
                                    {
                                        mandames = R1datas[i + 365];
                                    }
                                    else
                                    {
                                        mandames = R1datas[i + 265];
                                    }
                               
                                    cb.ShowTextAligned(2, mandames, x2, y2, 0);
                                    totaldif2 = totaldif2 + c.tranformacadealong(mandames);
                                    // Moves to the next column; pp starts again at 560 on every
                                    // page.
                                    pp = pp + 98;
                                

                                }

                                // Stops after the third kept entry and resumes the next page 130
                                // elements past that entry's marker. This is the same step as the
                                // first schedule, so both schedules split entries the same way.
                                if (j > 2)
                                {
                                    jk = i + 130;
                                    break;
                                }
                            }
                        }
                        // Totals sit at baseline 89.51 and at 89.51 - 13.31 = 76.2, both at x 757,
                        // which the assignment inside the call sets.
                        y2 = 89.51f;
                        cb.ShowTextAligned(2, totaldif.ToString(), x2 = 757, y2, 0);
                        y2 = y2 - (posiciony * 1.1f);
                        cb.ShowTextAligned(2, totaldif2.ToString(), x2, y2, 0);
                        // The same e-filed banner and confirmation number as on the first
                        // schedule, at the same positions and sizes.
                        if (ef.EfileConfirmado == 2)
                        {
                            cb.SetFontAndSize(Helvetica_Bold, 17);
                            cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 300, 500, 90);
                            cb.SetFontAndSize(Helvetica_Bold, 10);
                            cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 40, 15, 0);
                        
                        }

                        // Draft texts are drawn at size 15 at x 500 on baselines 652, 500, 400,
                        // 252 and 100, and only on second-schedule pages. The plain wording
                        // appears when datasalidasyactivado is false or when Borrador is set. The
                        // conditions are tested separately, so more than one set of texts can land
                        // on the same page.
                        if (!datasalidasyactivado)
                        {
                            cb.SetFontAndSize(Helvetica_Bold, 15);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 652, 0);

                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 500, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 400, 0);

                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 252, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 100, 0);
                        }
                        if (Borrador)
                        {
                            cb.SetFontAndSize(Helvetica_Bold, 15);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 652, 0);

                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 500, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 400, 0);

                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 252, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 100, 0);
                        }
                        // With datasalidasyactivado set and EfileConfirmado still 0, the wording
                        // says electronic filing is required, on the same five baselines.
                        if (datasalidasyactivado && ef.EfileConfirmado == 0)
                        {
                            cb.SetFontAndSize(Helvetica_Bold, 15);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 652, 0);

                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 500, 0);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 400, 0);

                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 252, 0);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 100, 0);
                        }
                        // Ends the text block opened after the template image; the next pass
                        // starts a new page and a new block.
                        cb.EndText();

                    } while (cantidad2 > 0);


                }




            }
            catch (Exception ex55)
            {
                // Any exception, such as an index past the end of R1datas, stops all further
                // drawing. Its message plus a suffix is handed to c.trampa, and the pages already
                // added stay in document.
                c.trampa(1,ex55.Message+".errror  creando d1");
                return document;
            }
            // A normal exit returns the same document object that was passed in.
            return document;

        }
    }

}
