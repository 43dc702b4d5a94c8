/*
 * Draws one annex page on top of page 17 of a template PDF, for the records that match a given
 * form type and record number. It reads six record sets through c.BinRecordLector. Each set is a
 * flat string array in which a dt.DSP marker entry opens a record whose fields sit at fixed
 * offsets after it. It first totals the matching records to decide whether a page is needed at
 * all. If one is, it stamps header fields from heding, lists up to three rows for each of five
 * sections with their subtotals, prints two closing totals, and adds status watermarks that depend
 * on ef and on class-level flags. Sections with four or more matching rows show only a reference
 * line and totals here, and their rows are handed to anejo17 once this page's text block is
 * closed.
 */
using System;
using iTextSharp.text;
using iTextSharp.text.pdf;
using automlib;
using System.Windows.Forms;
using System.Web.UI;
using System.Drawing.Printing;
using System.Drawing.Imaging;
namespace GarveMex
{
    public partial class Classpdfcorpo
    {
        /// <summary>
        /// heding supplies header text by index, and entries up to 200 are read, so a shorter array
        /// throws into the catch. cb is drawn on as the page content, and reader must hold a page
        /// 17. tIp equal to 1 selects a shifted layout. Tipodeplanilla and numeroderecordenjklm are
        /// the two values a record must match to be counted or listed.
        /// </summary>
        public Document anejoE(string[] heding, Document document, PdfContentByte cb, automlib.Efiledataextra ef, PdfWriter writer, PdfReader reader, Int32 tIp, String Tipodeplanilla, String numeroderecordenjklm, String anejoqueletocajklm, Rectangle psize, ref Int32 numerosecuenciaE)
        {
            // One Cautom instance serves every helper call in the method, including the error
            // logging in the catch.
            automlib.Cautom c = new automlib.Cautom();
            try
            {
                // Stays empty and is passed unchanged to each anejo17 call.
                String NombreAnejo = "";
                BaseFont rues = BaseFont.CreateFont("Courier", "Cp1252", false);
                BaseFont ruesn = BaseFont.CreateFont("Courier-Bold", "Cp1252", false);
                BaseFont helv = BaseFont.CreateFont("Helvetica-Bold", "Cp1252", false);
                BaseFont rues1 = BaseFont.CreateFont("Courier", "Cp1250", false);
                // Base for the watermark heights below: 762 minus 652, 500, 400, 252 and 100 puts
                // the watermark lines at y 110, 262, 362, 510 and 662.
                float with = 762;
                // Per-section accumulators indexed by section number, with index 0 left at zero.
                // totalTotal takes field +8 and totalDebs field +6 for sections 1 to 5, while
                // totaledon adds field +4 from every section.
                Int64[] totalTotal = new Int64[10];
                Int64 totaledon = 0;
                Int64[] totalDebs = new Int64[10];
                Boolean tienedata = false;
                // Each key is clien, a digit 1 to 6 and dt.AnejoE, read from Servidor. A null
                // result skips that section in both the totalling pass and the drawing pass.
                String[] pppaux1 = c.BinRecordLector((clien+"1" + dt.AnejoE), Servidor);
                String[] pppaux2 = c.BinRecordLector((clien +"2" + dt.AnejoE), Servidor);
                String[] pppaux3 = c.BinRecordLector((clien +"3" + dt.AnejoE), Servidor);
                String[] pppaux4 = c.BinRecordLector((clien + "4" + dt.AnejoE), Servidor);
                String[] pppaux5 = c.BinRecordLector((clien +"5" + dt.AnejoE), Servidor);
                String[] pppaux6 = c.BinRecordLector((clien + "6" + dt.AnejoE), Servidor);
                // Count of matching records per section 1 to 5. A count of 4 or more moves that
                // section's rows to anejo17.
                Int32[] lLin = new Int32[10];
                if (pppaux1 != null)
                {
                    lLin[1] = 0;
                    // Records are found by scanning for the dt.DSP marker, and their fields are
                    // read at fixed offsets from it. For example, with a marker at index 20 the
                    // amounts come from entries 24, 26 and 28, and the filters from entries 31 and
                    // 32.
                    for (int i = 0; i < pppaux1.Length; i++) if (pppaux1[i] == dt.DSP)
                        {
                            int literadorr = 0;
                            // A record counts only when both the form type at offset 12 and the
                            // record number at offset 11 match, which brings literadorr to 2.
                            if (Tipodeplanilla == (pppaux1[i + 12])) literadorr++;
                            if (numeroderecordenjklm == (pppaux1[i + 11])) literadorr++;
                            if (literadorr == 2)
                            {
                                lLin[1]++;
                                // Totals are kept here even for sections that are later listed row
                                // by row, because the overflow branch further down prints these
                                // precomputed values instead of summing rows.
                                totalDebs[1] += c.tranformacadealong(pppaux1[i + 6]);
                                totalTotal[1] += c.tranformacadealong(pppaux1[i + 8]);
                                totaledon += c.tranformacadealong(pppaux1[i + 4]);
                            }
                        }
                }
                // Sections 2 to 5 repeat the section 1 match and accumulation, each into its own
                // slot.
                if (pppaux2 != null)
                {
                    for (int i = 0; i < pppaux2.Length; i++) if (pppaux2[i] == dt.DSP)
                        {
                            int literadorr = 0;
                            if (Tipodeplanilla == (pppaux2[i + 12])) literadorr++;
                            if (numeroderecordenjklm == (pppaux2[i + 11])) literadorr++;
                            if (literadorr == 2)
                            {
                                lLin[2]++;
                                totalDebs[2] += c.tranformacadealong(pppaux2[i + 6]);
                                totalTotal[2] += c.tranformacadealong(pppaux2[i + 8]);
                                totaledon += c.tranformacadealong(pppaux2[i + 4]);
                            }
                        }
                }
                if (pppaux3 != null)
                {
                    for (int i = 0; i < pppaux3.Length; i++) if (pppaux3[i] == dt.DSP)
                        {
                            int literadorr = 0;
                            if (Tipodeplanilla == (pppaux3[i + 12])) literadorr++;
                            if (numeroderecordenjklm == (pppaux3[i + 11])) literadorr++;
                            if (literadorr == 2)
                            {
                                lLin[3]++;
                                totalDebs[3] += c.tranformacadealong(pppaux3[i + 6]);
                                totaledon += c.tranformacadealong(pppaux3[i + 4]);
                                totalTotal[3] += c.tranformacadealong(pppaux3[i + 8]);
                            }
                        }
                }
                if (pppaux4 != null)
                {
                    for (int i = 0; i < pppaux4.Length; i++) if (pppaux4[i] == dt.DSP)
                        {
                            int literadorr = 0;
                            if (Tipodeplanilla == (pppaux4[i + 12])) literadorr++;
                            if (numeroderecordenjklm == (pppaux4[i + 11])) literadorr++;
                            if (literadorr == 2)
                            {
                                lLin[4]++;
                                totalDebs[4] += c.tranformacadealong(pppaux4[i + 6]);
                                totaledon += c.tranformacadealong(pppaux4[i + 4]);
                                totalTotal[4] += c.tranformacadealong(pppaux4[i + 8]);
                            }
                        }
                }
                if (pppaux5 != null)
                {
                    for (int i = 0; i < pppaux5.Length; i++) if (pppaux5[i] == dt.DSP)
                        {
                            int literadorr = 0;
                            if (Tipodeplanilla == (pppaux5[i + 12])) literadorr++;
                            if (numeroderecordenjklm == (pppaux5[i + 11])) literadorr++;
                            if (literadorr == 2)
                            {
                                lLin[5]++;
                                totalDebs[5] += c.tranformacadealong(pppaux5[i + 6]);
                                totaledon += c.tranformacadealong(pppaux5[i + 4]);
                                totalTotal[5] += c.tranformacadealong(pppaux5[i + 8]);
                            }
                        }
                }
                if (pppaux6 != null)
                {
                    for (int i = 0; i < pppaux6.Length; i++) if (pppaux6[i] == dt.DSP)
                        {
                            int literadorr = 0;
                            if (Tipodeplanilla == (pppaux6[i + 3])) literadorr++;
                            if (numeroderecordenjklm == (pppaux6[i + 4])) literadorr++;
                            if (literadorr == 2)
                            {
                                totaledon += c.tranformacadealong(pppaux6[i + 4]);
                                totalTotal[6] += c.tranformacadealong(pppaux6[i + 1]);
                                totalTotal[7] += c.tranformacadealong(pppaux6[i + 2]);
                            }
                        }
                }
                // The page is produced only when one of these sums is positive. totalDebs is not
                // consulted. When nothing qualifies, no page is added and the sequence counter is
                // left unchanged.
                if (totalTotal[1] > 0) tienedata = true;
                if (totalTotal[2] > 0) tienedata = true;
                if (totalTotal[3] > 0) tienedata = true;
                if (totalTotal[4] > 0) tienedata = true;
                if (totalTotal[5] > 0) tienedata = true;
                if (totalTotal[6] > 0) tienedata = true;
                if (totaledon > 0) tienedata = true;

                if (tienedata)
                {
                    float X = 612;
                    float Y = 792;
                    float IX = 612;
                    float IY = 792;
                    // Row pitch starts at 12.1 and becomes 19.1 after the increment below, so
                    // consecutive listed rows sit at y 530, 510.9 and 491.8.
                    float it = (float)12.1;
                    float w23 = 792;
                    float w23w = 612;
                    int Paginaiona = 17;
                    if (tIp == 1) Paginaiona = 17;
                    // Starting a new page before adding the imported template makes page 17 the
                    // background under every later text and shape drawn on cb.
                    document.NewPage();
                    PdfImportedPage page = writer.GetImportedPage(reader, Paginaiona);
                    cb.AddTemplate(page, 0, 0);
                    // Header baseline is 792 − 102 = 690, and the first header column starts at
                    // 612 − 383 = 229.
                    w23 -= 102;
                    w23w -= 383;
                    cb.BeginText();
                    cb.SetFontAndSize(helv, 6);
                    // The tIp adjustments shift the header columns. For tIp 1 the values land at x
                    // 238, 259, 290, 362, 378 and 412, with the record number at 521. Otherwise
                    // they land at 229, 259, 299, 351, 376 and 419, with the record number at 528.
                    if (tIp == 1) w23w += 9;
                    String Aux = "";
                    cb.ShowTextAligned(0, heding[12], w23w, w23, 0);
                    w23w += 30;
                    if (tIp == 1) w23w -= 9;
                    Aux = heding[13];
                    // When basio is set, this header field and the month field below are printed
                    // blank.
                    if (basio) Aux = "";
                    cb.ShowTextAligned(0, Aux, w23w, w23, 0);
                    w23w += 40;
                    if (tIp == 1) w23w -= 9;
                    cb.ShowTextAligned(0, heding[14], w23w, w23, 0);
                    if (tIp == 1) w23w += 20;
                    w23w += 52;
                    cb.ShowTextAligned(0, heding[21], w23w, w23, 0);
                    if (tIp == 1) w23w -= 9;
                    w23w += 28;
                    // The month text defaults to diciembre and is replaced by heding[16] when
                    // either heding[38] or heding[200] is "1".
                    Aux = "diciembre";
                    if (heding[38] == "1") Aux = heding[16];
                    if(heding[200] =="1") Aux = heding[16];
                    if (basio) Aux = "";
                    cb.ShowTextAligned(0, Aux, w23w -3 , w23, 0);
                    w23w += 40;
                    if (tIp == 1) w23w -= 9;
                    cb.ShowTextAligned(0, heding[15], w23w, w23, 0);
                    cb.ShowTextAligned(0, numeroderecordenjklm, w23w + 109, w23, 0);
                    // The 9-point size set here stays in effect for heding[37] and heding[10] in
                    // the next text block, until the switch to 7.5.
                    cb.SetFontAndSize(helv,9);
                    cb.EndText();
                    float ijo = 612;
                    float ijoy = 792;
                                    // A white ellipse is painted over the template at a
                                    // layout-specific spot: x 57 to 114 and y 689 to 749 for tIp
                                    // 1, otherwise x 64 to 114 and y 684 to 734. The fill colour
                                    // is set back to black so that later text is not drawn in
                                    // white.
                                    if (tIp == 1)
                                    {
                                        ijo = 57;
                                        ijoy = 689;
                                        cb.Ellipse((0 + ijo), ijoy, 57 + ijo, 60 +ijoy);
                                        cb.SetColorFill(Color.WHITE);
                                        cb.Fill();
                                        cb.Stroke();
                                        cb.SetColorFill(Color.BLACK);
                                    }
                                    else{
                                        ijo = 64;
                                        ijoy = 684;
                                        cb.Ellipse((0 + ijo), ijoy, 50 + ijo, 50 +ijoy );
                                        cb.SetColorFill(Color.WHITE);
                                        cb.Fill();
                                        cb.Stroke();
                                        cb.SetColorFill(Color.BLACK);
                                    }
                    // heding[37] goes at x 42 and heding[10] at x 472. Both sit at y 657, or at
                    // 663 for tIp 1 after the two 3-point raises.
                    IX -= 570;
                    IY -= 135;
                    cb.BeginText();
                    if (tIp == 1) IY += 3;
                    int consecuen = 0;
                    if (tIp == 1) IY += 3;
                    if (consecuen == 0)
                    {
                        cb.ShowTextAligned(0, heding[37], IX, IY, 0);
                    }
                    IX += 430;
                    if (consecuen == 0)
                    {
                        cb.ShowTextAligned(0, heding[10], IX, IY, 0);
                    }
                    // Everything from here to the watermarks uses 7.5-point Helvetica Bold.
                    cb.SetFontAndSize(helv, 7.5F);
                    Y = 530;
                    it += 7;
                    // Column anchors: the first two columns are left-aligned at their x, and the
                    // other four use alignment 2, so their text ends at that x.
                    float columna1anejo = 32;
                    float columna2anejo = 205;
                    float columna3anejo = 318;
                    float columna4anejo = 420;
                    float columna5anejo = 465;
                    float columna6anejo = 570;
                    Int64 rech1 = 0;
                    if (tIp == 1)
                    {
                        Y += 5;
                        columna1anejo += (float)0;
                        columna2anejo += (float)0;
                        columna3anejo -= (float)0;
                        columna4anejo += (float)0;
                    }
                    // DEBD and TOTALTOTL hold the current section's subtotals and are reset after
                    // each section. rech1 collects the TOTALTOTL of sections 1 to 5.
                    Int64 DEBD = 0;
                    Int64 TOTALTOTL = 0;
                    Y = 530;
                    if (pppaux1 != null)
                    {
                        // Up to three matching rows are listed inline. With four or more, or when
                        // the organisation is exempt, only a reference line is printed and the
                        // precomputed totals are used, and the rows are passed to anejo17 at the
                        // end. Example: an lLin[1] of 3 prints rows at 530, 510.9 and 491.8, while
                        // 4 prints only the reference line.
                        if (lLin[1] < 4 && !Organisacionexenta)
                        {
                            for (int i = 0; i < pppaux1.Length; i++) if (pppaux1[i] == dt.DSP)
                                {
                                    int literadorr = 0;
                                    if (Tipodeplanilla == (pppaux1[i + 12])) literadorr++;
                                    if (numeroderecordenjklm == (pppaux1[i + 11])) literadorr++;
                                    if (literadorr == 2)
                                    {
                                        cb.ShowTextAligned(0, pppaux1[i + 1], columna1anejo, Y, 0);
                                        cb.ShowTextAligned(0, pppaux1[i + 3], columna2anejo , Y, 0);
                                        // Offsets 4, 6 and 8 pass through quitarcentabosSolamente
                                        // before drawing, while offset 7 is drawn exactly as
                                        // stored.
                                        cb.ShowTextAligned(2, c.quitarcentabosSolamente(pppaux1[i + 4]), columna3anejo, Y, 0);
                                        cb.ShowTextAligned(2, c.quitarcentabosSolamente(pppaux1[i + 6]), columna4anejo, Y, 0);
                                        cb.ShowTextAligned(2, pppaux1[i + 7], columna5anejo, Y, 0);
                                        cb.ShowTextAligned(2, c.quitarcentabosSolamente(pppaux1[i + 8]), columna6anejo , Y, 0);
                                        Y -= it;
                                        // Summing rows as they are drawn gives the same values as
                                        // totalDebs[1] and totalTotal[1] from the first pass,
                                        // since the same two-field filter is applied.
                                        DEBD += c.tranformacadealong(pppaux1[i + 6]);
                                        TOTALTOTL += c.tranformacadealong(pppaux1[i + 8]);
                                    }
                                }
                        }
                        else
                        {
                            DEBD = totalDebs[1];
                            TOTALTOTL = totalTotal[1];
                            if(Organisacionexenta) cb.ShowTextAligned(0, "VER DETALLE 16", columna1anejo, Y, 0);
                            else cb.ShowTextAligned(0, "VER DETALLE 17", columna1anejo, Y, 0);
                        }
                    }
                    // For an exempt organisation the section totals are also printed on the first
                    // row line at y 530, beside the reference text, in addition to the subtotal
                    // line at 480.
                    if (Organisacionexenta)
                    {
                        cb.ShowTextAligned(2, c.quitarcentabosSolamente(DEBD.ToString()), columna4anejo, 530, 0);
                        cb.ShowTextAligned(2, c.quitarcentabosSolamente(TOTALTOTL.ToString()), columna6anejo, 530, 0);
                    }
                    // Section subtotals sit at fixed heights of 480, 379, 285, 195 and 91 for
                    // sections 1 to 5. Their listings start at 530, 435, 340, 250 and 155, so
                    // three rows at 19.1 pitch end above the subtotal; for example, 435 − 2 × 19.1
                    // = 396.8, which is above 379.
                    cb.ShowTextAligned(2, c.quitarcentabosSolamente(DEBD.ToString()), columna4anejo, 480, 0);
                    cb.ShowTextAligned(2, c.quitarcentabosSolamente(TOTALTOTL.ToString()), columna6anejo, 480, 0);
                    rech1 += TOTALTOTL;
                    Y = 435;
                    // Resetting both subtotals matters when the next section's set is null,
                    // because its subtotal line then prints 0 instead of the previous section's
                    // values.
                    TOTALTOTL = 0;
                    DEBD = 0;
                    if (pppaux2 != null)
                    {
                        // Sections 2 to 5 follow the section 1 rule without the exemption case,
                        // and they always point to detail 17 when they overflow.
                        if (lLin[2] < 4)
                        {
                            for (int i = 0; i < pppaux2.Length; i++) if (pppaux2[i] == dt.DSP)
                                {
                                    int literadorr = 0;
                                    if (Tipodeplanilla == (pppaux2[i + 12])) literadorr++;
                                    if (numeroderecordenjklm == (pppaux2[i + 11])) literadorr++;
                                    if (literadorr == 2)
                                    {
                                        cb.ShowTextAligned(0, pppaux2[i + 1],columna1anejo, Y, 0);
                                        cb.ShowTextAligned(0, pppaux2[i + 3], columna2anejo, Y, 0);
                                        cb.ShowTextAligned(2, c.quitarcentabosSolamente(pppaux2[i + 4]), columna3anejo, Y, 0);
                                        cb.ShowTextAligned(2, c.quitarcentabosSolamente(pppaux2[i + 6]), columna4anejo, Y, 0);
                                        cb.ShowTextAligned(2, pppaux2[i + 7], columna5anejo, Y, 0);
                                        cb.ShowTextAligned(2, c.quitarcentabosSolamente(pppaux2[i + 8]), columna6anejo, Y, 0);
                                        Y -= it;
                                        DEBD += c.tranformacadealong(pppaux2[i + 6]);
                                        TOTALTOTL += c.tranformacadealong(pppaux2[i + 8]);
                                    }
                                }
                        }
                        else
                        {
                            DEBD = totalDebs[2];
                            TOTALTOTL = totalTotal[2];
                            cb.ShowTextAligned(0, "VER DETALLE 17", columna1anejo, Y, 0);
                        }
                    }
                    cb.ShowTextAligned(2, c.quitarcentabosSolamente(DEBD.ToString()), columna4anejo , 379, 0);
                    cb.ShowTextAligned(2, c.quitarcentabosSolamente(TOTALTOTL.ToString()), columna6anejo, 379, 0);
                    rech1 += TOTALTOTL;
                    Y = 340;
                    TOTALTOTL = 0;
                    DEBD = 0;
                    if (pppaux3 != null)
                    {
                        if (lLin[3] < 4)
                        {
                            for (int i = 0; i < pppaux3.Length; i++) if (pppaux3[i] == dt.DSP)
                                {
                                    int literadorr = 0;
                                    if (Tipodeplanilla == (pppaux3[i + 12])) literadorr++;
                                    if (numeroderecordenjklm == (pppaux3[i + 11])) literadorr++;
                                    if (literadorr == 2)
                                    {
                                        cb.ShowTextAligned(0, pppaux3[i + 1], columna1anejo, Y, 0);
                                        cb.ShowTextAligned(0, pppaux3[i + 3], columna2anejo, Y, 0);
                                        cb.ShowTextAligned(2, c.quitarcentabosSolamente(pppaux3[i + 4]), columna3anejo, Y, 0);
                                        cb.ShowTextAligned(2, c.quitarcentabosSolamente(pppaux3[i + 6]), columna4anejo, Y, 0);
                                        cb.ShowTextAligned(2, pppaux3[i + 7], columna5anejo, Y, 0);
                                        cb.ShowTextAligned(2, c.quitarcentabosSolamente(pppaux3[i + 8]), columna6anejo, Y, 0);
                                        Y -= it;
                                        DEBD += c.tranformacadealong(pppaux3[i + 6]);
                                        TOTALTOTL += c.tranformacadealong(pppaux3[i + 8]);
                                    }
                                }
                        }
                        else
                        {
                            DEBD = totalDebs[3];
                            TOTALTOTL = totalTotal[3];
                            cb.ShowTextAligned(0, "VER DETALLE 17", columna1anejo, Y, 0);
                        }
                    }
                    cb.ShowTextAligned(2, c.quitarcentabosSolamente(DEBD.ToString()), columna4anejo , 285, 0);
                    cb.ShowTextAligned(2, c.quitarcentabosSolamente(TOTALTOTL.ToString()), columna6anejo, 285, 0);
                    rech1 += TOTALTOTL;
                    Y = 250;
                    TOTALTOTL = 0;
                    DEBD = 0;
                    if (pppaux4 != null)
                    {
                        if (lLin[4] < 4)
                        {
                            for (int i = 0; i < pppaux4.Length; i++) if (pppaux4[i] == dt.DSP)
                                {
                                    int literadorr = 0;
                                    if (Tipodeplanilla == (pppaux4[i + 12])) literadorr++;
                                    if (numeroderecordenjklm == (pppaux4[i + 11])) literadorr++;
                                    if (literadorr == 2)
                                    {
                                        cb.ShowTextAligned(0, pppaux4[i + 1], columna1anejo, Y, 0);
                                        cb.ShowTextAligned(0, pppaux4[i + 3], columna2anejo, Y, 0);
                                        cb.ShowTextAligned(2, c.quitarcentabosSolamente(pppaux4[i + 4]), columna3anejo, Y, 0);
                                        cb.ShowTextAligned(2, c.quitarcentabosSolamente(pppaux4[i + 6]), columna4anejo, Y, 0);
                                        cb.ShowTextAligned(2, pppaux4[i + 7], columna5anejo, Y, 0);
                                        cb.ShowTextAligned(2, c.quitarcentabosSolamente(pppaux4[i + 8]), columna6anejo, Y, 0);
                                        Y -= it;
                                        DEBD += c.tranformacadealong(pppaux4[i + 6]);
                                        TOTALTOTL += c.tranformacadealong(pppaux4[i + 8]);
                                    }
                                }
                        }
                        else
                        {
                            DEBD = totalDebs[4];
                            TOTALTOTL = totalTotal[4];
                            cb.ShowTextAligned(0, "VER DETALLE 17", columna1anejo, Y, 0);
                        }
                    }
                    cb.ShowTextAligned(2, c.quitarcentabosSolamente(DEBD.ToString()), columna4anejo , 195, 0);
                    cb.ShowTextAligned(2, c.quitarcentabosSolamente(TOTALTOTL.ToString()), columna6anejo, 195, 0);
                    rech1 += TOTALTOTL;
                    Y = 155;
                    TOTALTOTL = 0;
                    DEBD = 0;
                    if (pppaux5 != null)
                    {
                        if (lLin[5] < 4)
                        {
                            for (int i = 0; i < pppaux5.Length; i++) if (pppaux5[i] == dt.DSP)
                                {
                                    int literadorr = 0;
                                    if (Tipodeplanilla == (pppaux5[i + 12])) literadorr++;
                                    if (numeroderecordenjklm == (pppaux5[i + 11])) literadorr++;
                                    if (literadorr == 2)
                                    {
                                        cb.ShowTextAligned(0, pppaux5[i + 1], columna1anejo, Y, 0);
                                        cb.ShowTextAligned(0, pppaux5[i + 3], columna2anejo, Y, 0);
                                        cb.ShowTextAligned(2, c.quitarcentabosSolamente(pppaux5[i + 4]), columna3anejo, Y, 0);
                                        cb.ShowTextAligned(2, c.quitarcentabosSolamente(pppaux5[i + 6]), columna4anejo, Y, 0);
                                        cb.ShowTextAligned(2, pppaux5[i + 7], columna5anejo, Y, 0);
                                        cb.ShowTextAligned(2, c.quitarcentabosSolamente(pppaux5[i + 8]), columna6anejo, Y, 0);
                                        Y -= it;
                                        DEBD += c.tranformacadealong(pppaux5[i + 6]);
                                        TOTALTOTL += c.tranformacadealong(pppaux5[i + 8]);
                                    }
                                }
                        }
                        else
                        {
                            DEBD = totalDebs[5];
                            TOTALTOTL = totalTotal[5];
                            cb.ShowTextAligned(0, "VER DETALLE 17", columna1anejo, Y, 0);
                        }
                    }
                    cb.ShowTextAligned(2, c.quitarcentabosSolamente(DEBD.ToString()), columna4anejo, 91, 0);
                    cb.ShowTextAligned(2, c.quitarcentabosSolamente(TOTALTOTL.ToString()), columna6anejo, 91, 0);
                    rech1 += TOTALTOTL;
                    if (tIp == 1) X += 95;
                    // totalTotal[6] and the sum of the five section totals are drawn with plain
                    // ToString, without the quitarcentabosSolamente call used for the subtotals.
                    cb.ShowTextAligned(2, totalTotal[6].ToString(), columna6anejo, 75, 0);
                    cb.ShowTextAligned(2, rech1.ToString(), columna6anejo, 45, 0);
                    cb.SetFontAndSize(helv, 6);
                    // EfileConfirmado values 2 and 4 add a vertical stamp, rotated 90 degrees, in
                    // the Cp1250 Courier font, and place the confirmation number near the bottom
                    // edge at y 6.
                    if (ef.EfileConfirmado == 2 || ef.EfileConfirmado == 4)
                    {
                        cb.SetFontAndSize(rues1, 17);
                        cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 300, 652, 90);
                        cb.SetFontAndSize(rues1, 10);
                        cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 40, 6, 0);
                    }
                    // The two watermark cases exclude each other. Without datasalidasyactivado the
                    // plain draft text is drawn. With it, the e-filing draft text appears only
                    // when CKNOEFILE is off and EfileConfirmado is 0.
                    if (!datasalidasyactivado)
                    {
                        cb.SetFontAndSize(helv, 15);
                        cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, with - 652, 0);
                        cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, with - 500, 0);
                        cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, with - 400, 0);
                        cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, with - 252, 0);
                        cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, with - 100, 0);
                    }
                    if (datasalidasyactivado && !CKNOEFILE && ef.EfileConfirmado == 0)
                    {
                        cb.SetFontAndSize(helv, 15);
                        cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, with - 652, 0);
                        cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, with - 500, 0);
                        cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, with - 400, 0);
                        cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, with - 252, 0);
                        cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, with - 100, 0);
                    }
                    // The text block is closed before anejo17 runs, so the BeginText and EndText
                    // calls on this page stay balanced.
                    cb.EndText();
                    // Section 1 also goes to anejo17 for an exempt organisation, even with three
                    // or fewer rows, which matches the reference line printed above. Each call
                    // gets the record set and its section digit, and document is replaced by what
                    // the call returns.
                    if (lLin[1] > 3 || Organisacionexenta) document = anejo17(heding, document, cb, ef, writer, tIp, Tipodeplanilla, numeroderecordenjklm, NombreAnejo, psize, pppaux1, "1",numerosecuenciaE);
                    if (lLin[2] > 3) document = anejo17(heding, document, cb, ef, writer, tIp, Tipodeplanilla, numeroderecordenjklm, NombreAnejo, psize, pppaux2, "2", numerosecuenciaE);
                    if (lLin[3] > 3) document = anejo17(heding, document, cb, ef, writer, tIp, Tipodeplanilla, numeroderecordenjklm, NombreAnejo, psize, pppaux3, "3", numerosecuenciaE);
                    if (lLin[4] > 3) document = anejo17(heding, document, cb, ef, writer, tIp, Tipodeplanilla, numeroderecordenjklm, NombreAnejo, psize, pppaux4, "4", numerosecuenciaE);
                    if (lLin[5] > 3) document = anejo17(heding, document, cb, ef, writer, tIp, Tipodeplanilla, numeroderecordenjklm, NombreAnejo, psize, pppaux5, "5", numerosecuenciaE);
                    // anejo17 receives the counter's value from before this increment, and the
                    // caller sees the increment through ref.
                    numerosecuenciaE++;
                    // Sets the size that the next page added to document will use, so later pages
                    // go back to psize.
                    document.SetPageSize(psize);
                }
                return document;
            }
            catch (Exception e)
            {
                // Any exception, including an index past the end of heding, is logged with code 1,
                // and the document is returned as it stands. Content already drawn on the current
                // page stays in place.
                c.trampa(1, e.Message + ".errror  creando d1");
                return document;
            }
        }
    }
}
