/*
 * Renders a two-page form set, plus annexes, for every Ndatas entry equal to dt.DSP. Each matching
 * index is the base of a flat record whose fields sit at fixed offsets up to n + 381. For each
 * record the method overlays template pages 49 and 50 of reader and writes heding header strings
 * and Ndatas values at fixed coordinates. It marks chosen options with filled black ovals, lists
 * detail rows fetched through c.BinRecordLectorI, and stamps filing, licence or draft bands from
 * ef and the class flags. It then calls anejoE, anejoE1, anejoDDC, anejo26 and anejo25 on the same
 * document, cb and writer, so text state, fill colour and page size must be left as each step
 * expects.
 */
using System;
using TributaLib;
using iTextSharp.text.pdf;
using iTextSharp.text;
using System.Web;
using System.Web.UI;
using automlib;
using System.IO;//para poder manejar archivos fisicos

using System.Windows.Forms;
 

namespace GarveMex
{
    public partial class ClassFormalargNew
    {
        /// <summary>
        /// Writes the form pages for every Ndatas record keyed by dt.DSP into document and returns
        /// it after the annex methods have added their pages. heding holds the header strings
        /// shared by all records. reader supplies template pages 49 and 50 and is passed to anejoE,
        /// anejoE1 and anejoDDC, while reader686 goes to anejo26 and anejo25. lado is the x value
        /// that the header positions are offset from, psize is the portrait page size restored
        /// after annex pages, and tIp == 1 selects a slightly shifted layout.
        /// </summary>
        public Document anejoNN(string[] heding, Document document, PdfContentByte cb,
            Efiledataextra ef, PdfWriter writer, PdfReader reader, int tIp, PdfReader reader686, float lado, Rectangle psize)
        {
            // e, o and s hold x positions and g, p and r hold y positions in PDF points from the
            // bottom-left corner, with q as the current row spacing. All are reassigned before
            // each block, so these first values only matter until the loop resets them from lado
            // and i. i stays 780 and is the page-top reference for that reset and for the stamp
            // heights.
            float e = 20; float g = 780; float i = 780; float o = e; float p = g; float q = 12.10f; float r = g; float s = e;
            // t and cundon both end up as the number of entries that already equal dt.DSP; t is
            // later handed to anejo26 and cundon to anejo25, each as a string.
            int t = 0;
            // u carries the integer taken from Ndatas[n + 189] into anejoE.
            int u = 0;
            // v is never reset inside the loop, so it counts anejoE1 calls across all records.
            int v = 0;
            // Helvetica Bold despite the variable name; most form text uses it, and only the size
            // changes between blocks.
            BaseFont fuenteareil9 = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, false);
            // Courier in code page 1250, used for the large stamp bands and the confirmation
            // number.
            BaseFont largag = BaseFont.CreateFont(BaseFont.COURIER, BaseFont.CP1250, false);
            float[] izqrigt = new float[12];

            // Courier at sizes 6 and 7, used for the detail-row descriptions and amounts on the
            // second page.
            BaseFont str6 = BaseFont.CreateFont(BaseFont.COURIER, BaseFont.CP1252, false);
            BaseFont fuenteareil11 = BaseFont.CreateFont(BaseFont.COURIER_BOLD, BaseFont.CP1252, false);

            // In PDF the fill colour also paints text, so values print in blue. Every black oval
            // below must be followed by switching back to blue, or later values would print black.
            cb.SetColorFill(iTextSharp.text.Color.BLUE);

            //bloqueo de orden final de anexos
            int cundon = 0; //bloqueo sobre anejos mutiples foleados 
            // The scan runs before the basio override below, so a forced index 0 is not counted
            // unless it already matched.
            for (int n55 = 0; n55 < Ndatas.Length; n55++)//barrido de informaciones para indentificar anejos mutiples foleados 
            {
                if (dt.DSP == Ndatas[n55]) { cundon ++; t++; }
                                  
            }//fin barrido de informaciones para indentificar anejos mutiples foleados

            // With basio set, index 0 of the shared Ndatas array is overwritten so the loop
            // renders at least one form. That pass blanks the period fields and skips the
            // first-page data block, but the second page and annexes still read their offsets from
            // index 0.
            if (basio == true) { Ndatas[0] = dt.DSP; }  
            // Each index holding dt.DSP is the base of one record, read at fixed offsets up to n +
            // 381. Ndatas must therefore have at least 381 entries after every match, or the reads
            // throw IndexOutOfRangeException.
            for (int n = 0; n < Ndatas.Length; n++)
            {
                if (dt.DSP == Ndatas[n])
                    {
                    // sipdf starts at 1 and becomes 2 only when the Ndatas[n + 37] option is
                    // marked; every annex method receives it as a string.
                    int sipdf = 1;
                    e = lado; g = i; o = lado; p = i; q = 12.10f; r = i; s = lado;

                    // Template page 49 serves both layouts; the second page of the set is the next
                    // template page, reached by incrementing indxlugg.
                    int indxlugg = 49;
                    if (tIp == 1) 
                    {
                        indxlugg = 49;
                    }
                    // SetPageSize only takes effect from the next new page, so it has to come
                    // before NewPage for this page to get psize.
                    document.SetPageSize(psize); document.NewPage();
                    // The imported page is laid at the origin as the background, and everything
                    // drawn afterwards goes on top of it.
                    PdfImportedPage citem = writer.GetImportedPage(reader, indxlugg);  cb.AddTemplate(citem, 0, 0);

                    // The header row is at y 739, or 743 for tIp 1. s starts at lado - 378 and
                    // steps right per field. For tIp 1 the six header values land at lado - 363, -
                    // 340, - 306, - 251, - 227 and - 181.
                    r = 739; s -= 378;
                    cb.BeginText(); cb.SetFontAndSize(fuenteareil9, 6);
                    if (tIp == 1) { q += 0f; s += 15f; r += 4f; }
                    string stor = "";
                    // Without tIp 1 the header values land at lado - 378, - 348, - 302, - 247, -
                    // 223 and - 177.
                    cb.ShowTextAligned(0, heding[12], s, r, 0); s += 30;
                    if (tIp == 1) { q += 0f; s -= 7f; r += 0f; }
                    // After these assignments the starting-period text is heding[13], or empty
                    // when basio is set.
                    stor = "enero";
                    if (heding[200] == "1") { stor = heding[13]; }
                    stor = heding[13];
                    if (basio == true) { stor = ""; }
                    cb.ShowTextAligned(0, stor, s, r, 0); s += 46;
                    if (tIp == 1) { q += 0f; s -= 12f; r += 0f; }
                    cb.ShowTextAligned(0, heding[14], s, r, 0); s += 55;
                    cb.ShowTextAligned(0, heding[21], s, r, 0); s += 30;
                    // The ending-period text defaults to "diciembre" and becomes heding[16] when
                    // heding[38] or heding[200] is "1"; basio blanks it. It is drawn 6 points left
                    // of the running x.
                    stor = "diciembre";
                    if (heding[38] == "1") { stor = heding[16]; }
                    if (heding[200] == "1") { stor = heding[16]; }
                    if (basio == true) { stor = ""; }

                    cb.ShowTextAligned(0, stor, s - 6, r, 0); s += 40;
                    cb.ShowTextAligned(0, heding[15], s, r, 0);

                    // Text size is part of the graphics state and survives EndText, so setting 7
                    // here gives the next text block that size without setting it again.
                    cb.SetFontAndSize(fuenteareil9, 7); cb.EndText();
                    cb.SetColorFill(iTextSharp.text.Color.BLUE);

                  
                    // The name line starts at x lado - 570 and y 717, or 719 for tIp 1, joining
                    // four heding parts with double spaces.
                    o -= 570; p = 717; //Deducidos  show txt 
                    cb.BeginText();
                    if (tIp == 1) { q += 0f; s += 0f; p += 2F; }

                    // When basio is set this whole block is skipped, leaving only the template,
                    // the header and the stamps. The text object opened above then stays open
                    // until the stamps are written.
                    if (basio == false)//bloqueo para copia para operacionalmente
                    {

                        cb.ShowTextAligned(0, (heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29]), o, p, 0);
                        // o moves to lado - 140. heding[28] goes 100 points left of that, and
                        // Ndatas[n + 55], the value that also keys the detail rows, goes 70 points
                        // right and 4 higher.
                        o += 430;
                        cb.ShowTextAligned(0, heding[28], o - 100, p, 0);
                        cb.ShowTextAligned(0, Ndatas[n + 55], o + 70, p + 4, 0);
                        // The X for Ndatas[n + 39] sits 14 points below the row, at lado - 240 for
                        // tIp 1 and lado - 177 otherwise.
                        if (tIp == 1)
                        {
                            if (Ndatas[n + 39] == "1") { cb.ShowTextAligned(0, "X", o - 100, p - 14, 0); }
                        }
                        else
                        {
                            if (Ndatas[n + 39] == "1") { cb.ShowTextAligned(0, "X", o - 37, p - 14, 0); }
                        }

                        // msnao1 and msnao2 place two stacked values at x lado - 590, at y 685 and
                        // 656.
                        float msnao1 = (lado - 590); float msnao2 = 685;
                        if (tIp == 1) { q += 0f; msnao1+= 0f; msnao2+= 0f; }
                        cb.ShowTextAligned(0, Ndatas[n + 101], msnao1, msnao2, 0);
                        // Text is closed before any oval because PDF forbids path drawing inside a
                        // text object. Every oval group below therefore sits between an EndText
                        // and the next BeginText.
                        cb.EndText();
                      

                        o = 190; p = 673;
                        if (tIp == 1) { q += 0f; o += 0f; p += 0f; }
                        // Each option flag counts only when it is the string "1"; an empty or any
                        // other value leaves the option unmarked. The mark is an ellipse 12 points
                        // wide and 7 or 8 high, filled black.
                        if (Ndatas[n + 35] == "1")
                        {//reporte tributo optimo
                            cb.Ellipse(0f + o, p, 12f + o, 7f + p);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();

                        }//reporte tributo optimo
                        // Blue again before text. The Ndatas[n + 51] value goes 29 points under
                        // the Ndatas[n + 101] value, at the same x.
                        cb.SetColorFill(iTextSharp.text.Color.BLUE);
                        cb.BeginText();
                        cb.ShowTextAligned(0, Ndatas[n + 51], msnao1, msnao2-29, 0);
                        cb.SetFontAndSize(fuenteareil9, 6);
                        // Three short values share y 676 at x 241, 271 and 298 (244, 274 and 301
                        // for tIp 1) in size 6. Size 7 is then restored for Ndatas[n + 2] at x
                        // 330.
                        o = 241;
                        if (tIp == 1) { q += 0f; o += 3f; p += 0f; }
                        cb.ShowTextAligned(0, Ndatas[n + 1], o, p + 3, 0); // Auto 
                        cb.ShowTextAligned(0, Ndatas[n + 67], o + 30, p + 3, 0); // Mom
                        cb.ShowTextAligned(0, Ndatas[n + 100], o + 57, p + 3, 0); //regimen simplificado
                        cb.SetFontAndSize(fuenteareil9, 7);
                        e = 330;
                        cb.ShowTextAligned(0, Ndatas[n + 2], e, p, 0); //Total liquidado
                        cb.EndText();

                        // Three ovals stack down from (48, 632). The second is 8 points lower, and
                        // the third moves 28 right and 28 further down to (76, 596), or (76, 610)
                        // for tIp 1.
                        o = 48; p = 632;
                        if (Ndatas[n + 90] == "1")     // Revis
                        {
                            cb.Ellipse(0f + o, p, 12f + o, 8f + p);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                        p -= 8;
                        if (Ndatas[n + 91] == "1")     // Emplaz
                        {
                            cb.Ellipse(0f + o, p, 12f + o, 8f + p);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                        if (tIp == 1) { q += 0f; o -= 0f; p += 14f; }
                        p -= 28; o += 28;
                        if (Ndatas[n + 96] == "1")     // Nueva Liqd
                        {
                            cb.Ellipse(0f + o, p, 12f + o, 7f + p);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                        // This oval group starts at (384, 686) and steps down 9. It then shifts 2
                        // right and 31 down (39 for tIp 1) to a pair at 646 and 638, and finally
                        // 23 left and 13 down to (363, 625), or 617 for tIp 1.
                        o = 384; p = 686;
                        if (tIp == 1) { q += 0f; o += 0f; p += 0f; }
                        if (Ndatas[n + 36] == "1")     // Declaración privada
                        {
                            sipdf = 1;
                            cb.Ellipse(0f + o, p, 12f + o, 8f + p);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                        p -= 9;
                        if (tIp == 1) { q += 0f;  o -= 0f;   p+= 0f; }
                        if (Ndatas[n + 37] == "1")     // Corrección Aritmética
                        {
                            sipdf = 2;
                            cb.Ellipse(0f + o, p, 12f + o, 8f + p);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                        o += 2;
                        p -= 31;
                        if (tIp == 1) { q += 0f;  o -= 0f;  p -= 8f; }
                        if (Ndatas[n + 86] == "1")     // Ordinaria 
                        {
                            cb.Ellipse(0f + o, p, 12f + o, 8f + p);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                        p -= 8;
                        if (Ndatas[n + 87] == "1")     // Extraordinaria
                        {
                            cb.Ellipse(0f + o, p, 12f + o, 8f + p);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                        o -= 23; p -= 13;
                        if (tIp == 1) { q += 0f; o -= 0f; p -= 0f; }
                        if (Ndatas[n + 97] == "1")     // Verificación
                        {
                            cb.Ellipse(0f + o, p, 12f + o, 7f + p);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                        cb.SetColorFill(iTextSharp.text.Color.BLUE);
                        // The right-hand option column is at x 570, starting at y 698. kgdk is the
                        // unit gap, multiplied by 2.00 or 1.10 to match the template. The ovals
                        // fall at 698, 682.06, 673.29, 657.35, 649.38, then every 8.77 points down
                        // to 605.55 for the Ndatas[n + 41] option and 596.78 for Ndatas[n + 98].
                        p = 698; o = 570;
                        float kgdk = 7.970f;
                        if (tIp == 1) { q += 0f; o -= 0f; p -= 0f; }
                        if (Ndatas[n + 42] == "1")     // 1. Impuesto sobre los Vehiculos s
                        {
                            cb.Ellipse(0f + o, p, 12f + o, 8f + p);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                        p -= kgdk * 2.00f;
                        if (Ndatas[n + 47] == "1")     // Colaboracio Ctas. X Tarifa legal
                        {
                            cb.Ellipse(0f + o, p, 12f + o, 8f + p);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                        if (tIp == 1) { q += 0f; o -= 0f; p += 0f; }
                        p -= kgdk * 1.10f;
                        if (Ndatas[n + 48] == "1")     // Sanción tarifa legal
                        {
                            cb.Ellipse(0f + o, p, 12f + o, 8f + p);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                        p -= kgdk * 2.00f;
                        if (Ndatas[n + 38] == "1")     // 4s. Sanción
                        {
                            cb.Ellipse(0f + o, p, 12f + o, 8f + p);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                        p -= kgdk;
                        if (Ndatas[n + 40] == "1")     // 5s. Intereses
                        {
                            cb.Ellipse(0f + o, p, 12f + o, 8f + p);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                        p -= kgdk * 1.10f;
                        if (Ndatas[n + 44] == "1")     // 6s. Colaboracion Com.
                        {
                            cb.Ellipse(0f + o, p, 12f + o, 8f + p);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                        p -= kgdk * 1.10f;
                        if (Ndatas[n + 45] == "1")     // Cupon Transito
                        {
                            cb.Ellipse(0f + o, p, 12f + o, 8f + p);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                        p -= kgdk * 1.10f;
                        if (Ndatas[n + 88] == "1")     // Cupon Ambiental
                        {
                            cb.Ellipse(0f + o, p, 12f + o, 8f + p);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                        p -= kgdk * 1.10f;
                        if (Ndatas[n + 93] == "1")     // Cupon Ambiental
                        {
                            cb.Ellipse(0f + o, p, 12f + o, 8f + p);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                        p -= kgdk * 1.10f;
                        if (tIp == 1) { q += 0f; o += 0f; p -= 0f; }
                        if (Ndatas[n + 41] == "1")     // Cuotas Anticipadas
                        {
                            cb.Ellipse(0f + o, p, 12f + o, 8f + p);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                        cb.BeginText();
                        // Ndatas[n + 50] is written 50 points left of the Ndatas[n + 41] oval and
                        // 2 points above it, reusing that option's y.
                        cb.ShowTextAligned(0, Ndatas[n + 50], o - 50, p + 2, 0);
                        cb.EndText();

                        p -= kgdk * 1.10f;
                        if (Ndatas[n + 98] == "1")     // Cupon 9
                        {
                            cb.Ellipse(0f + o, p, 12f + o, 8f + p);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                        cb.BeginText();
                        // Ndatas[n + 99] goes 80 points left of the last option oval, at about y
                        // 598.78.
                        cb.ShowTextAligned(0, Ndatas[n + 99], o - 80, p + 2, 0);
                        cb.EndText();
                        cb.SetColorFill(iTextSharp.text.Color.BLUE);
                        // Months form a grid of four columns at x 226, 265, 428.5 and 466.5, with
                        // rows at y 533, 524 and 515, then the day-range row at 505.2. o is reset
                        // to 226 at the start of each row.
                        p = 533; o = 226;
                        if (tIp == 1) { q += 0f; o += 0f; p += 0f; }
                        if (Ndatas[n + 70] == "1")     // Enero
                        {
                            cb.Ellipse(0f + o, p, 12f + o, 7f + p);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                          cb.Fill();
                            cb.Stroke();
                        }
                        o += 39;
                        if (Ndatas[n + 71] == "1")     // Febrero
                        {
                            cb.Ellipse(0f + o, p, 12f + o, 7f + p);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                        o += 163.5f;
                        if (Ndatas[n + 72] == "1")     // Marzo
                        {
                            cb.Ellipse(0f + o, p, 12f + o, 7f + p);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                        o += 38;
                        if (Ndatas[n + 73] == "1")     // Abril
                        {
                            cb.Ellipse(0f + o, p, 12f + o, 7f + p);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                        p -= 9;
                        o = 226;
                        if (Ndatas[n + 74] == "1")     // Mayo
                        {
                            cb.Ellipse(0f + o, p, 12f + o, 7f + p);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                        o += 39;
                        if (Ndatas[n + 75] == "1")     // Junio
                        {
                            cb.Ellipse(0f + o, p, 12f + o, 7f + p);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                        o += 163.5f;
                        if (Ndatas[n + 76] == "1")     // Julio
                        {
                            cb.Ellipse(0f + o, p, 12f + o, 7f + p);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                        o += 38;
                        if (Ndatas[n + 77] == "1")     // Agosto
                        {
                            cb.Ellipse(0f + o, p, 12f + o, 7f + p);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                        p -= 9;
                        o = 226;
                        ;
                        if (Ndatas[n + 78] == "1")     // Septiembre
                        {
                            cb.Ellipse(0f + o, p, 12f + o, 7f + p);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                        o += 39;
                        if (Ndatas[n + 79] == "1")     // Octubre
                        {
                            cb.Ellipse(0f + o, p, 12f + o, 7f + p);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                        o += 163.5f;
                        if (Ndatas[n + 80] == "1")     // Noviembre
                        {
                            cb.Ellipse(0f + o, p, 12f + o, 7f + p);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                        o += 38;
                        if (Ndatas[n + 81] == "1")     // Diciembre
                        {
                            cb.Ellipse(0f + o, p, 12f + o, 7f + p);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                        p -= 9.80f;
                        o = 226;
                        if (Ndatas[n + 82] == "1")     // 1 a 10
                        {
                            cb.Ellipse(0f + o, p, 12f + o, 7f + p);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                        o += 39;
                        if (Ndatas[n + 83] == "1")     // 11 a 20
                        {
                            cb.Ellipse(0f + o, p, 12f + o, 7f + p);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                        o += 163.5f;
                        if (Ndatas[n + 84] == "1")     // 21 a 30
                        {
                            cb.Ellipse(0f + o, p, 12f + o, 7f + p);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                        o += 38;
                        if (Ndatas[n + 85] == "1")     // 31 V +
                        {
                            cb.Ellipse(0f + o, p, 12f + o, 7f + p);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }

                        cb.SetColorFill(iTextSharp.text.Color.BLUE);
                        // Three stacked lines at x 154 run down from y 656 in 7-point steps; the
                        // third joins four entries with single spaces.
                        o = 154; p = 656;
                        cb.BeginText(); cb.SetFontAndSize(fuenteareil9, 6);
                        if (tIp == 1) { q += 0f; o -= 0f; p += 0f; }
                        cb.ShowTextAligned(0, Ndatas[n + 5], o, p, 0);
                        cb.ShowTextAligned(0, Ndatas[n + 60], o, p - 7, 0);
                        cb.ShowTextAligned(0, Ndatas[n + 61] + " "
                            + Ndatas[n + 62] + " " + Ndatas[n + 63] + " " + Ndatas[n + 64], o, p - 14, 0);

                        cb.SetFontAndSize(fuenteareil9, 7);
                        if (tIp == 1) { q += 0f; e += 0f; g += 0f; }
                        // p becomes 611. Ndatas[n + 4] is written at x 184, or 199 for tIp 1, 3
                        // points lower.
                        p -= 45;
                        if (tIp == 1) { o += 15; }
                        cb.ShowTextAligned(0, Ndatas[n + 4], o + 30, p-3, 0);
                        o = 330;
                        // Two values share y 611, at x 350 and 424.
                        cb.ShowTextAligned(0, Ndatas[n + 198], o + 20, p, 0);  //NUMERO DE DIRECCION ESTUDIANTIL
                        // An empty Ndatas[n + 199] is replaced with "100" in the shared array
                        // itself, so any later reader of that entry sees "100".
                        if (Ndatas[n + 199] == "") { Ndatas[n + 199] = "100"; }
                        cb.ShowTextAligned(0, Ndatas[n + 199], o + 94, p, 0);  //LETRA NUMERO DE DIRECCION ESTUDIANTIL

                        // From 611 the rows drop 12, 10, 8, 8 and 6 points. XX marks fall at (288,
                        // 599), (149, 589) and (149, 573), Ndatas[n + 200] at (329, 581), Ndatas[n
                        // + 103] at (299, 567) and Ndatas[n + 3] at (455, 568).
                        o = 288;
                        p -= 12;
                        if (tIp == 1) { q += 0f;  o += 0f; p += 0f; }
                        if (Ndatas[n + 58] == "1") { cb.ShowTextAligned(0, "XX", o, p, 0); }
                        if (tIp == 1) { q += 0f;  o += 0f; p += 0f; }
                        p -= 10; o -= 139;
                        if (Ndatas[n + 59] == "1") { cb.ShowTextAligned(0, "XX", o, p, 0); }
                        if (tIp == 1) { q += 0f;  o -= 0f; p += 0f; }
                        p -= 8;
                        cb.ShowTextAligned(0, Ndatas[n + 200], o + 180, p, 0); 
                        p -= 8;
                        // The same Ndatas[n + 92] flag later decides whether anejoDDC adds its
                        // pages.
                        if (Ndatas[n + 92] == "1") { cb.ShowTextAligned(0, "XX", o, p, 0); }
                        if (tIp == 1) { q += 0f;  o -= 0f; p += 0f; }
                        p -= 6;
                        cb.ShowTextAligned(0, Ndatas[n + 103], o+150, p, 0);
                        o += 306;
                        cb.ShowTextAligned(0, Ndatas[n + 3], o, p + 1, 0);

                        //a7 protocolo
                        g = (484); e = 514; o = 578; q = 9.3f;
                        // In the amount section e = 514 and o = 578 are the x anchors of the left
                        // and right value columns, each written with first argument 2. g walks
                        // down from 484 in steps of q = 9.3, scaled where the template has taller
                        // gaps.
                        if (tIp == 1) { e -= 0f; g += 0; }
                        cb.ShowTextAligned(2, Ndatas[n + 6], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 104], o, g, 0); g -= q * 1.00f;
                        s = 75;
                        if (tIp == 1) { s -= 4; }
                        // When Ndatas[n + 99] is "1", an X goes at x 75 (71 for tIp 1) and
                        // Ndatas[n + 124] 260 points to its right, on the row at 474.7.
                        if (Ndatas[n + 99] == "1")
                        {
                            cb.ShowTextAligned(2, "X", s, g, 0); cb.ShowTextAligned(2, Ndatas[n + 124], s + 260, g, 0);
                        }
                        // For tIp 1 the Ndatas[n + 94] X goes 10 points lower at x s; otherwise it
                        // stays on the same row, 283 points to the right.
                        if (tIp == 1)
                        {
                            if (Ndatas[n + 94] == "1")//indicador estrato iv
                            {
                                cb.ShowTextAligned(2, "X", s, g - 10, 0);
                            }
                        }
                        else
                        {
                            if (Ndatas[n + 94] == "1")//indicador estrato iv 
                            {
                                cb.ShowTextAligned(2, "X", s + 283, g, 0);
                            }
                        }
                        // For tIp 1, s moves 40 right, so Ndatas[n + 122] lands at x 171 instead
                        // of 135.
                        if (tIp == 1) { s += 40; }
                        // Spacing varies between rows. Rows land at 484, 474.7, 466.24 and 456.94,
                        // then 428.11 after a gap of 3.1 rows.
                        g -= q * 0.91f;
                        cb.ShowTextAligned(2, Ndatas[n + 122] , s + 60, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 68], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 105], o, g, 0); g -= q * 1.00f;
                        cb.ShowTextAligned(2, Ndatas[n + 69], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 206], o, g, 0); g -= q * 3.10f;
                        if (tIp == 1) { g -= 0f; }
                        // From here rows are 8.1 apart, for example 428.11, 420.01 and 411.91.
                        q = 8.10f;
                        cb.ShowTextAligned(2, Ndatas[n + 14], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 107], o, g, 0); g -= q * 1.00f;
                        // Some rows carry extra cells at fixed offsets left of e, here at x 200
                        // and 384.
                        cb.ShowTextAligned(2, Ndatas[n + 15], e - 314, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 16], e - 130, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 17], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 108], o, g, 0); g -= q * 1.00f;
                        cb.ShowTextAligned(2, Ndatas[n + 18], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 109], o, g, 0); g -= q * 1.00f;
                        cb.ShowTextAligned(2, Ndatas[n + 19], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 110], o, g, 0); g -= q * 1.00f;
                        // These extra cells are at x 310 and 404.
                        cb.ShowTextAligned(2, Ndatas[n + 20], e - 204, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 21], e - 110, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 22], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 111], o, g, 0); g -= q * 1.00f;
                        if (tIp == 1) { g -= 0f; }
                        cb.ShowTextAligned(2, Ndatas[n + 23], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 112], o, g, 0); g -= q * 1.00f;
                        if (tIp == 1) { g -= 0f; }
                        cb.ShowTextAligned(2, Ndatas[n + 24], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 113], o, g, 0); g -= q * 1.00f;
                        if (tIp == 1) { g -= 0f; }
                        cb.ShowTextAligned(2, Ndatas[n + 25], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 114], o, g, 0); g -= q * 1.00f;
                        if (tIp == 1) { g -= 0f; }
                        cb.ShowTextAligned(2, Ndatas[n + 26], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 115], o, g, 0); g -= q * 1.00f;
                        cb.ShowTextAligned(2, Ndatas[n + 27], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 116], o, g, 0); g -= q * 1.00f;
                        cb.ShowTextAligned(2, Ndatas[n + 28], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 117], o, g, 0); if (tIp == 1) { e += 0f; } g -= q * 1.00f;
                        cb.ShowTextAligned(2, Ndatas[n + 29], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 118], o, g, 0); g -= q * 1.00f; if (tIp == 1) { g += 0f; }
                        cb.ShowTextAligned(2, Ndatas[n + 30], e, g, 0);
                        // For tIp 1 this 1-point left shift of e is not reversed, so the remaining
                        // left-column values on this page sit at 513.
                        cb.ShowTextAligned(2, Ndatas[n + 119], o, g, 0); g -= q * 1.00f; if (tIp == 1) { e -= 1f; g += 0f; }
                        cb.ShowTextAligned(2, Ndatas[n + 31], e, g, 0);
                        // The next three steps are 0.90 of q, which is 7.29 points.
                        cb.ShowTextAligned(2, Ndatas[n + 120], o, g, 0); g -= q * 0.90f;
                        cb.ShowTextAligned(2, Ndatas[n + 32], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 121], o, g, 0); g -= q * 0.90f;
                        cb.ShowTextAligned(2, Ndatas[n + 33], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 49], o, g, 0); g -= q * 0.90f;
                        if (tIp == 1) { q -= 0f; }
                        cb.ShowTextAligned(2, Ndatas[n + 34], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 65], o, g, 0); g -= q * 2.00f;
                        // After a two-row gap, three extra cells at x 244, 364 and 439 share the
                        // row with the two column values.
                        cb.ShowTextAligned(2, Ndatas[n + 125], e - 270, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 138], e - 150, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 139], e - 75, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 102], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 66], o, g, 0); g -= q * 2.10f;

                        // For tIp 1 the 29-point shift is undone right after the two cells that
                        // need it, because the following values must line up on e again.
                        if (tIp == 1) { e -= 29f; }
                        cb.ShowTextAligned(2, Ndatas[n + 150], e - 290, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 185], e - 195, g, 0);
                        if (tIp == 1) { e += 29f; }
                        cb.ShowTextAligned(2, Ndatas[n + 126], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 127], o, g, 0); g -= q * 1.00f;
                        // The same pattern applies with a 20-point shift that covers only the
                        // Ndatas[n + 186] cell.
                        if (tIp == 1) { e -= 20f; }
                        cb.ShowTextAligned(2, Ndatas[n + 186], e - 315, g, 0);
                        if (tIp == 1) { e += 20f; }
                        cb.ShowTextAligned(2, Ndatas[n + 183], e - 230, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 182], e - 155, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 128], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 129], o, g, 0); g -= q * 1.00f;
                        cb.ShowTextAligned(2, Ndatas[n + 130], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 131], o, g, 0); g -= q * 1.00f;
                        cb.ShowTextAligned(2, Ndatas[n + 132], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 133], o, g, 0); g -= q * 1.00f;
                        // These two values sit 1 point above the row, at x 244 and 284.
                        cb.ShowTextAligned(2, Ndatas[n + 189], e - 270, g + 1f, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 190], e - 230, g + 1f, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 134], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 135], o, g, 0); g -= q * 1.00f;
                        cb.ShowTextAligned(2, Ndatas[n + 136], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 137], o, g, 0); g -= q * 1.00f;
                        cb.ShowTextAligned(2, Ndatas[n + 203], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 204], o, g, 0); g -= q * 1.00f;
                        cb.ShowTextAligned(2, Ndatas[n + 205], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 207], o, g, 0); g -= q * 1.00f;
                        cb.ShowTextAligned(2, Ndatas[n + 208], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 209], o, g, 0); g -= q * 1.00f;
                        cb.ShowTextAligned(2, Ndatas[n + 210], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 211], o, g, 0); g -= q * 1.00f;
                        cb.ShowTextAligned(2, Ndatas[n + 140], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 141], o, g, 0); g -= q * 1.00f;
                        cb.ShowTextAligned(2, Ndatas[n + 142], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 143], o, g, 0);
                        // q grows to 8.2 and the next block starts 22.96 points lower. ainicial
                        // and ainicial2 are the x positions of its two X columns.
                        q += 0.10f; g -= q * 2.8f;

                        float ainicial = 404f; float ainicial2 = 445f;
                        // Each row of this block pairs an X flag, starting at n + 226, in the 404
                        // column with one starting at n + 260 in the 445 column. Both indexes rise
                        // by one per row, through n + 240 and n + 274.
                        if (Ndatas[n + 226] == "1")
                        {
                            cb.ShowTextAligned(2, "X", ainicial, g, 0);
                        }
                        if (Ndatas[n + 260] == "1")
                        {
                            cb.ShowTextAligned(2, "X", ainicial2, g, 0);
                        }
                        cb.ShowTextAligned(2, Ndatas[n + 123], e - 310, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 144], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 145], o, g, 0);
                        g -= q*1.00f;
                        if (Ndatas[n + 227] == "1")
                        {
                            cb.ShowTextAligned(2, "X", ainicial, g, 0);
                        }
                        if (Ndatas[n + 261] == "1")
                        {
                            cb.ShowTextAligned(2, "X", ainicial2, g, 0);
                        }
                        cb.ShowTextAligned(2, Ndatas[n + 146], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 147], o, g, 0);
                        g -= q * 1.00f;
                        if (Ndatas[n + 228] == "1")
                        {
                            cb.ShowTextAligned(2, "X", ainicial, g, 0);
                        }
                        if (Ndatas[n + 262] == "1")
                        {
                            cb.ShowTextAligned(2, "X", ainicial2, g, 0);
                        }
                        cb.ShowTextAligned(2, Ndatas[n + 148], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 149], o, g, 0);
                        // Spacing narrows to 7.8 for the next six steps and returns to 8.2
                        // afterwards.
                        q -= 0.4f; g -= q * 1.00f;
                        if (Ndatas[n + 229] == "1")
                        {
                            cb.ShowTextAligned(2, "X", ainicial, g, 0);
                        }
                        if (Ndatas[n + 263] == "1")
                        {
                            cb.ShowTextAligned(2, "X", ainicial2, g, 0);
                        }
                        // For tIp 1 the leftmost cell of this row moves 10 points left, and e is
                        // restored before the column values.
                        if (tIp == 1) { e -= 10f; }
                        cb.ShowTextAligned(2, Ndatas[n + 187], e-281, g, 0);
                        if (tIp == 1) { e += 10f; }
                        cb.ShowTextAligned(2, Ndatas[n + 151], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 152], o, g, 0);
                        g -= q * 1.00f;
                        if (Ndatas[n + 230] == "1")
                        {
                            cb.ShowTextAligned(2, "X", ainicial, g, 0);
                        }
                        if (Ndatas[n + 264] == "1")
                        {
                            cb.ShowTextAligned(2, "X", ainicial2, g, 0);
                        }
                        cb.ShowTextAligned(2, Ndatas[n + 188], e - 244, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 153], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 154], o, g, 0);
                        g -= q * 1.00f;
                        if (Ndatas[n + 231] == "1")
                        {
                            cb.ShowTextAligned(2, "X", ainicial, g, 0);
                        }
                        if (Ndatas[n + 265] == "1")
                        {
                            cb.ShowTextAligned(2, "X", ainicial2, g, 0);
                        }
                        cb.ShowTextAligned(2, Ndatas[n + 155], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 156], o, g, 0);
                        g -= q * 1.00f;
                        if (Ndatas[n + 232] == "1")
                        {
                            cb.ShowTextAligned(2, "X", ainicial, g, 0);
                        }
                        if (Ndatas[n + 266] == "1")
                        {
                            cb.ShowTextAligned(2, "X", ainicial2, g, 0);
                        }
                        cb.ShowTextAligned(2, Ndatas[n + 157], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 158], o, g, 0);
                        g -= q * 1.00f;
                        if (Ndatas[n + 233] == "1")
                        {
                            cb.ShowTextAligned(2, "X", ainicial, g, 0);
                        }
                        if (Ndatas[n + 267] == "1")
                        {
                            cb.ShowTextAligned(2, "X", ainicial2, g, 0);
                        }
                        cb.ShowTextAligned(2, Ndatas[n + 159], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 160], o, g, 0);
                        g -= q * 1.00f;
                        if (Ndatas[n + 234] == "1")
                        {
                            cb.ShowTextAligned(2, "X", ainicial, g, 0);
                        }
                        if (Ndatas[n + 268] == "1")
                        {
                            cb.ShowTextAligned(2, "X", ainicial2, g, 0);
                        }
                        cb.ShowTextAligned(2, Ndatas[n + 161], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 162], o, g, 0);
                        q += 0.4f; g -= q * 1.00f;
                        if (Ndatas[n + 235] == "1")
                        {
                            cb.ShowTextAligned(2, "X", ainicial, g, 0);
                        }
                        if (Ndatas[n + 269] == "1")
                        {
                            cb.ShowTextAligned(2, "X", ainicial2, g, 0);
                        }
                        cb.ShowTextAligned(2, Ndatas[n + 163], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 164], o, g, 0);
                        g -= q * 1.00f;
                        if (Ndatas[n + 236] == "1")
                        {
                            cb.ShowTextAligned(2, "X", ainicial, g, 0);
                        }
                        if (Ndatas[n + 270] == "1")
                        {
                            cb.ShowTextAligned(2, "X", ainicial2, g, 0);
                        }
                        cb.ShowTextAligned(2, Ndatas[n + 165], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 166], o, g, 0);
                        g -= q * 1.00f;
                        if (Ndatas[n + 237] == "1")
                        {
                            cb.ShowTextAligned(2, "X", ainicial, g, 0);
                        }
                        if (Ndatas[n + 271] == "1")
                        {
                            cb.ShowTextAligned(2, "X", ainicial2, g, 0);
                        }
                        cb.ShowTextAligned(2, Ndatas[n + 167], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 168], o, g, 0);
                        g -= q * 1.00f;
                        if (Ndatas[n + 238] == "1")
                        {
                            cb.ShowTextAligned(2, "X", ainicial, g, 0);
                        }
                        if (Ndatas[n + 272] == "1")
                        {
                            cb.ShowTextAligned(2, "X", ainicial2, g, 0);
                        }
                        cb.ShowTextAligned(2, Ndatas[n + 169], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 170], o, g, 0);
                        g -= q * 1.00f;
                        if (Ndatas[n + 239] == "1")
                        {
                            cb.ShowTextAligned(2, "X", ainicial, g, 0);
                        }
                        if (Ndatas[n + 273] == "1")
                        {
                            cb.ShowTextAligned(2, "X", ainicial2, g, 0);
                        }
                        cb.ShowTextAligned(2, Ndatas[n + 171], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 172], o, g, 0);
                        g -= q * 1.00f;
                        if (Ndatas[n + 240] == "1")
                        {
                            cb.ShowTextAligned(2, "X", ainicial, g, 0);
                        }
                        if (Ndatas[n + 274] == "1")
                        {
                            cb.ShowTextAligned(2, "X", ainicial2, g, 0);
                        }
                        cb.ShowTextAligned(2, Ndatas[n + 173], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 174], o, g, 0); g -= q * 1.00f;
                        cb.ShowTextAligned(2, Ndatas[n + 175], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 176], o, g, 0); g -= q;
                        cb.ShowTextAligned(2, Ndatas[n + 177], e, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 178], o, g, 0);
                    }//bloqueo para copia para operacionalmente
                    // Both the basio path and the normal path reach this point with a text object
                    // open. It stays open through the stamps until the EndText after them.
                    cb.SetFontAndSize(fuenteareil9, 6);
                    // EfileConfirmado == 2 adds the filing band at (300, 602), with 90 as the last
                    // argument, and the confirmation number at (20, 12) in size 7.
                    if (ef.EfileConfirmado == 2)
                    {
                        cb.SetFontAndSize(largag, 17);
                        cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 300, 602, 90);
                        cb.SetFontAndSize(largag,7);
                        cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 20, 12, 0);
                    }
                    // Licence mode sets the datasalidasyactivado member, which persists, so the
                    // plain draft bands are not stamped on any later record or call either. The
                    // two licence bands are at x lado - 420 and lado - 220, at y 728.
                    if (Vercionestudiantyl==true)
                    {
                        datasalidasyactivado = true;
                        cb.SetFontAndSize(largag, 17);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", lado-420, i-52, 90);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", lado-220, i - 52, 90);
                    }
                    // The plain draft bands sit at y 128, 280, 380, 528 and 680, each being i
                    // minus the listed offset.
                    if( datasalidasyactivado == false)
                    { 
                    cb.SetFontAndSize(fuenteareil9, 15);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, i - 652, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, i - 500, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, i - 400, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, i - 252, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, i - 100, 0);
                    }
                    // Borrador adds a second set 20 to 30 points higher, at y 158, 300, 400, 548
                    // and 700, so both sets can appear on the same page.
                    if (Borrador == true)
                    {
                        cb.SetFontAndSize(fuenteareil9, 15);
                        cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, i - 622, 0);
                        cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, i - 480, 0);
                        cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, i - 380, 0);
                        cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, i - 232, 0);
                        cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, i - 80, 0);
                    }
                    // With datasalidasyactivado set and EfileConfirmado still 0, the bands say
                    // that electronic filing is still required, at the same heights as the plain
                    // draft bands.
                    if (datasalidasyactivado == true && ef.EfileConfirmado==0 )
                    {
                        cb.SetFontAndSize(fuenteareil9, 15);
                        cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, i - 652, 0);
                        cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, i - 500, 0);
                        cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, i - 400, 0);
                        cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, i - 252, 0);
                        cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, i - 100, 0);
                    }
                    cb.EndText();
                    // The second page uses the template page right after 49, and the positions are
                    // reset from lado and i.
                    indxlugg++;
                    document.NewPage();
                    PdfImportedPage citem1 = writer.GetImportedPage(reader, indxlugg);
                    cb.AddTemplate(citem1, 0, 0);
                    //elaboracion de formulario pdf original
                    e = lado; g = i; o = lado; p = i; q = 12.10f; r = i; s = lado;
                    cb.SetFontAndSize(fuenteareil9, 6.5f);
                    cb.BeginText();
                    // p becomes 770, and the repeated name line at (100, 775) also appends
                    // heding[28].
                    o = 100; p -= 10;

                    cb.ShowTextAligned(0, (heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29]+" "+heding[28]), o, p + 5, 0);
                    // Second-page rows start at y 750 with e = 514 and o = 576. The 1.5, 4.30 and
                    // 3.60 multipliers skip blank bands, giving rows at 750, 740.7, 731.4, 712.8,
                    // 703.5, 694.2, 684.9, 670.95 and 630.96.
                    g = 750; e = 514; o = 576; q = 9.3f;
                    if (tIp == 1) { e -= 0f; g += 0; }
                    cb.ShowTextAligned(2, Ndatas[n + 7], e, g, 0);
                    cb.ShowTextAligned(2, Ndatas[n + 179], o, g, 0); g -= q*1.00f;
                    //Accionante/o y/o identificado(a) con documento {21} ACC_Ape_Per ACC_Identif
                    if (tIp == 1) { e -= 1f; g -= 0f; }
                    // These two values use fixed x 149 and 284 rather than offsets from e, so the
                    // tIp 1 shift of e does not move them.
                    cb.ShowTextAligned(2, Ndatas[n + 11], 149, g, 0);
                    cb.ShowTextAligned(2, Ndatas[n + 10], 284, g, 0);
                    cb.ShowTextAligned(2, Ndatas[n + 8], e, g, 0);
                    cb.ShowTextAligned(2, Ndatas[n + 180], o, g, 0); g -= q*1.00f;
                    cb.ShowTextAligned(2, Ndatas[n + 9], e, g, 0); g -= q*2.00f;
                    cb.ShowTextAligned(2, Ndatas[n + 12], e, g, 0); g -= q*1.00f;
                    cb.ShowTextAligned(2, Ndatas[n + 362], e, g, 0); g -= q*1.00f;
                    cb.ShowTextAligned(2, Ndatas[n + 363], e, g, 0); g -= q*1.00f;
                    cb.ShowTextAligned(2, Ndatas[n + 364], e, g, 0); g -= q * 1.50f;
                    cb.ShowTextAligned(2, Ndatas[n + 365], e, g, 0); g -= q*4.30f;
                    //{42} = Owner_First_Name
                    cb.ShowTextAligned(2, Ndatas[n + 13], e, g, 0);  //42
                    // The first detail list starts at y 597.48, which is 630.96 minus 3.6 rows.
                    cb.ShowTextAligned(2, Ndatas[n + 181], o, g, 0); g -= q * 3.60f;

                    //anex;os
                    string str = Ndatas[n + 55];
                    // str, the record's Ndatas[n + 55] value, selects which stored rows belong to
                    // this record in both detail lookups and is passed to the annexes. The first
                    // list puts its amounts at x 512 and 574, which is o - 2.
                    izqrigt[0] = 512; izqrigt[1] = o - 2;
                    izqrigt[2] = 67; izqrigt[3] = 70; izqrigt[4] = 60; izqrigt[5] = 62; izqrigt[6] = 64;
                    izqrigt[7] = 64; izqrigt[8] = 64; izqrigt[9] = 64;
                    izqrigt[10] = 60;
                    if(tIp==1) {
                        izqrigt[1] += 0f;
                        izqrigt[2] -= 0f;
                        izqrigt[7] -= 0f; }
                    Boolean otorgavisita = false;
                    // vectorlong sums each column at the same index as the record offset it comes
                    // from: 2 and 3 here, 2 to 5 in the second lookup.
                    long[] vectorlong = new long[10];
                    int arrtar = 0;
                    int conteoarray = 0;
                    // sumtotarray is only tested against zero later, to decide whether anejo26
                    // runs.
                    long sumtotarray = 0;
                    string[] dataliquidadavisita;
                    // The key joins Clientid, "1" and dt.AnejoN. A null result skips the whole
                    // first list and leaves sumtotarray at 0, so anejo26 is not called.
                    dataliquidadavisita = c.BinRecordLectorI(Clientid+"1"+dt.AnejoN, Servidor);
                                        if (dataliquidadavisita != null)
                    {
                        // A row starts at any entry equal to dt.DSP whose entry four places later
                        // equals str; the amounts at offsets 2 and 3 are summed. A match must have
                        // at least four entries after it, or the read throws
                        // IndexOutOfRangeException.
                        for (int i1 = 0; i1 < dataliquidadavisita.Length; i1++)
                        {
                            if (dataliquidadavisita[i1] == dt.DSP && str == dataliquidadavisita[i1 + 4])
                            {
                                arrtar++;
                                vectorlong[2] += c.tranformacadealong(dataliquidadavisita[i1 + 2]);
                                vectorlong[3] += c.tranformacadealong(dataliquidadavisita[i1 + 3]);
                                sumtotarray += vectorlong[2];
                                sumtotarray += vectorlong[3];
                            }
                        }
                        otorgavisita=false;
                        // More than five matches switch on the summary. With seven matches, for
                        // example, the fifth slot shows "VER DETALLE 26" with the two column
                        // totals instead of that row's own values, and matches 6 and 7 get no row.
                        if (arrtar>5)
                        {
                            otorgavisita=true;
                        }
                        conteoarray = 0;
                        // The second pass prints matches in order: the description at x 35 in size
                        // 6 and the amounts at 512 and 574 in size 7, one 9.3-point row each. With
                        // five or fewer matches every match gets its own row, for example at
                        // 597.48, 588.18, 578.88, 569.58 and 560.28.
                        for (int i1 = 0; i1 < dataliquidadavisita.Length; i1++)
                        {
                            if (dataliquidadavisita[i1] == dt.DSP && str == dataliquidadavisita[i1 + 4])
                            {
                                conteoarray++;
                                if (conteoarray == 5)
                                {
                                    if (otorgavisita == true)
                                    {
                                        e = 35; cb.SetFontAndSize(str6, 6);
                                        cb.ShowTextAligned(0, "VER DETALLE 26", e, g, 0); cb.SetFontAndSize(str6, 7);
                                        e = izqrigt[0]; cb.ShowTextAligned(2, vectorlong[2].ToString(), e, g, 0); //valor izquierdo
                                        e = izqrigt[1]; cb.ShowTextAligned(2, vectorlong[3].ToString(), e, g, 0);//VALOR IZQUIERDO
                                    }
                                    else
                                    {
                                        e = 35;
                                        cb.ShowTextAligned(0, dataliquidadavisita[1 + i1], e, g, 0);
                                        e = izqrigt[0]; cb.ShowTextAligned(2, dataliquidadavisita[2 + i1], e, g, 0); //valor izquierdo
                                        e = izqrigt[1]; cb.ShowTextAligned(2, dataliquidadavisita[3 + i1], e, g, 0);//VALOR IZQUIERDO
                                        g -= q * 1.00f;
                                    }
                                }
                                else if (conteoarray < 5)
                                { e = 35;
                                    cb.SetFontAndSize(str6, 6);
                                    cb.ShowTextAligned(0, dataliquidadavisita[1 + i1], e, g, 0);
                                        cb.SetFontAndSize(str6, 7);
                                        e = izqrigt[0]; cb.ShowTextAligned(2, dataliquidadavisita[2 + i1], e, g, 0); //valor izquierdo
                                        e = izqrigt[1]; cb.ShowTextAligned(2, dataliquidadavisita[3 + i1], e, g, 0);//VALOR IZQUIERDO
                                    g -= q * 1.00f;
                                }
                            }
                        }
                    }

                    // The list's totals always go at the fixed y 549, however many rows were
                    // printed above.
                    g = 552;
                    cb.ShowTextAligned(2, Ndatas[n + 192], izqrigt[0], g-3, 0);//valor izquierdo
                    cb.ShowTextAligned(2, Ndatas[n + 193], izqrigt[1], g-3, 0);//VALOR IZQUIERDO
                    // The second list starts at 499.92, which is 552 minus 5.6 rows of 9.3. It has
                    // four amount columns at x 185, 275, 373 and 475, and izqrigt[4] becomes 536.
                    g -= q * 5.60f;
                    izqrigt[0] = 185; izqrigt[1] = 275; izqrigt[2] = 373; izqrigt[3] = 475;
                    izqrigt[4] = o - 40; izqrigt[5] = 62; izqrigt[6] = 64;

                    // The second lookup uses "2" in the key. Here a row matches when the entry
                    // eight places after the dt.DSP entry equals str, and the four amounts at
                    // offsets 2 to 5 are summed.
                    string[] dataliquidadavisita2 = c.BinRecordLectorI(Clientid+"2"+dt.AnejoN, Servidor);                 
                    vectorlong = new long[10];
                    arrtar = 0;
                    long sumtotarray2 = 0;
                    
                    if (dataliquidadavisita2 != null)
                    {
                        for (int i1 = 0; i1 < dataliquidadavisita2.Length; i1++)
                        {
                            if (dataliquidadavisita2[i1] == dt.DSP && str == dataliquidadavisita2[i1 + 8])
                            {
                                arrtar++;
                                vectorlong[2] += c.tranformacadealong(dataliquidadavisita2[i1 + 2]);
                                vectorlong[3] += c.tranformacadealong(dataliquidadavisita2[i1 + 3]);
                                vectorlong[4] += c.tranformacadealong(dataliquidadavisita2[i1 + 4]);
                                vectorlong[5] += c.tranformacadealong(dataliquidadavisita2[i1 + 5]);
                                 sumtotarray2 += vectorlong[2];
                                sumtotarray2 += vectorlong[3];
                                sumtotarray2 += vectorlong[4];
                                sumtotarray2 += vectorlong[5];
                            }
                        }
                        conteoarray = 0;
                        // This pass also requires at least eleven entries after a match. Every
                        // match writes the same "VER DETALLE 27" line with the full totals at the
                        // same y, so the page shows one summary line whatever the count.
                        for (int i1 = 0; i1 < dataliquidadavisita2.Length; i1++)
                        {
                            if (dataliquidadavisita2[i1] == dt.DSP && i1 + 11 < dataliquidadavisita2.Length && str == dataliquidadavisita2[i1 + 8])
                            {
                                conteoarray++;
                                    e = 38; cb.SetFontAndSize(str6, 6);
                                    cb.ShowTextAligned(0, "  VER DETALLE 27", e, g, 0); cb.SetFontAndSize(str6, 7);
                                    e = izqrigt[0]; cb.ShowTextAligned(2, vectorlong[2].ToString(), e, g, 0); //valor izquierdo
                                    e = izqrigt[1]; cb.ShowTextAligned(2, vectorlong[3].ToString(), e, g, 0);//VALOR IZQUIERDO
                                    e = izqrigt[2]; cb.ShowTextAligned(2, vectorlong[4].ToString(), e, g, 0);
                                    e = izqrigt[3]; cb.ShowTextAligned(2, vectorlong[5].ToString(), e, g, 0);
                            }
                        }
                        // These totals rows sit inside the null check, so they appear only when
                        // the second lookup returned an array. They start at y 360 (390 for tIp 1)
                        // and then drop 40, 12, 12, 40 and 20 points.
                        g = 360;
                        if (tIp == 1) { e -= 1f; g += 30f; }
                        cb.ShowTextAligned(2, Ndatas[n + 194], izqrigt[0], g, 0);//valor izquierdo
                        cb.ShowTextAligned(2, Ndatas[n + 195], izqrigt[1], g, 0);//VALOR IZQUIERDO
                        cb.ShowTextAligned(2, Ndatas[n + 196], izqrigt[2], g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 197], izqrigt[3], g, 0); g -= 40;
                        cb.ShowTextAligned(2, Ndatas[n + 182], izqrigt[0], g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 191], izqrigt[1], g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 106], izqrigt[2], g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 212], izqrigt[3], g, 0); g -= 12;
                        // Two rows add a label 75 points left of the first column, at x 110, and a
                        // fifth value at x 556, which is izqrigt[4] + 20.
                        cb.ShowTextAligned(2, Ndatas[n + 380], izqrigt[0] - 75, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 366], izqrigt[0], g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 367], izqrigt[1], g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 368], izqrigt[2], g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 369], izqrigt[3], g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 370], izqrigt[4] + 20, g, 0); g -= 12;
                        cb.ShowTextAligned(2, Ndatas[n + 381], izqrigt[0] - 75, g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 371], izqrigt[0], g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 372], izqrigt[1], g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 373], izqrigt[2], g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 374], izqrigt[3], g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 375], izqrigt[4] + 20, g, 0); g -= 40;
                        cb.ShowTextAligned(2, Ndatas[n + 213], izqrigt[0], g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 214], izqrigt[1], g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 215], izqrigt[2], g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 216], izqrigt[3], g, 0); g -= 20;
                        cb.ShowTextAligned(2, Ndatas[n + 376], izqrigt[0], g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 377], izqrigt[1], g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 378], izqrigt[2], g, 0);
                        cb.ShowTextAligned(2, Ndatas[n + 379], izqrigt[3], g, 0);

                    }
                    // Only the filing stamp is repeated on the second page, at (300, 652), with
                    // the number at (40, 150) in size 10; the licence and draft bands are not.
                    if (ef.EfileConfirmado == 2)
                    {
                        cb.SetFontAndSize(largag, 17);
                        cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 300, 652, 90);
                        cb.SetFontAndSize(largag,10);
                        cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 40, 150, 0);
                    }
                    // 792 by 612 points is a landscape page. anejoE receives it directly, and the
                    // later SetPageSize makes it the size for the next new page whether or not
                    // anejoE ran.
                    Rectangle psizelec = new Rectangle(0, 0, 792, 612);
                    // The text object is closed before the annex methods start their own pages.
                    cb.EndText();
                    // anejoE is added only when the value c.tranformacadealong returns for
                    // Ndatas[n + 134] is above zero.
                    if (c.tranformacadealong(Ndatas[n + 134]) > 0)
                    {
                        u = (int)c.tranformacadealong(Ndatas[n + 189]);
                        anejoE(heding, document, cb, ef, writer, reader, tIp, sipdf.ToString(), str, "n", psizelec,u);                    
                    }
                    document.SetPageSize(psizelec);
                    // anejoE1 runs when the Ndatas[n + 136] value is above zero. v is incremented
                    // first, so the first call across all records receives 1.
                    if (c.tranformacadealong(Ndatas[n + 136]) > 0)
                    {
                        v++;
                    anejoE1(heding, document, cb, ef, writer, reader, tIp, sipdf.ToString(), str, "n", psize, v);                   
                    }
                    // psize is restored so that pages started by later annexes or records are
                    // portrait again.
                    document.SetPageSize(psize);

                    //añedimos anexo facil ddc 22/01/2020 luego de los anejos A y E según orden en arranque SP
                    int indxann = 5;
                 
                    // anejoDDC returns a document that replaces the local reference for the rest
                    // of this pass and for the final return; it receives 5 as indxann together
                    // with the full Ndatas array and the base index n.
                    if (Ndatas[n + 92] == "1")//indicador ddc true -IE-17/02/2020
                    {

                        document = anejoDDC(heding, document, cb, ef, writer, reader, tIp, indxann, Ndatas, n, sipdf);
                    }//fin indicador ddc true IE-17/02/2020

                    // anejo26 runs only when the first list summed to a non-zero value. It
                    // receives reader686, that list's array, and t, the match count from the
                    // opening scan.
                    if (sumtotarray != 0)
                    {
                        anejo26(heding, document, cb, ef, writer, reader686, tIp, "5", str, dataliquidadavisita, sipdf.ToString(), t.ToString());
                    }
                    document.SetPageSize(psize);
                    document.SetPageSize(psize);
                    // anejo25 runs for every rendered record, with Ndatas[n + 55], the opening
                    // match count cundon and sipdf.
                    anejo25(heding, document, cb, ef, writer, reader686, tIp, "8", Ndatas[n + 55], cundon.ToString(), sipdf.ToString());
                }

            }
            // This is the passed-in document unless anejoDDC returned a different one.
            return document;
        }
    }
}
