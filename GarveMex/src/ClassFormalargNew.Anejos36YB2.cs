/*
 * Draws two annex layouts onto an open PDF document. Each method starts a new page, lays a page
 * imported from the template reader under it, then writes header fields from heding, item rows
 * with running totals, and status stamps chosen from ef and the class flags basio, Borrador and
 * datasalidasyactivado. anejo36 reads its rows from the flat datas2g array, filtered by tipodep.
 * anejob2 reads the class arrays BNdatas and BNdatasx and fills two landscape pages. Both share
 * the caller's PdfContentByte, so all text goes between BeginText and EndText, and both return the
 * same document even when drawing fails.
 */
using System;
using iTextSharp.text.pdf;
using iTextSharp.text;
using System.Web;
using automlib;

namespace GarveMex
{
    public partial class ClassFormalargNew
    {

        /// <summary>
        /// Fills pages of 25 rows from template page 29 with the items of datas2g whose type field
        /// equals tipodep. datas2g is read as flat records: a dt.DSP marker at i, the description
        /// at i+1, the amount at i+2 and the type at i+3. tIp == 1 shifts the header columns.
        /// Nothing is drawn when no record matches.
        /// </summary>
        Document anejo36(string[] heding, Document document, PdfContentByte cb, Efiledataextra ef, PdfWriter writer, PdfReader reader, int tIp, string tipodep, string[] datas2g)
        {
            bool existedep1 = false;
            try
            {

                // contar1 counts every matching record and tjj counts those actually drawn. The
                // two are compared after the rows to see whether the row cap left any out.
                int contar1 = 0;
                int tjj = 0;
                // Index where the next page resumes the scan, past the last row drawn.
                int desde = 0;
                if (datas2g != null) {
                    for (int i1 = 0; i1 < datas2g.Length; i1++)
                    {
                        if ((datas2g[i1] == dt.DSP) && (datas2g[i1 + 3] == tipodep))
                        {
                            existedep1 = true;
                            contar1++;
                        }
                    }
                }

                // When no record matches, the method adds no page at all and returns the document
                // unchanged.
                if (existedep1)
                {

                    bool creardenuevo = false;
                    do
                    {
                        creardenuevo = false;

                        int ij = 0;
                        float eX = 20;
                        float ey = 780;


                        float X = eX;
                        float Ye = ey;
                        float Tam = 11;
                        float Y = ey;
                        float XEIL = eX;


                        BaseFont bfBold = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, BaseFont.NOT_EMBEDDED);
                        float[] cur1 = new float[12];
                        BaseFont bfCour = BaseFont.CreateFont(BaseFont.COURIER, BaseFont.CP1252, BaseFont.NOT_EMBEDDED);
                        BaseFont bfCourBold = BaseFont.CreateFont(BaseFont.COURIER_BOLD, BaseFont.CP1252, BaseFont.NOT_EMBEDDED);

                        // The template page is drawn at the origin without scaling, so every
                        // coordinate below is measured from the template's bottom-left corner,
                        // with y falling down the page.
                        document.NewPage();
                        PdfImportedPage page;
                        page = writer.GetImportedPage(reader, 29);
                        cb.AddTemplate(page, 0f, 0f);

                        cb.SetColorFill(Color.BLUE);
                        cb.BeginText();
                        cb.SetFontAndSize(bfBold, 6);


                        Y = 682;
                        XEIL = 205;

                        // Header columns for tIp == 1 sit at other x positions. Traced: 205
                        // becomes 221, then 269-7=262, 324-14=310, 394+6=400, 450 (drawn at 447)
                        // and 505. Otherwise the columns are 205, 253, 315, 399, 449 (drawn at
                        // 446) and 504.
                        if (tIp == 1)
                        {
                            XEIL += 16;
                        }

                        string mostrar = "";
                        cb.ShowTextAligned(0, heding[12], XEIL, Y, 0);

                        XEIL += 48;

                        if (tIp == 1)
                        {
                            XEIL -= 7;
                        }
                        // The period start always comes from heding[13], because the literal is
                        // overwritten at once. When basio is set, both ends of the period print
                        // blank.
                        mostrar = "enero";
                        mostrar = heding[13];
                        if (basio)
                        {
                            mostrar = "";
                        }

                        cb.ShowTextAligned(0, mostrar, XEIL, Y, 0);
                        XEIL += 62;

                        if (tIp == 1)
                        {
                            XEIL -= 14;
                        }

                        cb.ShowTextAligned(0, heding[14], XEIL, Y, 0);
                        XEIL += 84;

                        if (tIp == 1)
                        {
                            XEIL += 6;
                        }

                        cb.ShowTextAligned(0, heding[21], XEIL, Y, 0);
                        XEIL += 50;

                        // The period end keeps the literal default unless heding[38] is "1", in
                        // which case heding[16] is shown.
                        mostrar = "diciembre";

                        if (heding[38] == "1")
                        {
                            mostrar = heding[16];
                        }
                        if (basio)
                        {
                            mostrar = "";
                        }

                        cb.ShowTextAligned(0, mostrar, XEIL - 3, Y, 0);


                        XEIL += 55;
                        cb.ShowTextAligned(0, heding[15], XEIL, Y, 0);

                        cb.SetFontAndSize(bfBold, 9);
                        X = 200;
                        Ye = 661;

                        // When basio is set, the taxpayer block, type marks, item rows and total
                        // are all skipped, leaving only the period fields and the stamps on the
                        // template.
                        if (!basio)
                        {

                            // Four header fields joined by two spaces make the first line.
                            // heding[28] goes 17 points lower, at y 644.
                            cb.ShowTextAligned(0, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29], X, Ye, 0);
                            Ye -= 17;
                            cb.ShowTextAligned(0, heding[28], X, Ye, 0);

                            cb.SetFontAndSize(bfBold, 8);

                            Ye = 605;
                            X = 60;
                            // An X marks the box for the type: y 605 for type "1" and 37 points
                            // lower, y 568, for type "2". Any other tipodep marks neither box.
                            if (tipodep == "1")
                            {
                                cb.ShowTextAligned(0, "X", X, Ye, 0);
                            }

                            Ye -= 37;

                            if (tipodep == "2")
                            {
                                cb.ShowTextAligned(0, "X", X, Ye, 0);
                            }


                            Tam = 12;
                            cb.SetFontAndSize(bfBold, 7);

                            Ye = 510;

                            float[] posiciones = new float[10];

                            posiciones[0] = 75;
                            posiciones[1] = 572;


                            // Rows start at y 510 and step down Tam = 12 points, with at most 25
                            // rows (ij < 25). The last row therefore lands at 510 - 24*12 = 222,
                            // just above the total at y 204. Descriptions go at x 75 and amounts
                            // at x 572, and each amount is added to TOTALBASE through
                            // c.tranformacadealong.
                            long TOTALBASE = 0;
                            if (datas2g != null)
                            {
                                for (int i1j = desde; i1j < datas2g.Length; i1j++)
                                {
                                    if ((ij < 25) && (datas2g[i1j] == dt.DSP) && (datas2g.Length >= i1j + 3) && (tipodep == datas2g[i1j + 3]))
                                    {
                                        ij++;
                                        tjj++;
                                        desde = i1j + 1;
                                        cb.ShowTextAligned(0, datas2g[i1j + 1], posiciones[0], Ye, 0);
                                        cb.ShowTextAligned(2, datas2g[i1j + 2], posiciones[1], Ye, 0);
                                        TOTALBASE = TOTALBASE + c.tranformacadealong(datas2g[i1j + 2]);

                                        Ye = Ye - Tam;
                                    }
                                }
                            }

                            // creardenuevo is raised when matches outnumber drawn rows. For
                            // example, 30 matches against the 25-row cap leave tjj at 25, below
                            // contar1.
                            if (tjj < contar1)
                            {
                               creardenuevo = true;
                            }
                            else if (tjj >= contar1)
                            {
                                creardenuevo = false;
                            }



                            Ye = 204;
                            // The total is printed as the plain long from ToString, without the
                            // number formatting that anejob2 applies to its amounts.
                            cb.ShowTextAligned(2, TOTALBASE.ToString(), posiciones[1], Ye, 0);
                        }
                        cb.SetFontAndSize(bfBold, 6);
                        // The stamps below are independent tests and can stack on one page. The
                        // electronic-filing stamp, turned 90 degrees with the confirmation number
                        // at the bottom, appears when EfileConfirmado is 2. A draft stamp appears
                        // when datasalidasyactivado is false. A second draft stamp, 30 points
                        // lower, appears when Borrador is set. A filing-required stamp appears
                        // when datasalidasyactivado is set but EfileConfirmado is 0.
                        if (ef.EfileConfirmado == 2)
                        {
                            cb.SetFontAndSize(bfBold, 17);
                            cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 300, 652, 90);
                            cb.SetFontAndSize(bfBold, 7);
                            cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 40, 20, 0);
                        }



                        if (!datasalidasyactivado)
                        {

                            cb.SetFontAndSize(bfBold, 15);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 652, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 500, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 400, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 252, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 100, 0);

                        }


                        if (Borrador)
                        {
                            cb.SetFontAndSize(bfBold, 15);
                            cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 622, 0);
                            cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 480, 0);
                            cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 380, 0);
                            cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 232, 0);
                            cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 80, 0);

                        }
                        if ((datasalidasyactivado) && (ef.EfileConfirmado == 0))
                        {
                            cb.SetFontAndSize(bfBold, 15);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 652, 0);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 500, 0);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 400, 0);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 252, 0);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 100, 0);

                        }

                        // EndText closes the text object opened before the header and must stay
                        // paired with that BeginText in every pass.
                        cb.EndText();

                    } while (creardenuevo);
                }
            }
            catch (Exception e)
            {
                // Any exception stops drawing for this page. Its message goes to c.trampa, and the
                // document is still returned so the caller can carry on with it.
                c.trampa(1, e.Message + ".errror  creando d1");
                return document;
            }
            return document;
        }


        /// <summary>
        /// Fills two landscape pages from template pages 13 and 14. The first page gets the header,
        /// up to ten item rows from BNdatas and three column totals. The second page gets five
        /// summary amounts from BNdatasx. tipodep is not read here.
        /// </summary>
        Document anejob2(string[] heding, Document document, PdfContentByte cb, Efiledataextra ef, PdfWriter writer, PdfReader reader, int tIp, string tipodep)
        {
            try
            {
                // eX and ey are bases for the first page's stamp positions; for example, the
                // filing stamp goes at eX - 300 = 480, ey - 252 = 360. eY is reused later as the
                // row cursor.
                float eX = 780;
                float ey = 612;

                float Xdato = 20;
                float eY = 780;
                float X = Xdato;
                float Ye = eY;
                float Tam = 9;
                float Y = eY;
                float XEIL = Xdato;


                BaseFont bfBold = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, BaseFont.NOT_EMBEDDED);
                float[] cur1 = new float[12];
                BaseFont bfCour = BaseFont.CreateFont(BaseFont.COURIER, BaseFont.CP1252, BaseFont.NOT_EMBEDDED);
                BaseFont bfCourBold = BaseFont.CreateFont(BaseFont.COURIER_BOLD, BaseFont.CP1252, BaseFont.NOT_EMBEDDED);

                BaseFont boldcour = BaseFont.CreateFont(BaseFont.COURIER, BaseFont.CP1250, BaseFont.NOT_EMBEDDED);


                int k = 13;
                string[] sds = new string[100];
                string[] sdsx = new string[100];

                // sdsx is set to BNdatasx itself, so the second page's summary values come
                // straight from that class array.
                sds = BNdatas;
                sdsx = BNdatasx;
                // SetPageSize takes effect at the next NewPage, so it must come first for the new
                // page to be 792 by 612, which is landscape.
                Rectangle psize = new Rectangle(0f, 0f, 792f, 612f);


                document.SetPageSize(psize);
                document.NewPage();
                // The template page is wrapped as an image and added at the origin at 100% with a
                // one-point border, so it lies under the text written through cb.
                Image im23 = Image.GetInstance(writer.GetImportedPage(reader, k));
                // posicion 
                if (tIp == 1)
                {
                    im23.RotationDegrees = 0;
                }
                else
                {
                    im23.RotationDegrees = 0;
                }

                im23.ScalePercent(100);
                im23.SetAbsolutePosition(0.0f, 0.0f);
                im23.Border = Image.RECTANGLE;
                im23.BorderWidth = 1;
                document.Add(im23);


                // The circle's box starts at (71, 532) and is 40 points wide. For tIp == 1 the
                // values become (58, 527) and 46, but the circle is only drawn when tIp is not 1.
                float posX = 371 - 300;
                float posY = 532;
                float tamS = 40;

                if (tIp == 1)
                {
                    tamS += 6;
                    posY -= 5;
                    posX -= 13;

                }

                // aqui los circulos
                if (tIp != 1)
                {
                    // The ellipse is built before BeginText because path operators may not appear
                    // inside a PDF text object. The fill colour is set back to black afterwards so
                    // that later text is not white.
                    cb.Ellipse(0 + posX, posY, tamS + posX, tamS + posY);
                    cb.SetColorFill(Color.WHITE);
                    cb.Fill();
                    cb.Stroke();
                    cb.SetColorFill(Color.BLACK);
                }


                Tam = 12.10f;
                string mostrar = "";
                // Header fields run along y 530 from x 338 in steps of 25, 37, 60, 25 and 40,
                // giving 338, 363, 400, 460, 485 and 525.
                Y = 530;
                XEIL = 338;

                if (tIp == 1)
                {
                    Y += 0;
                }
                cb.BeginText();
                cb.SetFontAndSize(bfBold, 6);
                cb.ShowTextAligned(0, heding[12], XEIL, Y, 0);


                XEIL += 25;


                mostrar = "enero";
                mostrar = heding[13];
                if (basio)
                {
                    mostrar = "";
                }

                cb.ShowTextAligned(0, mostrar, XEIL, Y, 0);



                XEIL += 37;

                cb.ShowTextAligned(0, heding[14], XEIL, Y, 0);



                XEIL += 60;
                cb.ShowTextAligned(0, heding[21], XEIL, Y, 0);


                XEIL += 25;
                // The same period rule as in anejo36 applies: heding[38] == "1" swaps in
                // heding[16], and basio blanks both ends.
                mostrar = "diciembre";
                if (heding[38] == "1")
                {
                    mostrar = heding[16];
                }


                if (basio)
                {
                    mostrar = "";
                }

                cb.ShowTextAligned(0, mostrar, XEIL, Y, 0);


                XEIL += 40;
                cb.ShowTextAligned(0, heding[15], XEIL, Y, 0);




                // Column x positions for the row fields. Index 0 is unused, and column 1 holds two
                // stacked text fields.
                float[] posiciones = new float[10];

                posiciones[1] = 225;
                posiciones[2] = 300;
                posiciones[3] = 385;
                posiciones[4] = 460;
                posiciones[5] = 535;
                posiciones[6] = 609;
                posiciones[7] = 685;
                posiciones[8] = 760;


                if (!basio)
                {

                    // totales[1..3] add up slots +8, +9 and +10 of each record for the footer.
                    // Indexes 0 and 4 stay unused.
                    long[] totales = new long[5];

                    X = 19;
                    Ye = 507;
                    cb.SetFontAndSize(bfBold, 9);
                    cb.ShowTextAligned(0, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29], X, Ye, 0);


                    // heding[28] is printed at x 648 on the same baseline as the taxpayer line.
                    int uy = 28;
                    float xrs = 648;
                    float yrs = Ye;

                    cb.SetFontAndSize(bfBold, 10);
                    cb.ShowTextAligned(0, heding[uy], xrs, yrs, 0);

                    cb.SetFontAndSize(bfBold, 8.5f);

                    // Rows start at y 402 and step down Tam * 2.95 = 12.10 * 2.95 = 35.695 points.
                    // With the ten-row cap, the last row lands near y 80.7, above the totals at y
                    // 58.
                    float ja = 25;
                    eY = 402;

                    int ij = 0;
                    if (BNdatas != null)
                    {
                        // c.pegaserosibasio is set only around these formatting calls and cleared
                        // after the totals, so later calls to c.FormatNumeroComayCent see it
                        // false.
                        c.pegaserosibasio = true;

                        for (int i1j = 0; i1j < BNdatas.Length; i1j++)
                        {
                            // Each BNdatas record starts at a dt.DSP marker and is read as eleven
                            // slots. The description sits at +1, two texts at +2 and +3 are
                            // stacked 15 points apart in column 1, and seven amounts at +4 to +10
                            // are formatted with c.FormatNumeroComayCent. Records after the tenth
                            // are skipped, not carried to another page.
                            if ((BNdatas[i1j] == dt.DSP) && (ij < 10))
                            {
                                ij++;
                                
                                // descripcion
                                Xdato = ja;
                                cb.ShowTextAligned(0, BNdatas[i1j + 1], Xdato, eY, 0);

                                cb.ShowTextAligned(2, BNdatas[i1j + 2], posiciones[1], eY + 15, 0);

                                cb.ShowTextAligned(2, BNdatas[i1j + 3], posiciones[1], eY, 0);

                                cb.ShowTextAligned(2, c.FormatNumeroComayCent(BNdatas[i1j + 4], 0), posiciones[2], eY, 0);

                                cb.ShowTextAligned(2, c.FormatNumeroComayCent(BNdatas[i1j + 5], 0), posiciones[3], eY, 0);

                                cb.ShowTextAligned(2, c.FormatNumeroComayCent(BNdatas[i1j + 6], 0), posiciones[4], eY, 0);

                                cb.ShowTextAligned(2, c.FormatNumeroComayCent(BNdatas[i1j + 7], 0), posiciones[5], eY, 0);

                                cb.ShowTextAligned(2, c.FormatNumeroComayCent(BNdatas[i1j + 8], 0), posiciones[6], eY, 0);
                                totales[1] += c.tranformacadealong(BNdatas[i1j + 8]);

                                cb.ShowTextAligned(2, c.FormatNumeroComayCent(BNdatas[i1j + 9], 0), posiciones[7], eY, 0);
                                totales[2] += c.tranformacadealong(BNdatas[i1j + 9]);

                                // TOTAL
                                cb.ShowTextAligned(2, c.FormatNumeroComayCent(BNdatas[i1j + 10], 0), posiciones[8], eY, 0);
                                totales[3] += c.tranformacadealong(BNdatas[i1j + 10]);

                                eY -= Tam * 2.95f;

                            }
                        }
                    }



                    eY = 58;


                    // Totals are turned back into strings and formatted like the row amounts,
                    // under the last three columns.
                    cb.ShowTextAligned(2, c.FormatNumeroComayCent(totales[1].ToString(), 0), posiciones[6], eY, 0);
                    cb.ShowTextAligned(2, c.FormatNumeroComayCent(totales[2].ToString(), 0), posiciones[7], eY, 0);
                    cb.ShowTextAligned(2, c.FormatNumeroComayCent(totales[3].ToString(), 0), posiciones[8], eY, 0);
                    c.pegaserosibasio = false;
                }





                // The stamp rules match anejo36, but the positions are measured from ey = 612, so
                // ey - 252 puts the rotated filing stamp at (480, 360).
                if (ef.EfileConfirmado == 2)
                {
                    cb.SetFontAndSize(bfBold, 17);
                    cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE", eX - 300, ey - 252, 90);
                    cb.SetFontAndSize(bfBold, 9);

                    cb.ShowTextAligned(0, "Numero confirmacion: " + ef.Eileconfirmacionnum, 40, 20, 0);
                }


                if (!datasalidasyactivado)
                {

                    cb.SetFontAndSize(bfBold, 15);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, ey - 652, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, ey - 500, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, ey - 400, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, ey - 252, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, ey - 100, 0);

                }

                if (Borrador)
                {
                    cb.SetFontAndSize(bfBold, 15);
                    cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, ey - 622, 0);
                    cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, ey - 480, 0);
                    cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, ey - 380, 0);
                    cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, ey - 232, 0);
                    cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, ey - 80, 0);

                }
                if ((datasalidasyactivado) && (ef.EfileConfirmado == 0))
                {
                    cb.SetFontAndSize(bfBold, 15);
                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, ey - 652, 0);
                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, ey - 500, 0);
                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, ey - 400, 0);
                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, ey - 252, 0);
                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, ey - 100, 0);

                }

                cb.EndText();

                // segunda pagina
                document.NewPage();
                // k moves from 13 to 14, so the second page uses the next template page, and the
                // page size set earlier still applies.
                k++;

                im23 = Image.GetInstance(writer.GetImportedPage(reader, k));
                // posicion 
                if (tIp == 1)
                {
                    im23.RotationDegrees = 0;
                }
                else
                {
                    im23.RotationDegrees = 0;
                }

                im23.ScalePercent(100);
                im23.SetAbsolutePosition(0.0f, 0.0f);
                im23.Border = Image.RECTANGLE;
                im23.BorderWidth = 1;
                document.Add(im23);



                cb.SetFontAndSize(bfBold, 8.5f);
                cb.BeginText();
                Ye = 598;

                // X still holds 19 from the first page's row branch, or 20 when basio skipped that
                // branch, so this taxpayer line shifts by one point depending on basio.
                cb.ShowTextAligned(0, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29], X, Ye, 0);

                X = 760;
                eY = 564;


                // Four summary values from BNdatasx[42..45] print at x 675, each 1.2 * 12.10 =
                // 14.52 points lower than the last: 564, 549.48, 534.96 and 520.44. BNdatasx[46]
                // drops a further 15.73 to 504.71 and sits at x 760.
                Xdato = 675;
                c.pegaserosibasio = true;

                cb.ShowTextAligned(2, c.FormatNumeroComayCent(sdsx[42], 0), Xdato, eY, 0);
                eY -= Tam * 1.2f;
                cb.ShowTextAligned(2, c.FormatNumeroComayCent(sdsx[43], 0), Xdato, eY, 0);

                eY -= Tam * 1.2f;
                cb.ShowTextAligned(2, c.FormatNumeroComayCent(sdsx[44], 0), Xdato, eY, 0);

                eY -= Tam * 1.2f;
                cb.ShowTextAligned(2, c.FormatNumeroComayCent(sdsx[45], 0), Xdato, eY, 0);

                eY -= Tam * 1.3f;


                cb.ShowTextAligned(2, c.FormatNumeroComayCent(sdsx[46], 0), X, eY, 0);

                c.pegaserosibasio = false;




                cb.SetFontAndSize(bfBold, 8.5f);
                // The second page's stamps use fixed coordinates, and the confirmation number sits
                // at y 58 here instead of y 20.
                if (ef.EfileConfirmado == 2)
                {
                    cb.SetFontAndSize(bfBold, 17);
                    cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE", 300, 252, 90);
                    cb.SetFontAndSize(bfBold, 9);

                    cb.ShowTextAligned(0, "Numero confirmacion: " + ef.Eileconfirmacionnum, 40, 58, 0);
                }


                if (!datasalidasyactivado)
                {

                    cb.SetFontAndSize(bfBold, 15);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 652, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 500, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 400, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 252, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 100, 0);

                }


                if (Borrador)
                {
                    cb.SetFontAndSize(bfBold, 15);
                    cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 622, 0);
                    cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 480, 0);
                    cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 380, 0);
                    cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 232, 0);
                    cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 80, 0);

                }
                if ((datasalidasyactivado) && (ef.EfileConfirmado == 0))
                {
                    cb.SetFontAndSize(bfBold, 15);
                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 652, 0);
                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 500, 0);
                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 400, 0);
                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 252, 0);
                    cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 100, 0);

                }

                cb.EndText();
            }
            catch (Exception e)
            {
                c.trampa(1, e.Message + ".errror  creando d1");
                return document;
            }
            return document;
        }


    }
}
