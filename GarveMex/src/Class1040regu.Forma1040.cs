/*
 * Fills PDF tax-form templates embedded in the assembly by stamping text and "X" marks at fixed
 * point coordinates over each imported page, using iTextSharp. Each public method follows the same
 * path: read a template from a manifest resource, open a Document sized like its first page, write
 * to a file under Direcion_Generar_pdf while recording that path in pdf_generado, and then, for
 * each wanted page, import it, lay it at the origin and draw the caller's strings inside a
 * BeginText/EndText block before closing the document. Callers pass string arrays whose fixed
 * indices map to fixed positions, and numeric entries are rewritten in place as they are
 * formatted, so a caller that reuses an array sees the formatted text. The class-level flags
 * Vercionestudiantyl and datasalidasyactivado decide whether a rotated banner or a large "VOID"
 * stamp is drawn, in every method except c1040regu. Each method returns true after Close and false
 * after any exception, which it reports through Cautom.trampa.
 */
using System;
using System.Windows.Forms;
using automlib;
using iTextSharp.text.pdf;
using iTextSharp.text;
using Garmebex;

namespace GarveMex
{
    partial class Class1040regu
    {
        
        /// <summary>
        /// Does no setup of its own. Each form method builds its own reader, writer, fonts and
        /// helper objects per call, so one instance can produce several forms in turn and only the
        /// class-level flags and output fields carry over between calls.
        /// </summary>
        public Class1040regu()
        {
        }
        
        /// <summary>
        /// Builds the two-page form from the 10408 template. pagi[1] selects the first page and
        /// pagi[2] the second; pagi[0] is not read. datas holds field text and amounts by index,
        /// datas2 holds "1" for each box to mark, and heding holds header values. datas and the
        /// heding[46] entry are modified in place. The method returns true once the document is
        /// closed, and false when any exception occurs, including an index past the end of a
        /// shorter array.
        /// </summary>
        public bool  c1040regu(string[] datas, string[] datas2, string[] heding, int tIp,bool[] pagi)
        {
            try
            {
            // The template is read from an embedded resource. GetManifestResourceStream returns
            // null when no resource has exactly this name, PdfReader then fails, and the catch
            // block returns false.
            System.Reflection.Assembly asembl = System.Reflection.Assembly.GetExecutingAssembly();
            string pach = "GarveMex.fed.10408.pdf";
            System.IO.Stream filein = asembl.GetManifestResourceStream(pach);
            PdfReader reader = new PdfReader(filein);
            //Busca las paginas originales
            int  n = reader.NumberOfPages;
            //Busca el tamño de la hojas
            Rectangle psize = reader.GetPageSize(1);
            // paginal and paginaa hold the page width and height in points. x, y, x2 and y2 start
            // at these values but are set again before they are drawn with.
            float ancho = psize.Width;
            float alto = psize.Height;
            //
            float paginal = ancho;
            float paginaa = alto;
            // Both helpers are created fresh for each call. libs does the amount formatting and
            // reads the setup record, and dat supplies the SetupyConfig value used near the end of
            // page 2.
            Cautom libs = new Cautom();
            Clasedata dat = new Clasedata();
            // pt is the row pitch in points used to step down the form, so each aa -= pt moves one
            // printed line: 445 becomes 432.9, then 420.8. x/y mostly place check marks, x2/y2
            // place header text, and z/aa place amounts.
            float x = paginal, y = paginaa, x2 = paginal, y2 = paginaa, pt = 12.1f;
            float z, aa;
            // The 50-point margins only matter for flowed content. All drawing here goes through
            // DirectContent at absolute coordinates, measured in points from the bottom-left
            // corner of the page.
            Document document = new Document(psize, 50, 50, 50, 50);
            // The file name is fixed, so each call replaces any earlier 1040.pdf in
            // Direcion_Generar_pdf. pdf_generado is set before writing starts and keeps this path
            // even if generation fails later.
            pdf_generado = Direcion_Generar_pdf + "1040.pdf";
            // FileMode.Create creates the file, or truncates an existing one, before anything is
            // written to it.
            PdfWriter writer = PdfWriter.GetInstance(document, new System.IO.FileStream(pdf_generado, System.IO.FileMode.Create));
            // Open has to come before NewPage and before anything is drawn through DirectContent.
            document.Open();
            PdfContentByte cb = writer.DirectContent;
            // A single non-embedded Helvetica Bold in code page 1252 serves all text on this form.
            // Only its size changes between fields: 9, 6, 7, 8 and 10 points.
            BaseFont bfT = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, BaseFont.NOT_EMBEDDED);
           
           //Comienza a poner datos en el fomulario  
        
            if (pagi[1])
            {
                // Calling NewPage before AddTemplate makes the imported page the background of a
                // fresh output page. The page number passed to GetImportedPage counts from 1.
                document.NewPage();
                PdfImportedPage page = writer.GetImportedPage(reader, 1);
                // Placing the template at 0,0 lines it up exactly with the output page, which is
                // what makes the hard-coded coordinates below land in the printed boxes.
                cb.AddTemplate(page, 0, 0);
                cb.SetFontAndSize(bfT, 9);
                // Every ShowTextAligned call on this page sits between this BeginText and the
                // EndText at the end of the block. Alignment 0 anchors text by its left edge and 2
                // by its right edge, so amounts drawn with 2 end exactly at their column edge
                // whatever their length.
                cb.BeginText();
                x2 = 121f;
                y2 = 700f;
                // First header line at y 700: heding[24] and heding[23] at x 121, heding[22] at x
                // 296, and the regrouped number at x 485.
                cb.ShowTextAligned(0, heding[24] + "  " + heding[23], x2, y2, 0);
                cb.ShowTextAligned(0, heding[22], x2 + 175, y2, 0);
                // ss is a separate local, so heding[28] keeps its original form; page 2 prints it
                // unformatted. Only values longer than nine characters are regrouped: hyphens are
                // removed and three spaces go in at positions 3 and 8, so 123-45-6789 becomes
                // 123456789, then 123   456789, then 123   45   6789. When fewer than five
                // characters remain after the hyphens are removed, Insert throws and the method
                // returns false.
                string ss = heding[28];
                if (ss.Length > 9)
                {
                    ss = ss.Replace("-", "");
                    ss = ss.Insert(3, "   ");
                    ss = ss.Insert(8, "   ");

                }

                cb.ShowTextAligned(0, ss, x2 + 364, y2, 0);
                y2 -= 24;
                if (datas2[2] == "1")
                {
                    cb.ShowTextAligned(0, heding[43] + "  " + heding[59], x2, y2, 0);
                    cb.ShowTextAligned(0, heding[44], x2 + 175, y2, 0);

                }
                // The number on this line prints when either datas2[2] or datas2[3] is "1", even
                // when the names beside it were skipped.
                if (datas2[2] == "1" || datas2[3] == "1")
                {
                    // Unlike heding[28], this value keeps its hyphens and gets two spaces at
                    // positions 3 and 9, so 123-45-6789 becomes 123  -45-  6789. The result is
                    // written back into heding[46], so a second call with the same array inserts
                    // the spaces again.
                    if (heding[46].Length > 9)
                    {

                        heding[46] = heding[46].Insert(3, "  ");
                        heding[46] = heding[46].Insert(9, "  ");
                    }
                    cb.ShowTextAligned(0, heding[46], x2 + 364, y2, 0);

                }
                // simarcra lists the heding indices for the two address lines below. Entries 0 and
                // 1 form the first line, and entries 2 to 5 the second, where the last two are
                // joined by a hyphen. ESTimadaFed prints the same indices directly.
                int[] simarcra = new int[6] { 4, 5, 76, 74, 6, 83 };
                cb.SetFontAndSize(bfT, 6);

                // The address lines use the 6-point size set above. y2 drops 22 and then 25 points
                // from 676, giving 654 and 629.
                y2 = y2 - 22;
                cb.ShowTextAligned(0, heding[simarcra[0]] + " " + heding[simarcra[1]], x2, y2, 0);

                y2 = y2 - 25;
                cb.ShowTextAligned(0, heding[simarcra[2]] + "  " + heding[simarcra[3]] + "  " + heding[simarcra[4]] + "-" + heding[simarcra[5]], x2, y2, 0);

                //***********   PARTE 1 *********//

                x = 134f; y = 600f;



                // Check marks go back to 9 points. A box is marked only when its datas2 entry is
                // exactly the string "1", so null, "0" or any other text leaves it blank.
                cb.SetFontAndSize(bfT, 9);
                // The first column of three boxes sits at x 134 and steps down 12.5 and then 12
                // points, giving y 600, 587.5 and 575.5.
                if (datas2[1] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x, y, 0);
                }
                y -= 12.5f;
                if (datas2[2] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x, y, 0);
                }
                
                //UNA X

                y -= 12f;

                aa = y - 11;
                // When datas2[3] is "1", the box is marked and the second person's names and
                // heding[44] are printed in 6-point type 10 points below it, starting at x 231.
                // The size then returns to 9 points for the boxes that follow.
                if (datas2[3] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x, y, 0);
                    cb.SetFontAndSize(bfT, 6);
                    cb.ShowTextAligned(0, heding[43] + "  " + heding[59] + " " + heding[44], x2 + 110f, y - 10, 0);
                    cb.SetFontAndSize(bfT, 9);

                }
                

                // Resetting y to 600 starts a second column of boxes at x 366, level with the
                // first one.
                y = 600;
                x = 366;
                // When datas2[4] is "1", datas[26] is printed raw in 7-point type at x 476, y 576,
                // beside the box. The amount run in part 2 skips index 26.
                if (datas2[4] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x, y, 0);


                    cb.SetFontAndSize(bfT, 7);
                    cb.ShowTextAligned(0, datas[26], x + 110f, y - 24, 0);
                    cb.SetFontAndSize(bfT, 9);
                }


                // The next box sits 35 points lower, at y 565.
                y -= 35;
                if (datas2[5] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x, y, 0);
                }


                //numeros 
                int cd = 0;
                y = 551; x = 143;
                if (datas2[6] == "1")//checks
                {
                    cd++;
                    cb.ShowTextAligned(0, "X", x, y, 0);
                }
                y -= 10;
                if (datas2[7] == "1")//checks
                {
                    cd++;
                    cb.ShowTextAligned(0, "X", x, y, 0);
                }
               
                // The count goes at x 553 on the row of the first box: y is 541 here after the
                // step down, so y + 11 gives 552. Concatenating with "" turns the int into text.
                cb.ShowTextAligned(0, "" + cd, x + 410, y + 11, 0);

                // The table starts at x 143, y 505 and has four rows 12 points apart, at 505, 493,
                // 481 and 469. Each row prints two name fields, a number regrouped as below at x
                // 293, another field at x 393, and an X at x 453 when the matching datas2 entry
                // from 8 to 11 is "1".
                z = 143;
                aa = 505;

                cb.ShowTextAligned(0, datas[1] + " " + datas[2], z, aa, 0);
                int ii = 3;
                // Hyphens are removed first. Only when more than eight characters remain, four
                // spaces go in at 3 and five at 9: 123456789 becomes 123    456789, then 123    45
                // 6789. The result replaces the entry in the caller's array, and a null entry
                // throws so the method returns false. The blocks for indices 7, 11 and 15 repeat
                // this step.
                datas[ii] = datas[ii].Replace("-", "");
                if (datas[ii].Length > 8)
                {
                    datas[ii] = datas[ii].Insert(3, "    ");
                    datas[ii] = datas[ii].Insert(9, "     ");

                }
                cb.ShowTextAligned(0, datas[ii], z + 150f, aa, 0);
                cb.ShowTextAligned(0, datas[4], z + 250, aa, 0);

                if (datas2[8] == "1")//checks
                { cb.ShowTextAligned(0, "X", z + 310, aa, 0); }
                aa -= 12;
                cb.ShowTextAligned(0, datas[5] + " " + datas[6], z, aa, 0);
                ii = 7;
                datas[ii] = datas[ii].Replace("-", "");
                if (datas[ii].Length > 8)
                {
                    datas[ii] = datas[ii].Insert(3, "    ");
                    datas[ii] = datas[ii].Insert(9, "     ");

                }
                cb.ShowTextAligned(0, datas[ii], z + 150f, aa, 0);
                cb.ShowTextAligned(0, datas[8], z + 250, aa, 0);

                if (datas2[9] == "1")//checks
                { cb.ShowTextAligned(0, "X", z + 310, aa, 0); }
                aa -= 12;
                cb.ShowTextAligned(0, datas[9] + " " + datas[10], z, aa, 0);
                ii = 11;
                datas[ii] = datas[ii].Replace("-", "");
                if (datas[ii].Length > 8)
                {
                    datas[ii] = datas[ii].Insert(3, "    ");
                    datas[ii] = datas[ii].Insert(9, "     ");

                }
                cb.ShowTextAligned(0, datas[ii], z + 150f, aa, 0);
                cb.ShowTextAligned(0, datas[12], z + 250, aa, 0);

                if (datas2[10] == "1")//checks
                { cb.ShowTextAligned(0, "X", z + 310, aa, 0); }
                aa -= 12;
                cb.ShowTextAligned(0, datas[13] + " " + datas[14], z, aa, 0);
                ii = 15;
                datas[ii] = datas[ii].Replace("-", "");
                if (datas[ii].Length > 8)
                {
                    datas[ii] = datas[ii].Insert(3, "    ");
                    datas[ii] = datas[ii].Insert(9, "     ");

                }
                cb.ShowTextAligned(0, datas[ii], z + 150f, aa, 0);
                cb.ShowTextAligned(0, datas[16], z + 250, aa, 0);

                if (datas2[11] == "1")//checks
                { cb.ShowTextAligned(0, "X", z + 310, aa, 0); }
                // datas[17] is printed as given, with no number formatting, right-aligned to end
                // at x 563 on y 461, below the table.
                aa = 461;
                cb.ShowTextAligned(2, datas[17], z + 420, aa, 0);
                //PARTE 2

                z = 564.5f;
                aa = 445;
                ii = 18;
                // Each amount goes through libs.FormatNumeroComayCent with the argument 5. Every
                // period in the result then becomes two spaces, and the new text is stored back
                // into datas before it is drawn. The same three steps repeat for each amount index
                // below.
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z, aa, 0);
                aa -= pt; ii = 19;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z, aa, 0);
                aa -= pt; ii = 20;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z-108, aa, 0);
                aa -= pt; ii = 21;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z, aa, 0);
                aa -= pt; ii = 22;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z - 108, aa, 0);
                aa -= pt; ii = 23;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z, aa, 0);
                aa -= pt; ii = 24;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z, aa, 0);
                aa -= pt; ii = 25;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z, aa, 0);
                // The index jumps from 25 to 27 while aa still moves down one row.
                aa -= pt; ii = 27;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z, aa, 0);
                // When datas2[12] is "1", an X is drawn at x 453.5, 111 points left of the column
                // edge and 2 points below the row of index 27.
                if (datas2[12] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", z - 111, aa - 2, 0);
                   
                }
                aa -= pt; ii = 28;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z, aa, 0);
                // Indices 29 and 30 share one row, with no aa step between them: 29 ends at x
                // 333.5 and 30 at the main edge. Pairs 31/32 and 36/37 follow the same pattern.
                aa -= pt; ii = 29;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z -231, aa, 0);
                ii = 30;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z, aa, 0);

                aa -= pt; ii = 31;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z-231, aa, 0);
                ii = 32;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z, aa, 0);
                aa -= pt; ii = 33;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z, aa, 0);
                aa -= pt; ii = 34;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z, aa, 0);
                aa -= pt; ii = 35;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z, aa, 0);
                aa -= pt; ii = 36;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z-231, aa, 0);
                ii = 37;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z, aa, 0);
                aa -= pt; ii = 38;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z, aa, 0);
                aa -= pt; ii = 39;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z, aa, 0);

                // The run continues at index 43, in the inner column that ends at 456.5.
                aa -= pt; ii = 43;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z - 108, aa, 0);
                // Stepping by two pitches leaves one form line empty between index 43 and index
                // 44.
                aa -= pt * 2; ii = 44;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z - 108, aa, 0);
                aa -= pt; ii = 45;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z - 108, aa, 0);
                aa -= pt; ii = 46;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z - 108, aa, 0);
                aa -= pt; ii = 47;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z - 108, aa, 0);
                aa -= pt; ii = 48;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z - 108, aa, 0);
                aa -= pt; ii = 49;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z-108, aa, 0);
                aa -= pt; ii = 50;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z - 108, aa, 0);
                // datas[52] does not go through the number formatter; only its hyphens become
                // three spaces. It ends at x 335.5, on the same row as datas[51].
                aa -= pt; ii = 52;
                datas[ii] = datas[ii].Replace("-", "   ");
                cb.ShowTextAligned(2, datas[ii], z - 229, aa, 0);
                ii = 51;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z - 108, aa, 0);
                aa -= pt; ii = 53;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z - 108, aa, 0);

                aa -= pt; ii = 54;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z - 108, aa, 0);
                aa -= pt; ii = 55;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z - 108, aa, 0);
                aa -= pt; ii = 56;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z - 108, aa, 0);
                aa -= pt; ii = 57;
                // The last two amounts go back to the main column at x 564.5.
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z, aa, 0);
                aa -= pt; ii = 58;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z, aa, 0);
                // Closes the page-1 text block before a second page can begin.
                cb.EndText();
               
            }
            // Page 2 is built independently of page 1. With only pagi[2] set, the output has a
            // single page made from template page 2.
            if (pagi[2])
            {
                document.NewPage();
                PdfImportedPage page = writer.GetImportedPage(reader, 2);
                cb.AddTemplate(page, 0, 0);
                // Page 2 uses 8-point text by default, and its column edges are again measured
                // from z at 564.5.
                cb.SetFontAndSize(bfT, 8);
                cb.BeginText();
                z = 564.5f;
                aa = 732;


                // heding[24] and the unformatted heding[28] are printed together at x 364.5, y
                // 747, which is 15 points above the first amount row.
                cb.ShowTextAligned(0, heding[24] + "  " + heding[28], z - 200f, aa + 15, 0);//ssn

                int ii = 59;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z, aa, 0);//104

                // A 1.1-pitch step moves aa from 732 to about 718.7. The boxes that follow use
                // their own x/y pair, starting at y 720.
                aa -= pt * 1.1f;
                x = 162f; y = 720;
                // Two rows of two boxes: datas2[13] and [14] at x 162 and 337 on y 720, then
                // datas2[15] and [16] at the same x on y 707.9.
                if (datas2[13] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x, y, 0);
                }
                if (datas2[14] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x + 175, y, 0);
                }
                y -= pt;
                if (datas2[15] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x, y, 0);
                }
                if (datas2[16] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x + 175, y, 0);
                }
                // x moves to 457, so datas[60] ends there, 2 points above the second box row.
                // datas2[17] and [18] then mark boxes at x 460, on y 696.9 and 684.9.
                x += 295;
                cb.ShowTextAligned(2, datas[60],  x, y + 2, 0);//62
                y -= 11;
                if (datas2[17] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x + 3, y, 0);
                }
                y -= 12;
                if (datas2[18] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x + 3, y, 0);
                }

                // aa skips 3.9 pitches, about 47.2 points, and reaches the next amount row near y
                // 671.5.
                aa -= pt * 3.9f;
                ii = 62;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z, aa, 0);//64
                aa -= pt * 1;
                ii = 63;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z, aa, 0);//65
                // Here aa steps 1.9 pitches, about 23 points, before index 64, instead of the
                // usual one pitch.
                aa -= pt * 1.9f;
                ii = 64;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z, aa, 0);//66
                aa -= pt * 1;
                                
                ii = 65;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z, aa, 0);//68

                aa -= pt * 1;

                ii = 66;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z, aa, 0);//68


                // datas2[19] and [20] mark boxes at x 307 and 395 on the fixed line y 612,
                // whatever the running aa is.
                x = 307f; y = 612;
                if (datas2[19] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x, y, 0);
                }
                if (datas2[20] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x + 88, y, 0);
                }
                
                aa -= pt * 1;
                ii = 67;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z, aa, 0);//70
                aa -= pt * 1;
                ii = 68;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z, aa, 0);//71
                aa -= pt * 1;
                ii = 69;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                // Indices 69 to 76 are right-aligned in the inner column, which ends at x 454.5.
                cb.ShowTextAligned(2, datas[ii], z - 110, aa, 0);//72
                aa -= pt * 1;
                ii = 70;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z - 110, aa, 0);//73
                aa -= pt * 1;
                ii = 71;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z - 110, aa, 0);//74
                aa -= pt * 1;

                ii = 72;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z - 110, aa, 0);//74
                
                aa -= pt * 1;
                ii = 73;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z - 110, aa, 0);
                aa -= pt * 1;
                ii = 74;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z - 110, aa, 0);
                aa -= pt * 1;
                ii = 75;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z - 110, aa, 0);//79
                // Three boxes 51 points apart, at x 206, 257 and 308, lie on the row of datas[75],
                // drawn 1 point below the amount's baseline.
                x = 206; y = aa;
                if (datas2[21] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x, y - 1, 0);
                }
                x += 51;
                if (datas2[22] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x, y - 1, 0);
                }
                x += 51;
                if (datas2[23] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x, y - 1, 0);
                }

                aa -= pt * 1;
                ii = 76;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z - 110, aa, 0);//80
                // On the row of datas[76], boxes sit 43 points apart at x 221, 264 and 307. When
                // the third box is checked, datas[40] is also printed, ending at x 342.
                x = 221; y = aa;
                if (datas2[24] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x, y - 1, 0);
                }
                x += 43;
                if (datas2[25] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x, y - 1, 0);
                }
                x += 43;
                if (datas2[26] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x, y - 1, 0);
                    cb.ShowTextAligned(2, datas[40], x + 35, y, 0);
                }
                aa -= pt * 1;
                ii = 77;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z, aa, 0);//81
                aa -= pt * 1;
                ii = 78;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z, aa, 0);//82
                aa -= pt * 1;
                ii = 79;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z, aa, 0);//83
                aa -= pt * 1;
                ii = 80;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z, aa, 0);//84
                // Two boxes at x 351 and 402 lie on the row of datas[80].
                x = 351; y = aa;
                if (datas2[27] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x, y - 1, 0);
                }
                x += 51;
                if (datas2[28] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x, y - 1, 0);
                }
                aa -= pt * 1;
                ii = 81;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z, aa, 0);//85
                aa -= pt * 1;
                ii = 82;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z, aa, 0);//86
                // Two boxes at x 199 and 279 lie on the row of datas[82].
                x = 199; y = aa;
                if (datas2[29] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x, y - 1, 0);
                }
                x += 80;
                if (datas2[30] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x, y - 1, 0);
                }
                
                aa -= pt * 1;
                ii = 83;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z, aa, 0);//87
                // A step of 0.951 pitches, about 11.5 points, comes before index 84 instead of a
                // full pitch.
                aa -= pt * 0.951f; 
                ii = 84;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z-110, aa, 0);//88
                aa -= pt * 1;
                ii = 85;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z - 110, aa, 0);//89
                aa -= pt * 1;
                ii = 86;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z - 110, aa, 0);//90
                aa -= pt * 1;
                ii = 87;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                // datas[87] ends at x 345.5, 219 points left of the column edge, which is further
                // left than the other inner amounts.
                cb.ShowTextAligned(2, datas[ii], z - 219, aa, 0);//91
                aa -= pt * 1; ii = 88;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z-110, aa, 0);//92
                aa -= pt * 1; ii = 89;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z-110, aa, 0);//93
                aa -= pt * 1;
                ii = 90;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z - 110, aa, 0);//94
                aa -= pt * 1; ii = 91;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z-110, aa, 0);//95
                // Four boxes on the row of datas[91], at x 198, 242, 287 and 328.
                x = 198; y = aa;
                if (datas2[31] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x, y - 1, 0);
                }
                x += 44;
                if (datas2[32] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x, y - 1, 0);
                }
                x += 45;
                if (datas2[33] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x, y - 1, 0);
                }
                x += 41;
                if (datas2[34] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x, y - 1, 0);
                }

                aa -= pt * 1; ii = 92;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z - 110, aa, 0);//96
                aa -= pt * 1; ii = 93;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z-110, aa, 0);//97
                aa -= pt * 1; ii = 94;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z, aa, 0);//98
                aa -= pt * 1; ii = 95;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z, aa, 0);//99
                aa -= pt * 1; ii = 96;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z, aa, 0);//100

                // A single box at x 444 lies on the row of datas[96].
                x = 444; y = aa;
                if (datas2[35] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x, y - 1, 0);
                }
                y -= pt * 5; ii = 97;
                // aa drops 13 points to the first digit-box line. z restarts at 196, with lt =
                // 14.5 points between boxes, in 10-point type.
                aa -= 13;
                z = 196;
                float lt = 14.5f;
                cb.SetFontAndSize(bfT, 10);
                // datas[97] is spread one character per box across nine boxes, justified to the
                // right. Box k shows the character at Length - 9 + k and is drawn only when Length
                // > 8 - k. For 12345, the first four boxes stay empty and the digits 1 to 5 land
                // at x 254 to 312. A longer string shows only its last nine characters, and an
                // empty one draws nothing.
                if (datas[ii].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ii].Substring((datas[ii].Length - 9), 1), z, aa, 0);
                }
                z += lt;
                if (datas[ii].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ii].Substring((datas[ii].Length - 8), 1), z, aa, 0);
                }
                z += lt;
                if (datas[ii].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ii].Substring((datas[ii].Length - 7), 1), z, aa, 0);
                }
                z += lt;
                if (datas[ii].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ii].Substring((datas[ii].Length - 6), 1), z, aa, 0);
                }
                z += lt;
                if (datas[ii].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ii].Substring((datas[ii].Length - 5), 1), z, aa, 0);
                }
                z += lt;
                if (datas[ii].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ii].Substring((datas[ii].Length - 4), 1), z, aa, 0);
                }
                z += lt;
                if (datas[ii].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ii].Substring((datas[ii].Length - 3), 1), z, aa, 0);
                }
                z += lt;
                if (datas[ii].Length > 1)
                {
                    cb.ShowTextAligned(0,datas[ii].Substring((datas[ii].Length - 2), 1), z, aa, 0);
                }
                z += lt;
                if (datas[ii].Length > 0)
                {
                    cb.ShowTextAligned(0,datas[ii].Substring((datas[ii].Length - 1), 1), z, aa, 0);
                }
               // Back to 8 points. The boxes for datas2[36] and [37] are at x 365 and 415 on the
               // digit-box line, raised by 1 and 1.5 points.
               cb.SetFontAndSize(bfT, 8);
                x = 365; y = aa;
                if (datas2[36] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x, y + 1, 0);
                }
                x += 50;
                if (datas2[37] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x, y + 1.5f, 0);
                }

                // A 1.1-pitch step moves to the next digit-box line, and z restarts at 196.
                aa -= pt * 1.1f;

                z = 196;
                ii = 99;
                cb.SetFontAndSize(bfT, 10);
                // datas[99] uses the same right-justified scheme over seventeen boxes, from x 196
                // to 428. Box k shows the character at Length - 17 + k when Length > 16 - k, so a
                // longer string loses its leading characters and a 10-character one leaves the
                // first seven boxes empty.
                if (datas[ii].Length > 16)
                {
                    cb.ShowTextAligned(0, datas[ii].Substring((datas[ii].Length - 17), 1), z, aa, 0);
                }
                z += lt;
                if (datas[ii].Length > 15)
                {
                    cb.ShowTextAligned(0, datas[ii].Substring((datas[ii].Length - 16), 1), z, aa, 0);
                }
                z += lt;
                if (datas[ii].Length > 14)
                {
                    cb.ShowTextAligned(0, datas[ii].Substring((datas[ii].Length - 15), 1), z, aa, 0);
                }
                z += lt;
                if (datas[ii].Length > 13)
                {
                    cb.ShowTextAligned(0, datas[ii].Substring((datas[ii].Length - 14), 1), z, aa, 0);
                }
                z += lt;
                if (datas[ii].Length > 12)
                {
                    cb.ShowTextAligned(0, datas[ii].Substring((datas[ii].Length - 13), 1), z, aa, 0);
                }
                z += lt;
                if (datas[ii].Length > 11)
                {
                    cb.ShowTextAligned(0, datas[ii].Substring((datas[ii].Length - 12), 1), z, aa, 0);
                }
                z += lt;
                if (datas[ii].Length > 10)
                {
                    cb.ShowTextAligned(0, datas[ii].Substring((datas[ii].Length - 11), 1), z, aa, 0);
                }
                z += lt;
                if (datas[ii].Length > 9)
                {
                    cb.ShowTextAligned(0, datas[ii].Substring((datas[ii].Length - 10), 1), z, aa, 0);
                }
                z += lt;
                if (datas[ii].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[ii].Substring((datas[ii].Length - 9), 1), z, aa, 0);
                }
                z += lt;
                if (datas[ii].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[ii].Substring((datas[ii].Length - 8), 1), z, aa, 0);
                }
                z += lt;
                if (datas[ii].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[ii].Substring((datas[ii].Length - 7), 1), z, aa, 0);
                }
                z += lt;
                if (datas[ii].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[ii].Substring((datas[ii].Length - 6), 1), z, aa, 0);
                }
                z += lt;
                if (datas[ii].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ii].Substring((datas[ii].Length - 5), 1), z, aa, 0);
                }
                z += lt;
                if (datas[ii].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ii].Substring((datas[ii].Length - 4), 1), z, aa, 0);
                }
                z += lt;
                if (datas[ii].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ii].Substring((datas[ii].Length - 3), 1), z, aa, 0);
                }
                z += lt;
                if (datas[ii].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ii].Substring((datas[ii].Length - 2), 1), z, aa, 0);
                }
                z += lt;
                if (datas[ii].Length > 0)
                {
                    cb.ShowTextAligned(0, datas[ii].Substring((datas[ii].Length - 1), 1), z, aa, 0);
                }

               // z goes back to the amount column edge at 564.5 for the remaining amounts.
               cb.SetFontAndSize(bfT, 8);
                z = 564.5f;
                aa -= pt * 1;
                ii = 98;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z-110, aa, 0);//106
                 // Index 100 sits only 0.71 pitches, about 8.6 points, below index 98.
                 aa -= pt *0.71f;
                 ii = 100;
                 datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                 datas[ii] = datas[ii].Replace(".", "  ");
                 cb.ShowTextAligned(2, datas[ii], z, aa, 0);//107
                 aa -= pt *1;
                ii = 101;
                datas[ii] = libs.FormatNumeroComayCent(datas[ii], 5);
                datas[ii] = datas[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, datas[ii], z-110, aa, 0);//108
                aa -= pt * 1;
                // Exactly one of these two boxes is always marked: the one at x 430 when
                // datas2[38] is "1", otherwise the one at x 554, so any other value, null
                // included, marks the second.
                x = 430; y = aa;
                if (datas2[38] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x, y, 0);
                }
                else
                {
                    cb.ShowTextAligned(0, "X", x + 124, y, 0);
                }
                // The next line sits 1.9 pitches lower. datas[102] starts at x 160, and
                // datas[103], with its hyphens turned into two spaces, starts at x 330.
                aa -= pt*1.9f; ii = 102;
                z = 160;
                cb.ShowTextAligned(0,  datas[ii] , z, aa, 0);
                z += 170; ii = 103;
                cb.ShowTextAligned(0, datas[ii].Replace("-", "  "), z, aa, 0);
                // z reaches 508 (160 + 170 + 178). There, five 14.5-point boxes, reaching x 566,
                // hold the last five characters of datas[104], right-justified by the same rule as
                // above.
                z += 178;;
                ii = 104;
                cb.SetFontAndSize(bfT, 10);
                if (datas[ii].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[ii].Substring((datas[ii].Length - 5), 1), z, aa, 0);
                }
                z += lt;
                if (datas[ii].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[ii].Substring((datas[ii].Length - 4), 1), z, aa, 0);
                }
                z += lt;
                if (datas[ii].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[ii].Substring((datas[ii].Length - 3), 1), z, aa, 0);
                }
                z += lt;
                if (datas[ii].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[ii].Substring((datas[ii].Length - 2), 1), z, aa, 0);
                }
                z += lt;
                if (datas[ii].Length > 0)
                {
                    cb.ShowTextAligned(0, datas[ii].Substring((datas[ii].Length - 1), 1), z, aa, 0);
                }
		
                // data is a fallback of 25 two-space strings, used when no setup record comes
                // back, so the lines below print blanks instead of failing on null.
                string[] data = new String[25];///redon___porciento__fetcha_firma____mobil__email__EIN
                for (int u = 0; u < data.Length; u++)
                {
                    data[u] = "  ";
                }

                // BinRecordLectorI is given dat.SetupyConfig and an empty string, and its result
                // is read by index. A returned array with fewer than 22 entries makes the reads
                // below throw, and the method returns false.
                string[] data2 = libs.BinRecordLectorI(dat.SetupyConfig, "");
                if (data2 == null)  data2 = data;
                cb.SetFontAndSize(bfT, 6);
                y = 60; x = 452;
                // data2[8] is printed at x 502, y 60 in 6-point type. data2[16] equal to "1" marks
                // the box at x 452 and also decides which name fields go on the next line.
                cb.ShowTextAligned(0, data2[8], x + 50, y, 0);//setup
                if (data2[16] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x, y, 0);
                }
                // The next line is 12.1 points lower, at x 202. It holds data2[1], [2], [6] and
                // [7] when data2[16] is "1", and otherwise data2[3] and [4].
                y -= 1 * pt;
                x -= 250;
                if (data2[16] == "1")//checks
                {
                    cb.ShowTextAligned(0, data2[1] + " " + data2[2] + " " + data2[6] + " " + data2[7], x, y, 0);
                }
                else 
                    cb.ShowTextAligned(0, data2[3] + " " + data2[4], x, y, 0);
                // The last line, at about y 35.8, joins five data2 fields with two spaces at x
                // 202. data2[5], with its hyphens turned into two spaces, goes at x 485.
                y -= 1* pt;
                cb.ShowTextAligned(0, data2[10] + "  " + data2[11] + "  " + data2[13] + "  " + data2[14] + "  " + data2[21], x, y, 0);
                cb.ShowTextAligned(0, data2[5].Replace("-", "  "), x + 283, y, 0);
                cb.EndText();
                
            }
            // Close writes out the finished PDF; true is returned only after it completes.
            document.Close();
            return true;
            }
            catch (Exception ex)
            {
                // Any exception, from a missing resource to a null string or an index past the end
                // of an input array, is passed to Cautom.trampa with its message and a fixed
                // suffix. The method then returns false, so the caller has to check the result.
                Cautom tm = new Cautom();
                tm.trampa(1, ex.Message + ".errror  creando d1");
                return false;
            }
        }
        /// <summary>
        /// Builds the two schedule pages from the AnejoAB template. pagi[1] fills page 1 from
        /// AnejoA and pagi[2] fills page 2 from AnejoB, and both pages carry the same header from
        /// heding. Amount entries of both arrays are rewritten in place. The output name is the
        /// same 1040.pdf that c1040regu writes, so whichever method runs last leaves its file
        /// there.
        /// </summary>
        public bool c1040anejoaAB(string[] AnejoA, string[] AnejoB, string[] heding, int tIp, bool[] pagi)
        {
            try
            {
            System.Reflection.Assembly asembl = System.Reflection.Assembly.GetExecutingAssembly();
            string pach = "GarveMex.fed.AnejoAB.pdf";
            System.IO.Stream filein = asembl.GetManifestResourceStream(pach);
            // As in c1040regu, a resource name that is not found yields a null stream, and
            // construction fails into the catch block.
            PdfReader reader = new PdfReader(filein);
            //Busca las paginas originales
            int n = reader.NumberOfPages;
            //Busca el tamño de la hojas
            Rectangle psize = reader.GetPageSize(1);
            float ancho = psize.Width;
            float alto = psize.Height;
            //
            float paginal = ancho;
            float paginaa = alto;
            Cautom libs = new Cautom();
            Clasedata dat = new Clasedata();
            float x = paginal, y = paginaa, x2 = paginal, y2 = paginaa, pt = 12.1f;
            Document document = new Document(psize, 50, 50, 50, 50);
            pdf_generado = Direcion_Generar_pdf + "1040.pdf";
            PdfWriter writer = PdfWriter.GetInstance(document, new System.IO.FileStream(pdf_generado, System.IO.FileMode.Create));
            document.Open();
            PdfContentByte cb = writer.DirectContent;
            BaseFont bfT = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, BaseFont.NOT_EMBEDDED);
            // Courier in code page 1250 is used only for the rotated banner, at 17 points.
            BaseFont bfT2 = BaseFont.CreateFont(BaseFont.COURIER, "Cp1250", false);//COURIER
            if (pagi[1])
            {
                document.NewPage();
                PdfImportedPage page = writer.GetImportedPage(reader, 1);
                cb.AddTemplate(page, 0, 0);
                cb.SetFontAndSize(bfT, 9);
                cb.BeginText();
                // All the name fields share one line at x 50, y 689, and the regrouped number goes
                // at x 480.
                x = 50f; y = 689f;
                cb.ShowTextAligned(0, heding[24] + "  " + heding[23] + " " + heding[22], x, y, 0);

                // Same regrouping as on the 1040, but with four spaces at 3 and five at 9 after
                // the hyphens are removed, so 123-45-6789 ends as 123    45     6789. The result
                // stays in the local ss, not in heding.
                string ss = heding[28];
                if (ss.Length > 9)
                {
                    ss = ss.Replace("-", "");
                    ss = ss.Insert(3, "    ");
                    ss = ss.Insert(9, "     ");

                }
                cb.ShowTextAligned(0, ss, x + 430, y, 0);
                
                // AnejoA amounts end at x 450. Inner columns end 100 points to the left at 350,
                // and outer ones 108 points to the right at 558. Rows start at y 660 and step down
                // by pt.
                x = 450f; y = 660f;
                int ii = 1; AnejoA[ii] = libs.FormatNumeroComayCent(AnejoA[ii], 5);
                AnejoA[ii] = AnejoA[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoA[ii], x, y, 0);
                y -= pt;
                ii = 2; AnejoA[ii] = libs.FormatNumeroComayCent(AnejoA[ii], 5);
                AnejoA[ii] = AnejoA[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoA[ii], x - 100, y, 0);
                y -= pt;
                 ii = 3; AnejoA[ii] = libs.FormatNumeroComayCent(AnejoA[ii], 5);
                AnejoA[ii] = AnejoA[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoA[ii] , x, y, 0);
                y -= pt;
                 ii = 4; AnejoA[ii] = libs.FormatNumeroComayCent(AnejoA[ii], 5);
                AnejoA[ii] = AnejoA[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoA[ii] , x + 108, y, 0);
                y -= pt*2;
                // The boxes for AnejoA[51] and [52] have their own coordinates, x 134.5 at y 599.2
                // and 587.1, and do not move the amount row.
                x2 = 134.5f; y2 = 599.2f;
                if (AnejoA[51] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x2, y2, 0);
                }
                y2 -= pt;
                if (AnejoA[52] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x2, y2, 0);
                }
                ii = 5; AnejoA[ii] = libs.FormatNumeroComayCent(AnejoA[ii], 5);
                AnejoA[ii] = AnejoA[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoA[ii] , x, y, 0);
                y -= pt*2;
                 ii = 6; AnejoA[ii] = libs.FormatNumeroComayCent(AnejoA[ii], 5);
                AnejoA[ii] = AnejoA[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoA[ii] , x, y, 0);
                y -= pt;
                ii = 7; AnejoA[ii] = libs.FormatNumeroComayCent(AnejoA[ii], 5);
                AnejoA[ii] = AnejoA[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoA[ii] , x, y, 0);
                y -= pt;
                // AnejoA[8] and [9] are drawn as given, without number formatting. Index 9 and
                // index 10 share one row.
                cb.ShowTextAligned(2, AnejoA[8] , x - 100, y, 0);
                y -= pt;
                cb.ShowTextAligned(2, AnejoA[9], x-100, y, 0);
                ii = 10; AnejoA[ii] = libs.FormatNumeroComayCent(AnejoA[ii], 5);
                AnejoA[ii] = AnejoA[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoA[ii], x, y, 0);
                y -= pt;
                ii = 11; AnejoA[ii] = libs.FormatNumeroComayCent(AnejoA[ii], 5);
                AnejoA[ii] = AnejoA[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoA[ii] , x+108, y, 0);
                y -= pt;
                ii = 12; AnejoA[ii] = libs.FormatNumeroComayCent(AnejoA[ii], 5);
                AnejoA[ii] = AnejoA[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoA[ii] , x, y, 0);
                // A four-pitch step, about 48.4 points, passes over several template lines before
                // AnejoA[13].
                y -= pt*4;
                cb.ShowTextAligned(2, AnejoA[13] , x - 100, y, 0);
                y -= pt;
                cb.ShowTextAligned(2, AnejoA[14] , x - 100, y, 0);
                ii = 15; AnejoA[ii] = libs.FormatNumeroComayCent(AnejoA[ii], 5);
                AnejoA[ii] = AnejoA[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoA[ii] , x, y, 0);
                y -= pt*2;
                ii = 16; AnejoA[ii] = libs.FormatNumeroComayCent(AnejoA[ii], 5);
                AnejoA[ii] = AnejoA[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoA[ii], x, y, 0);
                y -= pt;
                ii = 17; AnejoA[ii] = libs.FormatNumeroComayCent(AnejoA[ii], 5);
                AnejoA[ii] = AnejoA[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoA[ii], x , y, 0);
                y -= pt*2;
                ii = 18; AnejoA[ii] = libs.FormatNumeroComayCent(AnejoA[ii], 5);
                AnejoA[ii] = AnejoA[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoA[ii], x, y, 0);
                // A 0.9-pitch step, about 10.9 points, puts index 19 in the outer column just
                // below index 18.
                y -= pt*0.9f;
                ii = 19; AnejoA[ii] = libs.FormatNumeroComayCent(AnejoA[ii], 5);
                AnejoA[ii] = AnejoA[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoA[ii], x+108, y, 0);
                y -= pt*2;
                ii = 20; AnejoA[ii] = libs.FormatNumeroComayCent(AnejoA[ii], 5);
                AnejoA[ii] = AnejoA[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoA[ii] , x, y, 0);
                y -= pt*2;
                ii = 21; AnejoA[ii] = libs.FormatNumeroComayCent(AnejoA[ii], 5);
                AnejoA[ii] = AnejoA[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoA[ii] , x, y, 0);
                y -= pt;
                ii = 22; AnejoA[ii] = libs.FormatNumeroComayCent(AnejoA[ii], 5);
                AnejoA[ii] = AnejoA[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoA[ii] , x, y, 0);
                y -= pt;
                ii = 23; AnejoA[ii] = libs.FormatNumeroComayCent(AnejoA[ii], 5);
                AnejoA[ii] = AnejoA[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoA[ii], x+108, y, 0);
                y -= pt*1.9f;
                ii = 24; AnejoA[ii] = libs.FormatNumeroComayCent(AnejoA[ii], 5);
                AnejoA[ii] = AnejoA[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoA[ii] , x+108, y, 0);

                // Index 26 and the unformatted index 25 share a row; index 30 and the unformatted
                // index 29 do the same a few rows lower.
                y -= pt*2.9f;
                ii = 26; AnejoA[ii] = libs.FormatNumeroComayCent(AnejoA[ii], 5);
                AnejoA[ii] = AnejoA[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoA[ii] , x, y, 0);
                cb.ShowTextAligned(2, AnejoA[25] , x - 100, y, 0);
                y -= pt;
                ii = 27; AnejoA[ii] = libs.FormatNumeroComayCent(AnejoA[ii], 5);
                AnejoA[ii] = AnejoA[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoA[ii] , x, y, 0);
                y -= pt*2;
                cb.ShowTextAligned(2, AnejoA[28] , x - 100, y, 0);
                y -= pt;
                ii = 30; AnejoA[ii] = libs.FormatNumeroComayCent(AnejoA[ii], 5);
                AnejoA[ii] = AnejoA[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoA[ii] , x, y, 0);
                cb.ShowTextAligned(2, AnejoA[29] , x - 100, y, 0);
                y -= pt;
                ii = 31; AnejoA[ii] = libs.FormatNumeroComayCent(AnejoA[ii], 5);
                AnejoA[ii] = AnejoA[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoA[ii] , x, y, 0);
                y -= pt;
                ii = 32; AnejoA[ii] = libs.FormatNumeroComayCent(AnejoA[ii], 5);
                AnejoA[ii] = AnejoA[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoA[ii] , x - 100, y, 0);
                y -= pt;
                ii = 33; AnejoA[ii] = libs.FormatNumeroComayCent(AnejoA[ii], 5);
                AnejoA[ii] = AnejoA[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoA[ii] , x, y, 0);
                y -= pt;
                ii = 34; AnejoA[ii] = libs.FormatNumeroComayCent(AnejoA[ii], 5);
                AnejoA[ii] = AnejoA[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoA[ii] , x+108, y, 0);
                y -= pt;
                // AnejoA[35] and [36] are printed as given, right-aligned at x 450 on consecutive
                // rows.
                cb.ShowTextAligned(2, AnejoA[35] , x, y, 0);
                y -= pt;
                cb.ShowTextAligned(2, AnejoA[36] , x, y, 0);
                y -= pt;
                ii = 37; AnejoA[ii] = libs.FormatNumeroComayCent(AnejoA[ii], 5);
                AnejoA[ii] = AnejoA[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoA[ii] , x+108, y, 0);
                y -= pt*3;
                ii = 38; AnejoA[ii] = libs.FormatNumeroComayCent(AnejoA[ii], 5);
                AnejoA[ii] = AnejoA[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoA[ii], x + 108, y, 0);

                // Boxes near the bottom of the page: AnejoA[53] and [54] at x 126, 21.8 points
                // apart, then AnejoA[55] at x 442 a further 21.8 points down.
                x = 126; y = 93;
                if (AnejoA[53] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x, y, 0);
                }
                y -= pt*1.8f;
                if (AnejoA[54] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x, y, 0);
                }
                y -= pt*1.8f;
                if (AnejoA[55] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x + 316, y, 0);
                }
                cb.EndText();
                // When Vercionestudiantyl is set, the instance flag datasalidasyactivado is set to
                // true and two rotated banners are drawn in a text block of their own. Nothing in
                // these methods sets the flag back to false, so later calls on the same instance
                // also skip the VOID stamp.
                if (Vercionestudiantyl)
                {
                    datasalidasyactivado = true;
                    cb.SetFontAndSize(bfT2, 17);
                    cb.BeginText();
                    // Rotation 90 runs the text upward, and right alignment puts its end at the
                    // anchor. Each banner therefore hangs down from 52 points below the top edge,
                    // at 420 and at 220 points left of the right edge.
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", paginal - 420f, paginaa - 52, 90);
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", paginal - 220f, paginaa - 52, 90);
                    cb.EndText();
                }

                // The 170-point VOID appears only while datasalidasyactivado is still false; once
                // the student banner has set it, the banner takes its place.
                if (!datasalidasyactivado)
                {
                    cb.SetFontAndSize(bfT, 170);
                    cb.BeginText();
                    cb.ShowTextAligned(2, "VOID", paginal - 20F, paginaa - 352f, 0);
                    cb.EndText();
                }
            }
            // Page 2 carries only the AnejoB data. The banner and the VOID stamp are drawn on page
            // 1 only.
            if (pagi[2])
            {
                document.NewPage();
                PdfImportedPage page = writer.GetImportedPage(reader, 2);
                cb.AddTemplate(page, 0, 0);
                cb.SetFontAndSize(bfT, 9);
                cb.BeginText();
                x = 50f; y = 725f;
                
                cb.ShowTextAligned(0, heding[24] + "  " + heding[23]+ " " +heding[22], x, y, 0);
                // The same local regrouping as page 1, placed 435 points right of x 50 on the line
                // at y 725.
                string ss = heding[28];
                if (ss.Length > 9)
                {


                    ss = ss.Replace("-", "");
                    ss = ss.Insert(3, "    ");
                    ss = ss.Insert(9, "     ");

                }
                cb.ShowTextAligned(0, ss, x + 435, y, 0);
                
                // AnejoB rows start at y 650 in 8-point type. Each row pairs a left-aligned text
                // entry at x 133 with an amount ending at x 563. From the third row on, the text
                // index is odd and the amount is the next even index, from 5 with 6 up to 25 with
                // 26.
                x = 563; y = 650;
                cb.SetFontAndSize(bfT, 8);
                int ii = 1; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii], x, y, 0);
                cb.ShowTextAligned(0, AnejoB[2], x - 430, y, 0);
                y -= pt;
                ii = 4; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii], x, y, 0);
                cb.ShowTextAligned(0, AnejoB[3], x - 430, y, 0);
                y -= pt;
                cb.ShowTextAligned(0, AnejoB[5], x - 430, y, 0);
                ii = 6; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii] , x, y, 0);
                y -= pt;
                cb.ShowTextAligned(0, AnejoB[7], x - 430, y, 0);
                ii = 8; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii], x, y, 0);
                y -= pt;
                cb.ShowTextAligned(0, AnejoB[9], x - 430, y, 0);
                ii = 10; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii], x, y, 0);
                y -= pt;
                cb.ShowTextAligned(0, AnejoB[11], x - 430, y, 0);
                ii = 12; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii], x, y, 0);
                y -= pt;
                cb.ShowTextAligned(0, AnejoB[13], x - 430, y, 0);
                ii = 14; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii], x, y, 0);
                y -= pt;
                cb.ShowTextAligned(0, AnejoB[15], x - 430, y, 0);
                ii = 16; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii], x, y, 0);
                y -= pt;
                cb.ShowTextAligned(0, AnejoB[17], x - 430, y, 0);
                ii = 18; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii], x, y, 0);
                y -= pt;
                cb.ShowTextAligned(0, AnejoB[19], x - 430, y, 0);
                ii = 20; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii], x, y, 0);
                y -= pt;
                cb.ShowTextAligned(0, AnejoB[21], x - 430, y, 0);
                ii = 22; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii], x, y, 0);
                y -= pt;
                cb.ShowTextAligned(0, AnejoB[23], x - 430, y, 0);
                ii = 24; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii], x, y, 0);
                y -= pt;
                cb.ShowTextAligned(0, AnejoB[25], x - 430, y, 0);
                ii = 26; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii], x, y, 0);
                y -= pt;
                // After index 26, the rows take 74 with 75 and 76 with 77, and then return to the
                // amounts 27, 28 and 29 with no text beside them.
                cb.ShowTextAligned(0, AnejoB[74], x - 430, y, 0);
                ii = 75; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii], x, y, 0);
                y -= pt;
                cb.ShowTextAligned(0, AnejoB[76], x - 430, y, 0);
                ii = 77; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii], x, y, 0);
                y -= pt;
                ii = 27; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii], x, y, 0);
                y -= pt*2;
                ii = 28; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii], x, y, 0);
                y -= pt*1;
                ii = 29; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii], x, y, 0);
                y -= pt*2;
                // AnejoB[30] starts further right, at x 228, on the row of amount 31. The rows
                // then resume the x 133 pairs, from 32/33 through 70/71.
                cb.ShowTextAligned(0, AnejoB[30], x - 335, y, 0);
                ii = 31; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii], x, y, 0);
                y -= pt;
                cb.ShowTextAligned(0, AnejoB[32], x - 430, y, 0);
                ii = 33; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii], x, y, 0);
                y -= pt;
                cb.ShowTextAligned(0, AnejoB[34], x - 430, y, 0);
                ii = 35; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii], x, y, 0);
                y -= pt;
                cb.ShowTextAligned(0, AnejoB[36], x - 430, y, 0);
                ii = 37; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii], x, y, 0);
                y -= pt;
                cb.ShowTextAligned(0, AnejoB[38], x - 430, y, 0);
                ii = 39; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii], x, y, 0);
                y -= pt;
                cb.ShowTextAligned(0, AnejoB[40], x - 430, y, 0);
                ii = 41; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii], x, y, 0);
                y -= pt;
                cb.ShowTextAligned(0, AnejoB[42], x - 430, y, 0);
                ii = 43; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii], x, y, 0);
                y -= pt;
                cb.ShowTextAligned(0, AnejoB[44], x - 430, y, 0);
                ii = 45; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii], x, y, 0);
                y -= pt;
                cb.ShowTextAligned(0, AnejoB[46], x - 430, y, 0);
                ii = 47; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii], x, y, 0);
                y -= pt;
                cb.ShowTextAligned(0, AnejoB[48], x - 430, y, 0);
                ii = 49; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii], x, y, 0);
                y -= pt;
                cb.ShowTextAligned(0, AnejoB[50], x - 430, y, 0);
                ii = 51; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii], x, y, 0);
                y -= pt;
                cb.ShowTextAligned(0, AnejoB[52], x - 430, y, 0);
                ii = 53; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii], x, y, 0);
                y -= pt;
                cb.ShowTextAligned(0, AnejoB[54], x - 430, y, 0);
                ii = 55; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii], x, y, 0);
                y -= pt;
                cb.ShowTextAligned(0, AnejoB[56], x - 430, y, 0);
                ii = 57; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii], x, y, 0);
                y -= pt;
                cb.ShowTextAligned(0, AnejoB[58], x - 430, y, 0);
                ii = 59; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii], x, y, 0);
                y -= pt;
                cb.ShowTextAligned(0, AnejoB[60], x - 430, y, 0);
                ii = 61; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii], x, y, 0);
                y -= pt;
                cb.ShowTextAligned(0, AnejoB[62], x - 430, y, 0);
                ii = 63; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii], x, y, 0);
                y -= pt;
                cb.ShowTextAligned(0, AnejoB[64], x - 430, y, 0);
                ii = 65; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii], x, y, 0);
                y -= pt;
                cb.ShowTextAligned(0, AnejoB[66], x - 430, y, 0);
                ii = 67; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii], x, y, 0);
                y -= pt;
                cb.ShowTextAligned(0, AnejoB[68], x - 430, y, 0);
                ii = 69; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii], x, y, 0);
                y -= pt;
                cb.ShowTextAligned(0, AnejoB[70], x - 430, y, 0);
                ii = 71; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii], x, y, 0);
                y -= pt*1;
                // The final amount, AnejoB[72], sits one pitch below the last pair, with no text
                // entry.
                ii = 72; AnejoB[ii] = libs.FormatNumeroComayCent(AnejoB[ii], 5);
                AnejoB[ii] = AnejoB[ii].Replace(".", "  ");
                cb.ShowTextAligned(2, AnejoB[ii], x, y, 0);
                
                // Two pairs of boxes at x 540 and 560: AnejoB[81] and [82] at y 82, then
                // AnejoB[83] and [84] three pitches lower, at about y 45.7.
                x = 540; y = 82;
                if (AnejoB[81] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x, y, 0);
                }
                if (AnejoB[82] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x + 20, y, 0);
                }
                
                y -= pt*3;
                if (AnejoB[83] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x, y, 0);
                }
                if (AnejoB[84] == "1")//checks
                {
                    cb.ShowTextAligned(0, "X", x + 20, y, 0);
                }
                cb.EndText();
            }
            document.Close();
            return true;
            }
            catch (Exception ex)
            {
                // Reports the failure the same way as c1040regu and returns false.
                Cautom tm = new Cautom();
                tm.trampa(1, ex.Message + ".errror  creando d1");
                return false;
            }
        }

        /// <summary>
        /// Builds an estimate voucher set from the estimadaf template. Template pages 1 and 3 are
        /// always imported; this method takes no page flags. datas supplies four amounts at indices
        /// 35, 34, 33 and 26, which are rewritten in place, and heding supplies names, numbers and
        /// address as in the 1040 header. When conjunta is true, the second person's line is added
        /// under each heading.
        /// </summary>
        public bool ESTimadaFed(string[] datas, string[] heding, bool conjunta)
        {
            try
            {
            System.Reflection.Assembly asembl = System.Reflection.Assembly.GetExecutingAssembly();
            string pach = "GarveMex.fed.estimadaf.pdf";
            System.IO.Stream filein = asembl.GetManifestResourceStream(pach);
            PdfReader reader = new PdfReader(filein);
            //Busca las paginas originales
            int n = reader.NumberOfPages;
            //Busca el tamño de la hojas
            Rectangle psize = reader.GetPageSize(1);
            float ancho = psize.Width;
            float alto = psize.Height;
            //
            float paginal = ancho;
            float paginaa = alto;
            Cautom libs = new Cautom();
            Clasedata dat = new Clasedata();
            float x = paginal, y = paginaa, x2 = paginal, y2 = paginaa, pt = 12.1f;
            Document document = new Document(psize, 50, 50, 50, 50);
            // The output goes to EstimadaFed.pdf in Direcion_Generar_pdf, and pdf_generado records
            // that path.
            pdf_generado = Direcion_Generar_pdf + "EstimadaFed.pdf";
            PdfWriter writer = PdfWriter.GetInstance(document, new System.IO.FileStream(pdf_generado, System.IO.FileMode.Create));
            document.Open();
            PdfContentByte cb = writer.DirectContent;
            BaseFont bfT = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, BaseFont.NOT_EMBEDDED);
            BaseFont bfT2 = BaseFont.CreateFont(BaseFont.COURIER, "Cp1250", false);//COURIER
           //Comienza a poner datos en el fomulario  
            /////PAGINA 1
            document.NewPage();
                PdfImportedPage page = writer.GetImportedPage(reader, 1);
                cb.AddTemplate(page, 0, 0);
                cb.SetFontAndSize(bfT, 9);
                cb.BeginText();
                x2 = 121f; 
                y2 = 130f;
                // datas[35] is stored back after formatting, but the period is replaced only in
                // the printed copy, so the array keeps the period.
                datas[35] = libs.FormatNumeroComayCent(datas[35], 5);
                // The amount ends at x 541, 27 points above the name line at y 130. heding[28] is
                // printed as given, without the spacing used on the 1040.
                cb.ShowTextAligned(2, datas[35].Replace(".", "  "), x2 + 420, y2 + 27, 0);
                cb.ShowTextAligned(0, heding[24] + "  " + heding[23], x2, y2, 0);
                cb.ShowTextAligned(0, heding[22], x2 + 200, y2, 0);
                cb.ShowTextAligned(0, heding[28], x2 + 350, y2, 0);
                // The second person's line is placed at the fixed y 100, not at a position
                // relative to y2.
                if (conjunta)
                {
                    y2 = 100;
                    cb.ShowTextAligned(0, heding[43] + " " + heding[59], x2, y2, 0);
                    cb.ShowTextAligned(0, heding[44], x2 + 200, y2, 0);
                    cb.ShowTextAligned(0, heding[46], x2 + 350, y2, 0);
                }
                // The address lines go at x 90, on y 73 and 24 points below at 49, using the same
                // heding indices that simarcra lists in c1040regu.
                y2 = 73;
                x2 = 90;
                cb.ShowTextAligned(0, heding[4] + " " + heding[5], x2, y2, 0);
                cb.ShowTextAligned(0, heding[76] + " " + heding[74] + "  " + heding[6] + "-" + heding[83], x2, y2 - 24, 0);
                cb.EndText();
                // A white rectangle from (15, 278), 570 by 500 points and so reaching x 585 and y
                // 778, is painted over the imported page. All text placed above lies below y 278,
                // so the box hides only the template's own printing in that area.
                float bx = 15, by = 278, an = 570, aln = 500;
                cb.Rectangle(bx, by, an, aln);
                cb.SetColorFill(iTextSharp.text.Color.WHITE);
                cb.Fill();
                cb.Stroke();
                // The fill colour is reset to black so that the banner or VOID text drawn next is
                // not white.
                cb.SetColorFill(iTextSharp.text.Color.BLACK);
                if (Vercionestudiantyl)
                {
                    datasalidasyactivado = true;
                    cb.SetFontAndSize(bfT2, 17);
                    cb.BeginText();
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", paginal - 420f, paginaa - 52, 90);
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", paginal - 220f, paginaa - 52, 90);
                    cb.EndText();
                }

                // On this page the VOID stamp is 100 points high and sits 660 points below the top
                // edge.
                if (!datasalidasyactivado)
                {
                    cb.SetFontAndSize(bfT, 100);
                    cb.BeginText();
                    cb.ShowTextAligned(2, "VOID", paginal - 20F, paginaa - 660f, 0);
                    cb.EndText();
                }
        //PAGINA 2
                document.NewPage();
                // Template page 3 becomes the second output page; this method never imports
                // template page 2.
                PdfImportedPage page2 = writer.GetImportedPage(reader, 3);
                cb.AddTemplate(page2, 0, 0);
                cb.SetFontAndSize(bfT, 9);
                cb.BeginText();
                // Three stacked vouchers are filled on this page with one layout. The amount ends
                // at x 563, 27 points above the name line at x 143. The second person's line is 35
                // points lower when conjunta is true, and the address lines are 25 and 49 points
                // below that, at x 110. The name lines fall at y 654, 389 and 134.
                x2 = 143; y2 = 654;
                // datas[34] goes on the top voucher, datas[33] on the middle one and datas[26] on
                // the bottom one. As on page 1, each stored value keeps its period.
                datas[34] = libs.FormatNumeroComayCent(datas[34], 5);
                cb.ShowTextAligned(2,  datas[34].Replace(".", "  "), x2 + 420, y2 + 27, 0);
                cb.ShowTextAligned(0, heding[24] + "  " + heding[23], x2, y2, 0);
                cb.ShowTextAligned(0, heding[22], x2 + 200, y2, 0);
                cb.ShowTextAligned(0, heding[28], x2 + 350, y2, 0);
         //ss ssn al final
                y2 -= 35;
                if (conjunta)
                {
                    cb.ShowTextAligned(0, heding[43] + " " + heding[59], x2, y2, 0);
                    cb.ShowTextAligned(0, heding[44], x2 + 200, y2, 0);
                    cb.ShowTextAligned(0, heding[46], x2 + 350, y2, 0);
                }
                y2 -= 25;
                x2 = 110;
                cb.ShowTextAligned(0, heding[4] + " " + heding[5], x2, y2, 0);
                cb.ShowTextAligned(0, heding[76] + " " + heding[74] + "  " + heding[6] + "-" + heding[83], x2, y2 - 24, 0);
                // 205 points down from the address line at 594 gives the second voucher's name
                // line at 389, with its amount at 416.
                x2 = 143; y2 -= 205;
                datas[33] = libs.FormatNumeroComayCent(datas[33], 5);
                cb.ShowTextAligned(2, datas[33].Replace(".", "  "), x2 + 420, y2 + 27, 0);
                cb.ShowTextAligned(0, heding[24] + "  " + heding[23], x2, y2, 0);
                cb.ShowTextAligned(0, heding[22], x2 + 200, y2, 0);
                cb.ShowTextAligned(0, heding[28], x2 + 350, y2, 0);
                y2 -= 35;
                if (conjunta)
                {
                    cb.ShowTextAligned(0, heding[43] + " " + heding[59], x2, y2, 0);
                    cb.ShowTextAligned(0, heding[44], x2 + 200, y2, 0);
                    cb.ShowTextAligned(0, heding[46], x2 + 350, y2, 0);
                }
                y2 -= 25;
                x2 = 110;
                cb.ShowTextAligned(0, heding[4] + " " + heding[5], x2, y2, 0);
                cb.ShowTextAligned(0, heding[76] + " " + heding[74] + "  " + heding[6] + "-" + heding[83], x2, y2 - 24, 0);
                // The third name line is 195 points below 329, at 134, with its amount at 161 and
                // its address lines at 74 and 50.
                x2 = 143; y2 -= 195;
                datas[26] = libs.FormatNumeroComayCent(datas[26], 5);
                cb.ShowTextAligned(2, datas[26].Replace(".", "  "), x2 + 420, y2 + 27, 0);
                cb.ShowTextAligned(0, heding[24] + "  " + heding[23], x2, y2, 0);
                cb.ShowTextAligned(0, heding[22], x2 + 200, y2, 0);
                cb.ShowTextAligned(0, heding[28], x2 + 350, y2, 0);
                y2 -= 35;
                if (conjunta)
                {
                    cb.ShowTextAligned(0, heding[43] + " " + heding[59], x2, y2, 0);
                    cb.ShowTextAligned(0, heding[44], x2 + 200, y2, 0);
                    cb.ShowTextAligned(0, heding[46], x2 + 350, y2, 0);
                }
                y2 -= 25;
                x2 = 110;
                cb.ShowTextAligned(0, heding[4] + " " + heding[5], x2, y2, 0);
                cb.ShowTextAligned(0, heding[76] + " " + heding[74] + "  " + heding[6] + "-" + heding[83], x2, y2 - 24, 0);
                // Here the banner is drawn inside the page's open text block, which is closed by
                // the single EndText after the VOID stamps.
                if (Vercionestudiantyl)
                {
                    datasalidasyactivado = true;
                    cb.SetFontAndSize(bfT2, 17);
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", paginal - 420f, paginaa - 52, 90);
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", paginal - 220f, paginaa - 52, 90);
                    
                }

                // Three 100-point VOID stamps are drawn at 152, 352 and 652 points below the top
                // edge, all ending 20 points from the right edge.
                if (!datasalidasyactivado)
                {
                    cb.SetFontAndSize(bfT, 100);
                    cb.ShowTextAligned(2, "VOID", paginal - 20F, paginaa - 352f, 0);
                    cb.ShowTextAligned(2, "VOID", paginal - 20F, paginaa - 652f, 0);
                    cb.ShowTextAligned(2, "VOID", paginal - 20F, paginaa - 152f, 0);
                }
                cb.EndText();
                 
            document.Close();
            return true;
            }
            catch (Exception ex)
            {
                Cautom tm = new Cautom();
                tm.trampa(1, ex.Message + ".errror  creando d1");
                return false;
            }
        }
        /// <summary>
        /// Builds zero or more two-page copies of the f1116 template from one Anejo array. Each
        /// index i whose entry equals dat.DSP starts a copy, and that copy reads entries i+1
        /// through i+118, so the offset i shifts every field. When no entry matches, no page is
        /// added. An entry whose index plus i passes the end of Anejo makes the method throw and
        /// return false.
        /// </summary>
        public bool Form1116(string[] Anejo, string[] heding)
        {
            try
            {
            System.Reflection.Assembly asembl = System.Reflection.Assembly.GetExecutingAssembly();
            string pach = "GarveMex.fed.f1116.pdf";
            System.IO.Stream filein = asembl.GetManifestResourceStream(pach);
            PdfReader reader = new PdfReader(filein);
            //Busca las paginas originales
            int n = reader.NumberOfPages;
            //Busca el tamño de la hojas
            Rectangle psize = reader.GetPageSize(1);
            float ancho = psize.Width;
            float alto = psize.Height;
            //
            float paginal = ancho;
            float paginaa = alto;
            Cautom libs = new Cautom();
            Clasedata dat = new Clasedata();
            float x = paginal, y = paginaa, x2 = paginal, y2 = paginaa, pt = 12.1f;
            Document document = new Document(psize, 50, 50, 50, 50);
            // All copies go into one file, 1116.pdf, in Direcion_Generar_pdf.
            pdf_generado = Direcion_Generar_pdf + "1116.pdf";
            PdfWriter writer = PdfWriter.GetInstance(document, new System.IO.FileStream(pdf_generado, System.IO.FileMode.Create));
            document.Open();
            PdfContentByte cb = writer.DirectContent;
            BaseFont bfT = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, BaseFont.NOT_EMBEDDED);
            BaseFont bfT2 = BaseFont.CreateFont(BaseFont.COURIER, "Cp1250", false);
            //Comienza a poner datos en el fomulario 
            for (int i = 0; i < Anejo.Length; i++)
            {
                    // dat.DSP is compared with string ==, which compares content. A match at i = 0
                    // reads Anejo[1] through Anejo[118], so Anejo then needs at least 119 entries.
                    if (dat.DSP == Anejo[i])
                    {
                            document.NewPage();
                            PdfImportedPage page = writer.GetImportedPage(reader, 1);
                            cb.AddTemplate(page, 0, 0);
                            cb.SetFontAndSize(bfT, 9);
                            cb.BeginText();
                            x2 = 40f; y2 = 656;

                            // The name fields go at x 40, y 656, and heding[28] is printed as
                            // given at x 390.
                            cb.ShowTextAligned(0, heding[24] + "  " + heding[23] + " " + heding[22], x2, y2, 0);

                            string ss = heding[28];
                            cb.ShowTextAligned(0, ss, x2 + 350, y2, 0);

                            // Five boxes on two rows: entries 111+i, 113+i and 115+i at x 9, 153
                            // and 348 on y 615, then 112+i and 114+i at x 10 and 154 one pitch
                            // lower. From this point x2 stays at 10.
                            x2 = 9; y2 = 615;
                            if (Anejo[111 + i] == "1")//checks
                            {
                                cb.ShowTextAligned(0, "X", x2, y2, 0);
                            }
                            if (Anejo[113 + i] == "1")//checks
                            {
                                cb.ShowTextAligned(0, "X", x2 + 144, y2, 0);
                            }
                            if (Anejo[115 + i] == "1")//checks
                            {
                                cb.ShowTextAligned(0, "X", x2 + 339, y2, 0);
                            }
                            y2 -= pt;

                            x2 = 10;
                            if (Anejo[112 + i] == "1")//checks
                            {
                                cb.ShowTextAligned(0, "X", x2, y2, 0);
                            }
                            if (Anejo[114 + i] == "1")//checks
                            {
                                cb.ShowTextAligned(0, "X", x2 + 144, y2, 0);
                            }
                            y2 -= pt * 1.9f;
                            // Anejo[1+i] is printed at x 150. Six pitches lower, three short
                            // fields, 2+i to 4+i, follow in 7-point type at x 218, 290 and 363.
                            cb.ShowTextAligned(0, Anejo[1 + i], x2 + 140, y2, 0);
                            y2 -= pt * 6;
                            cb.SetFontAndSize(bfT, 7);
                            cb.ShowTextAligned(0, Anejo[2 + i], x2 + 208, y2, 0);
                            cb.ShowTextAligned(0, Anejo[3 + i], x2 + 280, y2, 0);
                            cb.ShowTextAligned(0, Anejo[4 + i], x2 + 353, y2, 0);
                            cb.SetFontAndSize(bfT, 9);
                            y2 -= pt * 4.8f;
                            // Amounts here are formatted and written back but keep their periods,
                            // because no Replace follows, unlike the other forms. Column edges are
                            // x 287, 360, 433 and 515.
                            int ii = 5; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 277, y2, 0);//No connected with work and on internship = Reco conectado con el trabajo y en prácticas
                            ii = 6; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 350, y2, 0);
                            ii = 7; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 423, y2, 0);
                            ii = 8; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 505, y2, 0);

                            y2 -= pt * 4;
                            // The box for Anejo[118+i] is at x 198, four pitches below the first
                            // amount row.
                            if (Anejo[118 + i] == "1")//checks
                            {
                                cb.ShowTextAligned(0, "X", x2 + 188, y2, 0);
                            }
                            y2 -= pt * 4;
                            ii = 9; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 277, y2, 0);//Agricultural Sector = Sector Agricola
                            ii = 10; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 350, y2, 0);
                            ii = 11; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 423, y2, 0);

                            y2 -= pt * 4;
                            ii = 12; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 277, y2, 0);//Construction Sector = Sector de la construccion
                            ii = 13; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 350, y2, 0);
                            ii = 14; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 423, y2, 0);
                            y2 -= pt;
                            ii = 15; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 277, y2, 0);//ITH + Salaries= TIM + Salarios
                            ii = 16; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 350, y2, 0);
                            ii = 17; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 423, y2, 0);

                            y2 -= pt;
                            ii = 18; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 277, y2, 0);//ITH + Pensions + Contributions to registered pension plaans = TIM + Pensiones + Aportes en planes elegibles de pension
                            ii = 19; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 350, y2, 0);
                            ii = 20; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 423, y2, 0);

                            y2 -= pt;
                            ii = 21; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 277, y2, 0);//ITH + Interests= TIM + Intereses
                            ii = 22; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 350, y2, 0);
                            ii = 23; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 423, y2, 0);

                            y2 -= pt;
                            ii = 24; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 277, y2, 0);//ITH + Gain from sale of Goodwill, Trademark, etc = TIM + Ganacias por venta de buen nombre, marca, etc
                            ii = 25; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 350, y2, 0);
                            ii = 26; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 423, y2, 0);
                            y2 -= pt;
                            ii = 27; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 277, y2, 0);//ITH + Losses in tax year = TIM + Perdidas en el año contributivo
                            ii = 28; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 350, y2, 0);
                            ii = 29; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 423, y2, 0);

                            y2 -= pt;
                            ii = 30; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 277, y2, 0);
                            ii = 31; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 350, y2, 0);
                            ii = 32; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 423, y2, 0);

                            // A three-pitch step separates the next group of three-column rows
                            // from the rows above.
                            y2 -= pt * 3;
                            ii = 33; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 277, y2, 0);//Total of pervioys years = Total de años anteriores
                            ii = 34; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 350, y2, 0);
                            ii = 35; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 423, y2, 0);

                            y2 -= pt;
                            ii = 36; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 277, y2, 0);//First previous year = Primer año anterior
                            ii = 37; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 350, y2, 0);
                            ii = 38; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 423, y2, 0);

                            y2 -= pt;
                            ii = 39; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 277, y2, 0);//Second previous year = Segundo año anterior
                            ii = 40; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 350, y2, 0);
                            ii = 41; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 423, y2, 0);

                            y2 -= pt;
                            ii = 42; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 277, y2, 0);
                            ii = 43; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 350, y2, 0);
                            ii = 44; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 423, y2, 0);
                            ii = 45; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 505, y2, 0);

                            y2 -= pt;
                            ii = 46; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + 505, y2, 0);

                            // Boxes 116+i and 117+i share x 37. They sit 3.8 pitches and then a
                            // further 0.7 pitches, about 8.5 points, further down.
                            y2 -= pt * 3.8f;
                            if (Anejo[116 + i] == "1")//checks
                            {
                                cb.ShowTextAligned(0, "X", x2 + 27, y2, 0);
                            }
                            y2 -= pt * .7f;
                            if (Anejo[117 + i] == "1")//checks
                            {
                                cb.ShowTextAligned(0, "X", x2 + 27, y2, 0);
                            }
                            // c1 to cX are ten right-edge offsets from x2 for the monthly table,
                            // which is drawn in 8 points. Three full rows hold ten amounts each,
                            // 47+i to 56+i, 57+i to 66+i and 67+i to 76+i, and 77+i stands alone
                            // in the last column, ending at x 525.
                            float c1, c2, c3, c4, c5, c6, c7, c8, c9, cX;
                            c1 = 80f; c2 = 125; c3 = 170f; c4 = 220f; c5 = 264; c6 = 312; c7 = 358; c8 = 394; c9 = 444f; cX = 515f;
                            cb.SetFontAndSize(bfT, 8);
                            y2 -= pt * 2.4f;
                            ii = 47; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + c1, y2, 0);//Marzo
                            ii = 48; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + c2, y2, 0);//Abril
                            ii = 49; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + c3, y2, 0);//Mayo
                            ii = 50; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + c4, y2, 0);//Junio
                            ii = 51; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + c5, y2, 0);//Julio
                            ii = 52; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + c6, y2, 0);//Agosto
                            ii = 53; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + c7, y2, 0);//Septiembre
                            ii = 54; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + c8, y2, 0);//Octubre
                            ii = 55; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + c9, y2, 0);//Noviembre
                            ii = 56; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + cX, y2, 0);//Total
                            //
                            y2 -= pt;
                            ii = 57; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + c1, y2, 0);//enero
                            ii = 58; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + c2, y2, 0);//Abril
                            ii = 59; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + c3, y2, 0);//Mayo
                            ii = 60; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + c4, y2, 0);//Junio
                            ii = 61; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + c5, y2, 0);//Julio
                            ii = 62; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + c6, y2, 0);//Agosto
                            ii = 63; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + c7, y2, 0);//Septiembre
                            ii = 64; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + c8, y2, 0);//Octubre
                            ii = 65; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + c9, y2, 0);//Noviembre
                            ii = 66; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + cX, y2, 0);//Total
                            y2 -= pt;
                            ii = 67; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + c1, y2, 0);//enero
                            ii = 68; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + c2, y2, 0);//Abril
                            ii = 69; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + c3, y2, 0);//Mayo
                            ii = 70; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + c4, y2, 0);//Junio
                            ii = 71; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + c5, y2, 0);//Julio
                            ii = 72; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + c6, y2, 0);//Agosto
                            ii = 73; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + c7, y2, 0);//Septiembre
                            ii = 74; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + c8, y2, 0);//Octubre
                            ii = 75; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + c9, y2, 0);//Noviembre
                            ii = 76; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + cX, y2, 0);//Total
                            y2 -= pt;
                            ii = 77; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x2 + cX, y2, 0);//Total
                            // The page's text block is closed before the banner and VOID blocks,
                            // which each open their own.
                            cb.EndText();
                            if (Vercionestudiantyl)
                            {
                                datasalidasyactivado = true;
                                cb.SetFontAndSize(bfT2, 17);
                                cb.BeginText();
                                cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", paginal - 420f, paginaa - 52, 90);
                                cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", paginal - 220f, paginaa - 52, 90);
                                cb.EndText();
                            }
                            if (!datasalidasyactivado)
                            {
                                cb.SetFontAndSize(bfT, 170);
                                cb.BeginText();
                                cb.ShowTextAligned(2, "VOID", paginal - 20F, paginaa - 352f, 0);
                                cb.EndText();
                            }

                    //SEGUNDA PAGINA /////

                            document.NewPage();
                            // Template page 2 follows for the same i. Positions use x 10 and a y
                            // counted down from paginaa, so the rows on this page move with the
                            // page height rather than sitting at fixed y values.
                            PdfImportedPage page2 = writer.GetImportedPage(reader, 2);
                            cb.AddTemplate(page2, 0, 0);
                            cb.SetFontAndSize(bfT, 9);
                            cb.BeginText();
                            x2 = 50f; y2 = 725;
                            x = 10; y = paginaa;

                            cb.ShowTextAligned(0, heding[24] + "  " + heding[23] + " " + heding[22] + "  " + heding[28], x2, y2, 0);
                            // c1 and c2 are reused as the two right edges for this page, x 410 and
                            // 525. The first amount sits 9.5 pitches, about 115 points, below the
                            // top edge.
                            c1 = 400; c2 = 515;
                            y -= pt * 9.5f;
                            ii = 78; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x + c1, y, 0);
                            y -= pt * 2;
                            ii = 79; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x + c1, y, 0);
                            y -= pt * 2;
                            ii = 80; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x + c1, y, 0);
                            y -= pt * 2;
                            ii = 81; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x + c1, y, 0);
                            y -= pt * 3;
                            ii = 82; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x + c2, y, 0);
                            y -= pt * 3;
                            ii = 83; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x + c1, y, 0);
                            y -= pt;
                            ii = 84; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x + c1, y, 0);

                            y -= pt * 5;
                            ii = 85; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x + c1, y, 0);
                            y -= pt * 5;
                            ii = 86; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x + c1, y, 0);
                            y -= pt * 3;
                            ii = 87; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x + c2, y, 0);
                            y -= pt * 4;
                            ii = 88; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x + c2, y, 0);
                            y -= pt * 3;
                            ii = 89; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x + c2, y, 0);
                            y -= pt * 2.9f;
                            ii = 90; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x + c2, y, 0);
                            y -= pt * 2;
                            ii = 91; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x + c1, y, 0);
                            y -= pt;
                            ii = 92; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x + c1, y, 0);
                            y -= pt;
                            ii = 93; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x + c1, y, 0);
                            y -= pt;
                            ii = 94; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x + c1, y, 0);
                            y -= pt;
                            ii = 95; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x + c2, y, 0);
                            y -= pt;
                            ii = 96; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x + c2, y, 0);
                            y -= pt * 1.5f;
                            ii = 97; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x + c2, y, 0);
                            y -= pt * 1.9f;
                            ii = 98; Anejo[ii + i] = libs.FormatNumeroComayCent(Anejo[ii + i], 5);
                            cb.ShowTextAligned(2, Anejo[ii + i], x + c2, y, 0);
                            // Closes page 2's text block; the loop then goes on looking for
                            // further entries equal to dat.DSP.
                            cb.EndText();
                    }
                }
                // Close runs once after the loop, so every matching copy ends up in the same
                // document.
                document.Close();
                return true;
            }
            catch (Exception ex)
            {
                // Reports the failure the same way as the other form methods and returns false.
                Cautom tm = new Cautom();
                tm.trampa(1, ex.Message + ".errror  creando d1");
                return false;
            }
        }
    }
}
