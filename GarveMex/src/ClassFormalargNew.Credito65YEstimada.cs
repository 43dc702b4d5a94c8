/*
 * Overlays data on two PDF templates embedded as manifest resources, writes the result under
 * Direcion_Generar_pdf, and leaves the output path in pdf_generado. Fomacreditopendejo picks a
 * template and page by tIp and writes heding strings at fixed coordinates. It draws filled
 * ellipses as checkbox marks from heding, from the Mybase array returned by c.BinRecordLectorI,
 * and from a second array read with dt.SetupyConfig. Estimada does the same for the
 * estimated-payment template from the datas array. Both share the fields Vercionestudiantyl and
 * datasalidasyactivado: a student edition adds a rotated banner and sets datasalidasyactivado,
 * which then suppresses the draft or VOID stamp, and nothing here sets it back to false. Both
 * return true after closing the document and false when any exception is caught.
 */
using System;
using System.Drawing.Printing;
using System.Windows.Forms;
using System.IO;
using System.Diagnostics;

using iTextSharp.text.pdf;
using iTextSharp.text;
using automlib;
namespace GarveMex
{
    public partial class ClassFormalargNew
    {
        #region Formatoscredito
        /// <summary>
        /// Returns true once the PDF is closed, or false after passing the stack trace to c.trampa.
        /// tIp 1 selects the credito65I template, its first page and a set of small coordinate
        /// nudges; any other value uses credito65 and page 3. With sybasio true the whole drawing
        /// block is skipped, so the output is the bare template page with no text, marks or
        /// watermark. Otherwise heding must hold at least 140 entries, because index 139 is read; a
        /// shorter array throws inside the try and yields false.
        /// </summary>
        public bool Fomacreditopendejo(string[] heding, Boolean sybasio, int tIp)
        {
            try
            {
                // cero is the 1-based page number imported from the template below: 3 by default,
                // 1 when tIp is 1.
                int cero = 3;
                if (tIp == 1) { cero = 1; }
                // encripta is cleared both before and after the read, so it is false afterwards
                // whatever the read leaves it as.
                c.encripta = false;
                // The record key is clien joined to dt.AnejoCR65, read from Servidor. The returned
                // array supplies "1"/other checkbox flags and a few text fields by index, up to
                // Mybase[54].
                string[] Mybase = c.BinRecordLectorI(clien + dt.AnejoCR65, Servidor);
                c.encripta = false;
                // This fallback holds 200 five-space strings. Because no entry equals "1", every
                // Mybase-driven mark is skipped and the Mybase[32] != "1" test holds, so the setup
                // section near the end still prints.
                string[] Array = new string[200]; for (int i = 0; i < Array.Length; i++) { Array[i] = "     "; }
                if (Mybase == null) { Mybase = Array; }
                // sybasio forces the blank record even when a stored one was found.
                if (sybasio) { Mybase = Array; }
                System.Reflection.Assembly a = System.Reflection.Assembly.GetExecutingAssembly();
                // Resource names are namespace-qualified paths inside the assembly; if a name does
                // not match an embedded resource, GetManifestResourceStream returns null.
                string formapdfguion = "GarveMex.planillreg.credito65.pdf";
                if (tIp == 1) { formapdfguion = "GarveMex.planillreg.credito65I.pdf"; }
                PdfReader reader = new PdfReader(a.GetManifestResourceStream(formapdfguion));
                int total = reader.NumberOfPages;
                // The page size is always taken from page 1, even when page 3 is imported. width
                // and height also position the watermarks at the end.
                iTextSharp.text.Rectangle psize = reader.GetPageSize(1);
                float width = psize.Width;
                float height = psize.Height;
                float ancho = width;
                float largo = height;
                float ancho2 = ancho;
                float largo2 = largo;
                float altolinea = ancho;
                float altolinea2 = largo;
                float altolinea3 = ancho;
                float altolinea4 = largo;

                // sebajatodo is the base vertical step between rows, and the offsets below are
                // multiples of it (12.1 × 2.9 = 35.09). It is raised to 23.1 before the lower
                // right grid.
                float sebajatodo = 12.1f;

                float sebajatodo3 = largo;
                float sebajatodo2 = largo;
                float postexto = ancho;
                float post1 = 0.0f;

                // The output name joins heding[24], heding[22] and heding[29] with underscores and
                // adds "Ct.pdf". For example, "AB 1", "X" and "Y" give "AB1_X_YCt.pdf" once the
                // Replace below has run.
                pdf_generado = Direcion_Generar_pdf + heding[24] + "_" + heding[22] + "_" + heding[29] + "Ct.pdf";
                // Replace strips every space in the full path, the directory part included, not
                // only the spaces in the heding values.
                // The line after it puts the directory part back as given.
                pdf_generado = pdf_generado.Replace(" ", "");
                pdf_generado = Direcion_Generar_pdf + pdf_generado.Substring(Direcion_Generar_pdf.Replace(" ", "").Length);
                Document doc = new Document(psize, 50, 50, 50, 50);
                // FileMode.Create overwrites an existing file of the same name, so printing the
                // same three heding values again replaces the earlier PDF.
                PdfWriter writer = PdfWriter.GetInstance(doc, new FileStream(pdf_generado, FileMode.Create));
                doc.Open();
                PdfContentByte cb = writer.DirectContent;


                // The Courier font is used only for the student banner and for the font setting
                // after the drawing block.
                BaseFont bf22 = BaseFont.CreateFont("Courier", "Cp1250", false);

                float tamById;
                float Yyposicion = 10.0f;
                float sumaderestarpos2 = 0.0f;
                float sumaderestarpost3 = 0.0f;
                float sumaderestarpost4 = 0.0f;
                float sumaderestarpost = 0.0f;
                float sumaderpos = 0.0f;
                float sumader;
                PdfImportedPage impPage;

                doc.NewPage();
                // The imported template page is laid at origin 0,0 as the background; everything
                // drawn later through cb sits on top of it.
                impPage = writer.GetImportedPage(reader, cero);
                cb.AddTemplate(impPage, 0, 0);

                BaseFont bfTimes1 = BaseFont.CreateFont("Helvetica-Bold", "Cp1252", false);

                sumaderestarpost = 78;
                tamById = 529;
                if (tIp == 1)
                {
                    tamById = tamById - 0.0f;
                    sumaderestarpost = sumaderestarpost + 17.0f;
                }
                tamById = 530;
                if (tIp == 1)
                {
                    tamById = tamById + 0.0f;
                }
                // This text object stays open across the sybasio skip, so the EndText after the
                // drawing block closes it in both cases.
                cb.BeginText();
                cb.SetFontAndSize(bfTimes1, 7);
                // All text, marks and watermarks sit inside this branch; with sybasio true only
                // the two statements after its closing brace run.
                if (!sybasio)
                {
                    
                        // Left header line: heding[24] at x 30 and heding[23] 90 points right of
                        // it, both on y 670 (662 for tIp 1). heding[22] and heding[29] follow at x
                        // 146 and 219.
                        altolinea2 = 30;
                        altolinea = 670;                        
                        if (tIp == 1) { altolinea = altolinea - 8.0f; }
                        cb.ShowTextAligned(0, heding[24], altolinea2, altolinea, 0);
                        cb.ShowTextAligned(0, heding[23], altolinea2 + 90.0f, altolinea, 0);
                        altolinea2 = 146;
                        cb.ShowTextAligned(0, heding[22], altolinea2, altolinea, 0);
                        cb.ShowTextAligned(0, heding[29], altolinea2 + 73.0f, altolinea, 0);
                        // The row drops 12.1 × 2.9 = 35.09, from 670 to 634.91. The three address
                        // lines heding[4], heding[5] and heding[76] + heding[74] go 9 points apart
                        // below that.
                        altolinea = altolinea - (sebajatodo * 2.9f);
                        altolinea2 = 40;
                        cb.ShowTextAligned(0, heding[4], altolinea2, altolinea, 0);
                        cb.ShowTextAligned(0, heding[5], altolinea2, altolinea - 9.0f, 0);
                        cb.ShowTextAligned(0, heding[76] + " " + heding[74], altolinea2, altolinea - 18.0f, 0);
                        // The c.FormatZZ65 result from heding[6] and heding[83] is placed at x
                        // 238, 24 points below the row.
                        cb.ShowTextAligned(0, c.FormatZZ65(heding[6], heding[83]), altolinea2 + 198.0f, altolinea - 24.0f, 0);
                        // A drop of 12.1 × 4.9 = 59.29 gives 575.62 for tIp other than 1; tIp 1
                        // adds 2 back. The 7.5 font applies from here on.
                        altolinea = altolinea - (sebajatodo * 4.9f);
                        cb.SetFontAndSize(bfTimes1, 7.5f);
                        if (tIp == 1)
                        {
                            altolinea = altolinea + 2.0f;
                        }
                        altolinea2 = 30;
                        cb.ShowTextAligned(0, heding[43] + "  " + heding[59], altolinea2, altolinea, 0);
                        altolinea2 = 132;
                        cb.ShowTextAligned(0, heding[44], altolinea2, altolinea, 0);
                        cb.ShowTextAligned(0, heding[45], altolinea2 + 75.0f, altolinea, 0);
                        // The second address block starts 14.52 (12.1 × 1.2) plus 5 lower, so
                        // 575.62 becomes 556.1. It holds heding[7], heding[8] and heding[75] +
                        // heding[77], again 9 points apart.
                        altolinea = altolinea - (sebajatodo * 1.2f);
                        if (tIp == 1)
                        {
                            altolinea = altolinea + 0.0f;
                        }


                        altolinea2 = 40;
                        altolinea = altolinea - 5.0f;
                        cb.ShowTextAligned(0, heding[7], altolinea2, altolinea, 0);
                        cb.ShowTextAligned(0, heding[8], altolinea2, altolinea - 9.0f, 0);
                        cb.ShowTextAligned(0, heding[75] + " " + heding[77], altolinea2, altolinea - 18.0f, 0);//Zip
                        if (!sybasio)
                        {
                            // This uses the same formatter with heding[3] and heding[84], placed
                            // 18 points below the row instead of 24.
                            cb.ShowTextAligned(0, c.FormatZZ65(heding[3], heding[84]), altolinea2 + 198.0f, altolinea - 18.0f, 0);
                        }

                        // The right column restarts at y 670 (664 for tIp 1) with x near 310 to
                        // 318, and heding[28] goes first.
                        int sumaySerial = 28;
                        postexto = 315;
                        altolinea = 670;
                        if (tIp == 1)
                        {
                            altolinea = altolinea - 6.0f; postexto = postexto - 0.0f;
                        }
                        cb.ShowTextAligned(0, heding[28], postexto, altolinea, 0);									//tipo de licencia
                        post1 = 310.5f;
                        // The date line is 21.78 lower, at 648.22. heding[40] sits at x 310.5 and
                        // heding[41] at 330.5 (2 × Yyposicion = 20 added). heding[42] goes 17
                        // further plus 3, at 350.5.
                        altolinea = altolinea - (sebajatodo * 1.8f); postexto = 310.5f; sumader = postexto;
                        cb.ShowTextAligned(0, heding[40], postexto, altolinea, 0);									//ano mes dia
                        sumader = sumader + (Yyposicion * 2);
                        postexto = sumader;
                        cb.ShowTextAligned(0, heding[41], postexto, altolinea, 0);
                        sumader = sumader + 17;
                        postexto = sumader;
                        cb.ShowTextAligned(0, heding[42], postexto + 3, altolinea, 0);

                        // The next row is 26.62 lower, at 621.6, and is drawn 2 below that.
                        // sumaySerial only carries the index 46.
                        altolinea = altolinea - (sebajatodo * 2.2f); sumaySerial = 46;
                        postexto = 315;
                        cb.ShowTextAligned(0, heding[sumaySerial], postexto, altolinea - 2.0f, 0);

                        // The row drops 22.99 to 598.61. Three parts go at x 309.5, 336.5 (309.5 +
                        // 21 + 6) and 365.5, all 2 above the row.
                        altolinea = altolinea - (sebajatodo * 1.9f);
                        postexto = 309.5f;
                        cb.ShowTextAligned(0, heding[47], postexto, altolinea + 2.0f, 0);							//jurisdiccion
                        postexto = postexto + (Yyposicion * 2.1f);
                        cb.ShowTextAligned(0, heding[48], postexto + 6.0f, altolinea + 2.0f, 0);						//Seccion
                        postexto = postexto + 35;
                        cb.ShowTextAligned(0, heding[49], postexto, altolinea + 2.0f, 0);							//folio

                        // The row is 24.2 lower, at 574.41, and fields start at x 318. The second
                        // field on each of the next two lines goes 29 to the right, at 347.
                        altolinea = altolinea - (sebajatodo * 2.0f);
                        Yyposicion = 15.5f;
                        postexto = 318;
                        //datosgeneral
                        if (tIp == 1)
                        {
                            altolinea = altolinea + 0.0f; postexto = postexto - 0.0f;
                        }
                        cb.ShowTextAligned(0, heding[1], postexto, altolinea + 1, 0);
                        string p1 = heding[25];
                        // Each dash in heding[25] becomes two spaces, so "12-34" prints as "12
                        // 34" and the parts are spread apart.
                        p1 = p1.Replace("-", "  ");
                        cb.ShowTextAligned(0, p1, postexto + 29, altolinea + 1, 0);

                        altolinea = altolinea - (sebajatodo * 1.9f);
                        cb.ShowTextAligned(0, heding[2], postexto, altolinea - 2.0f, 0);							//telefono
                        p1 = heding[26];
                        p1 = p1.Replace("-", "  ");
                        cb.ShowTextAligned(0, p1, postexto + 29, altolinea - 2.0f, 0);  //ID Local

                        cb.SetFontAndSize(bfTimes1, 7.0f);
                        altolinea = altolinea - (sebajatodo * 1.9f);
                        post1 = 100.0f;
                        // heding[27] sits alone in 7-point type at x 100, one more 22.99 step down
                        // (528.43 with tIp other than 1).
                        cb.ShowTextAligned(0, heding[27], post1, altolinea, 0);									//licenciadas para

                    // The text object is closed before the ellipses are drawn, because the marks
                    // are drawn as paths rather than text.
                    cb.EndText();
                    post1 = 425.5f;
                    sumaderestarpos2 = 719;
                    if (tIp == 1) { sumaderestarpos2 = sumaderestarpos2 - 5.5f; post1 = post1 + 10f; }
                    // Every mark from here on is a filled black ellipse 12 wide and 6 to 8 tall
                    // with its lower-left corner at (post1, y). Mybase[30] equal to "1" marks x
                    // 462.5, y 697, with the 37 and 22 offsets applied inside the call; for tIp 1
                    // this is 472.5, 691.5.
                    if (Mybase[30] == "1")
                    {
                        cb.Ellipse(0 + post1 + 37, sumaderestarpos2 - 22, 12 + post1 + 37, 7 + sumaderestarpos2 - 22);
                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                        cb.Fill();
                        cb.Stroke();
                    }
                    sumaderestarpos2 = sumaderestarpos2 - 13.0f;
                    sumaderestarpos2 = sumaderestarpos2 - 14.5f;
                    post1 = post1 + 17.0f;
                    post1 = post1 + 64.0f;

                    cb.SetFontAndSize(bfTimes1, 8.5f);
                    cb.BeginText();
                    sumaderestarpos2 = sumaderestarpos2 + 18.0f;
                    post1 = post1 + 22.0f;
                    bool s270 = true;
                    if (heding[38] == "1") { s270 = false; }
                    cb.EndText();                                           //foto
                    // The heding marks restart from absolute positions. heding[51] goes at (392,
                    // 645.6) and heding[50] 8 lower at 637.6; tIp 1 shifts both 6 right and 6
                    // down.
                    post1 = 392.0f;
                    sumaderestarpos2 = 645.6f;
                    if (tIp == 1) { sumaderestarpos2 = sumaderestarpos2 - 6f; post1 = post1 + 6f; }
                    if(sybasio) { heding[51] = "";}
                    if (heding[51] == "1")     // CAMION O CARGA
                    {
                        cb.Ellipse(0 + post1, sumaderestarpos2, 12 + post1, 8 + sumaderestarpos2);
                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                        cb.Fill();
                        cb.Stroke();
                    }
                    //p72nl
                    sumaderestarpos2 = sumaderestarpos2 - 8.0f;
                    if (tIp == 1)
                    {
                        sumaderestarpos2 = sumaderestarpos2 + 0.0f; post1 = post1 + 0.0f;
                    }
                    if (heding[50] == "1")     // CAMION O CARGA
                    {
                        cb.Ellipse(0 + post1, sumaderestarpos2, 12 + post1, 8 + sumaderestarpos2);
                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                        cb.Fill();
                        cb.Stroke();
                    }
                    // heding[89] and heding[88] sit 7.5 further right and 38 lower, at (399.5,
                    // 599.6) and (399.5, 592.6). For tIp 1, x is pulled back to 397.5.
                    post1 = post1 + 7.5f;                                   //despacho
                    sumaderestarpos2 = sumaderestarpos2 - 38f;
                    if (tIp == 1)
                    {
                        sumaderestarpos2 = sumaderestarpos2 + 0.0f;
                        post1 = post1 - 8.0f;
                    }
                    if (heding[89] == "1")
                    {
                        cb.Ellipse(0 + post1, sumaderestarpos2, 12 + post1, 8 + sumaderestarpos2);
                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                        cb.Fill();
                        cb.Stroke();
                    }
                    sumaderestarpos2 = sumaderestarpos2 - 7.0f;
                    if (heding[88] == "1")
                    {
                        cb.Ellipse(0 + post1, sumaderestarpos2, 12 + post1, 8 + sumaderestarpos2);
                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                        cb.Fill();
                        cb.Stroke();
                    }
                    // heding[30] is a two-way choice on y 529.6: "1" marks x 370, "0" marks x
                    // 392.5, and any other value leaves both empty.
                    sumaderestarpos2 = sumaderestarpos2 - 63f;                           //repartidor personal
                    post1 = 370;
                    if (tIp == 1)
                    {
                        sumaderestarpos2 = sumaderestarpos2 + 0.0f; post1 = post1 - 0.0f;
                    }
                    if (heding[30] == "1")
                    {
                        cb.Ellipse(0 + post1, sumaderestarpos2, 12 + post1, 8 + sumaderestarpos2);
                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                        cb.Fill();
                        cb.Stroke();
                    }
                    post1 = post1 + 22.5f;
                    if (tIp == 1)
                    {
                        sumaderestarpos2 = sumaderestarpos2 + 0.0f; post1 = post1 + 0.0f;
                    }
                    if (heding[30] == "0")
                    {
                        cb.Ellipse(0 + post1, sumaderestarpos2, 12 + post1, 8 + sumaderestarpos2);
                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                        cb.Fill();
                        cb.Stroke();
                    }

                    post1 = post1 + 91.0f;                                      //clase de lience
                    if (tIp == 1)
                    {
                        sumaderestarpos2 = sumaderestarpos2 + 1.0f; post1 = post1 - 0.0f;
                    }

                    post1 = post1 + 60;

                    //oferta de venda
                    sumaderpos = 55.0f;
                    float nuevoperodes = 18.5f;
                    sumaderestarpos2 = 503.0f;

                    // restar keeps the starting row so the right column below can return to it.
                    float restar = sumaderestarpos2;
                    post1 = sumaderpos;
                    if (tIp == 1)
                    {
                        sumaderestarpos2 = sumaderestarpos2 - 7.0f;
                    }
                    if (Mybase[1] == "1")
                    {
                        cb.Ellipse(0 + post1, sumaderestarpos2, 12 + post1, 6 + sumaderestarpos2);
                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                        cb.Fill();
                        cb.Stroke();
                    }

                    post1 = post1 + nuevoperodes;
                    if (Mybase[2] == "1")
                    {
                        cb.Ellipse(0 + post1, sumaderestarpos2, 12 + post1, 6 + sumaderestarpos2);
                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                        cb.Fill();
                        cb.Stroke();
                    }

                    sumaderestarpos2 = sumaderestarpos2 - (sebajatodo * 0.8f);
                    post1 = sumaderpos;
                    if (Mybase[3] == "1")
                    {
                        cb.Ellipse(0 + post1, sumaderestarpos2, 12 + post1, 6 + sumaderestarpos2);
                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                        cb.Fill();
                        cb.Stroke();
                    }
                    post1 = post1 + nuevoperodes;

                    if (Mybase[4] == "1")
                    {
                        cb.Ellipse(0 + post1, sumaderestarpos2, 12 + post1, 6 + sumaderestarpos2);
                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                        cb.Fill();
                        cb.Stroke();
                    }

                    sumaderestarpos2 = sumaderestarpos2 - (sebajatodo * 0.8f);
                    post1 = sumaderpos;
                    if (Mybase[5] == "1")
                    {
                        cb.Ellipse(0 + post1, sumaderestarpos2, 12 + post1, 6 + sumaderestarpos2);
                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                        cb.Fill();
                        cb.Stroke();
                    }

                    post1 = post1 + nuevoperodes;
                    if (Mybase[6] == "1")
                    {
                        cb.Ellipse(0 + post1, sumaderestarpos2, 12 + post1, 6 + sumaderestarpos2);
                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                        cb.Fill();
                        cb.Stroke();
                    }
                    cb.BeginText();
                    // Mybase[41] is printed beside the third pair at x 304.5, y 485.64 (row 483.64
                    // plus 2).
                    cb.ShowTextAligned(0, Mybase[41], post1 + 231f, sumaderestarpos2 + 2f, 0);
                    cb.EndText();

                    sumaderestarpos2 = sumaderestarpos2 - (sebajatodo * 0.8f);
                    post1 = sumaderpos;
                    if (Mybase[18] == "1")
                    {
                        cb.Ellipse(0 + post1, sumaderestarpos2, 12 + post1, 6 + sumaderestarpos2);
                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                        cb.Fill();
                        cb.Stroke();
                    }

                    post1 = post1 + nuevoperodes;
                    if (Mybase[19] == "1")
                    {
                        cb.Ellipse(0 + post1, sumaderestarpos2, 12 + post1, 6 + sumaderestarpos2);
                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                        cb.Fill();
                        cb.Stroke();
                    }


                    // The right column returns to y 503 at x 381 (496 and 395 for tIp 1) for
                    // Mybase[12] and Mybase[13], one 9.68 row apart.
                    sumaderestarpos2 = restar;
                    post1 = sumaderpos + 326; if (tIp == 1) { sumaderestarpos2 = sumaderestarpos2 - 7.0f; post1 = post1 + 14.0f; }
                    if (Mybase[12] == "1")
                    {
                        cb.Ellipse(0 + post1, sumaderestarpos2, 12 + post1, 6 + sumaderestarpos2);
                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                        cb.Fill();
                        cb.Stroke();
                    }

                    sumaderestarpos2 = sumaderestarpos2 - (sebajatodo * 0.8f);
                    if (Mybase[13] == "1")
                    {
                        cb.Ellipse(0 + post1, sumaderestarpos2, 12 + post1, 6 + sumaderestarpos2);
                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                        cb.Fill();
                        cb.Stroke();
                    }

                    // The second group starts 50 lower, at y 443.32 with x 65. sumadermas0 is
                    // saved before the tIp 1 shift of +8. Mybase[7], [8] and [9] go down in 9.68
                    // steps.
                    sumaderestarpos2 = sumaderestarpos2 - 50.0f;
                    float sumadermas0 = sumaderestarpos2;
                    sumaderpos = sumaderpos + 10;
                    post1 = sumaderpos;
                    if (tIp == 1)
                    {
                        sumaderestarpos2 = sumaderestarpos2 + 8.0f; post1 = post1 - 0.0f;
                    }
                    if (Mybase[7] == "1")
                    {
                        cb.Ellipse(0 + post1, sumaderestarpos2, 12 + post1, 6 + sumaderestarpos2);
                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                        cb.Fill();
                        cb.Stroke();
                    }

                    sumaderestarpos2 = sumaderestarpos2 - (sebajatodo * 0.8f);
                    post1 = sumaderpos;
                    if (Mybase[8] == "1")
                    {
                        cb.Ellipse(0 + post1, sumaderestarpos2, 12 + post1, 6 + sumaderestarpos2);
                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                        cb.Fill();
                        cb.Stroke();
                    }

                    sumaderestarpos2 = sumaderestarpos2 - (sebajatodo * 0.8f);
                    if (Mybase[9] == "1")
                    {
                        cb.Ellipse(0 + post1, sumaderestarpos2, 12 + post1, 6 + sumaderestarpos2);
                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                        cb.Fill();
                        cb.Stroke();
                    }

                    // Restoring sumadermas0 reuses the group's first row at x 326 (284 for tIp 1,
                    // again with +8 on y) for Mybase[10], [11] and [31]. Mybase[54] prints 55 to
                    // the right on the [31] row, which is 423.96 by default.
                    sumaderestarpos2 = sumadermas0;
                    post1 = post1 + 261; if (tIp == 1) { sumaderestarpos2 = sumaderestarpos2 + 8.0f; post1 = post1 - 42.0f; }
                    if (Mybase[10] == "1")
                    {
                        cb.Ellipse(0 + post1, sumaderestarpos2, 12 + post1, 6 + sumaderestarpos2);
                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                        cb.Fill();
                        cb.Stroke();
                    }

                    sumaderestarpos2 = sumaderestarpos2 - (sebajatodo * 0.8f);
                    if (Mybase[11] == "1")
                    {
                        cb.Ellipse(0 + post1, sumaderestarpos2, 12 + post1, 6 + sumaderestarpos2);
                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                        cb.Fill();
                        cb.Stroke();
                    }

                    sumaderestarpos2 = sumaderestarpos2 - (sebajatodo * 0.8f);
                    if (Mybase[31] == "1")
                    {
                        cb.Ellipse(0 + post1, sumaderestarpos2, 12 + post1, 6 + sumaderestarpos2);
                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                        cb.Fill();
                        cb.Stroke();
                    }
                    cb.BeginText();
                    cb.ShowTextAligned(0, Mybase[54], post1 + 55f, sumaderestarpos2, 0);
                    cb.EndText();

                    sumaderestarpos2 = 342;
                    // sebajatodo becomes 23.1 for the rest of the method, widening the row steps:
                    // 23.1 × 1.1 = 25.41.
                    sebajatodo += 11.0f;
                    // The lower right pairs sit at x 471 and 508 (472 and 511 for tIp 1). Rows
                    // start at y 342 (346 for tIp 1) with [14]/[15], then [16]/[17] at 316.59,
                    // [20]/[21] at 270.852 (45.738 lower), [26]/[27] at 245.65, and [28]/[29] at
                    // 222.24 after the extra 2.
                    sumaderpos = 471;
                    if (tIp == 1) { sumaderestarpos2 = sumaderestarpos2 + 4; sumaderpos++; }
                    post1 = sumaderpos;
                    if (Mybase[14] == "1")
                    {
                        cb.Ellipse(0 + post1, sumaderestarpos2, 12 + post1, 6 + sumaderestarpos2);
                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                        cb.Fill();
                        cb.Stroke();
                    }

                    post1 = post1 + 37; if (tIp == 1) { post1 = post1 + 2; sumaderestarpos2 = sumaderestarpos2 - 0; }
                    if (Mybase[15] == "1")
                    {
                        cb.Ellipse(0 + post1, sumaderestarpos2, 12 + post1, 6 + sumaderestarpos2);
                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                        cb.Fill();
                        cb.Stroke();
                    }

                    sumaderestarpos2 = sumaderestarpos2 - (sebajatodo * 1.1f);
                    post1 = sumaderpos;
                    if (Mybase[16] == "1")
                    {
                        cb.Ellipse(0 + post1, sumaderestarpos2, 12 + post1, 6 + sumaderestarpos2);
                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                        cb.Fill();
                        cb.Stroke();
                    }

                    post1 = post1 + 37;if (tIp == 1) { post1 = post1 + 2; sumaderestarpos2 = sumaderestarpos2 - 0; }
                    if (Mybase[17] == "1")
                    {
                        cb.Ellipse(0 + post1, sumaderestarpos2, 12 + post1, 6 + sumaderestarpos2);
                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                        cb.Fill();
                        cb.Stroke();
                    }


                    sumaderestarpos2 = sumaderestarpos2 - (sebajatodo * 1.98f);
                    post1 = sumaderpos;
                    if (Mybase[20] == "1")
                    {
                        cb.Ellipse(0 + post1, sumaderestarpos2, 12 + post1, 6 + sumaderestarpos2);
                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                        cb.Fill();
                        cb.Stroke();
                    }

                    post1 = post1 + 37; if (tIp == 1) { post1 = post1 + 2; sumaderestarpos2 = sumaderestarpos2 - 0; }
                    if (Mybase[21] == "1")
                    {
                        cb.Ellipse(0 + post1, sumaderestarpos2, 12 + post1, 6 + sumaderestarpos2);
                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                        cb.Fill();
                        cb.Stroke();
                    }

                    sumaderestarpos2 = sumaderestarpos2 - (sebajatodo * 1.091f);
                    post1 = sumaderpos;
                    if (Mybase[26] == "1")
                    {
                        cb.Ellipse(0 + post1, sumaderestarpos2, 12 + post1, 6 + sumaderestarpos2);
                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                        cb.Fill();
                        cb.Stroke();
                    }

                    post1 = post1 + 37; if (tIp == 1) { post1 = post1 + 2; sumaderestarpos2 = sumaderestarpos2 - 0; }
                    if (Mybase[27] == "1")
                    {
                        cb.Ellipse(0 + post1, sumaderestarpos2, 12 + post1, 6 + sumaderestarpos2);
                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                        cb.Fill();
                        cb.Stroke();
                    }

                    sumaderestarpos2 = sumaderestarpos2 - (sebajatodo * 1.1f);
                    post1 = sumaderpos;
                    sumaderestarpos2 = sumaderestarpos2 + 2;
                    if (Mybase[28] == "1")
                    {
                        cb.Ellipse(0 + post1, sumaderestarpos2, 12 + post1, 6 + sumaderestarpos2);
                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                        cb.Fill();
                        cb.Stroke();
                    }

                    post1 = post1 + 37; if (tIp == 1) { post1 = post1 + 2; sumaderestarpos2 = sumaderestarpos2 - 0; }
                    if (Mybase[29] == "1")
                    {
                        cb.Ellipse(0 + post1, sumaderestarpos2, 12 + post1, 6 + sumaderestarpos2);
                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                        cb.Fill();
                        cb.Stroke();
                    }


                    sumaderestarpos2 = sumaderestarpos2 - (sebajatodo * 01.0f);
                    sumaderestarpos2 = sumaderestarpos2 - (sebajatodo * 01.0f);
                    sumaderestarpos2 = sumaderestarpos2 - (sebajatodo * 01.0f);
                    // y is fixed at 150 and then lowered to 131.52, but the branch below sets its
                    // own absolute y values. The 7.5 font set here is the one the setup text uses.
                    sumaderestarpos2 = 150;
                    if (tIp == 1) { post1 = post1 - 0f; }
                    Yyposicion = Yyposicion - 0.5f;
                    sumaderestarpos2 = sumaderestarpos2 - (sebajatodo * 0.8f);
                    if (tIp == 1) { Yyposicion = Yyposicion - 0.0f; }
                    post1 = 125;
                    post1 = post1 + 234;
                    cb.SetFontAndSize(bfTimes1, 7.5f);
                    // Mybase[32] equal to "1" skips the whole setup section. The blank fallback
                    // record never equals "1", so the section prints in that case.
                    if (Mybase[32] != "1")
                    {
                        cb.BeginText();

                        string[] Manifes2 = new string[140];
                        for (int i = 0; i < Manifes2.Length; i++)
                        {
                            Manifes2[i] = "  ";
                        }
                        c.encripta = false;
                        // The second array is read with dt.SetupyConfig and an empty second
                        // argument. If it is null, 140 two-space strings stand in, and indexes up
                        // to 16 are read.
                        System.String[] MYARTEICULO = c.BinRecordLectorI(dt.SetupyConfig, "");
                        if (MYARTEICULO == null) { MYARTEICULO = Manifes2; }
                        sumaderestarpos2 = 114;
                        if (tIp == 1) { sumaderestarpos2 = sumaderestarpos2 + 8.0f; }
                        // Entries 1, 2, 6 and 7 are joined by single spaces at x 50, y 114 (122
                        // for tIp 1), with entry 3 at x 315 on the same line.
                        cb.ShowTextAligned(0, MYARTEICULO[1] + " " + MYARTEICULO[2] + " " + MYARTEICULO[6] + " " + MYARTEICULO[7], 50, sumaderestarpos2, 0);   //BEGIN ADDLIC
                        cb.ShowTextAligned(0, MYARTEICULO[3], 315, sumaderestarpos2, 0);
                        cb.EndText();
                        sumaderestarpos2 = 99;
                        post1 = 383;
                        if (tIp == 1) { sumaderestarpos2 = sumaderestarpos2 + 8.0f; post1 = post1 - 0.0f; }
                        // Entry 16 equal to "1" marks (383, 99). Entry 12 is written 24 to the
                        // right and 5 below that point whether or not the mark is drawn.
                        if (MYARTEICULO[16] == "1")     // CAMION O CARGA
                        {
                            cb.Ellipse(0 + post1, sumaderestarpos2, 12 + post1, 6 + sumaderestarpos2);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                        cb.BeginText();
                        int cerot = 12;
                        cb.ShowTextAligned(0, MYARTEICULO[cerot], post1 + 24, sumaderestarpos2 - 5, 0);
                        cb.EndText();

                        sumaderestarpos2 = 83.5f;
                        post1 = 304;
                        if (tIp == 1) { sumaderestarpos2 = sumaderestarpos2 + 8.0f; post1 = post1 - 12.0f; }

                        // Exactly one of two marks is always drawn here: heding[139] "1" marks x
                        // 304 and any other value marks x 331 (304 + 2 + 25). For tIp 1 these
                        // become 292 and 324 on y 91.5.
                        if (heding[139] == "1")     // CAMION O CARGA
                        {
                            cb.Ellipse(0 + post1, sumaderestarpos2, 12 + post1, 6 + sumaderestarpos2);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                        else
                        {
                            post1 = post1 + 2;if (tIp == 1) { post1 = post1 + 5; }
                            cb.Ellipse(0 + post1 + 25, sumaderestarpos2, 12 + post1 + 25, 6 + sumaderestarpos2);
                            cb.SetColorFill(iTextSharp.text.Color.BLACK);
                            cb.Fill();
                            cb.Stroke();
                        }
                    }
                    cb.BeginText();
                    // The student edition gets two copies of the banner, rotated 90 degrees, at x
                    // width-420 and width-220. Setting the shared datasalidasyactivado to true
                    // skips the draft stamp below, in this call and in later calls on the same
                    // instance.
                    if (Vercionestudiantyl)
                    {
                        datasalidasyactivado = true;
                        cb.SetFontAndSize(bf22, 17);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 420, height - 52, 90f);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 220, height - 52, 90f);

                    }
                    // When the output is neither final nor student, five rows of BORRADOR go at x
                    // 500 with y measured from the page top. On a 792-point-tall page they land at
                    // 140, 292, 392, 540 and 692.
                    if (!datasalidasyactivado)
                    {
                        cb.SetFontAndSize(bfTimes1, 15);
                        cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, height - 652, 0);
                        cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, height - 500, 0);
                        cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, height - 400, 0);
                        cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, height - 252, 0);
                        cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, height - 100, 0);
                    }
                }
                cb.SetFontAndSize(bf22, 6f);
                cb.EndText();
                // Closing the document finishes the output file, whose path the caller can read
                // from pdf_generado.
                doc.Close();
                return true;
            }
            catch (Exception ex)
            {
                // c.trampa receives 1 and the stack trace. pdf_generado still holds the path
                // assigned above, because it was set before anything could throw.
                c.trampa(1, ex.StackTrace);
                return false;
            }
        }
        #endregion
        #region Formato Estimada
        /// <summary>
        /// Fills page 1 of estimada.pdf and writes it to Direcion_Generar_pdf + "Estimada.pdf", so
        /// each call overwrites the previous file. It reads datas indexes 1 to 32 and heding[78].
        /// On any exception it returns false without reporting through c.trampa.
        /// </summary>
        public bool Estimada(string[] datas, string[] heding, Boolean corp, int tIp)
        {
            try
            {
                System.Reflection.Assembly a = System.Reflection.Assembly.GetExecutingAssembly();
                string formapdfguion = "GarveMex.planillreg.estimada.pdf";
                PdfReader reader = new PdfReader(a.GetManifestResourceStream(formapdfguion));
                int total = reader.NumberOfPages;
                int documento = 1;
                iTextSharp.text.Rectangle psize = reader.GetPageSize(documento);
                float width = psize.Width;
                float height = psize.Height;
                // largo holds the width and ancho the height, the reverse of the credit method. So
                // altolinea and altolinea4 start at the page height, and altolinea2, altolinea3
                // and altolinea5 start at the width.
                float largo = width;
                float ancho = height;
                // This local Cautom instance hides the class field c, so c.Company below is read
                // from the new instance.
                automlib.Cautom c = new automlib.Cautom();
                float sebajatodo = 12.1f;
                float ancho2 = largo;
                float largo2 = ancho;
                float altolinea = ancho;
                float altolinea2 = largo;
                float altolinea3 = largo;
                float altolinea4 = ancho;
                float altolinea5 = largo;

                pdf_generado = Direcion_Generar_pdf + "Estimada.pdf";

                Document doc = new Document(psize, 50, 50, 50, 50);
                PdfWriter writer = PdfWriter.GetInstance(doc, new FileStream(pdf_generado, FileMode.Create));
                doc.Open();
                PdfContentByte cb = writer.DirectContent;

                doc.NewPage();
                PdfImportedPage impPage = writer.GetImportedPage(reader, documento);
                cb.AddTemplate(impPage, 0, 0);

                BaseFont bfTimes1 = BaseFont.CreateFont("Helvetica-Bold", "Cp1252", false);
                BaseFont bf2 = BaseFont.CreateFont("Courier", "Cp1250", false);
                // The top row sits at y height-70. The six fields datas[27] to datas[32] go at x
                // width-405, then +30, +40, +50, +33 and +40. On a 612 × 792 page that is y 722
                // with x 207, 237, 277, 327, 360 and 400.
                altolinea = altolinea - 70;

                altolinea3 = altolinea3 - 405.0f;
                // sinmover keeps the row's first x; the moves after it do not affect any later
                // drawing.
                float sinmover = altolinea3;
                cb.BeginText();
                cb.SetFontAndSize(bfTimes1, 6);
                cb.ShowTextAligned(0, datas[27], altolinea3, altolinea, 0);
                altolinea3 = altolinea3 + 30.0f;
                cb.ShowTextAligned(0, datas[28], altolinea3, altolinea, 0);
                altolinea3 = altolinea3 + 40.0f;
                cb.ShowTextAligned(0, datas[29], altolinea3, altolinea, 0);
                altolinea3 = altolinea3 + 50.0f;
                cb.ShowTextAligned(0, datas[30], altolinea3, altolinea, 0);
                altolinea3 = altolinea3 + 33.0f;
                cb.ShowTextAligned(0, datas[31], altolinea3, altolinea, 0);
                altolinea3 = altolinea3 + 40.0f;
                cb.ShowTextAligned(0, datas[32], altolinea3, altolinea, 0);
                cb.SetFontAndSize(bfTimes1, 9);
                altolinea = altolinea - 10f;
                altolinea3 = sinmover;
                altolinea3 = altolinea3 + 15.0f;
                cb.SetFontAndSize(bfTimes1, 9);
                altolinea3 = altolinea3 + 45.0f;
                altolinea3 = altolinea3 + 65.0f;
                altolinea3 = altolinea3 + 33.0f;
                //FECHA DE PRIMERA LICENCIA                
                altolinea2 = altolinea2 - 460.0f;
                altolinea4 = altolinea4 - 120.0f;
                cb.ShowTextAligned(0, datas[13], altolinea2, altolinea4, 0);
                float sindcho7 = altolinea2 + 170.0f;
                float sindcho8 = altolinea4;
                cb.ShowTextAligned(0, heding[78], sindcho7 - 20f, sindcho8, 0);

                cb.EndText();
                // datas[15], [16] and [17] are marked across one row at x width-215.5, then +66.5
                // and +70, on y height-118. datas[18] sits 29 lower and 78 left of the [17] mark.
                // On 612 × 792 that is 396.5, 463 and 533 at y 674, then 455 at y 645.
                altolinea2 = width - 215.5f;
                altolinea4 = height - 118.0f;
                if (datas[15] == "1")     //tipo de licencia
                {
                    cb.Ellipse(0 + altolinea2, altolinea4, 12 + altolinea2, 8 + altolinea4);
                    cb.SetColorFill(iTextSharp.text.Color.BLACK);
                    cb.Fill();
                    cb.Stroke();
                }
                altolinea2 = altolinea2 + 66.5f;
                if (datas[16] == "1")     //tipo de licencia
                {
                    cb.Ellipse(0 + altolinea2, altolinea4, 12 + altolinea2, 8 + altolinea4);
                    cb.SetColorFill(iTextSharp.text.Color.BLACK);
                    cb.Fill();
                    cb.Stroke();
                }
                altolinea2 = altolinea2 + 70.0f;
                if (datas[17] == "1")     //tipo de licencia
                {
                    cb.Ellipse(0 + altolinea2, altolinea4, 12 + altolinea2, 8 + altolinea4);
                    cb.SetColorFill(iTextSharp.text.Color.BLACK);
                    cb.Fill();
                    cb.Stroke();
                }
                altolinea4 = altolinea4 - 29.0f;
                altolinea2 = altolinea2 - 78.0f;
                if (datas[18] == "1")     //tipo de licencia
                {
                    cb.Ellipse(0 + altolinea2, altolinea4, 12 + altolinea2, 8 + altolinea4);
                    cb.SetColorFill(iTextSharp.text.Color.BLACK);
                    cb.Fill();
                    cb.Stroke();
                }

                cb.BeginText();
                altolinea4 = height - 248.0f;
                cb.SetFontAndSize(bfTimes1, 8.5f);
                altolinea = width - 208.0f;
                altolinea5 = height - 248.0f;

                // The left block starts with datas[1] at x width-588, y height-168 in 8.5-point
                // type. In 7-point type follow two spaces at height-183, datas[24] at height-203
                // and datas[25] at height-218.
                cb.ShowTextAligned(0, datas[1], altolinea - 380, altolinea5 + 80, 0);
                cb.SetFontAndSize(bfTimes1, 7.0f);
                cb.ShowTextAligned(0, "  ", altolinea - 380, altolinea5 + 65, 0);
                cb.ShowTextAligned(0, datas[24], altolinea - 380, altolinea5 + 45, 0);
                cb.ShowTextAligned(0, datas[25], altolinea - 380, altolinea5 + 30, 0);
                cb.SetFontAndSize(bfTimes1, 8.5f);
                // The right-hand values use mode 2 at x width-208, starting at y height-248.
                // datas[2] to datas[5] are 30.25 (12.1 × 2.5) apart, then 26.62 steps follow, and
                // datas[12] comes after a final 24.2 step.
                cb.ShowTextAligned(2, datas[2], altolinea, altolinea4, 0);
                altolinea4 = altolinea4 - (sebajatodo * 2.5f);
                cb.ShowTextAligned(2, datas[3], altolinea, altolinea4, 0);
                altolinea4 = altolinea4 - (sebajatodo * 2.5f);
                cb.ShowTextAligned(2, datas[4], altolinea, altolinea4, 0);
                altolinea4 = altolinea4 - (sebajatodo * 2.5f);
                cb.ShowTextAligned(2, datas[5], altolinea, altolinea4, 0);
                altolinea4 = altolinea4 - (sebajatodo * 2.2f);
                cb.ShowTextAligned(2, datas[6], altolinea, altolinea4, 0);
                altolinea4 = altolinea4 - (sebajatodo * 2.2f);
                // datas[7] and datas[8] are moved 170 to the right, and x returns for datas[9]
                // onward.
                altolinea = altolinea + 170.0f;
                cb.ShowTextAligned(2, datas[7], altolinea, altolinea4, 0);
                altolinea4 = altolinea4 - (sebajatodo * 2.2f);
                cb.ShowTextAligned(2, datas[8], altolinea, altolinea4, 0);
                altolinea = altolinea - 170.0f;
                altolinea4 = altolinea4 - (sebajatodo * 2.2f);
                cb.ShowTextAligned(2, datas[9], altolinea, altolinea4, 0);
                altolinea4 = altolinea4 - (sebajatodo * 2.2f);
                cb.ShowTextAligned(2, datas[10], altolinea, altolinea4, 0);
                altolinea4 = altolinea4 - (sebajatodo * 2.2f);
                cb.ShowTextAligned(2, datas[11], altolinea, altolinea4, 0);
                altolinea4 = altolinea4 - (sebajatodo * 2.0f);
                cb.ShowTextAligned(2, datas[12], altolinea, altolinea4, 0);
                cb.EndText();

                float nuevo1x = width;
                float nuevo1y = height;
                nuevo1x = nuevo1x - 553;
                nuevo1y = nuevo1y - 70f;
                // A white 33 × 33 ellipse with its lower-left at width-553, height-70 is painted
                // over that spot of the template. The fill is then reset to black so the later
                // text prints black.
                cb.Ellipse(0 + nuevo1x, nuevo1y, 33 + nuevo1x, 33 + nuevo1y);
                cb.SetColorFill(iTextSharp.text.Color.WHITE);
                cb.Fill();
                cb.Stroke();
                cb.SetColorFill(iTextSharp.text.Color.BLACK);
                cb.BeginText();
                cb.SetFontAndSize(bfTimes1, 6);
                // c.Company goes at x width-20, y 17 (height - height cancels out), in 6-point
                // type.
                cb.ShowTextAligned(2, c.Company, width - 20, height - height + 17, 0);
                cb.EndText();
                // This is the same student banner as in the credit form, and it also sets
                // datasalidasyactivado so the VOID stamp is skipped.
                if (Vercionestudiantyl)
                {
                    datasalidasyactivado = true;
                    cb.SetFontAndSize(bf2, 17);
                    cb.BeginText();
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 420, height - 52, 90f);
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 220, height - 52, 90f);
                    cb.EndText();
                }
                // Otherwise a single 170-point VOID goes at x width-20, y height-352.
                if (!datasalidasyactivado)
                {
                    cb.SetFontAndSize(bfTimes1, 170);
                    cb.BeginText();
                    cb.ShowTextAligned(2, "VOID", width - 20, height - 352, 0);
                    cb.EndText();
                }

                doc.Close();
                return true;
            }
            catch (Exception )
            {
                // The exception itself is discarded, so the caller sees only false.
                return false;
            }
        }
        #endregion
    }
}
