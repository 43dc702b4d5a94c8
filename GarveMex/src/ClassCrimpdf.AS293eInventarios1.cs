/*
 * Fills a PDF form template stored as an embedded resource and saves the result to disk. First it
 * strips backslashes, slashes, hyphens, dots and commas from every input string. Then it draws
 * page 2 of the template as a background and stamps text onto it at fixed offsets from the page
 * size: a title line, a digit-by-digit number in boxes, a block of loose fields, a 12-row by
 * 10-column table and a 6-row by 6-column table. It reads TipoPlanilla, Direcion_Generar_pdf,
 * Vercionestudiantyl and datasalidasyactivado from the partial class and sets pdf_generado to the
 * output path. It returns true once the document is closed, or false after any exception is
 * logged.
 */
namespace GarveMex
{
    using System;
    using System.IO;
    using automlib;
    using GarveMex;
    using System.Reflection;


    using iTextSharp.text;
    using iTextSharp.text.pdf;
    using iTextSharp.text.html;


    public partial class ClassCrimpdf
    {
        //********************************************
        //inicio  AS-29.3e(I)_Inventarios
        public bool AS293eInventarios1(string[] datas, string[] heding, int tIp)
        {
            // Declared outside the try block so the catch can close the output file if anything
            // fails after the stream is opened.
            FileStream salida = null;
            try
            {
                // Works on the caller's arrays in place, so the caller sees the cleaned values
                // after the call. For example, "1,234.50" becomes "123450" and "12/05/2020"
                // becomes "12052020". A null element throws here and ends in the catch, which
                // returns false.
                for (int i = 0; i < datas.Length; i++)
                {                    
                    datas[i] = datas[i].Replace(@"\", "");
                    datas[i] = datas[i].Replace(@"/", "");
                    datas[i] = datas[i].Replace(@"-", "");
                    datas[i] = datas[i].Replace(@".", "");
                    datas[i] = datas[i].Replace(@",", "");
                }
                // Same cleanup for the header strings. The later code indexes heding directly, so
                // it needs at least 30 elements when TipoPlanilla is 1 (indexes 22–24, 28, 29) and
                // at least 38 when it is 2 (indexes 10 and 37).
                for (int i = 0; i < heding.Length; i++)
                {
                    heding[i] = heding[i].Replace(@"\", "");
                    heding[i] = heding[i].Replace(@"/", "");
                    heding[i] = heding[i].Replace(@"-", "");
                    heding[i] = heding[i].Replace(@".", "");
                    heding[i] = heding[i].Replace(@",", "");
                }
                Assembly _assembly;
                string resource;
                System.IO.Stream fsource;
                // open the reader
                _assembly = Assembly.GetExecutingAssembly();
                // The manifest resource name must match the embedded file exactly.
                // GetManifestResourceStream returns null when no resource has that name.
                resource = @"GarveMex.crim.AS-29.3e(I)_Inventarios.pdf";
                fsource = _assembly.GetManifestResourceStream(resource);
                //
                PdfReader reader = new PdfReader(fsource);
                int n = reader.NumberOfPages;

                //
                iTextSharp.text.Rectangle psize = reader.GetPageSize(2);//numer el la posision de la planilkla 
                // All coordinates below are offsets taken back from the top-right corner of
                // template page 2. The template therefore needs at least two pages, and moving a
                // field means changing these offsets, not absolute positions.
                float width = psize.Width;
                float height = psize.Height;
                //inicio de covordenadas .................
                //columnas numeros
                float x = width;
                float y = height;


                //primera columna
                Cautom trampa = new Cautom();
                float x1 = x;
                float y1 = y;
                //columna information
                float x2 = x;
                float y2 = y;
                // Vertical step between table rows. It is raised to 14.8 before the tables are
                // drawn.
                float z2 = 13;
                float h2 = y;
                //segunda clumna numeros
                float x3 = x;
                float y3 = y;
                // Horizontal distance between neighbouring boxes in the digit row.
                float z3 = 13.9f;
                string[] numerolotes = heding;

                //pdf generado
                pdf_generado = Direcion_Generar_pdf + "AnejoCrimIn293e2.pdf";

                //inicio de covordenadas .................
                //paso 1
                Document document = new Document(psize, 50, 50, 50, 50);//espasio en los bordes
                // FileMode.Create overwrites any earlier file at this path. The stream is assigned
                // inside the call so the catch can close it. The output page uses the template
                // page's size, so the offsets match the background.
                PdfWriter writer = PdfWriter.GetInstance(document, salida = new FileStream(pdf_generado, FileMode.Create));
                // The document must be open before a page can be started or content written
                // through the writer.
                document.Open();
                //paso 2
                PdfContentByte cb = writer.DirectContent;
                document.NewPage();//gregadio las 2 Lineas undido
                //paso 3
                PdfImportedPage page1 = writer.GetImportedPage(reader, 2);
                // The imported page is placed at the origin before any text is added, so the text
                // is drawn on top of the form.
                cb.AddTemplate(page1, 0, 0);


                // Arial is loaded as an embedded TrueType font with the CP1252 encoding and
                // carries all the field text. Courier is a built-in font with CP1250, not
                // embedded, and is only used for the student watermark.
                BaseFont bf = BaseFont.CreateFont("TributaLib.TributaLib.text.pdf.fonts.ARIAL.ttf", BaseFont.CP1252, true);
                BaseFont bc = BaseFont.CreateFont("Courier", BaseFont.CP1250, false);
                cb.SetFontAndSize(bf, 11);
                //
                cb.BeginText();

                // Alignment 0 is left-aligned and 2 is right-aligned in these calls. The title
                // starts 550 points left of the right edge and 10 points below the top. For
                // TipoPlanilla 2 it is a single header value.
                if (TipoPlanilla == 2)
                {
                    cb.ShowTextAligned(0, heding[37], (x - 550f), (y - 10), 0);
                }
                if (TipoPlanilla == 1)
                {
                    // For TipoPlanilla 1 the title joins four header values with two spaces
                    // between each. Any other TipoPlanilla value draws no title.
                    cb.ShowTextAligned(0, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29], (x - 550f), (y - 10), 0);
                }

                // k selects which header string is spread over the digit boxes: index 28 for type
                // 1, index 10 for type 2, and 28 for any other type.
                int k = 28;

                if (TipoPlanilla == 1)
                {
                    k = 28;
                }
                else if (TipoPlanilla == 2)
                {
                    k = 10;
                }

                //inicio del numero del registro hacia pariba
                x1 = x - 173.5f;
                // The digit row starts 173.5 points left of the right edge and 130 points below
                // the top.
                y1 = y - 130f;    //cajas negras arriba          
                //
                if (heding[k].Length > 8) { cb.ShowTextAligned(0, heding[k].Substring((heding[k].Length - 9), 1), x1, y1, 0); } x1 = x1 + z3;
                if (heding[k].Length > 7) { cb.ShowTextAligned(0, heding[k].Substring((heding[k].Length - 8), 1), x1, y1, 0); } x1 = x1 + z3;
                if (heding[k].Length > 6) { cb.ShowTextAligned(0, heding[k].Substring((heding[k].Length - 7), 1), x1, y1, 0); } x1 = x1 + z3 * 2;
                if (heding[k].Length > 5) { cb.ShowTextAligned(0, heding[k].Substring((heding[k].Length - 6), 1), x1, y1, 0); } x1 = x1 + z3;
                if (heding[k].Length > 4) { cb.ShowTextAligned(0, heding[k].Substring((heding[k].Length - 5), 1), x1, y1, 0); } x1 = x1 + z3 * 2;
                if (heding[k].Length > 3) { cb.ShowTextAligned(0, heding[k].Substring((heding[k].Length - 4), 1), x1, y1, 0); } x1 = x1 + z3;
                if (heding[k].Length > 2) { cb.ShowTextAligned(0, heding[k].Substring((heding[k].Length - 3), 1), x1, y1, 0); } x1 = x1 + z3;
                if (heding[k].Length > 1) { cb.ShowTextAligned(0, heding[k].Substring((heding[k].Length - 2), 1), x1, y1, 0); } x1 = x1 + z3;
                if (heding[k].Length > 0) { cb.ShowTextAligned(0, heding[k].Substring((heding[k].Length - 1), 1), x1, y1, 0); }
                //

                //columnas numeros
                y1 = y - 262f;//espasio arriva
                // Reference point for the loose fields above the tables: 480 points left of the
                // right edge and 262 points below the top.
                x1 = x - 480f;//espacio izquierda                        
                //


                cb.SetFontAndSize(bf, 9);

                // datas[1] is right-aligned at the reference point, and datas[2] sits 20 points
                // lower and 2 points further left.
                cb.ShowTextAligned(2, datas[1], x1, y1, 0); y1 = y1 - 20f;
                cb.ShowTextAligned(2, datas[2], x1 - 2f, y1, 0);
                //
                x1 = x1 + 52f;
                // Moves up 36 points to y-246, a row 16 points above datas[1]. Along it datas[3],
                // [4], [6] and [7] end at about x-430, x-375, x-322 and x-267.
                y1 = y1 + 36f;
                cb.ShowTextAligned(2, datas[3], x1 - 2f, y1, 0);
                //
                x1 = x1 + 53f;
                cb.ShowTextAligned(2, datas[4], x1, y1, 0);
                //
                x1 = x1 + 53f;
                cb.ShowTextAligned(2, datas[6], x1, y1, 0);
                //
                x1 = x1 + 55f;
                cb.ShowTextAligned(2, datas[7], x1, y1, 0);
                ///
                x1 = x1 + 161f;
                // Drops 48 points to y-294 for datas[8] near x-108. It then moves up 8 points so
                // datas[9] lands at x-41, y-286.
                y1 = y1 - 48f;
                cb.ShowTextAligned(2, datas[8], x1 - 2f, y1, 0); y1 = y1 + 8f;
                //
                x1 = x1 + 65f;
                cb.ShowTextAligned(2, datas[9], x1, y1, 0);


                // Back to 11 points for the tables. The loose fields above were drawn at 9.
                cb.SetFontAndSize(bf, 11);
                //Encabezado lotes del pdf
                //columna de arriba hacia bajo
                y = height - 300f;//espasio arriva
                // Shifts x to width-600. Together with the following line, the first table row
                // lies at height-375.
                x = x - 600f;//espacio izquierda
                //columnas numeros

                y = y - 75f;
                //

                float[] N_L1 = { 33f, x + 35, 94f, 60f, 54f, 57f, 53f, 38f, 53f, 54f, 80f };

                // 13 + 1.8 gives a row step of 14.8 points for both tables.
                z2 = z2 + 1.8f;

                // Each row restarts at N_L1[1] (width-565) and adds N_L1[2..10] between cells. The
                // right edges come out at width-565, -471, -411, -357, -300, -247, -209, -156,
                // -102 and -22. Changing one gap shifts every cell to its right.
                x = N_L1[1];
                // The first row takes datas[5] and then datas[10] to datas[18]. Each later row
                // takes the next ten consecutive entries.
                cb.ShowTextAligned(2, datas[5], x, y, 0); x = x + N_L1[2];
                cb.ShowTextAligned(2, datas[10], x, y, 0); x = x + N_L1[3];
                cb.ShowTextAligned(2, datas[11], x, y, 0); x = x + N_L1[4];
                cb.ShowTextAligned(2, datas[12], x, y, 0); x = x + N_L1[5];
                cb.ShowTextAligned(2, datas[13], x, y, 0); x = x + N_L1[6];
                cb.ShowTextAligned(2, datas[14], x, y, 0); x = x + N_L1[7];
                cb.ShowTextAligned(2, datas[15], x, y, 0); x = x + N_L1[8];
                cb.ShowTextAligned(2, datas[16], x, y, 0); x = x + N_L1[9];
                cb.ShowTextAligned(2, datas[17], x, y, 0); x = x + N_L1[10];
                cb.ShowTextAligned(2, datas[18], x, y, 0);
                y = y - z2;

                // Row 2 holds datas[19..28]. The pattern continues until the twelfth row, which
                // holds datas[119..128] at height-375-11×14.8 = height-537.8.
                x = N_L1[1];
                cb.ShowTextAligned(2, datas[19], x, y, 0); x = x + N_L1[2];
                cb.ShowTextAligned(2, datas[20], x, y, 0); x = x + N_L1[3];
                cb.ShowTextAligned(2, datas[21], x, y, 0); x = x + N_L1[4];
                cb.ShowTextAligned(2, datas[22], x, y, 0); x = x + N_L1[5];
                cb.ShowTextAligned(2, datas[23], x, y, 0); x = x + N_L1[6];
                cb.ShowTextAligned(2, datas[24], x, y, 0); x = x + N_L1[7];
                cb.ShowTextAligned(2, datas[25], x, y, 0); x = x + N_L1[8];
                cb.ShowTextAligned(2, datas[26], x, y, 0); x = x + N_L1[9];
                cb.ShowTextAligned(2, datas[27], x, y, 0); x = x + N_L1[10];
                cb.ShowTextAligned(2, datas[28], x, y, 0);
                y = y - z2;

                x = N_L1[1];
                cb.ShowTextAligned(2, datas[29], x, y, 0); x = x + N_L1[2];
                cb.ShowTextAligned(2, datas[30], x, y, 0); x = x + N_L1[3];
                cb.ShowTextAligned(2, datas[31], x, y, 0); x = x + N_L1[4];
                cb.ShowTextAligned(2, datas[32], x, y, 0); x = x + N_L1[5];
                cb.ShowTextAligned(2, datas[33], x, y, 0); x = x + N_L1[6];
                cb.ShowTextAligned(2, datas[34], x, y, 0); x = x + N_L1[7];
                cb.ShowTextAligned(2, datas[35], x, y, 0); x = x + N_L1[8];
                cb.ShowTextAligned(2, datas[36], x, y, 0); x = x + N_L1[9];
                cb.ShowTextAligned(2, datas[37], x, y, 0); x = x + N_L1[10];
                cb.ShowTextAligned(2, datas[38], x, y, 0);
                y = y - z2;

                x = N_L1[1];
                cb.ShowTextAligned(2, datas[39], x, y, 0); x = x + N_L1[2];
                cb.ShowTextAligned(2, datas[40], x, y, 0); x = x + N_L1[3];
                cb.ShowTextAligned(2, datas[41], x, y, 0); x = x + N_L1[4];
                cb.ShowTextAligned(2, datas[42], x, y, 0); x = x + N_L1[5];
                cb.ShowTextAligned(2, datas[43], x, y, 0); x = x + N_L1[6];
                cb.ShowTextAligned(2, datas[44], x, y, 0); x = x + N_L1[7];
                cb.ShowTextAligned(2, datas[45], x, y, 0); x = x + N_L1[8];
                cb.ShowTextAligned(2, datas[46], x, y, 0); x = x + N_L1[9];
                cb.ShowTextAligned(2, datas[47], x, y, 0); x = x + N_L1[10];
                cb.ShowTextAligned(2, datas[48], x, y, 0);
                y = y - z2;

                x = N_L1[1];
                cb.ShowTextAligned(2, datas[49], x, y, 0); x = x + N_L1[2];
                cb.ShowTextAligned(2, datas[50], x, y, 0); x = x + N_L1[3];
                cb.ShowTextAligned(2, datas[51], x, y, 0); x = x + N_L1[4];
                cb.ShowTextAligned(2, datas[52], x, y, 0); x = x + N_L1[5];
                cb.ShowTextAligned(2, datas[53], x, y, 0); x = x + N_L1[6];
                cb.ShowTextAligned(2, datas[54], x, y, 0); x = x + N_L1[7];
                cb.ShowTextAligned(2, datas[55], x, y, 0); x = x + N_L1[8];
                cb.ShowTextAligned(2, datas[56], x, y, 0); x = x + N_L1[9];
                cb.ShowTextAligned(2, datas[57], x, y, 0); x = x + N_L1[10];
                cb.ShowTextAligned(2, datas[58], x, y, 0);
                y = y - z2;

                x = N_L1[1];
                cb.ShowTextAligned(2, datas[59], x, y, 0); x = x + N_L1[2];
                cb.ShowTextAligned(2, datas[60], x, y, 0); x = x + N_L1[3];
                cb.ShowTextAligned(2, datas[61], x, y, 0); x = x + N_L1[4];
                cb.ShowTextAligned(2, datas[62], x, y, 0); x = x + N_L1[5];
                cb.ShowTextAligned(2, datas[63], x, y, 0); x = x + N_L1[6];
                cb.ShowTextAligned(2, datas[64], x, y, 0); x = x + N_L1[7];
                cb.ShowTextAligned(2, datas[65], x, y, 0); x = x + N_L1[8];
                cb.ShowTextAligned(2, datas[66], x, y, 0); x = x + N_L1[9];
                cb.ShowTextAligned(2, datas[67], x, y, 0); x = x + N_L1[10];
                cb.ShowTextAligned(2, datas[68], x, y, 0);
                y = y - z2;

                x = N_L1[1];
                cb.ShowTextAligned(2, datas[69], x, y, 0); x = x + N_L1[2];
                cb.ShowTextAligned(2, datas[70], x, y, 0); x = x + N_L1[3];
                cb.ShowTextAligned(2, datas[71], x, y, 0); x = x + N_L1[4];
                cb.ShowTextAligned(2, datas[72], x, y, 0); x = x + N_L1[5];
                cb.ShowTextAligned(2, datas[73], x, y, 0); x = x + N_L1[6];
                cb.ShowTextAligned(2, datas[74], x, y, 0); x = x + N_L1[7];
                cb.ShowTextAligned(2, datas[75], x, y, 0); x = x + N_L1[8];
                cb.ShowTextAligned(2, datas[76], x, y, 0); x = x + N_L1[9];
                cb.ShowTextAligned(2, datas[77], x, y, 0); x = x + N_L1[10];
                cb.ShowTextAligned(2, datas[78], x, y, 0);
                y = y - z2;

                x = N_L1[1];
                cb.ShowTextAligned(2, datas[79], x, y, 0); x = x + N_L1[2];
                cb.ShowTextAligned(2, datas[80], x, y, 0); x = x + N_L1[3];
                cb.ShowTextAligned(2, datas[81], x, y, 0); x = x + N_L1[4];
                cb.ShowTextAligned(2, datas[82], x, y, 0); x = x + N_L1[5];
                cb.ShowTextAligned(2, datas[83], x, y, 0); x = x + N_L1[6];
                cb.ShowTextAligned(2, datas[84], x, y, 0); x = x + N_L1[7];
                cb.ShowTextAligned(2, datas[85], x, y, 0); x = x + N_L1[8];
                cb.ShowTextAligned(2, datas[86], x, y, 0); x = x + N_L1[9];
                cb.ShowTextAligned(2, datas[87], x, y, 0); x = x + N_L1[10];
                cb.ShowTextAligned(2, datas[88], x, y, 0);
                y = y - z2;

                x = N_L1[1];
                cb.ShowTextAligned(2, datas[89], x, y, 0); x = x + N_L1[2];
                cb.ShowTextAligned(2, datas[90], x, y, 0); x = x + N_L1[3];
                cb.ShowTextAligned(2, datas[91], x, y, 0); x = x + N_L1[4];
                cb.ShowTextAligned(2, datas[92], x, y, 0); x = x + N_L1[5];
                cb.ShowTextAligned(2, datas[93], x, y, 0); x = x + N_L1[6];
                cb.ShowTextAligned(2, datas[94], x, y, 0); x = x + N_L1[7];
                cb.ShowTextAligned(2, datas[95], x, y, 0); x = x + N_L1[8];
                cb.ShowTextAligned(2, datas[96], x, y, 0); x = x + N_L1[9];
                cb.ShowTextAligned(2, datas[97], x, y, 0); x = x + N_L1[10];
                cb.ShowTextAligned(2, datas[98], x, y, 0);
                y = y - z2;

                x = N_L1[1];
                cb.ShowTextAligned(2, datas[99], x, y, 0); x = x + N_L1[2];
                cb.ShowTextAligned(2, datas[100], x, y, 0); x = x + N_L1[3];
                cb.ShowTextAligned(2, datas[101], x, y, 0); x = x + N_L1[4];
                cb.ShowTextAligned(2, datas[102], x, y, 0); x = x + N_L1[5];
                cb.ShowTextAligned(2, datas[103], x, y, 0); x = x + N_L1[6];
                cb.ShowTextAligned(2, datas[104], x, y, 0); x = x + N_L1[7];
                cb.ShowTextAligned(2, datas[105], x, y, 0); x = x + N_L1[8];
                cb.ShowTextAligned(2, datas[106], x, y, 0); x = x + N_L1[9];
                cb.ShowTextAligned(2, datas[107], x, y, 0); x = x + N_L1[10];
                cb.ShowTextAligned(2, datas[108], x, y, 0);
                y = y - z2;

                x = N_L1[1];
                cb.ShowTextAligned(2, datas[109], x, y, 0); x = x + N_L1[2];
                cb.ShowTextAligned(2, datas[110], x, y, 0); x = x + N_L1[3];
                cb.ShowTextAligned(2, datas[111], x, y, 0); x = x + N_L1[4];
                cb.ShowTextAligned(2, datas[112], x, y, 0); x = x + N_L1[5];
                cb.ShowTextAligned(2, datas[113], x, y, 0); x = x + N_L1[6];
                cb.ShowTextAligned(2, datas[114], x, y, 0); x = x + N_L1[7];
                cb.ShowTextAligned(2, datas[115], x, y, 0); x = x + N_L1[8];
                cb.ShowTextAligned(2, datas[116], x, y, 0); x = x + N_L1[9];
                cb.ShowTextAligned(2, datas[117], x, y, 0); x = x + N_L1[10];
                cb.ShowTextAligned(2, datas[118], x, y, 0);
                y = y - z2;

                x = N_L1[1];
                cb.ShowTextAligned(2, datas[119], x, y, 0); x = x + N_L1[2];
                cb.ShowTextAligned(2, datas[120], x, y, 0); x = x + N_L1[3];
                cb.ShowTextAligned(2, datas[121], x, y, 0); x = x + N_L1[4];
                cb.ShowTextAligned(2, datas[122], x, y, 0); x = x + N_L1[5];
                cb.ShowTextAligned(2, datas[123], x, y, 0); x = x + N_L1[6];
                cb.ShowTextAligned(2, datas[124], x, y, 0); x = x + N_L1[7];
                cb.ShowTextAligned(2, datas[125], x, y, 0); x = x + N_L1[8];
                cb.ShowTextAligned(2, datas[126], x, y, 0); x = x + N_L1[9];
                cb.ShowTextAligned(2, datas[127], x, y, 0); x = x + N_L1[10];
                cb.ShowTextAligned(2, datas[128], x, y, 0);
                // After twelve rows y has reached height-552.6.
                y = y - z2;
                //

                y = y - z2;

                // Together with the extra step just above, this leaves seven blank rows: 552.6 +
                // 14.8 + 88.8 puts the second table at height-656.2.
                y = y - (z2 * 6);
                //

                float[] N_L = { 0f, width - 479, 92f, 78f, 120f, 90f, 81f };

                // Each row of the second table restarts at width-479 and adds the N_L gaps, so the
                // right edges fall at width-479, -387, -309, -189, -99 and -18. Its six rows read
                // datas[129] to datas[164] in groups of six, so datas needs at least 165 entries.
                x2 = N_L[1];
                cb.ShowTextAligned(2, datas[129], x2, y, 0); x2 = x2 + N_L[2];
                cb.ShowTextAligned(2, datas[130], x2, y, 0); x2 = x2 + N_L[3];
                cb.ShowTextAligned(2, datas[131], x2, y, 0); x2 = x2 + N_L[4];
                cb.ShowTextAligned(2, datas[132], x2, y, 0); x2 = x2 + N_L[5];
                cb.ShowTextAligned(2, datas[133], x2, y, 0); x2 = x2 + N_L[6];
                cb.ShowTextAligned(2, datas[134], x2, y, 0);
                // Each row step is again 14.8 points, so the sixth row sits at height-730.2.
                y = y - z2;

                x2 = N_L[1];
                cb.ShowTextAligned(2, datas[135], x2, y, 0); x2 = x2 + N_L[2];
                cb.ShowTextAligned(2, datas[136], x2, y, 0); x2 = x2 + N_L[3];
                cb.ShowTextAligned(2, datas[137], x2, y, 0); x2 = x2 + N_L[4];
                cb.ShowTextAligned(2, datas[138], x2, y, 0); x2 = x2 + N_L[5];
                cb.ShowTextAligned(2, datas[139], x2, y, 0); x2 = x2 + N_L[6];
                cb.ShowTextAligned(2, datas[140], x2, y, 0);
                y = y - z2;

                x2 = N_L[1];
                cb.ShowTextAligned(2, datas[141], x2, y, 0); x2 = x2 + N_L[2];
                cb.ShowTextAligned(2, datas[142], x2, y, 0); x2 = x2 + N_L[3];
                cb.ShowTextAligned(2, datas[143], x2, y, 0); x2 = x2 + N_L[4];
                cb.ShowTextAligned(2, datas[144], x2, y, 0); x2 = x2 + N_L[5];
                cb.ShowTextAligned(2, datas[145], x2, y, 0); x2 = x2 + N_L[6];
                cb.ShowTextAligned(2, datas[146], x2, y, 0);
                y = y - z2;

                x2 = N_L[1];
                cb.ShowTextAligned(2, datas[147], x2, y, 0); x2 = x2 + N_L[2];
                cb.ShowTextAligned(2, datas[148], x2, y, 0); x2 = x2 + N_L[3];
                cb.ShowTextAligned(2, datas[149], x2, y, 0); x2 = x2 + N_L[4];
                cb.ShowTextAligned(2, datas[150], x2, y, 0); x2 = x2 + N_L[5];
                cb.ShowTextAligned(2, datas[151], x2, y, 0); x2 = x2 + N_L[6];
                cb.ShowTextAligned(2, datas[152], x2, y, 0);
                y = y - z2;

                x2 = N_L[1];
                cb.ShowTextAligned(2, datas[153], x2, y, 0); x2 = x2 + N_L[2];
                cb.ShowTextAligned(2, datas[154], x2, y, 0); x2 = x2 + N_L[3];
                cb.ShowTextAligned(2, datas[155], x2, y, 0); x2 = x2 + N_L[4];
                cb.ShowTextAligned(2, datas[156], x2, y, 0); x2 = x2 + N_L[5];
                cb.ShowTextAligned(2, datas[157], x2, y, 0); x2 = x2 + N_L[6];
                cb.ShowTextAligned(2, datas[158], x2, y, 0);
                y = y - z2;

                x2 = N_L[1];
                cb.ShowTextAligned(2, datas[159], x2, y, 0); x2 = x2 + N_L[2];
                cb.ShowTextAligned(2, datas[160], x2, y, 0); x2 = x2 + N_L[3];
                cb.ShowTextAligned(2, datas[161], x2, y, 0); x2 = x2 + N_L[4];
                cb.ShowTextAligned(2, datas[162], x2, y, 0); x2 = x2 + N_L[5];
                cb.ShowTextAligned(2, datas[163], x2, y, 0); x2 = x2 + N_L[6];
                cb.ShowTextAligned(2, datas[164], x2, y, 0);
                y = y - z2;


                //columnas  inferiores
                //columnas de izquierda hacia derecha

                cb.SetFontAndSize(bf, 6);
                // The Company value from a new Cautom instance is printed in 6-point text,
                // left-aligned at width-350 and 50 points above the bottom edge. height - height +
                // 50 is simply 50.
                cb.ShowTextAligned(0, trampa.Company, width - 350, height - height + 50, 0);




                // The main text block must be closed before each watermark opens its own
                // BeginText/EndText pair.
                cb.EndText();

                if (Vercionestudiantyl)
                {
                    datasalidasyactivado = true;

                    cb.SetFontAndSize(bc, 17);
                    cb.BeginText();
                    // Both watermark lines are right-aligned at height-52 with a 90° rotation, so
                    // they run up the page at width-420 and width-220.
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", (width - 420), height - 52, 90);

                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", (width - 220), height - 52, 90);
                    cb.EndText();

                }

                // When datasalidasyactivado is still false, a 170-point "VOID" is stamped
                // right-aligned at width-20 and height-252, across the middle of the form.
                if (!datasalidasyactivado)
                {
                    cb.SetFontAndSize(bf, 170);
                    cb.BeginText();
                    cb.ShowTextAligned(2, "VOID", width - 20, height - 252, 0);
                    cb.EndText();
                }

                // Closing the document writes the finished PDF, so the file is complete only after
                // this call. A failure anywhere before it leads to the catch, not to a true
                // result.
                document.Close();
                return true;

            }
            catch (Exception ex)
            {
                // The error text is passed to Cautom.trampa with code 1. The output stream is
                // closed if it was opened, so a partly written file can remain at pdf_generado.
                // Callers only learn of the failure through the false return.
                Cautom trampa = new Cautom();
                trampa.trampa(1, ".errror " + ex.Message);
                if (salida != null) salida.Close();
                return false;
            }
        }

    }

}
