/*
 * Fills in a bilingual form by copying page 2 of an embedded PDF template into a new file and
 * drawing caller-supplied values over it at fixed positions. FomaCrim2A first strips backslashes,
 * slashes, dashes, periods and commas from every string in its three input arrays. It then writes
 * most values one character per box, right-justified, while x and y cursors step across and down
 * the page. The TipoPlanilla field chooses which header entries are used, and the
 * Vercionestudiantyl and datasalidasyactivado fields decide between a rotated banner and a large
 * VOID stamp. The output path is built from Direcion_Generar_pdf and kept in pdf_generado; any
 * exception is passed to Cautom.trampa and turns into a false return.
 */
using System;
using System.IO;
using iTextSharp.text.pdf;
using iTextSharp.text;
using System.Windows.Forms;
using System.Data.SqlClient;
using automlib;
using System.Reflection;
namespace GarveMex
{
    public partial class ClassCrimpdf
    {
        /// <summary>
        /// Returns true once the filled PDF has been closed and written, and false if anything
        /// throws. The three arrays are changed in place, so the caller sees the stripped values
        /// afterwards. The indexes read are: datas up to 22, datas2 up to 17, and heding up to 29
        /// when TipoPlanilla is 1 or up to 37 when it is 2. A shorter array or a null entry throws
        /// inside the try, so the method returns false instead of propagating the exception.
        /// </summary>
        public bool FomaCrim2A(string[] datas, string[] datas2, string[] heding, int tIp)
        {
            // Declared outside the try so the catch block can close the output file if it was
            // opened before the failure; it is still null when the failure happens before the
            // FileStream is created.
            FileStream salida = null;
            try
            {
                //quitar signos de DPI
                for (int rf = 0; rf < datas.Length; rf++)
                {
                    // Each Replace returns a new string that is stored back into the same slot,
                    // and the character is removed everywhere in the value, not only at its ends.
                    // For example "123-45.6,7" becomes "1234567". This matters because the digit
                    // boxes below count characters from the right end, so removed separators shift
                    // every digit into a different box.
                    datas[rf] = datas[rf].Replace(@"\", "");
                    datas[rf] = datas[rf].Replace("/", "");
                    datas[rf] = datas[rf].Replace("-", "");
                    datas[rf] = datas[rf].Replace(".", "");
                    datas[rf] = datas[rf].Replace(",", "");
                }
                // datas2 gets the same treatment. That includes values such as datas2[7],
                // datas2[8] and datas2[10], which are later printed as whole strings and therefore
                // also lose any of these punctuation marks.
                for (int rf = 0; rf < datas2.Length; rf++)
                {
                    datas2[rf] = datas2[rf].Replace(@"\", "");
                    datas2[rf] = datas2[rf].Replace("/", "");
                    datas2[rf] = datas2[rf].Replace("-", "");
                    datas2[rf] = datas2[rf].Replace(".", "");
                    datas2[rf] = datas2[rf].Replace(",", "");
                }
                // The heading strings are stripped too, including those printed as a joined text
                // line at the top, not only the one drawn in digit boxes.
                for (int rf = 0; rf < heding.Length; rf++)
                {
                    heding[rf] = heding[rf].Replace(@"\", "");
                    heding[rf] = heding[rf].Replace("/", "");
                    heding[rf] = heding[rf].Replace("-", "");
                    heding[rf] = heding[rf].Replace(".", "");
                    heding[rf] = heding[rf].Replace(",", "");
                }

                // The template is read as a manifest resource of the running assembly.
                // GetManifestResourceStream returns null when no resource has that name, and in
                // that case no reader can be built from it.
                Assembly asss = System.Reflection.Assembly.GetExecutingAssembly();
                string flname = "GarveMex.crim.PlanillaBilingue.pdf";
                if (tIp == 1)
                {
                    flname = "GarveMex.crim.PlanillaBilingue.pdf";
                }


                Stream inputPdfStream = asss.GetManifestResourceStream(flname);
                PdfReader reader = new PdfReader(inputPdfStream);
                // Only page 2 of the template is used: its size becomes the size of the new
                // document and it is the page imported below, so the template is expected to have
                // at least two pages.
                int icantidadpagina = reader.NumberOfPages;
                iTextSharp.text.Rectangle tetRect = reader.GetPageSize(2);
                // width and height are kept unchanged to the end, where the company line and the
                // overlays are placed relative to the page edges.
                float width = tetRect.Width;
                float height = tetRect.Height;
                // px and py start as the page width and height. Most positions below are offsets
                // from the top-right corner, because PDF coordinates grow rightwards and upwards
                // from the bottom-left, so subtracting from y moves text down the page.
                float px = width;
                float py = height;
                float xinlnea = width;
                float xinlnea2 = height;
                // Used only near the end, where its Company value is printed in small type close
                // to the bottom of the page.
                Cautom obcomp = new Cautom();
                float cpx = px;
                float cpy = py;
                float canxx = xinlnea;
                //1 Y
                float canyy = xinlnea2;
                // yl is the base vertical unit, and each row move is a multiple of it; for example
                // 12.1 * 2.3 = 27.83 points between most digit rows.
                float yl = (float)12.1;
                //2
                float cani = xinlnea2;
                //3
                float numl = (float)18.75;
                // pdf_generado is a field, so the path of the produced file stays available after
                // the call; FileMode.Create overwrites an existing file with the same name.
                pdf_generado = Direcion_Generar_pdf + "PlanillaCrim2.pdf";
                // The new document uses the template page rectangle so the imported page and the
                // drawn text line up one to one. The 50-point margins have no effect on what is
                // drawn through DirectContent.
                Document document = new Document(tetRect, 50, 50, 50, 50);
                PdfWriter writer =
                PdfWriter.GetInstance(document, salida = new FileStream(pdf_generado, FileMode.Create));
                document.Open();
                // DirectContent draws at absolute coordinates, and later operations land on top of
                // the template that AddTemplate places first.
                PdfContentByte cb = writer.DirectContent;
                document.NewPage();
                // Importing page 2 and placing it at 0,0 reproduces the blank form as the
                // background of the single output page.
                PdfImportedPage page = writer.GetImportedPage(reader, 2);
                cb.AddTemplate(page, 0, 0);
                // Main text font, loaded by resource name, embedded in the output and encoded with
                // Cp1252.
                BaseFont bf = BaseFont.CreateFont("TributaLib.TributaLib.text.pdf.fonts.ARIAL.ttf", "Cp1252", BaseFont.EMBEDDED);
                cb.SetFontAndSize(bf, 11);
                // Built-in Courier, not embedded, used only for the rotated banner in student
                // mode.
                BaseFont f_cnro7 = BaseFont.CreateFont("Courier", "Cp1250", false);
                // All form text up to the matching EndText is drawn in one text block; each
                // SetFontAndSize inside it applies to the strings drawn after it.
                cb.BeginText();
                // dts holds the index of the field being drawn. Here it first selects the heding
                // entry for the header digits, and later it is reused for datas and datas2
                // indexes.
                int dts = 28;

                //PORTADA
                if (TipoPlanilla == 2)
                {
                    // With TipoPlanilla 2 the top line shows heding[37]; with 1 it shows four
                    // heding entries joined by two spaces. Any other value leaves this line empty.
                    // The text is left-aligned 550 points left of the right edge and 10 below the
                    // top.
                    cb.ShowTextAligned(0, heding[37], px - 550, py - 10, 0);

                }
                if (TipoPlanilla == 1)
                {
                    cb.ShowTextAligned(0, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29], px - 550, py - 10, 0);
                }
                // The header digit field is heding[28] for type 1 and heding[10] for type 2; other
                // values keep the initial 28.
                if (TipoPlanilla == 1)
                {
                    dts = 28;

                }
                else if (TipoPlanilla == 2)
                {
                    dts = 10;

                }
                // Header digits start 227 points left of the right edge and 109 points below the
                // top, in 14-point type, which is larger than the 11-point line above.
                cpx = (px - 227);
                cpy = py - 109;
                cb.SetFontAndSize(bf, 14);
                // Each box draws one character counted from the right end. The first box takes the
                // 9th-from-last character, and only when the string has at least 9 characters.
                // Shorter values therefore leave the leftmost boxes blank, and longer ones lose
                // their leading characters. For "12345", boxes 1 to 4 stay empty and boxes 5 to 9
                // show 1 to 5.
                if (heding[dts].Length > 8)
                {
                    cb.ShowTextAligned(0, heding[dts].Substring(heding[dts].Length - 9, 1), cpx, cpy, 0);
                }
                cpx = cpx + numl;
                if (heding[dts].Length > 7)
                {
                    cb.ShowTextAligned(0, heding[dts].Substring(heding[dts].Length - 8, 1), cpx, cpy, 0);
                }
                cpx = cpx + numl;
                if (heding[dts].Length > 6)
                {
                    cb.ShowTextAligned(0, heding[dts].Substring(heding[dts].Length - 7, 1), cpx, cpy, 0);
                }
                // A double step leaves one empty box width after the third and the fifth
                // character, which groups the nine boxes 3-2-4. The relative offsets are 0, 18.75,
                // 37.5, 75, 93.75, 131.25, 150, 168.75 and 187.5.
                cpx = cpx + numl + numl;
                if (heding[dts].Length > 5)
                {
                    cb.ShowTextAligned(0, heding[dts].Substring(heding[dts].Length - 6, 1), cpx, cpy, 0);
                }
                cpx = cpx + numl;
                if (heding[dts].Length > 4)
                {
                    cb.ShowTextAligned(0, heding[dts].Substring(heding[dts].Length - 5, 1), cpx, cpy, 0);
                }
                cpx = cpx + numl + numl;
                if (heding[dts].Length > 3)
                {
                    cb.ShowTextAligned(0, heding[dts].Substring(heding[dts].Length - 4, 1), cpx, cpy, 0);
                }
                cpx = cpx + numl;
                if (heding[dts].Length > 2)
                {
                    cb.ShowTextAligned(0, heding[dts].Substring(heding[dts].Length - 3, 1), cpx, cpy, 0);
                }
                cpx = cpx + numl;
                if (heding[dts].Length > 1)
                {
                    cb.ShowTextAligned(0, heding[dts].Substring(heding[dts].Length - 2, 1), cpx, cpy, 0);
                }
                cpx = cpx + numl;
                if (heding[dts].Length > 0)
                {
                    cb.ShowTextAligned(0, heding[dts].Substring(heding[dts].Length - 1, 1), cpx, cpy, 0);
                }

                // The first datas row starts at width - 209 + 11.5 = width - 197.5 and height -
                // 12.1 * 11.5 = height - 139.15. canyy was set to the page height, so this offset
                // is measured from the top.
                canxx = px - 209;
                canyy = canyy - yl * (float)(11.5);



                canxx = canxx + (float)Convert.ToDecimal(11.5);

                // datas[1] to datas[5] go in five stacked rows of nine right-justified boxes each.
                // They follow the same rule as the header digits but have no gaps between boxes.
                dts = 1;
                cb.SetFontAndSize(bf, 14);
                if (datas[dts].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 9, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 8, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 7, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 6, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 5, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 4, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 3, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 2, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 0)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 1, 1), canxx, canyy, 0);
                }
                // After nine boxes canxx sits 8 * numl to the right of the row start. Subtracting
                // numl * 8 returns it to the same column before moving one row down.
                canyy = canyy - yl * (float)(2.3);
                canxx = canxx - numl * 8;
                dts = 2;
                cb.SetFontAndSize(bf, 14);
                // datas[2] uses the same nine-box rule, 27.83 points below datas[1].
                if (datas[dts].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 9, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 8, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 7, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 6, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 5, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 4, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 3, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 2, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 0)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 1, 1), canxx, canyy, 0);
                }
                // This row step uses 2.2 instead of 2.3, which is 26.62 points instead of 27.83.
                canyy = canyy - yl * (float)(2.2);
                canxx = canxx - numl * 8;
                dts = 3;
                cb.SetFontAndSize(bf, 14);
                // datas[3] is the third stacked row of the column.
                if (datas[dts].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 9, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 8, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 7, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 6, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 5, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 4, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 3, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 2, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 0)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 1, 1), canxx, canyy, 0);
                }
                // datas[4] comes next, again 27.83 points lower and aligned with the rows above.
                canyy = canyy - yl * (float)(2.3);
                canxx = canxx - numl * 8;
                dts = 4;
                cb.SetFontAndSize(bf, 14);
                if (datas[dts].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 9, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 8, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 7, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 6, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 5, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 4, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 3, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 2, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 0)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 1, 1), canxx, canyy, 0);
                }
                canyy = canyy - yl * (float)(2.3);
                canxx = canxx - numl * 8;
                //comenzamos con el seguno segento de documennto
                float cicpx = canxx;
                // cicpx, saved just above, records the x where the datas rows start. The lower
                // ten-box blocks use it as their column, so they stay aligned with these rows even
                // after canxx moves elsewhere.
                dts = 5;
                cb.SetFontAndSize(bf, 14);
                if (datas[dts].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 9, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 8, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 7, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 6, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 5, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 4, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 3, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 2, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 0)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 1, 1), canxx, canyy, 0);
                }
                // datas[7] shows only its last two characters, on the next row. Its boxes start
                // 310 points left of where datas[5] ended, which is 150 - 310 = 160 points left of
                // the datas column.
                dts = 7;
                //7 y 8
                //principar
                canyy = canyy - yl * (float)(2.3);
                canxx = canxx - 310;
                if (datas[dts].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 2, 1), canxx, canyy, 0);
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 0)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 1, 1), canxx, canyy, 0);
                }

                // datas[6] is right-aligned (alignment 2), so its text always ends 69 points left
                // of the second datas[7] box and grows leftwards with its length.
                cb.SetFontAndSize(bf, 10);
                //numero de la dilnea
                cb.ShowTextAligned(2, datas[6] + "", canxx-69, canyy, 0);
                cb.SetFontAndSize(bf, 14);
                //combernado
                cb.SetFontAndSize(bf, 10);
                // datas[8] is printed twice. This first copy is the whole string in 10-point type,
                // 25 points lower, with a period inserted after its first character, so "985"
                // becomes "9.85". The empty check is needed because Insert(1, ...) throws on an
                // empty string. Insert returns a new string and leaves datas[8] unchanged.
                if (datas[8] != "")
                {

                    cb.ShowTextAligned(2, (datas[8].Insert(1, ".")) + "", canxx - 69, canyy - 25, 0);
                }
                cb.SetFontAndSize(bf, 14);
                //nombres
                cb.SetFontAndSize(bf, 14);

                //combernado
                datas[8] = datas[8].Replace(".", "");

                // The second copy of datas[8] shows its last three characters in boxes on that
                // same lower line. For these three boxes numl is narrowed to 14.75, and it is
                // restored right after.
                dts = 8;
                numl = numl - 4;

                // The three boxes start 291 - 14.75 = 276.25 points right of the second datas[7]
                // box.
                canxx = canxx + 291;

                // numl222 keeps the narrowed pitch so that canxx can be shifted by exactly that
                // amount later, after numl itself has been restored.
                float numl222 = numl;
                canxx = canxx - numl222;

                if (datas[dts].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 3, 1), canxx, canyy - 25, 0);//mio
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 2, 1), canxx, canyy - 25, 0);//mio
                }
                canxx = canxx + numl;
                if (datas[dts].Length > 0)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 1, 1), canxx, canyy - 25, 0);//mio
                }
                // Restores the 18.75 pitch; from here canxx serves only as the reference for the
                // checkbox position below.
                numl = numl + 4;
                cb.SetFontAndSize(bf, 14);
                canxx = canxx + numl222;
                //11 y 12
                cb.SetFontAndSize(bf, 12);
                // The checkbox column is placed relative to where canxx ended: 525 points to its
                // left and 73 points below the datas[7] row.
                px = canxx - 525;
                py = canyy - 73;

                // A mark is drawn only when the value is exactly "1", so any other value, such as
                // "01" or " 1", leaves the box empty. The X is drawn twice at the same spot,
                // right-aligned so that it ends at px.
                if (datas[21] == "1")//Liek
                {

                    cb.ShowTextAligned(2, "X", px, py, 0);//x
                    cb.ShowTextAligned(2, "X", px, py, 0);//x
                }
                // The second box is 12.1 * 1.9 = 22.99 points lower.
                py = py - (float)(yl * 1.9);
                if (datas[22] == "1")//comercial
                {
                    cb.SetFontAndSize(bf, 12);
                    cb.ShowTextAligned(2, "X", px, py, 0);
                    cb.ShowTextAligned(2, "X", px, py, 0);
                }
                // datas[10] is printed whatever datas[22] holds. It is right-aligned, ending 211
                // points right of the checkbox column and 8 points above the second box.
                cb.ShowTextAligned(2, datas[10], px + 211, py + 8, 0);

                // The next block drops 12.1 * 9.2 = 111.32 points below the datas[7] row. Its
                // column moves 9 points left of cicpx and the pitch becomes 18.7, so these ten-box
                // rows are slightly narrower than the nine-box rows above.
                canyy = canyy - (float)(yl * 9.2);
                cicpx = cicpx - 9;
                numl -= (float)0.05;
                dts = 11;
                cb.SetFontAndSize(bf, 14);
                // In ten-box fields the first box needs at least 10 characters; otherwise blanks
                // fill from the left as before. datas[11] is the first of these rows.
                if (datas[dts].Length > 9)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 10, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas[dts].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 9, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas[dts].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 8, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas[dts].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 7, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas[dts].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 6, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas[dts].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 5, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas[dts].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 4, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas[dts].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 3, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas[dts].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 2, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas[dts].Length > 0)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 1, 1), cicpx, canyy, 0);
                }
                // Ten boxes advance 9 * numl, so subtracting numl * 9 returns to the column start
                // before the row moves 27.83 points down.
                cicpx = cicpx - (float)(numl * 9);
                canyy = canyy - (float)(yl * 2.3);
                dts = 15;
                cb.SetFontAndSize(bf, 14);
                // datas[15] forms the second ten-box row.
                if (datas[dts].Length > 9)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 10, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas[dts].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 9, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas[dts].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 8, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas[dts].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 7, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas[dts].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 6, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas[dts].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 5, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas[dts].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 4, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas[dts].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 3, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas[dts].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 2, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas[dts].Length > 0)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 1, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx - (float)(numl * 9);
                canyy = canyy - (float)(yl * 2.3);

                //textos dpi  y color ojos

                cb.SetFontAndSize(bf, 9);
                // datas[12] to datas[14] are left-aligned in 9-point type at 50, 150 and 250
                // points right of the checkbox x, which px still holds here. They share a baseline
                // with the datas[16] boxes drawn next.
                cb.ShowTextAligned(0, datas[12], px + 50, canyy, 0);
                cb.ShowTextAligned(0, datas[13], px + 150, canyy, 0);
                cb.ShowTextAligned(0, datas[14], px + 250, canyy, 0);
                //fin color ojos y dpi
                dts = 16;
                cb.SetFontAndSize(bf, 14);
                // datas[16] is the third ten-box row, drawn back in 14-point type.
                if (datas[dts].Length > 9)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 10, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas[dts].Length > 8)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 9, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas[dts].Length > 7)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 8, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas[dts].Length > 6)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 7, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas[dts].Length > 5)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 6, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas[dts].Length > 4)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 5, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas[dts].Length > 3)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 4, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas[dts].Length > 2)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 3, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas[dts].Length > 1)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 2, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas[dts].Length > 0)
                {
                    cb.ShowTextAligned(0, datas[dts].Substring(datas[dts].Length - 1, 1), cicpx, canyy, 0);
                }
                //orl1

                cicpx = cicpx - (float)(numl * 9);
                // datas2[1] continues the same ten-box column one row further down; from here on
                // the values come from the second array.
                canyy = canyy - (float)(yl * 2.3);
                dts = 1;
                cb.SetFontAndSize(bf, 14);
                if (datas2[dts].Length > 9)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 10, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 8)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 9, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 7)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 8, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 6)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 7, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 5)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 6, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 4)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 5, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 3)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 4, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 2)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 3, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 1)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 2, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 0)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 1, 1), cicpx, canyy, 0);
                }
                //15 a 17
                px = 67;
                // Unlike the other marks, these three boxes sit at fixed page coordinates: x 67,
                // starting at y 266 and 24.2 points apart. They do not depend on the page size or
                // the cursors, and px keeps this value for the text placed later.
                py = 266;
                if (datas2[15] == "1")
                {

                    cb.ShowTextAligned(2, "X", px, py, 0);//x
                }
                py = py - (float)(yl * 2);
                // The second mark is 12.1 * 2 = 24.2 points below the first; each of the three
                // marks is checked for exactly "1" on its own.
                if (datas2[16] == "1")
                {

                    cb.ShowTextAligned(2, "X", px, py, 0);//x
                }
                py = py - (float)(yl * 2);
                if (datas2[17] == "1")
                {

                    cb.ShowTextAligned(2, "X", px, py, 0);//x
                }
                //19 20 21
                cicpx = cicpx - (float)(numl * 9);

                // cicpx was just returned to the ten-box column start and is now moved 215 points
                // further left. The block drawn here sits 52.03 points lower and uses a 14.2-point
                // pitch (18.7 - 4.5).
                cicpx = cicpx - (215);

                canyy = canyy - (float)(yl * 4.3);
                numl = numl - (float)(4.5);

                // datas2[2] and datas2[3] fill two stacked ten-box rows, 24.2 points apart, at the
                // narrow pitch.
                dts = 2;
                cb.SetFontAndSize(bf, 14);
                if (datas2[dts].Length > 9)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 10, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 8)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 9, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 7)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 8, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 6)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 7, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 5)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 6, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 4)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 5, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 3)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 4, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 2)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 3, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 1)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 2, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 0)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 1, 1), cicpx, canyy, 0);
                }

                // Moving back nine narrow pitches (127.8 points) returns to the narrow column for
                // datas2[3].
                cicpx = cicpx - (float)(numl * 9);
                canyy = canyy - (float)(yl * 2);
                dts = 3;
                cb.SetFontAndSize(bf, 14);
                if (datas2[dts].Length > 9)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 10, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 8)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 9, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 7)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 8, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 6)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 7, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 5)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 6, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 4)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 5, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 3)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 4, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 2)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 3, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 1)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 2, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 0)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 1, 1), cicpx, canyy, 0);
                }

                // Stepping back only 4 pitches instead of 9 places datas2[4] five boxes (71
                // points) right of the datas2[2] and datas2[3] column, 25.41 points lower. That
                // field shows at most its last nine characters.
                cicpx = cicpx - (float)(numl * 4);
                canyy = canyy - (float)(yl * 2.1);//em
                dts = 4;
                cb.SetFontAndSize(bf, 14);
                if (datas2[dts].Length > 8)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 9, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 7)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 8, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 6)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 7, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 5)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 6, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 4)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 5, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 3)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 4, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 2)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 3, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 1)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 2, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 0)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 1, 1), cicpx, canyy, 0);
                }


                // datas2[5] stays on the same line as datas2[4]. The cursor skips 2.2 narrow
                // pitches (31.24 points) past the last datas2[4] box, and the pitch returns to
                // 18.7. Its first box therefore lands 13 * 14.2 + 31.24 = 215.84 points right of
                // the narrow column, about 0.84 points right of the upper ten-box column.
                cicpx = cicpx + (float)(numl * (2.2));
                numl = numl + (float)(4.5);
                dts = 5;
                cb.SetFontAndSize(bf, 14);
                if (datas2[dts].Length > 9)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 10, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 8)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 9, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 7)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 8, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 6)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 7, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 5)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 6, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 4)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 5, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 3)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 4, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 2)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 3, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 1)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 2, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 0)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 1, 1), cicpx, canyy, 0);
                }


                // Going back nine 18.7 pitches returns the cursor to the start of datas2[5];
                // datas2[6] is drawn 42.35 points lower.
                cicpx = cicpx - (float)(numl * 9);
                canyy = canyy - (float)(yl * 3.5);
                dts = 6;
                cb.SetFontAndSize(bf, 14);
                if (datas2[dts].Length > 9)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 10, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 8)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 9, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 7)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 8, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 6)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 7, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 5)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 6, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 4)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 5, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 3)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 4, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 2)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 3, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 1)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 2, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 0)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 1, 1), cicpx, canyy, 0);
                }


                //fecha de expi
                cicpx = cicpx - (float)(numl * 9);
                // Drops 60.5 points below datas2[6]; this line holds both the small text and the
                // datas2[9] boxes.
                canyy = canyy - (float)(yl * 5);
                cb.SetFontAndSize(bf, 8);
                // px is still 67 from the checkbox step, so these strings start at x 207 and x
                // 127. datas2[10] and datas2[7] are joined by three spaces and raised 20 points
                // above the line.
                cb.ShowTextAligned(0, datas2[10] + "   " + datas2[7], px + 140, canyy + 20, 0);
                cb.ShowTextAligned(0, datas2[8] + "", px + 60, canyy, 0);
                // datas2[9] ends the boxed fields and follows the same ten-box rule at the 18.7
                // pitch.
                dts = 9;
                cb.SetFontAndSize(bf, 14);
                if (datas2[dts].Length > 9)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 10, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 8)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 9, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 7)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 8, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 6)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 7, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 5)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 6, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 4)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 5, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 3)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 4, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 2)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 3, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 1)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 2, 1), cicpx, canyy, 0);
                }
                cicpx = cicpx + numl;
                if (datas2[dts].Length > 0)
                {
                    cb.ShowTextAligned(0, datas2[dts].Substring(datas2[dts].Length - 1, 1), cicpx, canyy, 0);
                }

                //nombre de quein hijo
                cb.SetFontAndSize(bf, 6);
                // height - height + 55 is simply y = 55, so the Company text sits 55 points above
                // the bottom edge and 340 points left of the right edge, whatever the page height.
                cb.ShowTextAligned(0, obcomp.Company, width - 340, height - height + 55, 0);



                // Closes the text block for the form fields; each optional overlay below opens its
                // own.
                cb.EndText();



                // In student mode the datasalidasyactivado field is set to true. That draws two
                // rotated banners and also suppresses the VOID stamp below. This method never sets
                // the field back to false.
                if (Vercionestudiantyl)
                {
                    datasalidasyactivado = true;
                    cb.SetFontAndSize(f_cnro7, 17);
                    cb.BeginText();
                    // With rotation 90 the banner runs upward, and right alignment makes it end 52
                    // points below the top edge. The two copies sit at width - 420 and width -
                    // 220.
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 420, height - 52, 90);
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 220, height - 52, 90);
                    cb.EndText();
                }

                // Without the flag, a 170-point VOID is right-aligned 20 points from the right
                // edge and 352 points below the top, over the filled form.
                if (datasalidasyactivado == false)
                {
                    cb.SetFontAndSize(bf, 170);
                    cb.BeginText();

                    cb.ShowTextAligned(2, "VOID", width - 20, height - 352, 0);
                    cb.EndText();

                }



                // Closing the document writes the finished page out; true is returned only after
                // this step succeeds.
                document.Close();
                return true;
            }
            catch (Exception ex)
            {
                // Any failure, such as a bad index, a null entry, a missing resource or a file
                // error, is passed with its message to Cautom.trampa with code 1. The method then
                // returns false instead of throwing.
                Cautom ob = new Cautom();
                ob.trampa(1, ".errror " + ex.Message);
                // Releases the output file handle when the failure came after the FileStream was
                // created.
                if (salida != null) salida.Close();
                return false;
            }
        }//fin del metodo
    }//fin de la calse
}//naespacesc
