/*
 * Builds a PDF of estimated-tax vouchers by copying two pages of a blank form stored as an
 * embedded resource and drawing text over them. ESTimadaFed is the only entry point. It reads the
 * resource and opens a new document sized like the form's first page. It then writes one page with
 * one voucher and a second page with three more, and closes the file at pdf_generado. Each voucher
 * repeats the same sequence of one amount from datas, two name rows, an address line and a city
 * row taken from heding. The caller must set Direcion_Generar_pdf, Vercionestudiantyl and
 * datasalidasyactivado before the call; they decide the output path and whether a watermark or
 * VOID marks are drawn.
 */
using System;
using System.IO;
using iTextSharp.text;
using iTextSharp.text.pdf;
using System.Reflection;

namespace GarveMex
{

    /// <summary>
    /// Holds only the caller-set switches and the output location that ESTimadaFed reads and
    /// writes, so each call starts from whatever these properties currently hold.
    /// </summary>
    partial class Class1040regu// EStimada federal anexo
    {

        /// <summary>
        /// Returns true once the document is closed, or false if any step throws, after passing the
        /// message to trampa. It writes formatted text back into datas[35], datas[34], datas[33]
        /// and datas[26], so the caller's array changes. heding needs at least 84 entries and datas
        /// at least 36, or the index error lands in the catch.
        /// </summary>
        public bool ESTimadaFed(string[] datas, string[] heding, bool conyugeprimario, int tIp)
        {
            try
            {

                // tIp is forced to 1 here, so every tIp == 1 offset below is the one that runs:
                // the f1040es resource and form pages 10 and 11. The other branches hold the
                // alternate layout.
                tIp = 1;

                Assembly miass = Assembly.GetExecutingAssembly();
                string rutxt = "GarveMex.fed.estimadafederal.estimadafederal.f1040esp.pdf";
                if (tIp == 1)
                {
                    rutxt = "GarveMex.fed.estimadafederal.estimadafederal.f1040es.pdf";

                }
                // GetManifestResourceStream returns null when the name does not match an embedded
                // resource exactly, so renaming the resource or its folder breaks this line.
                PdfReader vlreader = new PdfReader(miass.GetManifestResourceStream(rutxt));

                int totalnumeropagina = vlreader.NumberOfPages;

                // Output pages take the size of the form's first page. The width and height kept
                // below position the watermark and VOID text relative to the page's right and top
                // edges.
                Rectangle size = vlreader.GetPageSize(1);

                float itxall = size.Width;
                float ifaralto = size.Height;
                float dity = itxall;
                float dityargall = ifaralto;

                automlib.Cautom vlarmatxtclas = new automlib.Cautom();

                automlib.Clasedata clasedata1 = new automlib.Clasedata();

                float ifareall = dity;
                float aresg = dityargall;



                // The 50-point margins only affect flowed content; everything here is drawn on
                // DirectContent at absolute coordinates.
                Document documento = new Document(size, 50, 50, 50, 50);

                // FileMode.Create overwrites an existing file of the same name.
                pdf_generado = Direcion_Generar_pdf + "EstimadaFed.pdf";


                PdfWriter escribirpdf =
                    PdfWriter.GetInstance(documento, new FileStream(pdf_generado, FileMode.Create));

                // The document must be open before DirectContent is drawn on and before the first
                // NewPage.
                documento.Open();
                PdfContentByte cb = escribirpdf.DirectContent;
                BaseFont bf_negrita = BaseFont.CreateFont("Helvetica-Bold", "Cp1252", false);
                BaseFont bf_courier_new = BaseFont.CreateFont("Courier", "Cp1250", false);


                // Form page copied as the first output page: page 3 normally, page 10 when tIp is
                // 1.
                int pagina_void = 3;

                if (tIp == 1)
                {
                    pagina_void = 10;
                }


                documento.NewPage();



                // The imported form page is placed at the origin under all later drawing, so every
                // coordinate below is measured on the form's own grid.
                PdfImportedPage lesstandar = escribirpdf.GetImportedPage(vlreader, pagina_void);
                cb.AddTemplate(lesstandar, 0, 0);


                cb.SetFontAndSize(bf_negrita, 9);
                cb.BeginText();


                // First voucher; with tIp 1 its amount is drawn at x 568 (118 + 450), y 185.
                ifareall = 118;
                aresg = 185;

                if (tIp == 1)
                {
                    aresg = aresg - 0;
                    ifareall = ifareall + 0;

                }

                // Replacing the decimal point with two spaces separates whole and cents. A
                // formatted 1,234.56 is drawn as "1,234  56".
                datas[35] = vlarmatxtclas.FormatNumeroComayCent(datas[35], 5);


                if (tIp == 1)
                {
                    cb.ShowTextAligned(2, datas[35].Replace(".", "  "), ifareall + 450, aresg, 0);
                }
                else
                { cb.ShowTextAligned(2, datas[35].Replace(".", "  "), ifareall + 435, aresg, 0); }


                if (tIp == 1)
                {
                    aresg = aresg + 0;
                    ifareall = ifareall + 0;

                }


                // The first name row sits 25 below the amount, at y 160, starting at x 98.
                aresg = aresg - 25;

                // conyugeprimario swaps which group fills the first row. heding 24/23/22/28 is
                // used when it is false and heding 43/59/44/46 when it is true; the other group
                // goes on the second row.
                if (!conyugeprimario)
                {
                    cb.ShowTextAligned(0, heding[24] + "  " + heding[23], ifareall - 20, aresg, 0);

                    if (tIp == 1)
                    {
                        cb.ShowTextAligned(0, heding[22], ifareall + 200, aresg, 0);
                    }
                    else
                    { cb.ShowTextAligned(0, heding[22], ifareall + 180, aresg, 0); }



                    cb.ShowTextAligned(0, heding[28], ifareall + 350, aresg, 0);

                }
                else
                {
                    cb.ShowTextAligned(0, heding[43] + "  " + heding[59], ifareall - 20, aresg, 0);

                    if (tIp == 1)
                    {
                        cb.ShowTextAligned(0, heding[44], ifareall + 200, aresg, 0);
                    }
                    else
                    {
                        cb.ShowTextAligned(0, heding[44], ifareall + 180, aresg, 0);
                    }

                    cb.ShowTextAligned(0, heding[46], ifareall + 350, aresg, 0);
                }
                // The second row is drawn at y 126 (134 - 8) and starts at x 118, 20 right of the
                // first row.
                aresg = 134;
                if (tIp == 1)
                {
                    aresg = aresg - 0;

                }
                if (!conyugeprimario)
                {
                    // With conyugeprimario false, the second row stays empty when datas[19] is
                    // exactly "1". With conyugeprimario true, the second row is always drawn.
                    if (datas[19] != "1")
                    {
                        cb.ShowTextAligned(0, heding[43] + " " + heding[59], ifareall, aresg - 8, 0);


                        if (tIp == 1)
                        {
                            cb.ShowTextAligned(0, heding[44], ifareall + 200, aresg - 8, 0);
                        }
                        else
                        {
                            cb.ShowTextAligned(0, heding[44], ifareall + 180, aresg - 8, 0);
                        }

                        cb.ShowTextAligned(0, heding[46], ifareall + 350, aresg - 8, 0);
                    }



                }
                else
                {
                    cb.ShowTextAligned(0, heding[24] + " " + heding[23], ifareall, aresg - 8, 0);


                    if (tIp == 1)
                    {
                        cb.ShowTextAligned(0, heding[22], ifareall + 200, aresg - 8, 0);
                    }
                    else
                    {
                        cb.ShowTextAligned(0, heding[22], ifareall + 180, aresg - 8, 0);
                    }

                    cb.ShowTextAligned(0, heding[28], ifareall + 350, aresg - 8, 0);
                }
                // Address line: with tIp 1 it is at y 100 (105 - 5), x 175. aresg then becomes
                // 102, so the city row lands at y 74.
                aresg = 105;
                ifareall = 175;
                if (tIp == 1)
                {
                    aresg = aresg - 5;

                }
                cb.ShowTextAligned(0, heding[4] + " " + heding[5], ifareall, aresg, 0);

                if (tIp == 1)
                {
                    aresg = aresg + 2;


                }


                // heding[76] follows the address's x, while heding[74] and the joined
                // heding[6]-heding[83] use absolute x values of 420 (or 365) and 500.
                cb.ShowTextAligned(0, heding[76], ifareall, aresg - 28, 0);

                if (tIp == 1)
                {

                    cb.ShowTextAligned(0, heding[74], 420, aresg - 28, 0);
                }
                else
                {
                    cb.ShowTextAligned(0, heding[74], 365, aresg - 28, 0);

                }

                cb.ShowTextAligned(0, heding[6] + "-" + heding[83], 500, aresg - 28, 0);


                // The text block is closed before the rectangle because PDF path operators are not
                // allowed between BeginText and EndText.
                cb.EndText();

                float ifarereal = 15;
                float areny = 290;

                // White box from (15, 290) to (605, 760) painted over the imported form page.
                // Every field stamped above lies at y 185 or lower, so the box covers none of
                // them.
                cb.Rectangle(ifarereal, areny, 590, 470);
                cb.SetColorFill(iTextSharp.text.Color.WHITE);
                cb.Fill();
                cb.Stroke();


                // Fill is set back to black so the watermark and VOID text are not drawn white.
                cb.SetColorFill(iTextSharp.text.Color.BLACK);
                if (Vercionestudiantyl)
                {

                    datasalidasyactivado = true;

                    // Both lines share y at height - 52 and differ only in x, 420 and 220 left of
                    // the right edge.
                    cb.SetFontAndSize(bf_courier_new, 17);

                    cb.BeginText();

                    cb.ShowTextAligned(2,
                        "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL",
                        itxall - 420, dityargall - 52, 90);


                    cb.ShowTextAligned(2,
                        "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL",
                        itxall - 220, dityargall - 52, 90);



                    cb.EndText();
                }

                // Because the student branch sets datasalidasyactivado, VOID appears only when
                // neither that flag nor Vercionestudiantyl is set.
                if (!datasalidasyactivado)
                {
                    cb.SetFontAndSize(bf_negrita, 100);
                    cb.BeginText();

                    cb.ShowTextAligned(2, "VOID", itxall - 20, dityargall - 660, 0);
                    cb.EndText();

                }

                // Second output page: page 5 normally, page 11 when tIp is 1. It carries three
                // vouchers stacked top to bottom, each placed relative to the one above.
                int pagina_void2 = 5;

                if (tIp == 1)
                {
                    pagina_void2 = 11;
                }


                documento.NewPage();



                PdfImportedPage lesstandar2 = escribirpdf.GetImportedPage(vlreader, pagina_void2);

                cb.AddTemplate(lesstandar2, 0, 0);

                cb.SetFontAndSize(bf_negrita, 9);
                cb.BeginText();



                // Top voucher of this page; with tIp 1 its amount is at x 575 (137 + 438), y 689.
                ifareall = 137;
                aresg = 680;
                if (tIp == 1)
                {
                    aresg = aresg + 9;
                    ifareall = ifareall - 0;

                }

                datas[34] = vlarmatxtclas.FormatNumeroComayCent(datas[34], 5);

                if (tIp == 1)
                {
                    cb.ShowTextAligned(2, datas[34].Replace(".", "  "), ifareall + 438, aresg, 0);

                }
                else
                {
                    cb.ShowTextAligned(2, datas[34].Replace(".", "  "), ifareall + 417, aresg, 0);

                }



                // Name rows start 45 left of the amount base, x 92, and 27 below, y 662.
                ifareall = ifareall - 45;


                if (tIp == 1)
                {
                    ifareall = ifareall + 0;


                }

                aresg = aresg - 27;
                if (!conyugeprimario)
                {
                    cb.ShowTextAligned(0, heding[24] + "  " + heding[23], ifareall, aresg, 0);

                    if (tIp == 1)
                    {
                        // This 29-point shift is never undone, so with tIp 1 the second row also
                        // starts at x 121 instead of 92.
                        ifareall = ifareall + 29;
                    }




                    cb.ShowTextAligned(0, heding[22], ifareall + 200, aresg, 0);
                    cb.ShowTextAligned(0, heding[28], ifareall + 350, aresg, 0);

                }
                else
                {
                    cb.ShowTextAligned(0, heding[43] + "  " + heding[59], ifareall, aresg, 0);


                    if (tIp == 1)
                    {
                        ifareall = ifareall + 29;
                    }
                    cb.ShowTextAligned(0, heding[44], ifareall + 200, aresg, 0);

                    cb.ShowTextAligned(0, heding[46], ifareall + 350, aresg, 0);
                }

                if (tIp == 1)
                {
                    ifareall = ifareall - 0;


                }
                // Second row at y 627. Its middle column uses +210 instead of the first row's
                // +200, so with tIp 1 it lands at x 331.
                aresg = aresg - 35;
                if (!conyugeprimario)
                {
                    if (datas[19] != "1")
                    {
                        cb.ShowTextAligned(0, heding[43] + " " + heding[59], ifareall, aresg, 0);

                        if (tIp == 1)
                        {
                            ifareall = ifareall + 0;
                        }


                        cb.ShowTextAligned(0, heding[44], ifareall + 210, aresg, 0);
                        cb.ShowTextAligned(0, heding[46], ifareall + 350, aresg, 0);
                    }

                }
                else
                {
                    cb.ShowTextAligned(0, heding[24] + " " + heding[23], ifareall, aresg, 0);

                    cb.ShowTextAligned(0, heding[22], ifareall + 210, aresg, 0);
                    cb.ShowTextAligned(0, heding[28], ifareall + 350, aresg, 0);
                }


                // Address at y 602, x 110. With tIp 1, aresg becomes 607, so the city row is at y
                // 579.
                aresg = aresg - 25;
                ifareall = 110;

                cb.ShowTextAligned(0, heding[4] + " " + heding[5], ifareall, aresg, 0);

                if (tIp == 1)
                {
                    aresg = aresg + 5;


                }

                cb.ShowTextAligned(0, heding[76], ifareall, aresg - 28, 0);

                if (tIp == 1)
                {
                    cb.ShowTextAligned(0, heding[74], 422, aresg - 28, 0);
                }
                else
                {
                    cb.ShowTextAligned(0, heding[74], 365, aresg - 28, 0);

                }
                cb.ShowTextAligned(0, heding[6] + "-" + heding[83], 500, aresg - 28, 0);

                // Middle voucher, measured from the top one's address: 607 - 181 - 7 gives 419
                // with tIp 1, and the amount is drawn 24 higher at y 443, x 576.
                ifareall = 143;
                aresg = aresg - 181;

                if (tIp == 1)
                {
                    aresg = aresg - 7;
                    ifareall = ifareall - 0;

                }


                // Unlike datas[35] and datas[34], this amount and datas[26] are drawn with the
                // decimal point kept.
                datas[33] = vlarmatxtclas.FormatNumeroComayCent(datas[33], 5);

                if (tIp == 1)
                {
                    cb.ShowTextAligned(2, datas[33], ifareall + 433, aresg + 24, 0);
                }
                else
                {
                    cb.ShowTextAligned(2, datas[33], ifareall + 410, aresg + 24, 0);
                }

                // Another 7 down with tIp 1 puts the name row at y 412, starting at x 98. The +15
                // below carries into the second row, which starts at x 113.
                ifareall = ifareall - 45;
                if (tIp == 1)
                {
                    aresg = aresg - 7;
                    ifareall = ifareall - 0;

                }


                if (!conyugeprimario)
                {
                    cb.ShowTextAligned(0, heding[24] + "  " + heding[23], ifareall, aresg, 0);

                    if (tIp == 1)
                    {
                        ifareall = ifareall + 15;
                    }




                    cb.ShowTextAligned(0, heding[22], ifareall + 215, aresg, 0);
                    cb.ShowTextAligned(0, heding[28], ifareall + 350, aresg, 0);

                    if (tIp == 1)
                    {
                        ifareall = ifareall - 0;


                    }

                }
                else
                {
                    cb.ShowTextAligned(0, heding[43] + "  " + heding[59], ifareall, aresg, 0);


                    if (tIp == 1)
                    {
                        ifareall = ifareall + 15;
                    }
                    cb.ShowTextAligned(0, heding[44], ifareall + 215, aresg, 0);

                    cb.ShowTextAligned(0, heding[46], ifareall + 350, aresg, 0);

                    if (tIp == 1)
                    {
                        ifareall = ifareall - 0;
                    }
                }

                // The second row is 37 below, at y 375.
                aresg = aresg - 37;
                if (!conyugeprimario)
                {
                    if (datas[19] != "1")
                    {
                        cb.ShowTextAligned(0, heding[43] + " " + heding[59], ifareall, aresg, 0);

                        if (tIp == 1)
                        {
                            ifareall = ifareall + 0;
                        }


                        cb.ShowTextAligned(0, heding[44], ifareall + 210, aresg, 0);
                        cb.ShowTextAligned(0, heding[46], ifareall + 350, aresg, 0);
                        if (tIp == 1)
                        {
                            ifareall = ifareall - 0;


                        }

                    }

                }
                else
                {
                    cb.ShowTextAligned(0, heding[24] + " " + heding[23], ifareall, aresg, 0);

                    cb.ShowTextAligned(0, heding[22], ifareall + 210, aresg, 0);
                    cb.ShowTextAligned(0, heding[28], ifareall + 350, aresg, 0);
                }


                // Address at y 355 and city row at y 327; this voucher has no tIp 1 lift between
                // them.
                aresg = aresg - 20;
                ifareall = 110;

                cb.ShowTextAligned(0, heding[4] + " " + heding[5], ifareall, aresg, 0);



                cb.ShowTextAligned(0, heding[76], ifareall, aresg - 28, 0);

                if (tIp == 1)
                {
                    cb.ShowTextAligned(0, heding[74], 420, aresg - 28, 0);
                }
                else
                {
                    cb.ShowTextAligned(0, heding[74], 365, aresg - 28, 0);

                }



                cb.ShowTextAligned(0, heding[6] + "-" + heding[83], 500, aresg - 28, 0);


                // Bottom voucher: 355 - 195 gives y 160 for the names and y 184 for the amount
                // with tIp 1 (x 576). Otherwise the amount is at y 187, x 554.
                ifareall = 143;
                aresg = aresg - 195;

                if (tIp == 1)
                {
                    aresg = aresg - 0;
                    ifareall = ifareall - 0;

                }


                datas[26] = vlarmatxtclas.FormatNumeroComayCent(datas[26], 5);




                if (tIp == 1)
                {

                    cb.ShowTextAligned(2, datas[26], ifareall + 433, aresg + 24, 0);


                }
                else
                {
                    cb.ShowTextAligned(2, datas[26], ifareall + 411, aresg + 27, 0);

                }

                if (tIp == 1)
                {
                    ifareall = ifareall + 0;


                }

                // Columns use +220 and +365 on both rows with no tIp shift. Names start at x 98
                // and the other columns at 318 and 463.
                ifareall = ifareall - 45;
                if (!conyugeprimario)
                {
                    cb.ShowTextAligned(0, heding[24] + "  " + heding[23], ifareall, aresg, 0);

                    if (tIp == 1)
                    {
                        ifareall = ifareall + 0;
                    }




                    cb.ShowTextAligned(0, heding[22], ifareall + 220, aresg, 0);
                    cb.ShowTextAligned(0, heding[28], ifareall + 365, aresg, 0);

                    if (tIp == 1)
                    {
                        ifareall = ifareall - 0;


                    }

                }
                else
                {
                    cb.ShowTextAligned(0, heding[43] + "  " + heding[59], ifareall, aresg, 0);


                    if (tIp == 1)
                    {
                        ifareall = ifareall + 0;


                    }
                    cb.ShowTextAligned(0, heding[44], ifareall + 220, aresg, 0);

                    cb.ShowTextAligned(0, heding[46], ifareall + 365, aresg, 0);
                    if (tIp == 1)
                    {
                        ifareall = ifareall - 0;
                    }

                }

                aresg = aresg - 35;
                if (!conyugeprimario)
                {
                    if (datas[19] != "1")
                    {
                        cb.ShowTextAligned(0, heding[43] + " " + heding[59], ifareall, aresg, 0);

                        if (tIp == 1)
                        {
                            ifareall = ifareall + 0;

                        }


                        cb.ShowTextAligned(0, heding[44], ifareall + 220, aresg, 0);
                        cb.ShowTextAligned(0, heding[46], ifareall + 365, aresg, 0);
                        if (tIp == 1)
                        {
                            ifareall = ifareall - 0;


                        }

                    }
                }
                else
                {
                    cb.ShowTextAligned(0, heding[24] + " " + heding[23], ifareall, aresg, 0);

                    cb.ShowTextAligned(0, heding[22], ifareall + 220, aresg, 0);
                    cb.ShowTextAligned(0, heding[28], ifareall + 365, aresg, 0);
                }

                // Address at y 98 and city row at y 74, reached by an explicit 24-point step
                // instead of the aresg - 28 used by the other vouchers.
                aresg = aresg - 27;
                ifareall = 110;

                cb.ShowTextAligned(0, heding[4] + " " + heding[5], ifareall, aresg, 0);

                aresg = aresg - 24;

                cb.ShowTextAligned(0, heding[76], ifareall, aresg, 0);


                if (tIp == 1)
                {
                    cb.ShowTextAligned(0, heding[74], 420, aresg, 0);
                }
                else
                {
                    cb.ShowTextAligned(0, heding[74], 365, aresg, 0);

                }

                cb.ShowTextAligned(0, heding[6] + "-" + heding[83], 500, aresg, 0);


                // These watermark and VOID calls run inside the text block opened for this page,
                // which closes after them. This is unlike page one, where each mark opens its own
                // block.
                if (Vercionestudiantyl)
                {

                    datasalidasyactivado = true;

                    cb.SetFontAndSize(bf_courier_new, 17);

                    cb.ShowTextAligned(2,
                        "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL",
                        itxall - 420, dityargall - 52, 90);


                    cb.ShowTextAligned(2,
                        "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL",
                        itxall - 220, dityargall - 52, 90);
                }
                if (!datasalidasyactivado)
                {
                    cb.SetFontAndSize(bf_negrita, 100);


                    // Three VOID marks, at 352, 652 and 152 below the top edge, each 20 left of
                    // the right edge.
                    cb.ShowTextAligned(2, "VOID", itxall - 20, dityargall - 352, 0);

                    cb.ShowTextAligned(2, "VOID", itxall - 20, dityargall - 652, 0);

                    cb.ShowTextAligned(2, "VOID", itxall - 20, dityargall - 152, 0);
                }

                cb.EndText();




                // Closing the document finishes the PDF at pdf_generado; no complete file exists
                // before this point.
                documento.Close();



                return true;

            }

            catch (Exception ex)
            {
                // On any failure the message, with a fixed suffix, is passed to trampa with code
                // 1, and the method returns false instead of rethrowing.
                automlib.Cautom vlarmatxtclas2 = new automlib.Cautom();
                vlarmatxtclas2.trampa(1, ex.Message + ".errror " + " creando d1");
                return false;
            }


        }

    }
}
