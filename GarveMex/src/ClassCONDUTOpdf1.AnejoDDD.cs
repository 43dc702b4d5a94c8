/*
 * Fills two pages of a PDF form by stamping pages 14 and 15 of a template reader as backgrounds
 * and writing strings from the heding, datas and dataddc arrays at fixed coordinates through the
 * shared PdfContentByte. The class members basio, datasalidasyactivado and datas steer the output:
 * basio blanks the month labels and skips both body blocks, while datasalidasyactivado together
 * with ef.EfileConfirmado picks the stamp or watermark text. Checkbox fields are strings that
 * print "XX" only when they equal "1". Any exception is passed to c.trampa, and the document is
 * returned holding whatever was drawn up to that point.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Xml.Linq;
using System.Data.SqlClient;

using TributaLib;
using iTextSharp.text;
using iTextSharp.text.pdf;
using iTextSharp.text.xml;
using iTextSharp.text.rtf.document;
using automlib;
using System.Drawing.Drawing2D;
using System.Drawing.Printing;
using iTextSharp.text.html;
using iTextSharp.text.pdf.security;

using System.Security.Cryptography.X509Certificates;

namespace GarveMex
{
    partial class ClassCONDUTOpdf1
    {
        /// <summary>
        /// Appends two pages and returns the same Document it received. The reader must have at
        /// least 15 pages. dataddc must reach index 222 + salto; a shorter array throws, and the
        /// catch below stops drawing partway through.
        /// </summary>
        public Document anejoDDD(String[] heding, Document document, PdfContentByte cb,
            Efiledataextra ef, PdfWriter writer, PdfReader reader,
            String[] dataddc)
        {
            try
            {
                // Offset added to every dataddc index. At 0 the indices are absolute, so
                // dataddc[32] is read as dataddc[32].
                int salto = 0;
                // Fixed at 0, so each tarifario == 1 branch is skipped. Set to 1, the header
                // columns would move; for example the first one goes from x 252 to 268.
                int tarifario = 0;
                float X = 20; float Y = 780;
                float X2 = X; float Y2 = Y;
                float espacio = 11;
                float Y1 = Y; float X1 = X;
                int tamletra = 9;
                // Helvetica-Bold in Cp1252, not embedded. It is the only font passed to
                // SetFontAndSize in this method, so every size change reuses it.
                BaseFont font1 = BaseFont.CreateFont("Helvetica-Bold", "Cp1252", false);
                float[] puntosmatrix = new float[12];
                BaseFont courier = BaseFont.CreateFont("Courier",
                        "Cp1252", false);
                BaseFont usasCourier_BF = BaseFont.CreateFont("Courier-Bold",
                        "Cp1252", false);
                // NewPage comes before AddTemplate so the imported background lands on a new page.
                // Without it, page 14 would be drawn over the previous page's content.
                document.NewPage();
                // GetImportedPage numbers pages from 1, so this is the template's fourteenth page.
                PdfImportedPage usasPageUS = writer.GetImportedPage(reader, 14);//principio               
                cb.AddTemplate(usasPageUS, 0, 0);
                // The template is added before BeginText because ShowTextAligned is only valid
                // inside a text block. EndText must close the block before the next AddTemplate.
                cb.BeginText();
                cb.SetFontAndSize(font1, 6);
                // Header row at y 710, in points from the bottom-left. With tarifario 0 the fields
                // land at x 252, 282, 324, 380, 407 and 454.
                Y1 = 710;
                X1 = 252;
                if (tarifario == 1)
                {
                    X1 += 16;
                }
                string texto = "";
                // When datas[132] is "1", datas[266] and datas[267] fill the first two header
                // slots. Otherwise heding[12] and the literal "enero" are used.
                if (datas[132] == "1")
                {
                    cb.ShowTextAligned(0, datas[266], X1, Y1, 0);
                    X1 += 30;
                    if (tarifario == 1)
                    {
                        X1 -= 7;
                    }
                    texto = datas[267];
                    // basio blanks only the month label. The value drawn just before it still
                    // prints.
                    if (basio)
                    {
                        texto = "";
                    }
                    cb.ShowTextAligned(0, texto, X1, Y1, 0);
                }
                else
                {
                    cb.ShowTextAligned(0, heding[12], X1, Y1, 0);
                    X1 += 30;
                    if (tarifario == 1)
                    {
                        X1 -= 7;
                    }
                    texto = "enero";
                    if (basio)
                    {
                        texto = "";
                    }
                    cb.ShowTextAligned(0, texto, X1, Y1, 0);
                }
                X1 += 42;
                if (tarifario == 1)
                {
                    X1 -= 14;
                }
                cb.ShowTextAligned(0, heding[14], X1, Y1, 0);
                X1 += 56;
                if (tarifario == 1)
                {
                    X1 += 6;
                }
                cb.ShowTextAligned(0, heding[21], X1, Y1, 0);
                X1 += 30;
                texto = "diciembre";
                // "diciembre" is the default label; heding[38] == "1" replaces it with heding[16].
                // basio then blanks it either way.
                if (heding[38] == "1")
                {
                    texto = heding[16];
                }
                if (basio)
                {
                    texto = "";
                }
                // Drawn 3 points left of X1, so x 407 instead of 410.
                cb.ShowTextAligned(0, texto, X1-3, Y1, 0);
                X1 += 44;
                cb.ShowTextAligned(0, heding[15], X1, Y1, 0);
                // The size set here carries into the next text block. Inside the !basio branch the
                // size is reset to 8 and then 7 before the body is drawn.
                cb.SetFontAndSize(font1, 9); cb.EndText();
                X2 = 40;

                Y2 = 688;
                cb.BeginText();
                #region informacion 
                // With basio set, this whole body is skipped, leaving only the header and any
                // stamps on the page.
                if (!basio)
                {
                    cb.ShowTextAligned(0, heding[37], X2, Y2-3, 0);
                    X2 += 430;
                    cb.ShowTextAligned(0, heding[10], X2, Y2-3, 0);
                    cb.SetFontAndSize(font1, 8);
                    Y2 -= 25;

                    // dataddc[32] and dataddc[34] are printed again on the second page, at y 115
                    // and y 66.
                    cb.ShowTextAligned(0, dataddc[32 + salto], 50, Y2, 0);
                    cb.ShowTextAligned(0, dataddc[34 + salto], 320, Y2, 0);
                    cb.SetFontAndSize(font1, 7);
                    Y2 = 630;
                    X2 = 521;
                    // Paired checkboxes sit at x 521 and 563. Each "XX" prints only for the exact
                    // string "1".
                    if (dataddc[201 + salto] == "1")
                        cb.ShowTextAligned(0, "XX", X2, Y2, 0);
                    if (dataddc[202 + salto] == "1")
                        cb.ShowTextAligned(0, "XX", X2 + 42, Y2, 0);

                    Y2 = 590;
                    X2 = 576;
                    // Alignment 2 is right-aligned, so 576 is the right edge of the amount column.
                    // Rows step down 11 points from 590: dataddc[4] at 590, [5] at 579, [6] at
                    // 568, [7] and [8] at 557, continuing down to dataddc[1] at 436.
                    cb.ShowTextAligned(2, dataddc[3 + salto], 230, Y2, 0);
                    cb.ShowTextAligned(2, dataddc[4 + salto], X2, Y2, 0);
                    Y2 -= espacio * 1; cb.ShowTextAligned(2, dataddc[5 + salto], X2, Y2, 0);
                    Y2 -= espacio * 1; cb.ShowTextAligned(2, dataddc[6 + salto], X2, Y2, 0);
                    Y2 -= espacio * 1; cb.ShowTextAligned(2, dataddc[7 + salto], 240, Y2, 0);
                    cb.ShowTextAligned(2, dataddc[8 + salto], X2, Y2, 0);
                    Y2 -= espacio * 1; cb.ShowTextAligned(2, dataddc[9 + salto], 300, Y2, 0);
                    cb.ShowTextAligned(2, dataddc[10 + salto], X2, Y2, 0);
                    Y2 -= espacio * 1; cb.ShowTextAligned(2, dataddc[11 + salto], X2, Y2, 0);
                    Y2 -= espacio * 1; cb.ShowTextAligned(2, dataddc[12 + salto], X2, Y2, 0);
                    Y2 -= espacio * 1; cb.ShowTextAligned(2, dataddc[13 + salto], X2, Y2, 0);
                    Y2 -= espacio * 1; cb.ShowTextAligned(2, dataddc[14 + salto], X2, Y2, 0);
                    Y2 -= espacio * 1; cb.ShowTextAligned(2, dataddc[15 + salto], X2, Y2, 0);
                    Y2 -= espacio * 1; cb.ShowTextAligned(2, dataddc[16 + salto], X2, Y2, 0);
                    Y2 -= espacio * 1; cb.ShowTextAligned(2, dataddc[17 + salto], X2, Y2, 0);
                    Y2 -= espacio * 1; cb.ShowTextAligned(2, dataddc[18 + salto], X2, Y2, 0);
                    Y2 -= espacio * 1; cb.ShowTextAligned(2, dataddc[19 + salto], X2, Y2, 0);
                    Y2 -= espacio * 1; cb.ShowTextAligned(2, dataddc[1 + salto], X2, Y2, 0);
                    // A double step gives 414 for dataddc[35] and [2]. dataddc[39] lands at 348.
                    Y2 -= espacio * 2; cb.ShowTextAligned(2, dataddc[35 + salto], 240, Y2, 0);cb.ShowTextAligned(2, dataddc[2 + salto], X2, Y2, 0);
                    Y2 -= espacio * 2; cb.ShowTextAligned(2, dataddc[36 + salto], X2, Y2, 0);
                    Y2 -= espacio * 1; cb.ShowTextAligned(2, dataddc[37 + salto], X2, Y2, 0);
                    Y2 -= espacio * 1; cb.ShowTextAligned(2, dataddc[38 + salto], X2, Y2, 0);
                    Y2 -= espacio * 2; cb.ShowTextAligned(2, dataddc[39 + salto], X2, Y2, 0);
                    Y2 -= espacio * 2;
                    // Labels start left-aligned at x 60, and their values are right-aligned ending
                    // at 476. This is 100 points short of the main column.
                    cb.ShowTextAligned(0, dataddc[20 + salto], 60, Y2, 0);cb.ShowTextAligned(2, dataddc[21 + salto], X2 - 100, Y2, 0);
                    Y2 -= espacio * 1;
                    cb.ShowTextAligned(0, dataddc[22 + salto], 60, Y2, 0);cb.ShowTextAligned(2, dataddc[23 + salto], X2 - 100, Y2, 0);
                    Y2 -= espacio * 1;
                    cb.ShowTextAligned(0, dataddc[24 + salto], 60, Y2, 0);cb.ShowTextAligned(2, dataddc[25 + salto], X2 - 100, Y2, 0);
                    Y2 -= espacio * 1;
                    cb.ShowTextAligned(2, dataddc[26 + salto], X2, Y2, 0);
                    // A step of 1.2 × 11 = 13.2 moves dataddc[27] from 293 down to 279.8.
                    Y2 -= espacio * 1.2f;
                    cb.ShowTextAligned(2, dataddc[27 + salto], X2, Y2, 0);
                    // Y2 jumps to absolute 229 for the lower checkbox grid. varx2 keeps x 521 so
                    // each row can return to the left box.
                    Y2 = 229; X2 = 521;
                    float varx2 = X2;
                    if (dataddc[203 + salto] == "1")
                        cb.ShowTextAligned(0, "XX", X2, Y2, 0);
                    X2 += 42;
                    if (tarifario == 1)
                    {
                        X2 -= 0;
                        Y2 += 0;
                    }
                    if (dataddc[204 + salto] == "1")
                        cb.ShowTextAligned(0, "XX", X2, Y2, 0);
                    // 2.9 × 11 = 31.9, which moves the second checkbox row to y 197.1.
                    Y2 -= espacio * 2.9f;
                    X2 = varx2;
                    if (dataddc[205 + salto] == "1")
                        cb.ShowTextAligned(0, "XX", X2, Y2, 0);
                    X2 += 44;
                    if (tarifario == 1)
                    {
                        X2 -= 0;
                        Y2 += 0;
                    }
                    if (dataddc[206 + salto] == "1")
                        cb.ShowTextAligned(0, "XX", X2, Y2, 0);
                    X2 = varx2;
                    Y2 -= espacio * 2.8f;
                    // dataddc[101] picks one of three boxes: "1" at x 67, "2" at 168, "3" at 269.
                    // Any other value marks none of them.
                    if (dataddc[101 + salto] == "1")
                        cb.ShowTextAligned(0, "XX", 67, Y2, 0);
                    if (dataddc[101 + salto] == "2")
                        cb.ShowTextAligned(0, "XX", 168, Y2, 0);
                    if (dataddc[101 + salto] == "3")
                        cb.ShowTextAligned(0, "XX", 269, Y2, 0);
                    cb.ShowTextAligned(0, dataddc[28 + salto], 310, Y2, 0);
                    X2 = varx2;
                    Y2 -= espacio * 0.81f;
                    if (dataddc[207 + salto] == "1")
                        cb.ShowTextAligned(0, "XX", X2, Y2, 0);
                    X2 += 44;
                    if (tarifario == 1)
                    {
                        X2 -= 0;
                        Y2 += 0;
                    }
                    if (dataddc[208 + salto] == "1")
                        cb.ShowTextAligned(0, "XX", X2, Y2, 0);
                    X2 = varx2;
                    Y2 -= espacio * 1;

                    if (dataddc[209 + salto] == "1")
                        cb.ShowTextAligned(0, "XX", X2, Y2, 0);
                    X2 += 44;
                    if (tarifario == 1)
                    {
                        X2 -= 0;
                        Y2 += 0;
                    }
                    if (dataddc[210 + salto] == "1")
                        cb.ShowTextAligned(0, "XX", X2, Y2, 0);
                }
                #endregion fin informacion
                // The font is set before the conditionals so the stamps start from a known state
                // whether or not the body ran.
                cb.SetFontAndSize(font1, 6);

                // EfileConfirmado == 2 draws a stamp rotated 90 degrees, right-aligned at (300,
                // 652). The confirmation number goes at y 20.
                if (ef.EfileConfirmado == 2)
                {
                    cb.SetFontAndSize(font1, 17);
                    cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 300, 652, 90);
                    cb.SetFontAndSize(font1, 7);
                    cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 40, 20, 0);
                }
                // While datasalidasyactivado is false, the draft watermark repeats at five heights
                // from 652 down to 100. This happens regardless of EfileConfirmado, so it can
                // overlap the stamp above.
                if (!datasalidasyactivado)
                {
                    cb.SetFontAndSize(font1, 15);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 652, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 500, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 400, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 252, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 100, 0);
                }
                // This runs only when activated and EfileConfirmado is 0. With EfileConfirmado ==
                // 1 and activated, no watermark or stamp is drawn.
                if (datasalidasyactivado && ef.EfileConfirmado == 0)
                {
                    cb.SetFontAndSize(font1, 15);
                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 652, 0);
                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 500, 0);
                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 400, 0);
                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 252, 0);
                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 100, 0);
                }
                cb.EndText();

                // The second page repeats the same pattern with template page 15.
                document.NewPage();     //2derecha
                PdfImportedPage usasPageUS2 = writer.GetImportedPage(reader, 15);//2 derecha               
                cb.AddTemplate(usasPageUS2, 0, 0);
                espacio = 11;
                Y = 775;
                cb.BeginText();
                cb.SetFontAndSize(font1, 6);
                if (!basio)
                {
                    // X2 still holds the page-one value. Whenever this branch runs, page one's
                    // body also ran and ended at 565, so the text lands at x 265. Reordering page
                    // one would move it.
                    cb.ShowTextAligned(0, heding[37], X2 - 300, Y, 0);//fecha vencimiento
                    #region informacion
                    cb.SetFontAndSize(font1, 7);
                    X2 = 521;
                    float varx2 = X2;
                    X2 = varx2;
                    // Trace of Y: checkboxes at 735 (Y + 5), then 719, 697 and 658.5. Text rows
                    // follow at 614.5, 603.5 and 592.5, and checkboxes at 577.4 and 551 (Y - 3).
                    Y = 730;
                    if (dataddc[211 + salto] == "1")
                        cb.ShowTextAligned(0, "XX", X2, Y + 5, 0);
                    X2 += 44;
                    if (tarifario == 1)
                    {
                        X2 -= 0;
                        Y += 0;
                    }
                    if (dataddc[212 + salto] == "1")
                        cb.ShowTextAligned(0, "XX", X2, Y + 5, 0);
                    X2 = varx2;
                    Y -= espacio * 1;
                    if (dataddc[213 + salto] == "1")
                        cb.ShowTextAligned(0, "XX", X2, Y, 0);
                    X2 += 44;
                    if (tarifario == 1)
                    {
                        X2 -= 0;
                        Y += 0;
                    }
                    if (dataddc[214 + salto] == "1")
                        cb.ShowTextAligned(0, "XX", X2, Y, 0);
                    X2 = varx2;
                    Y -= espacio * 2;
                    if (dataddc[215 + salto] == "1")
                        cb.ShowTextAligned(0, "XX", X2, Y, 0);
                    X2 += 44;
                    if (tarifario == 1)
                    {
                        X2 -= 0;
                        Y += 0;
                    }
                    if (dataddc[216 + salto] == "1")
                        cb.ShowTextAligned(0, "XX", X2, Y, 0);
                    X2 = varx2;
                    // 3.5 × 11 = 38.5, which takes Y from 697 to 658.5.
                    Y -= espacio * 3.5f;

                    if (dataddc[217 + salto] == "1")
                        cb.ShowTextAligned(0, "XX", X2, Y, 0);
                    X2 += 44;
                    if (tarifario == 1)
                    {
                        X2 -= 0;
                        Y += 0;
                    }
                    if (dataddc[218 + salto] == "1")
                        cb.ShowTextAligned(0, "XX", X2, Y, 0);

                    X2 = 80;
                    Y -= espacio * 4;
                    X2 = 510;
                    // After each line Y drops by espacio, giving three stacked lines at x 50.
                    cb.ShowTextAligned(0, dataddc[29 + salto], 50, Y, 0); Y -= espacio;
                    cb.ShowTextAligned(0, dataddc[30 + salto], 50, Y, 0); Y -= espacio;
                    cb.ShowTextAligned(0, dataddc[31 + salto], 50, Y, 0);
                    float varx = 521;
                    X2 = varx;
                    Y -= espacio * 1.1f;
                    if (dataddc[219 + salto] == "1")
                        cb.ShowTextAligned(0, "XX", X2, Y - 3, 0);
                    X2 += 44;
                    if (tarifario == 1)
                    {
                        X2 -= 0;
                        Y += 0;
                    }
                    if (dataddc[220 + salto] == "1")
                        cb.ShowTextAligned(0, "XX", X2, Y - 3, 0);
                    X2 = varx;
                    Y -= espacio * 2.4f;
                    if (dataddc[221 + salto] == "1")
                        cb.ShowTextAligned(0, "XX", X2, Y - 3, 0);
                    X2 += 44;
                    if (tarifario == 1)
                    {
                        X2 -= 0;
                        Y += 0;
                    }
                    if (dataddc[222 + salto] == "1")
                        cb.ShowTextAligned(0, "XX", X2, Y - 3, 0);
                    // Absolute positions for the bottom block: dataddc[32] at (50, 115),
                    // dataddc[33] at (120, 66), dataddc[34] at (370, 66).
                    X2 = 50; Y = 115;
                    cb.ShowTextAligned(0, dataddc[32 + salto], X2, Y, 0);
                    Y -= 49; X2 = X2 + 70;
                    cb.ShowTextAligned(0, dataddc[33 + salto], X2, Y, 0);
                    X2 = X2 + 250;
                    if (tarifario == 1)
                    {
                        X2 -= 0;
                        Y += 0;
                    }
                    cb.ShowTextAligned(0, dataddc[34 + salto], X2, Y, 0);
                    #endregion informacion
                }
                cb.SetFontAndSize(font1, 6);
                if (ef.EfileConfirmado == 2)
                {
                    cb.SetFontAndSize(font1, 17);
                    cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 300, 652, 90);
                    cb.SetFontAndSize(font1, 7);
                    // Same stamp as page one, but the confirmation number sits at y 40 instead of
                    // 20.
                    cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 40, 40, 0);
                }
                if (!datasalidasyactivado)
                {
                    cb.SetFontAndSize(font1, 15);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 652, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 500, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 400, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 252, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 100, 0);
                }
                if (datasalidasyactivado && ef.EfileConfirmado == 0)
                {
                    cb.SetFontAndSize(font1, 15);
                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 652, 0);
                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 500, 0);
                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 400, 0);
                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 252, 0);
                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 100, 0);
                }
                cb.EndText();

            }
            catch (Exception ex)
            {
                // The failure is reported with the exception message. The partly drawn document is
                // returned instead of rethrowing, so the caller cannot tell from the return value
                // that drawing stopped.
                c.trampa(1, ex.Message + ".errror  creando d1");
                return document;
            }
            // The same Document instance that was passed in is returned, with two pages appended.
            return document;
        }
    }
}
