/*
 * Fills in two pages of a PDF form template embedded in the assembly by stamping text over them
 * with iTextSharp. ClasINFOAnejoL copies template page 5 into InformaAnejoL.pdf, and
 * ClasINFOAnejoL2 copies page 6 into Informat2.pdf, both in the folder held by
 * Direcion_Generar_pdf. Each method takes the same inputs: datas for amounts and checkbox flags,
 * heding for header text, and tIp, where the value 1 shifts many coordinates by a few points. Both
 * store the output path in the shared field pdf_generado, add a rotated watermark when
 * Vercionestudiantyl is set, and stamp VOID unless datasalidasyactivado is true. Each returns true
 * after closing its document, or false after passing any exception to trampa; the properties at
 * the end read and write other fields of the partial class.
 */
using System;
using System.Collections.Generic;
using System.Reflection;
using System.IO;
using iTextSharp.text.pdf;
using iTextSharp.text;


namespace GarveMex
{
    public partial class Clasxtras
    {


        /// <summary>
        /// Builds the first output page: it imports template page 5 as the background, writes a
        /// header row from heding, paints a white ellipse, then switches to blue and writes
        /// checkbox marks and right-aligned amounts from datas. datas must hold at least 184
        /// entries, because indexes up to 183 are read, and heding at least 38; a shorter array
        /// throws inside the try and the method returns false.
        /// </summary>
        public bool ClasINFOAnejoL(string[] datas, string[] heding, int tIp)
        {


            // Any exception from here to the return, such as a short array or a resource that is
            // not found, is caught below, logged and turned into false.
            try
            {

                int unapaginas = 0;

                Assembly assem = Assembly.GetExecutingAssembly();
                // Manifest resource name of the form template; GetManifestResourceStream returns
                // null when no resource with this exact name is embedded.
                string nombrefiledontPU = "GarveMex.clasescorp.corpor.4801S.pdf";
                Stream resourceStreamd1 = assem.GetManifestResourceStream(nombrefiledontPU);

                // Template page number used for both the page size and the imported background, so
                // the output page matches page 5 exactly.
                int maxpaginas = 5;

                // we retrieve the total number of pages
                PdfReader read = new PdfReader(resourceStreamd1);
                int numberOfPages = read.NumberOfPages;

                // The output document is created with this rectangle, and its width and height
                // become x and y, the top-right corner that later offsets such as x - 126 count
                // from.
                Rectangle psize = read.GetPageSize(maxpaginas);

                float width = psize.Width;
                float height = psize.Height;




                float x = width;
                float y = height;

                // ocom supplies FormatNumeroComayCent for every amount and Company for the
                // optional footer line.
                automlib.Cautom ocom = new automlib.Cautom();

                float Ix = x;
                float Iy = y;

                float x2 = x;
                float y2 = y;
                // Vertical step in points between rows of amounts; later moves use multiples of
                // it, such as 2.5 or 4.5, to jump over form lines.
                float interlineado = 12.1f;








                float x8 = x;
                float y8 = y;

                // The path is kept in the shared field pdf_generado so other code can find the
                // file; FileMode.Create replaces any existing file with that name.
                pdf_generado = Direcion_Generar_pdf + @"InformaAnejoL.pdf";
                // The 50-point margins have no effect on placement, because everything is drawn at
                // absolute coordinates through DirectContent.
                Document document = new Document(psize, 50, 50, 50, 50);
                PdfWriter writer = PdfWriter.GetInstance(document, new FileStream(pdf_generado, FileMode.Create));


                // The document must be open before NewPage and GetImportedPage can add content to
                // it.
                document.Open();


                PdfContentByte cb = writer.DirectContent;


                document.NewPage();


                PdfImportedPage page = writer.GetImportedPage(read, maxpaginas);


                // Placing the imported page at 0,0 without scaling puts the blank form underneath
                // everything drawn afterwards.
                cb.AddTemplate(page, 0, 0);



                // Both are standard Type 1 fonts, so no font file is embedded; bf_arial is used
                // for the data and VOID, and bf_arial_normal only for the student watermark.
                BaseFont bf_arial = BaseFont.CreateFont("Helvetica-Bold", "Cp1252", false);

                BaseFont bf_arial_normal = BaseFont.CreateFont("Courier", "Cp1250", false);





                float Ix3 = x;
                float Iy3 = y;






                // First text object, the header row; it uses the default fill colour because blue
                // is set only after the ellipse.
                cb.BeginText();



                // The header row starts at 240,678 in absolute points, or at 330,676 when tIp is
                // 1.
                y2 = 678;
                x2 = 240;



                if (tIp == 1)
                {
                    x2 += 90;
                }


                if (tIp == 1)
                {
                    y2 -= 2;
                }


                cb.SetFontAndSize(bf_arial, 7);


                // Alignment 0 is left alignment, so each x2 is the left edge of a field. The left
                // edges for heding 12, 13, 14, 21, 16 and 15 are 240, 262, 309, 369, 399 and 434
                // when tIp is 0, and 330, 352, 359, 423, 453 and 488 when tIp is 1.
                cb.ShowTextAligned(0, heding[12], x2, y2, 0);

                x2 += 22;

                cb.ShowTextAligned(0, heding[13], x2, y2, 0);

                if (tIp == 1)
                {
                    x2 -= 40;
                }
                x2 += 47;

                // The first two characters are removed only when the value is longer than 3, so
                // "12345678" prints as "345678" and "123" prints unchanged. The new string is
                // written back into the caller's array, so calling again with the same array
                // removes two more characters.
                if (heding[14].Length > 3)
                {
                    // solo para censurar el nit
                    heding[14] = heding[14].Remove(0, 2);


                }



                cb.ShowTextAligned(0, heding[14], x2, y2, 0); //  solo es nit quitale los primeros corocticer    censurar

                x2 += 60;

                if (tIp == 1)
                {
                    x2 += 4;
                }

                cb.ShowTextAligned(0, heding[21], x2, y2, 0);

                x2 += 30;

                cb.ShowTextAligned(0, heding[16], x2, y2, 0);

                x2 += 35;


                if (tIp == 1)
                {
                    x2 -= 0;
                }



                // The same two-character removal applies to heding[15], also written back into the
                // caller's array, before it is drawn at the last header position.
                if (heding[15].Length > 3)
                {
                    // solo para censurar el nit
                    heding[15] = heding[15].Remove(0, 2);


                }





                cb.ShowTextAligned(0, heding[15], x2, y2, 0);

                // The font and size set here stay in the graphics state and still apply when the
                // next text object opens.
                cb.SetFontAndSize(bf_arial, 9);


                // The text object closes here because the ellipse below uses path operators, which
                // are not allowed between BeginText and EndText.
                cb.EndText();








                Ix3 = x;
                Iy3 = y;


                // Paints a white ellipse to blank out part of the template. With tIp 1 its box
                // starts at width - 550, height - 117 and is 60 by 60 points, which on a 612 by
                // 792 page starts at 62,675; otherwise the box starts at the fixed corner 64,685
                // and is 55 by 50 points.
                if (tIp == 1)
                {
                    Ix3 -= 550;
                    Iy3 -= 117;

                    cb.Ellipse(0 + Ix3, Iy3, 60 + Ix3, 60 + Iy3);   // circulo de genetar
                    cb.SetColorFill(iTextSharp.text.Color.WHITE);
                    cb.Fill();
                    cb.Stroke();
                    // The fill colour stays blue, so all text drawn after this point in this
                    // method is blue.
                    cb.SetColorFill(iTextSharp.text.Color.BLUE);
                }
                else
                {
                    Ix3 = 64;
                    Iy3 = 685;

                    cb.Ellipse(0 + Ix3, Iy3, 55 + Ix3, 50 + Iy3);   // circulo de genetar
                    cb.SetColorFill(iTextSharp.text.Color.WHITE);
                    cb.Fill();
                    cb.Stroke();
                    cb.SetColorFill(iTextSharp.text.Color.BLUE);

                }




                cb.BeginText();
                x8 -= 580;
                y8 -= 145;


                if (tIp == 1)
                {
                    y8 -= 8;
                }

                cb.ShowTextAligned(0, heding[37], x8, y8, 0);



                if (tIp == 1)
                {
                    x8 += 10;
                }



                cb.ShowTextAligned(0, heding[10], x8 + 420, y8, 0);

                if (tIp == 1)
                {
                    y8 -= 4;
                }



                if (tIp == 1)
                {
                    x8 -= 9;
                }


                // x8 is set to an absolute value here, which discards the tIp shifts made just
                // above, and y8 drops 37 points to the first row of checkboxes.
                x8 = 35;
                y8 -= 37;
                // A checkbox prints X only when its datas entry equals "1"; any other value,
                // including null, leaves it empty. On this row, datas 182, 171, 172 and 173 sit at
                // x 35, 115, 223 and 363, or at 35, 120, 233 and 373 when tIp is 1.
                if (datas[182] == "1")
                {
                    cb.ShowTextAligned(0, "X", x8, y8, 0);
                }

                x8 += 80;
                if (tIp == 1)
                {
                    x8 += 5;
                }



                if (datas[171] == "1")
                {
                    cb.ShowTextAligned(0, "X", x8, y8, 0);
                }

                x8 += 108;
                if (tIp == 1)
                {
                    x8 += 5;
                }



                if (datas[172] == "1")
                {
                    cb.ShowTextAligned(0, "X", x8, y8, 0);
                }
                x8 += 140;

                if (datas[173] == "1")
                {
                    cb.ShowTextAligned(0, "X", x8, y8, 0);
                }




                if (tIp == 1)
                {
                    y8 -= 2;
                }




                if (tIp == 1)
                {
                    x8 -= 9;
                }


                // The second row of checkboxes is 19 points lower, or 21 with tIp 1, and holds
                // datas 174, 176 and 183 at x 210, 350 and 460. The third row is 17 points further
                // down and holds datas 175 and 177 at 210 and 350.
                y8 -= 19;

                x8 = 210;
                if (datas[174] == "1")
                {
                    cb.ShowTextAligned(0, "X", x8, y8, 0);
                }
                x8 += 140;
                if (datas[176] == "1")
                {
                    cb.ShowTextAligned(0, "X", x8, y8, 0);
                }

                x8 += 110;
                if (datas[183] == "1")
                {
                    cb.ShowTextAligned(0, "X", x8, y8, 0);
                }
                y8 -= 17; x8 = 210;

                if (datas[175] == "1")
                {
                    cb.ShowTextAligned(0, "X", x8, y8, 0);
                }
                x8 += 140;

                if (datas[177] == "1")
                {
                    cb.ShowTextAligned(0, "X", x8, y8, 0);
                }

                // Amounts are right-aligned (alignment 2), so x8 = 576, or 581 with tIp 1, is the
                // right edge of the amount column; each value goes through FormatNumeroComayCent
                // with 8 before it is drawn.
                y8 -= 32; x8 = 576;

                if (tIp == 1)
                {
                    y8 -= 7;
                }
                if (tIp == 1)
                {
                    x8 += 5;
                }






                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[1], 8), x8, y8, 0);     // 1
                y8 -= interlineado * 1;
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[3], 8), x8, y8, 0);   //   2

                // datas[2] shares the row of datas[3] but ends 432 points further left: at 144, or
                // at 124 with tIp 1 because of a temporary 25-point shift that is undone right
                // after.
                if (tIp == 1)
                {
                    x8 -= 25;
                }

                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[2], 8), x8 - 432, y8, 0);

                if (tIp == 1)
                {
                    x8 += 25;
                }


                y8 -= interlineado * 2.5f;

                if (tIp == 1)
                {
                    y8 += 3;
                }




                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[4], 8), x8, y8, 0);     // 3


                // Ix still holds the page width, so datas[5] ends 126 points in from the right
                // edge and 30 points below the datas[4] row. From here, Ix and Iy carry a separate
                // column of amounts that does not depend on x8 and y8.
                Ix -= 126;
                Iy = y8 - 30;


                if (tIp == 1)
                {
                    Ix += 2;
                }


                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[5], 8), Ix, Iy, 0);


                // x8 moves from the amount column to the mark pairs: 576 - 363 = 213 with tIp 0,
                // or 581 - 363 - 9.2 = 208.8 with tIp 1. The "XX" marks for datas 181 and 180 are
                // printed there, 43 points apart, or 35 apart with tIp 1.
                x8 -= 363;



                if (tIp == 1)
                {
                    x8 -= 9.2f;
                }


                y8 -= interlineado * 4.5f;
                if (datas[181] == "1")
                {
                    cb.ShowTextAligned(0, "XX", x8, y8, 0);
                }
                x8 += 43;


                if (tIp == 1)
                {
                    x8 -= 8;
                }


                if (datas[180] == "1")
                {
                    cb.ShowTextAligned(0, "XX", x8, y8, 0);
                }







                // datas 6 to 12 form a column with one line between values, whose right edge is
                // 216 points from the right edge of the page, or 223.2 with tIp 1.
                Ix -= 90;
                Iy -= interlineado * 3;

                if (tIp == 1)
                {
                    Ix -= 9.2f;
                }




                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[6], 8), Ix, Iy, 0);
                Iy -= interlineado * 1;
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[7], 8), Ix, Iy, 0);
                Iy -= interlineado * 1;
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[8], 8), Ix, Iy, 0);
                Iy -= interlineado * 1;
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[9], 8), Ix, Iy, 0);
                Iy -= interlineado * 1;
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[10], 8), Ix, Iy, 0);
                Iy -= interlineado * 1;
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[11], 8), Ix, Iy, 0);
                Iy -= interlineado * 1;
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[12], 8), Ix, Iy, 0);

                // x8 moves back 43 points to the left mark of the earlier pair (23 points further
                // left with tIp 1), and y8 drops 7.9 lines, for the "XX" pair from datas 179 and
                // 178.
                x8 -= 43;


                if (tIp == 1)
                {
                    x8 -= 23;
                }


                if (tIp == 1)
                {
                    y8 -= 3;
                }


                y8 -= interlineado * 7.9f;

                if (datas[179] == "1")
                {
                    cb.ShowTextAligned(0, "XX", x8, y8, 0);
                }


                if (tIp == 1)
                {
                    x8 -= 12;
                }



                x8 += 43;
                if (datas[178] == "1")
                {
                    cb.ShowTextAligned(0, "XX", x8, y8, 0);
                }


                // Last amount block: datas 13 to 15 run down a column 90 points left of the
                // previous one; datas 16 and 17 sit on the datas[15] row, 90 and 180 points
                // further right; and datas 18 to 23 start one row lower, in a column 270 points
                // right of the first. With tIp 0 on a 612-point-wide page, these right edges are
                // 306, 396, 486 and 576.
                Ix -= 90;
                Iy -= interlineado * 1.9f;
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[13], 8), Ix, Iy, 0);
                Iy -= interlineado * 1;
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[14], 8), Ix, Iy, 0);
                Iy -= interlineado * 1;
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[15], 8), Ix, Iy, 0);
                Ix += 90;
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[16], 8), Ix, Iy, 0);
                Ix += 90;
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[17], 8), Ix, Iy, 0);
                Iy -= interlineado * 1;
                Ix += 90;
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[18], 8), Ix, Iy, 0);
                Iy -= interlineado * 1;
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[19], 8), Ix, Iy, 0);
                Iy -= interlineado * 1;
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[20], 8), Ix, Iy, 0);
                Iy -= interlineado * 1;
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[21], 8), Ix, Iy, 0);
                Iy -= interlineado * 1;
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[22], 8), Ix, Iy, 0);
                Iy -= interlineado * 1;
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[23], 8), Ix, Iy, 0);


                cb.SetFontAndSize(bf_arial, 6);
                // The Company line is drawn only when unapaginas is not 0, 47 points in from the
                // right edge and 225 points above the bottom, since y - y is 0.
                if (unapaginas != 0)
                {
                    cb.ShowTextAligned(2, ocom.Company, x - 47, y - y + 225, 0);
                }



                // When Vercionestudiantyl is set, datasalidasyactivado is set to true, which
                // suppresses the VOID stamp below; this method does not reset that field. Two
                // watermark strings, rotated 90 degrees, are then drawn in the fixed-pitch font.
                if (Vercionestudiantyl == true)
                {
                    datasalidasyactivado = true;









                    cb.SetFontAndSize(bf_arial_normal, 17);
                    cb.ShowTextAligned(2, @"LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", x - 420, y - 52, 90);
                    cb.ShowTextAligned(2, @"LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", x - 220, y - 52, 90);



                }



                // VOID is drawn in 170-point type whenever datasalidasyactivado is false,
                // right-aligned 20 points in from the right edge and 352 points below the top.
                if (datasalidasyactivado == false)
                {





                    cb.SetFontAndSize(bf_arial, 170);
                    cb.ShowTextAligned(2, @"VOID", x - 20, y - 352, 0);   //AQUI va void xq no tine rtenciones is null
                }





                cb.EndText();













                // Closing the document writes the page and finishes the PDF in the FileStream
                // given to the writer.
                document.Close();



                return true;


            }
            catch (Exception er)
            {

                // A new Cautom is created because the ocom from the try block is out of scope
                // here; trampa receives the code 1 and the exception message with a fixed suffix.
                automlib.Cautom ocom = new automlib.Cautom();
                ocom.trampa(1, er.Message + @".errror  creando d1");

                return false;


            }

        }



        /// <summary>
        /// Builds the second output page from template page 6 into Informat2.pdf: two header
        /// strings, a two-column table of amounts with a few extra fields beside it, and two
        /// shorter columns lower down. No fill colour is set, so all text uses the default. datas
        /// is read up to index 95 and heding up to index 37.
        /// </summary>
        public bool ClasINFOAnejoL2(string[] datas, string[] heding, int tIp)
        {

            try
            {

                int unapaginas = 0;

                Assembly assem = Assembly.GetExecutingAssembly();
                string nombrefiledontPU = "GarveMex.clasescorp.corpor.4801S.pdf";
                Stream resourceStreamd1 = assem.GetManifestResourceStream(nombrefiledontPU);

                // Page 6 of the same embedded template provides both the output page size and the
                // background.
                int maxpaginas = 6;

                    // we retrieve the total number of pages
                PdfReader read = new PdfReader(resourceStreamd1);
                int numberOfPages = read.NumberOfPages;

                Rectangle psize = read.GetPageSize(maxpaginas);

                float width = psize.Width;
                float height = psize.Height;




                float x = width;
                float y = height;

                automlib.Cautom ocom = new automlib.Cautom();

                float x2 = x;
                float y2 = y;
                float interlineado = 12.1f;








                pdf_generado = Direcion_Generar_pdf + @"Informat2.pdf";
                Document document = new Document(psize, 50, 50, 50, 50);
                PdfWriter writer = PdfWriter.GetInstance(document, new FileStream(pdf_generado, FileMode.Create));


                document.Open();


                PdfContentByte cb = writer.DirectContent;


                document.NewPage();


                PdfImportedPage page = writer.GetImportedPage(read, maxpaginas);


                cb.AddTemplate(page, 0, 0);


                BaseFont bf_arial = BaseFont.CreateFont("Helvetica-Bold", "Cp1252", false);

                BaseFont bf_arial_normal = BaseFont.CreateFont("Courier", "Cp1250", false);


                cb.SetFontAndSize(bf_arial, 9);

                cb.BeginText();




                // heding[37] and heding[10] are placed 8 points below the top edge, 580 and 160
                // points left of the right edge.
                cb.ShowTextAligned(0, heding[37], x2 - 580, y2 - 8, 0);




                cb.ShowTextAligned(0, heding[10], x2 - 580 + 420, y2 - 8, 0);








                x2 -= 33;
                y2 = y - 40;





                // Every row step on this page, including the lower columns, becomes 11.9 points.
                interlineado -= 0.2f;   // este es un ajuste para q quede como la u origianl imprimid bien el formulario sino se corre algo en el interlineado






                // desp is the gap between the two main columns. The left column, ending at x2,
                // holds datas 24 to 36, 38, 39, 41 to 51 and 63; the right column, ending at x2 +
                // 95, holds datas 68 to 94 in order, followed by datas[64] on its own.
                float desp = 95;

                x2 = 479;

                y2 = 732;


                // With tIp 1, the whole two-column table moves 15 points right, so its left column
                // ends at 494.
                if (tIp == 1)
                {
                    x2 += 15;
                }




                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[24], 8), x2, y2, 0);
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[68], 8), x2 + desp, y2, 0);
                y2 -= interlineado * 1;  // 2

               
                // datas[95] is an extra field on the second row; it ends 192 points left of the
                // main column and 1 point lower.
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[95], 8), x2 - 192, y2 - 1, 0);


                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[25], 8), x2, y2, 0);
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[69], 8), x2 + desp, y2, 0);
                y2 -= interlineado * 1;  // 3



             
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[26], 8), x2, y2, 0);
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[70], 8), x2 + desp, y2, 0);
                y2 -= interlineado * 1;  // 4



         
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[27], 8), x2, y2, 0);
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[71], 8), x2 + desp, y2, 0);
                y2 -= interlineado * 1;  // 5


                
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[28], 8), x2, y2, 0);
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[72], 8), x2 + desp, y2, 0);
                y2 -= interlineado * 1;  // 6


                
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[29], 8), x2, y2, 0);
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[73], 8), x2 + desp, y2, 0);
                y2 -= interlineado * 1;   // 7


                
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[30], 8), x2, y2, 0);
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[74], 8), x2 + desp, y2, 0);
                y2 -= interlineado * 1;  // 8



             
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[31], 8), x2, y2, 0);
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[75], 8), x2 + desp, y2, 0);
                y2 -= interlineado * 1;   // 9


           
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[32], 8), x2, y2, 0);
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[76], 8), x2 + desp, y2, 0);
                y2 -= interlineado * 1;   // 10



              
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[33], 8), x2, y2, 0);
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[77], 8), x2 + desp, y2, 0);
                y2 -= interlineado * 1;    // 11

                // On this row, two extra fields end 255 and 180 points left of the main column;
                // with tIp 1, only datas[56] gets a 20-point rightward shift, which is undone
                // right after.
                if (tIp == 1)
                {
                    x2 += 20;
                }

               
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[56], 8), x2 - 255, y2, 0);

                if (tIp == 1)
                {
                    x2 -= 20;
                }


               
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[57], 8), x2 - 180, y2, 0);


            
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[34], 8), x2, y2, 0);
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[78], 8), x2 + desp, y2, 0);
                y2 -= interlineado * 1;    //12



               
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[35], 8), x2, y2, 0);
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[79], 8), x2 + desp, y2, 0);
                y2 -= interlineado * 1;    //13



               
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[36], 8), x2, y2, 0);
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[80], 8), x2 + desp, y2, 0);
                y2 -= interlineado * 1;   //14




               
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[38], 8), x2, y2, 0);

                if (tIp == 1)
                {
                    x2 -= 5;
                }



                
                // datas[37] ends 262 points left of the main column (5 points further left with
                // tIp 1) and 2 points below the row of datas[38].
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[37], 8), x2 - 262, y2 - 2, 0);


                if (tIp == 1)
                {
                    x2 += 5;
                }



          
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[81], 8), x2 + desp, y2, 0);
                y2 -= interlineado * 1;   //15


               
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[39], 8), x2, y2, 0);
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[82], 8), x2 + desp, y2, 0);
                y2 -= interlineado * 1;  // 16


               
                // datas[40] ends 232 points left of the main column and 2 points below the row it
                // shares with datas[41].
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[40], 8), x2 - 232, y2 - 2, 0);

               
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[41], 8), x2, y2, 0);
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[83], 8), x2 + desp, y2, 0);
                y2 -= interlineado * 1;    // 17



               
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[42], 8), x2, y2, 0);
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[84], 8), x2 + desp, y2, 0);
                y2 -= interlineado * 1;   // 18


             
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[43], 8), x2, y2, 0);
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[85], 8), x2 + desp, y2, 0);
                y2 -= interlineado * 1;   // 19


              
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[44], 8), x2, y2, 0);
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[86], 8), x2 + desp, y2, 0);
                y2 -= interlineado * 1;   // 20


          
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[45], 8), x2, y2, 0);
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[87], 8), x2 + desp, y2, 0);
                y2 -= interlineado * 1;    // 21


          
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[46], 8), x2, y2, 0);
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[88], 8), x2 + desp, y2, 0);
                y2 -= interlineado * 1;    // 22




            
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[47], 8), x2, y2, 0);
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[89], 8), x2 + desp, y2, 0);
                y2 -= interlineado * 1;   // 23


            
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[48], 8), x2, y2, 0);
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[90], 8), x2 + desp, y2, 0);
                y2 -= interlineado * 1;   // 24


             
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[49], 8), x2, y2, 0);
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[91], 8), x2 + desp, y2, 0);
                y2 -= interlineado * 1;    // 25


             
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[50], 8), x2, y2, 0);
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[92], 8), x2 + desp, y2, 0);
                y2 -= interlineado * 1;   // 26




               
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[51], 8), x2, y2, 0);

               
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[93], 8), x2 + desp, y2, 0);
                y2 -= interlineado * 1;  // 26 de total de la secic ion 30


               
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[63], 8), x2, y2, 0);

               
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[94], 8), x2 + desp, y2, 0);
                // A gap of 1.5 lines leaves room before datas[64], which is drawn only in the
                // right column.
                y2 -= interlineado * 1.5f;  //26






                
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[64], 8), x2 + desp, y2, 0);


                // The lower block uses absolute positions: its first column ends at x 279 and
                // starts at y 375, or 368 with tIp 1. rico0 saves that top so the second column
                // can start on the same row.
                x2 = 279;
                y2 = 375;

                if (tIp == 1)
                {
                    y2 -= 7;
                }



                float rico0 = y2;




              
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[52], 8), x2, y2, 0);      // 1
                y2 -= interlineado * 1;
      
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[53], 8), x2, y2, 0);    // 2
                y2 -= interlineado * 1;  // 3
             
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[54], 8), x2, y2, 0);    // 4
                // A double step skips one form row, here between datas 54 and 55, and again in the
                // second column between datas 66 and 67.
                y2 -= interlineado * 2;  // 6
            
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[55], 8), x2, y2, 0);    // 8   
                y2 -= interlineado * 1;
         
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[58], 8), x2, y2, 0);    // 10
                y2 -= interlineado * 1;   //11
            
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[59], 8), x2, y2, 0);    // 11
                y2 -= interlineado * 1;   //12
              
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[60], 8), x2, y2, 0);    // 12



                y2 = rico0;

                // The second column ends 290 points further right, at x 569, and holds datas 61,
                // 62, 65, 66 and 67.
                x2 += 290;

                
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[61], 8), x2, y2, 0);      //13
                y2 -= interlineado * 1; //14
                
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[62], 8), x2, y2, 0);       // 14
                y2 -= interlineado * 1;//15
               
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[65], 8), x2, y2, 0);      //15 de steic ion 30
                y2 -= interlineado * 1;//16
              
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[66], 8), x2, y2, 0);       // 16
                y2 -= interlineado * 2;//18
                
                cb.ShowTextAligned(2, ocom.FormatNumeroComayCent(datas[67], 8), x2, y2, 0);        //18







                cb.SetFontAndSize(bf_arial, 6);
                if (unapaginas != 0)
                {
                    cb.ShowTextAligned(2, ocom.Company, x - 27, y - y + 278, 0);
                }






                // The main text object closes here, so each optional stamp below opens its own
                // BeginText and EndText pair.
                cb.EndText();


                // Same watermark rule as the first page: datasalidasyactivado is set to true,
                // which suppresses VOID, and two strings rotated 90 degrees are drawn.
                if (Vercionestudiantyl == true)
                {
                    datasalidasyactivado = true;
                    cb.SetFontAndSize(bf_arial_normal, 17);

                    cb.BeginText();

                    cb.ShowTextAligned(2, @"LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", x - 420, y - 52, 90);
                    cb.ShowTextAligned(2, @"LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", x - 220, y - 52, 90);




                    cb.EndText();

                }


                // Same VOID rule as the first page: it is drawn in 170-point type unless
                // datasalidasyactivado is true.
                if (datasalidasyactivado == false)
                {


                    cb.SetFontAndSize(bf_arial, 170);

                    cb.BeginText();

                    cb.ShowTextAligned(2, @"VOID", x - 20, y - 352, 0); //AQUI va void xq no tine rtenciones is null
                    cb.EndText();
                }















                // Closing the document writes page 6's overlay and finishes the output file.
                document.Close();



                return true;


            }
            catch (Exception er)
            {

                automlib.Cautom ocom = new automlib.Cautom();
                // As in the first method, any failure is reported through trampa with code 1, and
                // the caller only sees false.
                ocom.trampa(1, er.Message + @".errror  creando d1");

                return false;


            }

        }



        /// <summary>
        /// Each property reads and writes its field directly; the array properties return the
        /// stored array itself, so changes made through the returned reference are seen by every
        /// holder of it.
        /// </summary>
        public string[] DataIE { get => vars188; set => vars188 = value; }
        public bool CKBOT2 { get => cks18; set => cks18 = value; }
        public bool CKBSC2778 { get => cks18h44; set => cks18h44 = value; }
        public string[] Dataoxd { get => vars188e226; set => vars188e226 = value; }
        public bool CKBODETA { get => cks18226; set => cks18226 = value; }
        public bool Scacountant { get => redhaw44; set => redhaw44 = value; }
        public string ScacountantTipo { get => redhaw44de; set => redhaw44de = value; }
    }




}
