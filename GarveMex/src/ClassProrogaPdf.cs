/*
 * Stamps caller data onto PDF form templates embedded in the assembly. Each generator method reads
 * a template from a manifest resource, imports its pages as full-size backgrounds, and draws
 * strings and "X" marks at hard-coded point coordinates on top. It writes the result to a file
 * named under Direcion_Generar_pdf and records that path in pdf_generado. Every method follows one
 * sequence: open the reader, set the output path, bind a Document of the template's page size to a
 * PdfWriter over a new FileStream, open it, then for each page call NewPage and AddTemplate, draw
 * inside BeginText/EndText pairs, and Close. Input arrives as string arrays read by fixed index,
 * and checkbox entries draw a mark only when equal to "1". Two instance flags drive a watermark on
 * each drawn page, and each method returns true after closing the document or false if any
 * exception is raised.
 */
using System.Windows.Forms;
using System.IO;
using System.Reflection;
using iTextSharp.text.pdf;
using iTextSharp.text;
using automlib;

namespace GarveMex
{
    /// <summary>
    /// Holds the output folder, the watermark flags and the last output path as instance state.
    /// Settings made before one call carry over to every later call on the same instance, including
    /// the flag change the student watermark makes.
    /// </summary>
    public class Classprorogapdf
    {
        /// <summary>
        /// Backing field for Servidor, which starts as an empty string rather than null.
        /// </summary>
        string servr = "";

        //#################################################
        public Classprorogapdf()
        {
        }
        /// <summary>
        /// Output folder prefix. Each generator concatenates it directly with a fixed file name, so
        /// it must end with a path separator. A null value concatenates as empty and leaves a bare
        /// file name, which resolves against the process's current directory.
        /// </summary>
        string direcion_generar_pdf;

        /// <summary>
        /// Set this before calling any generator, because the output path is built from it at the
        /// start of each call.
        /// </summary>
        public string Direcion_Generar_pdf
        {
            get { return direcion_generar_pdf; }
            set { direcion_generar_pdf = value; }
        }
        /// <summary>
        /// Backing field for TipoPlanilla. The generators below take their selector as a parameter
        /// and do not read this field.
        /// </summary>
        int tipoplanilla;

        public int TipoPlanilla
        {
            get { return tipoplanilla; }
            set { tipoplanilla = value; }
        }
        /// <summary>
        /// Watermark flag behind datasalidasyactivado. Its default is false, so a fresh instance
        /// stamps "VOID" on every drawn page unless the caller sets it to true or the student flag
        /// is on.
        /// </summary>
        bool valbool;

        /// <summary>
        /// While this is false when a page's watermark block runs, a 170-point "VOID" is drawn on
        /// that page. The student branch sets it to true, and that value persists after the call.
        /// </summary>
        public bool datasalidasyactivado
        {
            get { return valbool; }
            set { valbool = value; }
        }
        /// <summary>
        /// Backing field for the student-license flag read by every watermark block.
        /// </summary>
        bool valff ;

        /// <summary>
        /// When true, each page draws two rotated student-license strings and also forces
        /// datasalidasyactivado to true. That rules out "VOID" on that page and on all later pages
        /// and calls.
        /// </summary>
        public bool Vercionestudiantyl
        {
            get { return valff; }
            set { valff = value; }
        }

        /// <summary>
        /// Full path of the file the last generator call wrote or tried to write.
        /// </summary>
        string pdfgenerado ;

        /// <summary>
        /// Each generator assigns this before opening the template or creating the file. After any
        /// call that gets that far, even one that returns false, it names the target file.
        /// </summary>
        public string pdf_generado
        {
            get { return pdfgenerado; }
            set { pdfgenerado = value; }
        }

        /// <summary>
        /// Plain accessor over servr. None of the generators in this class read it.
        /// </summary>
        public string Servidor
        {
            get { return servr; }
            set { servr = value; }
        }

        //#################################################
        //#################################################
        public  bool proroga_pdf(string[] datas, string[] heding, int queplanilla, bool pag1, bool pag2)
        {
            // proroga_pdf strips separators from both arrays in place, then draws page 1 when pag1
            // is set and page 2 when pag2 is set. If only pag2 is set, the output holds just the
            // page-2 overlay. If both are false, no page is produced, and iText's refusal to close
            // an empty document surfaces as an exception, so the method returns false.
            try
            {
                Assembly _assembly;
                // The template is looked up by manifest name, which combines the default namespace
                // with the resource's folder path. Renaming the folder or file changes the name
                // this string must match.
                _assembly = Assembly.GetExecutingAssembly();
                // Fixed file name, opened below with FileMode.Create. Each call overwrites the
                // previous output of this method in the same folder.
                pdf_generado = Direcion_Generar_pdf + "AnejoProrroga.pdf";
                PdfReader reader =
                    new PdfReader(_assembly.GetManifestResourceStream("GarveMex.planillreg.SC_2644.pdf"));
                int sd = reader.NumberOfPages;
                // Page 1's size becomes the size of every output page. The width and height also
                // anchor the watermark positions.
                Rectangle pagesize = reader.GetPageSize(1);
                float width = pagesize.Width;
                float height = pagesize.Height;

                // These locals all start from the page size, but the drawing code reassigns each
                // one to an absolute coordinate before using it. interlineado is the 12.1-point
                // step for relative row moves, and xfact is the 15-point digit-box pitch.
                float gg = width;
                float ff = height;
                Cautom automovlib = new Cautom();
                float condicionfinal = gg;
                float desf = gg;
                float dessy = ff;
                float interlineado = 12.1f;
                float alturaval = ff;
                float anchoval = gg;
                float xx = 0, yy = 0, xfact = 15;


                // Normalizes every data entry in the caller's own array, since arrays are passed
                // by reference. Each entry goes through Cautom.quitarcentabos, then loses
                // backslashes, slashes, hyphens, periods and commas, so "1,234.56" becomes
                // "123456". The digit-box rows below depend on this, because each character fills
                // one box.
                for (int ii = 0; ii < datas.Length; ii++)
                {
                    datas[ii] = automovlib.quitarcentabos(datas[ii]);
                    datas[ii] = datas[ii].Replace("\\", "");
                    datas[ii] = datas[ii].Replace("/", "");
                    datas[ii] = datas[ii].Replace("-", "");
                    datas[ii] = datas[ii].Replace(".", "");
                    datas[ii] = datas[ii].Replace(",", "");
                }
                // Applies the same separator stripping to the header array, without the Cautom
                // step. A null element throws here, and the catch turns that into a false return.
                for (int ii = 0; ii < heding.Length; ii++)
                {
                    heding[ii] = heding[ii].Replace("\\", "");
                    heding[ii] = heding[ii].Replace("/", "");
                    heding[ii] = heding[ii].Replace("-", "");
                    heding[ii] = heding[ii].Replace(".", "");
                    heding[ii] = heding[ii].Replace(",", "");
                }

                // The 50-point margins have no effect on the output, because everything is drawn
                // at absolute coordinates on DirectContent rather than through the document's flow
                // layout.
                Document doc = new Document(pagesize, 50, 50, 50, 50);
                // Obtain the directory creator         
                PdfWriter writer =
                    PdfWriter.GetInstance(doc, new FileStream(pdf_generado, FileMode.Create));

                // The document must be open before the writer's DirectContent accepts drawing and
                // before pages can be imported.
                doc.Open();
                PdfContentByte cb = writer.DirectContent;

                // bf (Helvetica Bold, not embedded) is used for all form text. bc (Courier) is
                // used only for the student-license watermark.
                BaseFont bf = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, false);
                BaseFont bc = BaseFont.CreateFont(BaseFont.COURIER, BaseFont.CP1250, false);

                if (pag1)
                {

                    doc.NewPage();
                    // Imports template page 1 and draws it at the origin as a full-page
                    // background. All coordinates below are points in the template's own space,
                    // measured from the bottom-left corner.
                    PdfImportedPage page = writer.GetImportedPage(reader, 1);
                    cb.AddTemplate(page, 0, 0);

                    int ll = 0;

                    // Start of the 6-point header row at (186, 687). desf1 keeps that x so the
                    // second row can restart from it.
                    dessy = 687;
                    desf = 186;
                    float desf1 = desf;

                    // Text drawn with ShowTextAligned must sit between BeginText and EndText. This
                    // block is closed before any ColumnText call.
                    cb.BeginText();
                    cb.SetFontAndSize(bf, 8);

                    // Checkbox cluster. Alignment 2 is right alignment, so the right edge of each
                    // "X" sits on the given x. Traced: datas[52] at (426, 717), datas[53] at (426,
                    // 703), datas[54] at (426, 679), datas[55] at (472, 679) and datas[56] at
                    // (531, 679).
                    alturaval = 717; anchoval = 426;
                    if (datas[52] == "1") { cb.ShowTextAligned(2, "X", anchoval, alturaval, 0); }
                    alturaval -= 14;
                    if (datas[53] == "1") { cb.ShowTextAligned(2, "X", anchoval, alturaval, 0); }
                    alturaval -= 24;
                    if (datas[54] == "1") { cb.ShowTextAligned(2, "X", anchoval, alturaval, 0); }
                    anchoval += 46;
                    if (datas[55] == "1") { cb.ShowTextAligned(2, "X", anchoval, alturaval, 0); }
                    anchoval += 59;
                    if (datas[56] == "1") { cb.ShowTextAligned(2, "X", anchoval, alturaval, 0); }



                    cb.SetFontAndSize(bf, 6);
                    // Header fields advance x by fixed steps: heding[12] at 186, heding[13] at
                    // 216, the slice of heding[14] at 244, heding[21] at 288, heding[16] at 321
                    // and heding[15] at 351, all on y 687.
                    cb.ShowTextAligned(0, heding[12], desf, dessy, 0);
                    desf += 30;
                    cb.ShowTextAligned(0, heding[13], desf, dessy, 0);
                    desf += 22;
                    // Prints only the third and fourth characters of heding[14], for example
                    // "ABCD" gives "CD", shifted 6 points right of the current column.
                    if (heding[14].Length > 2)
                    {
                        cb.ShowTextAligned(0, heding[14].Substring(2, 2), desf + 6, dessy, 0);
                    }
                    desf += 50;
                    cb.ShowTextAligned(0, heding[21], desf, dessy, 0);
                    desf += 33;
                    cb.ShowTextAligned(0, heding[16], desf, dessy, 0);
                    desf += 30;
                    cb.ShowTextAligned(0, heding[15], desf, dessy, 0);

                    // Second header row at y 677, starting 28 points right of the saved start (x
                    // 214). The joined pairs use "/" as a separator, added here after the
                    // stripping above removed any from the values.
                    dessy -= 10; desf = desf1; desf += 28;
                    cb.ShowTextAligned(0, heding[12] + "/" + heding[13], desf, dessy, 0);
                    desf += 22;
                    if (heding[14].Length > 2)
                    {
                        cb.ShowTextAligned(0, heding[14].Substring(2, 2), desf + 6, dessy, 0);
                    }
                    desf += 59;
                    cb.ShowTextAligned(0, heding[21] + "/" + heding[16], desf, dessy, 0);
                    desf += 33;
                    cb.ShowTextAligned(0, heding[15], desf + 2, dessy, 0);

                    // No text is drawn between this call and the 10-point call below, so the digit
                    // boxes use 10 points.
                    cb.SetFontAndSize(bf, 9);

                    // First digit-box row at y 616. ll selects the array entry, and xx walks
                    // across the boxes.
                    ll = 28;
                    xx = 22;
                    yy = 616;

                    cb.SetFontAndSize(bf, 10);

                    // Fills nine boxes right-aligned: the box k places from the end shows the
                    // k-th-from-last character, so shorter values leave the leading boxes empty
                    // and longer ones show only their last nine characters. xx advances whether or
                    // not a box is drawn, so positions stay fixed. For "123456789" the characters
                    // land at x 22, 37, 52, 76, 91, 115, 130, 145 and 160, with extra 9-point gaps
                    // after the third and fifth boxes.
                    if (heding[ll].Length > 8)
                    { cb.ShowTextAligned(0, heding[ll].Substring(heding[ll].Length - 9, 1), xx, yy, 0); } xx += xfact;
                    if (heding[ll].Length > 7)
                    { cb.ShowTextAligned(0, heding[ll].Substring(heding[ll].Length - 8, 1), xx, yy, 0); } xx += xfact;
                    if (heding[ll].Length > 6)
                    { cb.ShowTextAligned(0, heding[ll].Substring(heding[ll].Length - 7, 1), xx, yy, 0); } xx += xfact + 9;
                    if (heding[ll].Length > 5)
                    { cb.ShowTextAligned(0, heding[ll].Substring(heding[ll].Length - 6, 1), xx, yy, 0); } xx += xfact;
                    if (heding[ll].Length > 4)
                    { cb.ShowTextAligned(0, heding[ll].Substring(heding[ll].Length - 5, 1), xx, yy, 0); } xx += xfact + 9;
                    if (heding[ll].Length > 3)
                    { cb.ShowTextAligned(0, heding[ll].Substring(heding[ll].Length - 4, 1), xx, yy, 0); } xx += xfact;
                    if (heding[ll].Length > 2)
                    { cb.ShowTextAligned(0, heding[ll].Substring(heding[ll].Length - 3, 1), xx, yy, 0); } xx += xfact;
                    if (heding[ll].Length > 1)
                    { cb.ShowTextAligned(0, heding[ll].Substring(heding[ll].Length - 2, 1), xx, yy, 0); } xx += xfact;
                    if (heding[ll].Length > 0)
                    { cb.ShowTextAligned(0, heding[ll].Substring(heding[ll].Length - 1, 1), xx, yy, 0); }
                    // Moves to the second digit group, which starts at x 250.
                    xx += 90.0f;

                    ll = 10;


                    // Same nine-box fill for heding[10], with a 17-point step after the second
                    // box. The boxes fall at x 250, 265, 282, 297, 312, 327, 342, 357 and 372.
                    if (heding[ll].Length > 8)
                    { cb.ShowTextAligned(0, heding[ll].Substring(heding[ll].Length - 9, 1), xx, yy, 0); } xx += xfact;
                    if (heding[ll].Length > 7)
                    { cb.ShowTextAligned(0, heding[ll].Substring(heding[ll].Length - 8, 1), xx, yy, 0); } xx += xfact + 2;
                    if (heding[ll].Length > 6)
                    { cb.ShowTextAligned(0, heding[ll].Substring(heding[ll].Length - 7, 1), xx, yy, 0); } xx += xfact;
                    if (heding[ll].Length > 5)
                    { cb.ShowTextAligned(0, heding[ll].Substring(heding[ll].Length - 6, 1), xx, yy, 0); } xx += xfact;
                    if (heding[ll].Length > 4)
                    { cb.ShowTextAligned(0, heding[ll].Substring(heding[ll].Length - 5, 1), xx, yy, 0); } xx += xfact;
                    if (heding[ll].Length > 3)
                    { cb.ShowTextAligned(0, heding[ll].Substring(heding[ll].Length - 4, 1), xx, yy, 0); } xx += xfact;
                    if (heding[ll].Length > 2)
                    { cb.ShowTextAligned(0, heding[ll].Substring(heding[ll].Length - 3, 1), xx, yy, 0); } xx += xfact;
                    if (heding[ll].Length > 1)
                    { cb.ShowTextAligned(0, heding[ll].Substring(heding[ll].Length - 2, 1), xx, yy, 0); } xx += xfact;
                    if (heding[ll].Length > 0)
                    { cb.ShowTextAligned(0, heding[ll].Substring(heding[ll].Length - 1, 1), xx, yy, 0); }

                    // These two values are replaced before use. The position that takes effect is
                    // x 33 at y 569 - 25 = 544.
                    xx = 49;
                    yy = 569;


                    xx = 33;
                    yy -= 25;
                    cb.ShowTextAligned(0, heding[37], xx, yy, 0);
                    // y becomes 506, the bottom edge of the wrapped column that follows.
                    yy -= 38;
                    // The text block is closed here because ColumnText writes its own text
                    // objects, and PDF text objects cannot be nested.
                    cb.EndText();


                    Font f9 = new Font(bf, 7, Font.NORMAL); xx = 40;
                    string huyu = heding[4] + " " + heding[5] + "  " + heding[76] + "  " + heding[74];
                    ColumnText cthuy = new ColumnText(cb);
                    // heding[4], [5], [76] and [74] wrap inside a 320 by 23 point box from (40,
                    // 506) to (360, 529) with an 8-point leading. A single Go call draws only what
                    // fits in that box.
                    cthuy.SetSimpleColumn(new Phrase(7f, huyu, f9), xx, yy, xx + 320, yy + 23, 8f, Element.ALIGN_LEFT);
                    cthuy.Go();

                    cb.BeginText();
                    // Joined pair at (310, 506), using a "-" added after the earlier stripping.
                    cb.ShowTextAligned(0, heding[6] + "-" + heding[83], 310, yy, 0);

                    // Row at y 466: heding[1] at x 60, heding[25] at 90, heding[2] at 260,
                    // heding[26] at 290 and datas[18] at 440.
                    yy -= 40;
                    xx = 60;
                    cb.ShowTextAligned(0, heding[1], xx, yy, 0);
                    xx += xfact * 2;
                    cb.ShowTextAligned(0, heding[25], xx, yy, 0);

                    xx += 170;
                    cb.ShowTextAligned(0, heding[2], xx, yy, 0);
                    xx += xfact * 2;
                    cb.ShowTextAligned(0, heding[26], xx, yy, 0);

                    desf = 440;
                    cb.ShowTextAligned(0, datas[18], desf, yy, 0);

                    desf = 250;
                    // heding[27] at (250, 441). Then y drops to 399 for a single 10-point checkbox
                    // at x 56 driven by datas[60].
                    yy -= 25;
                    cb.ShowTextAligned(0, heding[27], desf, yy, 0);

                    yy -= 42;
                    cb.SetFontAndSize(bf, 10);

                    anchoval = 56;
                    if (datas[60] == "1") { cb.ShowTextAligned(2, "X", anchoval, yy, 0); }

                    yy -= 50;
                    // Decrementing xfact makes 14 points the box pitch for all the data digit rows
                    // below.
                    xfact--;

                    // Nine-box fill for datas[7] from x 424 on y 349, grouped 3-3-3 by 5-point
                    // extra gaps. The boxes fall at x 424, 438, 452, 471, 485, 499, 518, 532 and
                    // 546.
                    ll = 7;
                    xx = 424;
                    if (datas[ll].Length > 8)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 9, 1), xx, yy, 0); } xx += xfact;
                    if (datas[ll].Length > 7)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 8, 1), xx, yy, 0); } xx += xfact;
                    if (datas[ll].Length > 6)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 7, 1), xx, yy, 0); } xx += xfact + 5;
                    if (datas[ll].Length > 5)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 6, 1), xx, yy, 0); } xx += xfact;
                    if (datas[ll].Length > 4)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 5, 1), xx, yy, 0); } xx += xfact;
                    if (datas[ll].Length > 3)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 4, 1), xx, yy, 0); } xx += xfact + 5;
                    if (datas[ll].Length > 2)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 3, 1), xx, yy, 0); } xx += xfact;
                    if (datas[ll].Length > 1)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 2, 1), xx, yy, 0); } xx += xfact;
                    if (datas[ll].Length > 0)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 1, 1), xx, yy, 0); }

                    // Each following digit row sits 24.2 points lower: datas[6] at y 324.8,
                    // datas[10] at 300.6, then datas[8] at 276.4.
                    yy -= (interlineado * 2);

                    ll = 6;
                    xx = 424;
                    if (datas[ll].Length > 8)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 9, 1), xx, yy, 0); } xx += xfact;
                    if (datas[ll].Length > 7)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 8, 1), xx, yy, 0); } xx += xfact;
                    if (datas[ll].Length > 6)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 7, 1), xx, yy, 0); } xx += xfact + 5;
                    if (datas[ll].Length > 5)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 6, 1), xx, yy, 0); } xx += xfact;
                    if (datas[ll].Length > 4)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 5, 1), xx, yy, 0); } xx += xfact;
                    if (datas[ll].Length > 3)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 4, 1), xx, yy, 0); } xx += xfact + 5;
                    if (datas[ll].Length > 2)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 3, 1), xx, yy, 0); } xx += xfact;
                    if (datas[ll].Length > 1)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 2, 1), xx, yy, 0); } xx += xfact;
                    if (datas[ll].Length > 0)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 1, 1), xx, yy, 0); }

                    yy -= (interlineado * 2);


                    ll = 10;
                    xx = 424;
                    if (datas[ll].Length > 8)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 9, 1), xx, yy, 0); } xx += xfact;
                    if (datas[ll].Length > 7)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 8, 1), xx, yy, 0); } xx += xfact;
                    if (datas[ll].Length > 6)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 7, 1), xx, yy, 0); } xx += xfact + 5;
                    if (datas[ll].Length > 5)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 6, 1), xx, yy, 0); } xx += xfact;
                    if (datas[ll].Length > 4)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 5, 1), xx, yy, 0); } xx += xfact;
                    if (datas[ll].Length > 3)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 4, 1), xx, yy, 0); } xx += xfact + 5;
                    if (datas[ll].Length > 2)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 3, 1), xx, yy, 0); } xx += xfact;
                    if (datas[ll].Length > 1)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 2, 1), xx, yy, 0); } xx += xfact;
                    if (datas[ll].Length > 0)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 1, 1), xx, yy, 0); }

                    yy -= (interlineado * 2);


                    // This row starts one point further right, at x 425, than its neighbours.
                    ll = 8;
                    xx = 425;
                    if (datas[ll].Length > 8)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 9, 1), xx, yy, 0); } xx += xfact;
                    if (datas[ll].Length > 7)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 8, 1), xx, yy, 0); } xx += xfact;
                    if (datas[ll].Length > 6)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 7, 1), xx, yy, 0); } xx += xfact + 5;
                    if (datas[ll].Length > 5)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 6, 1), xx, yy, 0); } xx += xfact;
                    if (datas[ll].Length > 4)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 5, 1), xx, yy, 0); } xx += xfact;
                    if (datas[ll].Length > 3)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 4, 1), xx, yy, 0); } xx += xfact + 5;
                    if (datas[ll].Length > 2)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 3, 1), xx, yy, 0); } xx += xfact;
                    if (datas[ll].Length > 1)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 2, 1), xx, yy, 0); } xx += xfact;
                    if (datas[ll].Length > 0)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 1, 1), xx, yy, 0); }

                    // The gap grows to 42.35 points, placing datas[9] at y 234.05.
                    yy -= (interlineado * 3.5f);

                    ll = 9;
                    xx = 424;
                    if (datas[ll].Length > 8)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 9, 1), xx, yy, 0); } xx += xfact;
                    if (datas[ll].Length > 7)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 8, 1), xx, yy, 0); } xx += xfact;
                    if (datas[ll].Length > 6)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 7, 1), xx, yy, 0); } xx += xfact + 5;
                    if (datas[ll].Length > 5)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 6, 1), xx, yy, 0); } xx += xfact;
                    if (datas[ll].Length > 4)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 5, 1), xx, yy, 0); } xx += xfact;
                    if (datas[ll].Length > 3)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 4, 1), xx, yy, 0); } xx += xfact + 5;
                    if (datas[ll].Length > 2)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 3, 1), xx, yy, 0); } xx += xfact;
                    if (datas[ll].Length > 1)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 2, 1), xx, yy, 0); } xx += xfact;
                    if (datas[ll].Length > 0)
                    { cb.ShowTextAligned(0, datas[ll].Substring(datas[ll].Length - 1, 1), xx, yy, 0); }





                    anchoval = 80;
                    // datas[4] at (80, 146.05) and datas[5] at (380, 146.05).
                    yy -= 88;
                    cb.ShowTextAligned(0, datas[4], anchoval, yy, 0);
                    cb.ShowTextAligned(0, datas[5], anchoval + 300, yy, 0);

                    // y becomes 37.05, the baseline of the bottom row of page 1.
                    yy -= 109;
                    anchoval = 30;



                    cb.EndText();

                    // A new ColumnText wraps datas[17] inside x 30 to 230 and y 37.05 to 54.05,
                    // reusing the 7-point font built above.
                    cthuy = new ColumnText(cb);
                    desf = 30;
                    huyu = datas[17];
                    cthuy.SetSimpleColumn(new Phrase(7f, huyu, f9), desf, yy, desf + 200, yy + 17, 8f, Element.ALIGN_LEFT);
                    cthuy.Go();

                    cb.BeginText();
                    // datas[16] at x 430 on the same bottom row.
                    cb.ShowTextAligned(0, datas[16], anchoval + 400, yy, 0);

                    cb.SetFontAndSize(bf, 6);

                    // The student branch sets the flag first, so the "VOID" test right below is
                    // skipped for this page and for every later page. The two strings are rotated
                    // 90 degrees and right-aligned, so each runs upward and ends at height - 52,
                    // on vertical lines at width - 420 and width - 220.
                    if (Vercionestudiantyl)
                    {
                        datasalidasyactivado = true;
                        cb.SetFontAndSize(bc, 17);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 420, height - 52, 90);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 220, height - 52, 90);
                    }
                    // A 170-point "VOID", right-aligned with its end 20 points from the right edge
                    // and its baseline 352 points below the top.
                    if (datasalidasyactivado == false)
                    {
                        cb.SetFontAndSize(bf, 170);
                        cb.ShowTextAligned(2, "VOID", width - 20, height - 352, 0);
                    }
                    cb.EndText();
                }
                // Page 2 overlay, placed on template page 2. It uses only the checkbox entries of
                // datas plus one header line.
                if (pag2)
                {
                    // hoja 2 02
                    doc.NewPage();
                    PdfImportedPage page2 = writer.GetImportedPage(reader, 2);
                    cb.AddTemplate(page2, 0, 0);

                    cb.SetFontAndSize(bf, 7);
                    cb.BeginText();
                    dessy = 719;
                    // heding[37], followed by heding[10] as returned by
                    // Cautom.formatear_seguro_sexsualPatron, at (150, 774) near the top of page 2.
                    cb.ShowTextAligned(0, heding[37] + " " + automovlib.formatear_seguro_sexsualPatron(heding[10]), 150, dessy+55, 0);
                    cb.SetFontAndSize(bf, 12);
                    anchoval = 30;
                    // First checkbox row at y 719, right-aligned 12-point marks: datas[21] at x
                    // 30, datas[22] at 190 and datas[23] at 401.
                    if (datas[21] == "1") {cb.ShowTextAligned(2, "X", anchoval, dessy, 0);}
                    anchoval += 160; if (datas[22] == "1") { cb.ShowTextAligned(2, "X", anchoval, dessy, 0); }
                    anchoval += 211; if (datas[23] == "1") { cb.ShowTextAligned(2, "X", anchoval, dessy, 0); }

                    // filaEncima saves y 694.8 so the right-hand column can restart at the same
                    // height after the left column has moved down.
                    dessy -= (interlineado * 2f + 0f); float filaEncima = dessy; anchoval = 30;
                    // The left column at x 30 steps down by varying multiples of 12.1: datas[24]
                    // at y 694.8, [25] at 670.6, [26] at 634.3, [27] at 606.47 and [28] at 583.48.
                    if (datas[24] == "1") { cb.ShowTextAligned(2, "X", anchoval, dessy, 0); }
                    dessy -= (interlineado * 2f + 0f); 
                    if (datas[25] == "1") { cb.ShowTextAligned(2, "X", anchoval, dessy, 0); }
                    dessy -= (interlineado * 3f + 0f); 
                    if (datas[26] == "1") { cb.ShowTextAligned(2, "X", anchoval, dessy, 0); }
                    dessy -= (interlineado * 2.3f + 0f);
                    if (datas[27] == "1") { cb.ShowTextAligned(2, "X", anchoval, dessy, 0); }
                    dessy -= (interlineado * 1.9f + 0f); 
                    if (datas[28] == "1") { cb.ShowTextAligned(2, "X", anchoval, dessy, 0); }
                    // The right column at x 285 restarts at y 694.8 and steps by 20.57: datas[29]
                    // through datas[33] fall at 694.8, 674.23, 653.66, 633.09 and 612.52.
                    dessy = filaEncima; anchoval += 255;
                    if (datas[29] == "1") { cb.ShowTextAligned(2, "X", anchoval, dessy, 0); }
                    dessy -= (interlineado * 1.7f + 0f); 
                    if (datas[30] == "1") { cb.ShowTextAligned(2, "X", anchoval, dessy, 0); }
                    dessy -= (interlineado * 1.7f + 0f);
                    if (datas[31] == "1") { cb.ShowTextAligned(2, "X", anchoval, dessy, 0); }
                    dessy -= (interlineado * 1.7f + 0f);
                    if (datas[32] == "1") { cb.ShowTextAligned(2, "X", anchoval, dessy, 0); }
                    dessy -= (interlineado * 1.7f + 0f);
                    if (datas[33] == "1") { cb.ShowTextAligned(2, "X", anchoval, dessy, 0); }
                    
                    // Continues below the right column's last row. datas[34] is at (30, 558.07),
                    // [35] at 527.82 and [36] at 503.62, then the row at y 491.52 holds datas[37]
                    // to [40] at x 57, 162, 255 and 350.
                    anchoval = 30;
                    dessy -= (interlineado * 4.5f + 0f); 
                    if (datas[34] == "1") { cb.ShowTextAligned(2, "X", anchoval, dessy, 0); }
                    dessy -= (interlineado * 2.5f + 0f);
                    if (datas[35] == "1") { cb.ShowTextAligned(2, "X", anchoval, dessy, 0); }
                    dessy -= (interlineado * 2f + 0f);
                    if (datas[36] == "1") { cb.ShowTextAligned(2, "X", anchoval, dessy, 0); }
                    dessy -= (interlineado * 1f + 0f); anchoval += 27;
                    if (datas[37] == "1") { cb.ShowTextAligned(2, "X", anchoval, dessy, 0); }
                    anchoval += 105; if (datas[38] == "1") { cb.ShowTextAligned(2, "X", anchoval, dessy, 0); }
                    anchoval += 93; if (datas[39] == "1") { cb.ShowTextAligned(2, "X", anchoval, dessy, 0); }
                    anchoval += 95; if (datas[40] == "1") { cb.ShowTextAligned(2, "X", anchoval, dessy, 0); }

                    // datas[41] at (30, 472.16). The row at y 455.22 holds datas[42], [43] and
                    // [44] at x 57, 207 and 364.
                    anchoval = 30; dessy -= (interlineado * 1.6f + 0f);
                    if (datas[41] == "1") { cb.ShowTextAligned(2, "X", anchoval, dessy, 0); }
                    dessy -= (interlineado * 1.4f + 0f); anchoval += 27;
                    if (datas[42] == "1") { cb.ShowTextAligned(2, "X", anchoval, dessy, 0); }
                    anchoval += 150; if (datas[43] == "1") { cb.ShowTextAligned(2, "X", anchoval, dessy, 0); }
                    anchoval += 157; if (datas[44] == "1") { cb.ShowTextAligned(2, "X", anchoval, dessy, 0); }

                    // datas[61] at (30, 433.44). A 100.43-point drop then reaches the column at x
                    // 95, which follows the form's row order rather than the array: datas[49] at y
                    // 333.01, [45] at 312.44, [47] at 291.87 and [48] at 271.3. Index 46 is not
                    // drawn on this page.
                    anchoval = 30;
                    dessy -= (interlineado * 1.8f + 0f); 
                    if (datas[61] == "1") { cb.ShowTextAligned(2, "X", anchoval, dessy, 0); }
                    dessy -= (interlineado * 8.3f + 0f); 
                    anchoval = 95;
                    if (datas[49] == "1") { cb.ShowTextAligned(2, "X", anchoval, dessy, 0); }
                    dessy -= (interlineado * 1.7f + 0f); 
                    if (datas[45] == "1") { cb.ShowTextAligned(2, "X", anchoval, dessy, 0); }
                    dessy -= (interlineado * 1.7f + 0f); 
                    if (datas[47] == "1") { cb.ShowTextAligned(2, "X", anchoval, dessy, 0); }
                    dessy -= (interlineado * 1.7f + 0f); 
                    if (datas[48] == "1") { cb.ShowTextAligned(2, "X", anchoval, dessy, 0); }
                    
                    // Resets to an absolute y of 221 rather than continuing the relative chain:
                    // datas[50] at x 77 and [51] at 202. datas[62] goes at (59, 194.38).
                    dessy = 221;
                    anchoval = 77; if (datas[50] == "1") { cb.ShowTextAligned(2, "X", anchoval, dessy, 0); }
                    anchoval += 125; if (datas[51] == "1") { cb.ShowTextAligned(2, "X", anchoval, dessy, 0); }
                    dessy -= (interlineado * 2.2f + 0f); 
                    anchoval = 59;
                    if (datas[62] == "1") { cb.ShowTextAligned(2, "X", anchoval, dessy, 0); }

                    cb.SetFontAndSize(bf, 6);
                    // Same watermark rule as page 1. If the student flag is on, it was already
                    // forced on there. The "VOID" here ends 24 points from the right edge instead
                    // of 20.
                    if (Vercionestudiantyl)
                    {
                        datasalidasyactivado = true;
                        cb.SetFontAndSize(bc, 17);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 420, height - 52, 90);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 220, height - 52, 90);
                    }
                    if (datasalidasyactivado == false)
                    {
                        cb.SetFontAndSize(bf, 170);
                        cb.ShowTextAligned(2, "VOID", width - 24, height - 352, 0);
                    }
                    cb.EndText();
                }
                
                


                // Closing the document flushes the pages and ends the file. true is returned only
                // after this succeeds.
                doc.Close();
                return true;
            }
            catch (System.Exception e)
            {
                // The message is kept only in this local, so the caller sees just false.
                // pdf_generado still holds the path set at the start.
                string good = e.Message;
                return false;
            }
        }



        /// <summary>
        /// Fills the single-page template SC_26441 into AnejoProrroga1.pdf. Unlike proroga_pdf, it
        /// does not strip separators from the arrays, has no page-selection flags, and prints
        /// heding[14] whole instead of a two-character slice.
        /// </summary>
        public bool proroga_pdf1(string[] datas, string[] heding, int queplanilla)
        {
            try
            {
                Assembly _assembly;
                _assembly = Assembly.GetExecutingAssembly();
                // Uses a different file name from proroga_pdf, so both outputs can live side by
                // side in one folder.
                pdf_generado = Direcion_Generar_pdf + "AnejoProrroga1.pdf";
                PdfReader reader =
                    new PdfReader(_assembly.GetManifestResourceStream("GarveMex.planillreg.SC_26441.pdf"));
                int sd = reader.NumberOfPages;
                Rectangle pagesize = reader.GetPageSize(1);
                float width = pagesize.Width;
                float height = pagesize.Height;

                float gg = width;
                float ff = height;
                Cautom automovlib = new Cautom();
                float condicionfinal = gg;
                float desf = gg;
                float dessy = ff;
                float interlineado = 12.1f;
                float alturaval = ff;
                float anchoval = gg;

                Document doc = new Document(pagesize, 50, 50, 50, 50);
                // Obtain the directory creator         
                PdfWriter writer =
                    PdfWriter.GetInstance(doc, new FileStream(pdf_generado, FileMode.Create));

                doc.Open();
                PdfContentByte cb = writer.DirectContent;

                BaseFont bf = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, false);
                BaseFont bc = BaseFont.CreateFont(BaseFont.COURIER, BaseFont.CP1250, false);

                doc.NewPage();
                PdfImportedPage page = writer.GetImportedPage(reader, 1);
                cb.AddTemplate(page, 0, 0);



                // The header position is tied to the page size rather than fixed: y is 120 below
                // the top, and x is width - 475 + 54 = width - 421. On a 612 by 792 page that
                // gives (191, 672).
                dessy = height - 120;
                desf = gg - 475;
                desf += 54;
                float desf1 = desf;

                cb.BeginText();
                cb.SetFontAndSize(bf, 6);
                // Six header fields step right by 30, 22, 50, 33 and 30 points from the start x,
                // all on the same baseline.
                cb.ShowTextAligned(0, heding[12], desf, dessy, 0);
                desf += 30;
                cb.ShowTextAligned(0, heding[13], desf, dessy, 0);
                desf += 22;
                cb.ShowTextAligned(0, heding[14], desf, dessy, 0);
                desf += 50;
                cb.ShowTextAligned(0, heding[21], desf, dessy, 0);
                desf += 33;
                cb.ShowTextAligned(0, heding[16], desf, dessy, 0);
                desf += 30;
                cb.ShowTextAligned(0, heding[15], desf, dessy, 0);
                
                
                // Second header row 12 points lower, starting 28 points right of the saved start,
                // with "/" joining the paired fields.
                dessy -= 12; desf = desf1;desf+=28;
                cb.ShowTextAligned(0, heding[12] + "/" + heding[13], desf, dessy, 0); 
                desf += 22;
                cb.ShowTextAligned(0, heding[14], desf, dessy, 0);
                desf += 59;
                cb.ShowTextAligned(0, heding[21] + "/" + heding[16], desf, dessy, 0);
                desf += 33;
                cb.ShowTextAligned(0, heding[15], desf, dessy, 0);

                cb.SetFontAndSize(bf, 9);
                // 9-point data column at x 45: datas[1] at (195, 626), [2] at (45, 586), [3] at
                // (45, 506), [4] at (195, 466) and [5] at (45, 426). dessy ends at 426, which the
                // lines further down build on.
                dessy = 626;
                desf = 45; 
                cb.ShowTextAligned(0, datas[1], desf + 150, dessy, 0); 
                dessy -= 40;
                cb.ShowTextAligned(0, datas[2], desf, dessy, 0); 
                dessy -= 80;
                cb.ShowTextAligned(0, datas[3], desf, dessy, 0); 
                dessy -= 40;
                cb.ShowTextAligned(0, datas[4], desf + 150, dessy, 0); 
                dessy -= 40;
                cb.ShowTextAligned(0, datas[5], desf, dessy, 0); 

                // Checkbox grid, right-aligned. Row y 360: datas[21] at x 50, [22] at 205, [23] at
                // 363. Row y 333.38: [24] at 50, [25] at 205. Row y 291.03: [26] at 50, [27] at
                // 305.
                alturaval = 360;
                anchoval = 50;
                if (datas[21] == "1") { cb.ShowTextAligned(2, "X", anchoval, alturaval, 0); }
                anchoval += 155; if (datas[22] == "1") { cb.ShowTextAligned(2, "X", anchoval, alturaval, 0); }
                anchoval += 158; if (datas[23] == "1") { cb.ShowTextAligned(2, "X", anchoval, alturaval, 0); }
                alturaval -= (interlineado * 2.2f + 0f);
                anchoval = 50;
                if (datas[24] == "1") { cb.ShowTextAligned(2, "X", anchoval, alturaval, 0); }
                anchoval += 155; if (datas[25] == "1") { cb.ShowTextAligned(2, "X", anchoval, alturaval, 0); }
                anchoval = 50;
                alturaval -= (interlineado * 3.5f + 0f);
                if (datas[26] == "1") { cb.ShowTextAligned(2, "X", anchoval, alturaval, 0); }
                anchoval += 255; if (datas[27] == "1") { cb.ShowTextAligned(2, "X", anchoval, alturaval, 0); }





                // Continues from the y of 426 left by the data column, not from the checkbox grid:
                // 426 - 300 = 126 for datas[8], then 103 for datas[9], both at x 45.
                dessy -= 20;
                dessy -= 20;
                dessy -= 260; cb.ShowTextAligned(0, datas[8], desf, dessy, 0);
                dessy -= 23; cb.ShowTextAligned(0, datas[9], desf, dessy, 0);
                cb.SetFontAndSize(bf, 6);

                // Same watermark rule as proroga_pdf's pages, on the only page of this form.
                if (Vercionestudiantyl)
                {
                    datasalidasyactivado = true;
                    cb.SetFontAndSize(bc, 17);
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 420, height - 52, 90);
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 220, height - 52, 90);
                }
                if (datasalidasyactivado == false)
                {
                    cb.SetFontAndSize(bf, 170);
                    cb.ShowTextAligned(2, "VOID", width - 20, height - 352, 0);
                }
                cb.EndText();
                // The single page is closed and the file finished here.
                doc.Close();
                return true;
            }
            catch (System.Exception e)
            {
                // As in proroga_pdf, the exception text stays local and the caller gets false.
                string good = e.Message;
                return false;
            }
        }
        
        //#################################################



        public bool pawerAterny(string[] heding, string[] datasesp)
        {
            // pawerAterny fills the two-page template SC202745 into Pawer1.pdf from header fields
            // in heding and party and representative fields in datasesp. Page 1 carries the text
            // blocks and page 2 carries checkboxes and tables. Both pages get the watermark.
            // Neither array is stripped, so values print exactly as given.
            try
            {
                Assembly _assembly;
                _assembly = Assembly.GetExecutingAssembly();
                pdf_generado = Direcion_Generar_pdf + "Pawer1.pdf";
                PdfReader reader =
                    new PdfReader(_assembly.GetManifestResourceStream("GarveMex.pawers.SC202745.pdf"));
                int sd = reader.NumberOfPages;
                // The output page size comes from template page 2, and page 1 is also drawn onto a
                // page of that size at the origin.
                Rectangle pagesize = reader.GetPageSize(2);
                float width = pagesize.Width;
                float height = pagesize.Height;

                float gg = width;
                float ff = height;
                Cautom automovlib = new Cautom();
                float condicionfinal = gg;
                float desf = gg;
                float dessy = ff;
                float interlineado = 12.1f;
                float alturaval = ff;
                float anchoval = gg;

                Document doc = new Document(pagesize, 50, 50, 50, 50);
                // Obtain the directory creator         
                PdfWriter writer =
                    PdfWriter.GetInstance(doc, new FileStream(pdf_generado, FileMode.Create));

                doc.Open();
                PdfContentByte cb = writer.DirectContent;

                doc.NewPage();
                PdfImportedPage page = writer.GetImportedPage(reader, 1);
                cb.AddTemplate(page, 0, 0);

                BaseFont bf = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, false);
                BaseFont bc = BaseFont.CreateFont(BaseFont.COURIER, BaseFont.CP1250, false);


                // Header block in 7 points. Several calls use compound assignment inside the
                // argument list, so y moves before the text is placed.
                cb.SetFontAndSize(bf, 7);
                cb.BeginText();
                // heding[37] goes at (40, 625), and heding[10] at (400, 590). Then y becomes 590
                // for heding[4] at 590 and heding[5] nine points below it.
                dessy = 625; desf = 40;
                cb.ShowTextAligned(0, heding[37], desf, dessy, 0);cb.ShowTextAligned(0, heding[10], desf+360, dessy-35, 0);dessy -= 35;
                cb.ShowTextAligned(0, heding[4], desf, dessy, 0);cb.ShowTextAligned(0, heding[5], desf, dessy-9, 0);
                // The "-= 18" runs first, so this text sits at y 572. The joined pair follows at x
                // 275 on the same line, and heding[46] goes at (400, 567) before y drops to 532.
                cb.ShowTextAligned(0, heding[76] +" "+ heding[74], desf, dessy -= 18, 0);
                cb.ShowTextAligned(0, heding[6] + "-" + heding[83], desf+235, dessy, 0); dessy -= 5;
                cb.ShowTextAligned(0, heding[46], desf + 360, dessy, 0);dessy -= 35;

                // 7.5-point row at y 532: heding[43] and [59] at x 40, [44] at 115 and [45] at
                // 240. The "+= 340" moves x to 380 for heding[1], then [25] at 406, [2] at 486 and
                // [26] at 512.
                cb.SetFontAndSize(bf, 7.5f);
                cb.ShowTextAligned(0, heding[43] + " " + heding[59], desf, dessy, 0);
                cb.ShowTextAligned(0, heding[44], desf + 75, dessy, 0);
                cb.ShowTextAligned(0, heding[45], desf + 200, dessy, 0);

                cb.ShowTextAligned(0, heding[1], desf += 340, dessy, 0); desf += 26;
                cb.ShowTextAligned(0, heding[25], desf, dessy, 0); desf += 80;
                cb.ShowTextAligned(0, heding[2], desf, dessy, 0); desf += 26;
                cb.ShowTextAligned(0, heding[26], desf, dessy, 0);

                // First party block, starting at (40, 462): the joined name line, then datasesp[3]
                // at 450 and datasesp[4] at 437.9. Lines offset by 0.8 and 1.6 of the 14-point
                // factor fall at 426.7 and 415.5.
                dessy -= 70;
                desf = 40;

                cb.ShowTextAligned(0, datasesp[1] + " " + datasesp[2] + " " + datasesp[6] + " " + datasesp[7], desf, dessy, 0); dessy -= 12;
                cb.ShowTextAligned(0, datasesp[3], desf, dessy, 0); dessy -= (interlineado * 1f);
                string texto = datasesp[4];
                float factor = 14f;
                cb.ShowTextAligned(0, texto, desf, dessy, 0);
                cb.ShowTextAligned(0, datasesp[10] + "  ", desf, dessy - (factor * 0.8f), 0);
                cb.ShowTextAligned(0, datasesp[11] + "  " + datasesp[13] + "  " + datasesp[14] + "  " + datasesp[21], desf, dessy - (factor * 1.6f), 0);

                // Right-hand fields at x 315: datasesp[12] at y 427.9, after the "-= 10". Then "+=
                // 27" lifts y to 454.9 for datasesp[5], with datasesp[15] at x 425.
                cb.ShowTextAligned(0, datasesp[12], desf+275, dessy-=10, 0);
                cb.ShowTextAligned(0, datasesp[5], desf + 275, dessy += 27, 0);
                cb.ShowTextAligned(0, datasesp[15], desf + 385, dessy, 0);

                // Two left-aligned 10-point-row marks at y 427.9: datasesp[95] at x 463 and [96]
                // at 552. datasesp[44] goes 17 points lower, at x 363.
                alturaval = dessy-27;
                anchoval = 463;
                if (datasesp[95] == "1") { cb.ShowTextAligned(0, "X", anchoval, alturaval, 0); }
                if (datasesp[96] == "1") { cb.ShowTextAligned(0, "X", anchoval + 89, alturaval, 0); }
                alturaval -= 17;
                anchoval -= 100;
                cb.ShowTextAligned(0, datasesp[44], anchoval, alturaval, 0);

                // The second party block starts 72 points below 454.9, at y 382.9, and repeats the
                // first block's layout with other indexes. datasesp[23] is at 358.8, and both
                // follow-up lines are at 347.6, split at x 40 and 167.
                dessy -= 72;
                desf = 40;

                cb.ShowTextAligned(0, datasesp[8] + " " + datasesp[16] + " " + datasesp[17] + " " + datasesp[18], desf, dessy, 0); dessy -= 12;
                cb.ShowTextAligned(0, datasesp[20], desf, dessy, 0); dessy -= (interlineado * 1f);
                texto = datasesp[23];
                factor = 14f;
                cb.ShowTextAligned(0, texto, desf, dessy, 0);
                cb.ShowTextAligned(0, datasesp[24] + "  " + datasesp[25] + "  " + datasesp[26], desf, dessy - (factor * 0.8f), 0);
                cb.ShowTextAligned(0, datasesp[27]+"  "+ datasesp[28], desf + 127, dessy - (factor * 0.8f), 0);

                // datasesp[29] at (315, 348.8). Then "+= 30" lifts y to 378.8 for datasesp[22] at
                // x 315 and datasesp[21] at 425.
                cb.ShowTextAligned(0, datasesp[29], desf + 275, dessy -= 10, 0);
                cb.ShowTextAligned(0, datasesp[22], desf + 275, dessy += 30, 0);
                cb.ShowTextAligned(0, datasesp[21], desf + 385, dessy, 0);

                // Marks for datasesp[97] and [98] at y 350.8, x 463 and 552. datasesp[45] goes at
                // (363, 333.8).
                alturaval = dessy - 28;
                anchoval = 463;
                if (datasesp[97] == "1") { cb.ShowTextAligned(0, "X", anchoval, alturaval, 0); }
                if (datasesp[98] == "1") { cb.ShowTextAligned(0, "X", anchoval + 89, alturaval, 0); }
                alturaval -= 17;
                anchoval -= 100;
                cb.ShowTextAligned(0, datasesp[45], anchoval, alturaval, 0);
                // y drops 5 and then 121 points to 252.8, for a three-column table at x 40, 245
                // and 430. Rows are 18.15 points apart: indexes 9/30/31, 32–34, 35–37 and 38–40 at
                // y 252.8, 234.65, 216.5 and 198.35.
                dessy -= 5;
                dessy -= (interlineado * 10f);
                cb.ShowTextAligned(0, datasesp[9], desf, dessy, 0);
                cb.ShowTextAligned(0, datasesp[30], desf + 205, dessy, 0);
                cb.ShowTextAligned(0, datasesp[31], desf + 390, dessy, 0);

                dessy -= (interlineado * 1.5f);
                cb.ShowTextAligned(0, datasesp[32], desf, dessy, 0);
                cb.ShowTextAligned(0, datasesp[33], desf + 205, dessy, 0);
                cb.ShowTextAligned(0, datasesp[34], desf + 390, dessy, 0);

                dessy -= (interlineado * 1.5f);
                cb.ShowTextAligned(0, datasesp[35], desf, dessy, 0);
                cb.ShowTextAligned(0, datasesp[36], desf + 205, dessy, 0);
                cb.ShowTextAligned(0, datasesp[37], desf + 390, dessy, 0);

                dessy -= (interlineado * 1.5f);
                cb.ShowTextAligned(0, datasesp[38], desf, dessy, 0);
                cb.ShowTextAligned(0, datasesp[39], desf + 205, dessy, 0);
                cb.ShowTextAligned(0, datasesp[40], desf + 390, dessy, 0);




                // datasesp[41] at (410, 107.6), and datasesp[43] at (380, 30.6) near the bottom.
                dessy -= (interlineado * 7.5f);
                cb.ShowTextAligned(0, datasesp[41], desf +370, dessy, 0);
                cb.ShowTextAligned(0, datasesp[43], desf + 340, dessy-77, 0);
                cb.EndText();

                // The watermark for page 1 is drawn in its own text block before the page is
                // changed, so it lands on page 1.
                cb.BeginText();
                cb.SetFontAndSize(bf, 6);
                if (Vercionestudiantyl)
                {
                    datasalidasyactivado = true;
                    cb.SetFontAndSize(bc, 17);
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 420, height - 52, 90);
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 220, height - 52, 90);
                }
                if (datasalidasyactivado == false)
                {
                    cb.SetFontAndSize(bf, 170);
                    cb.ShowTextAligned(2, "VOID", width - 24, height - 352, 0);
                }
                cb.EndText();
                // hoja 2 o pag 2  hoja 02
                doc.NewPage();
                


                // Template page 2 becomes the background of the second output page. cb keeps
                // drawing on whichever page is current.
                PdfImportedPage page2 = writer.GetImportedPage(reader, 2);
                cb.AddTemplate(page2, 0, 0);
                cb.BeginText();
                cb.SetFontAndSize(bf, 10);
                // 10-point left-aligned marks in a column at x 580.5: datasesp[91] at y 705, [92]
                // at 684.43, [93] at 672.33 and [94] at 626.35.
                dessy = 705;
                desf = 580.5f;
                if (datasesp[91] == "1") { cb.ShowTextAligned(0, "X", desf, dessy, 0); }
                dessy -= (interlineado * 1.7f);
                if (datasesp[92] == "1") { cb.ShowTextAligned(0, "X", desf, dessy, 0); }
                dessy -= interlineado;
                if (datasesp[93] == "1") { cb.ShowTextAligned(0, "X", desf, dessy, 0); }
                dessy -= (interlineado * 3.8f);
                if (datasesp[94] == "1") { cb.ShowTextAligned(0, "X", desf, dessy, 0); }
                cb.SetFontAndSize(bf, 8);
                // datasesp[42] in 8 points at (332.5, 562.35), after the inline "-= 64".
                cb.ShowTextAligned(0, datasesp[42], desf-248, dessy-=64, 0); 


                // Two rows with three columns at x 40, 385 and 455: datasesp[46] to [48] at y
                // 517.35, then [49] to [51] at 487.1.
                desf = 40;
                dessy -= 45;
                cb.ShowTextAligned(0, datasesp[46], desf,dessy,0);
                cb.ShowTextAligned(0, datasesp[47], desf + 345, dessy, 0);
                cb.ShowTextAligned(0, datasesp[48], desf + 415, dessy, 0);

                dessy -= (interlineado * 2.5f);
                cb.ShowTextAligned(0, datasesp[49], desf, dessy, 0);
                cb.ShowTextAligned(0, datasesp[50], desf + 345, dessy, 0);
                cb.ShowTextAligned(0, datasesp[51], desf + 415, dessy, 0);

                // A 229.9-point drop puts datasesp[61] at (130, 258.2).
                dessy -= (interlineado * 19f);
                cb.ShowTextAligned(0, datasesp[61], desf+90, dessy+1, 0);
                dessy -= (interlineado * 4f);
                // 7-point table at x 32, 137, 257 and 491. The first column takes datasesp[71],
                // [72] and [73], and the others take [52] to [60] in threes. Rows sit at y 208.8,
                // 191.86 and 174.92.
                cb.SetFontAndSize(bf, 7);
                desf = 32;
                cb.ShowTextAligned(0, datasesp[71], desf, dessy, 0);
                cb.ShowTextAligned(0, datasesp[52], desf+105, dessy, 0);
                cb.ShowTextAligned(0, datasesp[53], desf+225, dessy, 0);
                cb.ShowTextAligned(0, datasesp[54], desf+459, dessy, 0);

                dessy -= (interlineado * 1.4f);
                cb.ShowTextAligned(0, datasesp[72], desf, dessy, 0);
                cb.ShowTextAligned(0, datasesp[55], desf + 105, dessy, 0);
                cb.ShowTextAligned(0, datasesp[56], desf + 225, dessy, 0);
                cb.ShowTextAligned(0, datasesp[57], desf + 459, dessy, 0);
                

                dessy -= (interlineado * 1.4f);
                cb.ShowTextAligned(0, datasesp[73], desf, dessy, 0);
                cb.ShowTextAligned(0, datasesp[58] , desf + 105, dessy, 0);
                cb.ShowTextAligned(0, datasesp[59], desf + 225, dessy, 0);
                cb.ShowTextAligned(0, datasesp[60], desf + 459, dessy, 0);
                // This watermark block reuses the text block opened for page 2. Each branch sets
                // its own font before drawing.
                if (Vercionestudiantyl)
                {
                    datasalidasyactivado = true;
                    cb.SetFontAndSize(bc, 17);
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 420, height - 52, 90);
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 220, height - 52, 90);
                }
                if (datasalidasyactivado == false)
                {
                    cb.SetFontAndSize(bf, 170);
                    cb.ShowTextAligned(2, "VOID", width - 24, height - 352, 0);
                }
                cb.EndText();

                // Both pages are written and the file is finished here.
                doc.Close();
                return true;
            }
            catch (System.Exception e)
            {
                // On failure the caller gets false, and pdf_generado still names the intended
                // file.
                string good = e.Message;
                return false;
            }
        }
        
        //#################################################
        public bool pawerAternyFederal(string[] heding, string[] datasesp)
        {
            // pawerAternyFederal fills the two-page template f2848 into PawerF.pdf with the same
            // header and party data as pawerAterny but different positions. Page 1 gets all the
            // text. Page 2 gets only the template background and the watermark.
            try
            {
                Assembly _assembly;
                _assembly = Assembly.GetExecutingAssembly();
                pdf_generado = Direcion_Generar_pdf + "PawerF.pdf";
                PdfReader reader =
                    new PdfReader(_assembly.GetManifestResourceStream("GarveMex.pawers.f2848.pdf"));
                int sd = reader.NumberOfPages;
                // As in pawerAterny, the output page size comes from template page 2.
                Rectangle pagesize = reader.GetPageSize(2);
                float width = pagesize.Width;
                float height = pagesize.Height;

                float gg = width;
                float ff = height;
                Cautom automovlib = new Cautom();
                float condicionfinal = gg;
                float desf = gg;
                float dessy = ff;
                float interlineado = 12.1f;

                Document doc = new Document(pagesize, 50, 50, 50, 50);
                // Obtain the directory creator         
                PdfWriter writer =
                    PdfWriter.GetInstance(doc, new FileStream(pdf_generado, FileMode.Create));

                doc.Open();
                PdfContentByte cb = writer.DirectContent;

                doc.NewPage();
                PdfImportedPage page = writer.GetImportedPage(reader, 1);
                cb.AddTemplate(page, 0, 0);

                BaseFont bf = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, false);
                BaseFont bc = BaseFont.CreateFont(BaseFont.COURIER, BaseFont.CP1250, false);

                cb.SetFontAndSize(bf, 7);
                cb.BeginText();
                // heding[37] goes at (45, 648). heding[10] has each "-" replaced by two spaces, so
                // "12-345" becomes "12  345", and is placed at (475, 623).
                dessy = 648; desf = 45;
                cb.ShowTextAligned(0, heding[37], desf, dessy, 0);
                string buff = heding[10];
                buff = buff.Replace("-", "  ");
                cb.ShowTextAligned(0, buff, desf + 430, dessy - 25, 0); 
                // heding[24], [23], [22] and [29] are drawn at the same starting point as
                // heding[37], and the heding[43]/[59]/[44]/[45] line goes 10 points lower.
                cb.ShowTextAligned(0, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29], desf, dessy, 0);
                cb.ShowTextAligned(0, heding[43] + " " + heding[59] + " " + heding[44] + "  " + heding[45], desf, dessy - 10, 0);
                // Values longer than nine characters are reformatted for the boxed field. Dashes
                // are removed, five spaces go in after the third character, and eight spaces go in
                // at index 10 of the result. "123-45-6789" becomes "123456789", then "123
                // 456789", then "123     45        6789". Shorter values print as given.
                buff = heding[28];
                if (buff.Length > 9)
                {
                    buff = buff.Replace("-", "");
                    buff = buff.Insert(3, "     ");
                    buff = buff.Insert(10, "        ");
                    
                }
                cb.ShowTextAligned(0, buff, desf + 319, dessy, 0);
                // heding[46] gets the same reformatting and goes 18 points below heding[28], at x
                // 364.
                buff = heding[46]; 
                if (buff.Length > 9)
                {
                    buff = buff.Replace("-", "");
                    buff = buff.Insert(3, "     ");
                    buff = buff.Insert(10, "        ");
                }
                cb.ShowTextAligned(0, buff, desf + 319, dessy - 18, 0);
                // Address lines start at y 628: heding[4] there and heding[5] nine points lower.
                // The inline "-= 18" puts heding[76]/[74] at 610, with the joined pair at x 245.
                dessy -= 20;
                cb.ShowTextAligned(0, heding[4], desf, dessy, 0); cb.ShowTextAligned(0, heding[5], desf, dessy - 9, 0);
                cb.ShowTextAligned(0, heding[76] +" "+ heding[74], desf, dessy -= 18, 0);
                cb.ShowTextAligned(0, heding[6] + "-" + heding[83], desf + 200, dessy, 0); dessy -= 10;
                // At y 600 in 7.5 points, the inline "+= 322" moves x to 367 for heding[2], and
                // heding[26] goes at 393.
                cb.SetFontAndSize(bf, 7.5f);
                cb.ShowTextAligned(0, heding[2], desf+=322, dessy, 0);desf += 26;
                cb.ShowTextAligned(0, heding[26], desf, dessy, 0);

                // The first party block starts at (45, 541) with tighter 8-point spacing than
                // pawerAterny. datasesp[4] is at 523.32, and the follow-up line at 512.92 is split
                // at x 45 and 172.
                dessy -= 59;
                desf = 45;

                cb.ShowTextAligned(0, datasesp[1] + " " + datasesp[2] + " " + datasesp[6] + " " + datasesp[7], desf, dessy, 0); dessy -= 8;
                cb.ShowTextAligned(0, datasesp[3], desf, dessy, 0); dessy -= (interlineado * 0.8f); 
                string texto = datasesp[4];
                float factor = 13f;
                cb.ShowTextAligned(0, texto, desf, dessy, 0);
                cb.ShowTextAligned(0, datasesp[10] + "  " + datasesp[11] + "  " + datasesp[13], desf, dessy - (factor * 0.8f), 0);
                cb.ShowTextAligned(0, datasesp[14] + "  " + datasesp[21], desf + 127, dessy - (factor * 0.8f), 0);

                // Right-hand column at x 430, walked with inline updates: datasesp[12] at 548.32,
                // [5] at 538.32 and [15] at 528.32.
                cb.ShowTextAligned(0, datasesp[12], desf+385, dessy += 25, 0);
                cb.ShowTextAligned(0, datasesp[5], desf + 385, dessy -= 10, 0);
                cb.ShowTextAligned(0, datasesp[15], desf + 385, dessy -= 10, 0);

                // The second party block starts at y 493.32. datasesp[23] is at 475.64 and its
                // follow-up line at 465.24. The right column runs from 499.64 down to 479.64 for
                // datasesp[29], [22] and [21].
                dessy -= 35;
                desf = 45;

                cb.ShowTextAligned(0, datasesp[8] + " " + datasesp[16] + " " + datasesp[17] + " " + datasesp[18], desf, dessy, 0); dessy -= 8;
                cb.ShowTextAligned(0, datasesp[20], desf, dessy, 0); dessy -= (interlineado * 0.8f); 
                texto = datasesp[23];
                factor = 13f;
                cb.ShowTextAligned(0, texto, desf, dessy, 0);
                cb.ShowTextAligned(0, datasesp[24] + "  " + datasesp[25] + "  " + datasesp[26], desf, dessy - (factor * 0.8f), 0);
                cb.ShowTextAligned(0, datasesp[27] + "  " + datasesp[28], desf + 127, dessy - (factor * 0.8f), 0);

                cb.ShowTextAligned(0, datasesp[29], desf + 385, dessy += 24, 0);
                cb.ShowTextAligned(0, datasesp[22], desf + 385, dessy -= 10, 0);
                cb.ShowTextAligned(0, datasesp[21], desf + 385, dessy -= 10, 0);
                desf = 50;
                
                // A 145.2-point drop reaches the three-column table at x 50, 280 and 445. Rows
                // 9/30/31, 32–34 and 35–37 sit at y 334.44, 316.29 and 298.14.
                dessy -= (interlineado * 12f);
                cb.ShowTextAligned(0, datasesp[9], desf, dessy, 0);
                cb.ShowTextAligned(0, datasesp[30], desf + 230, dessy, 0);
                cb.ShowTextAligned(0, datasesp[31], desf + 395, dessy, 0);

                dessy -= (interlineado * 1.5f);
                cb.ShowTextAligned(0, datasesp[32], desf, dessy, 0);
                cb.ShowTextAligned(0, datasesp[33], desf + 230, dessy, 0);
                cb.ShowTextAligned(0, datasesp[34], desf + 395, dessy, 0);

                dessy -= (interlineado * 1.5f);
                cb.ShowTextAligned(0, datasesp[35], desf, dessy, 0);
                cb.ShowTextAligned(0, datasesp[36], desf + 230, dessy, 0);
                cb.ShowTextAligned(0, datasesp[37], desf + 395, dessy, 0);

                // Two final lines at x 70: datasesp[41] at y 142.05 and datasesp[42] at 131.16.
                desf += 20;
                dessy -= (interlineado * 12.9f);
                cb.ShowTextAligned(0, datasesp[41], desf, dessy, 0);
                dessy -= (interlineado * .9f);
                cb.ShowTextAligned(0, datasesp[42], desf, dessy, 0);
                cb.EndText();

                // The watermark for page 1 is drawn before NewPage so it stays on page 1.
                cb.BeginText();
                cb.SetFontAndSize(bf, 6);
                cb.SetFontAndSize(bf, 6);
                if (Vercionestudiantyl)
                {
                    datasalidasyactivado = true;
                    cb.SetFontAndSize(bc, 17);
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 420, height - 52, 90);
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 220, height - 52, 90);
                }
                if (datasalidasyactivado == false)
                {
                    cb.SetFontAndSize(bf, 170);
                    cb.ShowTextAligned(2, "VOID", width - 24, height - 352, 0);
                }
                cb.EndText();
                // hoja 2 o pag 2  hoja 02
                doc.NewPage();

                // Page 2 carries no data. It receives only the template background and the
                // watermark below.
                PdfImportedPage page2 = writer.GetImportedPage(reader, 2);
                cb.AddTemplate(page2, 0, 0);

                //################################################
                cb.BeginText();
                cb.SetFontAndSize(bf, 6);
                // Same watermark rule as page 1. If the student flag is on, it was already forced
                // on there.
                if (Vercionestudiantyl)
                {
                    datasalidasyactivado = true;
                    cb.SetFontAndSize(bc, 17);
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 420, height - 52, 90);
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 220, height - 52, 90);
                }
                if (datasalidasyactivado == false)
                {
                    cb.SetFontAndSize(bf, 170);
                    cb.ShowTextAligned(2, "VOID", width - 24, height - 352, 0);
                }
                cb.EndText();


                // Closing writes both pages and finishes the file before true is returned.
                doc.Close();
                return true;
            }
            catch (System.Exception e)
            {
                // The exception text is not passed on. Callers see only false, with pdf_generado
                // holding the target path.
                string good = e.Message;
                return false;
            }
        }
    }
}
