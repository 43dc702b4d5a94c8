/*
 * Writes one taxpayer's figures onto pages 10, 11 and 12 of a template PDF. Each template page is
 * imported as the background of a new output page and then overlaid with blue text and small drawn
 * ovals. anejoB_21 moves down each page with running x and y positions, subtracting a line step
 * after every field, and shifts many positions when tIp is 1. Header values come from heding,
 * amounts and labels from Bdatas, and option flags from Bdatas1, so all three must be filled
 * before the call. Each page ends with stamps chosen by ef.EfileConfirmado and the Borrador,
 * Vercionestudiantyl and datasalidasyactivado fields; the student branch on page 10 sets
 * datasalidasyactivado, which changes the stamps on pages 11 and 12.
 */
using System;
using TributaLib;
using iTextSharp.text.pdf;

using iTextSharp.text;
using iTextSharp.text.xml.simpleparser;
using iTextSharp.text.html.simpleparser;
using System.Drawing;
using System.Windows.Forms;
using automlib;
using System.Web;

namespace GarveMex

{
    public partial class ClassFormalargNew

    {
        /// <summary>
        /// Adds three pages to document and returns that same instance, whether drawing finished or
        /// an exception was caught. reader must hold at least 12 pages, heding must reach index
        /// 200, Bdatas index 160 and Bdatas1 index 60. A shorter array throws inside the try, so
        /// the fields after that point on the current page and all later pages are never written.
        /// </summary>
        public Document anejoB_21(string[] heding, Document document, PdfContentByte cb, automlib.Efiledataextra ef, PdfWriter writer, PdfReader reader, int tIp)
        {
            // One try wraps all three pages, so the first failure (a missing template page, a
            // short array, a bad font) ends the whole method there and is not passed on to the
            // caller.
            try
            {

                // Only bf2 and bf3 are drawn with below: bf2 (Helvetica-Bold) for data and draft
                // stamps, bf3 (Courier with the CP1250 encoding) for the filed and student-licence
                // stamps.
                BaseFont bf = BaseFont.CreateFont("Courier", BaseFont.CP1252, false);
                BaseFont bf1 = BaseFont.CreateFont("Courier-Bold", BaseFont.CP1252, false);
                BaseFont bf2 = BaseFont.CreateFont("Helvetica-Bold", BaseFont.CP1252, false);
                BaseFont bf3 = BaseFont.CreateFont("Courier", BaseFont.CP1250, false);
                // NewPage must run before AddTemplate so that reader page 10 becomes the
                // background of a fresh output page; every write on cb lands on that page until
                // the next NewPage.
                document.NewPage();
                PdfImportedPage page5 = writer.GetImportedPage(reader, 10);
                cb.AddTemplate(page5, 0, 0);

                // Text writes sit between BeginText and EndText; the period row starts in
                // Helvetica-Bold at size 6.
                cb.BeginText();
                cb.SetFontAndSize(bf2, 6);

                // left (612) and right (792) are the bases that positions are taken from, e.g.
                // right - 652 = 140 for the lowest stamp row and left - 550 = 62 for the name
                // line. Every running position is reset to them at the top of each page.
                float left = 612;
                float right = 792;
                float alturasiguiente = left;
                float alturasiguiente1 = right;
                float valtura = left;
                float valtura1 = right;
                // interlinea is the vertical step between rows. It is changed in place as the page
                // goes on, so each row's y depends on every adjustment made above it.
                float interlinea = 12.1f;
                float hauto = right;
                float dauto = left;

                // The period row sits on the fixed baseline y 720, and its x starts at 612 - 368 =
                // 244 and moves right after each field.
                hauto = 720;
                dauto = dauto - 368;

                // Everything filled in is drawn in blue; the fill colour stays in effect until it
                // is changed again.
                cb.SetColorFill(iTextSharp.text.Color.BLUE);
                string mexico = "";
                // With tIp 1 the first field starts 6 points further right, at x 250 instead of
                // 244.
                if (tIp == 1)
                {
                    hauto = hauto - 0;
                    dauto = dauto + 6;
                }
                cb.ShowTextAligned(Element.ALIGN_LEFT, heding[12], dauto, hauto, 0);
                // The next field is 30 points to the right. With tIp 1 it is then pulled back 7,
                // giving x 274 normally and 280 - 7 = 273 with tIp 1.
                dauto = dauto + 30;


                if (tIp == 1)
                {
                    hauto = hauto - 0;
                    dauto = dauto-7;
                }
                if(heding[200]=="1")
                {
                    mexico = heding[13];

                }
                mexico = heding[13];
                mexico = "enero";
                mexico = heding[13];
                // When basio is set the field is written as an empty string, so the box stays
                // blank while the x position still advances for the fields after it.
                if(basio)
                {
                    mexico = "";
                }
                // After the assignments above the value written is heding[13], at x 274, or 273
                // with tIp 1.
                cb.ShowTextAligned(Element.ALIGN_LEFT,mexico, dauto, hauto, 0);

                // 40 more points and, with tIp 1, 7 back: heding[14] lands at x 314 normally or
                // 306 with tIp 1.
                dauto = dauto + 40;

                if (tIp == 1)
                {
                    hauto = hauto - 0;
                    dauto = dauto -7;
                }
                cb.ShowTextAligned(Element.ALIGN_LEFT, heding[14], dauto, hauto, 0);
                // heding[21] sits 60 points further right (374 or 366), and the month field 25
                // points beyond that (399 or 391).
                dauto = dauto + 60;
                cb.ShowTextAligned(Element.ALIGN_LEFT, heding[21], dauto, hauto, 0);
                dauto = dauto + 25;
                // The month defaults to the literal "diciembre" and is replaced by heding[16] when
                // heding[38] or heding[200] is "1". basio blanks it in every case.
                mexico = "diciembre";
                if(heding[38]=="1")
                {
                    mexico = heding[16];

                }
                if(heding[200]=="1")
                {
                    mexico = heding[16];
                }
                if(basio)
                {
                    mexico = "";
                }
                cb.ShowTextAligned(Element.ALIGN_LEFT, mexico, dauto, hauto, 0);
                // heding[15] closes the row 40 points on, at x 439 normally or 431 with tIp 1.
                dauto = dauto + 40;
                cb.ShowTextAligned(Element.ALIGN_LEFT, heding[15], dauto, hauto, 0);


                // The name line uses size 9: heding 24, 23, 22 and 29 joined by two spaces at x
                // 42, y 695, and heding[28] alone 430 points to the right at x 472.
                cb.SetFontAndSize(bf2, 9);
                alturasiguiente = 42;
                valtura = 695;
                if (tIp == 1)
                {
                    valtura = valtura - 0;
                    dauto = dauto - 0;
                }
                cb.ShowTextAligned(Element.ALIGN_LEFT, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29], alturasiguiente, valtura, 0);
                alturasiguiente = alturasiguiente + 430;
                cb.ShowTextAligned(Element.ALIGN_LEFT, heding[28], alturasiguiente, valtura, 0);


                // The text object is closed before the ellipse because path drawing is not allowed
                // inside a PDF text object.
                cb.EndText();
                // circulo
                float widthredondo = left;
                float lowredondo = right;
                // The ellipse box depends on tIp: 40 points square from (67, 717) to (107, 757)
                // with tIp 1, otherwise 36 points from (72, 721) to (108, 757). Both boxes share
                // the top edge at 757.
                if (tIp == 1)
                {
                    widthredondo = 67;
                    lowredondo = 717;
                    cb.Ellipse(0 + widthredondo, lowredondo, 40 + widthredondo, 40 + lowredondo);
                    // The white fill colour is set before Fill runs, so the ellipse interior is
                    // painted white over the template; black is set afterwards.
                    cb.SetColorFill(iTextSharp.text.Color.WHITE);
                    cb.Fill();
                    cb.Stroke();
                    cb.SetColorFill(iTextSharp.text.Color.BLACK);
                }
                else
                {

                    widthredondo = 72;
                    lowredondo = 721;
                    cb.Ellipse(0 + widthredondo, lowredondo, 36 + widthredondo, 36 + lowredondo);
                    cb.SetColorFill(iTextSharp.text.Color.WHITE);
                    cb.Fill();
                    cb.Stroke();
                    cb.SetColorFill(iTextSharp.text.Color.BLACK);
                      }
                // Back to blue text at size 7.5 for a three-by-three grid of Bdatas values.
                cb.SetColorFill(iTextSharp.text.Color.BLUE);
                cb.SetFontAndSize(bf2, 7.5f);
                // Grid rows are 15 points apart from y 630 (628 with tIp 1). Columns sit at x 165,
                // 320 and 450, and x is reset to 165 at the start of each row.
                valtura1 = 630;
                alturasiguiente1 = 165;
                cb.BeginText();
                if (tIp == 1)
                {
                    valtura1 = valtura1 - 2;
                    dauto = dauto - 0;
                }
                // First grid row: Bdatas 1, 2 and 3, left-aligned.
                cb.ShowTextAligned(Element.ALIGN_LEFT, Bdatas[1], alturasiguiente1, valtura1, 0);
                alturasiguiente1 = alturasiguiente1 + 155;
                cb.ShowTextAligned(Element.ALIGN_LEFT, Bdatas[2], alturasiguiente1, valtura1, 0);
                alturasiguiente1 = alturasiguiente1 + 130;
                cb.ShowTextAligned(Element.ALIGN_LEFT, Bdatas[3], alturasiguiente1, valtura1, 0);
                valtura1 = valtura1 - 15;

                alturasiguiente1 = 165;
                // Second grid row, 15 points lower: Bdatas 4, 5 and 6.
                cb.ShowTextAligned(Element.ALIGN_LEFT, Bdatas[4], alturasiguiente1, valtura1, 0);
                alturasiguiente1 = alturasiguiente1 + 155;
                cb.ShowTextAligned(Element.ALIGN_LEFT, Bdatas[5], alturasiguiente1, valtura1, 0);
                alturasiguiente1 = alturasiguiente1 + 130;
                cb.ShowTextAligned(Element.ALIGN_LEFT, Bdatas[6], alturasiguiente1, valtura1, 0);
                valtura1 = valtura1 - 15;

                alturasiguiente1 = 165;
                // Third grid row: Bdatas 7, 34 and 35, so the index sequence does not decide the
                // column order.
                cb.ShowTextAligned(Element.ALIGN_LEFT, Bdatas[7], alturasiguiente1, valtura1, 0);
                alturasiguiente1 = alturasiguiente1 + 155;
                cb.ShowTextAligned(Element.ALIGN_LEFT, Bdatas[34], alturasiguiente1, valtura1, 0);
                alturasiguiente1 = alturasiguiente1 + 130;
                cb.ShowTextAligned(Element.ALIGN_LEFT, Bdatas[35], alturasiguiente1, valtura1, 0);

                // Amount rows now step by 9.5 points. The first starts 9.5 × 2.1 = 19.95 below the
                // last grid row: y 600 - 19.95 = 580.05, or 598 - 19.95 - 6 = 572.05 with tIp 1.
                interlinea = 9.5f;
                valtura1 = valtura1 - (interlinea * 2.1f);
                // Amounts are right-aligned at x 579 (577 with tIp 1), so numbers of any length
                // end at the same x.
                alturasiguiente1 = 579;
                if (tIp == 1)
                {
                    valtura1 = valtura1 - 6;
                    alturasiguiente1 = alturasiguiente1 - 2;
                }

                // Each amount is passed through c.FormatNumeroComayCent with 8 before drawing.
                // Bdatas 8 to 11 take four consecutive rows one step apart.
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[8], 8), alturasiguiente1, valtura1, 0);
                valtura1 = valtura1 - interlinea;
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[9], 8), alturasiguiente1, valtura1, 0);
                valtura1 = valtura1 - (interlinea * 1);
                if (tIp == 1)
                {
                    valtura1 = valtura1 + (interlinea * 0);
                    interlinea = interlinea + 0;
                }
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[10], 8), alturasiguiente1, valtura1, 0);
                valtura1 = valtura1 - interlinea;
                if (tIp == 1)
                {
                    valtura1 = valtura1 + 0;
                    interlinea = interlinea + 0;
                }
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[11], 8), alturasiguiente1, valtura1, 0);
                // The step grows to 9.5 + 0.91 = 10.41, and the cursor drops 10.41 × 6.7 ≈ 69.75
                // points to the next group.
                interlinea = interlinea + .91f;
                valtura1 = valtura1 - (interlinea * 6.7f);
                if (tIp == 1)
                {
                    valtura1 = valtura1 + 0;
                    alturasiguiente1 = alturasiguiente1 - 0;
                }
                // temp is Bdatas[18] plus Bdatas[32], each read through c.tranformacadealong.
                // Several rows here and one on page 12 are written only when this sum is above
                // zero; at zero or below, those boxes stay blank while their rows keep their
                // spacing.
                long temp = 0;
                temp = c.tranformacadealong(Bdatas[18]);
                temp = temp + c.tranformacadealong(Bdatas[32]);
                // The right column x (579, or 577 with tIp 1) moves into alturasiguiente, and
                // alturasiguiente1 becomes a second column 97 points to its left: 482, or 480.
                alturasiguiente = alturasiguiente1;
                alturasiguiente1 = alturasiguiente1 - 97;



                // Bdatas[12] opens the right-column run. Bdatas[13] is two steps lower normally
                // but only one with tIp 1, because that branch adds one step back.
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[12], 8), alturasiguiente, valtura1, 0);
                valtura1 = valtura1 - (interlinea * 2);
                if (tIp == 1)
                {
                    valtura1 = valtura1 + (interlinea * 1);
                }
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[13], 8), alturasiguiente, valtura1, 0);
                valtura1 = valtura1 - (interlinea * 1);
                if (tIp == 1)
                {
                    // With tIp 1 Bdatas[14] is raised 14 points above its computed row.
                    valtura1 = valtura1 + 14;
                }
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[14], 8), alturasiguiente, valtura1, 0);

                // The step grows again, to 10.41 + 0.51 = 10.92, for every row from Bdatas[15]
                // down on this page.
                interlinea = interlinea + 0.51f;
                valtura1 = valtura1 - (interlinea * 2);
                if (tIp == 1)
                {
                    valtura1 = valtura1 + (interlinea * 1);
                }
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[15], 8), alturasiguiente, valtura1, 0);

                valtura1 = valtura1 - (interlinea * 1);
                if (tIp == 1)
                {
                    valtura1 = valtura1 - 4;
                }
                // Bdatas 106 and 107 are drawn between Bdatas 15 and 16; the drawing order, not
                // the index, decides the row.
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[106], 8), alturasiguiente, valtura1, 0);
                valtura1 = valtura1 - (interlinea * 1.1f);
                if (tIp == 1)
                {
                    valtura1 = valtura1 - 2;
                }
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[107], 8), alturasiguiente, valtura1, 0);

                valtura1 = valtura1 - (interlinea * 1.1f);
                if (tIp == 1)
                {
                    valtura1 = valtura1 + 0;
                }
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[16], 8), alturasiguiente, valtura1, 0);

                valtura1 = valtura1 - (interlinea * 1.1f);
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[17], 8), alturasiguiente, valtura1, 0);

                valtura1 = valtura1 - (interlinea * 1.1f);
                if (tIp == 1)
                {
                    valtura1 = valtura1 + 0;
                }
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[18], 8), alturasiguiente, valtura1, 0);


                valtura1 = valtura1 - (interlinea * 1.1f);
                if (tIp == 1)
                {
                    valtura1 = valtura1 + 0;
                }
                // Bdatas[85], [21] and [23] are written only when temp is positive. The cursor
                // moves in every case, so the rows below keep their places.
                if (temp > 0)
                {
                    cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[85], 8), alturasiguiente, valtura1, 0);
                }

                // With tIp 1 the row is raised 10 points before the 1.9-step drop, so Bdatas[21]
                // sits 10 points higher than in the normal layout.
                if (tIp == 1)
                {
                    valtura1 = valtura1 + 10;
                }
                valtura1 = valtura1 - (interlinea * 1.9f);
                if (temp > 0)
                {
                    cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[21], 8), alturasiguiente, valtura1, 0);
                }

                valtura1 = valtura1 - (interlinea * 1.01f);
                if (tIp == 1)
                {
                    valtura1 = valtura1 + 0;
                }
                // On the same row as Bdatas[22], an "XX" mark goes at x 99 when Bdatas1[31] is "1"
                // and at x 220 when Bdatas1[32] is "1"; both can appear together.
                if (Bdatas1[31] == "1")
                {
                    cb.ShowTextAligned(Element.ALIGN_RIGHT, "XX", 99, valtura1, 0);
                }
                if (Bdatas1[32] == "1")
                {
                    cb.ShowTextAligned(Element.ALIGN_RIGHT, "XX", 220, valtura1, 0);
                }
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[22], 8), alturasiguiente, valtura1, 0);
                // With tIp 1 the step shrinks by 1 point (10.92 to 9.92) for the rows that follow,
                // until 1 is added back further down.
                if (tIp == 1)
                {
                    valtura1 = valtura1 + 0;
                    interlinea = interlinea - 1;
                }
                valtura1 = valtura1 - (interlinea * 1);
                if (temp > 0)
                {
                    cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[23], 8), alturasiguiente, valtura1, 0);
                }
                // With tIp 1 the cursor is lifted 1.2 steps before the usual 1.01-step drop, so
                // Bdatas[24] lands slightly above the row before it rather than below it.
                if (tIp == 1)
                {
                    valtura1 = valtura1 + (interlinea * 1.2f);
                }
                valtura1 = valtura1 - (interlinea * 1.01f);

                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[24], 8), alturasiguiente, valtura1, 0);
                valtura1 = valtura1 - (interlinea * 1);
                // With tIp 1 Bdatas[25] sits an extra half step lower.
                if (tIp == 1)
                {
                    valtura1 = valtura1 - (interlinea * .5f);
                }
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[25], 8), alturasiguiente, valtura1, 0);
                valtura1 = valtura1 - (interlinea * 1.01f);
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[26], 8), alturasiguiente, valtura1, 0);

                valtura1 = valtura1 - (interlinea * 2);
                if (tIp == 1)
                {
                    valtura1 = valtura1 + 0;
                }
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[27], 8), alturasiguiente, valtura1, 0);
                valtura1 = valtura1 - (interlinea * 1.01f);
                // With tIp 1 these two branches nearly cancel: up 0.9 × step, step + 1, then down
                // 0.9 × the new step, a net 0.9 points down. They also restore the 1 point taken
                // off the step earlier.
                if (tIp == 1)
                {
                    valtura1 = valtura1 + (interlinea * .9f);
                    interlinea = interlinea + 1;
                }
                if (tIp == 1)
                {
                    valtura1 = valtura1 - (interlinea * .9f);
                }
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[28], 8), alturasiguiente, valtura1, 0);
                valtura1 = valtura1 - (interlinea * 1.01f);
                if (tIp == 1)
                {
                    valtura1 = valtura1 + 0;
                }
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[29], 8), alturasiguiente, valtura1, 0);
                valtura1 = valtura1 - (interlinea * 1);
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[30], 8), alturasiguiente, valtura1, 0);
                valtura1 = valtura1 - (interlinea * 1.01f);
                if (tIp == 1)
                {
                    valtura1 = valtura1 + 0;
                }
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[31], 8), alturasiguiente, valtura1, 0);
                valtura1 = valtura1 - (interlinea * 1.01f);
                if (tIp == 1)
                {
                    valtura1 = valtura1 + 0;
                }
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[83], 8), alturasiguiente, valtura1, 0);
                valtura1 = valtura1 - (interlinea * 1.01f);
                if (tIp == 1)
                {
                    valtura1 = valtura1 + 0;
                }
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[84], 8), alturasiguiente, valtura1, 0);
                valtura1 = valtura1 - (interlinea * 1);
                if (tIp == 1)
                {
                    valtura1 = valtura1 + 0;
                }
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[108], 8), alturasiguiente, valtura1, 0);

                if (tIp == 1)
                {
                    valtura1 = valtura1 + 2;
                }
                // After a three-step gap a two-column block begins. The left column moves 5 points
                // further left (477, or 475 with tIp 1); Bdatas[32] goes there and Bdatas[135] in
                // the right column on the same row.
                valtura1 = valtura1 - (interlinea * 3.01f);
                alturasiguiente1 = alturasiguiente1 - 5;
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[32], 8), alturasiguiente1, valtura1, 0);
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[135], 8), alturasiguiente, valtura1, 0);
                if (tIp == 1)
                {
                    valtura1 = valtura1 + 0;
                }
                valtura1 = valtura1 - (interlinea * 3);
                // Bdatas[36] is placed far left at x 110, and only when Bdatas[32] or Bdatas[135],
                // read through c.tranformacadeadouble, is above zero.
                if ((c.tranformacadeadouble(Bdatas[32]) > 0) || (c.tranformacadeadouble(Bdatas[135]) > 0))
                {
                    cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[36], 8), 110, valtura1, 0);
                }
                // In the next two rows the left-column values Bdatas[110] and [137] depend on
                // temp, while the right-column values Bdatas[136] and [138] are always written.
                if (temp > 0)
                {
                    cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[110], 8), alturasiguiente1, valtura1, 0);
                }

                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[136], 8), alturasiguiente, valtura1, 0);
                valtura1 = valtura1 - (interlinea * 1.5f);
                if (temp > 0)
                {
                    cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[137], 8), alturasiguiente1, valtura1, 0);
                }

                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[138], 8), alturasiguiente, valtura1, 0);

                // With tIp 1 Bdatas[37] is drawn 5 points higher. The 5 points are taken back
                // before Bdatas[38], so that row lands where it does in the normal layout.
                if (tIp == 1)
                {
                    valtura1 = valtura1 + 5;
                }
                valtura1 = valtura1 - (interlinea * 2);

                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[37], 8), alturasiguiente, valtura1, 0);

                if (tIp == 1)
                {
                    valtura1 = valtura1 - 5;
                }
                valtura1 = valtura1 - (interlinea * 1.5f);
                // Bdatas[38], the last amount on this page, goes in the left column.
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[38], 8), alturasiguiente1, valtura1, 0);
               
                cb.SetFontAndSize(bf2, 6);
                // When ef.EfileConfirmado is 2, a line rotated by 90 is written at (280, 652), and
                // the number from ef.Eileconfirmacionnum is written at the bottom left, (20, 13),
                // in size 7.
                if (ef.EfileConfirmado == 2)
                {
                    cb.SetFontAndSize(bf3, 17);
                    cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 280, 652, 90);
                    cb.SetFontAndSize(bf3, 7);
                    cb.ShowTextAligned(Element.ALIGN_LEFT, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 20, 13, 0);
                }
                // Vercionestudiantyl sets the instance field datasalidasyactivado to true, and
                // nothing here resets it. So the plain draft text is skipped and the
                // draft-requires-filing banner becomes possible here and on pages 11 and 12.
                if (Vercionestudiantyl == true)
                {
                    datasalidasyactivado = true;
                    cb.SetFontAndSize(bf3, 17);
                    // The two rotated student lines sit at x 192 and 392 (612 - 420 and 612 -
                    // 220), both at y 740 (792 - 52).
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", left - 420, right - 52, 90);
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", left - 220, right - 52, 90);
                }
                // With datasalidasyactivado false, five rows of widely spaced draft text are
                // anchored at x 500, at y 140, 292, 392, 540 and 692.
                if (datasalidasyactivado == false)
                {

                    cb.SetFontAndSize(bf2, 15);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, right - 652, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, right - 500, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, right - 400, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, right - 252, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, right - 100, 0);
                }
                // Borrador adds a tighter draft set 20 points above each of those rows (170, 312,
                // 412, 560, 712). It does not depend on datasalidasyactivado, so both sets can
                // appear at once.
                if (Borrador)
                {
                    cb.SetFontAndSize(bf2, 15);
                    cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, right - 622, 0);
                    cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, right - 480, 0);
                    cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, right - 380, 0);
                    cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, right - 232, 0);
                    cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, right - 80, 0);
                }
                // The draft-requires-filing banner needs datasalidasyactivado true and
                // ef.EfileConfirmado 0, and uses the plain draft rows. With datasalidasyactivado
                // true, any EfileConfirmado other than 0 or 2 draws neither this banner nor the
                // filed stamp.
                if ((datasalidasyactivado) && (ef.EfileConfirmado == 0))
                {
                    cb.SetFontAndSize(bf2, 15);
                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, right - 652, 0);
                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, right - 500, 0);
                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, right - 400, 0);
                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, right - 252, 0);
                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, right - 100, 0);
                }
                cb.EndText();

                // Page 11 starts on reader page 11, and all running positions and the step are
                // reset. Only temp and datasalidasyactivado carry over from page 10.
                document.NewPage();
                PdfImportedPage page6 = writer.GetImportedPage(reader, 11);
                cb.AddTemplate(page6, 0, 0);
                cb.SetFontAndSize(bf2, 8);

                alturasiguiente = left;
                alturasiguiente1 = right;
                valtura = left;
                valtura1 = right;
                interlinea = 12.5f;
                hauto = right;
                dauto = left;
                // Amounts start in the right column at x 579 and y 750. distancias (90) is the gap
                // to the left column at x 489.
                alturasiguiente = alturasiguiente - 33;

                alturasiguiente1 = alturasiguiente1 - 42;
                float distancias = (90);
                cb.BeginText();

                cb.SetColorFill(iTextSharp.text.Color.BLUE);

                // The name line here joins heding 24, 23, 22, 29 and 28 into one string at (62,
                // 781).
                cb.ShowTextAligned(Element.ALIGN_LEFT, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29] + "  " + heding[28], left - 550, right - 11, 0);

                // With tIp 1 both columns move 4 points left, to 575 and 485.
                if (tIp == 1)
                {
                    alturasiguiente = alturasiguiente - 4;
                    alturasiguiente1 = alturasiguiente1 + 0;
                }
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[39], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - interlinea;
                // Bdatas[40] and [41] are lifted 2 and 3 points above their rows: with the 12.5
                // step they land at 739.5 and 728 instead of 737.5 and 725.
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[40], 8), alturasiguiente, alturasiguiente1 + 2, 0);
                alturasiguiente1 = alturasiguiente1 - (interlinea);

                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[41], 8), alturasiguiente, alturasiguiente1 + 3, 0);
                alturasiguiente1 = alturasiguiente1 - interlinea;
                // The cursor switches column by subtracting or adding distancias. The current x
                // therefore decides which column the next value goes in, and each switch must be
                // undone in the same order.
                alturasiguiente = alturasiguiente - distancias;
                if (tIp == 1)
                {
                    alturasiguiente1 = alturasiguiente1 - 2;
                    alturasiguiente = alturasiguiente - 0;
                    interlinea = interlinea + 0;
                }
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[42], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - interlinea;

                if (tIp == 1)
                {
                    alturasiguiente1 = alturasiguiente1 - (interlinea * 0);
                    alturasiguiente = alturasiguiente - 0;
                    interlinea = interlinea + 0;
                }
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[43], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - interlinea;
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[44], 8), alturasiguiente, alturasiguiente1, 0);
                // Fractional steps (0.80, 0.71, 0.81) pair left and right values on shared rows;
                // for example, Bdatas[45] at x 489 and Bdatas[46] at x 579 are drawn at the same
                // y.
                alturasiguiente1 = alturasiguiente1 - (interlinea * .80f);
                if (tIp == 1)
                {
                    alturasiguiente1 = alturasiguiente1 - 2;
                    alturasiguiente = alturasiguiente - 0;
                    interlinea = interlinea + 0;
                }
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[45], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente = alturasiguiente + distancias;
                if (tIp == 1)
                {
                    alturasiguiente = alturasiguiente + 0;
                    interlinea = interlinea + 0;
                }
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[46], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - (interlinea * .80f);
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[47], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - (interlinea * 1.6f);
                alturasiguiente = alturasiguiente - distancias;
                if (tIp == 1)
                {
                    alturasiguiente1 = alturasiguiente1 + 0;
                    alturasiguiente = alturasiguiente - 0;
                }
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[48], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - interlinea;
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[49], 8), alturasiguiente, alturasiguiente1, 0);
                if (tIp == 1)
                {
                    alturasiguiente1 = alturasiguiente1 + 0;
                    alturasiguiente = alturasiguiente - 0;
                }
                alturasiguiente1 = alturasiguiente1 - (interlinea * .71f);
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[50], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente = alturasiguiente + distancias;
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[51], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - (interlinea * .80f);
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[52], 8), alturasiguiente, alturasiguiente1, 0);

                alturasiguiente1 = alturasiguiente1 - (interlinea * .81f);
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[53], 8), alturasiguiente, alturasiguiente1, 0);

                alturasiguiente1 = alturasiguiente1 - (interlinea * .81f);
                // Bdatas[20] is placed relative to the right column. Normally it goes at x 579 -
                // 173 = 406, one point below the row; with tIp 1 at x 575 - 246 = 329, six points
                // below.
                if (tIp != 1)
                {
                    cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[20], 8), alturasiguiente - 173, alturasiguiente1 - 1, 0);
                }
                if (tIp == 1)
                {
                    cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[20], 8), alturasiguiente - 246, alturasiguiente1 - 6, 0);
                }
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[54], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - (interlinea * .81f);
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[55], 8), alturasiguiente, alturasiguiente1, 0);
                // Bdatas 56 to 61 run down the left column. Bdatas[62] then goes alone on the
                // right, on the same row as [61], before the cursor returns left.
                alturasiguiente = alturasiguiente - distancias;
                alturasiguiente1 = alturasiguiente1 - (interlinea * 2.2f);
                if (tIp == 1)
                {
                    alturasiguiente1 = alturasiguiente1 + 5;
                    alturasiguiente = alturasiguiente - 0;
                }
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[56], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - (interlinea * .71f);
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[57], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - (interlinea * .91f);
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[58], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - (interlinea);

                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[59], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - (interlinea * .81f);
                if (tIp == 1)
                {
                    alturasiguiente1 = alturasiguiente1 + 0;
                    alturasiguiente = alturasiguiente - 0;
                }
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[60], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - (interlinea * .81f);
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[61], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente = alturasiguiente + distancias;
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[62], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente = alturasiguiente - distancias;
                if (tIp == 1)
                {
                    alturasiguiente1 = alturasiguiente1 + 0;
                    alturasiguiente = alturasiguiente - 0;
                }
                // Next group: Bdatas 63, 64, 86 and 87 go down the left column, with 88 on the
                // right of 87's row. Then 89 and 90 go on the left, with 91 on the right of 90's
                // row.
                alturasiguiente1 = alturasiguiente1 - (interlinea * 2.3f);
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[63], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - (interlinea * 1);
                if (tIp == 1)
                {
                    alturasiguiente1 = alturasiguiente1 + 0;
                    alturasiguiente = alturasiguiente - 0;
                }
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[64], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - interlinea;
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[86], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - (interlinea * .80f);
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[87], 8), alturasiguiente, alturasiguiente1, 0);

                alturasiguiente = alturasiguiente + distancias;
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[88], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente = alturasiguiente - distancias;
                alturasiguiente1 = alturasiguiente1 - (interlinea * 2.2f);
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[89], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - (interlinea);
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[90], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente = alturasiguiente + distancias;

                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[91], 8), alturasiguiente, alturasiguiente1, 0);
                // From here the cursor stays in the right column. With tIp 1 it drops 2 more
                // points and the step widens by 1, to 13.5, for the rest of the page.
                if (tIp == 1)
                {
                    alturasiguiente1 = alturasiguiente1 - 2;
                    alturasiguiente = alturasiguiente - 0;
                    interlinea = interlinea + 1;
                }
                alturasiguiente1 = alturasiguiente1 - (interlinea * 1.6f);
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[92], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - (interlinea * .80f);
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[93], 8), alturasiguiente, alturasiguiente1, 0);

                alturasiguiente1 = alturasiguiente1 - (interlinea * .80f);
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[94], 8), alturasiguiente, alturasiguiente1, 0);

                alturasiguiente1 = alturasiguiente1 - (interlinea * .80f);
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[95], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - (interlinea * .80f);
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[96], 8), alturasiguiente, alturasiguiente1, 0);

                alturasiguiente1 = alturasiguiente1 - (interlinea * 1.5f);
                // With tIp 1 Bdatas[97] is lifted 0.8 of a step, so this gap becomes 0.7 step
                // instead of 1.5.
                if (tIp == 1)
                {
                    alturasiguiente1 = alturasiguiente1 + (interlinea * .8f);
                    alturasiguiente = alturasiguiente - 0;
                }
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[97], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - (interlinea * .80f);
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[98], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - (interlinea * .80f);
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[99], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - (interlinea * 1.6f);
                if (tIp == 1)
                {
                    alturasiguiente1 = alturasiguiente1 + 5;
                    alturasiguiente = alturasiguiente - 0;
                }
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[100], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - (interlinea);
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[101], 8), alturasiguiente, alturasiguiente1, 0);
                if (tIp == 1)
                {
                    alturasiguiente1 = alturasiguiente1 + 2;
                    alturasiguiente = alturasiguiente - 0;
                }
                alturasiguiente1 = alturasiguiente1 - (interlinea * 1.8f);
                // The page ends with Bdatas 105, 159, 160 and 102 in that order, each a fraction
                // of a step below the last.
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[105], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - (interlinea * .81f);
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[159], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - (interlinea * .81f);
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[160], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - (interlinea * 1);
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[102], 8), alturasiguiente, alturasiguiente1, 0);

                // Page 11 repeats the stamps of page 10, with the filed line at x 300 and the
                // confirmation number at (20, 6) in size 8. It has no student branch, so
                // datasalidasyactivado as set on page 10 decides which draft text appears.
                cb.SetFontAndSize(bf2, 6);
                if (ef.EfileConfirmado == 2)
                {
                    cb.SetFontAndSize(bf3, 17);
                    cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 300, 652, 90);
                    cb.SetFontAndSize(bf3, 8);
                    cb.ShowTextAligned(Element.ALIGN_LEFT, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 20, 6, 0);
                }
                if (datasalidasyactivado == false)
                {

                    cb.SetFontAndSize(bf2, 15);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, right - 652, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, right - 500, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, right - 400, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, right - 252, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, right - 100, 0);
                }
                if (Borrador)
                {
                    cb.SetFontAndSize(bf2, 15);
                    cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, right - 622, 0);
                    cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, right - 480, 0);
                    cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, right - 380, 0);
                    cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, right - 232, 0);
                    cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, right - 80, 0);
                }
                if ((datasalidasyactivado) && (ef.EfileConfirmado == 0))
                {
                    cb.SetFontAndSize(bf2, 15);
                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, right - 652, 0);
                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, right - 500, 0);
                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, right - 400, 0);
                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, right - 252, 0);
                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, right - 100, 0);
                }
                cb.EndText();

                // Page 12 uses reader page 12. y starts at 772 (792 - 20), and amounts stay
                // right-aligned at x 579 for the whole page.
                document.NewPage();
                PdfImportedPage page7 = writer.GetImportedPage(reader, 12);
                cb.AddTemplate(page7, 0, 0);
                cb.SetFontAndSize(bf2, 8);

                alturasiguiente = left;
                alturasiguiente1 = right;
                valtura = left;
                valtura1 = right;
                interlinea = 12.5f;
                hauto = right;
                dauto = left;
                alturasiguiente = alturasiguiente - 33;
                alturasiguiente1 = alturasiguiente1 - 20;


                cb.BeginText();
                cb.SetColorFill(iTextSharp.text.Color.BLUE);
                cb.ShowTextAligned(Element.ALIGN_LEFT, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29] + "  " + heding[28], left - 550, right - 11, 0);

                // The step ends as 12.5 - 0.5 = 12 normally, or 12.5 + 0.2 - 0.5 - 0.7 = 11.5 with
                // tIp 1.
                if (tIp == 1)
                {
                    alturasiguiente = alturasiguiente - 4;
                    interlinea = interlinea + .2f;
                }

                // alturasquierda is the x of the option ovals: 40, or 37 with tIp 1.
                float alturasquierda = 40;
                cb.SetFontAndSize(bf2, 7);
                interlinea = interlinea - .5f;
                if (tIp == 1)
                {
                    alturasiguiente1 = alturasiguiente1 - 4;
                    alturasquierda = alturasquierda - 3;
                    interlinea = interlinea - .7f;
                }
                // The first row sits at 772 - 67 = 705 normally, or 772 - 4 - 67 = 701 with tIp 1;
                // the amount column is set to 579 for both.
                alturasiguiente1 = alturasiguiente1 - 67;
                alturasiguiente = 579;
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[65], 8), alturasiguiente, alturasiguiente1, 0);
                // Each amount on this page gets its own BeginText/EndText pair, because the oval
                // drawn after it is a path and cannot be built inside a text object.
                cb.EndText();
                // anotiempo puts the oval 2 points below the amount's baseline. Ellipse then spans
                // 12 by 6 points, from (alturasquierda, y - 2) to (alturasquierda + 12, y + 4).
                float anotiempo = alturasiguiente1;
                anotiempo = anotiempo - 2;
                // The oval for the Bdatas[65] row is drawn only when Bdatas1[48] is "1". It is
                // filled in the current fill colour, which is still the blue set for this page.
                if (Bdatas1[48] == "1")
                {
                    cb.Ellipse(0 + alturasquierda, anotiempo, 12 + alturasquierda, 6 + anotiempo);
                    cb.Fill();
                    cb.Stroke();
                }
                // Rows and their flags go in order: Bdatas 66 with Bdatas1[49], 68 with 50, 69
                // with 51, 70 with 52, 71 with 53, 104 with 54, 72 with 55 and 73 with 56. Each
                // amount is one step below the last.
                alturasiguiente1 = alturasiguiente1 - interlinea;
                cb.BeginText();
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[66], 8), alturasiguiente, alturasiguiente1, 0);
                cb.EndText();
                anotiempo = alturasiguiente1;
                anotiempo = anotiempo - 2;
                if (Bdatas1[49] == "1")
                {
                    cb.Ellipse(0 + alturasquierda, anotiempo, 12 + alturasquierda, 6 + anotiempo);
                    cb.Fill();
                    cb.Stroke();
                }
                alturasiguiente1 = alturasiguiente1 - interlinea;
                cb.BeginText();
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[68], 8), alturasiguiente, alturasiguiente1, 0);
                cb.EndText();
                anotiempo = alturasiguiente1;
                anotiempo = anotiempo - 2;
                if (Bdatas1[50] == "1")
                {
                    cb.Ellipse(0 + alturasquierda, anotiempo, 12 + alturasquierda, 6 + anotiempo);
                    cb.Fill();
                    cb.Stroke();
                }
                alturasiguiente1 = alturasiguiente1 - (interlinea * 1);
                cb.BeginText();
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[69], 8), alturasiguiente, alturasiguiente1, 0);
                cb.EndText();
                anotiempo = alturasiguiente1;
                anotiempo = anotiempo - 2;
                if (Bdatas1[51] == "1")
                {
                    cb.Ellipse(0 + alturasquierda, anotiempo, 12 + alturasquierda, 6 + anotiempo);
                    cb.Fill();
                    cb.Stroke();
                }
                alturasiguiente1 = alturasiguiente1 - interlinea;
                cb.BeginText();
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[70], 8), alturasiguiente, alturasiguiente1, 0);
                cb.EndText();
                anotiempo = alturasiguiente1;
                anotiempo = anotiempo - 2;
                if (Bdatas1[52] == "1")
                {
                    cb.Ellipse(0 + alturasquierda, anotiempo, 12 + alturasquierda, 6 + anotiempo);
                    cb.Fill();
                    cb.Stroke();
                }
     
                alturasiguiente1 = alturasiguiente1 - interlinea;
                // After the Bdatas[71] row the step narrows by 0.81, to 11.19 normally (10.69 with
                // tIp 1), for the rows that follow.
                interlinea = interlinea - .81f;
                cb.BeginText();
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[71], 8), alturasiguiente, alturasiguiente1, 0);
                cb.EndText();
                anotiempo = alturasiguiente1;
                anotiempo = anotiempo - 2;
                if (Bdatas1[53] == "1")
                {
                    cb.Ellipse(0 + alturasquierda, anotiempo, 12 + alturasquierda, 6 + anotiempo);
                    cb.Fill();
                    cb.Stroke();
                }
           
                // Bdatas[103] is written as plain text, not through c.FormatNumeroComayCent. It is
                // left-aligned at x 100, two points above the Bdatas[71] row.
                cb.BeginText();
                cb.ShowTextAligned(Element.ALIGN_LEFT,Bdatas[103], 100, alturasiguiente1+2, 0);
                cb.EndText();

                alturasiguiente1 = alturasiguiente1 - interlinea;
                cb.BeginText();
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[104], 8), alturasiguiente, alturasiguiente1, 0);
                cb.EndText();
                anotiempo = alturasiguiente1;
                anotiempo = anotiempo - 2;
                if (Bdatas1[54] == "1")
                {
                    cb.Ellipse(0 + alturasquierda, anotiempo, 12 + alturasquierda, 6 + anotiempo);
                    cb.Fill();
                    cb.Stroke();
                }
                // Bdatas[72] starts a new group 2.2 steps down; Bdatas[73] and [74] follow 1.1
                // steps apart.
                alturasiguiente1 = alturasiguiente1 - (interlinea * 2.2f);
                cb.BeginText();

                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[72], 8), alturasiguiente, alturasiguiente1, 0);
                cb.EndText();
                anotiempo = alturasiguiente1;
                anotiempo = anotiempo - 2;
                if (Bdatas1[55] == "1")
                {
                    cb.Ellipse(0 + alturasquierda, anotiempo, 12 + alturasquierda, 6 + anotiempo);
                    cb.Fill();
                    cb.Stroke();
                }
                alturasiguiente1 = alturasiguiente1 - (interlinea * 1.1f);
                cb.BeginText();

                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[73], 8), alturasiguiente, alturasiguiente1, 0);
                cb.EndText();
                anotiempo = alturasiguiente1;
                anotiempo = anotiempo - 2;
                if (Bdatas1[56] == "1")
                {
                    cb.Ellipse(0 + alturasquierda, anotiempo, 12 + alturasquierda, 6 + anotiempo);
                    cb.Fill();
                    cb.Stroke();
                }
                alturasiguiente1 = alturasiguiente1 - (interlinea * 1.1f);
                cb.BeginText();
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[74], 8), alturasiguiente, alturasiguiente1, 0);
                cb.EndText();
                anotiempo = alturasiguiente1;
                anotiempo = anotiempo - 2;
                // From here the flags are Bdatas1[58] for Bdatas 74 and 75, Bdatas1[59] for 76,
                // and Bdatas1[60] for 77, 78 and 79.
                if (Bdatas1[58] == "1")
                {
                    cb.Ellipse(0 + alturasquierda, anotiempo, 12 + alturasquierda, 6 + anotiempo);
                    cb.Fill();
                    cb.Stroke();
                }
                // The step widens by 1 (to 12.19 normally) before a 2.2-step gap ahead of
                // Bdatas[75].
                interlinea = interlinea + 1;
                alturasiguiente1 = alturasiguiente1 - (interlinea *2.2f);
                cb.BeginText();
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[75], 8), alturasiguiente, alturasiguiente1, 0);
                cb.EndText();
                anotiempo = alturasiguiente1;
                anotiempo = anotiempo - 2;
                if (Bdatas1[58] == "1")
                {
                    cb.Ellipse(0 + alturasquierda, anotiempo, 12 + alturasquierda, 6 + anotiempo);
                    cb.Fill();
                    cb.Stroke();
                }
                alturasiguiente1 = alturasiguiente1 - (interlinea * 1);
                cb.BeginText();
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[76], 8), alturasiguiente, alturasiguiente1, 0);
                cb.EndText();
                anotiempo = alturasiguiente1;
                anotiempo = anotiempo - 2;
                if (Bdatas1[59] == "1")
                {
                    cb.Ellipse(0 + alturasquierda, anotiempo, 12 + alturasquierda, 6 + anotiempo);
                    cb.Fill();
                    cb.Stroke();
                }
                alturasiguiente1 = alturasiguiente1 - (interlinea * .91f);
                cb.BeginText();
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[77], 8), alturasiguiente, alturasiguiente1, 0);
                cb.EndText();
                anotiempo = alturasiguiente1;
                anotiempo = anotiempo - 2;
                if (Bdatas1[60] == "1")
                {
                    cb.Ellipse(0 + alturasquierda, anotiempo, 12 + alturasquierda, 6 + anotiempo);
                    cb.Fill();
                    cb.Stroke();
                }
                alturasiguiente1 = alturasiguiente1 - (interlinea * .91f);
               

                cb.BeginText();
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[78], 8), alturasiguiente, alturasiguiente1, 0);
                cb.EndText();
                anotiempo = alturasiguiente1;
                anotiempo = anotiempo - 2;
                if (Bdatas1[60] == "1")
                {
                    cb.Ellipse(0 + alturasquierda, anotiempo, 12 + alturasquierda, 6 + anotiempo);
                    cb.Fill();
                    cb.Stroke();
                }
                // Bdatas[80] is plain text, left-aligned at x 100, two points above the Bdatas[78]
                // row.
                cb.BeginText();
                cb.ShowTextAligned(Element.ALIGN_LEFT,Bdatas[80], 100, alturasiguiente1+2, 0);
                cb.EndText();
                alturasiguiente1 = alturasiguiente1 - (interlinea * 2);
      

                cb.BeginText();
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[79], 8), alturasiguiente, alturasiguiente1, 0);
                cb.EndText();
                anotiempo = alturasiguiente1;
                anotiempo = anotiempo - 2;
                if (Bdatas1[60] == "1")
                {
                    cb.Ellipse(0 + alturasquierda, anotiempo, 12 + alturasquierda, 6 + anotiempo);
                    cb.Fill();
                    cb.Stroke();
                }
                // The last block starts 5.2 steps below Bdatas[79] (5.2 × 12.19 ≈ 63.4 points
                // normally). The step then grows by 0.85, to 13.04. No ovals follow, so a single
                // text object covers the rest of the page.
                cb.BeginText();
                alturasiguiente1 = alturasiguiente1 - (interlinea * 5.2f);
                interlinea = interlinea + .85f;
                alturasiguiente = 579;
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[111], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - (interlinea * 1);
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[112], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - (interlinea * 1.7f);

                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[113], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - (interlinea * 1.7f);

                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[114], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - (interlinea * 1.7f);

                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[115], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - (interlinea * 1.7f);

                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[116], 8), alturasiguiente, alturasiguiente1, 0);

                alturasiguiente1 = alturasiguiente1 - (interlinea * 1.7f);
                // From Bdatas[117] on, the step shrinks by 2.05 (13.04 to 10.99 normally), packing
                // the following rows closer together.
                interlinea = interlinea - 2.05f;
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[117], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - (interlinea * 1f);

                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[118], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - (interlinea * 1f);

                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[119], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - interlinea;

                // Bdatas[120] uses the same temp rule as on page 10: written only when Bdatas[18]
                // plus Bdatas[32] is positive, with its row kept either way.
                if (temp > 0)
                {
                    cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[120], 8), alturasiguiente, alturasiguiente1, 0);
                }
                alturasiguiente1 = alturasiguiente1 - interlinea;

                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[121], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - (interlinea * 1f);

                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[122], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - (interlinea * 1f);

                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[123], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - (interlinea * 1f);

                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[124], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - (interlinea * 1f);
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[125], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - (interlinea * 1f);
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[126], 8), alturasiguiente, alturasiguiente1, 0);

                // Bdatas 127 to 132 use mixed gaps of 1.5, 1.7, 1 and 2 steps.
                alturasiguiente1 = alturasiguiente1 - interlinea * 1.5f;
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[127], 8), alturasiguiente, alturasiguiente1, 0);

                alturasiguiente1 = alturasiguiente1 - (interlinea * 1.7f);
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[128], 8), alturasiguiente, alturasiguiente1, 0);

                alturasiguiente1 = alturasiguiente1 - (interlinea * 1.7f);
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[129], 8), alturasiguiente, alturasiguiente1, 0);
                alturasiguiente1 = alturasiguiente1 - (interlinea * 1f);
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[130], 8), alturasiguiente, alturasiguiente1, 0);

                alturasiguiente1 = alturasiguiente1 - interlinea;
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[131], 8), alturasiguiente, alturasiguiente1, 0);

                alturasiguiente1 = alturasiguiente1 - (interlinea * 2f);
                cb.ShowTextAligned(Element.ALIGN_RIGHT, c.FormatNumeroComayCent(Bdatas[132], 8), alturasiguiente, alturasiguiente1, 0);

                // Page 12 ends with the same stamps as page 11: filed line at x 300, confirmation
                // number at (20, 6), and draft text chosen by datasalidasyactivado, Borrador and
                // ef.EfileConfirmado.
                cb.SetFontAndSize(bf2, 6);
                if (ef.EfileConfirmado == 2)
                {
                    cb.SetFontAndSize(bf3, 17);
                    cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 300, 652, 90);
                    cb.SetFontAndSize(bf3, 8);
                    cb.ShowTextAligned(Element.ALIGN_LEFT, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 20, 6, 0);
                }
                if (datasalidasyactivado == false)
                {

                    cb.SetFontAndSize(bf2, 15);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, right - 652, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, right - 500, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, right - 400, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, right - 252, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, right - 100, 0);
                }
                if (Borrador)
                {
                    cb.SetFontAndSize(bf2, 15);
                    cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, right - 622, 0);
                    cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, right - 480, 0);
                    cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, right - 380, 0);
                    cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, right - 232, 0);
                    cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, right - 80, 0);
                }
                if ((datasalidasyactivado) && (ef.EfileConfirmado == 0))
                {
                    cb.SetFontAndSize(bf2, 15);
                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, right - 652, 0);
                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, right - 500, 0);
                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, right - 400, 0);
                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, right - 252, 0);
                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, right - 100, 0);
                }
                cb.EndText();
            }
            catch (Exception e)
            {
                // The exception message, with a fixed suffix, is passed to c.trampa, and the
                // document is returned with whatever was drawn before the failure. The return
                // value alone does not show that the pages are incomplete.
                c.trampa(1, e.Message+ ".errror  creando d1");
                return document;
            }
            // On a normal exit the document passed in is returned, now holding three more pages.
            return document;
        }
    }
}
