/*
 * Fills an embedded two-page PDF form template with one record's values and writes the result to a
 * fixed file name under Direcion_Generar_pdf, keeping that path in pdf_generado. forma406CI scans
 * datas for every position whose value equals dt.DSP. For each such position fg it lays template
 * page 1 and then page 2 as backgrounds and draws text over them at absolute coordinates, reading
 * each field at datas[k + fg] and header strings from a fresh copy of heding. Checkbox fields
 * print a mark only for the string "1", and amounts pass through ca.FormatNumeroComayCent and are
 * right-aligned. The fields Vercionestudiantyl and datasalidasyactivado decide whether each page
 * gets the vertical licence text or a large VOID mark, and any exception is passed to cts.trampa
 * and turns the result into false.
 */
using System;
using System.Collections.Generic;
using iTextSharp.text.pdf;
using System.IO.IsolatedStorage;
using System.IO;
using System.Data.SqlClient;
using System.Data.OleDb;
using automlib;
using iTextSharp.text;
using System.Windows.Forms;

namespace GarveMex
{
    public partial class Clasxtras
    {
        #region deficiones




        #endregion
        #region formas


        /// <summary>
        /// Returns true once the document is closed. The highest field read is datas[82 + fg], so a
        /// match needs at least 83 entries from fg on, and heding needs at least 141 entries
        /// because index 140 is read. A shortfall throws IndexOutOfRangeException, which the catch
        /// below turns into false.
        /// </summary>
        public Boolean forma406CI(string[] datas, string[] heding, int tIp)
        {
            // The try also covers resource loading and file creation, so a missing output folder
            // ends in the same catch as a bad index.
            try
            {
                System.Reflection.Assembly A = System.Reflection.Assembly.GetExecutingAssembly();
                string rutaPlantilla = "GarveMex.clasescorp.infosocios.480620CI.pdf";
                // Both branches name the same resource, so the template is identical for any tIp,
                // and tIp only changes the address-block line spacing further down.
                if (tIp == 1)
                {
                    rutaPlantilla = "GarveMex.clasescorp.infosocios.480620CI.pdf";
                }
                // The name must match the assembly's manifest resource name exactly, including the
                // dotted folder path and file name.
                PdfReader reader = new PdfReader(A.GetManifestResourceStream(rutaPlantilla));

                int n = reader.NumberOfPages;
                // Page 1's size sets the size of every output page, including those backed by
                // template page 2. It is also the base for the relative header offsets and the
                // watermark positions.
                iTextSharp.text.Rectangle pagesize = reader.GetPageSize(1);

                float widthd1 = pagesize.Width;
                float heighttd1 = pagesize.Height;
                float width = widthd1;
                float height = heighttd1;
                // Every amount on both pages is formatted through this one instance.
                Cautom ca = new Cautom();

                float xz = widthd1;
                float yz = heighttd1;

                float x = widthd1;

                float y = heighttd1;
                // TSS is the vertical step unit in points: 0.8 × TSS moves down 9.68 points and
                // 2.2 × TSS moves down 26.62 points.
                float TSS = 12.1f;
                float yr = heighttd1;
                float xr = widthd1;

                // FileMode.Create overwrites any earlier file of this name, so each call replaces
                // the previous output.
                pdf_generado = Direcion_Generar_pdf + "Informat4806ci.pdf";
                // The 50-point margins do not move any text, because everything is drawn through
                // DirectContent at absolute page coordinates.
                Document document = new Document(pagesize, 50, 50, 50, 50);
                PdfWriter witer = PdfWriter.GetInstance(document, new FileStream(pdf_generado, FileMode.Create));
                document.Open();
                // The same content byte is reused for every page; each page gets its own
                // BeginText/EndText pair.
                PdfContentByte cb = witer.DirectContent;
                // Each match is drawn from its own copy of heding.
                string[] hedingdado = heding;

                // With null datas no page is drawn and control goes straight to document.Close().
                if (datas != null)
                {
                    // Every index is compared, so each position whose value equals dt.DSP yields
                    // its own pair of pages. A match at fg = 0 reads fields datas[1] through
                    // datas[82].
                    for (int fg = 0; fg < datas.Length; fg++)
                    {
                        if (dt.DSP == datas[fg])
                        {
                            heding = (string[])hedingdado.Clone();
                            {
                                document.NewPage();
                                // The template page is placed before BeginText because a form
                                // XObject cannot sit inside a PDF text object. Origin (0, 0) makes
                                // it cover the page exactly, since the output page size is page
                                // 1's size.
                                PdfImportedPage page1 = witer.GetImportedPage(reader, 1);

                                cb.AddTemplate(page1, 0, 0);
                                // Helvetica Bold is used for all field text and Courier only for
                                // the licence text; neither font is embedded.
                                BaseFont bf = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, false);
                                BaseFont fontt1 = BaseFont.CreateFont("Courier", "Cp1250", false);

                                cb.BeginText();

                                cb.SetFontAndSize(bf, 7);
                                x = widthd1;

                                y = heighttd1;
                                xr = widthd1;

                                yr = heighttd1;
                                xz = widthd1;

                                TSS = 12.1F;
                                yr = heighttd1;
                                xr = widthd1;

                                // Only this header row is placed relative to the page size. For a
                                // 612 × 792-point template it would start at xr = 240, yr = 682.
                                yr -= 110;
                                xr -= 372;



                                #region webotro
                                // Header values are left-aligned at offsets 0, 30, 62, 112, 142
                                // and 173 from the starting xr, in the order 12, 13, 14, 21, 16,
                                // 15.
                                cb.ShowTextAligned(0, heding[12], xr, yr, 0);

                                xr += 30;

                                cb.ShowTextAligned(0, heding[13], xr, yr, 0);

                                xr += 32;


                                // Only values longer than three characters lose their first two.
                                // "ABCDEF" prints as "CDEF" and "ABC" is left unchanged. The copy
                                // is modified in place, so neither the caller nor a second match
                                // sees the shortened value.
                                if (heding[14].Length > 3)
                                {
                                    heding[14] = heding[14].Remove(0, 2);
                                }


                                cb.ShowTextAligned(0, heding[14], xr, yr, 0);

                                xr += 50;

                                cb.ShowTextAligned(0, heding[21], xr, yr, 0);



                                xr += 30;
                                cb.ShowTextAligned(0, heding[16], xr, yr, 0);
                                xr += 31;
                                // heding[15] gets the same rule as heding[14]: only values longer
                                // than three characters lose their first two.
                                if (heding[15].Length > 3)
                                {
                                    heding[15] = heding[15].Remove(0, 2);
                                }
                                cb.ShowTextAligned(0, heding[15], xr, yr, 0);



                                #endregion

                                y = 650;
                                x = 540;

                                // Only the exact string "1" marks a box. Any other value, null
                                // included, leaves it blank, and the same rule holds for every
                                // flag below.
                                if (datas[71 + fg] == "1")
                                {
                                    cb.ShowTextAligned(0, "XX", x, y, 0);
                                }




                                // heding[140] is the only 14-point text; the font drops back to 8
                                // points for the rest of the page.
                                cb.SetFontAndSize(bf, 14);
                                y = 691;
                                x = 525;
                                cb.ShowTextAligned(0, heding[140], x, y, 0);
                                cb.SetFontAndSize(bf, 8);


                                string asdf = datas[1 + fg];

                                y -= 40;
                                x = 40;


                                // The description prints in at most two 70-character lines, 9
                                // points apart. A 100-character value splits 70 + 30. A
                                // 150-character value prints characters 0–69 and 70–139, and its
                                // last 10 are not drawn. A null value throws and ends in the
                                // catch.
                                if (asdf.Length <= 70)
                                {
                                    cb.ShowTextAligned(0, asdf, x, y, 0);
                                }


                                if (asdf.Length > 70)
                                {
                                    cb.ShowTextAligned(0, asdf.Substring(0, 70), x, y, 0);
                                }
                                if (asdf.Length > 70 && asdf.Length <= 140)
                                {
                                    cb.ShowTextAligned(0, asdf.Substring(70), x, y - 9, 0);
                                }

                                if (asdf.Length > 140)
                                {
                                    cb.ShowTextAligned(0, asdf.Substring(70, 70), x, y - 9, 0);
                                }


                                // yz = 651 puts datas[2 + fg] on the same baseline as the first
                                // description line. The xz -= 250 inside the call leaves xz at
                                // width − 250, which is reused for the two values below the
                                // address block.
                                yz = y;


                                cb.ShowTextAligned(0, datas[2 + fg], xz -= 250, yz, 0);


                                // Moves the address block 26.62 points down: 651 − 2.2 × 12.1 =
                                // 624.38.
                                y -= TSS * 2.2F;
                                x = 40;
                                // With tIp 1 the three address lines are 9 points apart; any other
                                // tIp packs them 8 points apart.
                                if (tIp == 1)
                                {
                                    cb.ShowTextAligned(0, heding[37] + " " + heding[4], x, y, 0);
                                    cb.ShowTextAligned(0, heding[5], x, y - 9, 0);//informacion---rango de alternas sociales DELEGACIONES
                                    cb.ShowTextAligned(0, heding[76] + " " + heding[74], x, y - 9 * 2, 0);

                                }
                                else
                                {
                                    cb.ShowTextAligned(0, heding[37] + " " + heding[4], x, y, 0);
                                    cb.ShowTextAligned(0, heding[5], x, y - 8, 0);//informacion---rango de alternas sociales DELEGACIONES
                                    cb.ShowTextAligned(0, heding[76] + " " + heding[74], x, y - 8 * 2, 0);
                                }

                                yz = y;


                                // These sit 10 points below the address block's first line, with
                                // datas[3 + fg] 180 points to the right of heding[10].
                                cb.ShowTextAligned(0, heding[10], xz, yz - 10, 0);//fecha recepcion
                                cb.ShowTextAligned(0, datas[3 + fg], xz + 180, yz - 10, 0);//fecha recepcion


                                // In this checkbox column at x = 123, the steps of 0.95, 1, 2.5
                                // and 1 TSS give baselines of about 570, 558.5, 546.4, 516.2 and
                                // 504.1.
                                y = 570;
                                x = 123;

                                if (datas[74 + fg] == "1")
                                {
                                    cb.ShowTextAligned(0, "X", x, y, 0);//periodo expresado en meses
                                }
                                y -= TSS * (float)0.95;
                                if (datas[75 + fg] == "1")
                                {
                                    cb.ShowTextAligned(0, "X", x, y, 0);//periodo expresado en meses
                                }
                                y -= TSS * (float)1;
                                if (datas[76 + fg] == "1")
                                {
                                    cb.ShowTextAligned(0, "X", x, y, 0);//periodo expresado en meses
                                }
                                y -= TSS * (float)2.5;
                                if (datas[77 + fg] == "1")
                                {
                                    cb.ShowTextAligned(0, "X", x, y, 0);//periodo expresado en meses
                                }
                                y -= TSS * (float)1;
                                if (datas[78 + fg] == "1")
                                {
                                    cb.ShowTextAligned(0, "X", x, y, 0);//periodo expresado en meses
                                }
                                y -= TSS * (float)4.2;



                                // Date values print at x = 215, then at 235 after the shift.
                                // datas[8 + fg] goes 280 further right, at x = 515, on a line
                                // about 491.1.
                                yz = 570; ;
                                xz = 215;

                                cb.ShowTextAligned(0, datas[4 + fg], xz, yz, 0);//fecha inicio periodo
                                yz -= TSS * (float)0.81;
                                cb.ShowTextAligned(0, datas[5 + fg], xz, yz, 0);//fecha inicio periodo
                                xz += 20;
                                yz -= TSS * (float)2.8;
                                cb.ShowTextAligned(0, datas[6 + fg], xz, yz, 0);//fecha inicio periodo
                                yz -= TSS * (float)0.81;
                                cb.ShowTextAligned(0, datas[7 + fg], xz, yz, 0);//fecha fin periodo
                                yz -= TSS * (float)2.1;
                                cb.ShowTextAligned(0, datas[8 + fg], xz + 280, yz, 0);//fecha fin periodo
                                // x was 123, so the second checkbox column sits at x = 503, with
                                // rows 0.7 × TSS = 8.47 points apart from y = 561.
                                x += 380;



                                y = 561;
                                if (datas[79 + fg] == "1")
                                {
                                    cb.ShowTextAligned(0, "X", x, y, 0);//sueldo xquincena
                                }
                                y -= TSS * (float)0.7;
                                if (datas[80 + fg] == "1")
                                {
                                    cb.ShowTextAligned(0, "X", x, y, 0);//trienio
                                }
                                y -= TSS * (float)0.7;
                                if (datas[81 + fg] == "1")
                                {
                                    cb.ShowTextAligned(0, "X", x, y, 0);//despensa
                                }
                                y -= TSS * (float)0.7;
                                if (datas[82 + fg] == "1")
                                {
                                    cb.ShowTextAligned(0, "X", x, y, 0);//prima vacaciones
                                }
                                y -= TSS * (float)0.7;
                                if (datas[72 + fg] == "1")
                                {
                                    cb.ShowTextAligned(0, "X", x, y, 0);//extras
                                }
                                y -= TSS * (float)0.7;
                                if (datas[73 + fg] == "1")
                                {
                                    cb.ShowTextAligned(0, "X", x, y, 0);//gratificacion
                                }


                                // datas[73 + fg] drives both this box and the last box of the
                                // column above.
                                y = 460;
                                x = 96;
                                if (datas[73 + fg] == "1")
                                {
                                    cb.ShowTextAligned(0, "X", x, y, 0);
                                }


                                // y becomes 460 − 12.1 = 447.9, and datas[9 + fg] prints at x = 96
                                // + 210 = 306.
                                y -= TSS * (float)1.0;
                                cb.ShowTextAligned(0, datas[9 + fg], x + 210, y, 0);//nom percepcion




                                // This row sits 60 points lower, at y = 387.9, with values at x =
                                // 35, 110, 210, 340, 450 and 530.
                                x = 35;
                                y -= 60;

                                cb.ShowTextAligned(0, datas[10 + fg], x, y, 0);//cp
                                x += 75;
                                cb.ShowTextAligned(0, datas[11 + fg], x, y, 0);//subcuenta idividual
                                x += 100;
                                cb.ShowTextAligned(0, datas[12 + fg], x, y, 0);
                                x += 130;
                                cb.ShowTextAligned(0, datas[13 + fg], x, y, 0);//forminss
                                x += 110;
                                cb.ShowTextAligned(0, datas[14 + fg], x, y, 0);
                                x += 80;
                                cb.ShowTextAligned(0, datas[63 + fg], x, y, 0);

                                //columna nueva de arriba



                                x = 494;
                                y = 350;



                                // Alignment 2 right-aligns, so each amount ends at x = 494 and the
                                // paired amount ends at 574, lining figures of any width up on
                                // their last character. The first rows fall at 350, 340.32, 330.64
                                // and 310.07.
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[15 + fg], 8), x, y, 0);
                                y -= TSS * (float)0.80;
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[64 + fg], 8), x, y, 0);
                                y -= TSS * (float)0.80;
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[16 + fg], 8), x, y, 0);
                                y -= TSS * (float)1.7;
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[17 + fg], 8), x, y, 0);
                                y -= TSS * (float)0.80;
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[18 + fg], 8), x, y, 0);
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[19 + fg], 8), x + 80, y, 0);
                                y -= TSS * (float)0.90;
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[20 + fg], 8), x, y, 0);
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[21 + fg], 8), x + 80, y, 0);

                                y -= TSS * (float)0.8;
                                // datas[42 + fg] and datas[43 + fg] form a short column ending at
                                // x = 408, left of the main one.
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[42 + fg], 8), x - 86, y, 0);//ART 58 CG
                                y -= TSS * (float)0.80;
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[43 + fg], 8), x - 86, y, 0);

                                y -= TSS * (float)0.80;
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[22 + fg], 8), x, y, 0);
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[23 + fg], 8), x + 80, y, 0);
                                y -= TSS * (float)0.90;
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[24 + fg], 8), x, y, 0);
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[25 + fg], 8), x + 80, y, 0);
                                y -= TSS * (float)1.8;
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[26 + fg], 8), x, y, 0);
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[27 + fg], 8), x + 80, y, 0);
                                y -= TSS * (float)0.90;
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[65 + fg], 8), x, y, 0);
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[66 + fg], 8), x + 80, y, 0);
                                y -= TSS * (float)0.80;
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[28 + fg], 8), x, y, 0);
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[29 + fg], 8), x + 80, y, 0);
                                y -= TSS * (float)1.5;
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[30 + fg], 8), x, y, 0);
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[31 + fg], 8), x + 80, y, 0);
                                y -= TSS * (float)0.90;
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[39 + fg], 8), x, y, 0);//ART 57 CC
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[40 + fg], 8), x + 80, y, 0);

                                y -= TSS * (float)0.80;
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[44 + fg], 8), x, y, 0);//ART 59 CH
                                y -= TSS * (float)0.80;
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[45 + fg], 8), x, y, 0);

                                y -= TSS * (float)0.90;
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[46 + fg], 8), x, y, 0);
                                y -= TSS * (float)0.90;
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[47 + fg], 8), x, y, 0);
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[67 + fg], 8), x + 80, y, 0);



                                y -= TSS * (float)2.40;
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[48 + fg], 8), x, y, 0);
                                // The x += 80 inside this call leaves x at 574, so every amount
                                // below it on this page lands in the right-hand column.
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[49 + fg], 8), x += 80, y, 0);
                                y -= TSS * (float)2.00;
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[32 + fg], 8), x, y, 0);
                                y -= TSS * (float)0.80;
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[33 + fg], 8), x, y, 0);
                                y -= TSS * (float)0.80;
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[34 + fg], 8), x, y, 0);
                                y -= TSS * (float)0.90;
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[35 + fg], 8), x, y, 0);
                                y -= TSS * (float)0.90;
                                // The + 1 lifts these two values one point above the computed
                                // baseline without changing y for the next step.
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[41 + fg], 8), x, y + 1, 0);
                                y -= TSS * (float)0.80;
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[38 + fg], 8), x, y + 1, 0);

                                // The flag prints the licence text twice in 17-point Courier,
                                // rotated 90° so it runs up the page, anchored 52 points below the
                                // top at width − 420 and width − 220. It also sets
                                // datasalidasyactivado, which this method never clears, so VOID is
                                // skipped on this page and on every later page and call.
                                if (Vercionestudiantyl)
                                {
                                    datasalidasyactivado = true;
                                    cb.SetFontAndSize(fontt1, 17);

                                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 420, height - 52, 90);

                                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 220, height - 52, 90);


                                }



                                // VOID is drawn right-aligned at 170 points, 20 points in from the
                                // right edge, only while datasalidasyactivado is still false.
                                if (!datasalidasyactivado)
                                {

                                    cb.SetFontAndSize(bf, 170);
                                    cb.ShowTextAligned(2, "VOID", width - 20, height - 352, 0);


                                }


                                // The text object must be closed before NewPage, so the next
                                // template can again be placed outside a text block.
                                cb.EndText();




                                //pagina2
                                document.NewPage();
                                // The template needs a second page for this import; its background
                                // is drawn on a page sized from page 1.
                                PdfImportedPage page0 = witer.GetImportedPage(reader, 2);
                                cb.AddTemplate(page0, 0, 0);
                                cb.BeginText();
                                xz = widthd1;
                                yz = heighttd1;
                                x = widthd1;

                                y = heighttd1;
                                TSS = 12.1F;
                                yr = heighttd1;
                                xr = widthd1;

                                // The resets above are overwritten here: page 2 uses only absolute
                                // coordinates, starting with a left-aligned row at y = 700 and x =
                                // 235, 310 and 380.
                                x = 235;





                                cb.SetFontAndSize(bf, 7);





                                y = 700;

                                cb.ShowTextAligned(0, datas[50 + fg], x, y, 0);

                                x += 75;

                                cb.ShowTextAligned(0, datas[51 + fg], x, y, 0);

                                x += 70;

                                cb.ShowTextAligned(0, datas[52 + fg], x, y, 0);


                                // The first amount row sits at 700 − 16.94 = 683.06, right-aligned
                                // at x = 290, 365, 435, 509 and 580. The second row uses the same
                                // columns 14.52 points lower, at 668.54.
                                y -= TSS * (float)1.4;


                                x = 290;
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[53 + fg], 8), x, y, 0);

                                x += 75;

                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[54 + fg], 8), x, y, 0);

                                x += 70;
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[55 + fg], 8), x, y, 0);

                                x += 74;
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[56 + fg], 8), x, y, 0);

                                x += 71;
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[57 + fg], 8), x, y, 0);




                                y -= TSS * (float)1.2;


                                x = 290;


                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[58 + fg], 8), x, y, 0);


                                x += 75;
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[59 + fg], 8), x, y, 0);

                                x += 70;
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[60 + fg], 8), x, y, 0);

                                x += 74;
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[61 + fg], 8), x, y, 0);

                                x += 71;
                                cb.ShowTextAligned(2, ca.FormatNumeroComayCent(datas[62 + fg], 8), x, y, 0);


                                // The same watermark rule as page 1 applies; datasalidasyactivado
                                // may already be true from page 1, so VOID can be suppressed here
                                // as well.
                                if (Vercionestudiantyl)
                                {
                                    datasalidasyactivado = true;
                                    cb.SetFontAndSize(fontt1, 17);

                                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 420, height - 52, 90);

                                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 220, height - 52, 90);


                                }



                                if (!datasalidasyactivado)
                                {

                                    cb.SetFontAndSize(bf, 170);
                                    cb.ShowTextAligned(2, "VOID", width - 20, height - 352, 0);


                                }



                                cb.EndText();




                            }
                        }
                    }
                }



                // Close writes out the finished PDF; it is reached only when nothing above threw.
                document.Close();

                return true;
            }
            catch (Exception ex)
            {
                // The message and its suffix go to cts.trampa with code 1. pdf_generado keeps the
                // path set above if the failure came after that assignment.
                Cautom cts = new Cautom();
                cts.trampa(1, ex.Message + ".errror  creando d1");
                return false;

            }
        }




        #endregion

    }
}
