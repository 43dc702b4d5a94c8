/*
 * Draws one filled page of a payment form into the PDF being written. It starts a new page, lays
 * page 51 of the template reader underneath, and places text and marks at fixed coordinates on cb.
 * Header and period values come from heding; the amount lines, the table cells and the
 * operation-type choice come from Odatas, read relative to the offset gb. When tIp is 1, some
 * coordinates are nudged for that layout. Stamps are chosen last from ef and from the class state
 * Vercionestudiantyl, Borrador and datasalidasyactivado, and the student branch sets
 * datasalidasyactivado, which changes which draft stamp follows.
 */
using System.Web;

using iTextSharp.text.pdf;
using iTextSharp.text;
using iTextSharp.text.html;
using iTextSharp.text.xml;
using automlib;

namespace GarveMex
{
    public partial class ClassFormalargNew
    {

        /// <summary>
        /// Callers must supply a heding with at least 201 entries (index 200 is read), an Odatas
        /// with at least gb + 61 entries, and a reader with a page 51. Everything is drawn through
        /// cb after document.NewPage, and the same document instance is returned.
        /// </summary>
        public Document anejoO(string[] heding, Document document, PdfContentByte cb, Efiledataextra ef, PdfWriter writer, PdfReader reader, int tIp, float lado, Rectangle psize, string[] Odatas, int gb)
        {

            #region ENCABEZAMIENTO DEL FORMULARIO DE IMPOSICIONES
           
            float left = 20;
            float alturacelda = 780;
            float colum1 = 780;
            // Alto keeps the starting 780 and is never moved afterwards, so the stamps at the end
            // use a fixed base while alturacelda walks down the page.
            float Alto = alturacelda;
            float saltovertical = 12.1F;
            // salto starts at 12.1 and is raised by one before the amount column, so that column
            // steps with 13.1.
            float salto = 12.1F;

            float alto = 0;


            int pagi = 51;

            if (tIp == 1)
            { pagi = 51; }

            BaseFont bf = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, false);
            BaseFont bf2 = BaseFont.CreateFont(BaseFont.COURIER, BaseFont.CP1250, false);
            BaseFont fuente = BaseFont.CreateFont(BaseFont.COURIER, BaseFont.CP1252, false);
            BaseFont fuenteb = BaseFont.CreateFont(BaseFont.COURIER_BOLD, BaseFont.CP1252, false);
            float[] renglones1 = new float[12];
            cb.SetColorFill(Color.BLACK);
            // The page must exist before the template is added, and the template is drawn first so
            // that every later text and mark lands on top of the blank form.
            document.NewPage();

            PdfImportedPage page1;

            page1 = writer.GetImportedPage(reader, pagi);
            cb.AddTemplate(page1, 0, 0);
            #region Primera parte

            // The header text is drawn in Helvetica Bold at size 6 inside one text object, which
            // closes before the ellipses are drawn.
            cb.BeginText();
            cb.SetFontAndSize(bf, 6);
            

            colum1 = 722;
            // Worked trace of the header row at y 722 with tIp 1: left becomes 231 for heding[12],
            // the month goes at 261, heding[14] at 303, heding[21] at 361, the second month at 383
            // (389 minus 6), and heding[15] at 431 (439 minus 8); without tIp 1 each is 10 points
            // further right.
            left = 241;
            alto = 0;
            if (tIp == 1)
            {
                saltovertical -= 0;
                left -= 10;
                colum1 -= 0;


            }
            #region Codigo de Administracion
            string mesaa = "";
            cb.ShowTextAligned(0, heding[12], left + alto, colum1, 0);
            if (tIp == 1)
            {
                left -= 0;
            }
            left += 30;

            mesaa = "enero";
            if (heding[200] == "1")
            {
                mesaa = heding[13];

            }
            mesaa = heding[13];
            
            // When basio is set, the month is written as an empty string, and the same holds for
            // the second month below.
            if (basio) {

                mesaa = "";
            
            
            }

            cb.ShowTextAligned(0, mesaa, left, colum1, 0);//MES
            if (tIp == 1)
            {
                left -= 0;
            }
            left += 42;
            cb.ShowTextAligned(0, heding[14], left - alto, colum1, 0);


            #endregion

            #region PERIODICIDAD
            left += 58;




            cb.ShowTextAligned(0, heding[21], left, colum1, 0);
            left += 28;

            mesaa = "diciembre";
            if (heding[38] == "1")
            {
                mesaa = heding[16];


            }
            mesaa = heding[16];
            if (basio)
            {

                mesaa = "";


            }
            cb.ShowTextAligned(0, mesaa, left - 6, colum1, 0);//MES

            left += 50;
            cb.ShowTextAligned(0, heding[15], left - 8 - alto, colum1, 0);

            #endregion
            #endregion

            #region FORMULARIO WB
            // The text object has to be closed here because ellipses are path drawing, which the
            // PDF format does not allow inside a text block; the size 8 set next is still the font
            // in effect when the next text block opens.
            cb.EndText();
            cb.SetFontAndSize(bf, 8);

            #region Cuadros Operacion x C
            colum1 = 699;
            left = 337;
            if (tIp == 1)
            {
                colum1 -= 0;
                left -= 2;
            }
            // Odatas[gb + 60] picks the operation type: "1" and "2" mark boxes on the row at y
            // 699, "3" marks one 11 points lower, and any other value marks nothing.
            if (Odatas[gb + 60] == "1")
            {
                // The ellipse fills a 12 by 8 box whose lower-left corner is at (left, colum1).
                // Fill runs before Stroke, so the mark is solid black.
                cb.Ellipse(0 + left, colum1, 12 + left, 8 + colum1);
                cb.SetColorFill(Color.BLACK);
                cb.Fill();
                cb.Stroke();
            }

            left += 73;
            if (Odatas[gb + 60] == "2")
            {
                cb.Ellipse(0 + left, colum1, 12 + left, 8 + colum1);
                cb.SetColorFill(Color.BLACK);
                cb.Fill();
                cb.Stroke();
            }

            colum1 -= 11;
            left = 372.5f;
            if (tIp == 1)
            {
                colum1 -= 0;
                left -= 4;
            }
            if (Odatas[gb + 60] == "3")
            {
                // With tIp 1, the third option ends at x 374.5, which is 372.5 minus 4 plus 6.
                if (tIp == 1)
                {
                    left += 6;
                }

                cb.Ellipse(0 + left, colum1, 12 + left, 8 + colum1);
                cb.SetColorFill(Color.BLACK);
                cb.Fill();
                cb.Stroke();
            }
            #endregion
            #endregion

            // From here on the fill colour stays blue, so all remaining text, stamps included, is
            // drawn in blue.
            cb.SetColorFill(Color.BLUE);

            left = 50;
            alturacelda = 694;

            cb.BeginText();
            if (tIp == 1)
            {
                alturacelda -= 0;
            }
            // The taxpayer line joins four heding values with two spaces between them at x 50, and
            // heding[28] goes at x 500 on the same baseline.
            cb.ShowTextAligned(0, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29], left, alturacelda, 0);
            left += 450;
            cb.ShowTextAligned(0, heding[28], left, alturacelda, 0);



            cb.SetFontAndSize(bf, 7.5f);
            // After this, salto is 13.1, so each step of salto * 0.8 moves 10.48 down and each
            // step of salto * 1.7 moves 22.27 down.
            salto++;



            left = 577;
            alturacelda = 664;
            if (tIp == 1)
            {

                left += 0;
                alturacelda -= 0;
            }
            if (tIp == 1)
            {
                left -= 0;
            }
            // alturacelda is a running cursor for the amount column at x 577. For example, the
            // first three values land at y 664, 653.52 and 643.04. Any change to one step shifts
            // every row below it.
            cb.ShowTextAligned(2, Odatas[ 2 + gb], left, alturacelda, 0);
            if (tIp == 1)
            {
                left += 0;
                alturacelda -= 0;
            }
            alturacelda -= salto * 0.8F;
            cb.ShowTextAligned(2, Odatas[ 3 + gb], left, alturacelda, 0);
            alturacelda -= salto * 0.8F;
            if (tIp == 1)
            {
                left += 0;
                alturacelda -= 0;
            }
            cb.ShowTextAligned(2, Odatas[ 4 + gb], left, alturacelda, 0);
            alturacelda -= salto * 0.8F;
            if (tIp == 1)
            {
                alturacelda -= 0;
            }
            cb.ShowTextAligned(2, Odatas[ 5 + gb], left, alturacelda, 0);
            if (tIp == 1)
            {
                alturacelda -= 0;
            }
            alturacelda -= salto * 0.8F + 0;
            cb.ShowTextAligned(2, Odatas[25 + gb], left, alturacelda, 0);
            alturacelda -= salto * 1.4F;
            if (tIp == 1)
            {
                // The tIp 1 adjustments add up along the cursor: here every later row sits 5
                // points lower, and the +11 and +2 corrections further down pull later rows back
                // up.
                alturacelda -= 5;
            }
            cb.ShowTextAligned(2, Odatas[ 1 + gb], left, alturacelda, 0);


            alturacelda -= salto * 1;
            cb.ShowTextAligned(2, Odatas[ 6 + gb], left, alturacelda, 0);
            if (tIp == 1)
            {
                alturacelda += 0;
            }
            alturacelda -= salto * 1.7F;
            cb.ShowTextAligned(2, Odatas[ 7 + gb], left, alturacelda, 0);
            if (tIp == 1)
            {
                // With tIp 1, this +11 shortens the next 22.27 step to an effective 11.27.
                alturacelda += 11;
            }
            alturacelda -= salto * 1.7F;
            cb.ShowTextAligned(2, Odatas[21 + gb], left, alturacelda, 0);
            if (tIp == 1)
            {
                alturacelda += 2;
            }
            alturacelda -= salto * 1.8F;
            cb.ShowTextAligned(2, Odatas[24 + gb], left, alturacelda, 0);
            if (tIp == 1)
            {
                alturacelda -= 0;
            }
            alturacelda -= salto * 0.8F;
            cb.ShowTextAligned(2, Odatas[ 8 + gb], left, alturacelda, 0);
            alturacelda -= salto * 0.8F;
            if (tIp == 1)
            {
                alturacelda -= 0;
            }
            cb.ShowTextAligned(2, Odatas[16 + gb], left, alturacelda, 0);
            alturacelda -= salto * 1.7F;
            if (tIp == 1)
            {
                alturacelda += 11;
            }
            cb.ShowTextAligned(2, Odatas[18 + gb], left, alturacelda, 0);
            alturacelda -= salto * 1;
            if (tIp == 1)
            {
                alturacelda += 2;
            }
            cb.ShowTextAligned(2, Odatas[17 + gb], left, alturacelda, 0);
            alturacelda -= salto * 0.8F;
            cb.ShowTextAligned(2, Odatas[ 9 + gb], left, alturacelda, 0);
            if (tIp == 1)
            {
                alturacelda -= 0;
            }
            alturacelda -= salto * 0.81F;
            cb.ShowTextAligned(2, Odatas[ 10 + gb], left, alturacelda, 0);
            alturacelda -= salto * 1.2F;
            if (tIp == 1)
            {
                alturacelda += 2;
            }
            cb.ShowTextAligned(2, Odatas[ 11 + gb], left, alturacelda, 0);
            alturacelda -= 30;
            if (tIp == 1)
            {
                alturacelda -= 0;
            }
            cb.ShowTextAligned(2, Odatas[ 12 + gb], left, alturacelda, 0);
            alturacelda -= 12;
            if (tIp == 1)
            {
                alturacelda += 0;
            }
            cb.ShowTextAligned(2, Odatas[ 13 + gb], left, alturacelda, 0);
            alturacelda -= 12;
            cb.ShowTextAligned(2, Odatas[ 14 + gb], left, alturacelda, 0);
            // The 88-point jump skips a part of the template before the next group of amounts.
            alturacelda -= 88;
            if (tIp == 1)
            {
                alturacelda -= 0;
            }
            cb.ShowTextAligned(2, Odatas[ 15 + gb], left, alturacelda, 0);
            alturacelda -= 10;
            if (tIp == 1)
            {
                alturacelda -= 0;
            }
            cb.ShowTextAligned(2, Odatas[20 + gb], left, alturacelda, 0);
            alturacelda -= 10;
            if (tIp == 1)
            {
                alturacelda -= 0;
            }
            cb.ShowTextAligned(2, Odatas[26 + gb], left, alturacelda, 0);
            alturacelda -= 25;
            if (tIp == 1)
            {
                alturacelda -= 0;
            }
            cb.ShowTextAligned(2, Odatas[27 + gb], left, alturacelda, 0);
            if (tIp == 1)
            {
                alturacelda += 0;
            }
            alturacelda -= 45;
            cb.ShowTextAligned(2, Odatas[28 + gb], left, alturacelda, 0);
            alturacelda -= 10;
            cb.ShowTextAligned(2, Odatas[29 + gb], left, alturacelda, 0);
            alturacelda -= 10;
            cb.ShowTextAligned(2, Odatas[30 + gb], left, alturacelda, 0);
            alturacelda -= 24;
            cb.ShowTextAligned(2, Odatas[31 + gb], left, alturacelda, 0);

            // These are the x positions of the five columns of the closing table; only the first
            // five slots of renglones1 are used.
            renglones1[0] = 70;
            renglones1[1] = 230;
            renglones1[2] = 350;
            renglones1[3] = 460;
            renglones1[4] = 569;


            // The table rows are 11.1 apart, and the first row sits 55 points below the last
            // amount written above.
            saltovertical = 11.1F;
            alturacelda -= 55;
            cb.ShowTextAligned(2, Odatas[32 + gb], renglones1[0], alturacelda, 0);
            cb.ShowTextAligned(2, Odatas[33 + gb], renglones1[1], alturacelda, 0);
            // The middle column reads Odatas indices 22, 23, 53, 54 and 58, out of sequence with
            // the other columns, so the index on each line has to be kept as it stands.
            cb.ShowTextAligned(2, Odatas[22 + gb], renglones1[2], alturacelda, 0);
            cb.ShowTextAligned(2, Odatas[34 + gb], renglones1[3], alturacelda, 0);
            cb.ShowTextAligned(2, Odatas[35 + gb], renglones1[4], alturacelda, 0);
            alturacelda -= saltovertical;
            cb.ShowTextAligned(2, Odatas[36 + gb], renglones1[0], alturacelda, 0);
            cb.ShowTextAligned(2, Odatas[37 + gb], renglones1[1], alturacelda, 0);
            cb.ShowTextAligned(2, Odatas[23 + gb], renglones1[2], alturacelda, 0);
            cb.ShowTextAligned(2, Odatas[38 + gb], renglones1[3], alturacelda, 0);
            cb.ShowTextAligned(2, Odatas[39 + gb], renglones1[4], alturacelda, 0);
            alturacelda -= saltovertical;
            cb.ShowTextAligned(2, Odatas[40 + gb], renglones1[0], alturacelda, 0);
            cb.ShowTextAligned(2, Odatas[41 + gb], renglones1[1], alturacelda, 0);
            cb.ShowTextAligned(2, Odatas[53 + gb], renglones1[2], alturacelda, 0);
            cb.ShowTextAligned(2, Odatas[42 + gb], renglones1[3], alturacelda, 0);
            cb.ShowTextAligned(2, Odatas[43 + gb], renglones1[4], alturacelda, 0);
            alturacelda -= saltovertical;
            cb.ShowTextAligned(2, Odatas[44 + gb], renglones1[0], alturacelda, 0);
            cb.ShowTextAligned(2, Odatas[45 + gb], renglones1[1], alturacelda, 0);
            cb.ShowTextAligned(2, Odatas[54 + gb], renglones1[2], alturacelda, 0);
            cb.ShowTextAligned(2, Odatas[46 + gb], renglones1[3], alturacelda, 0);
            cb.ShowTextAligned(2, Odatas[47 + gb], renglones1[4], alturacelda, 0);
            alturacelda -= saltovertical;
            cb.ShowTextAligned(2, Odatas[48 + gb], renglones1[0], alturacelda, 0);
            cb.ShowTextAligned(2, Odatas[49 + gb], renglones1[1], alturacelda, 0);
            cb.ShowTextAligned(2, Odatas[58 + gb], renglones1[2], alturacelda, 0);
            cb.ShowTextAligned(2, Odatas[50 + gb], renglones1[3], alturacelda, 0);
            cb.ShowTextAligned(2, Odatas[51 + gb], renglones1[4], alturacelda, 0);
            alturacelda -= saltovertical;
            // The last table row fills only the fifth column, with Odatas[52 + gb].
            cb.ShowTextAligned(2, Odatas[52 + gb], renglones1[4], alturacelda, 0);


            #endregion




            cb.SetFontAndSize(bf, 6);
            // Only when EfileConfirmado is 2 does the page get the vertical electronic-filing
            // stamp at (300, 652) and the confirmation number near the bottom-left corner, both in
            // Courier.
            if (ef.EfileConfirmado == 2)
            {
                cb.SetFontAndSize(bf2, 17);
                cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 300, 652, 90);
                cb.SetFontAndSize(bf2, 7);
                cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 32, 12, 0);
               
            }
            
            // The student licence stamp draws two vertical lines at y 728 (Alto minus 52), at x
            // lado minus 420 and lado minus 220. It also sets datasalidasyactivado, and it must
            // run before the two checks below, which read that flag.
            if (Vercionestudiantyl)
            {
                datasalidasyactivado = true;
                cb.SetFontAndSize(bf2, 17);
                cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", lado - 420, Alto - 52, 90);
                cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", lado - 220, Alto - 52, 90);

            }
            // Without datasalidasyactivado, five horizontal draft lines are stamped at x 500, from
            // y 128 (Alto minus 652) up to y 680. This block never runs in student mode, because
            // the branch above has just set the flag.
            if (!datasalidasyactivado)
            {
                cb.SetFontAndSize(bf, 15);
                cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, Alto - 652, 0);
                cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, Alto - 500, 0);
                cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, Alto - 400, 0);
                cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, Alto - 252, 0);
                cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, Alto - 100, 0);


            }

         
            
            // Borrador works on its own, so its lines can appear together with the previous set;
            // its rows sit 20 to 30 points below that set's rows.
            if (Borrador)
                 {
                cb.SetFontAndSize(bf, 15);
                cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, Alto - 622, 0);
                cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, Alto - 480, 0);
                cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, Alto - 380, 0);
                cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, Alto - 232, 0);
                cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, Alto - 80, 0);


            }


            // This stamp needs datasalidasyactivado together with an unconfirmed filing
            // (EfileConfirmado 0). In student mode with EfileConfirmado 0 it replaces the plain
            // draft lines, and with EfileConfirmado 2 the electronic-filing stamp appears instead.
            if (datasalidasyactivado && ef.EfileConfirmado == 0)
            {
                cb.SetFontAndSize(bf, 15);
                cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, Alto - 652, 0);
                cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, Alto - 500, 0);
                cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, Alto - 400, 0);
                cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, Alto - 252, 0);
                cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, Alto - 100, 0);
            
            
            }


            cb.EndText();

            // The document passed in is returned without any change of its own; all drawing has
            // already gone into cb on the new page.
            return document;

        }


    }
}
