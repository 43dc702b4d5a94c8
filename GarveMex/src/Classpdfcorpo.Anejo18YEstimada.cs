/*
 * Fills fixed-layout PDF forms by stamping text and marks over pages taken from PDF templates
 * embedded in the assembly. anejo18 and detalle21 append continuation pages to a Document that the
 * caller has already opened, drawing through the caller's PdfWriter and its PdfContentByte. Both
 * helpers walk a flat string array in which each record begins at an entry equal to dt.DSP and
 * keeps its fields at fixed offsets after that entry. Estimada builds a separate one-page file
 * named Estimada.pdf in Direcion_Generar_pdf from positional entries in datas and heding. All
 * three read the shared flags basio and datasalidasyactivado to choose between filled, blank or
 * draft pages, and Estimada can set datasalidasyactivado, which stays set for later calls.
 */
using System;
using System.IO;
using System.Reflection;
using iTextSharp.text;
using iTextSharp.text.pdf;
using automlib;

namespace GarveMex
{
    public partial class Classpdfcorpo
    {

        //--------------------------------------------------------------
        // actualiza anejo
        //--------------------------------------------------------------
        private Document anejo18(string[] heding, Document document, PdfContentByte cb, Efiledataextra ef, PdfWriter writer,
            int tIp, string contribullente, string numeroderecordenjklm, string numerosecuencia, Rectangle psize, string[] cadenadinamica1, string tipodep, int numerosecuenciaE)
        {
            // ca supplies tranformacadealong, whose results for the amount fields are summed into
            // the per-page totals printed at the foot of each page.
            Cautom ca = new Cautom();
            try
            {
                Assembly assembly = Assembly.GetExecutingAssembly();
                // The template comes from the assembly's manifest resources. tIp 1 swaps in the
                // alternate template, and the later tIp branches shift header positions by a few
                // points to match its layout.
                string resourceName = "GarveMex.clasescorp.corpor.Plantillas16.pdf";
                if (tIp == 1)
                {
                    resourceName = "GarveMex.clasescorp.corpor.Plantillaseng.pdf";
                }
                // Only page 16 of this reader is used. Either resource needs at least sixteen
                // pages, or GetImportedPage throws and the catch returns the document as it
                // stands.
                PdfReader reader = new PdfReader(assembly.GetManifestResourceStream(resourceName));
                int t;
                // anejadirmas decides whether the do-while below adds another page; it is
                // recomputed at the end of every page.
                bool anejadirmas = false;

                //--------------------------------------------------------------
                // primer anejo
                t = 0;
                // This first pass only counts matching records, to size the page loop. A record
                // matches when the entries 12, 11 and 13 places after its marker equal
                // contribullente, numeroderecordenjklm and numerosecuencia, and all three must
                // agree. Each marker therefore needs at least thirteen entries after it, or
                // indexing throws into the catch.
                int j1 = 0;
                for (int x9 = 0; x9 < cadenadinamica1.Length; x9++)
                {
                    if (cadenadinamica1[x9].ToString() == dt.DSP)
                    {
                        int mmmm = 0;
                        if (contribullente == cadenadinamica1[x9 + 12]) { mmmm++; }
                        if (numeroderecordenjklm == cadenadinamica1[x9 + 11]) { mmmm++; }
                        if (numerosecuencia == cadenadinamica1[x9 + 13]) { mmmm++; }
                        if (mmmm == 3) { j1++; }
                    }
                }

                // Pages needed at fifteen rows each, with no cap. For example, 16 matches give
                // 2, 31 give 3, 76 give 6 and 91 give 7.
                int hcaepage = 1;
                if (j1 > 15) { hcaepage = 2; }
                if (j1 > 30) { hcaepage = 3; }
                if (j1 > 45) { hcaepage = 4; }
                if (j1 > 60) { hcaepage = 5; }
                if (j1 > 75) { hcaepage = 6; }
                if (j1 > 90) { hcaepage = (j1 + 14) / 15; }

                // With no matching record no page is added, and the document comes back exactly as
                // passed in.
                if (j1 > 0)
                {
                    // Pages are 792 points wide by 612 high, which is letter size in landscape.
                    // SetPageSize affects pages created after the call, so it must come before the
                    // first NewPage in the loop.
                    Rectangle uiyi = new Rectangle(0, 0, 792, 612);
                    document.SetPageSize(uiyi);
                    float f = 20; float yd = 780;

                    float x = f;
                    float y = yd;
                    float ddlen = 11;
                    float yff = yd;
                    float xff = f;
                    // The fonts are created once, outside the page loop, and reused on every page.
                    BaseFont bf_times = BaseFont.CreateFont("Helvetica-Bold", "Cp1252", false);
                    float[] dimensioncabsa1 = new float[12];
                    BaseFont fuenpage = BaseFont.CreateFont("Courier", "Cp1252", false);
                    BaseFont fuenpage_bold = BaseFont.CreateFont("Courier-Bold", "Cp1252", false);
                    BaseFont heee = BaseFont.CreateFont("Helvetica", "Cp1252", false);
                    // Each iteration builds one output page. t carries the array index where the
                    // next page's scan starts.
                    do
                    {
                        document.NewPage();
                        // Template page 16 is placed as a full-page image at the origin, so every
                        // coordinate below is absolute on that background.
                        Image ibg2 = Image.GetInstance(writer.GetImportedPage(reader, 16));
                        if (tIp == 1)
                        {
                            ibg2.RotationDegrees = 0;
                        }
                        else
                        {
                            ibg2.RotationDegrees = 0;
                        }

                        ibg2.ScalePercent(100);
                        ibg2.SetAbsolutePosition(0, 0);
                        ibg2.Border = 15;
                        ibg2.BorderWidth = 1;
                        document.Add(ibg2);
                        float r1 = 49;
                        float r2 = 500;
                        // A white-filled ellipse spanning (49,500) to (106,560) blanks that area
                        // of the template on every page, before any text is drawn over it.
                        cb.Ellipse(0 + r1, r2, 57 + r1, 60 + r2);
                        cb.SetColorFill(Color.WHITE);
                        cb.Fill();
                        cb.Stroke();
                        cb.SetColorFill(Color.BLACK);
                        cb.BeginText();
                        cb.SetFontAndSize(bf_times, 6);
                        //-----
                        //--------------------------------------------------------------
                        // var de configuracion
                        //--------------------------------------------------------------
                        yff = 492;
                        // In this header block yd is passed as the x coordinate and yff as y, so
                        // the header runs left to right at y 492. The x positions are 310, 350,
                        // 412, 509, 554 and 614, or 326, 359, 407, 510, 555 and 615 with tIp 1.
                        yd = 310;

                        if (tIp == 1)
                        {
                            yd = yd + 16;
                        }


                        string rrtr = "";
                        cb.ShowTextAligned(0, heding[12], yd, yff, 0);
                        yd = yd + 40;
                        if (tIp == 1)
                        {
                            yd = yd - 7;
                        }
                        rrtr = "enero";
                        if (basio)
                        {
                            rrtr = "";
                        }

                        cb.ShowTextAligned(0, heding[13], yd, yff, 0);
                        yd = yd + 62;
                        if (tIp == 1)
                        {
                            yd = yd - 14;
                        }

                        cb.ShowTextAligned(0, heding[14], yd, yff, 0);
                        yd = yd + 97;
                        if (tIp == 1)
                        {
                            yd = yd + 6;
                        }

                        cb.ShowTextAligned(0, heding[21], yd, yff, 0);
                        yd = yd + 45;
                        rrtr = "diciembre";
                        // heding[16] is the only header field that basio blanks. It is drawn 3
                        // points left of its slot.
                        rrtr = heding[16];
                        if (basio)
                        {
                            rrtr = "";
                        }
                        cb.ShowTextAligned(0, rrtr, (yd - 3), yff, 0);
                        yd = yd + 60;
                        cb.ShowTextAligned(0, heding[15], yd, yff, 0);
                        cb.SetFontAndSize(bf_times, 9);
                        //--------------------------------------------------------------
                        // fin de configuracion var
                        //--------------------------------------------------------------
                        cb.EndText();

                        x = 181;
                        y = 476;

                        // texto en ANEJO
                        cb.BeginText();
                        // With basio set the page keeps only its background, header and stamps,
                        // with no heading lines, checkboxes, rows or totals.
                        if (!basio)
                        {
                            cb.ShowTextAligned(0, heding[37], x, y, 0); // OQ MAS
                            y -= 20;
                            cb.ShowTextAligned(0, heding[10], (x + 35), y, 0); //cuantas mas1##

                            cb.SetFontAndSize(bf_times, 8);
                            y = 412;
                            x = 69;
                            // tipodep picks one of three checkboxes at x 69, at y 412, 397 and
                            // 380, and numerosecuenciaE is printed beside the marked one. Any
                            // other value marks none.
                            if (tipodep == "1")
                            {
                                cb.ShowTextAligned(0, "X", x, y, 0);
                                cb.ShowTextAligned(0, numerosecuenciaE.ToString(), 165, y - 2, 0);
                            }
                            y = y - 15;
                            if (tipodep == "2")
                            {
                                cb.ShowTextAligned(0, "X", x, y, 0);
                                cb.ShowTextAligned(0, numerosecuenciaE.ToString(), 164, y - 2, 0);
                            }
                            y = y - 17;
                            if (tipodep == "3")
                            {
                                cb.ShowTextAligned(0, "X", x, y, 0);
                                cb.ShowTextAligned(0, numerosecuenciaE.ToString(), 164, y + 1, 0);
                            }

                            cb.SetFontAndSize(bf_times, 7);

                            // alinea de derechaaaa
                            y = 313;
                            // Rows step down 14.5 points from y 313, so the fifteenth row lands at
                            // 313 - 14 * 14.5 = 110, above the totals line at 81. Column 0 is
                            // left-aligned and columns 1 to 5 are right-aligned at the x values
                            // set here.
                            ddlen = 14.5f;
                            dimensioncabsa1[0] = 100;
                            dimensioncabsa1[1] = 260;
                            dimensioncabsa1[2] = 380;
                            dimensioncabsa1[3] = 495;
                            dimensioncabsa1[4] = 585;
                            dimensioncabsa1[5] = 740;


                            // These totals are declared inside the page loop, so each page sums
                            // only its own rows.
                            long nballa = 0;
                            long ladobalo = 0;

                            // itkkml counts the rows printed on the current page.
                            int itkkml = 0;

                            // The scan resumes at t, which is 0 on the first page and the marker
                            // where the previous page stopped afterwards.
                            for (int kk = t; kk < cadenadinamica1.Length; kk++)
                            {
                                // t follows kk, so after a break it holds the unprinted marker.
                                // When the scan runs to the end, t finishes at the array's last
                                // index.
                                t = kk;

                                if (cadenadinamica1[kk].ToString() == dt.DSP)
                                {

                                    // This check runs before the key match. Once fifteen rows are
                                    // printed, the next marker of any record, matching or not,
                                    // ends the page, and the next page starts from that marker.
                                    if (itkkml > 14)
                                    {
                                        break;
                                    }

                                    int mmmm = 0;
                                    if (contribullente == cadenadinamica1[kk + 12]) { mmmm++; }
                                    if (numeroderecordenjklm == cadenadinamica1[kk + 11]) { mmmm++; }
                                    if (numerosecuencia == cadenadinamica1[kk + 13]) { mmmm++; }

                                    if (mmmm == 3)
                                    {
                                        itkkml++;
                                        // Fields 1, 3, 4, 6, 7 and 8 after the marker fill the six
                                        // columns, and fields 6 and 8 also feed the page totals.
                                        cb.ShowTextAligned(0, cadenadinamica1[kk + 1], dimensioncabsa1[0], y, 0); // plu
                                        cb.ShowTextAligned(2, cadenadinamica1[kk + 3].ToString(), dimensioncabsa1[1], y, 0);
                                        cb.ShowTextAligned(2, cadenadinamica1[kk + 4].ToString(), dimensioncabsa1[2], y, 0);
                                        nballa = nballa + ca.tranformacadealong(cadenadinamica1[kk + 6].ToString());
                                        cb.ShowTextAligned(2, cadenadinamica1[kk + 6].ToString(), dimensioncabsa1[3], y, 0);
                                        cb.ShowTextAligned(2, cadenadinamica1[kk + 7], dimensioncabsa1[4], y, 0);
                                        cb.ShowTextAligned(2, cadenadinamica1[kk + 8], dimensioncabsa1[5], y, 0);
                                        ladobalo = ladobalo + ca.tranformacadealong(cadenadinamica1[kk + 8].ToString());
                                        y = y - ddlen;
                                    }
                                }

                            }

                            // The page totals are printed under columns 3 and 5 at y 81.
                            y = 81;
                            cb.ShowTextAligned(2, nballa.ToString(), dimensioncabsa1[3], y, 0);
                            cb.ShowTextAligned(2, ladobalo.ToString(), dimensioncabsa1[5], y, 0);
                        }

                        // OTRO A2 CONSORCIO
                        cb.SetFontAndSize(bf_times, 6);
                        // EfileConfirmado 2 adds a gray stamp rotated 90 degrees and prints the
                        // confirmation number at the bottom left. The fill colour returns to black
                        // afterwards so the later text stays black.
                        if (ef.EfileConfirmado == 2)
                        {
                            cb.SetColorFill(Color.GRAY);
                            cb.SetFontAndSize(heee, 12);
                            cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 360, 652, 90);
                            cb.SetColorFill(Color.BLACK);
                            cb.SetFontAndSize(bf_times, 7);
                            cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 40, 20, 0);
                        }

                        // Without datasalidasyactivado every page gets five BORRADOR lines. With
                        // it, the e-file reminder appears only when CKNOEFILE is false and
                        // EfileConfirmado is 0, so the two draft stamps never appear together.
                        if (datasalidasyactivado == false)
                        {
                            cb.SetFontAndSize(bf_times, 15);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 652, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 500, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 400, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 252, 0);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 100, 0);
                        }
                        if (datasalidasyactivado == true && CKNOEFILE == false && ef.EfileConfirmado == 0)
                        {
                            cb.SetFontAndSize(bf_times, 15);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 652, 0);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 500, 0);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 400, 0);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 252, 0);
                            cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 100, 0);
                        }

                        cb.EndText();
                        // Another page follows only when the scan broke early and the page count
                        // from the first pass is not used up. For example, 16 matches give
                        // hcaepage 2: page one breaks after 15 rows, hcaepage drops to 1, and page
                        // two ends the scan at the last index. With basio set the scan never runs
                        // and t stays 0, so the loop adds exactly hcaepage blank pages.
                        anejadirmas = false;
                        if (t + 1 < cadenadinamica1.Length) { anejadirmas = true; }
                        if (hcaepage <= 1)
                        {
                            anejadirmas = false;
                        }
                        hcaepage--;
                    } while (anejadirmas);
                }   

            }
            catch (Exception)
            {
                // Any exception ends the method and returns the document with the pages already
                // added. Nothing is logged on this path, unlike detalle21.
                return document;
            }

            return document;
        }

        //--------------------------------------------------------------
        // actualiza anejo
        //--------------------------------------------------------------
        private Document detalle21(string[] heding, Document document, PdfContentByte cb, Efiledataextra ef, PdfWriter writer,PdfReader reader, 
            int tIp, string[] datas, int laxqueletoca)
        {
            // Adds detail pages to the document from page 17 of reader, twenty rows a page, each
            // page with its own totals. Exceptions are logged
            // and swallowed.
            Cautom c = new Cautom();
            try
            {

                float x = 20;
                float y = 780;
                // ytope keeps 780 as the base that the draft stamps below measure down from.
                float ytope = y;
                float yff = 780;
                float xff = x;
                BaseFont bf_times = BaseFont.CreateFont("Helvetica-Bold", "Cp1252", false);
                BaseFont fuenpage = BaseFont.CreateFont("Courier", "Cp1252", false);
                BaseFont fuenpage_bold = BaseFont.CreateFont("Courier-Bold", "Cp1252", false);
                float[] dimensioncabsa = new float[20];
                // The page size comes from template page 17 and is set before the first NewPage,
                // so every detail page matches it. The reader must have at least seventeen pages.
                Rectangle psize = reader.GetPageSize(17);
                document.SetPageSize(psize);
                // desde is where the next page's scan starts; otrapagina is set when a row is
                // left for another page.
                int desde = 0;
                bool otrapagina;
                do
                {
                otrapagina = false;
                document.NewPage();
                // The template page is imported again for each output page and placed as a
                // full-page image at the origin.
                PdfImportedPage page = writer.GetImportedPage(reader, 17);
                Image ibg = Image.GetInstance(page);
                ibg.RotationDegrees = 0;

                ibg.ScalePercent(100);
                ibg.SetAbsolutePosition(0, 0);
                ibg.Border = 15;
                ibg.BorderWidth = 1;
                document.Add(ibg);
                float t = 20;
                float x9 = y;
                t = 53;
                x9 = 508;
                // A white ellipse spanning (53,508) to (105,560) blanks that part of the template.
                cb.Ellipse(0 + t, x9, 52 + t, 52 + x9);
                cb.SetColorFill(Color.WHITE);
                cb.Fill();
                cb.Stroke();
                cb.SetColorFill(Color.BLACK);
                // The header row sits at y 507 with x positions 334, 362, 408, 478, 510 and 546.
                // With tIp 1 only heding[14] moves, to x 398, because of its -10 and +10
                // adjustments.
                yff = 507;
                xff = 334;
                cb.BeginText();
                //-----
                cb.SetFontAndSize(bf_times, 6);
                // With basio set the page gets only its background, ellipse and stamps. Because
                // otrapagina stays false, exactly one page is added in that case.
                if (basio == false)
                {
                    //--------------------------------------------------------------
                    // var de configuracion
                    //--------------------------------------------------------------
                    if (tIp == 1)
                    {
                        yff = yff + 0;
                    }
                    if (tIp == 1)
                    {
                        xff += 0;
                    }
                    cb.ShowTextAligned(0, heding[12], xff, yff, 0);
                    xff = xff + 28;

                    if (tIp == 1)
                    {
                        xff = xff - 0;
                    }
                    string rrtr = "enero";
                    rrtr = heding[13];
                    if (basio)
                    {
                        rrtr = "";
                    }
                    cb.ShowTextAligned(0, rrtr, xff, yff, 0);
                    xff = xff + 46;

                    if (tIp == 1)
                    {
                        xff = xff - 10;
                    }

                    cb.ShowTextAligned(0, heding[14], xff, yff, 0);
                    if (tIp == 1)
                    {
                        xff = xff + 10;
                    }
                    xff = xff + 70;

                    cb.ShowTextAligned(0, heding[21], xff, yff, 0);
                    xff = xff + 32;
                    rrtr = heding[16];
                    if (basio)
                    {
                        rrtr = "";
                    }
                    cb.ShowTextAligned(0, rrtr, xff, yff, 0);
                    xff = xff + 36;
                    if (tIp == 1)
                    {
                        xff = xff - 0;
                    }
                    cb.ShowTextAligned(0, heding[15], xff, yff, 0);
                    //--------------------------------------------------------------
                    // fin de configuracion var
                    //--------------------------------------------------------------
                    cb.SetFontAndSize(bf_times, 8);
                    xff = 79;
                    yff = 432;

                    // This X is printed at (79,432) on every filled page, whatever the data holds.
                    cb.ShowTextAligned(0, "X", xff, yff, 0); // perpetual
                    x = 210;
                    y = 483;

                    if (tIp == 1)
                    {
                        y = y + 0;
                    }

                    // heding[37] goes at (210,485), and heding[10] goes 16 points lower and 20
                    // points further right.
                    cb.ShowTextAligned(0, heding[37], x, y + 2, 0); // OQ MAS
                    y = y - 16;
                    cb.ShowTextAligned(0, heding[10], x + 20, y, 0); //cuantas mas1##

                    // texto en ANEJO
                    dimensioncabsa[0] = 81;
                    // Columns 0 to 5 hold left-aligned text, except the right-aligned X at column
                    // 3, and columns 6 to 9 hold the right-aligned amounts. Only ten of the twenty
                    // slots are set.
                    dimensioncabsa[1] = 125;
                    dimensioncabsa[2] = 200;
                    dimensioncabsa[3] = 340;
                    dimensioncabsa[4] = 375;
                    dimensioncabsa[5] = 432;
                    dimensioncabsa[6] = 542;
                    dimensioncabsa[7] = 610;
                    dimensioncabsa[8] = 672;
                    dimensioncabsa[9] = 735;

                    // Four of the ten slots receive the page totals. The array is created inside
                    // the page loop, so each page starts from zero.
                    long[] ccatotalslarev = new long[10];
                    cb.SetFontAndSize(bf_times, 6.7f);

                    // alinea de derechaaaa
                    float h = 373;
                    // With tIp 1 the rows and the totals line both sit 6 points higher.
                    if (tIp == 1)
                    {
                        h += 6;
                    }

                    // Every record whose marker equals dt.DSP is printed here, with no key match
                    // and twenty rows a page. Rows step down 11 points from h, so the twentieth row
                    // lands at 373 - 19 * 11 = 164, just above the totals at 155.
                    int filas = 0;
                    // Fields up to 10 places after each marker are read. A marker with fewer
                    // following entries throws and ends the method through the catch.
                    for (int kk = desde; kk < datas.Length; kk++)
                    {
                        if (dt.DSP == datas[kk])
                        {
                            // A twenty-first row ends the page and starts the next one.
                            if (filas == 20)
                            {
                                desde = kk;
                                otrapagina = true;
                                break;
                            }
                            filas++;
                            // A row shows offsets 9 and 10 first, then 1, a fixed X, then 3 and 4,
                            // and finally the amounts at offsets 5 to 8.
                            cb.ShowTextAligned(0, datas[kk + 9], dimensioncabsa[0], h, 0);  // FILL
                            cb.ShowTextAligned(0, datas[kk + 10], dimensioncabsa[1], h, 0); // code
                            cb.ShowTextAligned(0, datas[kk + 1], dimensioncabsa[2], h, 0);  // plu
                            cb.ShowTextAligned(2, "X", dimensioncabsa[3], h, 0);
                            cb.ShowTextAligned(0, datas[kk + 3], dimensioncabsa[4], h, 0); //year
                            cb.ShowTextAligned(0, datas[kk + 4], dimensioncabsa[5], h, 0); //costo
                            // Offsets 5 and 6 are shown through FormatNumeroComayCent, while 7 and
                            // 8 are printed as stored. All four still pass through
                            // tranformacadealong into the totals.
                            cb.ShowTextAligned(2, c.FormatNumeroComayCent(datas[kk + 5], 8), dimensioncabsa[6], h, 0);
                            cb.ShowTextAligned(2, c.FormatNumeroComayCent(datas[kk + 6], 8), dimensioncabsa[7], h, 0);
                            cb.ShowTextAligned(2, datas[kk + 7], dimensioncabsa[8], h, 0);
                            cb.ShowTextAligned(2, datas[kk + 8], dimensioncabsa[9], h, 0);
                            ccatotalslarev[0] = ccatotalslarev[0] + c.tranformacadealong(datas[kk + 5]);
                            ccatotalslarev[1] = ccatotalslarev[1] + c.tranformacadealong(datas[kk + 6]);
                            ccatotalslarev[2] = ccatotalslarev[2] + c.tranformacadealong(datas[kk + 7]);
                            ccatotalslarev[3] = ccatotalslarev[3] + c.tranformacadealong(datas[kk + 8]);
                            h -= 11;
                        }
                    }

                    // The totals row sits at y 155, or 161 with tIp 1, and each total is formatted
                    // with FormatNumeroComayCent under its column.
                    h = 155;
                    if (tIp == 1)
                    {
                        h += 6;
                    }
                    cb.ShowTextAligned(2, c.FormatNumeroComayCent(ccatotalslarev[0].ToString(), 8), dimensioncabsa[6], h, 0);
                    cb.ShowTextAligned(2, c.FormatNumeroComayCent(ccatotalslarev[1].ToString(), 8), dimensioncabsa[7], h, 0);
                    cb.ShowTextAligned(2, c.FormatNumeroComayCent(ccatotalslarev[2].ToString(), 8), dimensioncabsa[8], h, 0);
                    cb.ShowTextAligned(2, c.FormatNumeroComayCent(ccatotalslarev[3].ToString(), 8), dimensioncabsa[9], h, 0);

                }

                // OTRO A2 CONSORCIO
                if (tIp != 1)
                {
                    cb.SetFontAndSize(bf_times, 6);
                }
                // EfileConfirmado 2 adds a stamp rotated 90 degrees at x 300 and the confirmation
                // number at (40,20), both in the current fill colour.
                if (ef.EfileConfirmado == 2)
                {
                    cb.SetFontAndSize(bf_times, 17);
                    cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 300, 652, 90);
                    cb.SetFontAndSize(bf_times, 10);
                    cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 40, 20, 0);
                }

                // The draft lines are placed down from ytope, at y 128, 280, 380, 528 and 680.
                // This method has no e-file reminder variant.
                if (datasalidasyactivado == false)
                {
                    cb.SetFontAndSize(bf_times, 15);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, ytope - 652, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, ytope - 500, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, ytope - 400, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, ytope - 252, 0);
                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, ytope - 100, 0);
                }


                // The text block closes before the loop test. otrapagina is true only when a
                // twenty-first row was found, and desde then points at it.
                cb.EndText();
                } while (otrapagina);

            }
            catch (Exception a)
            {
                c.trampa(1, a.Message + ".errror  creando d1");
                return document;
            }

            return document;
        }

        //--------------------------------------------------------------
        // PDF Estimada
        //--------------------------------------------------------------
        public bool Estimada(string[] datas, string[] heding, bool corp, int tIp)
        {
            try
            {
                // datas needs at least 33 entries and heding at least 79. A shorter array, or a
                // resource that cannot be read, throws and the method returns false.
                Assembly assembly = Assembly.GetExecutingAssembly();
                string resourceName = "GarveMex.planillreg.estimada.pdf";
                PdfReader reader = new PdfReader(assembly.GetManifestResourceStream(resourceName));
                int numberOfPages = reader.NumberOfPages;
                int pagenutxt = 1;
                Rectangle psize = reader.GetPageSize(pagenutxt);
                float width = psize.Width;
                float height = psize.Height;

                // Every position below is an offset from the template page's width and height, so
                // the layout follows that page's size.
                float x = width, y = height;

                Cautom pr = new Cautom();
                //
                float myxbitmap = x, myybitmap = y;

                //PAGINAZ1 ------------------------------------------
                float myx = x, myy = y;
                float xff = x;
                float yff = y;
                float ddlen = 12.1f;
                float yd = y;
                float xd = x;
                //--------------------------------------------------

                pdf_generado = Direcion_Generar_pdf + "Estimada.pdf";

                // The 50-point margins only govern flowing content. Everything here is drawn at
                // absolute positions on the direct content.
                Document document = new Document(psize, 50f, 50f, 50f, 50f);
                // pdf_generado is stored on the instance before writing starts. FileMode.Create
                // overwrites any earlier Estimada.pdf in that folder.
                PdfWriter writer = PdfWriter.GetInstance(document, new FileStream(pdf_generado, FileMode.Create));
                document.Open();

                PdfContentByte cb = writer.DirectContent;
                //--------------------------------------------------------------
                //SIFUE1 pa mas
                document.NewPage();
                // Page 1 is added as a template object at the origin, unlike the full-page images
                // used by the two helpers.
                PdfImportedPage page;
                //--------------------------------------------------------------

                page = writer.GetImportedPage(reader, pagenutxt);
                //--------------------------------------------------------------
                cb.AddTemplate(page, 0, 0);
                //--------------------------------------------------------------

                BaseFont bf_times = BaseFont.CreateFont("Helvetica-Bold", "Cp1252", false);
                // This Courier font in Cp1250 is used only for the student licence stamp.
                BaseFont fuenpage = BaseFont.CreateFont("Courier", "Cp1250", false);


                // The top row sits at y height-70 and starts at x width-405. datas[27] to
                // datas[32] follow at steps of 30, 40, 50, 33 and 40 points.
                yff -= 70; //3
                xff -= 405;

                float xffsave = xff;
                cb.BeginText();
                cb.SetFontAndSize(bf_times, 6);
                // planilla año
                cb.ShowTextAligned(0, datas[27], xff, yff, 0); // year 2021
                xff += 30;
                cb.ShowTextAligned(0, datas[28], xff, yff, 0);// plu
                xff += 40;
                cb.ShowTextAligned(0, datas[29], xff, yff, 0); // fill
                xff += 50;
                cb.ShowTextAligned(0, datas[30], xff, yff, 0); // contribuyente
                xff += 33;
                cb.ShowTextAligned(0, datas[31], xff, yff, 0); // planilla
                xff += 40;
                cb.ShowTextAligned(0, datas[32], xff, yff, 0); // planilla
                cb.SetFontAndSize(bf_times, 9);
                // pag1
                yff -= 10;
                xff = xffsave;
                xff += 15;
                cb.SetFontAndSize(bf_times, 9);
                xff = xff + 45;
                xff += 65;
                xff += 33;


                // datas[13] goes at (width-460, height-120), and heding[78] goes 150 points to its
                // right.
                myxbitmap -= 460;
                myybitmap -= 120;

                cb.ShowTextAligned(0, datas[13], myxbitmap, myybitmap, 0); // oa

                float xxoffset = myxbitmap + 170;
                float yyoffset = myybitmap;
                cb.ShowTextAligned(0, heding[78], xxoffset - 20, yyoffset, 0);
                cb.EndText();

                // Up to four filled 12 by 8 ellipses mark datas[15] to datas[18] when they equal
                // "1". The first three sit at y height-118 and x width-215.5, width-149 and
                // width-79, and the fourth sits at (width-157, height-147). Any other value leaves
                // its spot empty.
                myxbitmap = x - (215.5f);
                myybitmap = y - 118;

                if (datas[15] == "1")
                {
                    cb.Ellipse(0 + myxbitmap, myybitmap, 12 + myxbitmap, 8 + myybitmap);
                    cb.SetColorFill(Color.BLACK);
                    cb.Fill();
                    cb.Stroke();
                }
                myxbitmap = myxbitmap + (66.5f);
                if (datas[16] == "1")
                {
                    cb.Ellipse(0 + myxbitmap, myybitmap, 12 + myxbitmap, 8 + myybitmap);
                    cb.SetColorFill(Color.BLACK);
                    cb.Fill();
                    cb.Stroke();
                }
                myxbitmap = myxbitmap + (70);
                if (datas[17] == "1")
                {
                    cb.Ellipse(0 + myxbitmap, myybitmap, 12 + myxbitmap, 8 + myybitmap);
                    cb.SetColorFill(Color.BLACK);
                    cb.Fill();
                    cb.Stroke();
                }

                myybitmap = myybitmap - 29;
                myxbitmap = myxbitmap - 78;
                if (datas[18] == "1")
                {
                    cb.Ellipse(0 + myxbitmap, myybitmap, 12 + myxbitmap, 8 + myybitmap);
                    cb.SetColorFill(Color.BLACK);
                    cb.Fill();
                    cb.Stroke();
                }

                cb.BeginText();
                //--------------------------------------------------------------
                myy = y - 215;
                cb.SetFontAndSize(bf_times, 8.5f);
                myx = x - 208;

                myxbitmap = x - 208;
                myybitmap = y - 248;

                // datas[1], datas[24] and datas[25] form a left block at x width-588 and y
                // height-168, height-203 and height-218.
                cb.ShowTextAligned(0, datas[1], myx - 380, myybitmap + 80, 0);
                cb.SetFontAndSize(bf_times, 7);
                cb.ShowTextAligned(0, "  ", myx - 380, myybitmap + 65, 0);
                cb.ShowTextAligned(0, datas[24], myx - 380, myybitmap + 45, 0);
                cb.ShowTextAligned(0, datas[25], myx - 380, myybitmap + 30, 0);
                // datas[2] to datas[12] are right-aligned at x width-208 starting from y
                // height-248. The first three steps are 30.25 (2.5 × 12.1), later steps are 26.62
                // (2.2 × 12.1), and the last, before datas[12], is 24.2. So datas[12] lands about
                // 522.67 below the top.
                cb.SetFontAndSize(bf_times, 8.5f);
                // is bis
                cb.ShowTextAligned(2, datas[2], myx, myybitmap, 0);
                myybitmap -= (ddlen) * 2.5f;
                cb.ShowTextAligned(2, datas[3], myx, myybitmap, 0);
                myybitmap -= (ddlen) * 2.5f;
                cb.ShowTextAligned(2, datas[4], myx, myybitmap, 0);
                myybitmap -= (ddlen) * 2.5f;
                cb.ShowTextAligned(2, datas[5], myx, myybitmap, 0);
                myybitmap -= (ddlen) * 2.2f;
                cb.ShowTextAligned(2, datas[6], myx, myybitmap, 0);
                myybitmap -= (ddlen) * 2.2f;
                // datas[7] and datas[8] shift 170 points right, to x width-38, and the position
                // moves back left before datas[9].
                myx = myx + 170;
                cb.ShowTextAligned(2, datas[7], myx, myybitmap, 0);
                myybitmap -= (ddlen) * 2.2f;
                cb.ShowTextAligned(2, datas[8], myx, myybitmap, 0);
                myx = myx - 170;
                myybitmap -= (ddlen) * 2.2f;
                cb.ShowTextAligned(2, datas[9], myx, myybitmap, 0);


                myybitmap -= (ddlen) * 2.2f;
                cb.ShowTextAligned(2, datas[10], myx, myybitmap, 0);
                myybitmap -= (ddlen) * 2.2f;
                cb.ShowTextAligned(2, datas[11], myx, myybitmap, 0);
                myybitmap -= (ddlen) * 2;
                cb.ShowTextAligned(2, datas[12], myx, myybitmap, 0);

                //------------------------------
                cb.EndText();
                // LOGO 
                x = width; y = height;
                // A white ellipse 33 points across at (width-553, height-70) blanks that spot of
                // the template.
                x = x - (553);
                y = y - 70;

                cb.Ellipse(0 + x, y, (33 + x), (33 + y));
                cb.SetColorFill(Color.WHITE);
                cb.Fill();
                cb.Stroke();
                cb.SetColorFill(Color.BLACK);

                cb.BeginText();
                cb.SetFontAndSize(bf_times, 6);
                // Company is right-aligned at x width-20 and y 17, since height - height + 37 - 20
                // works out to 17.
                cb.ShowTextAligned(2, pr.Company, width - 20, height - height + 37 - 20, 0);
                cb.EndText();


                // OTRO RES  VERSION EST
                if (Vercionestudiantyl)
                {
                    // Student mode sets the shared datasalidasyactivado to true. This suppresses
                    // VOID below, and the flag stays set for later calls that read it, including
                    // the draft stamps in the two helpers.
                    datasalidasyactivado = true;
                    cb.SetFontAndSize(fuenpage, 17);
                    cb.BeginText();
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 420, height - 52, 90);
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 220, height - 52, 90);
                    cb.EndText();
                }

                // OTRO1 RES
                if (datasalidasyactivado == false)
                {
                    // Without datasalidasyactivado, a 170-point VOID is drawn right-aligned at
                    // (width-20, height-352).
                    cb.SetFontAndSize(bf_times, 170);
                    cb.BeginText();
                    cb.ShowTextAligned(2, "VOID", width - 20, height - 352, 0); // dy
                    cb.EndText();
                }

                // Close finishes writing the file, so it must come after all drawing.
                document.Close();
            }
            catch (Exception)
            {
                // Any exception returns false, so the caller only learns that the file was not
                // completed, not why.
                return false;
            }

            return true;
        }

    }
}
