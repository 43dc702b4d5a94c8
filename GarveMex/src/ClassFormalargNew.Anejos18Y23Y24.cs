/*
 * Renders three supplementary schedule pages into a shared PDF Document. Each method starts a new
 * page and lays an imported form page as the background. It then writes header fields, checkbox
 * marks, detail rows and column totals onto the shared PdfContentByte at fixed coordinates. Detail
 * rows come from flat string arrays, where an entry equal to dt.DSP starts a record and the
 * record's fields follow at fixed offsets after it. Every page ends with filing and draft stamps
 * driven by ef.EfileConfirmado, datasalidasyactivado and Borrador. On any exception the method
 * reports through c.trampa and returns the document with the pages already added.
 */
using System;
using automlib;
using iTextSharp.text;
using iTextSharp.text.pdf;
using System.Reflection;
namespace GarveMex
{
    public partial class ClassFormalargNew
    {
        /// <summary>
        /// Prints the detail schedule from the embedded Detalle1a7 form for the records in
        /// cadenadinamica1 whose fields at offsets 12, 11 and 13 equal contribullente,
        /// numeroderecordenjklm and anejoqueletocajklm. Each landscape page holds up to fifteen
        /// rows, with totals of offsets 6 and 8. tipodep picks which of three checkbox rows is
        /// ticked, and numerosecuenciaE is printed beside the mark. The same document object passed
        /// in is returned.
        /// </summary>
        private Document  anejo18 (string[] heding,Document document ,PdfContentByte cb ,Efiledataextra ef,
            PdfWriter writer, int tIp, string contribullente, string numeroderecordenjklm, 
            string anejoqueletocajklm, Rectangle psize, string[] cadenadinamica1,string tipodep,int numerosecuenciaE  )
        {
            try
            {
                // The form is read from a resource embedded in this assembly; tIp 1 switches to
                // the English variant, and every tIp == 1 offset below shifts positions to that
                // variant's layout.
                Assembly code2 = Assembly.GetExecutingAssembly();                //creacion de formalario
                string fileName3 = "GarveMex.planillreg.Detalle1a7.pdf";
                if (tIp == 1) { fileName3 = "GarveMex.planillreg.Detalle1a7Englis.pdf"; }
                PdfReader reader3 = new PdfReader(code2.GetManifestResourceStream(fileName3));
                // v is printed as "1" on whichever checkbox row tipodep selects.
                string v = "1";
                // kjdfg keeps the array position where the previous page stopped, so each new page
                // resumes the row scan from there instead of from the start of the array.
                int kjdfg = 0;
                bool exit = false;
                int cuantosG = 0;
                // This first pass only counts matching records, so the number of pages is known
                // before anything is drawn; the row loop below repeats the same three-field match.
                for (int x = 0; x < cadenadinamica1.Length; x++)// contador de registros
                {
                    // An entry equal to dt.DSP marks the start of a record, and that record's
                    // fields are read at fixed offsets after it.
                    if (cadenadinamica1[x].ToString() == dt.DSP)
                    {
                        int ranp = 0;
                        if (contribullente == cadenadinamica1[x + 12])
                        {
                            ranp++;
                        }
                        if (numeroderecordenjklm == cadenadinamica1[x + 11])
                        {
                            ranp++;
                        }
                        if (anejoqueletocajklm == cadenadinamica1[x + 13])
                        {
                            ranp++;
                        }
                        // A record counts only when all three fields match, so ranp must reach 3;
                        // two out of three is not enough.
                        if (ranp == 3)
                        {
                            cuantosG++;
                        }
                    }
                }


                // hastan is the page count at fifteen rows per page, with no cap. For example, 15
                // matching records give 1 page, 20 give 2, 76 give 6 and 106 give 8.
                int hastan = 1;
                if (cuantosG > 15) { hastan = 2; }
                if (cuantosG > 30) { hastan = 3; }
                if (cuantosG > 45) { hastan = 4; }
                if (cuantosG > 60) { hastan = 5; }
                if (cuantosG > 75) { hastan = 6; }
                if (cuantosG > 90) { hastan = (cuantosG + 14) / 15; }
                // With no matching record no page is added, and the document is returned as it
                // came in.
                if (cuantosG > 0)//solo si tiene
                {
                    // 792 by 612 points is a landscape Letter page; SetPageSize applies from the
                    // next NewPage, so it has to come before the loop.
                    Rectangle r = new Rectangle(0, 0, 792, 612);// para el de lado como el 48//48b
                    document.SetPageSize(r);
                    float xinicio = 20; float xfinal = 780;
                    float x2 = xinicio; float x3 = xfinal;
                    float y = 11; float yinicio = xfinal;
                    float xlinealeft = xinicio;
                    // Helvetica Bold in CP1252, not embedded, is used for all text drawn on these
                    // pages; the size changes below select the header, name and row text sizes.
                    BaseFont bf = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, false);
                    float[] anchos = new float[12];
                    BaseFont bf2 = BaseFont.CreateFont(BaseFont.COURIER, BaseFont.CP1252, false);
                    BaseFont bf3 = BaseFont.CreateFont(BaseFont.COURIER_BOLD, BaseFont.CP1252, false);
                    BaseFont bf4 = BaseFont.CreateFont(BaseFont.HELVETICA, BaseFont.CP1252, false);
                    // Each pass draws one page: the background form, the header, the checkbox
                    // marks, up to fifteen rows with that page's totals, and then the stamps.
                    do
                    {
                        document.NewPage();
                        // Page 14 of the embedded form is imported as an image, rotated 270
                        // degrees, and placed at the page origin with a one-point box border. It
                        // is added before the text is written.
                        iTextSharp.text.Image paginaf3 = iTextSharp.text.Image.GetInstance(writer.GetImportedPage(reader3, 14));       //pagina 
                        if (tIp == 1) { paginaf3.RotationDegrees = 270; } else { paginaf3.RotationDegrees = 270; }
                        paginaf3.ScalePercent(100f);
                        paginaf3.SetAbsolutePosition(0, 0);
                        paginaf3.Border = Rectangle.BOX;
                        paginaf3.BorderWidth = 1;
                        document.Add(paginaf3);
                        cb.BeginText();
                        cb.SetFontAndSize(bf, 6);
                        // Each header field's x is reached by adding an offset to the previous
                        // one, so moving one field shifts every field after it. For tIp 0 the x
                        // values are 300, 350, 412, 495, 555 and 615; for tIp 1 they are 316, 359,
                        // 407, 496, 556 and 616.
                        yinicio = 507;// gastos op desded efec,perdida,provision
                        xinicio = 300;
                        if (tIp == 1) { xinicio = xinicio + 16; }
                        string xxb = "";
                        cb.ShowTextAligned(0, heding[12], xinicio, yinicio, 0);//operaciones de contribullente
                        xinicio = xinicio + 50;//FECHA INICAL DEL PERIODO
                        if (tIp == 1) { xinicio = xinicio - 7; }
                        xxb = "enero";
                        // The start date printed is heding[13], or an empty string when basio is
                        // set.
                        xxb = heding[13];
                        if (basio) { xxb = ""; }
                        cb.ShowTextAligned(0, xxb, xinicio, yinicio, 0);
                        xinicio = xinicio + 62;
                        if (tIp == 1) { xinicio = xinicio - 14; }
                        cb.ShowTextAligned(0, heding[14], xinicio, yinicio, 0);
                        xinicio = xinicio + 83;
                        if (tIp == 1) { xinicio = xinicio + 6; }
                        cb.ShowTextAligned(0, heding[21], xinicio, yinicio, 0);// codigo de actividad de la corporacion
                        xinicio = xinicio + 60;
                        // The end date defaults to the text "diciembre" and takes heding[16] only
                        // when heding[38] is "1"; basio blanks it either way.
                        xxb = "diciembre";
                        if (heding[38] == "1") { xxb = heding[16]; }
                        if (basio) { xxb = ""; }
                        cb.ShowTextAligned(0, xxb, xinicio - 3, yinicio, 0);//fecha final del periodo
                        xinicio = xinicio + 60;
                        cb.ShowTextAligned(0, heding[15], xinicio, yinicio, 0);//identiciafiacion contribullente
                        cb.SetFontAndSize(bf, 9);
                        cb.EndText();
                        x2 = 181;
                        y = 478;
                        cb.BeginText();
                        // When basio is set, the name, the checkbox marks, the rows and the totals
                        // are all skipped, and only the header fields and the stamps appear.
                        if (!basio)
                        {
                            // The name line joins heding[24], [23], [22] and [29] with two spaces
                            // between each, and the schedule name goes 20 points below it.
                            cb.ShowTextAligned(0, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29], x2, y, 0);
                            y = y - 20;//niomrbre
                            cb.ShowTextAligned(0, heding[28], x2, y, 0);//nombre de anejo
                            cb.SetFontAndSize(bf, 8);
                            y = 417;
                            x2 = 80;

                            // tipodep selects one of three rows, at y 417, 402 and 386. y steps
                            // down after every row whether or not it was ticked, so each row keeps
                            // its fixed position.
                            if (tipodep == "1")
                            {
                                cb.ShowTextAligned(0, "X", x2, y, 0);
                                cb.ShowTextAligned(0, numerosecuenciaE.ToString(), 165, y, 0);
                                cb.ShowTextAligned(0, anejoqueletocajklm, 452, y, 0);
                                cb.ShowTextAligned(0, v, 500, y, 0);
                            }

                            y = y - 15;
                            if (tipodep == "2")
                            {
                                cb.ShowTextAligned(0, "X", x2, y, 0);
                                cb.ShowTextAligned(0, numerosecuenciaE.ToString(), 164, y, 0);
                                cb.ShowTextAligned(0, anejoqueletocajklm, 580, y, 0);
                                cb.ShowTextAligned(0, v, 630, y, 0);
                            }

                            y = y - 16;
                            if (tipodep == "3")
                            {
                                cb.ShowTextAligned(0, "X", x2, y, 0);
                                cb.ShowTextAligned(0, numerosecuenciaE.ToString(), 164, y, 0);
                                y = y - 15;
                                cb.ShowTextAligned(0, numeroderecordenjklm, 139, y, 0);
                                cb.ShowTextAligned(0, v, 194, y, 0);
                            }
                            cb.SetFontAndSize(bf, 7);
                            // Detail rows start at y 314 and step down 14.5 points, so fifteen
                            // rows span 314 down to 111, above the totals at y 79.
                            y = 314;
                            yinicio = 14.5f;
                            // ar holds the x of each of the six detail columns. The first column
                            // is written with first argument 0, and the others with 2, like the
                            // totals under them.
                            float[] ar = new float[10];
                            ar[0] = 100;
                            ar[1] = 250;
                            ar[2] = 380;
                            ar[3] = 495;//social security numbet(SSN)or taxpayer identification number(ITIN)
                            ar[4] = 585;
                            ar[5] = 740;
                            // totaln sums the values c.tranformacadealong returns for offset 6,
                            // and totan those for offset 8. Both restart at zero on every pass, so
                            // the printed totals cover only that page's rows.
                            long totaln = 0;
                            long totan = 0;
                            int contadoR = 0;
                            // kjdfg is updated before any check, so when the break fires it still
                            // points at that record's dt.DSP entry, and the next page starts with
                            // that record.
                            for (int i = kjdfg; i < cadenadinamica1.Length; i++)
                            {
                                kjdfg = i;
                                if (cadenadinamica1[i].ToString() == dt.DSP)
                                {
                                    int ranp = 0;
                                    if (contribullente == cadenadinamica1[i + 12])
                                    {
                                        ranp++;
                                    }
                                    if (numeroderecordenjklm == cadenadinamica1[i + 11])
                                    {
                                        ranp++;
                                    }
                                    if (anejoqueletocajklm == cadenadinamica1[i + 13])
                                    {
                                        ranp++;
                                    }
                                    if (ranp == 3)
                                    {
                                        // The limit is tested at every matching record, so a page
                                        // never holds more than fifteen rows.
                                        if (contadoR > 14) { break; }
                                        // Offsets 1, 3, 4, 6, 7 and 8 fill the six columns from
                                        // left to right.
                                        contadoR++;
                                        // codigo de model
                                        cb.ShowTextAligned(0, cadenadinamica1[i + 1], ar[0], y, 0);
                                        cb.ShowTextAligned(2, cadenadinamica1[i + 3].ToString(), ar[1], y, 0);
                                        cb.ShowTextAligned(2, cadenadinamica1[i + 4].ToString(), ar[2], y, 0);
                                        totaln = totaln + c.tranformacadealong(cadenadinamica1[i + 6].ToString());
                                        cb.ShowTextAligned(2, cadenadinamica1[i + 6].ToString(), ar[3], y, 0);
                                        cb.ShowTextAligned(2, cadenadinamica1[i + 7], ar[4], y, 0);
                                        cb.ShowTextAligned(2, cadenadinamica1[i + 8], ar[5], y, 0);
                                        totan = totan + c.tranformacadealong(cadenadinamica1[i + 8].ToString());
                                        y = y - yinicio;
                                    }
                                }
                                
                            }
                            // Totals are written at the fixed y 79, under columns four and six, at
                            // the same x as those columns.
                            y = 79;
                            cb.ShowTextAligned(2, totaln.ToString(), ar[3], y, 0);
                            cb.ShowTextAligned(2, totan.ToString(), ar[5], y, 0);

                        }
                        cb.SetFontAndSize(bf, 6);

                        // EfileConfirmado 2 stamps the filing text in gray, rotated 90 degrees,
                        // and the confirmation number at the bottom left. The fill is set back to
                        // black so the number and later stamps are not gray.
                        if (ef.EfileConfirmado == 2)
                        {
                            cb.SetColorFill(Color.GRAY);
                            cb.SetFontAndSize(bf4, 12);
                            cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 360, 652, 90);
                            cb.SetColorFill(Color.BLACK);
                            cb.SetFontAndSize(bf, 7);
                            cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 40, 20, 0);
                        }
                        // The three draft stamps test separate conditions and are not exclusive.
                        // With datasalidasyactivado false and Borrador true, both sets are drawn,
                        // the Borrador set a little lower and with narrower spacing.
                        if (!datasalidasyactivado)
                        {
                            cb.SetFontAndSize(bf, 15);

                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 652, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 500, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 400, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 252, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 100, 0);
                        }
                        if (Borrador)
                        {
                            cb.SetFontAndSize(bf, 15);

                            cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 622, 0);
                            cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 480, 0);
                            cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 380, 0);
                            cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 232, 0);
                            cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 80, 0);
                        }
                        // This stamp appears only when datasalidasyactivado is set and
                        // EfileConfirmado is 0. Any EfileConfirmado value other than 0 or 2 gets
                        // neither this stamp nor the filed stamp.
                        if (datasalidasyactivado && ef.EfileConfirmado == 0)
                        {
                            cb.SetFontAndSize(bf, 15);

                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 652, 0);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 500, 0);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 400, 0);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 252, 0);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 100, 0);
                        }
                        cb.EndText();
                        // Another page follows only while the scan stopped before the array's last
                        // entry and hastan is still above zero; with basio set no row is scanned,
                        // so one page prints. For example, 20 matches give hastan 2: the first
                        // page breaks at the sixteenth match, and the second prints five rows,
                        // ends at the last index and stops the loop.
                        exit = false;
                        if (!basio && kjdfg + 1 < cadenadinamica1.Length) { exit = true; }
                        if (hastan <= 0) { exit = false; }
                        hastan--;
                    } while (exit);
                }
                }
            catch (Exception ex)
            {
                // On any exception, the message plus a suffix is passed to c.trampa, and the
                // document is returned with whatever pages were already added.
                c.trampa(1, ex.Message + ".errror  creando d1");
                return document;
            }
        
            return document;
        }

        /// <summary>
        /// Prints the schedule on page 19 of reader for the records in datas2g whose offset-3 field
        /// equals tipodep. It ticks the box for that tipodep and writes, 25 a page, identification and
        /// amount rows with their total. Nothing is added when datas2g is null or holds no such
        /// record.
        /// </summary>
        private Document anejo23(string[] heding, Document document, PdfContentByte cb, Efiledataextra ef,
     PdfWriter writer, PdfReader reader, int tIp,  string tipodep, string[] datas2g)
        {
           
            // new1 becomes true once any matching record is found, and cuantos counts how many
            // there are.
            bool new1 = false;

            try
            {




                int cuantos = 0;
                int cuantostotal = 0;
                // Index where the next page resumes the scan, past the last row drawn.
                int desde = 0;
                // A null datas2g skips the count, so new1 stays false and no page is added.
                if (datas2g != null)
                {
                    for (int igj = 0; igj < datas2g.Length; igj++)
                    {
                        if (datas2g[igj] == dt.DSP && datas2g[igj+3] == tipodep)
                        {
                            new1 = true;
                            cuantos++;
                        }
                    }
                }

                if (new1)
                {
                    bool exit = false;

                    do
                    {
                        exit = false;
                        // kl restarts at zero on each pass, so the 25-row cap applies to each
                        // page.
                        int kl = 0;
                        float xinicio = 20; float xfinal = 780;
                        float x2 = xinicio; float x3 = xfinal;
                        float y = 11; float yinicio = xfinal;
                        float xlinealeft = xinicio;
                        BaseFont bf = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, false);
                        float[] anchos = new float[12];
                        BaseFont bf2 = BaseFont.CreateFont(BaseFont.COURIER, BaseFont.CP1252, false);
                        BaseFont bf3 = BaseFont.CreateFont(BaseFont.COURIER_BOLD, BaseFont.CP1252, false);
                        document.NewPage();
                        // Unlike the landscape schedules, this form page is drawn with AddTemplate
                        // at the origin without rotation, and the page size is left as it was.
                        PdfImportedPage paginaf3 = writer.GetImportedPage(reader, 19);       //pagina 
                        cb.AddTemplate(paginaf3, 0, 0);
                        cb.BeginText();
                        cb.SetFontAndSize(bf, 6);
                        // The fill color is set to blue here and is not changed again in this
                        // method, so the header, rows, total and stamps are all drawn in blue.
                        cb.SetColorFill(Color.BLUE);
                        // Header x values for tIp 0 are 205, 253, 315, 399, 449 and 504; for tIp 1
                        // they are 221, 262, 310, 400, 450 and 505.
                        yinicio = 682;// 
                        xinicio = 205;// la secheta
                        if (tIp == 1) { xinicio = xinicio + 16; }

                        string xxb = "";
                        cb.ShowTextAligned(0, heding[12], xinicio, yinicio, 0);//operaciones de contribullente
                        xinicio = xinicio + 48;//FECHA INICAL DEL PERIODO
                        if (tIp == 1) { xinicio = xinicio - 7; }
                        xxb = "enero";
                        xxb = heding[13];
                        if (basio) { xxb = ""; }
                        cb.ShowTextAligned(0, xxb, xinicio, yinicio, 0);
                        xinicio = xinicio + 62;
                        if (tIp == 1) { xinicio = xinicio - 14; }
                        cb.ShowTextAligned(0, heding[14], xinicio, yinicio, 0);
                        xinicio = xinicio + 84;
                        if (tIp == 1) { xinicio = xinicio + 6; }
                        cb.ShowTextAligned(0, heding[21], xinicio, yinicio, 0);// codigo de actividad de la corporacion
                        xinicio = xinicio + 50;
                        xxb = "diciembre";
                        if (heding[38] == "1") { xxb = heding[16]; }
                        if (basio) { xxb = ""; }
                        cb.ShowTextAligned(0, xxb, xinicio - 3, yinicio, 0);//fecha final del periodo
                        xinicio = xinicio + 55;
                        cb.ShowTextAligned(0, heding[15], xinicio, yinicio, 0);//identiciafiacion contribullente
                        cb.SetFontAndSize(bf, 9);
                        x2 = 200;
                        y = 660;

                        if (!basio)
                        {


                            cb.ShowTextAligned(0, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29], x2, y, 0);
                            y = y - 16;//niomrbre
                            cb.ShowTextAligned(0, heding[28], x2, y, 0);//nombre de anejo
                            cb.SetFontAndSize(bf, 8);

                            y = 605;
                            x2 = 59.5f;

                            // The boxes are stacked in the order 1, 6, 2, 7, 3, 4 at y 605, 579,
                            // 554, 538, 513 and 487, so the tipodep code does not follow the
                            // vertical order.
                            if (tipodep == "1")
                            {
                                cb.ShowTextAligned(0, "X", x2, y, 0);
                            }
                            y = y - 26;
                            if (tipodep == "6")
                            {
                                cb.ShowTextAligned(0, "X", x2, y, 0);
                            }
                            y = y - 25;
                            if (tipodep == "2")
                            {
                                cb.ShowTextAligned(0, "X", x2, y, 0);

                            }
                            y = y - 16;
                            if (tipodep == "7")
                            {
                                cb.ShowTextAligned(0, "X", x2, y, 0);
                            }
                            y = y - 25;
                            if (tipodep == "3")
                            {
                                cb.ShowTextAligned(0, "X", x2, y, 0);
                            }
                            y = y - 26;
                            if (tipodep == "4")
                            {
                                cb.ShowTextAligned(0, "X", x2, y, 0);
                            }
                            y = y - 27;
                            y = y - 27;
                            y = y - 27;

                            yinicio = 12;
                            cb.SetFontAndSize(bf, 7);
                            // Rows start at y 446 and step down 12 points per printed record.
                            y = 446;
                            float[] arf = new float[10];
                            // The identification goes at x 85 with first argument 0, and the
                            // amount at x 572 with 2; the total at y 195 uses the same x as the
                            // amounts.
                            arf[0] = 85;//aconlumna de identificacion
                            arf[1] = 572;//columna de monto
                            long totaln = 0;

                            if (datas2g != null)
                            {
                                for (int i = desde; i < datas2g.Length; i++)
                                {
                                    // A record is printed when it starts with dt.DSP and its
                                    // offset-3 field equals tipodep, the same test that set
                                    // cuantos. Offset 1 is the identification and offset 2 the
                                    // amount, and the value c.tranformacadealong returns for it is
                                    // added to totaln.
                                    if (kl < 25 && datas2g[i] == dt.DSP && datas2g.Length >= i + 3 && tipodep == datas2g[i + 3])
                                    {
                                        kl++;
                                        cuantostotal++;
                                        desde = i + 1;
                                        cb.ShowTextAligned(0, datas2g[i + 1], arf[0], y, 0);
                                        cb.ShowTextAligned(2, datas2g[i + 2], arf[1], y, 0);
                                        totaln = totaln + c.tranformacadealong(datas2g[i + 2]);
                                        y = y - yinicio;
                                    }
                                }
                            }
                            if (cuantostotal < cuantos)
                            {
                                exit = true;
                            }
                            else if (cuantostotal >= cuantos)
                            {
                                exit = false;
                            }
                            y = 195;
                            cb.ShowTextAligned(2, totaln.ToString(), arf[1], y, 0);
                        }
                        cb.SetFontAndSize(bf, 6);
                        // The filed stamp here is 17-point, rotated 90 degrees at x 300, with the
                        // confirmation number at the bottom left, and the fill color is left
                        // unchanged.
                        if (ef.EfileConfirmado == 2)
                        {
                            cb.SetFontAndSize(bf, 17);
                            cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 300, 652, 90);
                            cb.SetFontAndSize(bf, 7);
                            cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 40, 20, 0);
                        }
                        // As in anejo18, the three draft conditions are independent, and more than
                        // one set of stamps can land on the same page.
                        if (!datasalidasyactivado)
                        {
                            cb.SetFontAndSize(bf, 15);

                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 652, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 500, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 400, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 252, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 100, 0);
                        }
                        if (Borrador)
                        {
                            cb.SetFontAndSize(bf, 15);

                            cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 622, 0);
                            cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 480, 0);
                            cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 380, 0);
                            cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 232, 0);
                            cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 80, 0);
                        }
                        if (datasalidasyactivado && ef.EfileConfirmado == 0)
                        {
                            cb.SetFontAndSize(bf, 15);

                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 652, 0);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 500, 0);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 400, 0);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 252, 0);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 100, 0);
                        }
                        
                        cb.EndText();
                    } while (exit);
                }
            }
            catch (Exception ex)
            {
                // On any exception, the message is passed to c.trampa and the document is returned
                // with the pages already added.
                c.trampa(1, ex.Message + ".errror  creando d1");
                return document;
            }
        
            return document;
        }

        /// <summary>
        /// Prints a landscape page from page 20 of reader, with one more for each further 23
        /// rows, for the records of dataF1LISTVIEW3
        /// whose offset-12 field equals aquienletoca. It has three text columns, six amount columns
        /// and a total under each amount column. new1 is true from the start, so this page is added
        /// even when no record matches.
        /// </summary>
        private Document anejo24(string[] heding, Document document, PdfContentByte cb, Efiledataextra ef,
      PdfWriter writer, PdfReader reader, int tIp, string aquienletoca, string[] datas2g)
        {

            bool new1 = true;
            // Matching records drawn on the pages before this one.
            int hechas = 0;

            try
            {

                while (new1)
                {
                    new1 = false;
                    float xinicio = 20; float xfinal = 780;
                    float x2 = xinicio; float x3 = xfinal;
                    float y = 11; float yinicio = xfinal;
                    float xlinealeft = xinicio;
                    BaseFont bf = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, false);
                    // The page size is set before NewPage, so the new page is 792 by 612
                    // landscape.
                    Rectangle r = new Rectangle(0, 0, 792, 612);// para el de lado como el 48//48b
                    document.SetPageSize(r);
                    document.NewPage();


                    iTextSharp.text.Image paginaf3 = iTextSharp.text.Image.GetInstance(writer.GetImportedPage(reader, 20));       //pagina 
                    // For tIp 1 the imported page is placed without rotation; otherwise it is
                    // rotated 270 degrees.
                    if (tIp == 1) { paginaf3.RotationDegrees = 0; } else { paginaf3.RotationDegrees = 270; }
                    paginaf3.ScalePercent(100f);
                    paginaf3.SetAbsolutePosition(0, 0);
                    paginaf3.Border = Rectangle.BOX;
                    paginaf3.BorderWidth = 1;
                    document.Add(paginaf3);




                    cb.BeginText();
                    cb.SetFontAndSize(bf, 6);
                    // Header x values for tIp 0 are 306, 354, 408, 482, 520 and 571; for tIp 1
                    // they are 322, 363, 403, 483, 521 and 572.
                    yinicio = 507;
                    xinicio = 306;//importe inicio periodo
                    if (tIp == 1) { xinicio = xinicio + 16; }
                    string xxb = "";
                    cb.ShowTextAligned(0, heding[12], xinicio, yinicio, 0);//operaciones de contribullente
                    xinicio = xinicio + 48;//FECHA INICAL DEL PERIODO
                    if (tIp == 1) { xinicio = xinicio - 7; }
                    xxb = "enero";
                    xxb = heding[13];
                    if (basio) { xxb = ""; }
                    cb.ShowTextAligned(0, xxb, xinicio, yinicio, 0);
                    xinicio = xinicio + 54;
                    if (tIp == 1) { xinicio = xinicio - 14; }
                    cb.ShowTextAligned(0, heding[14], xinicio, yinicio, 0);
                    xinicio = xinicio + 74;
                    if (tIp == 1) { xinicio = xinicio + 6; }
                    cb.ShowTextAligned(0, heding[21], xinicio, yinicio, 0);// codigo de actividad de la corporacion
                    xinicio = xinicio + 38;
                    xxb = "diciembre";
                    if (heding[38] == "1") { xxb = heding[16]; }
                    if (basio) { xxb = ""; }
                    cb.ShowTextAligned(0, xxb, xinicio - 3, yinicio, 0);//fecha final del periodo
                    xinicio = xinicio + 51;
                    cb.ShowTextAligned(0, heding[15], xinicio, yinicio, 0);//identiciafiacion contribullente
                    cb.SetFontAndSize(bf, 9);
                    x2 = 190;
                    y = 492;
                    if (!basio)
                    {

                        cb.ShowTextAligned(0, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29], x2, y, 0);
                        y = y - 20;//niomrbre
                        cb.ShowTextAligned(0, heding[28], x2, y, 0);//nombre de anejo
                        cb.SetFontAndSize(bf, 8);
                        y = 451;
                        x2 = 114;

                        // aquienletoca "1" ticks x 114 and "2" ticks x 194 on row 451, and any
                        // other value ticks neither. The box at x 54, y 426 is ticked in every
                        // case.
                        if ("1" == aquienletoca)
                        {
                            cb.ShowTextAligned(0, "X", x2, y, 0);
                        }
                        if ("2" == aquienletoca)
                        {
                            cb.ShowTextAligned(0, "X", x2 + 80, y, 0);
                        }
                        y = y - 25;
                        x2 = 54;
                        cb.ShowTextAligned(0, "X", x2, y, 0);

                        // Rows start at y 354 and step down 11.1 points for each printed record.
                        yinicio = 11.1f;

                        cb.SetFontAndSize(bf, 7);
                        y = 354;
                        // arf[0] to arf[2] take offsets 1 to 3 as text with first argument 0.
                        // arf[3] to arf[8] take offsets 4 to 9, each shown through c.Formatint2
                        // and written with first argument 2.
                        float[] arf = new float[10];
                        arf[0] = 75;//aconlumna de identificacion
                        arf[1] = 180;//columna de sucursal
                        arf[2] = 245;//columna de sucursal
                        arf[3] = 385;//columna de sucursal
                        arf[4] = 460;//columna de sucursal
                        arf[5] = 534;//columna de sucursal
                        arf[6] = 610;//columna de sucursal
                        arf[7] = 684;//columna de sucursal
                        arf[8] = 760;//columna de sucursal
                        // bbarf[1] to bbarf[6] sum the c.tranformacadealong values of offsets 4 to
                        // 9 of the rows on this page. A page takes 23 rows and the pages after it
                        // take the rest, so their sums together cover the
                        // whole array.
                        long[] bbarf = new long[10];//fila 2
                        int fila = 0;
                        for (int ip = 0; ip < dataF1LISTVIEW3.Length; ip++)
                        {
                            // Rows come from the class member dataF1LISTVIEW3. A record is printed
                            // when its entry is dt.DSP and its offset-12 field equals
                            // aquienletoca, so a value other than "1" or "2" prints no rows.
                            if (dataF1LISTVIEW3[ip] == dt.DSP && ip + 3 < dataF1LISTVIEW3.Length && dataF1LISTVIEW3[ip + 12] == aquienletoca)
                            {
                                // Rows drawn on earlier pages are passed over; a 24th row on this
                                // page would cover the totals line, so it starts the next page.
                                fila++;
                                if (fila <= hechas) { continue; }
                                if (fila > hechas + 23) { new1 = true; break; }

                                cb.ShowTextAligned(0, dataF1LISTVIEW3[1 + ip], arf[0], y, 0);
                                cb.ShowTextAligned(0, dataF1LISTVIEW3[2 + ip], arf[1], y, 0);
                                cb.ShowTextAligned(0, dataF1LISTVIEW3[3 + ip], arf[2], y, 0);
                                cb.ShowTextAligned(2, c.Formatint2(dataF1LISTVIEW3[4 + ip]), arf[3], y, 0);
                                cb.ShowTextAligned(2, c.Formatint2(dataF1LISTVIEW3[5 + ip]), arf[4], y, 0);
                                cb.ShowTextAligned(2, c.Formatint2(dataF1LISTVIEW3[6 + ip]), arf[5], y, 0);
                                cb.ShowTextAligned(2, c.Formatint2(dataF1LISTVIEW3[7 + ip]), arf[6], y, 0);
                                cb.ShowTextAligned(2, c.Formatint2(dataF1LISTVIEW3[8 + ip]), arf[7], y, 0);
                                cb.ShowTextAligned(2, c.Formatint2(dataF1LISTVIEW3[9 + ip]), arf[8], y, 0);
                                bbarf[1] = bbarf[1] + c.tranformacadealong(dataF1LISTVIEW3[ip + 4]);
                                bbarf[2] = bbarf[2] + c.tranformacadealong(dataF1LISTVIEW3[ip + 5]);
                                bbarf[3] = bbarf[3] + c.tranformacadealong(dataF1LISTVIEW3[ip + 6]);
                                bbarf[4] = bbarf[4] + c.tranformacadealong(dataF1LISTVIEW3[ip + 7]);
                                bbarf[5] = bbarf[5] + c.tranformacadealong(dataF1LISTVIEW3[ip + 8]);
                                bbarf[6] = bbarf[6] + c.tranformacadealong(dataF1LISTVIEW3[ip + 9]);
                                y = y - yinicio;
                            }
                        }
                        hechas = hechas + 23;
                        // Totals go at y 98, each under its amount column, and are printed as raw
                        // sums without passing through c.Formatint2, unlike the row values.
                        y = 98;
                        cb.ShowTextAligned(2, bbarf[1].ToString(), arf[3], y, 0);//ordinary
                        cb.ShowTextAligned(2, bbarf[2].ToString(), arf[4], y, 0);//qualified 
                        cb.ShowTextAligned(2, bbarf[3].ToString(), arf[5], y, 0);
                        cb.ShowTextAligned(2, bbarf[4].ToString(), arf[6], y, 0);
                        cb.ShowTextAligned(2, bbarf[5].ToString(), arf[7], y, 0);
                        cb.ShowTextAligned(2, bbarf[6].ToString(), arf[8], y, 0);

                    }
                    cb.SetFontAndSize(bf, 6);
                    // The same filing and draft stamps as the other schedules close the page; they
                    // test separate conditions and can overlap.
                    if (ef.EfileConfirmado == 2)
                    {
                        cb.SetFontAndSize(bf, 17);
                        cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 300, 652, 90);
                        cb.SetFontAndSize(bf, 7);
                        cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 40, 20, 0);
                    }
                    if (!datasalidasyactivado)
                    {
                        cb.SetFontAndSize(bf, 15);

                        cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 652, 0);
                        cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 500, 0);
                        cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 400, 0);
                        cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 252, 0);
                        cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 100, 0);
                    }
                    if (Borrador)
                    {
                        cb.SetFontAndSize(bf, 15);

                        cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 622, 0);
                        cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 480, 0);
                        cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 380, 0);
                        cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 232, 0);
                        cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 80, 0);
                    }
                    if (datasalidasyactivado && ef.EfileConfirmado == 0)
                    {
                        cb.SetFontAndSize(bf, 15);

                        cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 652, 0);
                        cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 500, 0);
                        cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 400, 0);
                        cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 252, 0);
                        cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 100, 0);
                    }

                    cb.EndText();
                }

            }
            catch (Exception ex)
            {
                // On any exception, the message is passed to c.trampa and the document is returned
                // with whatever page was already started.
                c.trampa(1, ex.Message + ".errror  creando d1");
                return document;
            }
        
            return document;
        }

    }

}
