/*
 * Fills a form PDF embedded in the assembly: each set flag in id adds one copy of a template page
 * to a new file and writes text over it at fixed coordinates. The flags are checked in the order
 * 16, 17, 20, 21, 29, 30, and they pick template pages 16, 17, 8, 9, 12 and 13. Element 1 of the
 * datas member fills every cell of the first four pages, datasV fills the last two, and heding
 * supplies header text. Each page ends with a watermark step driven by the members
 * Vercionestudiantyl and datasalidasyactivado. The method returns true after closing the file and
 * false after any exception.
 */
using automlib;
using iTextSharp.text.pdf;
using System;
using System.Reflection;
using System.Windows.Forms;
using System.Drawing;

using iTextSharp.text;
using System.IO;

namespace GarveMex
{
    public partial class Classincentivoindustria
    {
        /// <summary>
        /// id must hold at least 31 entries because id[30] is always read. heding needs index 140
        /// when id[16], id[20] or id[29] is set, and index 37 when only id[17] or id[30] is set.
        /// datasV needs index 224 when id[29] is set. An index out of range, like any other
        /// exception, ends in the catch block with a false result.
        /// </summary>
        public bool incentAnchos(
                    string[] heding,
                    bool[] id,
                    bool sypega0
                 )
        {

            // The whole body runs inside one try, so callers see any failure only as a false
            // return.
            try
            {
                new Cautom().pegaserosibasio = sypega0;

                // The form is read from the executing assembly's embedded resources, so the
                // resource name below must match the embedded file's manifest name exactly,
                // including the namespace and folder parts joined by dots.
                System.Reflection.Assembly tributalib = System.Reflection.Assembly.GetExecutingAssembly();
                int numrpg;

                #region dibujapdf
                // Page 12 of the template is used only to size the output pages; each block below
                // picks its own template page number.
                numrpg = 12; string texto = @"GarveMex.clasescorp.incent.INCENTIVOSI.pdf";
                PdfReader readertri = new PdfReader(tributalib.GetManifestResourceStream(texto));

                //tamaño hoja papales
                int numberOfPages = readertri.NumberOfPages;
                // Every output page takes this one size, and each template is later placed at the
                // origin without scaling. width and height also anchor the watermarks near the
                // top-right corner.
                iTextSharp.text.Rectangle psize = readertri.GetPageSize(numrpg);

                float width = psize.Width;
                float height = psize.Height;
                float numwi = width;
                float numhi = height;
                // numerosotraspocisiones is the row step in points, and every vertical move below
                // is a multiple of it: a factor of 2 moves 24.2 points and a factor of 0.8 moves
                // 9.68.
                float Widw = numwi; float numerosotraspocisiones = 12.1f;
                float expresonSalto = numhi; float widtcheck = numwi;

                // The output file name is fixed, so each call writes the same file and replaces
                // the previous output.
                pdf_generado = Direcion_Generar_pdf + "INCENTIVOS2.pdf";
                // This removes every space in the whole path, including spaces in the folder
                // names; the next line puts the folder back, so the file's folder cannot
                // differ from Direcion_Generar_pdf.
                pdf_generado = pdf_generado.Replace(" ", "");
                // Example: with Direcion_Generar_pdf = "C:\Mis Docs\", the stripped path is
                // "C:\MisDocs\INCENTIVOS2.pdf" and the stripped folder is 11 characters long.
                // Substring(11) gives "INCENTIVOS2.pdf", so the result is "C:\Mis
                // Docs\INCENTIVOS2.pdf".
                pdf_generado = Direcion_Generar_pdf + pdf_generado.Substring(Direcion_Generar_pdf.Replace(" ", "").Length);

                // The 50-point margins apply to flowing content only; everything here is drawn
                // through DirectContent at absolute coordinates, so the margins shift no text.
                Document doc = new Document(psize, 50, 50, 50, 50);
                // FileMode.Create truncates an existing file of that name; if the file is open
                // elsewhere this throws and the method returns false.
                PdfWriter writer = PdfWriter.GetInstance(doc, new FileStream(pdf_generado, FileMode.Create));

                // The document has to be open before DirectContent is used and before NewPage is
                // called, and every block below depends on that.
                doc.Open();

                // One content byte object serves every page: text written through it lands on the
                // document's current page. The origin is at the bottom-left and y grows upward, so
                // subtracting from a y value moves down the page.
                PdfContentByte cb = writer.DirectContent;

                // This bold Helvetica draws all form values, header labels and the VOID mark; as a
                // standard PDF font it is referenced, not embedded, under the CP1252 code page.
                BaseFont TextFinaly  = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD,
                 BaseFont.CP1252, BaseFont.NOT_EMBEDDED);
                // Courier with code page CP1250 is used only for the student-license text; the
                // false argument has the same meaning as NOT_EMBEDDED above.
                BaseFont TextFinaluno = BaseFont.CreateFont(BaseFont.COURIER, BaseFont.CP1250, false);
                // Each flag block below follows one pattern: reset the working coordinates, start
                // a page, place a template page under it, write text inside one BeginText/EndText
                // pair, then apply the watermark step. This flag writes template page 16, the
                // first page of a two-page layout filled entirely with datas[1].
                if (id[16] == true)
                {
                    numwi = width; numhi = height;
                    Widw = numwi; numerosotraspocisiones = 12.1f;
                    expresonSalto = numhi;
                    widtcheck = numwi;

                    // NewPage comes before drawing, so each block's page is finished by the next
                    // block's NewPage or by doc.Close at the end.
                    doc.NewPage();
                    // The template page number must exist in the embedded form; a number past its
                    // last page makes iTextSharp throw, which leads to a false result.
                    PdfImportedPage page = writer.GetImportedPage(readertri, 16);
                    // The template is placed at the origin with no scaling, so every coordinate
                    // below is measured against the template's own layout.
                    cb.AddTemplate(page, 0, 0);

                    cb.SetFontAndSize(TextFinaly, 8.5f);

                    // The watermark step at the end of the block stays inside this same text
                    // object.
                    cb.BeginText();
                    cb.SetFontAndSize(TextFinaly, 14);
                    // Alignment 2 is right alignment, so the string ends at x 733 instead of
                    // starting there; rotation 0 keeps it horizontal.
                    cb.ShowTextAligned(2, heding[140], 733, 560, 0);
                    cb.SetFontAndSize(TextFinaly, 6);
                    // The header row is left-aligned at y 560, with x stepping through 330, 360,
                    // 398, 463, 503 and 543 as widtcheck grows by 30, 38, 65, 40 and 40.
                    expresonSalto = 560;  widtcheck = 330;
                    cb.ShowTextAligned(0, heding[12], widtcheck, expresonSalto, 0); widtcheck += 30;
                    cb.ShowTextAligned(0, heding[13], widtcheck, expresonSalto, 0); widtcheck += 38;
                    cb.ShowTextAligned(0, heding[14], widtcheck, expresonSalto, 0); widtcheck += 65;
                    cb.ShowTextAligned(0, heding[21], widtcheck, expresonSalto, 0); widtcheck += 40;
                    cb.ShowTextAligned(0, heding[16], widtcheck, expresonSalto, 0); widtcheck += 40;
                    cb.ShowTextAligned(0, heding[15], widtcheck, expresonSalto, 0);

                    cb.SetFontAndSize(TextFinaly, 8.5f);

                    // The name row starts at x 50, y 535, in 8.5-point type.
                    numwi = 50; numhi = 535; Widw = numwi; numerosotraspocisiones = 12.1f;
                    expresonSalto = numhi;
                    widtcheck = numwi;

                    // After numwi grows by 630 to 680, heding[10] starts at 530 and datas[1] at
                    // 680 on the same row.
                    cb.ShowTextAligned(0, heding[37], numwi, numhi, 0); numwi += 630;
                    cb.ShowTextAligned(0, heding[10], numwi - 150, numhi, 0);
                    cb.ShowTextAligned(0, datas[1], numwi, numhi, 0);

                    // Moves down two row steps: 535 − 24.2 = 510.8 for the next row of five
                    // fields.
                    numhi -= (numerosotraspocisiones) * 2;

                    // numwi returns to 50 because the name row left it at 680.
                    numwi = 50;
                    cb.ShowTextAligned(0, datas[1], numwi, numhi, 0);
                    cb.ShowTextAligned(0, datas[1], numwi + 145, numhi, 0);
                    cb.ShowTextAligned(0, datas[1], numwi + 230, numhi, 0);
                    // The assignment inside the argument both sets numwi to 610 and passes 610, so
                    // the next call draws at 610 + 120 = 730.
                    cb.ShowTextAligned(0, datas[1], numwi = 610, numhi, 0);
                    cb.ShowTextAligned(0, datas[1], numwi + 120, numhi, 0);

                    // Moves up 18.15 points to 528.95, between the two rows above, for the first
                    // pair of X marks. numwi = 370 is assigned inline again, so the marks end at x
                    // 370 and 422.
                    numhi += (numerosotraspocisiones) * 1.5f;
                    cb.ShowTextAligned(2, "X", numwi = 370, numhi, 0);
                    cb.ShowTextAligned(2, "X", numwi + 52, numhi, 0);

                    // Down 19.36 points to 509.59 for the second pair, at 370 and 438; on this
                    // page the marks are drawn whatever the data holds.
                    numhi -= (numerosotraspocisiones) * 1.6f;
                    cb.ShowTextAligned(2, "X", numwi, numhi, 0);
                    cb.ShowTextAligned(2, "X", numwi + 68, numhi, 0);

                    // These are the right edges of the numeric columns, because values are drawn
                    // with alignment 2. They are declared inside the block, so later blocks can
                    // declare the same names with their own values.
                    float widdat1 = 322;
                    numwi = 385;
                    int dast = 449;
                    widtcheck = 508;
                    int widrazones = 570;
                    float widrazonesc = 632;
                    float widrazonese = 760;

                    // The table restarts at an absolute y of 470, so the rows above can move
                    // without shifting it; each later step is relative to the row before.
                    numhi = 470;
                    // The first table row fills four of the seven columns, at 385, 508, 632 and
                    // 760.
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widtcheck, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widrazonesc, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widrazonese, numhi, 0);

                    // 470 − 20.57 = 449.43; the next 1.6 steps give 430.07, and the 4 steps after
                    // that give 381.67 for the row at dast and widrazones.
                    numhi -= (numerosotraspocisiones) * 1.7f;
                    cb.ShowTextAligned(2, datas[1], widdat1, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.6f;
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widtcheck, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widrazonesc, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widrazonese, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 4;
                    cb.ShowTextAligned(2, datas[1], dast, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widrazones, numhi, 0);

                    // Steps of 0.8 rows move 9.68 points each, so these four rows sit closer
                    // together than the 12.1-point base step.
                    numhi -= (numerosotraspocisiones) * .8f;
                    cb.ShowTextAligned(2, datas[1], widdat1, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widrazones, numhi, 0);

                    numhi -= (numerosotraspocisiones) * .8f;
                    cb.ShowTextAligned(2, datas[1], widdat1, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], dast, numhi, 0);

                    numhi -= (numerosotraspocisiones) * .8f;
                    cb.ShowTextAligned(2, datas[1], widdat1, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], dast, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widrazones, numhi, 0);

                    numhi -= (numerosotraspocisiones) * .8f;
                    // Trace continues: 381.67 − 4 × 9.68 = 342.95 for this row at numwi, widtcheck
                    // and widrazonesc.
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widtcheck, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widrazonesc, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 2.2f;
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widtcheck, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widrazonesc, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widrazonese, numhi, 0);

                    // A 4.8-step drop is 58.08 points, the largest in this block.
                    numhi -= (numerosotraspocisiones) * 4.8f;
                    cb.ShowTextAligned(2, datas[1], widdat1, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 2.2f;
                    cb.ShowTextAligned(2, datas[1], widdat1, numhi, 0);

                    // From here each row carries a single value, and the x position moves right
                    // row by row through numwi, widtcheck, widrazonesc and widrazonese.
                    numhi -= (numerosotraspocisiones) * 1;
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);


                    numhi -= (numerosotraspocisiones) * 1.2f;
                    cb.ShowTextAligned(2, datas[1], widtcheck, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1;
                    cb.ShowTextAligned(2, datas[1], widrazonesc, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 0.8f;
                    cb.ShowTextAligned(2, datas[1], widrazonese, numhi, 0);

                    // 2.2 steps is 26.62 points, the gap before a full four-column row.
                    numhi -= (numerosotraspocisiones) * 2.2f;
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widtcheck, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widrazonesc, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widrazonese, numhi, 0);

                    numhi -= (numerosotraspocisiones) * .9f;
                    cb.ShowTextAligned(2, datas[1], widrazonesc, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widrazonese, numhi, 0);

                    numhi -= (numerosotraspocisiones) * .9f;
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widtcheck, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widrazonesc, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widrazonese, numhi, 0);

                    // A drop of 3.8 steps (45.98 points) separates the last two four-column rows.
                    numhi -= (numerosotraspocisiones) * 3.8f;
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widtcheck, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widrazonesc, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widrazonese, numhi, 0);

                    // The last row of the page fills only widrazonesc and widrazonese, 41.14
                    // points lower.
                    numhi -= (numerosotraspocisiones) * 3.4f;
                    cb.ShowTextAligned(2, datas[1], widrazonesc, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widrazonese, numhi, 0);


                    // This is the watermark step: in the student version datasalidasyactivado is
                    // set to true and two vertical strips of text are drawn. datasalidasyactivado
                    // is a class member that this method never sets back to false, so once set it
                    // keeps VOID off every later page of this call and of later calls.
                    if (Vercionestudiantyl)
                    {
                        datasalidasyactivado = true;
                        cb.SetFontAndSize(TextFinaluno, 17);
                        // With rotation 90 and right alignment, the string runs upward and ends at
                        // (width − 420, height − 52), so it extends downward from near the top
                        // edge; the second copy sits 200 points to the right.
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 420, height - 52, 90);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 220, height - 52, 90);

                    }
                    // VOID is drawn only while datasalidasyactivado is still false. A student
                    // version therefore never gets it, and any other version gets it unless the
                    // member was set to true beforehand.
                    if (datasalidasyactivado == false)
                    {
                        cb.SetFontAndSize(TextFinaly, 170);
                        // The 170-point mark ends 20 points left of the right edge, with its
                        // baseline 352 points below the top.
                        cb.ShowTextAligned(2, "VOID", width - 20, height - 352, 0);
                    }

                    // Closes the text object opened for this page; each block opens and closes its
                    // own, so no text state carries into the next page's AddTemplate.
                    cb.EndText();
                }
                // Template page 17 is the second page of the layout: a combined name line and four
                // value columns, again all filled with datas[1].
                if (id[17])
                {
                    numwi = width; numhi = height; Widw = numwi; numerosotraspocisiones = 12.1f;
                    expresonSalto = numhi;  widtcheck = numwi;

                    doc.NewPage();
                    PdfImportedPage page = writer.GetImportedPage(readertri, 17);
                    cb.AddTemplate(page, 0, 0);

                    cb.SetFontAndSize(TextFinaly, 8.5f);

                    cb.BeginText();

                    numwi = 150; numhi = 590;

                    // The two header strings are joined with a space; in C# a null element adds
                    // nothing to the concatenation, so a missing part leaves just the space and
                    // the other part.
                    cb.ShowTextAligned(0, heding[37] + " " + heding[10], numwi, numhi, 0);

                    // The column right edges for this layout are 537, 610, 685 and 755.
                    float widdat1 = 537;
                    numwi = 610;
                    int dast = 685;
                    widtcheck = 755;

                    numhi = 538;
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);

                    // 538 − 29.04 = 508.96; the steps that follow vary between about 0.9 and 2.3
                    // rows.
                    numhi -= (numerosotraspocisiones) * 2.4f;
                    cb.ShowTextAligned(2, datas[1], widdat1, numhi, 0);

                    numhi -= (numerosotraspocisiones) * .91f;
                    cb.ShowTextAligned(2, datas[1], widdat1, numhi, 0);

                    numhi -= (numerosotraspocisiones) * .9f;
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 2.3f;
                    // 2.3 steps (27.83 points) opens a new run of rows at numwi.
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.6f;
                    cb.ShowTextAligned(2, datas[1], dast, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.8f;
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.7f;
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.7f;
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.7f;
                    cb.ShowTextAligned(2, datas[1], dast, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.7f;
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);

                    // A drop of 2.7 steps (32.67 points) opens the next group, whose first two
                    // rows at widdat1 are 0.91 steps (11.01 points) apart.
                    numhi -= (numerosotraspocisiones) * 2.7f;
                    cb.ShowTextAligned(2, datas[1], widdat1, numhi, 0);

                    numhi -= (numerosotraspocisiones) * .91f;
                    cb.ShowTextAligned(2, datas[1], widdat1, numhi, 0);

                    numhi -= (numerosotraspocisiones) * .91f;
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.6f;
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.6f;
                    cb.ShowTextAligned(2, datas[1], dast, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.7f;
                    // widtcheck at 755 is the rightmost column and holds the last row of each of
                    // the two final groups.
                    cb.ShowTextAligned(2, datas[1], widtcheck, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.7f;
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 2.6f;
                    cb.ShowTextAligned(2, datas[1], widdat1, numhi, 0);

                    numhi -= (numerosotraspocisiones) * .91f;
                    cb.ShowTextAligned(2, datas[1], widdat1, numhi, 0);

                    numhi -= (numerosotraspocisiones) * .91f;
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.6f;
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.6f;
                    cb.ShowTextAligned(2, datas[1], dast, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.9f;
                    cb.ShowTextAligned(2, datas[1], widtcheck, numhi, 0);


                    if (Vercionestudiantyl)
                    {
                        datasalidasyactivado = true;
                        cb.SetFontAndSize(TextFinaluno, 17);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 420, height - 52, 90);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 220, height - 52, 90);

                    }
                    if (datasalidasyactivado == false)
                    {
                        cb.SetFontAndSize(TextFinaly, 170);
                        cb.ShowTextAligned(2, "VOID", width - 20, height - 352, 0);
                    }
                    cb.EndText();
                }
                // Template page 8 uses page 16's layout, shifted: the header row sits at y 550
                // while heding[140] stays at 560, the name row is at 532, and most columns move
                // right.
                if (id[20] == true)
                {
                    numwi = width; numhi = height; Widw = numwi; numerosotraspocisiones = 12.1f;
                    expresonSalto = numhi;
                    widtcheck = numwi; 

                    doc.NewPage();
                    PdfImportedPage page = writer.GetImportedPage(readertri, 8);
                    cb.AddTemplate(page, 0, 0);

                    cb.SetFontAndSize(TextFinaly, 8.5f);

                    cb.BeginText();
                    cb.SetFontAndSize(TextFinaly, 14);
                    cb.ShowTextAligned(2, heding[140], 733, 560, 0);
                    cb.SetFontAndSize(TextFinaly, 6);
                    // The header labels go at y 550 here, ten points under heding[140], with the
                    // same x steps as page 16.
                    expresonSalto = 550; widtcheck = 330;
                    cb.ShowTextAligned(0, heding[12], widtcheck, expresonSalto, 0); widtcheck += 30;
                    cb.ShowTextAligned(0, heding[13], widtcheck, expresonSalto, 0); widtcheck += 38;
                    cb.ShowTextAligned(0, heding[14], widtcheck, expresonSalto, 0); widtcheck += 65;
                    cb.ShowTextAligned(0, heding[21], widtcheck, expresonSalto, 0); widtcheck += 40;
                    cb.ShowTextAligned(0, heding[16], widtcheck, expresonSalto, 0); widtcheck += 40;
                    cb.ShowTextAligned(0, heding[15], widtcheck, expresonSalto, 0);

                    cb.SetFontAndSize(TextFinaly, 8.5f);

                    numwi = 50; numhi = 532; Widw = numwi; numerosotraspocisiones = 12.1f;
                    expresonSalto = numhi;
                    widtcheck = numwi; 

                    // On the name row at y 532, heding[10] again starts at 530 and datas[1] at
                    // 680.
                    cb.ShowTextAligned(0, heding[37], numwi, numhi, 0); numwi += 630;
                    cb.ShowTextAligned(0, heding[10], numwi - 150, numhi, 0);
                    cb.ShowTextAligned(0, datas[1], numwi, numhi, 0);

                    // Up 3, then down 2.2 steps: 532 + 3 − 26.62 = 508.38, close to the 510.8 used
                    // for page 16.
                    numhi += 3;
                    numhi -= (numerosotraspocisiones) * 2.2f;

                    numwi = 50;
                    
                    cb.ShowTextAligned(0, datas[1], numwi, numhi, 0);
                    cb.ShowTextAligned(0, datas[1], numwi + 145, numhi, 0);
                    cb.ShowTextAligned(0, datas[1], numwi + 230, numhi, 0);
                    cb.ShowTextAligned(0, datas[1], numwi = 610, numhi, 0);
                    cb.ShowTextAligned(0, datas[1], numwi + 120, numhi, 0);

                    numhi += (numerosotraspocisiones) * 1.5f;
                    cb.ShowTextAligned(2, "X", numwi = 370, numhi, 0);
                    cb.ShowTextAligned(2, "X", numwi + 52, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.6f;
                    cb.ShowTextAligned(2, "X", numwi, numhi, 0);
                    // On this page the lower right mark is 66 points from the left one, against 52
                    // for the upper pair.
                    cb.ShowTextAligned(2, "X", numwi + 66, numhi, 0);


                    // The first four columns sit 18 or 19 points right of page 16's, the next two
                    // 8 points right, and the last is unchanged at 760.
                    float widdat1 = 340;
                    numwi = 404;
                    int dast = 468;
                    widtcheck = 526;
                    int widrazones = 578;
                    float widrazonesc = 640;
                    float widrazonese = 760;

                    // The table starts at 468, two points below page 16's 470.
                    numhi = 468;
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widtcheck, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widrazonesc, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widrazonese, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.7f;
                    cb.ShowTextAligned(2, datas[1], widdat1, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.4f;
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widtcheck, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widrazonesc, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widrazonese, numhi, 0);

                    // This drop is 3.6 steps (43.56 points), where page 16 uses 4.
                    numhi -= (numerosotraspocisiones) * 3.6f;
                    cb.ShowTextAligned(2, datas[1], dast, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widrazones, numhi, 0);

                    numhi -= (numerosotraspocisiones) * .8f;
                    cb.ShowTextAligned(2, datas[1], widdat1, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widrazones, numhi, 0);

                    numhi -= (numerosotraspocisiones) * .8f;
                    cb.ShowTextAligned(2, datas[1], widdat1, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], dast, numhi, 0);

                    numhi -= (numerosotraspocisiones) * .8f;
                    cb.ShowTextAligned(2, datas[1], widdat1, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], dast, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widrazones, numhi, 0);

                    numhi -= (numerosotraspocisiones) * .8f;
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widtcheck, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widrazonesc, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 2.2f;
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widtcheck, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widrazonesc, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widrazonese, numhi, 0);

                    // This page has three single values at widdat1, spaced 4.4, 3 and 2 steps
                    // apart, where page 16 has two.
                    numhi -= (numerosotraspocisiones) * 4.4f;
                    cb.ShowTextAligned(2, datas[1], widdat1, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 3;
                    cb.ShowTextAligned(2, datas[1], widdat1, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 2;
                    cb.ShowTextAligned(2, datas[1], widdat1, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1;
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);

                    numhi -= (numerosotraspocisiones) * .9f;
                    cb.ShowTextAligned(2, datas[1], widtcheck, numhi, 0);

                    numhi -= (numerosotraspocisiones) * .6f;
                    cb.ShowTextAligned(2, datas[1], widrazonesc, numhi, 0);

                    numhi -= (numerosotraspocisiones) * .8f;
                    cb.ShowTextAligned(2, datas[1], widrazonese, numhi, 0);

                    // 1.9 steps here against 2.2 on page 16; each page's row offsets are set
                    // separately.
                    numhi -= (numerosotraspocisiones) * 1.9f;
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widtcheck, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widrazonesc, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widrazonese, numhi, 0);

                    numhi -= (numerosotraspocisiones) * .9f;
                    cb.ShowTextAligned(2, datas[1], widrazonesc, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widrazonese, numhi, 0);

                    numhi -= (numerosotraspocisiones) * .9f;
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widtcheck, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widrazonesc, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widrazonese, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 3;
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widtcheck, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widrazonesc, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widrazonese, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 3;
                    cb.ShowTextAligned(2, datas[1], widrazonesc, numhi, 0);
                    cb.ShowTextAligned(2, datas[1], widrazonese, numhi, 0);


                    if (Vercionestudiantyl)
                    {
                        datasalidasyactivado = true;
                        cb.SetFontAndSize(TextFinaluno, 17);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 420, height - 52, 90);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 220, height - 52, 90);

                    }
                    if (datasalidasyactivado == false)
                    {
                        cb.SetFontAndSize(TextFinaly, 170);
                        cb.ShowTextAligned(2, "VOID", width - 20, height - 352, 0);
                    }
                    cb.EndText();
                }
                // Template page 9 follows page 17's layout with the same four columns but no name
                // line. Some row steps differ from page 17's, for example 1.81 and 1.8 in place of
                // 0.91 and 0.9.
                if (id[21])
                {
                    numwi = width; numhi = height; Widw = numwi; numerosotraspocisiones = 12.1f;
                    expresonSalto = numhi;  widtcheck = numwi; 

                    doc.NewPage();
                    PdfImportedPage page = writer.GetImportedPage(readertri, 9);
                    cb.AddTemplate(page, 0, 0);

                    cb.SetFontAndSize(TextFinaly, 8.5f);

                    cb.BeginText();
                     
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);

                    // These are the same column edges as page 17.
                    float widdat1 = 537;
                    numwi = 610;
                    int dast = 685;
                    widtcheck = 755;

                    numhi = 538;
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 2.4f;
                    cb.ShowTextAligned(2, datas[1], widdat1, numhi, 0);

                    // 1.81 steps is 21.9 points, about twice the 0.91 step at the matching place
                    // on page 17.
                    numhi -= (numerosotraspocisiones) * 1.81f;
                    cb.ShowTextAligned(2, datas[1], widdat1, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.8f;
                    cb.ShowTextAligned(2, datas[1], widdat1, numhi, 0);

                    numhi -= (numerosotraspocisiones) * .8f;
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);

                    // 2.4 steps (29.04 points) opens the run of rows at numwi and dast.
                    numhi -= (numerosotraspocisiones) * 2.4f;
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.8f;
                    cb.ShowTextAligned(2, datas[1], dast, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.7f;
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.7f;
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.7f;
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.7f;
                    cb.ShowTextAligned(2, datas[1], dast, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.7f;
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 2.4f;
                    cb.ShowTextAligned(2, datas[1], widdat1, numhi, 0);

                    numhi -= (numerosotraspocisiones) * .91f;
                    cb.ShowTextAligned(2, datas[1], widdat1, numhi, 0);

                    numhi -= (numerosotraspocisiones) * .9f;
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.6f;
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.7f;
                    cb.ShowTextAligned(2, datas[1], dast, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.7f;
                    cb.ShowTextAligned(2, datas[1], widtcheck, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.6f;
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 2.7f;
                    cb.ShowTextAligned(2, datas[1], widdat1, numhi, 0);

                    numhi -= (numerosotraspocisiones) * .91f;
                    cb.ShowTextAligned(2, datas[1], widdat1, numhi, 0);

                    numhi -= (numerosotraspocisiones) * .8f;
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.6f;
                    cb.ShowTextAligned(2, datas[1], numwi, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.7f;
                    cb.ShowTextAligned(2, datas[1], dast, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.9f;
                    cb.ShowTextAligned(2, datas[1], widtcheck, numhi, 0);


                    if (Vercionestudiantyl)
                    {
                        datasalidasyactivado = true;
                        cb.SetFontAndSize(TextFinaluno, 17);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 420, height - 52, 90);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 220, height - 52, 90);

                    }
                    if (datasalidasyactivado == false)
                    {
                        cb.SetFontAndSize(TextFinaly, 170);
                        cb.ShowTextAligned(2, "VOID", width - 20, height - 352, 0);
                    }
                    cb.EndText();
                }

                // Template page 12, the same page that set the output size, repeats page 16's
                // layout with real values: each cell reads its own datasV index, mostly increasing
                // from 1 to 56.
                if (id[29] == true)
                {
                    numwi = width; numhi = height; Widw = numwi; numerosotraspocisiones = 12.1f;
                    expresonSalto = numhi;
                    widtcheck = numwi;

                    doc.NewPage();
                    PdfImportedPage page = writer.GetImportedPage(readertri, 12);
                    cb.AddTemplate(page, 0, 0);

                    cb.SetFontAndSize(TextFinaly, 8.5f);

                    cb.BeginText();
                    cb.SetFontAndSize(TextFinaly, 14);
                    cb.ShowTextAligned(2, heding[140], 733, 560, 0);
                    cb.SetFontAndSize(TextFinaly, 6);
                    // The header row is at y 550 as on page 8, but the second step is 35 instead
                    // of 38, so the later labels sit at 395, 460, 500 and 540.
                    expresonSalto = 550; widtcheck = 330;
                    cb.ShowTextAligned(0, heding[12], widtcheck, expresonSalto, 0); widtcheck += 30;
                    cb.ShowTextAligned(0, heding[13], widtcheck, expresonSalto, 0); widtcheck += 35;
                    cb.ShowTextAligned(0, heding[14], widtcheck, expresonSalto, 0); widtcheck += 65;
                    cb.ShowTextAligned(0, heding[21], widtcheck, expresonSalto, 0); widtcheck += 40;
                    cb.ShowTextAligned(0, heding[16], widtcheck, expresonSalto, 0); widtcheck += 40;
                    cb.ShowTextAligned(0, heding[15], widtcheck, expresonSalto, 0);

                    cb.SetFontAndSize(TextFinaly, 8.5f);

                    // The name row is at y 527 here.
                    numwi = 50; numhi = 527; Widw = numwi; numerosotraspocisiones = 12.1f;
                    expresonSalto = numhi;
                    widtcheck = numwi;

                    cb.ShowTextAligned(0, heding[37], numwi, numhi, 0); numwi += 630;
                    cb.ShowTextAligned(0, heding[10], numwi - 150, numhi, 0);
                    // datasV[4] fills the right end of the name row at 680, before datasV[1] to
                    // datasV[3] on the row below.
                    cb.ShowTextAligned(0, datasV[4], numwi, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 2;

                    numwi = 50;
                    // datasV[1], datasV[2] and datasV[3] start at 50, 195 and 280, the same x
                    // positions as on page 16.
                    cb.ShowTextAligned(0, datasV[1], numwi, numhi, 0);
                    cb.ShowTextAligned(0, datasV[2], numwi + 145, numhi, 0);
                    cb.ShowTextAligned(0, datasV[3], numwi + 230, numhi, 0);
                    // These positions differ from page 16: 635 and 740 in place of 610 and 730.
                    cb.ShowTextAligned(0, datasV[5], numwi = 635, numhi, 0);
                    cb.ShowTextAligned(0, datasV[6], numwi + 105, numhi, 0);

                    numwi = 368;
                    numhi += (numerosotraspocisiones) * 1.5f;

                    // Each X mark here depends on its datasV entry being exactly the string "1";
                    // null, empty or any other text draws nothing. The upper pair reads indexes
                    // 221 and 223, the lower pair 222 and 224, at x 368 and 427.
                    if (datasV[221] == "1")
                        cb.ShowTextAligned(2, "X", numwi, numhi, 0);
                    if (datasV[223] == "1")
                        cb.ShowTextAligned(2, "X", numwi + 59, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.6f;

                    if (datasV[222] == "1")
                        cb.ShowTextAligned(2, "X", numwi, numhi, 0);
                    if (datasV[224] == "1")
                        cb.ShowTextAligned(2, "X", numwi + 59, numhi, 0);

                    float widdat1 = 320;
                    numwi = 383;
                    int dast = 447;
                    widtcheck = 506;
                    int widrazones = 568;
                    float widrazonesc = 630;
                    float widrazonese = 758;

                    // Rows start at 461, and every column edge from 320 to 758 sits two points
                    // left of page 16's.
                    numhi = 461;
                    cb.ShowTextAligned(2, datasV[8], numwi, numhi, 0);
                    cb.ShowTextAligned(2, datasV[9], widtcheck, numhi, 0);
                    cb.ShowTextAligned(2, datasV[10], widrazonesc, numhi, 0);
                    cb.ShowTextAligned(2, datasV[11], widrazonese, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.7f;
                    cb.ShowTextAligned(2, datasV[12], widdat1, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.6f;
                    cb.ShowTextAligned(2, datasV[13], numwi, numhi, 0);
                    cb.ShowTextAligned(2, datasV[14], widtcheck, numhi, 0);
                    cb.ShowTextAligned(2, datasV[15], widrazonesc, numhi, 0);
                    cb.ShowTextAligned(2, datasV[16], widrazonese, numhi, 0);

                    // 3.8 steps (45.98 points) here, where page 16 uses 4 and page 8 uses 3.6.
                    numhi -= (numerosotraspocisiones) * 3.8f;
                    cb.ShowTextAligned(2, datasV[17], dast, numhi, 0);
                    cb.ShowTextAligned(2, datasV[18], widrazones, numhi, 0);

                    numhi -= (numerosotraspocisiones) * .8f;
                    cb.ShowTextAligned(2, datasV[19], widdat1, numhi, 0);
                    cb.ShowTextAligned(2, datasV[20], widrazones, numhi, 0);

                    numhi -= (numerosotraspocisiones) * .8f;
                    cb.ShowTextAligned(2, datasV[21], widdat1, numhi, 0);
                    cb.ShowTextAligned(2, datasV[22], dast, numhi, 0);

                    numhi -= (numerosotraspocisiones) * .8f;
                    cb.ShowTextAligned(2, datasV[23], widdat1, numhi, 0);
                    cb.ShowTextAligned(2, datasV[24], dast, numhi, 0);
                    cb.ShowTextAligned(2, datasV[25], widrazones, numhi, 0);

                    numhi -= (numerosotraspocisiones) * .8f;
                    cb.ShowTextAligned(2, datasV[26], numwi, numhi, 0);
                    cb.ShowTextAligned(2, datasV[27], widtcheck, numhi, 0);
                    cb.ShowTextAligned(2, datasV[28], widrazonesc, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 2.2f;
                    cb.ShowTextAligned(2, datasV[29], numwi, numhi, 0);
                    cb.ShowTextAligned(2, datasV[30], widtcheck, numhi, 0);
                    cb.ShowTextAligned(2, datasV[31], widrazonesc, numhi, 0);
                    cb.ShowTextAligned(2, datasV[32], widrazonese, numhi, 0);

                    // Moves 45.98 points down to the first single-value row.
                    numhi -= (numerosotraspocisiones) * 3.8f;
                    cb.ShowTextAligned(2, datasV[33], widdat1, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.7f;
                    cb.ShowTextAligned(2, datasV[34], widdat1, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1f;
                    cb.ShowTextAligned(2, datasV[35], numwi, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.2f;
                    cb.ShowTextAligned(2, datasV[38], widtcheck, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1f;
                    cb.ShowTextAligned(2, datasV[39], widrazonesc, numhi, 0);

                    numhi -= (numerosotraspocisiones) * .8f;
                    cb.ShowTextAligned(2, datasV[40], widrazonese, numhi, 0);

                    // 2 steps here, where page 16 uses 2.2.
                    numhi -= (numerosotraspocisiones) * 2f;
                    cb.ShowTextAligned(2, datasV[41], numwi, numhi, 0);
                    cb.ShowTextAligned(2, datasV[42], widtcheck, numhi, 0);
                    cb.ShowTextAligned(2, datasV[43], widrazonesc, numhi, 0);
                    cb.ShowTextAligned(2, datasV[44], widrazonese, numhi, 0);

                    numhi -= (numerosotraspocisiones) * .9f;
                    cb.ShowTextAligned(2, datasV[45], widrazonesc, numhi, 0);
                    cb.ShowTextAligned(2, datasV[46], widrazonese, numhi, 0);

                    numhi -= (numerosotraspocisiones) * .9f;
                    cb.ShowTextAligned(2, datasV[47], numwi, numhi, 0);
                    cb.ShowTextAligned(2, datasV[48], widtcheck, numhi, 0);
                    cb.ShowTextAligned(2, datasV[49], widrazonesc, numhi, 0);
                    cb.ShowTextAligned(2, datasV[50], widrazonese, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 3.8f;
                    cb.ShowTextAligned(2, datasV[51], numwi, numhi, 0);
                    cb.ShowTextAligned(2, datasV[52], widtcheck, numhi, 0);
                    cb.ShowTextAligned(2, datasV[53], widrazonesc, numhi, 0);
                    cb.ShowTextAligned(2, datasV[54], widrazonese, numhi, 0);

                    // The page ends with datasV[55] and datasV[56], 39.93 points lower.
                    numhi -= (numerosotraspocisiones) * 3.3f;
                    cb.ShowTextAligned(2, datasV[55], widrazonesc, numhi, 0);
                    cb.ShowTextAligned(2, datasV[56], widrazonese, numhi, 0);


                    if (Vercionestudiantyl)
                    {
                        datasalidasyactivado = true;
                        cb.SetFontAndSize(TextFinaluno, 17);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 420, height - 52, 90);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 220, height - 52, 90);

                    }
                    if (datasalidasyactivado == false)
                    {
                        cb.SetFontAndSize(TextFinaly, 170);
                        cb.ShowTextAligned(2, "VOID", width - 20, height - 352, 0);
                    }
                    cb.EndText();
                }
                // Template page 13 follows page 17's layout and takes datasV[57] through
                // datasV[80] in order, one value per row, 24 in all.
                if (id[30] == true)
                {
                    numwi = width; numhi = height; Widw = numwi; numerosotraspocisiones = 12.1f;
                    expresonSalto = numhi;
                    widtcheck = numwi;

                    doc.NewPage();
                    PdfImportedPage page = writer.GetImportedPage(readertri, 13);
                    cb.AddTemplate(page, 0, 0);

                    cb.SetFontAndSize(TextFinaly, 8.5f);

                    cb.BeginText();

                    numwi = 150; numhi = 590; Widw = numwi; numerosotraspocisiones = 12.1f;
                    expresonSalto = numhi;  widtcheck = numwi;

                    // The combined name line sits at x 150, y 590, above the first value row at
                    // 538.
                    cb.ShowTextAligned(0, heding[37] + " " + heding[10], numwi, numhi, 0);

                    float widdat1 = 537;
                    // These are the same column edges as pages 17 and 9.
                    numwi = 610;
                    int dast = 685;
                    widtcheck = 755;

                    numhi = 538;
                    cb.ShowTextAligned(2, datasV[57], numwi, numhi, 0);

                    // 538 − 39.93 = 498.07; this first drop is 3.3 steps, where page 17 uses 2.4.
                    numhi -= (numerosotraspocisiones) * 3.3f;
                    cb.ShowTextAligned(2, datasV[58], widdat1, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 2f;
                    cb.ShowTextAligned(2, datasV[59], widdat1, numhi, 0);

                    numhi -= (numerosotraspocisiones) * .9f;
                    cb.ShowTextAligned(2, datasV[60], numwi, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 2.3f;
                    cb.ShowTextAligned(2, datasV[61], numwi, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.6f;
                    cb.ShowTextAligned(2, datasV[62], dast, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.8f;
                    cb.ShowTextAligned(2, datasV[63], numwi, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.7f;
                    cb.ShowTextAligned(2, datasV[64], numwi, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.7f;
                    cb.ShowTextAligned(2, datasV[65], numwi, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.7f;
                    cb.ShowTextAligned(2, datasV[66], dast, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.7f;
                    cb.ShowTextAligned(2, datasV[67], numwi, numhi, 0);

                    // 2.5 steps (30.25 points) opens the second group here, against 2.7 on page
                    // 17.
                    numhi -= (numerosotraspocisiones) * 2.5f;
                    cb.ShowTextAligned(2, datasV[68], widdat1, numhi, 0);

                    numhi -= (numerosotraspocisiones) * .91f;
                    cb.ShowTextAligned(2, datasV[69], widdat1, numhi, 0);

                    numhi -= (numerosotraspocisiones) * .91f;
                    cb.ShowTextAligned(2, datasV[70], numwi, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.5f;
                    cb.ShowTextAligned(2, datasV[71], numwi, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.6f;
                    cb.ShowTextAligned(2, datasV[72], dast, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.7f;
                    cb.ShowTextAligned(2, datasV[73], widtcheck, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.7f;
                    cb.ShowTextAligned(2, datasV[74], numwi, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 2.6f;
                    cb.ShowTextAligned(2, datasV[75], widdat1, numhi, 0);

                    numhi -= (numerosotraspocisiones) * .91f;
                    cb.ShowTextAligned(2, datasV[76], widdat1, numhi, 0);

                    numhi -= (numerosotraspocisiones) * .91f;
                    cb.ShowTextAligned(2, datasV[77], numwi, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.6f;
                    cb.ShowTextAligned(2, datasV[78], numwi, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 1.6f;
                    cb.ShowTextAligned(2, datasV[79], dast, numhi, 0);

                    numhi -= (numerosotraspocisiones) * 2.1f;
                    // The last value, datasV[80], goes in the rightmost column after a 2.1-step
                    // drop.
                    cb.ShowTextAligned(2, datasV[80], widtcheck, numhi, 0);

                    if (Vercionestudiantyl)
                    {
                        datasalidasyactivado = true;
                        cb.SetFontAndSize(TextFinaluno, 17);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 420, height - 52, 90);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 220, height - 52, 90);

                    }
                    if (datasalidasyactivado == false)
                    {
                        cb.SetFontAndSize(TextFinaly, 170);
                        cb.ShowTextAligned(2, "VOID", width - 20, height - 352, 0);
                    }
                    cb.EndText();
                }
                // Closing writes the remaining PDF structure and finishes the file, so it has to
                // follow the last flag block.
                doc.Close();

                // Reached only after doc.Close has completed.
                return true;
                #endregion

            }
            catch (Exception es)
            {
                // Any failure, such as a missing resource, an array index out of range or a locked
                // output file, passes its message to c.trampa with 1 as the first argument and
                // becomes a false result.
                c.trampa(1, es.Message);
                return false;
            }
        }
    }
}
