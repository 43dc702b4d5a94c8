/*
 * Draws annex pages into a shared PDF document: each new page gets an imported template page, and
 * text and filled ellipses are written over it through cb. anejoR1_22 first counts the R1datas
 * entries that match the chosen person and turns that count into a page count. It then loops once
 * per page, drawing up to three matching entries as columns read at fixed offsets after each
 * dt.DSP position, and sums two amount fields per page. helperjumper carries the scan position
 * from one page to the next. A second page run with another layout and draft watermarks follows
 * only when duplicatipor1 is true.
 */
using System;
using iTextSharp.text;
using iTextSharp.text.pdf;
using GarveMex;
using automlib;

namespace GarveMex 
{
    public partial class ClassFormalargNew
    {

        #region Anejo R1 2022
        /// <summary>
        /// Returns the same document it receives, with pages appended; on an exception it also
        /// returns it, keeping the pages already added. contry12conyuge picks whose entries are
        /// drawn: an entry qualifies when its person field equals the code as text, and code 3
        /// admits every entry. tIp only nudges a few y coordinates. heding supplies header and name
        /// text by fixed index (12 to 16, 21 to 24, 28, 29, 38 and 200), so it must hold at least
        /// 201 elements.
        /// </summary>
        public Document anejoR1_22(string[] heding, Document document,
           PdfContentByte cb, Efiledataextra ef , PdfWriter writer, PdfReader reader,int tIp,
           string[] R1datas, int cantidaddeanejosr1, int contry12conyuge)
        {
            // Any exception in the body jumps to the catch below, including an index past the end
            // of R1datas or heding. A short array therefore ends the run part-way through a page,
            // and the caller still gets the document back.
            try
            {
                // Entry type for the entry being read: 1, 2 or 3 from the tests below, and 0
                // before any entry has matched. It is shared by the counting pass and both drawing
                // loops and is not reset per entry. An entry that passes none of the three tests
                // therefore keeps the type of the entry read before it.
                int tipoanejor1 = 0;
                // Flag that gates the second page run at the end of the method; it starts false
                // here.
                Boolean duplicatipor1 = false;

                BaseFont bf1 = BaseFont.CreateFont("Courier", "Cp1252", false);

                BaseFont bf15 = BaseFont.CreateFont("Courier-Bold", "Cp1252", false);
                // Every SetFontAndSize call below uses bf15help; only the size changes, from 6
                // points for the header up to 17 for the electronic-filing stamp.
                BaseFont bf15help = BaseFont.CreateFont("Helvetica-Bold", BaseFont.CP1252, false);


                // Number of entries that belong to the chosen person. The page count is derived
                // from it, so it must use the same matching rule as the drawing loop, or pages and
                // entries fall out of step.
                int cantidaddepersonasalldia = 0;

                // ref R1datas busca datas cantidad de anejos necesarios 
               
                for (int i = 0; i < R1datas.Length; i++)
                {
                    // A position holding dt.DSP is taken as the start of an entry, and every field
                    // of that entry is read at a fixed offset from i, such as i + 239 and i + 280
                    // for the type tests. R1datas must reach at least 280 positions past each such
                    // position, or the read throws and the catch ends the method.
                    if (R1datas[i] == dt.DSP)
                    {
                        // The three type tests run in order and later ones win. If R1datas[i +
                        // 239] is "CONDUCTO" and R1datas[i + 280] is "1", the entry becomes type
                        // 2. "480f" at i + 239 gives type 3 whatever the i + 280 field holds.
                        if (R1datas[239 + i] == "CONDUCTO")
                        {
                            tipoanejor1 = 1;
                        }
                        if (R1datas[280 + i] == "1")
                        {
                            tipoanejor1 = 2;
                        }
                        if (R1datas[239 + i] == "480f")
                        {
                            tipoanejor1 = 3;
                        }
                        Boolean isfirstount = false;
                        int indexbyformybsmiteerror = 0;
                        // The offset of the person field inside the entry depends on its type: 130
                        // for type 1, 100 for type 2 and 122 for type 3. With type 0 the offset
                        // stays 0, so the comparison below reads the dt.DSP position itself.
                        if(tipoanejor1 == 1)
                        {
                            indexbyformybsmiteerror = 130;
                        }
                        if (tipoanejor1 == 2)
                        {
                            indexbyformybsmiteerror = 100;
                        }
                        if (tipoanejor1 == 3)
                        {
                            indexbyformybsmiteerror = 122;
                        }


                        // The entry counts when its person field equals contry12conyuge as text.
                        // For code 2, a type-2 entry whose R1datas[i + 100] is "2" is counted and
                        // one holding "1" is not. Code 3 counts every entry whatever the field
                        // holds, through the second test.
                        if (R1datas[i + indexbyformybsmiteerror] == contry12conyuge.ToString())
                        {
                            isfirstount = true;
                        }
                        if ("3"== contry12conyuge.ToString())
                        {
                            isfirstount = true;
                        }
                        
                        if (isfirstount)
                       { 
                           
                            cantidaddepersonasalldia++;
                        }



                    }
                }
                // One-based number of the page being drawn. It is printed on each page and
                // incremented right after printing, so the second page shows 2.
                int tillperonasiddd = 1;
                int anejosrtmp = 0;
                
                
                // Three entries fit on a page, so the count maps to a page count in steps. 0 to 3
                // entries give 1 page, 5 entries give 2 and 8 give 3. A count of zero still yields
                // one page, drawn with its header and empty columns.
                if (cantidaddepersonasalldia <= 3)
                {
                    anejosrtmp = 1;
                }
                if (cantidaddepersonasalldia > 3 && cantidaddepersonasalldia <= 6)
                {
                    anejosrtmp = 2;
                }
                if (cantidaddepersonasalldia > 6 && cantidaddepersonasalldia <= 9)
                {
                    anejosrtmp = 3;
                }
                // Counts 10 through 12 map to 4 pages, 13 to 15 map to 5 and 16 to 18 map to 6.
                // Above 18 every further three entries add a page, so 26 entries give 9.
                if (cantidaddepersonasalldia > 9 && cantidaddepersonasalldia <= 12)
                {
                    anejosrtmp = 4;
                }
                if (cantidaddepersonasalldia > 12 && cantidaddepersonasalldia <= 15)
                {
                    anejosrtmp = 5;
                }
                if (cantidaddepersonasalldia > 15 && cantidaddepersonasalldia <= 18)
                {
                    anejosrtmp = 6;
                }
                if (cantidaddepersonasalldia > 18)
                {
                    anejosrtmp = (cantidaddepersonasalldia + 2) / 3;
                }



                // Index in R1datas where the next page's scan starts. It begins at 0. When a page
                // fills with its third entry, it is set to that entry's index plus 10, and the
                // following page resumes there.
                int helperjumper = 0;
                // Page counter for the second run only; it starts at 0 and is decremented at the
                // top of that run's loop.
                int helperjumper2 = 0;
                // helperanejosize2 keeps the page total for printing beside the page number,
                // because anejosrtmp itself is counted down by the loop. helperanejosize is copied
                // into cantidaddeanejosr1 before the second run.
                int helperanejosize = anejosrtmp;
                int helperanejosize2 = anejosrtmp;
                // The counter is decremented at the top of the body and tested after it, so a
                // positive start runs the body exactly that many times. With 2 pages the passes
                // see 1 and then 0, and the loop stops. A start of 0 still runs once.
                do
                {
                    anejosrtmp--;
                    // anclax and anclay are reused. Later they are set to 32 and the spouse-row y
                    // for the name line, and anclay becomes the running y of each entry column.
                    float anclax = 20f;
                    float anclay = 780f;
                    float terminadoxbybrarevel0_1;
                    float terminadoxbybrarevel0_2;

                    // anclaxmod is the base row step for the entry columns. Most rows below move
                    // down by a multiple of it: for example 11 × 1.8 = 19.8 points to open a
                    // section gap, and 11 × 0.9 = 9.9 points between close rows.
                    float anclaxmod = 11f;
                    float terminadoxbybrarevel0_2mod = anclay;
                    float anclaymod = anclax;

                    // Landscape page of 792 by 612 points, which is 11 by 8.5 inches at 72 points
                    // per inch. The size is set before NewPage so the page about to start takes
                    // it. All y positions below count up from the bottom edge.
                    iTextSharp.text.Rectangle pageSize = new iTextSharp.text.Rectangle(0, 0, 792, 612);
                    document.SetPageSize(pageSize);
                    document.NewPage();
                   
                    // Every page of this annex, in both runs, uses the same template page: number
                    // 54 of reader. The template must therefore have at least 54 pages.
                    iTextSharp.text.Image instance = iTextSharp.text.Image.GetInstance(writer.GetImportedPage(reader, 54));
                    // Both branches set rotation 0, so the template is placed upright for every
                    // tIp value.
                    if (tIp == 1)
                    {
                        instance.RotationDegrees = 0;

                    }
                    else
                    {
                        instance.RotationDegrees = 0;
                    }

                    // At 100 percent and absolute position (0, 0), the template covers the page
                    // from its lower-left corner. The hard-coded coordinates below are measured
                    // against that placement, so changing the scale or position would move every
                    // field off its box.
                    instance.ScalePercent(100f);
                    instance.SetAbsolutePosition(0, 0);
                    // A 1-point box border is drawn around the template image.
                    instance.Border = Rectangle.BOX;
                    instance.BorderWidth = 1f;
                    document.Add(instance);



                    // Header row at y 565, raised to 575 when tIp is 1. x starts at 320 and steps
                    // right for each item, giving 320, 350, 384, 438, 462 and 502 for heding[12],
                    // the start date, heding[14], heding[21], the end date and heding[15].
                    terminadoxbybrarevel0_2 = 565;
                    terminadoxbybrarevel0_1 = 320;
                    // The +10 here, +2 on the spouse row and +4 on the name row are the tIp shifts
                    // in the first run that move anything on the page.
                    if(tIp == 1)
                    {
                        terminadoxbybrarevel0_2 += 10;
                    }

                    // Text can only be shown inside a text object, so the header calls are
                    // bracketed by BeginText and EndText. This object is closed before the
                    // ellipses are drawn.
                    cb.BeginText();
                    cb.SetFontAndSize(bf15help, 6f);

                    if (tIp == 1)
                    {
                        terminadoxbybrarevel0_1 += (0);
                    }

                    // Replaces a null datas[132] with an empty string, so that element holds a
                    // string from here on. datas is class state, not a parameter.
                    if (datas[132] == null) { datas[132] = ""; }

                    string tmpr1y = "";
                    
                    // heding[12] is written at (320, 565), or (320, 575) for tIp 1. First and last
                    // arguments are 0, as for every header item.
                    cb.ShowTextAligned(0, heding[12], terminadoxbybrarevel0_1, terminadoxbybrarevel0_2,0);


                    terminadoxbybrarevel0_1 += 30;
                    if (tIp == 1)
                    {
                        terminadoxbybrarevel0_1 -= (-0);
                    }
                    tmpr1y = "enero";
                    if (heding[200] == "1")
                    {
                        tmpr1y = heding[13];
                    }
                    // The start date printed is heding[13]. When basio is set it is blanked, as
                    // are the end date, the spouse mark, the page numbers and the names below.
                    // Headings and entry columns are still written.
                    tmpr1y = heding[13];

                    if (basio)
                    {
                        tmpr1y = "";
                    }


                    cb.ShowTextAligned(0, tmpr1y, terminadoxbybrarevel0_1, terminadoxbybrarevel0_2, 0);
                    terminadoxbybrarevel0_1 += 34;
                    if (tIp == 1)
                    {
                        terminadoxbybrarevel0_1 -= (-0);
                    }
                    // heding[14] is placed at x 384, 34 points right of the start date.
                    cb.ShowTextAligned(0, heding[14], terminadoxbybrarevel0_1, terminadoxbybrarevel0_2, 0);

                    


                    terminadoxbybrarevel0_1 += 54 ;

                    if (tIp == 1)
                    {
                        terminadoxbybrarevel0_1 += (0);
                    }
                    // heding[21] is placed at x 438, after the widest step of the row, 54 points.
                    cb.ShowTextAligned(0, heding[21], terminadoxbybrarevel0_1, terminadoxbybrarevel0_2, 0);

                    terminadoxbybrarevel0_1 += 24;
                   

                    // The end date defaults to "diciembre" and is replaced by heding[16] when
                    // either heding[38] or heding[200] is "1". For example, heding[38] = "0" and
                    // heding[200] = "1" still prints heding[16].
                    tmpr1y = "diciembre";
                    if (heding[38] == "1")
                    {
                        tmpr1y = heding[16];
                    }
                    if (heding[200] == "1")
                    {
                        tmpr1y = heding[16];
                    }

                    if (basio)
                    {
                        tmpr1y = "";
                    }
                    cb.ShowTextAligned(0,tmpr1y, terminadoxbybrarevel0_1, terminadoxbybrarevel0_2 , 0);


                    terminadoxbybrarevel0_1 += 40f;

                    
                    // heding[15] closes the header row at x 502.
                    cb.ShowTextAligned(0, heding[15], terminadoxbybrarevel0_1, terminadoxbybrarevel0_2 , 0);



                    // This 9-point size outlives EndText, because font and size belong to the
                    // graphics state rather than to the text object. The page number, page total
                    // and names in the next text object therefore print at 9 points until the size
                    // drops to 7.
                    cb.SetFontAndSize(bf15help, 9f);

                    cb.EndText();


                    // Spouse marks: the row y is 541, or 543 when tIp is 1, and x steps through
                    // 398, 479 and 549 for codes 1, 2 and 3. A 12 by 8 point ellipse is filled in
                    // the box matching contry12conyuge, so code 3 fills the third box.
                    terminadoxbybrarevel0_2 = 541;
                    terminadoxbybrarevel0_1 = 398 ;

                    //conyugue azar radio
                    if (!basio)
                    {
                        if (tIp == 1)
                        {
                            anclaxmod += 0f;
                            terminadoxbybrarevel0_1 += 0;
                            terminadoxbybrarevel0_2 +=2;
                        }
                        // The ellipses are drawn between EndText and the next BeginText because
                        // PDF allows building and painting paths only outside a text object.
                        // Moving this block inside a text object would produce an invalid content
                        // stream.
                        int masomenosdatoanalizado = contry12conyuge;
                        if (masomenosdatoanalizado == 1)
                        {
                            // Ellipse takes two corner points, here (x, y) and (x + 12, y + 8).
                            // The black fill colour set next also applies to text shown
                            // afterwards, since text is painted with the fill colour.
                            cb.Ellipse(0f + terminadoxbybrarevel0_1, terminadoxbybrarevel0_2, 12f + terminadoxbybrarevel0_1, 8f + terminadoxbybrarevel0_2);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                        if (tIp == 1)
                        {
                            terminadoxbybrarevel0_1 += (-0);
                        }
                        terminadoxbybrarevel0_1 += 81;
                        if (masomenosdatoanalizado == 2)
                        {
                            cb.Ellipse(0f + terminadoxbybrarevel0_1, terminadoxbybrarevel0_2, 12f + terminadoxbybrarevel0_1, 8f + terminadoxbybrarevel0_2);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                        terminadoxbybrarevel0_1 += 70;
                        if (masomenosdatoanalizado == 3)
                        {
                            cb.Ellipse(0f + terminadoxbybrarevel0_1, terminadoxbybrarevel0_2, 12f + terminadoxbybrarevel0_1, 8f + terminadoxbybrarevel0_2);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                    }
                    


                    // Name row: x starts at 32 and y reuses the spouse-row y. That gives 541, or
                    // 547 when tIp is 1 (543 plus 4). The page number and total sit 4 points
                    // higher, at x 326 and 364.
                    anclax = 32;
                    anclay = terminadoxbybrarevel0_2 ;
                    


                    cb.BeginText();
                    if (tIp == 1)
                    {
                        anclay += (4);
                    }

                    if (!basio)
                    {
                        // Prints page-number and page-total figures. With 5 entries the first page
                        // shows 1 and 2 and the second shows 2 and 2. Both are skipped when basio
                        // is set, but the counter below still advances.
                        cb.ShowTextAligned(0, tillperonasiddd.ToString(), (anclax + 294), anclay + 4, 0);
                    }
                    if (!basio)
                    {
                        cb.ShowTextAligned(0, helperanejosize2.ToString(), (anclax + 332), anclay + 4, 0);
                    }

                    tillperonasiddd++;

                    if (!basio)
                    {
                        // The name line joins heding[24], heding[23], heding[22] and heding[29]
                        // with two spaces between each, at x 32. heding[28] goes 600 points to the
                        // right, at x 632.
                        cb.ShowTextAligned(0, "" + heding[24] + "  " + heding[23]
                  + "  " + heding[22] + "  " + heding[29], anclax, anclay, 0);
                    }
                    anclax += 600;
                    if (!basio)
                    {
                        cb.ShowTextAligned(0, heding[28], anclax, anclay, 0);
                    }


                    // Entry columns are written at 7 points. The size stays until the
                    // electronic-filing stamp changes it.
                    cb.SetFontAndSize(bf15help, 7f);




                    // x of the current entry column: 528 for the first entry on a page, then 626
                    // and 724 as it grows by 98 per drawn entry. Marks and labels sit 40 points
                    // left of it (488, 586, 684) and amounts 30 points right (558, 656, 754).
                    float helperxnewmetter = 528;
                    terminadoxbybrarevel0_1 = helperxnewmetter;
                    // Page totals of the two summed amount fields. They are reset for each page,
                    // so each page shows only the sum of its own columns. Int64 leaves room for
                    // large sums.
                    Int64 totalisr = 0;
                    Int64 totalie = 0;

                    string tttt = "";
                    // Count of entries drawn on this page; when it reaches 3, the page ends.
                    int cocountyhelper = 0;
                    
                    
                    
                    // Scans from helperjumper, which is 0 on the first page. The loop ends either
                    // at the end of R1datas or on the break after three entries are drawn.
                    for (int i = helperjumper; i < R1datas.Length; i++)
                    {
                        if (R1datas[i] == dt.DSP)
                        {
                            int TextPageIndex = 0;


                            // The type and person tests repeat the counting pass exactly, so this
                            // loop draws the same entries that were counted when the page total
                            // was worked out.
                            if (R1datas[239 + i] == "CONDUCTO")
                            {
                                tipoanejor1 = 1;
                            }
                            if (R1datas[280 + i] == "1")
                            {
                                tipoanejor1 = 2;
                            }
                            if (R1datas[239 + i] == "480f")
                            {
                                tipoanejor1 = 3;
                            }

 
                            if (tipoanejor1 == 1)
                            {
                                TextPageIndex = 130;
                            }
                            if (tipoanejor1 == 2)
                            {
                                TextPageIndex = 100;
                            }
                            if (tipoanejor1 == 3)
                            {
                                TextPageIndex = 122;
                            }



                            Boolean siguatesmimirar = false;
                            if (R1datas[i + TextPageIndex] == contry12conyuge.ToString())
                            {
                                siguatesmimirar = true;
                            }
                            if ("3" == contry12conyuge.ToString())
                            {
                                siguatesmimirar = true;
                            }
                            if(siguatesmimirar)
                            { 

                            cocountyhelper++;




                            // Each drawn entry restarts at y 519 and at its own column x. The rows
                            // below step down from there, so every entry is laid out identically,
                            // 98 points apart.
                            anclay = 519; // altura pagina
                            terminadoxbybrarevel0_1 = helperxnewmetter;
                            if (tIp == 1 )
                            {
                                anclay += 0;
                            }
                            tttt = "";
                            // First two mark rows, y 519 and 510, for a column at x. A type-1
                            // entry is marked at (x − 40, 519) unless R1datas[i + 390] is "1",
                            // which marks (x + 9, 510) instead. Type 2 marks (x + 16, 519) and
                            // type 3 marks (x − 40, 510). In the first column, x = 528, so a
                            // type-2 X lands at 544.
                            if  (tipoanejor1 == 1)
                            {
                                tttt =R1datas[390+i];
                            }
                                if (tipoanejor1 == 1 && tttt != "1")
                            {
                                cb.ShowTextAligned(0, "X", terminadoxbybrarevel0_1 - 40f, anclay, 0);
                            }
                            if (tipoanejor1 == 2)
                            {
                                cb.ShowTextAligned(0, "X", terminadoxbybrarevel0_1 + 16, anclay, 0);
                            }
                            anclay -= 9;
                            if (tipoanejor1 == 3)
                            {
                                cb.ShowTextAligned(0, "X", terminadoxbybrarevel0_1 - 40f, anclay, 0);
                            }



                            // tttt is emptied first so that only type-1 entries can reach the "1"
                            // test below. For types 2 and 3 it stays empty and no mark is drawn on
                            // this row.
                            tttt = "";
                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[390 + i];
                            }
                            if (tttt == "1")
                            {
                                cb.ShowTextAligned(0, "X", terminadoxbybrarevel0_1 + 9f, anclay, 0);
                            }

                            anclay -= 9;
                            if (tIp == 1)
                            {
                                anclay -= (0);
                            }

                            // Row y 501: when the field at i + 376 (type 1) or i + 276 (types 2
                            // and 3) equals "1", the X goes at x + 2; any other value puts it at x
                            // − 40. One of the two boxes is always marked.
                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i + 376];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 276];
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 276];
                            }



                            if (tttt == "1")
                            {
                                cb.ShowTextAligned(0, "X", terminadoxbybrarevel0_1 + 2f, anclay, 0);
                            }
                            else
                            {
                                cb.ShowTextAligned(0, "X", terminadoxbybrarevel0_1 - 40f, anclay, 0);
                            }


                            anclay -= 9;


                            if (tIp == 1)
                            {
                                anclay += (0);
                            }
                            // Row y 492 works the other way round. "1" at i + 377 or i + 277 marks
                            // x − 40, and anything else marks x + 20, so again exactly one X is
                            // drawn.
                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i + 377];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 277];
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 277];
                            }




                            if (tttt == "1")
                            {
                                cb.ShowTextAligned(0, "X", terminadoxbybrarevel0_1 - 40f, anclay, 0);
                            }
                            else
                            {
                                cb.ShowTextAligned(0, "X", terminadoxbybrarevel0_1 + 20f, anclay, 0);
                            }


                            // Four text rows start here at x − 40 with first argument 0, at y 483,
                            // 472, 461.99 and 450.99; the third step is 11 × 0.91 = 10.01 rather
                            // than 11. Type 1 reads offsets 301, 302, 303 and 19, and types 2 and
                            // 3 read 201 to 204.
                            anclay -= 9;
                            if (tIp == 1)
                            {
                                anclay -= (0);
                            }

                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i +  301];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 201]; 
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 201];
                            }
                            cb.ShowTextAligned(0, tttt, terminadoxbybrarevel0_1 - 40f, anclay, 0);
                            anclay -= 11;

                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i + 302];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i +  202];
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 202];
                            }
                            cb.ShowTextAligned(0, tttt, terminadoxbybrarevel0_1 - 40f, anclay, 0);
                            anclay -= anclaxmod * 0.91f;


                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i + 303];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 203];
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 203];
                            }
                            cb.ShowTextAligned(0, tttt, terminadoxbybrarevel0_1 - 40f, anclay, 0);
                            anclay -= 11;

                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i + 304];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 204];
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 204];
                            }
                            cb.ShowTextAligned(0, tttt,  terminadoxbybrarevel0_1 - 40f, anclay, 0);


                           


                            // Amount column: x moves 30 points right of the column anchor, for
                            // example to 558 for the first entry. Every amount that follows is
                            // written with first argument 2 at that x. x is reset from
                            // helperxnewmetter at the start of each entry.
                            terminadoxbybrarevel0_1 += 30;



                            // Amount rows begin at y 439.99 with offset 381 (type 1) or 281 and
                            // step down. After the 19.8 gap come 420.19, then 409.19, 398.19 and
                            // 387.19, for offsets 382, 383, 384 and 305, or 282, 283, 284 and 205.
                            anclay -= 11;


                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i + 381];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 281];
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 281];
                            }
                            cb.ShowTextAligned(2, tttt, terminadoxbybrarevel0_1, anclay,0);
                            anclay -= anclaxmod * 1.8f;


                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i + 382];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 282];
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 282];
                            }
                            cb.ShowTextAligned(2, tttt, terminadoxbybrarevel0_1, anclay,0);
                            anclay -= 11;

                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i + 383];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 283]; 
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 283];
                            }
                            cb.ShowTextAligned(2, tttt, terminadoxbybrarevel0_1, anclay,0);
                            anclay -= 11;

                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i + 384];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 284];
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 284];
                            }
                            cb.ShowTextAligned(2, tttt, terminadoxbybrarevel0_1, anclay,0);

                            anclay -= (anclaxmod * 1.0f);



                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i + 305];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 205];
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 205];
                            }
                            cb.ShowTextAligned(2, tttt, terminadoxbybrarevel0_1, anclay,0);
                            // An 18.7 gap (11 × 1.7) puts offset 306 or 206 at y 368.49. The next
                            // four rows use steps of 8.91 (11 × 0.81) or 8.8 (11 × 0.8), giving
                            // 359.58, 350.67, 341.87 and 332.96 for offsets 307 to 310 or 207 to
                            // 210.
                            anclay -= (anclaxmod * 1.7f);

                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i + 306];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 206];
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 206];
                            }
                            cb.ShowTextAligned(2, tttt, terminadoxbybrarevel0_1, anclay,0);
                            anclay -= 11 * 0.81f;




                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i + 307];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 207];
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 207];
                            }
                            cb.ShowTextAligned(2, tttt, terminadoxbybrarevel0_1, anclay,0);
                            anclay -= 11 * 0.81f;



                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i + 308];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 208];
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 208];
                            }
                            cb.ShowTextAligned(2, tttt, terminadoxbybrarevel0_1, anclay,0); anclay -= (11 * 0.8f);



                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i + 309];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 209];
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 209];
                            }
                            cb.ShowTextAligned(2, tttt, terminadoxbybrarevel0_1, anclay,0);
                            anclay -= 11 * 0.81f;



                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i + 310];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 210];
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 210];
                            }
                            cb.ShowTextAligned(2, tttt, terminadoxbybrarevel0_1, anclay,0);
                                // Rows step by 9.9 (11 × 0.9), so offset 335 or 235 lands at
                                // 323.06 and 311 or 211 at 313.16. The offsets do not follow their
                                // order on the page, so moving a row means changing both its
                                // offset and its place in this sequence.
                                anclay -= (anclaxmod * 0.9f);



                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i + 335];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 235];
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 235];
                            }
                            cb.ShowTextAligned(2, tttt, terminadoxbybrarevel0_1, anclay,0);
                            anclay -= (anclaxmod * 0.9f);



                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i + 311];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 211];
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 211];
                            }
                            cb.ShowTextAligned(2, tttt, terminadoxbybrarevel0_1, anclay,0);
                            if (tIp == 1)
                            {
                                anclay -= (0);
                            }
                            // After a 19.8 gap, offsets 313 to 317 (or 213 to 217) run down in 9.9
                            // steps: 293.36, 283.46, 273.56, 263.66 and 253.76.
                            anclay -= (anclaxmod * 1.8f);

                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i + 313];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 213];
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 213];
                            }
                            cb.ShowTextAligned(2, tttt, terminadoxbybrarevel0_1, anclay,0);
                            anclay -= (anclaxmod * 0.9f);

                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i + 314];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 214];
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 214];
                            }
                            cb.ShowTextAligned(2, tttt, terminadoxbybrarevel0_1, anclay,0);


                            anclay -= (anclaxmod * 0.9f);

                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i + 315];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 215];
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 215];
                            }
                            cb.ShowTextAligned(2, tttt, terminadoxbybrarevel0_1, anclay,0);



                            anclay -= (anclaxmod * 0.9f);

                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i + 316];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 216];
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 216];
                            }
                            cb.ShowTextAligned(2, tttt, terminadoxbybrarevel0_1, anclay,0);




                            anclay -= (anclaxmod * 0.9f);

                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i + 317];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 217];
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 217];
                            }
                            cb.ShowTextAligned(2, tttt, terminadoxbybrarevel0_1, anclay,0);



                            // Steps now alternate between 10.01 and 9.35 (11 × 0.91 and 11 ×
                            // 0.85). Offsets 318 to 321 fall at 243.75, 234.40, 224.39 and 215.04,
                            // then 344 (or 244) at 205.69 and 322 (or 222) at 196.34.
                            anclay -= (anclaxmod * 0.91f);

                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i + 318];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 218];
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 218];
                            }
                            cb.ShowTextAligned(2, tttt, terminadoxbybrarevel0_1, anclay,0);



                            anclay -= (anclaxmod * 0.85f);

                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i + 319];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 219];
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 219];
                            }
                            cb.ShowTextAligned(2, tttt, terminadoxbybrarevel0_1, anclay,0);

                            anclay -= (anclaxmod * 0.91f);

                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i + 320];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 220];
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 220];
                            }
                            cb.ShowTextAligned(2, tttt, terminadoxbybrarevel0_1, anclay,0);




                            anclay -= (anclaxmod * 0.85f);

                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i + 321];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 221];
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 221];
                            }
                            cb.ShowTextAligned(2, tttt, terminadoxbybrarevel0_1, anclay,0);




                            anclay -= (anclaxmod * 0.85f);

                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i + 344];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 244];
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 244];
                            }
                            cb.ShowTextAligned(2, tttt, terminadoxbybrarevel0_1, anclay,0);




                            anclay -= (anclaxmod * 0.85f);

                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i + 322];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 222];
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 222];
                            }
                            cb.ShowTextAligned(2, tttt, terminadoxbybrarevel0_1, anclay,0);
                            // A full 11-point step gives 185.34 for offset 323 or 223. A 19.8 gap
                            // then starts the next block at 165.54 with offset 324 or 224.
                            anclay -= (anclaxmod * 1f);

                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i +  323];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 223];
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 223];
                            }
                            cb.ShowTextAligned(2, tttt, terminadoxbybrarevel0_1, anclay,0);
                            if (tIp == 1)
                            {
                                anclay -= (0);
                            }
                            anclay -= (anclaxmod * 1.8f);

                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i + 324];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 224];
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 224];
                            }
                            cb.ShowTextAligned(2, tttt, terminadoxbybrarevel0_1, anclay,0);
                            // 9.9-point steps place offsets 325, 326, 312, 327, 328 and 329 (or
                            // 225, 226, 212, 227, 228 and 229) at 155.64, 145.74, 135.84, 125.94,
                            // 116.04 and 106.14.
                            anclay -= (anclaxmod * 0.9f);

                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i + 325];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 225];
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 225];
                            }
                            cb.ShowTextAligned(2, tttt, terminadoxbybrarevel0_1, anclay,0);



                            anclay -= (anclaxmod * 0.9f);

                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i + 326];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 226];
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 226];
                            }
                            cb.ShowTextAligned(2, tttt, terminadoxbybrarevel0_1, anclay,0);




                            anclay -= (anclaxmod * 0.9f);

                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i + 312];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 212];
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 212];
                            }
                            cb.ShowTextAligned(2, tttt, terminadoxbybrarevel0_1, anclay,0);




                            anclay -= (anclaxmod * 0.9f);

                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i + 327];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 227];
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 227];
                            }
                            cb.ShowTextAligned(2, tttt, terminadoxbybrarevel0_1, anclay,0);

                            anclay -= (anclaxmod * 0.9f);

                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i + 328];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 228];
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 228];
                            }
                            cb.ShowTextAligned(2, tttt, terminadoxbybrarevel0_1, anclay,0);




                            anclay -= (anclaxmod * 0.9f);

                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i + 329];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 229];
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 229];
                            }
                            cb.ShowTextAligned(2, tttt, terminadoxbybrarevel0_1, anclay,0);



                            // Full 11-point steps put offset 330 at 95.14, 331 at 84.14 and 368 at
                            // 73.14. Types 2 and 3 use 230, 231 and 268.
                            anclay -= (anclaxmod * 1f);

                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i + 330];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 230];
                                        }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 230];
                            }
                            cb.ShowTextAligned(2, tttt, terminadoxbybrarevel0_1, anclay,0);



                            anclay -= (anclaxmod * 1f);

                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i + 331];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 231];
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 231];
                            }
                            cb.ShowTextAligned(2, tttt,
                              terminadoxbybrarevel0_1, anclay,0);
                            if (tIp == 1)
                            {
                                anclay -= (0);
                            }
                            anclay -= 11;

                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i + 368];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 268];
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 268];
                            }
                            cb.ShowTextAligned(2, tttt,
                              terminadoxbybrarevel0_1, anclay,0);

                            // The last two rows are the summed amounts. Offset 369 or 269 sits at
                            // 61.04 after a 12.1 step, and 332 or 232 at 52.24 after an 8.8 step.
                            anclay -= (anclaxmod * 1.1f);

                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i + 369];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 269];
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 269];
                            }
                            cb.ShowTextAligned(2, tttt,
                              terminadoxbybrarevel0_1, anclay,0);

                            // The string just printed is passed to c.tranformacadealong, and the
                            // Int64 it returns is added to totalisr. The printed figure and the
                            // total therefore come from the same field value.
                            totalisr += c.tranformacadealong(tttt);

                            anclay -= (anclaxmod * 0.8f);

                            if (tipoanejor1 == 1)
                            {
                                tttt = R1datas[i +  332];
                            }
                            if (tipoanejor1 == 2)
                            {
                                tttt = R1datas[i + 232];
                            }
                            if (tipoanejor1 == 3)
                            {
                                tttt = R1datas[i + 232];
                            }
                            cb.ShowTextAligned(2, tttt,
                              terminadoxbybrarevel0_1, anclay,0);
                            // totalie gathers the second summed field, offset 332 or 232, the same
                            // way.
                            totalie += c.tranformacadealong(tttt);



                            // Moves the anchor 98 points right for the next drawn entry. Entries
                            // that fail the person test do not move it, so drawn columns stay
                            // packed from the left.
                            helperxnewmetter += 98;

                        }
                            // This check runs after every dt.DSP position, drawn or not, and fires
                            // right after the third drawn entry. The next page then resumes at i +
                            // 10, so a following entry must start at least 10 positions later or
                            // it is skipped. If fewer than three entries remain, the loop runs to
                            // the end of R1datas and helperjumper keeps its value.
                            if (cocountyhelper > 2)
                        {
                            helperjumper = (i+10);
                            break;
                        }
                        }

                        
                    }



                    // Page totals go at x 757: the first at y 42 and the second 12.1 points lower,
                    // at 29.9. If c.tranformacadealong returns 1500, 200 and 300 for the three
                    // columns, 2000 is printed. The assignment inside the call also leaves x at
                    // 757.
                    anclay = 42;
                    cb.ShowTextAligned(2, totalisr.ToString(), terminadoxbybrarevel0_1 = 757, anclay,0);


                    anclay -= (anclaxmod * 1.1f);

                    cb.ShowTextAligned(2, totalie.ToString(), terminadoxbybrarevel0_1, anclay,0);


                    // The electronic-filing stamp appears only when ef.EfileConfirmado is 2. Other
                    // values, including 0, add nothing here.
                    if (ef.EfileConfirmado == 2)
                    {
                        cb.SetFontAndSize(bf15help, 17f);
                        // The stamp repeats the same words twice, 17 points high at (300, 500). It
                        // is the only text in the method with a nonzero last argument, 90.
                        cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 300, 500, 90);
                        cb.SetFontAndSize(bf15help, 10f);
                        // The size drops to 10 points, and ef.Eileconfirmacionnum is appended to a
                        // fixed prefix near the bottom-left corner at (40, 15).
                        cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 40, 15, 0);

                    }



                    // Closes the text object opened for the name row. It must run before the loop
                    // starts the next page, which opens a new text object for its header.
                    cb.EndText();




                } while (anejosrtmp > 0);



                // When duplicatipor1 is true, a second run of pages follows with a different
                // layout. It has its own person label, XX marks instead of ellipses, columns
                // starting at x 560 and y 554, and draft watermarks.
                if (duplicatipor1)
                {
                    // Scanning restarts at the first element, so this run reads R1datas from the
                    // beginning whatever position the first run stopped at.
                    helperjumper = 0;
                    
                    
                    

                    cantidaddeanejosr1 = helperanejosize;
                    // helperjumper2 starts at 0 and is decremented at the top, so the test after
                    // the body sees −1 and the body runs once.
                    do
                    {
                        helperjumper2--;



                        document.NewPage();
                   
                        // Same template, page 54 of reader, placed at full size from the
                        // lower-left corner with a 1-point box border, as in the first run.
                        iTextSharp.text.Image instance2 = iTextSharp.text.Image.GetInstance(writer.GetImportedPage(reader, 54));



                        if (tIp == 1)
                        {
                            instance2.RotationDegrees = 0f;

                        }
                        else
                        {

                            instance2.RotationDegrees = 0;

                        }
                        instance2.ScalePercent(100f);
                        instance2.SetAbsolutePosition(0, 0);
                        instance2.Border = Rectangle.BOX;
                        instance2.BorderWidth = 1f;
                        document.Add(instance2);


                        cb.BeginText();
                        // Sets a 7-point size for this run's name line, marks and columns, inside
                        // the text object opened just before.
                        cb.SetFontAndSize(bf15help, 7f);


                        // Layout constants for this run: rahiycaraluego = 12.1 is the base row
                        // step, entries start at y 554, and column x starts at 560, growing by 98
                        // per drawn entry (560, 658, 756).
                        float rahiycaraluego = 12.1f;
                        float granhurracaniolay = 600f;
                        float granhurracaniol2ara = 200f;

                        float awhelpersexaxrrrr = 0;
                        float awhelpersexaxrrrrmeter = 560;
                        float awhelpersexaxrrrry = awhelpersexaxrrrrmeter;

                        // Person label: "Contribuyente " for code 1 or any other value, "Cónyuge "
                        // for 2 and "Ambos " for 3. It prefixes the name line at (200, 600), which
                        // is skipped when basio is set.
                        string tmpstr2 = "Contribuyente ";
                        if (contry12conyuge == 2)
                        {
                            tmpstr2 = "Cónyuge ";
                        }
                        if (contry12conyuge == 3)
                        {
                            tmpstr2 = "Ambos ";
                        }



                        if (!basio)
                        {
                            cb.ShowTextAligned(0, tmpstr2 + " " + heding[24] + "  " + heding[23]
                              + "  " + heding[22] + "  " + heding[28], granhurracaniol2ara, granhurracaniolay, 0);
                        }


                        // XX marks replace the ellipses in this run, at y 563 and x 128, 199 and
                        // 263 for codes 1, 2 and 3. At most one is printed, and basio does not
                        // suppress them.
                        float somethinglmaomao = 563;
                        float traiganme3cervezas = 128;

                        if (tIp == 1)
                        {
                            rahiycaraluego += 0;
                           

                            traiganme3cervezas += (0);
                            somethinglmaomao += (0);
                        }

                        int masomenosdatoanalizado2 = contry12conyuge;
                        if (masomenosdatoanalizado2 == 1)
                        {
                            cb.ShowTextAligned(0,
                        "XX", traiganme3cervezas, somethinglmaomao, 0);
                        }
                        if (tIp == 1)
                        {
                            traiganme3cervezas -= (0);
                        }
                        traiganme3cervezas += 71;

                        if (masomenosdatoanalizado2 == 2)
                        {
                            cb.ShowTextAligned(0,
                              "XX", traiganme3cervezas, somethinglmaomao, 0);
                        }


                        traiganme3cervezas += 64;
                        if (tIp == 1)
                        {
                            traiganme3cervezas -= (0);
                        }
                        if (masomenosdatoanalizado2 == 3)
                        {
                            cb.ShowTextAligned(0,
                              "XX", traiganme3cervezas, somethinglmaomao, 0);
                        }



                        // The totals and the entry count are local to each page of this run, like
                        // those of the first run.
                        Int64 totalisr1 = 0;
                        Int64 totalie1 = 0;
                        int cocountyhelper = 0;
                        for (int i = helperjumper; i < R1datas.Length; i++)
                        {
                            // r1botdaat is read only when i + 150 is still inside R1datas and the
                            // current tipoanejor1 is 1; otherwise it stays empty and the position
                            // is passed over. At this point tipoanejor1 holds the type of the
                            // entry read before, or on the first position the type left by the
                            // first run.
                            string r1botdaat = "";
                            if (i+150 < R1datas.Length && tipoanejor1 == 1)
                            {
                                r1botdaat = R1datas[i + 135];
                            }



                            // An entry is drawn in this run only when R1datas[i + 135] is "1", in
                            // addition to the marker test and the person test below.
                            if (R1datas[i] == dt.DSP && r1botdaat == "1")
                            {
                                if (R1datas[239 + i] == "CONDUCTO")
                                {
                                    tipoanejor1 = 1;
                                }
                                if (R1datas[280 + i] == "1")
                                {
                                    tipoanejor1 = 2;
                                }
                                if (R1datas[239 + i] == "480f")
                                {
                                    tipoanejor1 = 3;
                                }

                                // The person-field offset is 130 for type 1 and 100 for type 2.
                                // Type 3 leaves it at 0 here, so for a type-3 entry the comparison
                                // reads the dt.DSP position itself unless contry12conyuge is 3.
                                int TextPageIndex = 0;
                                if (tipoanejor1 == 1)
                                {
                                    TextPageIndex = 130;
                                }
                                if (tipoanejor1 == 2)
                                {
                                    TextPageIndex = 100;
                                }




                                // The person test matches the first run: the field equals
                                // contry12conyuge as text, or the code is 3.
                                Boolean siguatesmimirar = false;
                                if (R1datas[i + TextPageIndex] == contry12conyuge.ToString())
                                {
                                    siguatesmimirar = true;
                                }
                                if ("3" == contry12conyuge.ToString())
                                {
                                    siguatesmimirar = true;
                                }

                                if (siguatesmimirar)
                                    {
                                        cocountyhelper++;
                                        // Each drawn entry restarts at y 554 and takes the current
                                        // column x, which is 560 for the first.
                                        awhelpersexaxrrrr = 554; //alto pagina
                                        awhelpersexaxrrrry = awhelpersexaxrrrrmeter;
                                        string tmps40 = "";
                                        if (tIp == 1)
                                        {
                                            awhelpersexaxrrrr += 0;
                                        }
                                        // Top mark row, y 554. "1" at offset 378 or 278 marks x −
                                        // 69 (491 in the first column), and "1" at 379 or 279
                                        // marks x − 27 (533). Both, one or neither may appear.
                                        if (tipoanejor1 == 1)
                                        {
                                            tmps40 =R1datas[i + 378];
                                        }
                                        if (tipoanejor1 == 2)
                                        {
                                            tmps40 = R1datas[i + 278];
                                        }
                                        if (tipoanejor1 == 3)
                                        {
                                            tmps40 = R1datas[i + 278];
                                        }
                                        if (tmps40 == "1")
                                        {
                                            cb.ShowTextAligned(0, "X",
                                              awhelpersexaxrrrry - (69f), awhelpersexaxrrrr, 0);
                                        }



                                        if (tipoanejor1 == 1)
                                        {
                                            tmps40 = R1datas[i + 379];
                                        }
                                        if (tipoanejor1 == 2)
                                        {
                                            tmps40 = R1datas[i + 279]; 
                                        }
                                        if (tipoanejor1 == 3)
                                        {
                                            tmps40 = R1datas[i + 279]; 
                                        }
                                        if (tmps40 == "1")
                                        {
                                            if (tIp == 1)
                                            {
                                                awhelpersexaxrrrry += 0;
                                            }
                                            cb.ShowTextAligned(0, "X",
                                              awhelpersexaxrrrry - (27), awhelpersexaxrrrr, 0);
                                            if (tIp == 1)
                                            {
                                                awhelpersexaxrrrry -= (0);
                                            }
                                        }


                                        // Second mark row, y 543. Offset 377 or 277 equal to "1"
                                        // marks x − 69, "2" marks x − 12, and any other value
                                        // marks nothing.
                                        awhelpersexaxrrrr -= 11;


                                        if (tipoanejor1 == 1)
                                        {
                                            tmps40 = R1datas[i + 377];
                                        }
                                        if (tipoanejor1 == 2)
                                        {
                                            tmps40 = R1datas[i + 277]; 
                                        }
                                        if (tipoanejor1 == 3)
                                        {
                                            tmps40 = R1datas[i + 277]; 
                                        }



                                        if (tmps40 == "1")
                                        {
                                            cb.ShowTextAligned(0, "X",
                                              awhelpersexaxrrrry - (69f), awhelpersexaxrrrr, 0);
                                        }
                                        if (tmps40 == "2")
                                        {
                                            cb.ShowTextAligned(0, "X",
                                              awhelpersexaxrrrry - (12f), awhelpersexaxrrrr, 0);
                                        }
                                        // A 14.52 drop (12.1 × 1.2) reaches y 528.48. Four text
                                        // fields with first argument 0 start there at x − 65:
                                        // offsets 335 to 338 (or 235 to 238) at 528.48, 516.48,
                                        // 504.38 and 491.07.
                                        awhelpersexaxrrrr -= rahiycaraluego * 1.2f;




                                        if (tIp == 1)
                                        {
                                            awhelpersexaxrrrr -= (0);
                                            rahiycaraluego += (0);
                                        }


                                        if (tipoanejor1 == 1)
                                        {
                                            tmps40 = R1datas[i + 335]; 
                                        }
                                        if (tipoanejor1 == 2)
                                        {
                                            tmps40 = R1datas[i + 235]; 
                                        }
                                        if (tipoanejor1 == 3)
                                        {
                                            tmps40 = R1datas[i + 235]; 
                                        }
                                        cb.ShowTextAligned(0, tmps40,
                                          awhelpersexaxrrrry - 65f, awhelpersexaxrrrr, 0);


                                        awhelpersexaxrrrr -= (12);



                                        if (tipoanejor1 == 1)
                                        {
                                            tmps40 = R1datas[i + 336]; 
                                        }
                                        if (tipoanejor1 == 2)
                                        {
                                            tmps40 = R1datas[i + 236]; 
                                        }
                                        if (tipoanejor1 == 3)
                                        {
                                            tmps40 = R1datas[i + 236]; 
                                        }
                                        cb.ShowTextAligned(0, tmps40,
                                          awhelpersexaxrrrry - 65f, awhelpersexaxrrrr, 0);



                                        awhelpersexaxrrrr -= rahiycaraluego * 1f;

                                        if (tipoanejor1 == 1)
                                        {
                                            tmps40 = R1datas[i + 337];
                                        }
                                        if (tipoanejor1 == 2)
                                        {
                                            tmps40 = R1datas[i + 237]; 
                                        }
                                        if (tipoanejor1 == 3)
                                        {
                                            tmps40 = R1datas[i + 237];
                                        }

                                        cb.ShowTextAligned(0, tmps40,
                                          awhelpersexaxrrrry - 65f, awhelpersexaxrrrr, 0);



                                        awhelpersexaxrrrr -= rahiycaraluego * 1.1f;



                                        if (tipoanejor1 == 1)
                                        {
                                            tmps40 = R1datas[i + 338];
                                        }
                                        if (tipoanejor1 == 2)
                                        {
                                            tmps40 = R1datas[i + 238]; 
                                        }
                                        if (tipoanejor1 == 3)
                                        {
                                            tmps40 = R1datas[i + 238];
                                        }
                                        cb.ShowTextAligned(0, tmps40,
                                          awhelpersexaxrrrry - 65f, awhelpersexaxrrrr, 0);

                                        // Amounts use first argument 2 at the column x. After a
                                        // 26.62 gap (12.1 × 2.2), offset 370 or 270 is at 464.45,
                                        // 371 or 271 at 437.83, and 339 or 239 at 425.73.
                                        awhelpersexaxrrrr -= rahiycaraluego * 2.2f;



                                        if (tipoanejor1 == 1)
                                        {
                                            tmps40 = R1datas[i + 370];
                                        }
                                        if (tipoanejor1 == 2)
                                        {
                                            tmps40 = R1datas[i + 270]; 
                                        }
                                        if (tipoanejor1 == 3)
                                        {
                                            tmps40 = R1datas[i + 270];
                                        }
                                        cb.ShowTextAligned(2, tmps40,
                                          awhelpersexaxrrrry, awhelpersexaxrrrr, 0);

                                        awhelpersexaxrrrr -= rahiycaraluego * 2.2f;



                                        if (tipoanejor1 == 1)
                                        {
                                            tmps40 = R1datas[i + 371];
                                        }
                                        if (tipoanejor1 == 2)
                                        {
                                            tmps40 = R1datas[i + 271]; 
                                        }
                                        if (tipoanejor1 == 3)
                                        {
                                            tmps40 = R1datas[i + 271];
                                        }

                                        cb.ShowTextAligned(2, tmps40,
                                          awhelpersexaxrrrry, awhelpersexaxrrrr, 0);



                                        awhelpersexaxrrrr -= (rahiycaraluego * 1f);



                                        if (tipoanejor1 == 1)
                                        {
                                            tmps40 = R1datas[i + 339];
                                        }
                                        if (tipoanejor1 == 2)
                                        {
                                            tmps40 = R1datas[i + 239]; 
                                        }
                                        if (tipoanejor1 == 3)
                                        {
                                            tmps40 = R1datas[i + 239];
                                        }
                                        cb.ShowTextAligned(2, tmps40,
                                        awhelpersexaxrrrry, awhelpersexaxrrrr, 0);




                                        // After a 21.78 gap (12.1 × 1.8), offsets 340, 341, 342,
                                        // 344 and 345 (or 240, 241, 242, 244 and 245) fall at
                                        // 403.95, 391.85, 379.75, 368.739 and 356.639.
                                        awhelpersexaxrrrr -= (rahiycaraluego * 1.8f);



                                        if (tIp == 1)
                                        {
                                            awhelpersexaxrrrr -= (0);
                                        }



                                        if (tipoanejor1 == 1)
                                        {
                                            tmps40 = R1datas[i + 340];
                                        }
                                        if (tipoanejor1 == 2)
                                        {
                                            tmps40 = R1datas[i + 240]; 
                                        }
                                        if (tipoanejor1 == 3)
                                        {
                                            tmps40 = R1datas[i +  240];
                                        }

                                        cb.ShowTextAligned(2, tmps40,
                                          awhelpersexaxrrrry, awhelpersexaxrrrr, 0);




                                        awhelpersexaxrrrr -= (rahiycaraluego * 1f);


                                        if (tipoanejor1 == 1)
                                        {
                                            tmps40 = R1datas[i + 341];
                                        }
                                        if (tipoanejor1 == 2)
                                        {
                                            tmps40 = R1datas[i + 241]; 
                                        }
                                        if (tipoanejor1 == 3)
                                        {
                                            tmps40 = R1datas[i + 241];
                                        }

                                        cb.ShowTextAligned(2, tmps40,
                                          awhelpersexaxrrrry, awhelpersexaxrrrr, 0);




                                        awhelpersexaxrrrr -= (rahiycaraluego * 1f);


                                        if (tipoanejor1 == 1)
                                        {
                                            tmps40 = R1datas[i + 342];
                                        }
                                        if (tipoanejor1 == 2)
                                        {
                                            tmps40 = R1datas[i + 242]; 
                                        }
                                        if (tipoanejor1 == 3)
                                        {
                                            tmps40 = R1datas[i + 242];
                                        }

                                        cb.ShowTextAligned(2, tmps40,
                                          awhelpersexaxrrrry, awhelpersexaxrrrr, 0);

                                        awhelpersexaxrrrr -= (rahiycaraluego * 0.91f);




                                        if (tipoanejor1 == 1)
                                        {
                                            tmps40 = R1datas[i + 344];
                                        }
                                        if (tipoanejor1 == 2)
                                        {
                                            tmps40 = R1datas[i + 244]; 
                                        }
                                        if (tipoanejor1 == 3)
                                        {
                                            tmps40 = R1datas[i + 244];
                                        }

                                        cb.ShowTextAligned(2, tmps40,
                                          awhelpersexaxrrrry, awhelpersexaxrrrr, 0);




                                        awhelpersexaxrrrr -= (rahiycaraluego * 1f);



                                        if (tipoanejor1 == 1)
                                        {
                                            tmps40 = R1datas[i + 345];
                                        }
                                        if (tipoanejor1 == 2)
                                        {
                                            tmps40 = R1datas[i + 245]; 
                                        }
                                        if (tipoanejor1 == 3)
                                        {
                                            tmps40 = R1datas[i + 245];
                                        }
                                        cb.ShowTextAligned(2, tmps40,
                                          awhelpersexaxrrrry, awhelpersexaxrrrr, 0);
                                        awhelpersexaxrrrr -= (rahiycaraluego * 1f);



                                        if (tipoanejor1 == 1)
                                        {
                                            tmps40 = R1datas[i + 346];
                                        }
                                        if (tipoanejor1 == 2)
                                        {
                                            // For types 2 and 3 the offset is written as 346 −
                                            // 100, which is 246 and matches the 100-lower pattern
                                            // of the other fields. This row sits at y 344.539.
                                            tmps40 = R1datas[346 - 100 + i]; 
                                        }
                                        if (tipoanejor1 == 3)
                                        {
                                            tmps40 =R1datas[346 - 100 + i];
                                        }

                                        cb.ShowTextAligned(2, tmps40,
                                          awhelpersexaxrrrry, awhelpersexaxrrrr, 0);


                                        // A 24.2 gap (12.1 × 2) followed by an 8.591 step (12.1 ×
                                        // 0.71) puts offset 347 or 247 at 320.339 and 348 or 248
                                        // at 311.748. Offsets 349 to 352 follow in 12.1 steps,
                                        // from 299.648 down to 263.348.
                                        awhelpersexaxrrrr -= (rahiycaraluego * 2f);


                                        if (tipoanejor1 == 1)
                                        {
                                            tmps40 = R1datas[i + 347];
                                        }
                                        if (tipoanejor1 == 2)
                                        {
                                            tmps40 = R1datas[i + 247]; 
                                        }
                                        if (tipoanejor1 == 3)
                                        {
                                            tmps40 = R1datas[i + 247];
                                        }

                                        cb.ShowTextAligned(2, tmps40,
                                          awhelpersexaxrrrry, awhelpersexaxrrrr, 0);

                                        awhelpersexaxrrrr -= (rahiycaraluego * 0.71f);



                                        if (tIp == 1)
                                        {
                                            awhelpersexaxrrrr -= (0);
                                        }

                                        if (tipoanejor1 == 1)
                                        {
                                            tmps40 = R1datas[i + 348];
                                        }
                                        if (tipoanejor1 == 2)
                                        {
                                            tmps40 = R1datas[i + 248]; 
                                        }
                                        if (tipoanejor1 == 3)
                                        {
                                            tmps40 = R1datas[i + 248];
                                        }
                                        cb.ShowTextAligned(2, tmps40,
                                          awhelpersexaxrrrry, awhelpersexaxrrrr, 0);
                                        awhelpersexaxrrrr -= (rahiycaraluego * 1f);




                                        if (tipoanejor1 == 1)
                                        {
                                            tmps40 = R1datas[i + 349];
                                        }
                                        if (tipoanejor1 == 2)
                                        {
                                            tmps40 = R1datas[i + 249]; 
                                        }
                                        if (tipoanejor1 == 3)
                                        {
                                            tmps40 = R1datas[i +  249];
                                        }

                                        cb.ShowTextAligned(2, tmps40,
                                          awhelpersexaxrrrry, awhelpersexaxrrrr, 0);


                                        awhelpersexaxrrrr -= (rahiycaraluego * 1f);

                                        if (tipoanejor1 == 1)
                                        {
                                            tmps40 = R1datas[i + 350];
                                        }
                                        if (tipoanejor1 == 2)
                                        {
                                            tmps40 = R1datas[i + 250]; 
                                        }
                                        if (tipoanejor1 == 3)
                                        {
                                            tmps40 = R1datas[i + 250];
                                        }
                                        cb.ShowTextAligned(2, tmps40,
                                          awhelpersexaxrrrry, awhelpersexaxrrrr, 0);
                                        awhelpersexaxrrrr -= (rahiycaraluego * 1f);


                                        if (tIp == 1)
                                        {
                                            awhelpersexaxrrrr += (0);
                                        }

                                        if (tipoanejor1 == 1)
                                        {
                                            tmps40 = R1datas[i + 351];
                                        }
                                        if (tipoanejor1 == 2)
                                        {
                                            tmps40 = R1datas[i + 251]; 
                                        }
                                        if (tipoanejor1 == 3)
                                        {
                                            tmps40 = R1datas[i + 251];
                                        }

                                        cb.ShowTextAligned(2, tmps40,
                                          awhelpersexaxrrrry, awhelpersexaxrrrr, 0);
                                        awhelpersexaxrrrr -= (rahiycaraluego * 1f);

                                        if (tipoanejor1 == 1)
                                        {
                                            tmps40 = R1datas[i + 352];
                                        }
                                        if (tipoanejor1 == 2)
                                        {
                                            tmps40 = R1datas[i + 252]; 
                                        }
                                        if (tipoanejor1 == 3)
                                        {
                                            tmps40 = R1datas[i + 252];
                                        }
                                        cb.ShowTextAligned(2, tmps40,
                                          awhelpersexaxrrrry, awhelpersexaxrrrr, 0);


                                        if (tIp == 1)
                                        {
                                            awhelpersexaxrrrr += (0);
                                        }
                                        // Offsets 353 to 356 (or 253 to 256) take steps of 11.011
                                        // or 10.89 and land at 252.337, 241.447, 230.436 and
                                        // 219.425.
                                        awhelpersexaxrrrr -= (rahiycaraluego * 0.91f);



                                        if (tipoanejor1 == 1)
                                        {
                                            tmps40 = R1datas[i + 353];
                                        }
                                        if (tipoanejor1 == 2)
                                        {
                                            tmps40 = R1datas[i +  253]; 
                                        }
                                        if (tipoanejor1 == 3)
                                        {
                                            tmps40 = R1datas[i + 253];
                                        }

                                        cb.ShowTextAligned(2, tmps40,
                                          awhelpersexaxrrrry, awhelpersexaxrrrr, 0);




                                        awhelpersexaxrrrr -= (rahiycaraluego * 0.9f);




                                        if (tipoanejor1 == 1)
                                        {
                                            tmps40 = R1datas[i + 354];
                                        }
                                        if (tipoanejor1 == 2)
                                        {
                                            tmps40 = R1datas[i + 254]; 
                                        }
                                        if (tipoanejor1 == 3)
                                        {
                                            tmps40 = R1datas[i + 254];
                                        }

                                        cb.ShowTextAligned(2, tmps40,
                                          awhelpersexaxrrrry, awhelpersexaxrrrr, 0);

                                        awhelpersexaxrrrr -= (rahiycaraluego * 0.91f);


                                        if (tipoanejor1 == 1)
                                        {
                                            tmps40 = R1datas[i + 355];
                                        }
                                        if (tipoanejor1 == 2)
                                        {
                                            tmps40 = R1datas[i + 255]; 
                                        }
                                        if (tipoanejor1 == 3)
                                        {
                                            tmps40 = R1datas[i + 255];
                                        }
                                        cb.ShowTextAligned(2, tmps40,
                                          awhelpersexaxrrrry, awhelpersexaxrrrr, 0);
                                        awhelpersexaxrrrr -= (rahiycaraluego * 0.91f);


                                        if (tipoanejor1 == 1)
                                        {
                                            tmps40 = R1datas[i + 356];
                                        }
                                        if (tipoanejor1 == 2)
                                        {
                                            tmps40 = R1datas[i + 256]; 
                                        }
                                        if (tipoanejor1 == 3)
                                        {
                                            tmps40 = R1datas[i + 256];
                                        }
                                        cb.ShowTextAligned(2, tmps40,
                                          awhelpersexaxrrrry, awhelpersexaxrrrr, 0);
                                        if (tIp == 1)
                                        {
                                            awhelpersexaxrrrr += (0);
                                            rahiycaraluego -= (0);
                                        }
                                        // A 26.62 gap puts offset 357 or 257 at 192.805. Offsets
                                        // 358 to 364 then follow at 181.915, 171.025, 158.925,
                                        // 146.825, 134.725, 123.835 and 112.945.
                                        awhelpersexaxrrrr -= (rahiycaraluego * 2.2f);



                                        if (tipoanejor1 == 1)
                                        {
                                            tmps40 = R1datas[i + 357];
                                        }
                                        if (tipoanejor1 == 2)
                                        {
                                            tmps40 = R1datas[i + 257]; 
                                        }
                                        if (tipoanejor1 == 3)
                                        {
                                            tmps40 = R1datas[i + 257];
                                        }
                                        cb.ShowTextAligned(2, tmps40,
                                          awhelpersexaxrrrry, awhelpersexaxrrrr, 0);

                                        awhelpersexaxrrrr -= (rahiycaraluego * 0.9f);

                                        if (tipoanejor1 == 1)
                                        {
                                            tmps40 = R1datas[i +  358];
                                        }
                                        if (tipoanejor1 == 2)
                                        {
                                            tmps40 = R1datas[i + 258]; 
                                        }
                                        if (tipoanejor1 == 3)
                                        {
                                            tmps40 = R1datas[i + 258];
                                        }
                                        cb.ShowTextAligned(2, tmps40,
                                          awhelpersexaxrrrry, awhelpersexaxrrrr, 0);




                                        awhelpersexaxrrrr -= (rahiycaraluego * 0.9f);


                                        if (tipoanejor1 == 1)
                                        {
                                            tmps40 = R1datas[i + 359];
                                        }
                                        if (tipoanejor1 == 2)
                                        {
                                            tmps40 = R1datas[i + 259]; 
                                        }
                                        if (tipoanejor1 == 3)
                                        {
                                            tmps40 = R1datas[i + 259];
                                        }
                                        cb.ShowTextAligned(2, tmps40,
                                          awhelpersexaxrrrry, awhelpersexaxrrrr, 0);



                                        awhelpersexaxrrrr -= (rahiycaraluego * 1f);

                                        if (tipoanejor1 == 1)
                                        {
                                            tmps40 = R1datas[i + 360];
                                        }
                                        if (tipoanejor1 == 2)
                                        {
                                            tmps40 = R1datas[i + 260]; 
                                        }
                                        if (tipoanejor1 == 3)
                                        {
                                            tmps40 = R1datas[i + 260];
                                        }
                                        cb.ShowTextAligned(2, tmps40,
                                          awhelpersexaxrrrry, awhelpersexaxrrrr, 0);



                                        awhelpersexaxrrrr -= (rahiycaraluego * 1f);



                                        if (tipoanejor1 == 1)
                                        {
                                            tmps40 = R1datas[i + 361];
                                        }
                                        if (tipoanejor1 == 2)
                                        {
                                            tmps40 = R1datas[i + 261]; 
                                        }
                                        if (tipoanejor1 == 3)
                                        {
                                            tmps40 = R1datas[i + 261];
                                        }

                                        cb.ShowTextAligned(2, tmps40,
                                          awhelpersexaxrrrry, awhelpersexaxrrrr, 0);


                                        awhelpersexaxrrrr -= (rahiycaraluego * 1f);


                                        if (tipoanejor1 == 1)
                                        {
                                            tmps40 = R1datas[i + 362];
                                        }
                                        if (tipoanejor1 == 2)
                                        {
                                            tmps40 = R1datas[i + 262]; 
                                        }
                                        if (tipoanejor1 == 3)
                                        {
                                            tmps40 = R1datas[i + 262];
                                        }

                                        cb.ShowTextAligned(2, tmps40,
                                          awhelpersexaxrrrry, awhelpersexaxrrrr, 0);


                                        awhelpersexaxrrrr -= (rahiycaraluego * 0.9f);




                                        if (tipoanejor1 == 1)
                                        {
                                            tmps40 = R1datas[i + 363];
                                        }
                                        if (tipoanejor1 == 2)
                                        {
                                            tmps40 = R1datas[i + 263]; 
                                        }
                                        if (tipoanejor1 == 3)
                                        {
                                            tmps40 = R1datas[i + 263];
                                        }
                                        cb.ShowTextAligned(2, tmps40,
                                          awhelpersexaxrrrry, awhelpersexaxrrrr, 0);

                                        awhelpersexaxrrrr -= (rahiycaraluego * 0.9f);


                                        if (tipoanejor1 == 1)
                                        {
                                            tmps40 = R1datas[i + 364];
                                        }
                                        if (tipoanejor1 == 2)
                                        {
                                            tmps40 = R1datas[i + 264]; 
                                        }
                                        if (tipoanejor1 == 3)
                                        {
                                            tmps40 = R1datas[i + 264];
                                        }
                                        cb.ShowTextAligned(2, tmps40,
                                          awhelpersexaxrrrry, awhelpersexaxrrrr, 0);


                                        // Offset 364 or 264 is the first summed field of this run.
                                        // The printed string goes to c.tranformacadealong, and the
                                        // Int64 result is added to totalisr1.
                                        totalisr1 += c.tranformacadealong(tmps40);

                                        awhelpersexaxrrrr -= (rahiycaraluego * 1.1f);




                                        if (tipoanejor1 == 1)
                                        {
                                            tmps40 = R1datas[i + 365];
                                        }
                                        if (tipoanejor1 == 2)
                                        {
                                            tmps40 = R1datas[i + 265]; 
                                        }
                                        if (tipoanejor1 == 3)
                                        {
                                            tmps40 = R1datas[i + 265];
                                        }

                                        cb.ShowTextAligned(2, tmps40,
                                          awhelpersexaxrrrry, awhelpersexaxrrrr, 0);


                                        // Offset 365 or 265, printed 13.31 points lower at y
                                        // 99.635, feeds totalie1 the same way.
                                        totalie1 += c.tranformacadealong(tmps40);

                                        // Only drawn entries advance the column x, by 98 points
                                        // each, so a page of three uses x 560, 658 and 756.
                                        awhelpersexaxrrrrmeter += (98);



                                    }
                                // Same page-full rule as the first run: after the third drawn
                                // entry, the resume index is set to i + 10 and the scan stops.
                                if (cocountyhelper > 2)
                                {
                                    helperjumper = (i + 10);
                                    break;
                                }
                            }
                        }



                        // Totals of this run go at x 757: the first at y 89.51 and the second
                        // 13.31 points lower, at 76.2.
                        awhelpersexaxrrrr = 89.51f;
                        awhelpersexaxrrrry = 757;
                        cb.ShowTextAligned(2, totalisr1.ToString(),
                          awhelpersexaxrrrry, awhelpersexaxrrrr, 0);
                        awhelpersexaxrrrr -= (rahiycaraluego * 1.1f);


                        cb.ShowTextAligned(2, totalie1.ToString(),
                          awhelpersexaxrrrry, awhelpersexaxrrrr, 0);

                        // Same electronic-filing stamp as the first run, shown only when
                        // ef.EfileConfirmado is 2.
                        if (ef.EfileConfirmado == 2)
                        {
                            cb.SetFontAndSize(bf15help, 17f);
                            cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 300, 500, 90);
                            cb.SetFontAndSize(bf15help, 10f);
                            cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 40, 15, 0);

                        }



                        // Draft watermark: five lines in 15 points at x 500 and y 652, 500, 400,
                        // 252 and 100, drawn whenever datasalidasyactivado is false. The Borrador
                        // check below is separate, so when both conditions hold the same lines are
                        // drawn twice in the same spots.
                        if (datasalidasyactivado == false)
                        {
                            cb.SetFontAndSize(bf15help, 15f);

                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 652, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 500, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 400, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 252, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 100, 0);
                        }


                        // Borrador draws the same five draft lines whatever the values of
                        // datasalidasyactivado and ef.
                        if (Borrador)
                        {
                            cb.SetFontAndSize(bf15help, 15f);

                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 652, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 500, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 400, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 252, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 100, 0);
                        }




                        // When datasalidasyactivado is true and ef.EfileConfirmado is 0, the
                        // watermark instead states that electronic filing is still needed. With
                        // datasalidasyactivado true and EfileConfirmado 2, only the filing stamp
                        // appears, unless Borrador is set.
                        if (datasalidasyactivado && ef.EfileConfirmado == 0)
                        {
                            cb.SetFontAndSize(bf15help, 15f);


                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 652, 0);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 500, 0);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 400, 0);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 252, 0);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 100, 0);
                        }



                        // Closes this page's text object, so every watermark line has to be shown
                        // before this call.
                        cb.EndText();
                        
                        
                        
                        } while (helperjumper2 > 0);


                   
                }

            }
            catch (Exception e)
            {
                // Any failure passes the exception message, plus a fixed suffix, to c.trampa and
                // returns the document as it stands. Pages already added stay, and the return
                // value does not show that drawing stopped early.
                c.trampa(1, e.Message + ".errror  creando d1");
                return document;
            }
            // A normal exit returns the same document instance with this annex's pages appended.
            return document;
        }
        #endregion
    }
}
