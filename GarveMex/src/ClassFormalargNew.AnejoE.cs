/*
 * Renders one schedule page of a PDF return onto the shared content byte and document, and returns
 * the document for the caller to keep writing. The single method first makes a counting pass over
 * six record arrays to find the records that match the given taxpayer and record keys. It then
 * draws page 30 of the reader as the page background and overlays the header, the fiscal period
 * and up to three rows for each of five sections with their subtotals. Sections with more rows get
 * a short notice and their total on this page, and are listed in full by anejo17 after this page
 * is finished. The page ends with a grand total and, depending on filing and draft flags, a filing
 * notice or repeated draft watermarks.
 */
using System;
using iTextSharp.text;
using System.Windows.Forms;
using iTextSharp.text.pdf;
using system = automlib;

namespace GarveMex
{
    public partial class ClassFormalargNew
    {
        /// <summary>
        /// Builds the schedule page and returns the document, the same instance on success or
        /// failure, or whatever anejo17 returns when detail pages are added. The three key strings
        /// select which records are printed. tIp == 1 shifts several header and row positions
        /// slightly. numerosecuenciaE is printed in the header and passed on to every detail page.
        /// Both cb and writer must belong to document, since the page is drawn through cb right
        /// after document.NewPage().
        /// </summary>
        public Document anejoE(String[] heding, Document document, PdfContentByte cb, system.Efiledataextra ef,
            PdfWriter writer, PdfReader reader, int tIp, String contribullente, String numeroderecordenjklm,
            String anejoqueletocajklm,Rectangle psize,int numerosecuenciaE)
        {
            try
            {

                bool anejo18manda = false;

                int anejo18 = 0;
                
                // Helvetica-Bold at sizes 6, 7.5, 9 and 15 is used for all form text and the
                // watermarks. The Cp1250 Courier is used only for the electronic filing notice.
                // The other two fonts are created but never drawn with here.
                BaseFont STR_FONT_NEW = BaseFont.CreateFont("Courier", "Cp1252", BaseFont.NOT_EMBEDDED);
                BaseFont STR_FONT_BOL = BaseFont.CreateFont("Courier-Bold", "Cp1252", BaseFont.NOT_EMBEDDED);
                BaseFont STR_FONT_HELVETICA_BOLD = BaseFont.CreateFont("Helvetica-Bold", "Cp1252", BaseFont.NOT_EMBEDDED);
                BaseFont STR_FONT_UNI = BaseFont.CreateFont("Courier", "Cp1250", BaseFont.NOT_EMBEDDED);

                // Vertical base for the watermark rows: each watermark is placed at heightpagina
                // minus an offset, so 762 - 652 = 110.
                float  heightpagina = 762;

                // Indices 1 to 5 accumulate the field at offset +8 for the five listed sections.
                // Indices 6 and 7 hold the two amounts of the sixth array. Index 0 and 8 to 9 stay
                // zero.
                long[] total1 = new long[10];
                // The six arrays differ only in the digit placed between clien and dt.AnejoE.
                // Digits 1 to 5 feed the five row sections, and digit 6 feeds the two-amount line.
                // A null result means that section prints nothing at all, not even its subtotal,
                // and adds 0 to the grand total.
                String[] anejo171sola = c.BinRecordLectorI(clien + "1" + dt.AnejoE, Servidor);
                String[] anejo172sola = c.BinRecordLectorI(clien + "2" + dt.AnejoE, Servidor);
                String[] anejo173sola = c.BinRecordLectorI(clien + "3" + dt.AnejoE, Servidor);
                String[] anejo174sola = c.BinRecordLectorI(clien + "4" + dt.AnejoE, Servidor);
                String[] anejo175sola = c.BinRecordLectorI(clien + "5" + dt.AnejoE, Servidor);
                String[] anejo181sola = c.BinRecordLectorI(clien + "6" + dt.AnejoE, Servidor);

                // Matching record count per section, indexed like total1. It is filled before
                // anything is drawn, so each section can decide between listing rows inline and
                // pointing to a detail page.
                int[] contenedoranejos = new int[10];

                if (anejo171sola != null)
                {
                    // Every element equal to dt.DSP starts a record, and that record's fields are
                    // read at fixed offsets from it. A marker needs at least 13 elements after it;
                    // a shorter tail throws, and the exception goes to the catch at the end.
                    for (int anej = 0; anej < anejo171sola.Length; anej++)
                    {
                        if (anejo171sola[anej] == dt.DSP)
                        {
                            int certificador = 0;

                            // certificador counts how many of the three keys match, each compared
                            // by string value. For example, a record whose +12, +11 and +13 fields
                            // equal contribullente, numeroderecordenjklm and anejoqueletocajklm
                            // scores 3. If any one field differs, the record is ignored.
                            if (contribullente == anejo171sola[anej + 12]) certificador++;

                            if (numeroderecordenjklm == anejo171sola[anej + 11]) certificador++;

                            if (anejoqueletocajklm == anejo171sola[anej + 13]) certificador++;

                            if (certificador == 3)
                            {
                                contenedoranejos[1]++;
                                // This running total uses the +8 field, the same field printed in
                                // the x17col column. It is later printed both as that section's
                                // column total and as part of the grand total.
                                total1[1] = total1[1] + c.tranformacadealong(anejo171sola[anej + 8]);
                            }
                        }
                    }
                }

                if (anejo172sola != null)
                {
                    for (int anej = 0; anej < anejo172sola.Length; anej++)
                    {
                        if (anejo172sola[anej] == dt.DSP)
                        {
                            int certificador = 0;

                            if (contribullente == anejo172sola[anej + 12]) certificador++;

                            if (numeroderecordenjklm == anejo172sola[anej + 11]) certificador++;

                            if (anejoqueletocajklm == anejo172sola[anej + 13]) certificador++;
                            if (certificador == 3)
                            {
                                contenedoranejos[2]++;
                                total1[2] = total1[2] + c.tranformacadealong(anejo172sola[anej + 8]);
                            }
                        }
                    }
                }

                if (anejo173sola != null)
                {
                    for (int anej = 0; anej < anejo173sola.Length; anej++)
                    {
                        if (anejo173sola[anej] == dt.DSP)
                        {
                            int certificador = 0;

                            if (contribullente == anejo173sola[anej + 12]) certificador++;

                            if (numeroderecordenjklm == anejo173sola[anej + 11]) certificador++;

                            if (anejoqueletocajklm == anejo173sola[anej + 13]) certificador++;

                            if (certificador == 3)
                            {
                                contenedoranejos[3]++;
                                total1[3] = total1[3] + c.tranformacadealong(anejo173sola[anej + 8]);
                            }
                        }
                    }
                }

                if (anejo174sola != null)
                {
                    for (int anej = 0; anej < anejo174sola.Length; anej++)
                    {
                        if (anejo174sola[anej] == dt.DSP)
                        {
                            int certificador = 0;

                            if (contribullente == anejo174sola[anej + 12]) certificador++;

                            if (numeroderecordenjklm == anejo174sola[anej + 11]) certificador++;

                            if (anejoqueletocajklm == anejo174sola[anej + 13]) certificador++;

                            if (certificador == 3)
                            {
                                contenedoranejos[4]++;
                                total1[4] = total1[4] + c.tranformacadealong(anejo174sola[anej + 8]);
                            }
                        }
                    }
                }

                if (anejo175sola != null)
                {
                    for (int anej = 0; anej < anejo175sola.Length; anej++)
                    {
                        if (anejo175sola[anej] == dt.DSP)
                        {
                            int certificador = 0;

                            if (contribullente == anejo175sola[anej + 12]) certificador++;

                            if (numeroderecordenjklm == anejo175sola[anej + 11]) certificador++;

                            if (anejoqueletocajklm == anejo175sola[anej + 13]) certificador++;

                            if (certificador == 3)
                            {
                                contenedoranejos[5]++;
                                total1[5] = total1[5] + c.tranformacadealong(anejo175sola[anej + 8]);
                            }
                        }
                    }
                }

                if (anejo181sola != null)
                {
                    for (int anej = 0; anej < anejo181sola.Length; anej++)
                    {
                        if (anejo181sola[anej] == dt.DSP)
                        {
                            int certificador = 0;

                            // The sixth array uses a shorter layout: its keys sit at +3, +4 and
                            // +5, not at +12, +11 and +13. Its matches are never counted in
                            // contenedoranejos, so this section is never listed row by row or sent
                            // to a detail page.
                            if (contribullente == anejo181sola[anej + 3]) certificador++;

                            if (numeroderecordenjklm == anejo181sola[anej + 4]) certificador++;

                            if (anejoqueletocajklm == anejo181sola[anej + 5]) certificador++;

                            if (certificador == 3)
                            {
                                // Field +1 goes to total1[6] and field +2 goes to total1[7]. Only
                                // total1[7] later goes into the grand total.
                                total1[6] = total1[6] + c.tranformacadealong(anejo181sola[anej + 1]);
                                total1[7] = total1[7] + c.tranformacadealong(anejo181sola[anej + 2]);
                            }
                        }

                    }
                }

                // 612 by 792 points is a US Letter page. The header positions are worked out by
                // subtracting from these corner values.
                var x1 = (float)612;
                var y1 = (float)792;
                
                var x2 = (float)612;
                var y2 = (float)792;
                
                // Row step between listed records. It becomes 19.10 after the +7 at the start of
                // the body section, and every section uses that step.
                var y = (float)12.10;
                
                var x17reno = (float)792;
                var x17col = (float)612;

                // The blank form is always page 30 of the reader, whatever tIp is.
                int pagina = 30;
                int tama = -1;
                if (tIp == 1) pagina = 30;

                // A new page must exist before the template is added, otherwise the form would be
                // drawn over the previous page's content.
                document.NewPage();
                
                // The imported form is drawn at the origin first, so every later text and shape
                // lands on top of it.
                PdfImportedPage pagina17 = writer.GetImportedPage(reader, pagina);
                cb.AddTemplate(pagina17, 0, 0);

                // The header row sits at y2 = 792 - 102 = 690 and starts at x2 = 612 - 383 = 229.
                y2 = y2 - 102;
                x2 = x2 - 383;
                
                cb.BeginText();
                cb.SetFontAndSize(STR_FONT_HELVETICA_BOLD, 6);


                // The +9 for tIp == 1 only moves the form number: it is taken back right after the
                // +30. Both modes therefore print the start month at 259.
                if (tIp == 1)
                    x2 = x2 + 9;

                String madre;

             

                madre = "";
                // *---------------------------------------------------------*
                // * imprimimos el numero de la forma.
                // *---------------------------------------------------------*        
                if (true)
                {
                    // heding[12] is printed as the form number at the start of the header row.
                    cb.ShowTextAligned(0, heding[12], x2, y2, 0);

                    x2 = x2 + 30;

                    // *---------------------------------------------------------*
                    // * Final del numero de la forma.
                    // *---------------------------------------------------------*        
                    if (tIp == 1)
                        x2 = x2 - 9;


                    // *---------------------------------------------------------*
                    // * Periodo fiscal.
                    // *---------------------------------------------------------*
                    // * imprimimos el mes fiscal.

                    madre = "enero";
                    if (heding[200] == "1") madre = heding[13];
                    madre = heding[13];
                    // The start month printed is heding[13]. When basio is set, an empty string is
                    // printed in its place.
                    if (basio) madre = "";
                    cb.ShowTextAligned(0, madre, x2, y2, 0);

                    // The year heding[14] lands at 299 with tIp 0, or at 290 with tIp 1. The day
                    // position that follows is 351 or 362.
                    x2 = x2 + 40;
                    if (tIp == 1)
                        x2 = x2 - 9;
                    // * imprimimos el aï¿½o fiscal.	
                    cb.ShowTextAligned(0, heding[14], x2, y2, 0);
                    if (tIp == 1)
                        x2 = x2 + 20;
                    // * imprimimos el dï¿½a fiscal.
                    x2 = x2 + 52;
                    // After this, x2 moves on by 28, with an extra -9 for tIp 1. The end month
                    // therefore lands at 379 or 381, minus the 3 applied when it is drawn.
                    cb.ShowTextAligned(0, heding[21], x2, y2, 0);
                    if (tIp == 1)
                        x2 = x2 - 9;
                    x2 = x2 + 28;
                    // * imprimimos el mes fiscal.
                    madre = "diciembre";
                    // The end month defaults to "diciembre". It is replaced by heding[16] when
                    // either heding[38] or heding[200] is "1", and blanked when basio is set.
                    if (heding[38] == "1") madre = heding[16];
                    if (heding[200] == "1") madre = heding[16];
                    if (basio) madre = "";
                    cb.ShowTextAligned(0, madre, x2 - 3, y2, 0);
                    x2 = x2 + 40;
                    if (tIp == 1)
                        x2 = x2 - 9;
                    // * imprimimos el aï¿½o fiscal.        	         
                    cb.ShowTextAligned(0, heding[15], x2, y2, 0);
                    // The sequence number is placed 107 to the right of the end year, so it
                    // follows any shift applied to x2.
                    cb.ShowTextAligned(0, numerosecuenciaE + "", x2 + 107, y2, 0);

                    // *---------------------------------------------------------*
                    // * Final de imprimimos el mes fiscal.
                    // *---------------------------------------------------------*
                    cb.SetFontAndSize(STR_FONT_HELVETICA_BOLD, 9);
                    // The text block is closed before the ellipse because PDF path drawing is not
                    // allowed inside a text object. A new block is opened for the next header row.
                    cb.EndText();

                    float x0;
                    float y0;
                    x0 = (float)612;
                    y0 = (float)792;

                    // A white-filled ellipse is painted over part of the imported form. It is 57
                    // by 60 at (57, 689) for tIp 1 and 50 by 50 at (64, 684) otherwise. The fill
                    // is then set back to black for the text that follows.
                    if (tIp == 1)
                    {
                        x0 = (float)57;
                        y0 = (float)689;
                        cb.Ellipse(0 + x0, y0, 57 + x0, 60 + y0);
                        cb.SetColorFill(iTextSharp.text.Color.WHITE);
                        cb.Fill();
                        cb.Stroke();
                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                    }
                    else
                    {
                        x0 = (float)64;
                        y0 = (float)684;
                        cb.Ellipse(0 + x0, y0, 50 + x0, 50 + y0);
                        cb.SetColorFill(iTextSharp.text.Color.WHITE);
                        cb.Fill();
                        cb.Stroke();
                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                    }

                    // *---------------------------------------------------------*
                    // *  imprimimos el año, mes, ene y numero de quilatros.
                    // *---------------------------------------------------------*

                    x1 = x1 - 570;
                    // The second header row is at x1 = 612 - 570 = 42 and y1 = 792 - 135 = 657, or
                    // 660 for tIp 1.
                    y1 = y1 - 135;

                    cb.BeginText();
                    if (tIp == 1)
                        y1 = y1 + 3;

                    // Four header fields are joined with two spaces into a single string:
                    // heding[24], [23], [22] and [29]. heding[28] is printed separately at x 472.
                    cb.ShowTextAligned(0, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29], x1, y1, 0);
                    x1 = x1 + 430;
                    cb.ShowTextAligned(0, heding[28], x1, y1, 0);

                    // From here on, all body rows, subtotals and totals are drawn at 7.5 points
                    // until the font is changed for the notices.
                    cb.SetFontAndSize(STR_FONT_HELVETICA_BOLD, 7.5f);

                    // 12.10 + 7 gives a row step of 19.10 for every listed section.
                    y = y + 7;

                    // ym to ym4 and x17col are the fixed column positions shared by all five
                    // sections, and x17reno is the current row position. Field +1 goes in column
                    // ym, fields +3, +4, +6 and +7 in ym1 to ym4, and field +8 in x17col.
                    float ym = (float) 32;
                    float ym1 = (float) 247;
                    float ym2 = (float) 320;
                    float ym3 = (float) 405;
                    float ym4 = (float) 480;
                    if (tIp == 1)
                    {
                        x17reno = x17reno + 5;

                        ym1 = ym1 + 0;
                        ym2 = ym2 - 0;
                        ym3 = ym3 + 0;
                    }


                    long total17 = 0;


                    // Each section has a fixed starting row. The first starts at 530, or 535 for
                    // tIp 1. The later ones start at 440, 338 (345 for tIp 1), 250 and 152, each
                    // with a subtotal row below it.
                    x17reno = 530;
                    if (tIp == 1)
                        x17reno = x17reno + 5;


                    x17col = (float) 572;

                    // tama is the column where the "Ver Detalle 17" notice is placed when a
                    // section is too long to list.
                    tama = 30;

                    if (anejo171sola != null)
                    {
                        // Up to three matching records are listed inline. A fourth pushes the
                        // whole section to a detail page, which matches the count > 3 test that
                        // later calls anejo17.
                        if (contenedoranejos[1] < 4)
                        {
                            total17 = 0;
                            for (int anej = 0; anej < anejo171sola.Length; anej++)
                            {
                                if (anejo171sola[anej] == dt.DSP)
                                {
                                    int certificador = 0;

                                    if (contribullente == anejo171sola[anej + 12]) certificador++;

                                    if (numeroderecordenjklm == anejo171sola[anej + 11]) certificador++;

                                    if (anejoqueletocajklm == anejo171sola[anej + 13]) certificador++;

                                    if (certificador == 3)
                                    {

                                        // total17 sums the +6 field, the one printed in column
                                        // ym3, and is reset for each section. Each subtotal row
                                        // therefore shows the ym3 column total next to the x17col
                                        // column total held in total1.
                                        total17 = total17 + c.tranformacadealong(anejo171sola[anej + 6]);

                                        cb.ShowTextAligned(0, anejo171sola[1 + anej], ym, x17reno, 0);//Cedula                 
                                        cb.ShowTextAligned(2, anejo171sola[3 + anej], ym1, x17reno, 0);      // Nombre            
                                        cb.ShowTextAligned(2, anejo171sola[4 + anej], ym2, x17reno, 0);   // Pro           
                                        cb.ShowTextAligned(2, anejo171sola[6 + anej], ym3, x17reno, 0); // Seccion                
                                        cb.ShowTextAligned(2, anejo171sola[7 + anej], ym4, x17reno, 0);  // Ruta y Secuencia       
                                        cb.ShowTextAligned(2, anejo171sola[8 + anej], x17col, x17reno, 0);
                                        // With three rows, the first section prints at 530, 510.9
                                        // and 491.8, which stays above its subtotal row at 475.
                                        x17reno = x17reno - y;
                                    }
                                }
                            }
                            cb.ShowTextAligned(2, total17 + "", ym3, 475, 0);
                            cb.ShowTextAligned(2, total1[1] + "", x17col, 475, 0);
                        }
                        else
                        {
                            // With four or more records, only a notice and the section total are
                            // printed at the section's first row, and the total is repeated on the
                            // subtotal row. A total of zero still prints on the subtotal row but
                            // leaves the first row empty.
                            if (total1[1] > 0)
                                cb.ShowTextAligned(0, "Ver Detalle 17", (float) tama, x17reno, 0);
                            if (total1[1] > 0)
                                cb.ShowTextAligned(2, c.quitarcentabosSolamente(total1[1] + ""), x17col, x17reno, 0);
                            cb.ShowTextAligned(2, c.quitarcentabosSolamente(total1[1] + ""), x17col, 480, 0);
                        }
                    }

                    // Second section: three rows fall at 440, 420.9 and 401.8, above the subtotal
                    // row at 380.
                    x17reno = (float)440;

                    if (anejo172sola != null)
                    {
                        if (contenedoranejos[2] < 4)
                        {
                            total17 = 0;
                            for (int anej = 0; anej < anejo172sola.Length; anej++)
                            {
                                if (anejo172sola[anej] == dt.DSP)
                                {
                                    int certificador = 0;

                                    if (contribullente == anejo172sola[anej + 12]) certificador++;

                                    if (numeroderecordenjklm == anejo172sola[anej + 11]) certificador++;

                                    if (anejoqueletocajklm == anejo172sola[anej + 13]) certificador++;

                                    if (certificador == 3)
                                    {

                                        total17 = total17 + c.tranformacadealong(anejo172sola[anej + 6]);

                                        cb.ShowTextAligned(0, anejo172sola[1 + anej], ym, x17reno, 0); //Cedula                 
                                        cb.ShowTextAligned(2, anejo172sola[3 + anej], ym1, x17reno, 0); // Nombre            
                                        cb.ShowTextAligned(2, anejo172sola[4 + anej], ym2, x17reno, 0); // Pro           
                                        cb.ShowTextAligned(2, anejo172sola[6 + anej], ym3, x17reno, 0); // Seccion                
                                        cb.ShowTextAligned(2, anejo172sola[7 + anej], ym4, x17reno, 0); // Ruta y Secuencia       
                                        cb.ShowTextAligned(2, anejo172sola[8 + anej], x17col, x17reno, 0);
                                        x17reno = x17reno - y;
                                    }
                                }
                            }
                            // Subtotal row for the second section.
                            cb.ShowTextAligned(2, total17 + "", ym3, 380, 0);
                            cb.ShowTextAligned(2, total1[2] + "", x17col, 380, 0);
                        }
                        else
                        {
                            if (total1[2] > 0)
                                cb.ShowTextAligned(0, "Ver Detalle 17", (float) tama, x17reno, 0);
                            if (total1[2] > 0)
                                cb.ShowTextAligned(2, c.quitarcentabosSolamente(total1[2] + ""), x17col, x17reno, 0);
                            cb.ShowTextAligned(2, c.quitarcentabosSolamente(total1[2] + ""), x17col, 380, 0);
                        }
                    }

                    // Third section: with tIp 0, three rows end at 299.8, above the subtotal at
                    // 289. With tIp 1 they start 7 higher and end at 306.8.
                    x17reno = (float)338;
                    if (tIp == 1) x17reno = x17reno + 7;

                    if (anejo173sola != null)
                    {
                        if (contenedoranejos[3] < 4)
                        {
                            total17 = 0;
                            for (int anej = 0; anej < anejo173sola.Length; anej++)
                            {
                                if (anejo173sola[anej] == dt.DSP)
                                {
                                    int certificador = 0;

                                    if (contribullente == anejo173sola[anej + 12]) certificador++;

                                    if (numeroderecordenjklm == anejo173sola[anej + 11]) certificador++;

                                    if (anejoqueletocajklm == anejo173sola[anej + 13]) certificador++;

                                    if (certificador == 3)
                                    {

                                        total17 = total17 + c.tranformacadealong(anejo173sola[anej + 6]);

                                        cb.ShowTextAligned(0, anejo173sola[1 + anej], ym, x17reno, 0); //Cedula                 
                                        cb.ShowTextAligned(2, anejo173sola[3 + anej], ym1, x17reno, 0); // Nombre            
                                        cb.ShowTextAligned(2, anejo173sola[4 + anej], ym2, x17reno, 0); // Pro           
                                        cb.ShowTextAligned(2, anejo173sola[6 + anej], ym3, x17reno, 0); // Seccion                
                                        cb.ShowTextAligned(2, anejo173sola[7 + anej], ym4, x17reno, 0); // Ruta y Secuencia       
                                        cb.ShowTextAligned(2, anejo173sola[8 + anej], x17col, x17reno, 0);
                                        x17reno = x17reno - y;
                                    }
                                }
                            }
                            if (tIp == 1)
                            {
                                // The third section's subtotal row is at 289 whatever tIp is.
                                cb.ShowTextAligned(2, total17 + "", ym3, 289, 0);
                                cb.ShowTextAligned(2, total1[3] + "", x17col, 289, 0);
                            }
                            else
                            {
                                cb.ShowTextAligned(2, total17 + "", ym3, 289, 0);
                                cb.ShowTextAligned(2, total1[3] + "", x17col, 289, 0);
                            }
                        }
                        else
                        {
                            if (total1[3] > 0)
                                cb.ShowTextAligned(0, "Ver Detalle 17", (float) tama, x17reno, 0);
                            if (total1[3] > 0)
                                cb.ShowTextAligned(2, c.quitarcentabosSolamente(total1[3] + ""), x17col, x17reno, 0);
                            cb.ShowTextAligned(2, c.quitarcentabosSolamente(total1[3] + ""), x17col, 289, 0);
                        }
                    }
                    // Fourth section: three rows fall at 250, 230.9 and 211.8, above the subtotal
                    // at 195.
                    x17reno = 250;

                    if (anejo174sola != null)
                    {
                        if (contenedoranejos[4] < 4)
                        {
                            total17 = 0;
                            for (int anej = 0; anej < anejo174sola.Length; anej++)
                            {
                                if (anejo174sola[anej] == dt.DSP)
                                {
                                    int certificador = 0;

                                    if (contribullente == anejo174sola[anej + 12]) certificador++;

                                    if (numeroderecordenjklm == anejo174sola[anej + 11]) certificador++;

                                    if (anejoqueletocajklm == anejo174sola[anej + 13]) certificador++;

                                    if (certificador == 3)
                                    {
                                        total17 = total17 + c.tranformacadealong(anejo174sola[anej + 6]);

                                        cb.ShowTextAligned(0, anejo174sola[1 + anej], ym, x17reno, 0); //Cedula                 
                                        cb.ShowTextAligned(2, anejo174sola[3 + anej], ym1, x17reno, 0); // Nombre            
                                        cb.ShowTextAligned(2, anejo174sola[4 + anej], ym2, x17reno, 0); // Pro           
                                        cb.ShowTextAligned(2, anejo174sola[6 + anej], ym3, x17reno, 0); // Seccion                
                                        cb.ShowTextAligned(2, anejo174sola[7 + anej], ym4, x17reno, 0); // Ruta y Secuencia       
                                        cb.ShowTextAligned(2, anejo174sola[8 + anej], x17col, x17reno, 0);
                                        x17reno = x17reno - y;
                                    }
                                }
                            }
                            cb.ShowTextAligned(2, total17 + "", ym3, 195, 0);
                            cb.ShowTextAligned(2, total1[4] + "", x17col, 195, 0);
                        }
                        else
                        {
                            if (total1[4] > 0)
                                cb.ShowTextAligned(0, "Ver Detalle 17", (float) tama, x17reno, 0);
                            if (total1[4] > 0)
                                cb.ShowTextAligned(2, c.quitarcentabosSolamente(total1[4] + ""), x17col, x17reno, 0);
                            cb.ShowTextAligned(2, c.quitarcentabosSolamente(total1[4] + ""), x17col, 195, 0);
                        }
                    }

                    // Fifth section: three rows fall at 152, 132.9 and 113.8, above the subtotal
                    // at 95.
                    x17reno =  152;

                    if (anejo175sola != null)
                    {
                       
                            // Same three-row limit as the other sections. anejo18 is 0 here, so
                            // only the record count decides.
                            if (contenedoranejos[5] < 4 && anejo18 == 0)
                            {
                           
                            total17 = 0;
                            for (int anej = 0; anej < anejo175sola.Length; anej++)
                            {
                                if (anejo175sola[anej] == dt.DSP)
                                {
                                    int certificador = 0;

                                    if (contribullente == anejo175sola[anej + 12]) certificador++;

                                    if (numeroderecordenjklm == anejo175sola[anej + 11]) certificador++;

                                    if (anejoqueletocajklm == anejo175sola[anej + 13]) certificador++;

                                    if (certificador == 3)
                                    {

                                        total17 = total17 + c.tranformacadealong(anejo175sola[anej + 6]);

                                        cb.ShowTextAligned(0, anejo175sola[1 + anej], ym, x17reno, 0); //Cedula                 
                                        cb.ShowTextAligned(2, anejo175sola[3 + anej], ym1, x17reno, 0); // Nombre            
                                        cb.ShowTextAligned(2, anejo175sola[4 + anej], ym2, x17reno, 0); // Pro           
                                        cb.ShowTextAligned(2, anejo175sola[6 + anej], ym3, x17reno, 0); // Seccion                
                                        cb.ShowTextAligned(2, anejo175sola[7 + anej], ym4, x17reno, 0); // Ruta y Secuencia       
                                        cb.ShowTextAligned(2, anejo175sola[8 + anej], x17col, x17reno, 0);
                                        x17reno = x17reno - y;
                                    }
                                }
                            }
                            cb.ShowTextAligned(2, total17 + "", ym3, 95, 0);
                            cb.ShowTextAligned(2, total1[5] + "", x17col, 95, 0);
                        }
                        else
                        {
                            if (total1[5] > 0)
                                cb.ShowTextAligned(0, "Ver Detalle 17", (float) tama, x17reno, 0);
                            if (total1[5] > 0)
                                cb.ShowTextAligned(2, c.quitarcentabosSolamente(total1[5] + ""), x17col, x17reno, 0);
                            cb.ShowTextAligned(2, c.quitarcentabosSolamente(total1[5] + ""), x17col, 95, 0);
                        }
                    }
                    // Row 74 holds the sixth array's two amounts: total1[6] at x17col - 176 = 396
                    // and total1[7] in the x17col column.
                    x17reno = 74;

                    if (tIp == 1)
                        ym = ym - 95;

                    cb.ShowTextAligned(2, total1[6] + "", x17col - 176, x17reno, 0);

                    if (tIp == 1)
                        ym = ym + 95;

                    cb.ShowTextAligned(2, total1[7] + "", x17col, x17reno, 0);

                    // The grand total goes 1.3 row steps lower, at 74 - 19.1 × 1.3 ≈ 49.2.
                    x17reno = x17reno - y * 1.30f;
                    total17 = total1[1];
                    total17 = total17 + total1[2];
                    total17 = total17 + total1[3];
                    total17 = total17 + total1[4];
                    total17 = total17 + total1[5];
                    // The grand total is total1[1] to total1[5] plus total1[7]; total1[6] is not
                    // included. For example, section totals 100, 200, 0, 0 and 50 with total1[7] =
                    // 25 print 375, whatever total1[6] holds.
                    total17 = total17 + total1[7];
                    cb.ShowTextAligned(2, total17 + "", x17col, x17reno, 0);

                    cb.SetFontAndSize(STR_FONT_HELVETICA_BOLD, 6);

                    // Only EfileConfirmado == 2 prints the filing notice. It passes 90 as the last
                    // argument and adds the confirmation number near the bottom left at (40, 6).
                    if (ef.EfileConfirmado == 2)
                    {
                        cb.SetFontAndSize(STR_FONT_UNI, 17);
                        cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE",
                            300, 652, 90);

                        cb.SetFontAndSize(STR_FONT_UNI, 10);
                        cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 40,
                            6, 0);
                    }

                    // When datasalidasyactivado is false, five draft lines are printed at heights
                    // 110, 262, 362, 510 and 662.
                    if (!datasalidasyactivado)
                    {
                        cb.SetFontAndSize(STR_FONT_HELVETICA_BOLD, 15);


                        cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500,
                            heightpagina - 652, 0);

                        cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500,
                            heightpagina - 500, 0);

                        cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500,
                            heightpagina - 400, 0);

                        cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500,
                            heightpagina - 252, 0);

                        cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500,
                            heightpagina - 100, 0);
                    }
                    // Borrador adds its own set of five lines at 140, 282, 382, 530 and 682. These
                    // print in addition to any set above.
                    if (Borrador)
                    {
                        cb.SetFontAndSize(STR_FONT_HELVETICA_BOLD, 15);
                        cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500,
                            heightpagina - 622, 0);

                        cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500,
                            heightpagina - 480, 0);

                        cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500,
                            heightpagina - 380, 0);

                        cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500,
                            heightpagina - 232, 0);

                        cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500,
                            heightpagina - 80, 0);
                    }

                    // This notice applies only when the first draft set was skipped and
                    // EfileConfirmado is 0. It uses the same five heights as that set, so the two
                    // never appear together.
                    if (datasalidasyactivado && ef.EfileConfirmado == 0)
                    {
                        cb.SetFontAndSize(STR_FONT_HELVETICA_BOLD, 15);
                        cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500,
                            heightpagina - 652, 0);

                        cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500,
                            heightpagina - 500, 0);

                        cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500,
                            heightpagina - 400, 0);

                        cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500,
                            heightpagina - 252, 0);

                        cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500,
                            heightpagina - 100, 0);
                    }

                    // The text block is closed before anejo17 runs, since that method starts new
                    // pages through the same content byte.
                    cb.EndText();


                    // *-------------------------*
                    // * anejo 17 de la forma rc. 
                    // *-------------------------*                         

                    int variables = 3;
                    // The threshold matches the three-row limit used when drawing. With
                    // anejo18manda true it would drop to 0, and every section with any match would
                    // get a detail page.
                    if (anejo18manda == true) variables = 0;

                    // Detail pages are added in section order 1 to 5, each with its own array and
                    // label. The returned document replaces the local one, so later calls and the
                    // return value use it.
                    if (contenedoranejos[1] > variables)
                        document = anejo17(heding, document, cb, ef, writer, tIp, contribullente, numeroderecordenjklm, anejoqueletocajklm, psize,anejo171sola, "1",numerosecuenciaE);

                    if (contenedoranejos[2] > variables)
                        document = anejo17(heding, document, cb, ef, writer, tIp, contribullente, numeroderecordenjklm, anejoqueletocajklm, psize,anejo172sola, "2",numerosecuenciaE);

                    if (contenedoranejos[3] > variables)
                        document = anejo17(heding, document, cb, ef, writer, tIp, contribullente, numeroderecordenjklm, anejoqueletocajklm, psize,anejo173sola, "3",numerosecuenciaE);

                    if (contenedoranejos[4] > variables)
                        document = anejo17(heding, document, cb, ef, writer, tIp, contribullente, numeroderecordenjklm, anejoqueletocajklm, psize,anejo174sola, "4",numerosecuenciaE);

                    if (contenedoranejos[5] > variables)
                        document = anejo17(heding, document, cb, ef, writer, tIp, contribullente, numeroderecordenjklm, anejoqueletocajklm, psize,anejo175sola, "5",numerosecuenciaE);



                    // *-------------------------*
                    // * Final del anejo 17. 
                    // *-------------------------*


                    document.SetPageSize(psize);
                }


                // Returns the document for the caller to continue with.
                return document;
            }
            catch (Exception ex)
            {
                // Any failure, such as a record too short for its offsets, is reported through
                // c.trampa with code 1. The same document is returned with whatever had already
                // been drawn on the page.
                c.trampa(1, ex.Message + ".errror  creando d1");
                return document;
            }
        }
        
    }
}
