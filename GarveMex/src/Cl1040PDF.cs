/*
 * Fills embedded 1040 form templates and a dependents' credit worksheet with caller-supplied
 * strings, and writes each result as a one-page PDF. Each Foma method loads one embedded template
 * and lays its first page, at full size, under a new page. It then draws strings and X marks at
 * fixed offsets from the page's top-right corner through iTextSharp's direct content, adds
 * watermark text on most pages and closes the file. Callers set Direcion_Generar_pdf first,
 * because every output path is that string plus a fixed file name, and pdf_generado then holds the
 * path of the latest file started. Vercionestudiantyl and datasalidasyactivado are shared instance
 * state: a student run sets datasalidasyactivado, which keeps VOID off later pages drawn by the
 * same instance. The second, third and fourth 1040 methods can rescale amounts in the caller's
 * datas array in place, and every method passes an exception message to trampa and returns false
 * on failure.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using iTextSharp.text.pdf;

namespace GarveMex
{
    /// <summary>
    /// Each Foma method creates its own reader, writer, document and fonts and keeps none of them
    /// after it returns, so the only state carried from one call to the next is in the fields
    /// below.
    /// </summary>
    public class Cl1040PDF
    {
        /// <summary>
        /// Backs datasalidasyactivado and starts false. The page methods only ever assign true, and
        /// only when Vercionestudiantyl is on, so nothing in this class clears it except a caller
        /// using the property setter.
        /// </summary>
        bool valbool;
        /// <summary>
        /// pdfgenerado is overwritten by each page method with its full output path just before the
        /// file stream is opened. direciongenerarpdf is the prefix those paths are built from by
        /// plain string concatenation.
        /// </summary>
        string pdfgenerado, direciongenerarpdf;
        automlib.Clasedata dt = new automlib.Clasedata();
        /// <summary>
        /// Starts as an empty string and is read and written only through Servidor.
        /// </summary>
        string servr = "";
        /// <summary>
        /// Backs Vercionestudiantyl. When true, the first three 1040 methods and the worksheet
        /// method draw the rotated student text and set valbool, which also keeps VOID off.
        /// </summary>
        bool valff;
        /// <summary>
        /// Fields keep their defaults, so both flags start false and new pages get VOID until one
        /// of them is turned on. Direcion_Generar_pdf starts null; in string concatenation null
        /// acts as an empty string, so output would then go to the working directory under the bare
        /// file name.
        /// </summary>
        public Cl1040PDF()
        { }
        /// <summary>
        /// True means VOID is not drawn. A caller can set it directly to print pages with no
        /// watermark at all, or a student run sets it. Either way it stays set for every later call
        /// on this instance until the caller sets it to false.
        /// </summary>
        public bool datasalidasyactivado
        {
            get { return valbool; }
            set { this.valbool = value; }
        }
        /// <summary>
        /// Read it right after a call to find the file that call wrote. Each page method replaces
        /// the value, so a caller that needs several paths must save each one before the next
        /// method runs.
        /// </summary>
        public string pdf_generado
        {
            get { return pdfgenerado; }
            set { this.pdfgenerado = value; }
        }
        /// <summary>
        /// Prepended exactly as given to each output file name, so it needs a trailing path
        /// separator to name a folder: "out" would give "out1040pr1.pdf" next to the folder rather
        /// than a file inside it.
        /// </summary>
        public string Direcion_Generar_pdf
        {
            get { return direciongenerarpdf; }
            set { this.direciongenerarpdf = value; }
        }
        public string Servidor
        {
            get { return servr; }
            set { this.servr = value; }
        }
        /// <summary>
        /// Turns on the LICENCIA ESTUDIANTIL watermark. Setting it back to false later does not
        /// bring VOID back, because the first student page already set datasalidasyactivado.
        /// </summary>
        public bool Vercionestudiantyl
        {
            get { return valff; }
            set { this.valff = value; }
        }

        //#####################################  formulatio 1 del 40
        //#####################################  formulatio 1 del 40
        public bool Foma1040P1(string[] datas, string[] datas2, string[] heding, int tIp)
        {
            // Writes the first 1040 page to "1040pr1.pdf". datas holds line values, datas2 holds
            // "1" flags and heding holds names, identifiers and address parts. tIp == 1 lowers the
            // preparer block by 14 points. Identifier strings in datas are reformatted in place,
            // so the caller's array changes, and passing the same array again adds the spacing a
            // second time. Every index read here must exist (datas up to 43, datas2 up to 12,
            // heding up to 83). Otherwise the call ends in the catch below and returns false.
            try
            {
                // The template is looked up in the assembly that contains this class, not the
                // caller's, so the PDF has to be embedded in this project.
                System.Reflection.Assembly a = System.Reflection.Assembly.GetExecutingAssembly();
                // The resource name for this page's template. Each page method has its own name,
                // and all of them follow the same dotted rule.
                string ip ="GarveMex.fed.fed1.pdf";
                // GetManifestResourceStream returns null unless an embedded resource has exactly
                // this name: the default namespace plus the folder path, joined with dots. Moving
                // or renaming the template changes the name needed here.
                System.IO.Stream fic = a.GetManifestResourceStream(ip);
                PdfReader reader = new PdfReader(fic);
                int npag = reader.NumberOfPages;
                // Page 1 sets the output page size. x and y start at its width and height, the
                // top-right corner, and every position below is an offset down and left from
                // there.
                iTextSharp.text.Rectangle tam = reader.GetPageSize(1);
                float rot = tam.Width;
                float ror = tam.Height;
                float x = rot, y = ror;

                // BinRecordLectorI is called on c, with cnx.SetupyConfig as its first argument,
                // only for the preparer block near the end. trampa is reached through a separate
                // instance in the catch.
                automlib.Cautom c = new automlib.Cautom();
                automlib.Clasedata cnx = new automlib.Clasedata();

                // ax and ay keep the top-right corner unchanged for the watermarks, because x and
                // y are reused later as the checkbox and preparer positions.
                float ax = x, ay = y;
                // x1 and y1 are the drawing cursor. Almost every step below moves them relative to
                // the last position, so inserting or removing one step shifts every later entry on
                // the page.
                float x1 = x, y1 = y;
                // yy is the row pitch in points, and most vertical moves below are multiples of
                // it. For example, yy * 2 = 24.2 skips one printed line.
                float yy = 12.1f;
                // The 50-point margins only affect flowing content. ShowTextAligned on the direct
                // content uses absolute page coordinates, so the margins do not move anything
                // drawn here.
                Document doc = new Document(tam, 50, 50, 50, 50);
                pdf_generado = Direcion_Generar_pdf + "1040pr1.pdf";
                // FileMode.Create truncates an existing file of the same name, so each run
                // replaces the previous page instead of appending to it.
                PdfWriter wr = PdfWriter.GetInstance(doc, new System.IO.FileStream(pdf_generado, System.IO.FileMode.Create));
                // The document has to be opened before a page or any direct content can be added.
                doc.Open();
                PdfContentByte content = wr.DirectContent;
                doc.NewPage();
                // Only page 1 of the template is imported. AddTemplate at (0, 0) lays it under
                // everything drawn afterwards, so it has to come before the text.
                PdfImportedPage pag1 = wr.GetImportedPage(reader, 1);
                content.AddTemplate(pag1, 0, 0);
                // Both fonts are standard Type 1 fonts and are not embedded (the false argument).
                // bf, Helvetica Bold in CP1252, draws all form text, marks and VOID; bf1, Courier
                // in CP1250, is used only for the student watermark.
                BaseFont bf = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, false);
                BaseFont bf1 = BaseFont.CreateFont(BaseFont.COURIER, BaseFont.CP1250, false);
                // Size 9 is the default for this page. The character boxes switch to 10 and the
                // preparer block to 6 further down.
                content.SetFontAndSize(bf, 9);

                // A single text object holds every form entry on this page, from the heading rows
                // to the preparer lines. Font size changes happen inside it, and it is closed
                // before the watermarks.
                content.BeginText();
                // 535 points left of the right edge and 109 below the top is the start of the
                // first heading row; on a 612-point-wide page that is 77 points from the left
                // edge.
                x1 -= 535;
                y1 -= 109;
                // consy is shared by both heading rows. The second row only draws it inside its
                // own Length check, so a value left over from the first row is never printed
                // there.
                string consy ="";
                // When datas2[12] is "1" the two heading rows swap. The first row takes
                // heding[43], [59], [44], [45] and [46], and the second takes [24], [23], [22],
                // [29] and [28]. For any other value the order is the reverse.
                if (datas2[12] != "1")
                {
                    // Alignment 0 anchors text at its left end. Each heading row puts the first
                    // name pair at x1, the second pair 220 points right of it and the identifier
                    // 405 points right of it.
                    content.ShowTextAligned(0, heding[24] + "  " + heding[23], x1, y1, 0);
                    content.ShowTextAligned(0, heding[22] + "  " + heding[29], x1 + 220, y1, 0);
                    // The identifier is reformatted only when it is longer than 9 characters. A
                    // 9-character value without dashes leaves consy empty, so the box prints
                    // blank. Example: "123-45-6789" becomes "123 45 6789", then "123   45 6789",
                    // then "123   45     6789".
                    if (heding[28].Length > 9)
                    {
                        consy = heding[28];
                        consy = consy.Replace("-", " ");
                        consy = consy.Insert(3, "  ");
                        consy = consy.Insert(9, "    ");
                    }
                    
                }
                else
                {
                    // In this order the second pair, heding[44] and heding[45], is joined by one
                    // space instead of the two used for the other slots.
                    content.ShowTextAligned(0, heding[43] + "  " + heding[59], x1, y1, 0);
                    content.ShowTextAligned(0, heding[44] + " " + heding[45], x1 + 220, y1, 0);
                    if (heding[46].Length > 9)
                    {
                        consy = heding[46];
                        consy = consy.Replace("-", " ");
                        consy = consy.Insert(3, "  ");
                        consy = consy.Insert(9, "    ");
                    }
                    
                }
                // consy is drawn even when it is empty, so this call always runs.
                content.ShowTextAligned(0, consy, x1 + 405, y1, 0);
                
                // Second heading row. Names print only when datas2[2] is "1"; the identifier
                // prints when datas2[2] or datas2[3] is "1". Its second Insert adds two spaces
                // instead of four, so the same input gives "123   45   6789".
                y1 -= 22;
                if (datas2[12] != "1")
                {
                    if (datas2[2] == "1")
                    {
                        content.ShowTextAligned(0, heding[43] + "  " + heding[59], x1, y1, 0);
                        content.ShowTextAligned(0, heding[44] + " " + heding[45], x1 + 220, y1, 0);
                    }
                    // If the chosen identifier is 9 characters or fewer, this row draws no
                    // identifier at all. The first row, by contrast, always draws consy, even when
                    // it is empty.
                    if (datas2[2] == "1" || datas2[3] == "1")
                    {
                        if (heding[46].Length > 9)
                        {
                            consy = heding[46];
                            consy = consy.Replace("-", " ");
                            consy = consy.Insert(3, "  ");
                            consy = consy.Insert(9, "  ");
                            content.ShowTextAligned(0, consy, x1 + 405, y1, 0);
                        }
                    }
                }
                else
                {
                    if (datas2[2] == "1")
                    {

                        // Same slots and two-space joins that the first row uses when datas2[12]
                        // is not "1".
                        content.ShowTextAligned(0, heding[24] + "  " + heding[23], x1, y1, 0);
                        content.ShowTextAligned(0, heding[22] + "  " + heding[29], x1 + 220, y1, 0);
                       
                    }
                    if (datas2[2] == "1" || datas2[3] == "1")
                    {
                        if (heding[28].Length > 9)
                        {
                            consy = heding[28];
                            consy = consy.Replace("-", " ");
                            consy = consy.Insert(3, "  ");
                            consy = consy.Insert(9, "  ");
                            content.ShowTextAligned(0, consy, x1 + 405, y1, 0);
                        }
                    }
                }
                y1 -= 22;
                // heding[4] and heding[5] go one row (22 points) below the second heading row.
                content.ShowTextAligned(0, heding[4] + " " + heding[5], x1, y1, 0);
                // 25 points down, three more than the 22 points between heading rows, to reach the
                // address row.
                y1 -= 25;
                // heding[6] and heding[83] are joined by a hyphen; the other parts are separated
                // by two spaces.
                content.ShowTextAligned(0, heding[76] + "  " + heding[74] + "  " + heding[6] + "-" + heding[83], x1, y1, 0);
                // x and y branch off from the address row to place the three checkbox marks, while
                // y1 keeps following the heading column.
                x = x1;
                y = y1;
                // The marks sit 12 points left of the heading text and start 40 points below the
                // address line. The three boxes are 12.5 and then 12 points apart.
                x -= 12;
                y -= 40;
                // A mark is drawn only for the exact string "1". Any other value, including null,
                // leaves the box blank without an exception, because string equality accepts null.
                if (datas2[1] == "1")
                {

                    content.ShowTextAligned(0, "X", x, y, 0);
                }
                y -= 12.5f;
                if (datas2[2] == "1")
                {
                    content.ShowTextAligned(0, "X", x, y, 0);
                }
                y -= 12f;
                // y1 restarts from the third checkbox so the name drawn for datas2[3] lands 11
                // points under it, raised by 2.
                y1 = y;
                y1 -= 11;

                if (datas2[3] == "1")
                {
                    content.ShowTextAligned(0, "X", x, y, 0);
                    // This name always uses heding[43], [59], [44] and [45], whatever datas2[12]
                    // holds.
                    content.ShowTextAligned(0, heding[43] +"  "+ heding[59]+" "+ heding[44]+" "+ heding[45], x1 + 69, y1 + 2, 0);
                }
                // Four dependent rows, 12 points apart. The name is at x1, the identifier 227
                // points to the right and the third column 350 points to the right. The fourth row
                // reads datas[16], [15] and [14], in that order.
                y1 -= 58;
                // First dependent row: name datas[2], identifier datas[3], third column datas[4].
                // It sits 58 points below the line used for the datas2[3] name.
                content.ShowTextAligned(0, datas[2], x1, y1, 0);
                // Dashes are stripped first. Values longer than 8 characters then get four spaces
                // after the 3rd character and five at position 9. Example: "123-45-6789" becomes
                // "123456789", then "123    456789", then "123    45     6789".
                datas[3] =datas[3].Replace("-","");
                if (datas[3].Length > 8)
                {
                    // The second Insert counts the four spaces just added, so position 9 falls
                    // after three digits, four spaces and two digits.
                    datas[3] = datas[3].Insert(3, "    ");
                    datas[3] = datas[3].Insert(9, "     ");
                }
                // Alignment 0, so the identifier grows rightward from 227 points past x1, and the
                // inserted spaces widen it toward the third column at 350.
                content.ShowTextAligned(0, datas[3], x1 + 227, y1, 0);
                content.ShowTextAligned(0, datas[4], x1 + 350, y1, 0);
                // Second dependent row, datas[5] to datas[7], with the same positions and
                // identifier spacing as the first.
                y1 -= 12;
                content.ShowTextAligned(0, datas[5], x1, y1, 0);
                datas[6] = datas[6].Replace("-", "");
                if (datas[6].Length > 8)
                {
                    datas[6] = datas[6].Insert(3, "    ");
                    datas[6] = datas[6].Insert(9, "     ");
                }
                content.ShowTextAligned(0, datas[6], x1 + 227, y1, 0);
                content.ShowTextAligned(0, datas[7], x1 + 350, y1, 0);
                // Third dependent row, datas[8] to datas[10].
                y1 -= 12;
                content.ShowTextAligned(0, datas[8], x1, y1, 0);
                datas[9] = datas[9].Replace("-", "");
                if (datas[9].Length > 8)
                {
                    datas[9] = datas[9].Insert(3, "    ");
                    datas[9] = datas[9].Insert(9, "     ");
                }
                content.ShowTextAligned(0, datas[9], x1 + 227, y1, 0);
                content.ShowTextAligned(0, datas[10], x1 + 350, y1, 0);
                y1 -= 12;
                content.ShowTextAligned(0, datas[16], x1, y1, 0);
                datas[15] = datas[15].Replace("-", "");
                if (datas[15].Length > 8)
                {
                    datas[15] = datas[15].Insert(3, "    ");
                    datas[15] = datas[15].Insert(9, "     ");
                }
                content.ShowTextAligned(0, datas[15], x1 + 227, y1, 0);
                content.ShowTextAligned(0, datas[14], x1 + 350, y1, 0);
                // Moves to the amount column, 50 points in from the right edge (562 on a
                // 612-point-wide page). Amounts are drawn with alignment code 2; names and marks
                // use 0.
                x1 += 485;
                y1 -= yy;
                // Alignment 2 right-aligns, so each amount ends at x1 and longer values extend to
                // the left. datas[17] is one line below the last dependent row.
                content.ShowTextAligned(2, datas[17], x1, y1, 0);
                // Stepping yy * 2 leaves one form line empty between datas[17] and datas[18].
                y1 -= yy * 2;
                content.ShowTextAligned(2, datas[18], x1, y1, 0);
                y1 -= yy;
                // datas[19] is one line below datas[18]. The next step then moves into the inner
                // column at the same one-line pitch.
                content.ShowTextAligned(2, datas[19], x1, y1, 0);
                y1 -= yy;
                // datas[20] to datas[23] sit in an inner column 110 points left of the amount
                // column. x1 returns to the amount column before datas[24].
                x1 -= 110;
                content.ShowTextAligned(2, datas[20], x1, y1, 0);
                y1 -= yy;
                content.ShowTextAligned(2, datas[21], x1, y1, 0);
                y1 -= yy;
                content.ShowTextAligned(2, datas[22], x1, y1, 0);
                y1 -= yy;
                content.ShowTextAligned(2, datas[23], x1, y1, 0);
                x1 += 110;
                y1 -= yy;
                // datas[24] returns to the amount column one line below datas[23]. datas[25]
                // follows after a skipped line, and datas[26] one line after that.
                content.ShowTextAligned(2, datas[24], x1, y1, 0);
                y1 -= yy * 2;
                content.ShowTextAligned(2, datas[25], x1, y1, 0);
                y1 -= yy;
                content.ShowTextAligned(2, datas[26], x1, y1, 0);
                // The mark for datas[41] goes 104 points left of the amount column and 2 points
                // below the datas[26] baseline.
                if (datas[41] == "1")
                {
                    content.ShowTextAligned(0, "X", x1 - 104, y1 - 2, 0);
                }
                y1 -= yy;
                // ct selects the datas entry that is spread one character per box below.
                int ct=30;
                // One line plus 7 more points down, so the characters sit on a baseline inside the
                // boxes rather than on a form line.
                y1 -= 7;
                // Jumps from the amount column to the first of nine character boxes, 418 points to
                // its left (144 on a 612-point-wide page).
                x1 -= 418;
                int ce;
                // nox14 is the horizontal step from one box to the next.
                float nox14 = 14.8f ;
                content.SetFontAndSize(bf, 10);
                // The nine steps below fill the boxes right-aligned. Box k (1 to 9) shows the
                // character at Length - (10 - k), and only if the string is that long. Example:
                // "12345" leaves boxes 1–4 empty and puts '1' to '5' in boxes 5–9. A value longer
                // than 9 shows only its last nine characters, and an empty string draws nothing.
                if (datas[ct].Length > 8)
                {
                    // For a 12-character value ce = 3, so the first box shows the fourth character
                    // and the first three are never printed.
                    ce = datas[ct].Length - 9;
                    // Substring(ce, 1) takes exactly one character, so each box gets a single
                    // glyph left-aligned at that box's x.
                    content.ShowTextAligned(0, datas[ct].Substring(ce, 1), x1, y1, 0);
                }
                // Each box step is 14.8 points, so from the first box to the ninth is 8 steps,
                // 118.4 points.
                x1 += nox14;
                if (datas[ct].Length > 7)
                {
                    ce = datas[ct].Length - 8;
                    content.ShowTextAligned(0, datas[ct].Substring(ce, 1), x1, y1, 0);
                }
                x1 += nox14;
                if (datas[ct].Length > 6)
                {
                    ce = datas[ct].Length - 7;
                    content.ShowTextAligned(0, datas[ct].Substring(ce, 1), x1, y1, 0);
                }
                x1 += nox14;
                if (datas[ct].Length > 5)
                {
                    ce = datas[ct].Length - 6;
                    content.ShowTextAligned(0, datas[ct].Substring(ce, 1), x1, y1, 0);
                }
                x1 += nox14;
                if (datas[ct].Length > 4)
                {
                    ce = datas[ct].Length - 5;
                    content.ShowTextAligned(0, datas[ct].Substring(ce, 1), x1, y1, 0);
                }
                x1 += nox14;
                if (datas[ct].Length > 3)
                {
                    ce = datas[ct].Length - 4;
                    content.ShowTextAligned(0, datas[ct].Substring(ce, 1), x1, y1, 0);
                }
                x1 += nox14;
                if (datas[ct].Length > 2)
                {
                    ce = datas[ct].Length - 3;
                    content.ShowTextAligned(0, datas[ct].Substring(ce, 1), x1, y1, 0);
                }
                x1 += nox14;
                if (datas[ct].Length > 1)
                {
                    ce = datas[ct].Length - 2;
                    content.ShowTextAligned(0, datas[ct].Substring(ce, 1), x1, y1, 0);
                }
                x1 += nox14;
                if (datas[ct].Length > 0)
                {
                    ce = datas[ct].Length - 1;
                    // The ninth box holds the last character whenever the string is not empty.
                    content.ShowTextAligned(0, datas[ct].Substring(ce, 1), x1, y1, 0);
                }
                // Back to size 9 after the boxes.
                content.SetFontAndSize(bf, 9);
                // The datas[42] mark is 5.9 box steps (87.32 points) right of the ninth box. The
                // datas[43] mark is 55 points further right and half a point higher.
                x1 += nox14 * 5.9f;
                if (datas[42] == "1")
                {
                    // Each mark is drawn at the current size 9 and raised slightly off the box
                    // baseline, by 1 point here.
                    content.ShowTextAligned(0, "X", x1, y1 + 1, 0);
                }
                if (datas[43] == "1")
                {
                    content.ShowTextAligned(0, "X", x1 + 55, y1 + 1.5f, 0);
                }
                // The next row is 1.5 lines lower. Moving back 14 box steps (207.2 points) from
                // the mark puts the first of the 17 boxes 1.48 points left of the first box in the
                // row above (8 × 14.8 + 87.32 − 207.2 = −1.48).
                y1 -= yy * 1.5f;
                x1 -= nox14 * 14;
                // ct now selects datas[31] for the row of seventeen boxes.
                ct = 31;
               content.SetFontAndSize(bf, 10);
                // Same right-aligned fill with seventeen boxes. A value of 17 or fewer characters
                // ends in the last box; a longer one keeps only its last 17 characters.
                if (datas[ct].Length > 16)
                {
                    // For a 20-character value ce = 3, so the first box shows the fourth character
                    // and the first three are dropped.
                    ce = datas[ct].Length - 17;
                    content.ShowTextAligned(0, datas[ct].Substring(ce, 1), x1, y1, 0);
                }
                x1 += nox14;
                if (datas[ct].Length > 15)
                {
                    ce = datas[ct].Length - 16;
                    content.ShowTextAligned(0, datas[ct].Substring(ce, 1), x1, y1, 0);
                }
                x1 += nox14;
                if (datas[ct].Length > 14)
                {
                    ce = datas[ct].Length - 15;
                    content.ShowTextAligned(0, datas[ct].Substring(ce, 1), x1, y1, 0);
                }
                x1 += nox14;
                if (datas[ct].Length > 13)
                {
                    ce = datas[ct].Length - 14;
                    content.ShowTextAligned(0, datas[ct].Substring(ce, 1), x1, y1, 0);
                }
                x1 += nox14;
                if (datas[ct].Length > 12)
                {
                    ce = datas[ct].Length - 13;
                    content.ShowTextAligned(0, datas[ct].Substring(ce, 1), x1, y1, 0);
                }
                x1 += nox14;
                if (datas[ct].Length > 11)
                {
                    ce = datas[ct].Length - 12;
                    content.ShowTextAligned(0, datas[ct].Substring(ce, 1), x1, y1, 0);
                }
                x1 += nox14;
                if (datas[ct].Length > 10)
                {
                    ce = datas[ct].Length - 11;
                    content.ShowTextAligned(0, datas[ct].Substring(ce, 1), x1, y1, 0);
                }
                x1 += nox14;
                if (datas[ct].Length > 9)
                {
                    ce = datas[ct].Length - 10;
                    content.ShowTextAligned(0, datas[ct].Substring(ce, 1), x1, y1, 0);
                }
                x1 += nox14;
                // For a 10-character value this box has ce = 1 and shows the second character. The
                // first character went to the box before it, where ce was 0.
                if (datas[ct].Length > 8)
                {
                    ce = datas[ct].Length - 9;
                    content.ShowTextAligned(0, datas[ct].Substring(ce, 1), x1, y1, 0);
                }
                x1 += nox14;
                if (datas[ct].Length > 7)
                {
                    ce = datas[ct].Length - 8;
                    content.ShowTextAligned(0, datas[ct].Substring(ce, 1), x1, y1, 0);
                }
                x1 += nox14;
                if (datas[ct].Length > 6)
                {
                    ce = datas[ct].Length - 7;
                    content.ShowTextAligned(0, datas[ct].Substring(ce, 1), x1, y1, 0);
                }
                x1 += nox14;
                if (datas[ct].Length > 5)
                {
                    ce = datas[ct].Length - 6;
                    content.ShowTextAligned(0, datas[ct].Substring(ce, 1), x1, y1, 0);
                }
                x1 += nox14;
                if (datas[ct].Length > 4)
                {
                    ce = datas[ct].Length - 5;
                    content.ShowTextAligned(0, datas[ct].Substring(ce, 1), x1, y1, 0);
                }
                x1 += nox14;
                if (datas[ct].Length > 3)
                {
                    ce = datas[ct].Length - 4;
                    content.ShowTextAligned(0, datas[ct].Substring(ce, 1), x1, y1, 0);
                }
                x1 += nox14;
                if (datas[ct].Length > 2)
                {
                    ce = datas[ct].Length - 3;
                    content.ShowTextAligned(0, datas[ct].Substring(ce, 1), x1, y1, 0);
                }
                x1 += nox14;
                if (datas[ct].Length > 1)
                {
                    ce = datas[ct].Length - 2;
                    content.ShowTextAligned(0, datas[ct].Substring(ce, 1), x1, y1, 0);
                }
                x1 += nox14;
                if (datas[ct].Length > 0)
                {
                    ce = datas[ct].Length - 1;
                    // The last box always gets the final character of a non-empty value, just as
                    // in the nine-box row.
                    content.ShowTextAligned(0, datas[ct].Substring(ce, 1), x1, y1, 0);
                }
                // Back to size 9 for the remaining amounts and the option marks.
                content.SetFontAndSize(bf, 9);

                // Two full lines (24.2 points) below the seventeen boxes.
                y1 -= yy;
                y1 -= yy;
                // After the 17th box, x1 is 236.8 points right of the row start. Adding 75 and
                // then 110 lands 2.32 points right of the amount column used above (page width −
                // 47.68 against − 50).
                x1 += 75;
                // datas[27] is right-aligned 75 points after the last box. datas[28] then moves
                // 110 points further right and two lines down.
                content.ShowTextAligned(2, datas[27], x1, y1, 0);
                x1 += 110;
                y1 -= yy*2;
                content.ShowTextAligned(2, datas[28], x1, y1, 0);
                // The two option marks sit 111 points left of datas[28] and 1.1 lines below it.
                x = x1-111;
                // y starts on the datas[28] baseline. The marks hang 1.1 lines (13.31 points)
                // below it.
                y = y1;
                y -= yy * 1.1f;
                // Exactly one of the two boxes is always marked. The left one is marked when
                // datas2[4] is "1"; for any other value, the one 115 points to its right is
                // marked.
                if (datas2[4] == "1") 
                {
                    content.ShowTextAligned(0, "X", x, y, 0);
                }
                else
                {
                    // The alternative mark lands 4 points right of the datas[28] anchor (−111 +
                    // 115).
                    content.ShowTextAligned(0, "X", x + 115, y, 0);
                }
                // y drops 11.6 lines to the preparer area, which is drawn at size 6.
                y -= yy * 11.6f;
                // Size 6 stays in effect for both preparer lines, until the text object closes.
                content.SetFontAndSize(bf, 6);

                // Fallback used when no record is read: 25 two-space strings, so the preparer
                // lines still print (as blanks) and every index up to 21 exists. A non-null result
                // also needs at least 22 entries, because resul[21] is read.
                string[] aut = new string[25];
                // Every fallback entry is two spaces rather than empty. A missing record therefore
                // still yields the same line shapes, with runs of spaces where the values would
                // be.
                for (int n = 0; n < aut.Length; n++)
                {
                    aut[n] = "  ";
                }
                // The record read here, with cnx.SetupyConfig and an empty second argument,
                // supplies every preparer field. When it is null, the blank fallback above
                // replaces it.
                string[] resul = c.BinRecordLectorI(cnx.SetupyConfig, "");
                if (resul == null)
                {
                    resul = aut;
                }
                // Net of the 1.1-line drop to the marks, the 11.6 lines down and this 0.8 back up,
                // the first preparer line is 11.9 lines (143.99 points) below datas[28]'s row
                // before the tIp adjustment.
                y += yy*0.8f;
                if (tIp == 1)
                {
                    y -= 14;
                }
                // The x -= 220 inside the call changes x itself. resul[8] therefore lands 310
                // points right of the new x, and the second line starts at the new x.
                content.ShowTextAligned(0, resul[1] + " " + resul[2] + " " + resul[6] + " " + resul[7], x -= 220, y, 0);
                // resul[8] shares the first preparer line. After the shift, x is 331 points left
                // of the datas[28] anchor, so resul[8] lands 21 points left of it.
                content.ShowTextAligned(0, resul[8], x+310, y, 0);
                // The second preparer line is only 0.8 line (9.68 points) lower, tighter than the
                // 12.1-point form rows, matching the size-6 text.
                y -= yy * 0.8f;
                // Indices 4, 10, 11, 13, 14 and 21 make up this line. resul[4] is followed by one
                // space and the rest are separated by two.
                content.ShowTextAligned(0, resul[4] + " " + resul[10] + "  " + resul[11] + "  " + resul[13] + "  " + resul[14] + "  " + resul[21], x, y, 0);
                // The form text object ends here. Text can only be shown inside a text object, so
                // each watermark below opens its own BeginText/EndText pair.
                content.EndText();

                // The student text is drawn twice, rotated 90 degrees, at 420 and 220 points left
                // of the right edge and 52 points below the top. Setting datasalidasyactivado here
                // keeps VOID off this page and every later page drawn by this instance.
                if (Vercionestudiantyl == true)
                {
                    datasalidasyactivado = true;
                    content.SetFontAndSize(bf1, 17);
                    content.BeginText();
                    // Alignment 2 with rotation 90 makes the string end at the anchor and run down
                    // the page from it, reading bottom to top.
                    content.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", ax - 420, ay - 52, 90);
                    // The second copy is identical and parallel, 200 points to the right of the
                    // first.
                    content.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", ax - 220, ay - 52, 90);
                    content.EndText();
                }

                // VOID is drawn at size 170 only when neither this call nor an earlier one set
                // datasalidasyactivado.
                if (datasalidasyactivado == false)
                {
                    // VOID is right-aligned 20 points in from the right edge, with its baseline
                    // 352 points below the top, at size 170 in Helvetica Bold.
                    content.SetFontAndSize(bf, 170);
                    content.BeginText();
                    content.ShowTextAligned(2, "VOID", ax - 20, ay - 352, 0);
                    content.EndText();
                }
                // Close finishes the PDF. An exception before this point leaves pdf_generado
                // naming an unfinished file.
                doc.Close();
                // true is returned only after Close has finished writing the file.
                return true;
            }
            catch (Exception ex)
            {
                // Any failure, such as a missing template, a short array or a null string, is
                // passed to trampa with its message and turned into false. Callers must check the
                // result rather than the file at pdf_generado.
                automlib.Cautom c = new automlib.Cautom();
                c.trampa(1, ex.Message + ".errror  creando d1");
                return false;
            }
        }
        //#####################################  formulario 2 del 40
        //#####################################  formulario 2 del 40
        //#####################################  formulario 2 del 40
        public bool Foma1040P2(string[] datas, string[] heding, int porciento, bool conyugeSy)
        {
            
            // Writes the second 1040 page, to "1040pr2C.pdf" when conyugeSy is true and to
            // "1040pr2.pdf" otherwise. When porciento is not 0, each amount read through idx is
            // multiplied by the factor from Sacaporciento and written back into datas. The
            // caller's array then holds the scaled values, and a second call with the same array
            // scales them again.
            try
            {
                // Same setup as the first page, using the fed2 template. All positions are again
                // offsets from the top-right corner.
                System.Reflection.Assembly a = System.Reflection.Assembly.GetExecutingAssembly();
                string ip ="GarveMex.fed.fed2.pdf";
                System.IO.Stream fic = a.GetManifestResourceStream(ip);
                PdfReader reader = new PdfReader(fic);
                int npag = reader.NumberOfPages;
                iTextSharp.text.Rectangle tam = reader.GetPageSize(1);
                float rot = tam.Width;
                float ror = tam.Height;
                float x = rot, y = ror;
                automlib.Cautom c = new automlib.Cautom();
                automlib.Clasedata cnx = new automlib.Clasedata();
                // x1 and y1 are the cursor. ax and ay start as the corner but are reused below as
                // the anchor of the name row.
                float x1 = x, y1 = y, yy = 12.1f, ay = y, ax = x;
                Document doc = new Document(tam, 50, 50, 50, 50);
               
                // The two checks are complementary, so exactly one file name is chosen.
                if (conyugeSy)
                {
                    pdf_generado = Direcion_Generar_pdf + "1040pr2C.pdf";
                }
                if (!conyugeSy)
                {
                    pdf_generado = Direcion_Generar_pdf + "1040pr2.pdf";
                }
                // FileMode.Create replaces an earlier file of the same name, so each of the two
                // variants keeps only its latest run.
                PdfWriter wr = PdfWriter.GetInstance(doc, new System.IO.FileStream(pdf_generado, System.IO.FileMode.Create));
                doc.Open();
                PdfContentByte content = wr.DirectContent;
                doc.NewPage();
                PdfImportedPage pag1 = wr.GetImportedPage(reader, 1);
                content.AddTemplate(pag1, 0, 0);
                BaseFont bf = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, false);
                BaseFont bf1 = BaseFont.CreateFont(BaseFont.COURIER, BaseFont.CP1250, false);
                content.SetFontAndSize(bf, 9);
                // This text object holds every entry on the page and is closed before the
                // watermarks.
                content.BeginText();
                content.SetFontAndSize(bf, 9);
                // dts first holds the factor from Sacaporciento and then the product for the
                // current entry. It is reused by every block, so each block recomputes the factor
                // before using it.
                double dts=0;
                // idx names the entry of the current block. Each block scales datas[idx] in place
                // if needed and then draws that same entry, so a block's idx must match the index
                // it draws.
                int idx=1;
                // Empty and "0" entries are left untouched, and so is every entry when porciento
                // is 0. Other values go through tranformacadeadouble, and the product is stored
                // with double.ToString(). No rounding or thousands separator is applied, and the
                // decimal separator follows the current culture: 1234.5 can come out as "1234,5".
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                // The amount column is 50 points in from the right edge and starts 7.8 lines below
                // the top.
                x1 -= 50;
                y1 -= (yy * 7.8f);
                // datas[1] is right-aligned at the column, 7.8 lines (94.38 points) below the top.
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                // Two lines separate each of the first three amounts.
                y1 -= yy * 2;
                idx = 2;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 2;
                idx = 3;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                // 3.8 lines down to the row holding datas[4], datas[5] and, below it, the name
                // row.
                y1 -= yy * 3.8f;
                // datas[4] is left-aligned 425 points left of the column, 475 from the right edge.
                // datas[5] is left-aligned 59 points left of the column, 109 from the edge.
                content.ShowTextAligned(0, datas[4], x1 - 425, y1, 0);
                // Values longer than 9 characters get two spaces after the 3rd character and three
                // at position 9, so "ABCDEFGHIJ" becomes "ABC  DEFG   HIJ". Dashes are not removed
                // here.
                if (datas[5].Length > 9)
                {
                    datas[5] = datas[5].Insert(3, "  ");
                    datas[5] = datas[5].Insert(9, "   ");
                }
                content.ShowTextAligned(0, datas[5], x1 - 59, y1, 0);
                // ax and ay are reused here as the anchor of the name row. The watermarks below
                // use x and y, which still hold the page width and height.
                ax = x1 + 2;
                ay = y1;
                // With conyugeSy the row shows heding[43], [59], [44] and identifier [46];
                // otherwise it shows [24], [23], [22] and [28].
                if (conyugeSy)
                {
                    // The three name slots are joined by single spaces. They start 425 points left
                    // of ax, which puts them 473 points from the right edge; the identifier starts
                    // 107 points from it.
                    content.ShowTextAligned(0, heding[43] + " " + heding[59] + " " + heding[44], ax - 425, ay, 0);
                    string consy = heding[46];
                    // Dashes are removed, then two spaces go after the 3rd character and five at
                    // position 7, so "123-45-6789" gives "123  45     6789". Values of 9 or fewer
                    // characters print as given.
                    if (heding[46].Length > 9)
                    {
                        consy = consy.Replace("-", "");
                        consy = consy.Insert(3, "  ");
                        consy = consy.Insert(7, "     ");
                    }
                    content.ShowTextAligned(0, consy, ax - 59, ay, 0);
                }
                else
                {
                    content.ShowTextAligned(0, heding[24] + " " + heding[23] + " " + heding[22], ax - 425, ay, 0);
                    string consy = heding[28];
                    if (heding[28].Length > 9)
                    {
                        consy = consy.Replace("-", "");
                        consy = consy.Insert(3, "  ");
                        consy = consy.Insert(7, "     ");
                    }
                    content.ShowTextAligned(0, consy, ax - 59, ay, 0);
                }
                // From here the amounts fall into columns at 0, 109, 200 and 272 points left of
                // x1. The offset each idx uses is tied to its place on the template.
                y1 -= (yy * 7.2f);
                idx = 6;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                // datas[6] and datas[7] use the column 109 points left. datas[8] and datas[9] then
                // return to the main column, one line apart.
                content.ShowTextAligned(2, datas[idx], x1 - 109, y1, 0);
                y1 -= yy * 1f;
                idx = 7;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 - 109, y1, 0);
                y1 -= yy * 1f;
                idx = 8;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 1f;
                idx = 9;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 1f;
                idx = 10;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                // datas[10] and datas[11] share one row: [10] is 200 points left of the column and
                // [11] is in it.
                content.ShowTextAligned(2, datas[idx], x1 - 200, y1, 0);
                idx = 11;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                // datas[12] to datas[16] step down one line each in the main column.
                y1 -= yy * 1f;
                idx = 12;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 1f;
                idx = 13;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 1f;
                idx = 14;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 1f;
                idx = 15;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 1f;
                idx = 16;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                // Three lines down to datas[17]. Calling its row S, the positions below are given
                // in lines from S.
                y1 -= yy * 3f;
                idx = 17;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                // Five lines down to the start of the column 272 points left: datas[18] is at S −
                // 5, and the block reaches datas[31] at S − 23.8.
                y1 -= yy * 5f;
                idx = 18;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 - 272, y1, 0);
                y1 -= yy * 1f;
                idx = 19;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 - 272, y1, 0);
                y1 -= yy * 1f;
                idx = 20;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 - 272, y1, 0);
                y1 -= yy * 1f;
                idx = 21;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 - 272, y1, 0);
                // A 4.7-line gap comes before datas[22], then 2.1 lines before datas[23] at S −
                // 14.8.
                y1 -= yy * 4.7f;
                idx = 22;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 - 272, y1, 0);
                y1 -= yy * 2.1f;
                idx = 23;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 - 272, y1, 0);
                y1 -= yy * 1f;
                idx = 24;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 - 272, y1, 0);
                y1 -= yy * 1f;
                idx = 25;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 - 272, y1, 0);
                y1 -= yy * 1f;
                idx = 26;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 - 272, y1, 0);
                y1 -= yy * 1f;
                idx = 27;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 - 272, y1, 0);
                y1 -= yy * 1f;
                idx = 28;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 - 272, y1, 0);
                // Two lines before datas[29]. datas[30] and datas[31] follow one line apart.
                y1 -= yy * 2;
                idx = 29;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 - 272, y1, 0);
                y1 -= yy * 1f;
                idx = 30;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 - 272, y1, 0);
                y1 -= yy * 1f;
                idx = 31;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 - 272, y1, 0);
                // Moves back up 19 lines so the following amounts fill the x1 column beside the
                // block just written at x1 - 272.
                y1 += yy * 19;
                // Adding 19 lines to S − 23.8 puts datas[32] at S − 4.8, which is 0.2 line (2.42
                // points) above the datas[18] row.
                idx = 32;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                // Two lines down. datas[33] to datas[39] then step one line each, ending at S −
                // 12.8.
                y1 -= yy * 2;
                idx = 33;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 1f;
                idx = 34;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 1f;
                idx = 35;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 1f;
                idx = 36;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 , y1, 0);
                y1 -= yy * 1f;
                idx = 37;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 , y1, 0);
                y1 -= yy * 1f;
                idx = 38;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 , y1, 0);
                y1 -= yy * 1f;
                idx = 39;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 , y1, 0);
                // After two more lines, datas[40] is at S − 14.8, level with datas[23]. datas[41],
                // two lines lower, is level with datas[25].
                y1 -= yy * 2;
                idx = 40;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 , y1, 0);
                y1 -= yy*2;
                idx = 41;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 , y1, 0);
                // 3.2 lines down to S − 20 for the first of five paired rows, which then step one
                // line each.
                y1 -= yy * 3.2f;
                idx = 43;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                // From here each odd idx (43 to 51) is a scaled amount. The even entry before it
                // (42 to 50) is printed unscaled, 100 points to its left on the same row.
                content.ShowTextAligned(2, datas[42], x1 - 100, y1, 0);
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy;
                idx = 45;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                // datas[44], [46], [48] and [50] are the unscaled left-hand entries beside idx 45,
                // 47, 49 and 51.
                content.ShowTextAligned(2, datas[44], x1 - 100, y1, 0);
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy;
                idx = 47;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[46], x1 - 100, y1, 0);
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy;
                idx = 49;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[48], x1 - 100, y1, 0);
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy;
                idx = 51;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[50], x1 - 100, y1, 0);
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy;
                // datas[52] and datas[53] are printed as given and never scaled.
                content.ShowTextAligned(2, datas[52] , x1, y1, 0);
                // datas[53] is 1.5 lines below datas[52], at S − 26.5, the lowest entry on this
                // page.
                y1 -= yy*1.5f;
                content.ShowTextAligned(2, datas[53] , x1, y1, 0);


                // Ends the form text before the watermarks, each of which opens its own text
                // object.
                content.EndText();
                // Same watermark rules as the first page, positioned from x and y, which are the
                // page width and height.
                if (Vercionestudiantyl == true)
                {
                    datasalidasyactivado = true;
                    content.SetFontAndSize(bf1, 17);
                    content.BeginText();
                    content.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", x - 420, y - 52, 90);
                    content.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", x - 220, y - 52, 90);
                    content.EndText();

                }
                if (datasalidasyactivado == false)
                {
                    content.SetFontAndSize(bf, 170);
                    content.BeginText();
                    content.ShowTextAligned(2, "VOID", x - 20, y - 352, 0);
                    content.EndText();
                }
                doc.Close();
                return true;
            }
            catch (Exception ex)
            {
                automlib.Cautom c = new automlib.Cautom();
                // Same error handling as the first page: the failure goes to trampa and the result
                // is false.
                c.trampa(1, ex.Message + ".errror  creando d1");
                return false;
            }
        }

        //#####################################  formulario3 del 40
        //#####################################  formulario3 del 40
        //#####################################  formulario3 del 40
        public bool Foma1040P3(string[] datas, string[] heding, int porciento, bool conyugeSy)
        {
            // Writes the third 1040 page to "1040pr3C.pdf" or "1040pr3.pdf", with the same
            // in-place scaling by porciento as the second page. Entries are drawn in form order,
            // not index order: 47 follows 6, 10 precedes 9, 17, 16 and 15 share a row, and 31 and
            // 32 precede 30. Each idx must stay tied to its drawing position.
            try
            {
                // Same setup as the second page, using the fed3 template.
                System.Reflection.Assembly a = System.Reflection.Assembly.GetExecutingAssembly();
                string ip = "GarveMex.fed.fed3.pdf";
                System.IO.Stream fic = a.GetManifestResourceStream(ip);
                PdfReader reader = new PdfReader(fic);
                int npag = reader.NumberOfPages;
                iTextSharp.text.Rectangle tam = reader.GetPageSize(1);
                float rot = tam.Width;
                float ror = tam.Height;
                float x = rot, y = ror;
                automlib.Cautom c = new automlib.Cautom();
                automlib.Clasedata cnx = new automlib.Clasedata();
                float x1 = x, y1 = y, yy = 12.1f;
                Document doc = new Document(tam, 50, 50, 50, 50);

                if (conyugeSy)
                {
                    pdf_generado = Direcion_Generar_pdf + "1040pr3C.pdf";
                }
                if (!conyugeSy)
                {
                    pdf_generado = Direcion_Generar_pdf + "1040pr3.pdf";
                }
                PdfWriter wr = PdfWriter.GetInstance(doc, new System.IO.FileStream(pdf_generado, System.IO.FileMode.Create));
                doc.Open();
                PdfContentByte content = wr.DirectContent;
                doc.NewPage();
                PdfImportedPage pag1 = wr.GetImportedPage(reader, 1);
                content.AddTemplate(pag1, 0, 0);
                BaseFont bf = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, false);
                BaseFont bf1 = BaseFont.CreateFont(BaseFont.COURIER, BaseFont.CP1250, false);
                content.SetFontAndSize(bf, 9);
                // One text object holds every entry on this page.
                content.BeginText();
                content.SetFontAndSize(bf, 9);
                double dts = 0;
                int idx = 1;
                // Same scaling rule as the second page. Empty strings, "0" and porciento == 0
                // leave the entry unchanged.
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                // On this page the main column is 48 points from the right edge, against 50 on the
                // second page.
                x1 -= 48;
                y1 -= (yy * 6.9f);
                // datas[1] is 6.9 lines (83.49 points) below the top. Calling that row T, most
                // entries below step down one line at a time.
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 1;
                idx = 2;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                // datas[2] and datas[3] share a row, with [2] 215 points left of [3].
                content.ShowTextAligned(2, datas[idx], x1 - 215, y1, 0);
                idx = 3;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 , y1, 0);
                y1 -= yy*1;
                idx = 4;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 1;
                idx = 5;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 1;
                idx = 6;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                // datas[47] lands on the T − 5 row, between datas[6] and datas[7].
                y1 -= yy * 1;
                idx = 47;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 1;
                idx = 7;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 1;
                idx = 8;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                // datas[10], datas[9], datas[11] and datas[12] use the column 110 points left, on
                // rows T − 8 to T − 11.
                y1 -= yy * 1;
                idx = 10;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 - 110, y1, 0);
                y1 -= yy * 1;
                idx = 9;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 - 110, y1, 0);
                y1 -= yy * 1;
                idx = 11;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 - 110, y1, 0);
                y1 -= yy * 1;
                idx = 12;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 - 110, y1, 0);
                y1 -= yy * 1;
                idx = 13;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                // datas[13] returns to the main column at T − 12, and datas[14] is only 0.9 line
                // lower.
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 0.9f;
                idx = 14;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                // Six lines below datas[14], the name row falls at T − 18.9.
                y1 -= (yy * 6f);
                // Name row for this page, with the same slot choice and identifier spacing as the
                // second page.
                if (conyugeSy)
                {
                    // With x1 48 points in, the name starts 473 points from the right edge and the
                    // identifier 107. These are the same distances the second page reaches through
                    // ax = x1 + 2 with x1 at 50.
                    content.ShowTextAligned(0, heding[43] + " " + heding[59] + " " + heding[44], x1 - 425, y1, 0);
                    string consy = heding[46];
                    if (heding[46].Length > 9)
                    {
                        consy = consy.Replace("-", "");
                        consy = consy.Insert(3, "  ");
                        consy = consy.Insert(7, "     ");
                    }
                    content.ShowTextAligned(0, consy, x1 - 59, y1, 0);
                }
                else
                {
                    content.ShowTextAligned(0, heding[24] + " " + heding[23] + " " + heding[22], x1 - 425, y1, 0);
                    string consy = heding[28];
                    if (heding[28].Length > 9)
                    {
                        consy = consy.Replace("-", "");
                        consy = consy.Insert(3, "  ");
                        consy = consy.Insert(7, "     ");
                    }
                    content.ShowTextAligned(0, consy, x1 - 59, y1, 0);
                }
                // Four lines down to T − 22.9, where datas[17], [16] and [15] share a row.
                y1 -= (yy * 4f);
                idx = 17;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                // idx 17, 16 and 15 share one row, at 0, 140 and 365 points left of the main
                // column.
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                idx = 16;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 - 140, y1, 0);
                idx = 15;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 - 365, y1, 0);
                y1 -= yy * 1;
                idx = 18;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                // datas[18] to datas[24] fill rows T − 23.9 to T − 29.9 in the column 110 points
                // left.
                content.ShowTextAligned(2, datas[idx], x1 - 110, y1, 0);
                y1 -= yy * 1;
                idx = 19;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 - 110, y1, 0);
                y1 -= yy * 1;
                idx = 20;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 - 110, y1, 0);
                y1 -= yy * 1;
                idx = 21;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 - 110, y1, 0);
                y1 -= yy * 1;
                idx = 22;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 - 110, y1, 0);
                y1 -= yy * 1;
                idx = 23;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 - 110, y1, 0);
                y1 -= yy * 1;
                idx = 24;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 - 110, y1, 0);
                y1 -= yy * 1;
                idx = 25;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                // datas[25] to datas[28] return to the main column, rows T − 30.9 to T − 33.9.
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 1;
                idx = 26;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 1;
                idx = 27;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 1;
                idx = 28;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 2;
                idx = 29;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                // datas[29] starts the column 272 points left at T − 35.9. Its entries reach
                // datas[40] at T − 52.9.
                content.ShowTextAligned(2, datas[idx], x1 - 272, y1, 0);
                y1 -= yy * 2;
                idx = 31;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 - 272, y1, 0);
                y1 -= yy * 1;
                idx = 32;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 - 272, y1, 0);
                y1 -= yy * 1;
                idx = 30;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 - 272, y1, 0);
                y1 -= yy * 1;
                idx = 33;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 - 272, y1, 0);
                y1 -= yy * 4;
                idx = 34;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 - 272, y1, 0);
                y1 -= yy * 2;
                idx = 35;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 - 272, y1, 0);
                y1 -= yy * 1;
                idx = 36;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 - 272, y1, 0);
                y1 -= yy * 1;
                idx = 37;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 - 272, y1, 0);
                y1 -= yy * 1;
                idx = 38;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 - 272, y1, 0);
                y1 -= yy * 1;
                idx = 39;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 - 272, y1, 0);
                y1 -= yy * 2;
                idx = 40;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 - 272, y1, 0);
                // Moves back up 16 lines to fill the main column beside the entries just written
                // 272 points to the left.
                y1 += yy * 16;
                // Adding 16 lines to T − 52.9 puts datas[41] at T − 36.9. datas[42] to datas[45]
                // then line up with the rows of datas[31], [32], [30] and [33].
                idx = 41;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 1;
                idx = 42;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 1;
                idx = 43;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 1;
                idx = 44;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 1;
                idx = 45;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                // Three lines down to datas[46] at T − 43.9. datas[49] follows on the datas[34]
                // row.
                y1 -= yy * 3;
                idx = 46;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 1;
                idx = 49;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                // datas[50] and datas[51] line up with datas[35] and datas[36].
                y1 -= yy * 2;
                idx = 50;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 1;
                idx = 51;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1 , y1, 0);
                // Three lines down to T − 50.9, the datas[39] row, for the first of the three
                // labelled rows.
                y1 -= yy * 3;
                idx = 57;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                // datas[53], [54] and [48] are labels printed unscaled with alignment 0, 220
                // points left of the column. The scaled amounts 57, 56 and 52 sit 100 points left
                // of the column on the same rows.
                content.ShowTextAligned(0, datas[53], x1 - 220, y1, 0);
                content.ShowTextAligned(2, datas[idx], x1 - 100, y1, 0);
                y1 -= yy * 1;
                idx = 56;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(0, datas[54], x1 - 220, y1 , 0);
                content.ShowTextAligned(2, datas[idx], x1 - 100, y1, 0);
                y1 -= yy * 1;
                idx = 52;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                // This labelled row is T − 52.9, the row of datas[40]. datas[40] ends 52 points
                // left of where the label datas[48] starts.
                content.ShowTextAligned(0, datas[48], x1 - 220, y1 , 0);
                content.ShowTextAligned(2, datas[idx], x1 - 100, y1, 0);
                y1 -= yy * 1;
                idx = 55;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                // datas[55], [59] and [60] go back to the main column one line apart, ending at T
                // − 55.9.
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 1;
                idx = 59;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 1;
                idx = 60;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);

                // Ends the form text before the watermarks.
                content.EndText();
                if (Vercionestudiantyl == true)
                {
                    datasalidasyactivado = true;
                    content.SetFontAndSize(bf1, 17);
                    content.BeginText();
                    content.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", x - 420, y - 52, 90);
                    content.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", x - 220, y - 52, 90);
                    content.EndText();

                }

                if (datasalidasyactivado == false)
                {
                    content.SetFontAndSize(bf, 170);
                    content.BeginText();
                    content.ShowTextAligned(2, "VOID", x - 20, y - 352, 0);
                    content.EndText();
                }
                doc.Close();
                return true;
            }
            catch (Exception ex)
            {
                automlib.Cautom c = new automlib.Cautom();
                // Same error handling as the first page: the failure goes to trampa and the result
                // is false.
                c.trampa(1, ex.Message + ".errror  creando d1");
                return false;
            }
        }

        //#####################################  formulario4 del 40
        //#####################################  formulario4 del 40
        //#####################################  formulario4 del 40
        public bool Foma1040P4(string[] datas, string[] heding, int porciento, bool conyugeSy)
        {
            // Writes the fourth 1040 page to "1040pr4C.pdf" or "1040pr4.pdf". The top line always
            // shows heding[24], [23], [22], [29] and [28], whatever conyugeSy is; only the second
            // name row switches. Amount scaling works as on the second page.
            try
            {
                // Same setup as the second page, using the fed4 template.
                System.Reflection.Assembly a = System.Reflection.Assembly.GetExecutingAssembly();
                string ip = "GarveMex.fed.fed4.pdf";
                System.IO.Stream fic = a.GetManifestResourceStream(ip);
                PdfReader reader = new PdfReader(fic);
                int npag = reader.NumberOfPages;
                iTextSharp.text.Rectangle tam = reader.GetPageSize(1);
                float rot = tam.Width;
                float ror = tam.Height;
                float x = rot, y = ror;
                automlib.Cautom c = new automlib.Cautom();
                automlib.Clasedata cnx = new automlib.Clasedata();
                float x1 = x, y1 = y, yy = 12.1f;
                Document doc = new Document(tam, 50, 50, 50, 50);

                if (conyugeSy)
                {
                    pdf_generado = Direcion_Generar_pdf + "1040pr4C.pdf";
                }
                if (!conyugeSy)
                {
                    pdf_generado = Direcion_Generar_pdf + "1040pr4.pdf";
                }
                PdfWriter wr = PdfWriter.GetInstance(doc, new System.IO.FileStream(pdf_generado, System.IO.FileMode.Create));
                doc.Open();
                PdfContentByte content = wr.DirectContent;
                doc.NewPage();
                PdfImportedPage pag1 = wr.GetImportedPage(reader, 1);
                content.AddTemplate(pag1, 0, 0);
                BaseFont bf = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, false);
                BaseFont bf1 = BaseFont.CreateFont(BaseFont.COURIER, BaseFont.CP1250, false);
                content.SetFontAndSize(bf, 9);
                content.BeginText();
                // The top line starts 575 points left of the right edge and 10 below the top; on a
                // 612-point page that is 37 points from the left edge.
                content.ShowTextAligned(0, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29], (x1 - 575), (y1 - 10), 0);
                string consy = heding[28];
                // Length is checked before the dashes are removed, so an undashed 9-character
                // value prints unchanged. Example: "123-45-6789" gives "123   45   6789".
                if (consy.Length > 9)
                {
                    consy = consy.Replace("-", "");
                    consy = consy.Insert(3, "   ");
                    consy = consy.Insert(8, "   ");
                }
                // The identifier follows on the same baseline, 300 points left of the right edge.
                content.ShowTextAligned(0, consy, (x1 - 300), (y1 - 10), 0);
                content.SetFontAndSize(bf, 9);
                // 7.5 lines (90.75 points) down to the second name row.
                y1 -= yy * 7.5f;
                if (conyugeSy)
                {
                    // Names start 525 points left of the right edge, and the identifier 117 points
                    // left of it, on the same row.
                    content.ShowTextAligned(0, heding[43] + " " + heding[59] + " " + heding[44], x1 - 525, y1, 0);
                    consy = heding[46];
                    // This row uses wider spacing: "123-45-6789" gives "123      45      6789".
                    // The other slot choice below spaces its identifier the same way.
                    if (consy.Length > 9)
                    {
                        consy = consy.Replace("-", "");
                        consy = consy.Insert(3, "      ");
                        consy = consy.Insert(11, "      ");
                    }
                    content.ShowTextAligned(0, consy, x1 - 117, y1, 0);
                }
                else
                {
                    content.ShowTextAligned(0, heding[24] + " " + heding[23] + " " + heding[22], x1 - 525, y1, 0);
                    consy = heding[28];
                    if (consy.Length > 9)
                    {
                        consy = consy.Replace("-", "");
                        consy = consy.Insert(3, "      ");
                        consy = consy.Insert(11, "      ");
                    }
                    content.ShowTextAligned(0, consy, x1 - 117, y1, 0);
                }
                // Together with the next step, the checkbox row is 4.3 lines below the name row.
                y1 -= yy * 2.2f;
                x1 -= 31;

                y1 -= yy * 2.1f;
                // The mark for datas[25] is 31 points in from the right edge. The amounts below
                // then use 48 points (31 + 17).
                if (datas[25] == "1") //checbox 
                {
                    content.ShowTextAligned(0, "X", x1, y1, 0);
                }
                x1 -= 17;

                // Three lines below the mark, 14.8 lines (179.08 points) from the top, is
                // datas[1]. Calling that row B, the rest of the page is given in lines from B.
                y1 -= yy * 3f;
                double dts = 0;
                int idx = 1;
                // Same scaling rule as the second page. Empty strings, "0" and porciento == 0
                // leave the entry unchanged.
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                // datas[45] is three lines below datas[1], at B − 3.
                y1 -= yy * 3;

                idx = 45;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                // Four lines down to datas[2] at B − 7. datas[2] to datas[5] then step one line
                // each.
                y1 -= yy * 4;
                idx = 2;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 1;
                idx = 3;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 1;
                idx = 4;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 1;
                idx = 5;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                // datas[6] is three lines below datas[5], at B − 13, and datas[7] is three more
                // below it.
                y1 -= yy * 3;
                idx = 6;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 3;
                // datas[7] sits 110 points left of the main column, and x1 returns before
                // datas[8].
                x1 -= 110;
                idx = 7;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 1;
                x1 += 110;
                idx = 8;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 1;
                idx = 9;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                // Five lines down to B − 23. datas[11], datas[12] and datas[24] then sit two lines
                // apart in the inner column.
                y1 -= yy * 5;
                // datas[11], [12] and [24] use the inner column, 110 points left; x1 returns
                // before datas[13].
                x1 -= 110;
                idx = 11;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 2;
                idx = 12;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 2;

                idx = 24;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 1;
                // datas[13] to datas[16] are back in the main column at B − 28 to B − 31, and
                // datas[17] is two lines lower.
                x1 += 110;
                idx = 13;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 1;
                idx = 14;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 1;
                idx = 15;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 1;
                idx = 16;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 2;
                idx = 17;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                // An 8.9-line gap puts datas[19] at B − 41.9. datas[20] is two lines lower and
                // datas[21] three more, at B − 46.9.
                y1 -= yy * 8.9f;
                idx = 19;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 2;
                idx = 20;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                y1 -= yy * 3;
                idx = 21;
                if (datas[idx] != "" && datas[idx] != "0" && porciento != 0)
                {
                    dts = c.Sacaporciento(porciento);
                    dts = c.tranformacadeadouble(datas[idx]) * dts;
                    datas[idx] = dts.ToString();
                }
                content.ShowTextAligned(2, datas[idx], x1, y1, 0);
                // Ends the form text object opened for this page.
                content.EndText();
                if (datasalidasyactivado == false)
                {
                    content.SetFontAndSize(bf, 170);
                    content.BeginText();
                    content.EndText();
                }
                doc.Close();
                return true;
            }
            catch (Exception ex)
            {
                automlib.Cautom c = new automlib.Cautom();
                // Same error handling as the first page: the failure goes to trampa and the result
                // is false.
                c.trampa(1, ex.Message + ".errror  creando d1");
                return false;
            }
        }
        //Hoja de credito de dependientes
        public bool Foma1040P4Hojacreditodep(string[] datas, string[] heding, int porciento, bool conyugeSy)
        {
            // Fills the dependents' credit worksheet from the embedded "GarveMex.fHoja.PDF". The
            // output is "1040Hoja.pdf" when conyugeSy is true and "1040Hojac.pdf" when it is
            // false. Values are drawn exactly as passed, because porciento is not applied on this
            // sheet.
            try
            {
                // Same setup as the 1040 pages, using the worksheet template. Manifest resource
                // lookup is case-sensitive, so the upper-case ".PDF" must match the embedded name
                // exactly.
                System.Reflection.Assembly a = System.Reflection.Assembly.GetExecutingAssembly();
                string ip = "GarveMex.fHoja.PDF";
                ip = "GarveMex.fHoja.PDF";
                System.IO.Stream fic = a.GetManifestResourceStream(ip);
                PdfReader reader = new PdfReader(fic);
                int npag = reader.NumberOfPages;
                iTextSharp.text.Rectangle tam = reader.GetPageSize(1);
                float rot = tam.Width;
                float ror = tam.Height;
                float x = rot, y = ror;
                automlib.Cautom c = new automlib.Cautom();
                automlib.Clasedata cnx = new automlib.Clasedata();
                float x1 = x, y1 = y, yy = 12.1f;
                Document doc = new Document(tam, 50, 50, 50, 50);

                if (conyugeSy)
                {
                    pdf_generado = Direcion_Generar_pdf + "1040Hoja.pdf";
                }
                if (!conyugeSy)
                {
                    pdf_generado = Direcion_Generar_pdf + "1040Hojac.pdf";
                }
                PdfWriter wr = PdfWriter.GetInstance(doc, new System.IO.FileStream(pdf_generado, System.IO.FileMode.Create));
                doc.Open();
                PdfContentByte content = wr.DirectContent;
                doc.NewPage();
                PdfImportedPage pag1 = wr.GetImportedPage(reader, 1);
                content.AddTemplate(pag1, 0, 0);
                BaseFont bf = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, false);
                BaseFont bf1 = BaseFont.CreateFont(BaseFont.COURIER, BaseFont.CP1250, false);
                content.SetFontAndSize(bf, 9);
                content.BeginText();
                // Two lines (24.2 points) below the top is the name row.
                y1 -= yy * 2;
                // This sheet reads heding[20], [19], [18] and [9] when conyugeSy is true, and
                // [28], [27], [26] and [13] otherwise. These are not the slots the 1040 pages
                // read.
                if (conyugeSy)
                {
                    // The three name slots start 325 points left of the right edge, and the single
                    // identifier slot 117 points left; this identifier is drawn without any
                    // re-spacing.
                    content.ShowTextAligned(0, heding[20] + " " + heding[19] + " " + heding[18], x1 - 325 , y1, 0);
                    content.ShowTextAligned(0, heding[9], x1 -117, y1, 0);
                }
                else
                {
                    content.ShowTextAligned(0, heding[28] + " " + heding[27] + " " + heding[26], x1 - 325, y1, 0);
                    content.ShowTextAligned(0, heding[13], x1 - 117, y1, 0);
                }                
                // Eight more lines put the first amount row 10 lines (121 points) below the top.
                // Calling it R, rows below are given in lines from R.
                y1 -= yy * 8f;
                // datas[1] starts 410 points from the right edge with alignment 0. The amounts
                // then alternate between two columns, 50 and 120 points from the edge, as x1 moves
                // by +360 and then by ±70.
                x1 -= 410;
                // datas[1] is left-aligned 410 points in from the right edge. datas[2] is
                // right-aligned on the same row, 50 points in.
                content.ShowTextAligned(0, datas[1], x1, y1, 0);

                x1 += 360;
                content.ShowTextAligned(2, datas[2], x1, y1, 0);

                y1 -= yy*1.3f;
                x1 -= 70;
                // datas[3], datas[4] and datas[5] sit in the column 120 points in, at R − 1.3, R −
                // 2.6 and R − 12.1.
                content.ShowTextAligned(2, datas[3], x1, y1, 0);

                y1 -= yy*1.3f;
                content.ShowTextAligned(2, datas[4], x1, y1, 0);

                y1 -= yy*9.5f;
                content.ShowTextAligned(2, datas[5], x1, y1, 0);

                y1 -= yy*1.3f;
                x1 += 70;
                // datas[6] and datas[7] move back to the column 50 points in, at R − 13.4 and R −
                // 17.0.
                content.ShowTextAligned(2, datas[6], x1, y1, 0);

                y1 -= yy*3.6f;
                content.ShowTextAligned(2, datas[7], x1, y1, 0);

                y1 -= yy * 1.3f;
                x1 -= 70;
                // datas[8] to datas[11] use the 120-point column, at R − 18.3, R − 24.9, R − 26.2
                // and R − 27.5.
                content.ShowTextAligned(2, datas[8], x1, y1, 0);

                y1 -= yy*6.6f;
                content.ShowTextAligned(2, datas[9], x1, y1, 0);

                y1 -= yy*1.3f;
                content.ShowTextAligned(2, datas[10], x1, y1, 0);

                y1 -= yy * 1.3f;
                content.ShowTextAligned(2, datas[11], x1, y1, 0);

                y1 -= yy * 3.8f;
                x1 += 70;
                // datas[12] and datas[13] end in the 50-point column, at R − 31.3 and R − 34.3.
                content.ShowTextAligned(2, datas[12], x1, y1, 0);

                y1 -= yy * 3;
                content.ShowTextAligned(2, datas[13], x1, y1, 0);

                content.EndText();

                // The white box is drawn after the text object is closed, 19 lines below the last
                // entry. It is 555 by 220 points, with its lower-left corner 600 points left of
                // the right edge, and it covers that part of the template.
                y1 -= yy * 19;
                // From R − 34.3, 19 more lines put the box's lower-left corner 63.3 lines (765.93
                // points) below the top. On a 612-point-wide page its left side is 12 points from
                // the left edge.
                float ax = x -600, ay = y1;
                content.Rectangle(ax, ay, 555, 220);
                content.SetColorFill(iTextSharp.text.Color.WHITE);
                content.Fill();
                content.Stroke();
                // The fill colour goes back to black so the watermark text that follows prints in
                // black, not white.
                content.SetColorFill(iTextSharp.text.Color.BLACK);

                // Same watermark rules as the first page, positioned from x and y, which are the
                // page width and height.
                if (Vercionestudiantyl == true)
                {
                    datasalidasyactivado = true;
                    content.SetFontAndSize(bf1, 17);
                    content.BeginText();
                    content.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", x - 420, y - 52, 90);
                    content.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", x - 220, y - 52, 90);
                    content.EndText();
                }
                if (datasalidasyactivado == false)
                {
                    content.SetFontAndSize(bf, 170);
                    content.BeginText();
                    content.ShowTextAligned(2, "VOID", x - 20, y- 352, 0);
                    content.EndText();
                }
                doc.Close();
                // true is returned only after Close has written the worksheet file.
                return true;
            }
            catch (Exception ex)
            {
                automlib.Cautom c = new automlib.Cautom();
                // Same error handling as the first page: the failure goes to trampa and the result
                // is false.
                c.trampa(1, ex.Message + ".errror  creando d1");
                return false;
            }
        }

    }

}
