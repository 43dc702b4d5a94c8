/*
 * Builds a one-page PDF by copying page 3 of the PINC4 form embedded in the assembly and writing
 * text over it. The page is stamped as a background template. A single running Y cursor then walks
 * down the form and draws right-aligned numbers into fixed columns, whose X positions are all
 * offsets from the page width. Every filled field gets the same string: datas[1] formatted by
 * FormatNumeroComayCent with 8. After the fields come optional overlays: a company line behind the
 * probeando switch, a rotated student-license watermark when Vercionestudiantyl is set, and a
 * large VOID stamp unless datasalidasyactivado is true. The result is written to
 * AnejoNegExen3.pdf, and the method returns true, or false if anything in the try throws.
 */
using System;
using System.IO;
using iTextSharp.text.pdf;
using iTextSharp.text;
using System.Reflection;

namespace GarveMex
{
    public partial class Clasxtras
    {
        /// <summary>
        /// Callers learn of failure only through the false return, because exceptions are caught.
        /// datas must have at least two elements, or the first access to datas[1] throws inside the
        /// try and the method returns false.
        /// </summary>
        public bool FomaExentoPagina3(string[] datas, string[] heding)
        {
            try
            {
                Assembly assembly = Assembly.GetExecutingAssembly();
                bool probeando = false;

                // The resource name must match the embedded resource exactly, namespace prefix
                // included.
                PdfReader reader = new PdfReader(assembly.GetManifestResourceStream("ngexdll.PINC4.pdf"));

                int totalpages = reader.NumberOfPages;
                // Page 3's size sets the output page size and every coordinate below, since all
                // positions are offsets from its width and height.
                Rectangle size = reader.GetPageSize(3);
                float width = size.Width;
                float height = size.Height;

                float wem = width;
                float hem = height;
                automlib.Cautom objnewa = new automlib.Cautom();

                float alemX = wem;
                float alemY = hem;
                float wemx = wem;
                // Base row pitch in points; the larger gaps between form sections are multiples of
                // it.
                float espalinea = 12.1f;
                float wem7 = wem;
                float wem8 = wem;
                // A relative path, so the file lands in the process's current directory, and
                // FileMode.Create overwrites any earlier copy.
                pdf_generado = "AnejoNegExen3.pdf";
                // These margins do not move anything drawn here, because all content goes through
                // DirectContent at absolute coordinates.
                Document doc = new Document(size, 50, 50, 50, 50);
                PdfWriter writer = PdfWriter.GetInstance(doc, new FileStream(pdf_generado, FileMode.Create));
                doc.Open();

                PdfContentByte cb = writer.DirectContent;
                doc.NewPage();
                // The imported page is drawn unscaled at the origin, so the form fills the new
                // page exactly and the overlay coordinates line up with its boxes.
                PdfImportedPage page = writer.GetImportedPage(reader, 3);
                cb.AddTemplate(page, 0f, 0f);


                BaseFont bf;
                BaseFont bffa;

                // Helvetica Bold is used for field values and the VOID stamp; Courier with CP1250
                // is used only for the watermark.
                bf = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, false);
                bffa = BaseFont.CreateFont(BaseFont.COURIER, BaseFont.CP1250, false);
                cb.SetFontAndSize(bf, 8.5f);
                // These set four right-edge columns measured in from the right side. For a 612 by
                // 792 point page: alemX 289, wemx 377, wem7 486, wem8 576. PDF Y grows upward, so
                // subtracting from hem moves down the page.
                alemX = wem - 323f;
                alemY = hem - 72.5f;
                wemx = wem - 235f;
                wem7 = wem - 126f;
                wem8 = wem - 36f;

                cb.BeginText();
                // The first row sits 154.5 points below the top, at Y 637.5 on a 792-high page.
                alemY -= 82;
                // Alignment 2 is right alignment, so the X is where the text ends and the numbers
                // line up on their last digit. Each row fills either the wemx/wem8 pair or the
                // alemX/wem7 pair.
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wemx, alemY, 0);
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem8, alemY, 0);
                alemY -= espalinea;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), alemX, alemY, 0);
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem7, alemY, 0);
                alemY -= espalinea;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), alemX, alemY, 0);
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem7, alemY, 0);
                alemY -= espalinea;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wemx, alemY, 0);
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem8, alemY, 0);
                alemY -= espalinea;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wemx, alemY, 0);
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem8, alemY, 0);
                alemY -= espalinea;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wemx, alemY, 0);
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem8, alemY, 0);
                alemY -= espalinea;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), alemX, alemY, 0);
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem7, alemY, 0);
                alemY -= espalinea;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), alemX, alemY, 0);
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wemx, alemY, 0);
                // This row is the one place where all four columns are filled.
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem7, alemY, 0);
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem8, alemY, 0);
                alemY -= espalinea;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wemx, alemY, 0);
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem8, alemY, 0);
                alemY -= espalinea;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wemx, alemY, 0);
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem8, alemY, 0);
                // Fractional or multiplied steps skip the form's headings and spacing. For
                // example, 2.8 × 12.1 moves down 33.88 points instead of one row.
                alemY -= espalinea * 0.95f;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wemx, alemY, 0);
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem8, alemY, 0);
                alemY -= espalinea * 2.8f;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), alemX, alemY, 0);
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem7, alemY, 0);
                alemY -= espalinea;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), alemX, alemY, 0);
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem7, alemY, 0);
                alemY -= espalinea;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), alemX, alemY, 0);
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem7, alemY, 0);
                alemY -= espalinea;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), alemX, alemY, 0);
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem7, alemY, 0);
                alemY -= espalinea;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wemx, alemY, 0); //#3
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem8, alemY, 0);
                alemY -= espalinea * 2.8f;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), alemX, alemY, 0);
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem7, alemY, 0);
                alemY -= espalinea;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), alemX, alemY, 0);
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem7, alemY, 0);
                alemY -= espalinea;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), alemX, alemY, 0);
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem7, alemY, 0);
                alemY -= espalinea;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), alemX, alemY, 0);
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem7, alemY, 0);
                alemY -= espalinea;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), alemX, alemY, 0);
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem7, alemY, 0);
                alemY -= espalinea;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wemx, alemY, 0);
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem8, alemY, 0);
                alemY -= espalinea * 1.2f;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wemx, alemY, 0); //#4
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem8, alemY, 0);
                alemY -= espalinea * 2.4f;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), alemX, alemY, 0); //#4.1 derecha

                // Saves the Y of item 4.1 so the right-half block drawn at wem8 - 100 can restart
                // from this height after the left column finishes.
                float balemy = alemY;
                alemY -= espalinea * 0.95f;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), alemX, alemY, 0); //#4.2 derecha
                alemY -= espalinea * 2f;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), alemX, alemY, 0); //5
                alemY -= espalinea * 3f;

                //Decoracion
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), alemX - 100f, alemY, 0); //#5.1 derecha
                alemY -= espalinea;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), alemX - 100f, alemY, 0); //#5.2 derecha
                alemY -= espalinea;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), alemX - 100f, alemY, 0); //#5.3 derecha
                alemY -= espalinea;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), alemX - 100f, alemY, 0); //#5.4 derecha a
                alemY -= espalinea;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), alemX, alemY, 0); //#5.4 derecha b
                alemY -= espalinea * 5f;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), alemX - 100f, alemY, 0); ; //#6.1 derecha
                alemY -= espalinea * 0.92f;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), alemX - 100f, alemY, 0); //#6.2 derecha
                alemY -= espalinea;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), alemX - 100f, alemY, 0); //#6.3 derecha
                alemY -= espalinea;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), alemX - 100f, alemY, 0); //#6.4 derecha
                alemY -= espalinea * 0.95f;
                // The +1 raises only this total by one point; the cursor itself is not changed.
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), alemX, alemY + 1, 0); //#7 derecha //total
                alemY -= espalinea * 0.95f;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), alemX, alemY, 0); //#7 derecha2
                // Restores the saved height. The next block runs beside items 5 and 6, three
                // pitches lower, with sub-items at wem8 - 100 and totals at wem8.
                alemY = balemy;
                alemY -= espalinea * 3f;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem8 - 100f, alemY, 0);
                alemY -= espalinea * 0.95f;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem8 - 100f, alemY, 0);
                alemY -= espalinea;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem8 - 100f, alemY, 0);
                alemY -= espalinea;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem8 - 100f, alemY, 0);
                alemY -= espalinea;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem8, alemY, 0);
                alemY -= espalinea * 4f;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem8 - 100f, alemY, 0); ;
                alemY -= espalinea;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem8 - 100f, alemY, 0); ;
                alemY -= espalinea;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem8 - 100f, alemY, 0); ;
                alemY -= espalinea;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem8 - 100f, alemY, 0); ;
                alemY -= espalinea * 0.88f;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem8, alemY, 0); ;
                alemY -= espalinea * 0.88f;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem8, alemY, 0);
                // The 1.5 and 4.7 pitch steps skip to the next section of the form before the
                // final left-hand items.
                alemY -= espalinea * 1.5f; //proxima seccion
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem8, alemY, 0);
                alemY -= espalinea * 4.7f;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), alemX, alemY, 0);
                alemY -= espalinea;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), alemX, alemY, 0);
                alemY -= espalinea * 2f;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), alemX - 100f, alemY, 0);
                alemY -= espalinea;
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), alemX - 100f, alemY, 0);
                alemY -= espalinea;
                //#9.1 beginning
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), alemX - 100f, alemY, 0);
                // From here each value gets its own text object. The font set earlier still
                // applies, because font and size are part of the graphics state and do not reset
                // at BeginText.
                cb.EndText();
                cb.BeginText();
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), alemX, alemY, 0);
                cb.EndText();
                alemY -= espalinea;
                //#10.2 beginning
                cb.BeginText();
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), alemX, alemY, 0);
                cb.EndText();

                // Moves the cursor back up 5.9 pitches (71.39 points) to fill the right-hand
                // column beside the last section, then steps down again.
                alemY += espalinea * 5.9f;
                cb.BeginText();
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem8, alemY, 0);
                cb.EndText();
                alemY -= espalinea;
                cb.BeginText();
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem8, alemY, 0);
                cb.EndText();
                alemY -= espalinea;
                cb.BeginText();
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem8, alemY, 0);
                cb.EndText();
                alemY -= espalinea;
                cb.BeginText();
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem8, alemY, 0);
                cb.EndText();
                alemY -= espalinea;
                cb.BeginText();
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem8, alemY, 0);
                cb.EndText();
                // A 2.1-pitch step leaves a gap before the last right-hand value.
                alemY -= espalinea * 2.1f;
                cb.BeginText();
                cb.ShowTextAligned(2, objnewa.FormatNumeroComayCent(datas[1], 8), wem8, alemY, 0);
                cb.EndText();

                // #10.3 beginning 
                cb.BeginText();
                // probeando is set to false at the start of the method, so the Company text near
                // the bottom edge (Y = hem - hem + 2, which is 2) is drawn only if that local is
                // changed.
                if (probeando)
                {
                    cb.ShowTextAligned(2, objnewa.Company, wem - 50f, hem - hem + 2, 0);

                }
                cb.EndText();
                // In the student version the output is marked as activated, which also keeps the
                // VOID stamp off. Two watermark lines are then drawn rotated 90 degrees, so they
                // run up the page at two X positions.
                if (Vercionestudiantyl)
                {
                    datasalidasyactivado = true;
                    // The size is set before BeginText, and it applies to the text object that
                    // follows.
                    cb.SetFontAndSize(bffa, 17f);
                    cb.BeginText();
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", wem - 420, hem - 52, 90f);
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", wem - 220, hem - 52, 90f);
                    cb.EndText();
                }
                //Void
                if (!datasalidasyactivado)
                {
                    // The bold font is set again because the watermark branch may have switched to
                    // Courier at 17 points.
                    cb.SetFontAndSize(bf, 170f);
                    cb.BeginText();
                    cb.ShowTextAligned(2, "VOID", wem - 20, hem - 352f, 0f);
                    cb.EndText();
                }
                // Closing the document finishes the page and writes out the file; if an exception
                // stops execution before this point, the output is left incomplete.
                doc.Close();
                return true;
            }
            catch (Exception)
            {
                // Any exception, such as a short datas array or an output file locked by another
                // process, is reported through trampa with code 1 and turned into a false return.
                new automlib.Cautom().trampa(1, ".errror  creando d1");
                return false;
            }
        }
    }
}
