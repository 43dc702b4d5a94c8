/*
 * Stamps data onto template pages copied from a PDF reader through one shared PdfContentByte. Each
 * method starts a new document page and lays a reader page at the origin. It then writes header
 * fields from heding, a name line, check boxes, rows from a flat string array and a total at fixed
 * points. In that array each slot equal to dt.DSP opens a record, and the slots after it hold a
 * text, amounts, a type code and an owner code. The class fields basio, datasalidasyactivado and
 * Borrador, together with ef.EfileConfirmado, decide whether filer data is written and which
 * watermark text is drawn. Exceptions go to c.trampa, and the document comes back with whatever
 * was already drawn.
 */
using System;
using TributaLib;
using iTextSharp.text;
using iTextSharp.text.pdf;

namespace GarveMex
{
    public partial class ClassFormalargNew
    {
        #region formato inicial de  inmuebles
        /// <summary>
        /// Draws one annex page from template page 22, but only when datas2j1 is not null; with a
        /// null array no page is added and the document is returned as given. Rows come from
        /// records whose owner slot matches aquienletoc. Each such record with a non-empty sixth
        /// slot replaces aquien, so the last one decides which owner box is marked. tipodep-style
        /// code tipodejklm picks one of five boxes, and cntidaddeanejos is written beside the
        /// chosen box.
        /// </summary>
        public Document anejo26(string[] heding, Document document, PdfContentByte cb, automlib.Efiledataextra ef, iTextSharp.text.pdf.PdfWriter writer, iTextSharp.text.pdf.PdfReader reader, int tIp, string tipodejklm, string aquienletoc, string[] datas2j1, string aquien, string cntidaddeanejos)
        {

        
            try
            {
                string[] split2j = datas2j1;
                // A null array means no annex data, so the whole page, watermarks included, is
                // skipped.
                if (split2j != null)
                {
                    float gj = 20;
                    float fj = 780;
                    float wj = 20;
                    float hj = 780;
                    float wh = 9;
                    float height = 780;
                    float wtf = 20;
                    
                    BaseFont bfBold2j = BaseFont.CreateFont("Helvetica-Bold", "Cp1252", false);
                    float[] xj = new float[12];
                    BaseFont.CreateFont("Courier", "Cp1252", false);
                    BaseFont.CreateFont("Courier-Bold", "Cp1252", false);

                     gj = 20;
                     fj = 780;
                     wj = 20;
                     hj = 780;
                     wh = 9;
                     height = 780;
                     wtf = 20;

                    
                    // The new page must exist before AddTemplate, because the template and all
                    // later text are drawn on the current page of the writer.
                    document.NewPage();
                    // Imported page numbers start at 1; a template PDF with fewer than 22 pages
                    // makes this throw, and the catch returns the document without the page
                    // content.
                    PdfImportedPage page2j = writer.GetImportedPage(reader, 22);
                    cb.AddTemplate(page2j, 0, 0);
                    float gg1j = 33;
                    float fb1j = 682;
                    // Paints a white circle from (33,682) to (96,745), covering that area of the
                    // template before any text is written.
                    cb.Ellipse(0f + gg1j, 0f + fb1j, 63f + gg1j, 63f + fb1j);
                    cb.SetColorFill(Color.WHITE);
                    cb.Fill();
                    cb.Stroke();
                    cb.SetColorFill(Color.BLACK);
                    // All text below is shown in blue, the fill colour in effect when the strings
                    // are drawn.
                    cb.SetColorFill(Color.BLUE);
                    height = 670;
                    wtf = 203;
                    cb.BeginText();
                    cb.SetFontAndSize(bfBold2j, 6);
                    // When basio is true none of the filer's header, rows, totals or boxes are
                    // written; only the template and the watermarks appear, and the text block
                    // opened above stays open until the final EndText.
                    if (basio != true)
                    {
                        if (tIp == 1) { height += 0; }
                        if (tIp == 1) { wtf += 0; }
                        string prr1j = "";
                        // Header fields run left to right on y=670 from x=203, advancing by fixed
                        // widths, so they land at x=203, 278, 326, 406, 460 and 525.
                        cb.ShowTextAligned(0, heding[12], wtf, height, 0);
                        wtf += 75;
                        if (tIp == 1) { wtf -= 0; }
                        prr1j = "enero";
                        prr1j = heding[13];
                        if (basio == true) { prr1j = ""; }
                        cb.ShowTextAligned(0, prr1j, wtf, height, 0);
                        wtf += 48;
                        cb.ShowTextAligned(0, heding[14], wtf, height, 0);
                        wtf += 80;
                        cb.ShowTextAligned(0, heding[21], wtf, height, 0);
                        wtf += 54;
                        prr1j = "diciembre";
                        // The period end is the month name "diciembre" unless heding[38] is "1",
                        // in which case heding[16] is written instead.
                        if (heding[38] == "1") { prr1j = heding[16]; }
                        if (basio == true) { prr1j = ""; }
                        cb.ShowTextAligned(0, prr1j, wtf, height, 0);
                        wtf += 65;
                        if (tIp == 1) { wtf -= 0; }
                        cb.ShowTextAligned(0, heding[15], wtf, height, 0);
                        cb.SetFontAndSize(bfBold2j, 9);
                        // Closing the header block here and opening a new one at the name line
                        // keeps BeginText and EndText paired; the second block is closed by the
                        // EndText at the end.
                        cb.EndText();

                        fj = 180;
                        hj = 644;
                        cb.BeginText();
                        if (tIp == 1)
                        {
                            hj += 0;
                        }
                        // The name line joins four heding parts with two spaces at (180,644), and
                        // heding[28] goes 20 points lower and 5 points further left.
                        cb.ShowTextAligned(0, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29], fj, hj, 0);
                        hj -= 20;
                        cb.ShowTextAligned(0, heding[28], fj - 5, hj, 0);
                        // Column positions: x=110 for the record text and x=491 and x=575 for the
                        // two amount slots.
                        xj[0] = 110;
                        xj[1] = 195;
                        xj[2] = 275;
                        xj[3] = 370;
                        xj[4] = 491;
                        xj[5] = 575;
                       
                        // add[0] and add[1] hold the running sums of the two amount columns
                        // written as totals further down.
                        long[] add = new long[10];
                        cb.SetFontAndSize(bfBold2j, 7);

                        // Rows start at y=452 and step down by 14.5 points, so the tenth matching
                        // row sits at 452-9*14.5=321.5.
                        fb1j = 452;
                        wh = 14.5f;
                        for (int i = 0; i < split2j.Length; i++)
                        {
                            // A dt.DSP slot opens a record: +1 goes in the text column, +2 and +3
                            // in the amount columns, and +4 is compared with aquienletoc. A marker
                            // within five slots of the array end makes these reads throw, and the
                            // catch then returns the document as drawn so far.
                            if (dt.DSP == split2j[i])
                            {
                                if (aquienletoc == split2j[i + 4])
                                {
                                    cb.ShowTextAligned(0, split2j[i + 1], xj[0], fb1j, 0);
                                    cb.ShowTextAligned(2, split2j[i + 2], xj[4], fb1j, 0);
                                    cb.ShowTextAligned(2, split2j[i + 3], xj[5], fb1j, 0);
                                    if (split2j[i + 5] != "") { aquien = split2j[i + 5]; }
                                    // Both amount slots pass through c.tranformacadealong before
                                    // being added, and these long sums are what the totals show.
                                    add[0] = add[0] + c.tranformacadealong(split2j[i + 2]);
                                    add[1] = add[1] + c.tranformacadealong(split2j[i + 3]);
                                    fb1j = fb1j - wh;
                                }
                            }
                        }

                        // Totals sit at the fixed y=57 under the two amount columns and are
                        // formatted by c.FormatNumeroComayCent with 8 as its second argument.
                        fb1j = 57;
                        cb.ShowTextAligned(2, c.FormatNumeroComayCent(add[0].ToString(), 8), xj[4], fb1j, 0);
                        cb.ShowTextAligned(2, c.FormatNumeroComayCent(add[1].ToString(), 8), xj[5], fb1j, 0);
                        //aquien
                        gj = 139;
                        fb1j = 604;
                        // wh becomes 14.5+6.5=21, the spacing unit for the type boxes below.
                        wh += 6.5f;
                        if (tIp == 1) { fb1j += 0; }
                        // Owner box: "1" marks x=137 and "2" marks x=247, both at y=602; any other
                        // value marks nothing.
                        if (aquien == "1") { cb.ShowTextAligned(2, "X", gj - 2, fb1j - 2, 0); }
                        gj = gj + 110;
                        if (aquien == "2") { cb.ShowTextAligned(2, "X", gj - 2, fb1j - 2, 0); }
                        gj = gj + 86;
               // The type boxes share x=61. With wh=21 the boxes for "1" to "5" fall at
               // y=604-39.9=564.1, then 551.5, 538.9, 524.2 and 509.5. The chosen box also gets
               // cntidaddeanejos at x=333 on the same line.
               gj= 61; fb1j = fb1j - wh * 1.9f;
                        if (tipodejklm == "1") { cb.ShowTextAligned(2, "X", gj, fb1j, 0); cb.ShowTextAligned(2, cntidaddeanejos, 333, fb1j, 0); }
                        fb1j = fb1j - wh * .6f;
                        if (tipodejklm == "2") { cb.ShowTextAligned(2, "X", gj, fb1j, 0); cb.ShowTextAligned(2, cntidaddeanejos, 333, fb1j, 0); }
                        fb1j = fb1j - wh * .6f;
                        if (tipodejklm == "3") { cb.ShowTextAligned(2, "X", gj, fb1j, 0); cb.ShowTextAligned(2, cntidaddeanejos, 333, fb1j, 0); }
                        fb1j = fb1j - wh * .7f;
                        if (tipodejklm == "4") { cb.ShowTextAligned(2, "X", gj, fb1j, 0); cb.ShowTextAligned(2, cntidaddeanejos, 333, fb1j, 0); }
                        fb1j = fb1j - wh * .7f;
                        if (tipodejklm == "5") { cb.ShowTextAligned(2, "X", gj, fb1j, 0); cb.ShowTextAligned(2, cntidaddeanejos, 333, fb1j, 0); }

                    }

                    if (tIp != 1) { cb.SetFontAndSize(bfBold2j, 6); }

                    // EfileConfirmado 2 adds a 17-point stamp turned 90 degrees at x=150 and the
                    // confirmation number at (40,35).
                    if (ef.EfileConfirmado == 2)
                    {
                        cb.SetFontAndSize(bfBold2j, 17);
                        cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 150, 652, 90);
                        cb.SetFontAndSize(bfBold2j, 7);
                        cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 40, 35, 0);
                    }
                    // With datasalidasyactivado false, five plain draft lines are drawn at x=500,
                    // y=652, 500, 400, 252 and 100. With it true and EfileConfirmado 0, the same
                    // rows say electronic filing is still required. With it true and
                    // EfileConfirmado 1, neither set is drawn.
                    if (datasalidasyactivado != true)
                    {
                        cb.SetFontAndSize(bfBold2j, 15);
                        cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 652, 0);
                        cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 500, 0);
                        cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 400, 0);
                        cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 252, 0);
                        cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 100, 0);
                    }
                    if (datasalidasyactivado == true && ef.EfileConfirmado == 0)
                    {
                        cb.SetFontAndSize(bfBold2j, 15);
                        cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 652, 0);
                        cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 500, 0);
                        cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 400, 0);
                        cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 252, 0);
                        cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 100, 0);
                    }

                    // Closes the text block opened either before the header or at the name line,
                    // depending on basio.
                    cb.EndText();
                }

            }
            catch (Exception f)
            {
                // Any exception, such as an index past the end of datas2j1 or heding, is passed to
                // c.trampa. The document is then returned, and whatever was drawn before the throw
                // stays on the page.
                c.trampa(1, f.Message + ".errror  creando d1");
                return document;
            }
            return document;
        }

        public Document anejo27(string[] heding, Document document, PdfContentByte cb, automlib.Efiledataextra ef, iTextSharp.text.pdf.PdfWriter writer, iTextSharp.text.pdf.PdfReader reader, int tIp, string tipodejklm, string aquienletoc, string[] datas2j1, string aquien, string cntidaddeanejos)
        {

            try
            {
                string[] split2j = new string[100];
                split2j = datas2j1;
              
            }
            catch (Exception f)
            {
                c.trampa(1, f.Message + ".errror  creando d1");
                return document;
            }
            return document;
        }
        #endregion
        /// <summary>
        /// Builds annex pages from template page 26 for records whose owner slot equals aquien.
        /// For tipodep "3" or "4", a page is made only when some record also has that type in slot
        /// +3; for other values the owner match is enough. The rows listed are filtered the same
        /// way.
        /// </summary>
        private Document anejo33(string[] heding, Document document, PdfContentByte cb, automlib.Efiledataextra ef, iTextSharp.text.pdf.PdfWriter writer, iTextSharp.text.pdf.PdfReader reader, int tIp, string tipodep, string[] datas2g, string aquien)
        {
            // hasdata turns true on the first matching record and alone decides whether a page is
            // added; counting is the number of matching records.
            bool hasdata = false;
            try
            {
                
                Int32 counting=0;
                Int32 cc=0;
                // Index where the next page resumes the scan, past the last row drawn.
                Int32 desde=0;
                if (datas2g != null)
                {
                    // Slots +3 and +4 after each marker are read without a length check, so a
                    // marker near the array end throws into the catch before any page is added.
                    for (int x = 0; x < datas2g.Length; x++)
                    {
                        if (datas2g[x] == dt.DSP)
                        {
                            if ( tipodep == "3" || tipodep == "4")
                            {
                                if (datas2g[x + 4] == aquien && datas2g[x + 3] == tipodep)
                                {
                                    hasdata = true;
                                    counting++;
                                }
                            }
                          else  if (datas2g[x + 4] == aquien)
                            {
                                hasdata = true;
                                counting++;
                            }
                        }
                    }

                }
                if (hasdata)
                {
                    bool regenerate = true;
                    do
                    {
                        regenerate = false;
                        int i = 0;
                       
                        float gq1 = 20;
                        float fq1 = 780;
                        float wq1 = 20;
                        float hq1 = 780;
                        float wh = 11;
                        float height = 780;
                        float wtf = 20;
                        BaseFont bfBold1q = BaseFont.CreateFont("Helvetica-Bold", "Cp1252", false);
                        float[] xq1 = new float[12];
                        BaseFont.CreateFont("Courier", "Cp1252", false);
                        BaseFont.CreateFont("Courier-Bold", "Cp1252", false);

                        Int32 nu = 26;
                        iTextSharp.text.Rectangle psize = reader.GetPageSize(nu);
                        // The page size comes from template page 26 and is set before NewPage,
                        // because SetPageSize only applies to pages started after it.
                        document.SetPageSize(psize);
                        document.NewPage();
                        PdfImportedPage page1q = writer.GetImportedPage(reader, nu);
                        cb.AddTemplate(page1q, 0, 0);

                       
                        cb.BeginText();

                        cb.SetFontAndSize(bfBold1q, 6);
                        cb.SetColorFill(Color.BLUE);
                        fq1 = 687;
                        wq1 = 205;
                        // With tIp 1 the header fields land at x=221, 262, 310, 400, 447 and 505;
                        // otherwise at 205, 253, 315, 399, 446 and 504, where the period end is
                        // drawn 3 points left of the running position.
                        if (tIp == 1) { wq1 = wq1 + 16; }
                        string prr3j = "";
                        cb.ShowTextAligned(0, heding[12], wq1, fq1, 0);
                        wq1 += 48;
                        if (tIp == 1) { wq1 = wq1 - 7; }
                        prr3j = "enero";
                        prr3j = heding[13];
                        // Here basio only blanks the two period fields; heding[12], [14], [21] and
                        // [15] are still written, unlike anejo26, where basio skips the whole
                        // header.
                        if (basio == true) { prr3j = ""; }
                        cb.ShowTextAligned(0, prr3j, wq1, fq1, 0);
                        wq1 += 62;
                        if (tIp == 1) { wq1 = wq1 - 14; }
                        cb.ShowTextAligned(0, heding[14], wq1, fq1, 0);
                        wq1 += 84;
                        if (tIp == 1) { wq1 = wq1 + 6; }
                        cb.ShowTextAligned(0, heding[21], wq1, fq1, 0);
                        wq1 += 50;
                        prr3j = "diciembre";
                        if (heding[38] == "1") { prr3j = heding[16]; }
                        if (basio == true) { prr3j = ""; }
                        cb.ShowTextAligned(0, prr3j, wq1 - 3, fq1, 0);
                        wq1 += 55;
                       
                        cb.ShowTextAligned(0, heding[15], wq1, fq1, 0);
                        cb.SetFontAndSize(bfBold1q, 9);
                        fq1 = 190;
                        hq1 = 670;
                        // With basio true the name, boxes, rows and total are skipped, leaving the
                        // template, header and watermarks.
                        if (basio != true)
                        {
                            cb.ShowTextAligned(0, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29], fq1, hq1, 0);
                            hq1 -= 20;
                            cb.ShowTextAligned(0, heding[28], fq1, hq1, 0);
                            cb.SetFontAndSize(bfBold1q, 8);
                            hq1 = 624;
                            fq1 = 134;
                            // Owner boxes lie on y=624 at x=134, 231 and 307 for "1", "2" and "3".
                            if (aquien == "1") { cb.ShowTextAligned(0, "X", fq1, hq1, 0); }
                            if (aquien == "2") { cb.ShowTextAligned(0, "X", fq1 + 97, hq1, 0); }
                            if (aquien == "3") { cb.ShowTextAligned(0, "X", fq1 + 173, hq1, 0); }
                            hq1 -= 39;
                            fq1 = 66;
                            // Type boxes lie at x=66 and y=585, 574, 559 and 546 for tipodep "1"
                            // to "4".
                            if (tipodep == "1") { cb.ShowTextAligned(0, "X", fq1, hq1, 0); }
                            hq1-=11;
                            if (tipodep == "2") { cb.ShowTextAligned(0, "X", fq1, hq1, 0); }
                            hq1-=15;
                            if (tipodep == "3") { cb.ShowTextAligned(0, "X", fq1, hq1, 0); }
                            hq1-=13;
                            if (tipodep == "4") { cb.ShowTextAligned(0, "X", fq1, hq1, 0); }
                            wh = 12;
                            cb.SetFontAndSize(bfBold1q, 7);
                            // Rows begin at y=512, 12 points apart, and i caps them at 25, so the
                            // last row sits at 512-24*12=224, just above the total at 212.
                            hq1 = 512;

                            float[] xq = new float[10];
                            xq[0] = 79; xq[1] = 575;
                            long add = 0;
                            
                           
                            if (datas2g != null)
                            {
                              
                                for (int x = desde; x < datas2g.Length; x++)
                                {
                                    // Up to 25 matching records are drawn per page; i and cc
                                    // count the rows drawn on the page and in all, and cc is later
                                    // compared with counting.
                                    if (i < 25 && datas2g[x] == dt.DSP)
                                    {
                                        if (datas2g.Length >= x + 3)
                                        {
                                            // For tipodep "3" or "4" a row must also have that
                                            // type, the same test used when counting.
                                            if (aquien == datas2g[x + 4] && (tipodep != "3" && tipodep != "4" || tipodep == datas2g[x + 3]))
                                            {
                                                i = i + 1;
                                                cc++;
                                                desde = x + 1;
                                                cb.ShowTextAligned(0, datas2g[x + 1], xq[0], hq1, 0);
                                                cb.ShowTextAligned(2, datas2g[x + 2], xq[1], hq1, 0);
                                                // Slot +2 is drawn in the right column at x=575 and
                                                // added to the running total through
                                                // c.tranformacadealong.
                                                add = add + c.tranformacadealong(datas2g[x + 2]);
                                                hq1 = hq1 - wh;
                                            }
                                        }
                                    }
                                }
                            }
                            // cc falls below counting only when the 25-row cap cut records off,
                            // since rows here need the same match that counting required.
                            if (cc < counting)
                            {
                                regenerate = true;
                             }
                            else if(cc>=counting)
                            {
                                regenerate = false;
                            }
                            hq1 = 212;
                            // The total is written as the plain long from ToString, without the
                            // formatting used for totals in anejo26.
                            cb.ShowTextAligned(2,add.ToString(), xq[1], hq1, 0);
                            

                        }

                        cb.SetFontAndSize(bfBold1q, 6);
                        // A confirmed filing gets the rotated stamp at x=300 and the confirmation
                        // number at (40,20).
                        if (ef.EfileConfirmado == 2)
                        {
                            cb.SetFontAndSize(bfBold1q, 17);
                            cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 300, 652, 90);
                            cb.SetFontAndSize(bfBold1q, 7);
                            cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 40, 20, 0);

                        }
                        if (datasalidasyactivado != true)
                        {
                            cb.SetFontAndSize(bfBold1q, 15);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 652, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 500, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 400, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 252, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 100, 0);
                        }
                        // Borrador true adds a second set of draft lines at y=622, 480, 380, 232
                        // and 80, regardless of the other watermark tests, so both sets can appear
                        // together.
                        if (Borrador == true)
                        {
                            cb.SetFontAndSize(bfBold1q, 15);
                            cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 622, 0);
                            cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 480, 0);
                            cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 380, 0);
                            cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 232, 0);
                            cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 80, 0);
                        }
                        if (datasalidasyactivado == true && ef.EfileConfirmado == 0)
                        {
                            cb.SetFontAndSize(bfBold1q, 15);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 652, 0);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 500, 0);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 400, 0);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 252, 0);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 100, 0);
                        }
                        cb.EndText();
                    } while (regenerate == true);

                }

            }
            catch (Exception f)
            {
                // Exceptions go to c.trampa and the document is returned; a page already started
                // keeps what was drawn on it.
                c.trampa(1, f.Message + ".errror  creando d1");
                return document;
            }
            return document;
        }
        /// <summary>
        /// Draws the same page as anejo33 for owner contribOconyoeOambos, but only tipodep "3" or
        /// "4" can produce a page. Each listed row must match both owner and type, so counting and
        /// cc count the same kind of record.
        /// </summary>
        private Document anejo33R1(string[] heding, Document document, PdfContentByte cb, automlib.Efiledataextra ef, iTextSharp.text.pdf.PdfWriter writer, iTextSharp.text.pdf.PdfReader reader, int tIp, string tipodep, string[] datas2g, string contribOconyoeOambos)
        {
            bool hasdata = false;
            try
            {

                Int32 counting = 0;
                Int32 cc = 0;
                // Index where the next page resumes the scan, past the last row drawn.
                Int32 desde = 0;
                if (datas2g != null)
                {
                    for (int x = 0; x < datas2g.Length; x++)
                    {
                        if (datas2g[x] == dt.DSP)
                        {
                            // For any other tipodep, counting stays zero and hasdata stays false,
                            // so no page is added.
                            if (tipodep == "3" || tipodep == "4")
                            {
                                if (datas2g[x + 4] == contribOconyoeOambos && datas2g[x + 3] == tipodep)
                                {
                                    hasdata = true;
                                    counting++;
                                }
                            }
                        }
                    }

                }
                if (hasdata)
                {
                    bool regenerate = true;
                    do
                    {
                        regenerate = false;
                        int i = 0;

                        float gq1 = 20;
                        float fq1 = 780;
                        float wq1 = 20;
                        float hq1 = 780;
                        float wh = 11;
                        float height = 780;
                        float wtf = 20;
                        BaseFont bfBold1q = BaseFont.CreateFont("Helvetica-Bold", "Cp1252", false);
                        float[] xq1 = new float[12];
                        BaseFont.CreateFont("Courier", "Cp1252", false);
                        BaseFont.CreateFont("Courier-Bold", "Cp1252", false);

                        Int32 nu = 26;
                        iTextSharp.text.Rectangle psize = reader.GetPageSize(nu);
                        document.SetPageSize(psize);
                        document.NewPage();
                        PdfImportedPage page1q = writer.GetImportedPage(reader, nu);
                        cb.AddTemplate(page1q, 0, 0);


                        cb.BeginText();

                        cb.SetFontAndSize(bfBold1q, 6);
                        cb.SetColorFill(Color.BLUE);
                        fq1 = 687;
                        wq1 = 205;
                        if (tIp == 1) { wq1 = wq1 + 16; }
                        string prr3j = "";
                        cb.ShowTextAligned(0, heding[12], wq1, fq1, 0);
                        wq1 += 48;
                        if (tIp == 1) { wq1 = wq1 - 7; }
                        prr3j = "enero";
                        prr3j = heding[13];
                        // As in anejo33, basio only blanks the period fields; the other header
                        // fields are always written once a page exists.
                        if (basio == true) { prr3j = ""; }
                        cb.ShowTextAligned(0, prr3j, wq1, fq1, 0);
                        wq1 += 62;
                        if (tIp == 1) { wq1 = wq1 - 14; }
                        cb.ShowTextAligned(0, heding[14], wq1, fq1, 0);
                        wq1 += 84;
                        if (tIp == 1) { wq1 = wq1 + 6; }
                        cb.ShowTextAligned(0, heding[21], wq1, fq1, 0);
                        wq1 += 50;
                        prr3j = "diciembre";
                        if (heding[38] == "1") { prr3j = heding[16]; }
                        if (basio == true) { prr3j = ""; }
                        cb.ShowTextAligned(0, prr3j, wq1 - 3, fq1, 0);
                        wq1 += 55;

                        cb.ShowTextAligned(0, heding[15], wq1, fq1, 0);
                        cb.SetFontAndSize(bfBold1q, 9);
                        fq1 = 190;
                        hq1 = 670;
                        if (basio != true)
                        {
                            cb.ShowTextAligned(0, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29], fq1, hq1, 0);
                            hq1 -= 20;
                            cb.ShowTextAligned(0, heding[28], fq1, hq1, 0);
                            cb.SetFontAndSize(bfBold1q, 8);
                            hq1 = 624;
                            fq1 = 134;
                            if (contribOconyoeOambos == "1") { cb.ShowTextAligned(0, "X", fq1, hq1, 0); }
                            if (contribOconyoeOambos == "2") { cb.ShowTextAligned(0, "X", fq1 + 97, hq1, 0); }
                            if (contribOconyoeOambos == "3") { cb.ShowTextAligned(0, "X", fq1 + 173, hq1, 0); }
                            // The offsets of the first two type rows are still subtracted without
                            // drawing, so the "3" and "4" boxes land at y=559 and 546, the same
                            // places as in anejo33.
                            hq1 -= 39;
                            fq1 = 66;
                            hq1 -= 11;
                            hq1 -= 15;
                            if (tipodep == "3") { cb.ShowTextAligned(0, "X", fq1, hq1, 0); }
                            hq1 -= 13;
                            if (tipodep == "4") { cb.ShowTextAligned(0, "X", fq1, hq1, 0); }
                            wh = 12;
                            cb.SetFontAndSize(bfBold1q, 7);
                            hq1 = 512;

                            float[] xq = new float[10];
                            xq[0] = 79; xq[1] = 575;
                            long add = 0;


                            if (datas2g != null)
                            {

                                for (int x = desde; x < datas2g.Length; x++)
                                {
                                    if (i < 25 && datas2g[x] == dt.DSP)
                                    {
                                        if (datas2g.Length >= x + 3)
                                        {
                                            if (contribOconyoeOambos == datas2g[x + 4])
                                            {
                                                // A row appears only when slot +3 equals tipodep,
                                                // the same test used when counting.
                                                if (tipodep == datas2g[x + 3])
                                                {
                                                    i = i + 1;
                                                    cc++;
                                                    desde = x + 1;
                                                    cb.ShowTextAligned(0, datas2g[x + 1], xq[0], hq1, 0);
                                                    cb.ShowTextAligned(2, datas2g[x + 2], xq[1], hq1, 0);
                                                    add = add + c.tranformacadealong(datas2g[x + 2]);
                                                    hq1 = hq1 - wh;
                                                }

                                            }
                                        }
                                    }
                                }
                            }
                            // Because rows and counting use the same filter, cc falls below
                            // counting only when the 25-row cap dropped records.
                            if (cc < counting)
                            {
                                regenerate = true;
                            }
                            else if (cc >= counting)
                            {
                                regenerate = false;
                            }
                            hq1 = 212;
                            // The total at y=212 sums only the type-matching rows drawn above.
                            cb.ShowTextAligned(2, add.ToString(), xq[1], hq1, 0);


                        }

                        cb.SetFontAndSize(bfBold1q, 6);
                        // Watermark rules match anejo33: stamp for EfileConfirmado 2, and draft
                        // text from datasalidasyactivado, Borrador and EfileConfirmado 0.
                        if (ef.EfileConfirmado == 2)
                        {
                            cb.SetFontAndSize(bfBold1q, 17);
                            cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 300, 652, 90);
                            cb.SetFontAndSize(bfBold1q, 7);
                            cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 40, 20, 0);

                        }
                        if (datasalidasyactivado != true)
                        {
                            cb.SetFontAndSize(bfBold1q, 15);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 652, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 500, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 400, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 252, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 100, 0);
                        }
                        if (Borrador == true)
                        {
                            cb.SetFontAndSize(bfBold1q, 15);
                            cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 622, 0);
                            cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 480, 0);
                            cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 380, 0);
                            cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 232, 0);
                            cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 80, 0);
                        }
                        if (datasalidasyactivado == true && ef.EfileConfirmado == 0)
                        {
                            cb.SetFontAndSize(bfBold1q, 15);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 652, 0);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 500, 0);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 400, 0);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 252, 0);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 100, 0);
                        }
                        cb.EndText();
                    } while (regenerate == true);

                }

            }
            catch (Exception f)
            {
                // Exceptions are handed to c.trampa, and the document returns with any partial
                // page drawn before the failure.
                c.trampa(1, f.Message + ".errror  creando d1");
                return document;
            }
            return document;
        }
    }
}
