/*
 * Fills a one-page PDF form by copying the first page of a PDF embedded in the assembly into a new
 * file under Direcion_Generar_pdf, then writing rotated text over it. Both input arrays are first
 * stripped in place of backslash, slash, hyphen, period and comma. A header line and one header
 * entry split into nine digit boxes come first, then a 23-row table whose rows are built from
 * figures that follow fixed labels in datas. TipoPlanilla, Vercionestudiantyl and
 * datasalidasyactivado decide the header and overlay marks. It returns true after closing the
 * document, or false after reporting any exception through Cautom.trampa.
 */
using System;
using System.IO;
using System.Reflection;

using iTextSharp.text.pdf;
using iTextSharp.text;
using automlib;

namespace GarveMex
{
    public partial class ClassCrimpdf
    {
        /// <summary>
        /// datas is read as a flat list in which a label is followed by at least six value entries.
        /// heding is read by index, so it needs at least 38 entries when TipoPlanilla is 2, 30 when
        /// it is 1 and 1 otherwise; a shorter array throws inside the try and the method returns
        /// false.
        /// </summary>
        public bool FomaCrimMunisipios3(string[] datas, string[] heding, int tIp)
        {
            // Declared outside the try so the catch can close the output file when it was already
            // opened before the failure.
            FileStream salida = null;
            try
            {


                // Strips the five characters from every data entry in place, which changes the
                // caller's array too, since arrays are passed by reference. Numeric entries reach
                // the long conversion as bare digits: "1,234.50" becomes "123450". Spaces and
                // accented letters in label entries are kept, so the name comparisons below can
                // still match.
                for (int esa = 0; esa < datas.Length; ++esa)
                {
                    // Each Replace returns a new string that is stored back in the array; a null
                    // entry throws here and ends in the catch.
                    datas[esa] = datas[esa].Replace("\\", "");
                    datas[esa] = datas[esa].Replace("/", "");
                    datas[esa] = datas[esa].Replace("-", "");
                    datas[esa] = datas[esa].Replace(".", "");
                    datas[esa] = datas[esa].Replace(",", "");
                }
                // Same stripping for the header entries, so the header line and the header digit
                // boxes never show those characters: "12-345" is printed as "12345".
                for (int esa = 0; esa < heding.Length; ++esa)
                {
                    heding[esa] = heding[esa].Replace("\\", "");
                    heding[esa] = heding[esa].Replace("/", "");
                    heding[esa] = heding[esa].Replace("-", "");
                    heding[esa] = heding[esa].Replace(".", "");
                    heding[esa] = heding[esa].Replace(",", "");
                }

                // The template is read from a manifest resource of the executing assembly, so the
                // resource name below must match the embedded file's name exactly, including case.
                Assembly assem = Assembly.GetExecutingAssembly();
                String resourceName = "GarveMex.crim.38316C.PDF";
                // GetManifestResourceStream returns null when no resource carries this exact name.
                Stream fileStream = assem.GetManifestResourceStream(resourceName);
                // PdfReader parses the template from the stream; only its first page is copied
                // into the output below.
                PdfReader reader = new PdfReader(fileStream);
                int numberOfPages = reader.NumberOfPages;
                // The output page takes the size of the template's first page, so the imported
                // page fits exactly at the origin.
                iTextSharp.text.Rectangle size = reader.GetPageSize(1);
                // Despite the names, h holds the page width and w the page height. Every x
                // coordinate below is an offset from h and every y coordinate an offset from w, so
                // all positions are tied to the template's size.
                float h = size.Width;
                float w = size.Height;


                // h1 and w1 become the moving x and y cursor for the table once they are set to
                // their starting values further down.
                float h1, w1; h1 = h; w1 = w;
                // Cautom supplies the string-to-long conversion, the total formatting and the
                // Company text used below.
                Cautom txt = new Cautom();

                // h10 and w11 become the x and y cursor for the nine header digit boxes.
                float h10, w10, h11, w11;
                h10 = h1; w10 = w;
                w11 = w; h11 = h1;
                // Base step, in points, between neighbouring digit boxes. It is reduced twice
                // below: first to 14.4 for the header boxes, then to 12.81 for the table boxes.
                float azrusti1 = 17;

                /// pdf genrado 
                pdf_generado = Direcion_Generar_pdf + "AnejoCrimM3.pdf";

                // The 50-point margins have no effect on the output, because every piece of text
                // and the template go through the writer's direct content at absolute coordinates.
                Document document =
                    new Document(size, 50f, 50f, 50f, 50f);

                // FileMode.Create creates or truncates the target at once, so a failure later in
                // the method leaves a partly written file at pdf_generado. pdf_generado is a plain
                // string concatenation, so Direcion_Generar_pdf must already end with a path
                // separator. Assigning salida inside the call is what lets the catch close the
                // stream.
                iTextSharp.text.pdf.PdfWriter writer =
                    iTextSharp.text.pdf.PdfWriter.GetInstance(document,
                       salida = new FileStream(pdf_generado, FileMode.Create));
                // The document has to be open before the writer's direct content can be drawn on.
                document.Open();
                // Direct content draws at absolute page coordinates above normal document flow;
                // every call below goes through cb.
                iTextSharp.text.pdf.PdfContentByte cb = writer.DirectContent;

                document.NewPage();
                // Imports page 1 of the template into this writer; no other template page is
                // copied.
                PdfImportedPage Page1 = writer.GetImportedPage(reader, 1);
                // Placed at the origin with no scaling, which fits exactly because the page size
                // came from the same template page. Everything drawn after this lies on top of the
                // template.
                cb.AddTemplate(Page1, 0, 0);




                // Cp1252 encoding with embedding set to true, so accented characters in header
                // text can be drawn and the font is stored inside the output PDF. If iTextSharp
                // cannot load a font by this name, CreateFont throws and the catch returns false.
                iTextSharp.text.pdf.BaseFont arial1 = iTextSharp.text.pdf.BaseFont.CreateFont("TributaLib.TributaLib.text.pdf.fonts.ARIAL.ttf", "Cp1252", true);
                // Built-in Courier, not embedded, with Cp1250 encoding; in this method it is used
                // only for the student-mode text at the end.
                iTextSharp.text.pdf.BaseFont courier = iTextSharp.text.pdf.BaseFont.CreateFont(
                                                          "Courier",
                                                          "Cp1250", false);

                // 13 pt applies to the header line and the header digit boxes.
                cb.SetFontAndSize(arial1, 13);
                // Table origin before adjustment: x = h - 496.5 and y = w - 632. The header digits
                // also take their x position from this value of h1.
                h1 = h - 496.5f;
                w1 = w - 632f;


                // One text object spans the header, the header digit boxes, the whole table and
                // the company line, and it is closed after the company line. Font changes inside
                // it apply to the text that follows them.
                cb.BeginText();
                // Form type 2 prints a single header entry at x = h - 600, y = w - 650. Alignment
                // 0 is left-aligned, and rotation 90 turns the text a quarter turn, as in every
                // text call in this method.
                if (TipoPlanilla == 2)
                {
                    cb.ShowTextAligned(0, heding[37], h - 600, w - 650, 90);

                }
                // Form type 1 joins four header entries with two spaces, in the order 24, 23, 22,
                // 29, at the same anchor point as type 2. For any other TipoPlanilla value, no
                // header line is drawn.
                if (TipoPlanilla == 1)
                    cb.ShowTextAligned(0, heding[24] + "  " +
                heding[23] + "  " +
                heding[22] + "  " + heding[29],
                                                               h - 600, w - 650, 90);


                // Index of the header entry that is spread over the nine digit boxes. It stays 0
                // when TipoPlanilla is neither 1 nor 2, so heding[0] is used in that case.
                int dell = 0;
                // 17 - 2.6 = 14.4 points between header digit boxes.
                azrusti1 -= 2.6f;
                // Type 1 takes entry 28 and type 2 takes entry 10 for the digit boxes.
                if (TipoPlanilla == 1)
                    dell = 28;

                else if (TipoPlanilla == 2)
                    dell = 10;  // usa un spacio mas abajo 
                // The header boxes sit 51 points lower in x than the table start: (h - 496.5) - 51
                // = h - 547.5.
                h10 = h1 - 51f;
                // The first header box is at y = w - 215. Each later box moves up by one step, or
                // by two steps after the third and the fifth box.
                w11 = w - 215;
                // The nine boxes show the last nine characters, right-aligned. Box k (1 to 9)
                // prints the character at Length - (10 - k) and is skipped when the string is too
                // short. For "12345", boxes 1 to 4 stay blank, box 5 shows "1" and box 9 shows
                // "5". Characters before the last nine are never printed.
                if (heding[dell].Length > 8)
                    cb.ShowTextAligned(0, heding[dell].Substring(heding[dell].Length - 9, 1), h10, w11, 90);
                // w11 advances after every box, whether or not a character was drawn, so a short
                // string keeps its characters in the rightmost boxes.
                w11 += azrusti1;
                if (heding[dell].Length > 7)
                    cb.ShowTextAligned(0, heding[dell].Substring(heding[dell].Length - 8, 1), h10, w11, 90);
                w11 += azrusti1;
                if (heding[dell].Length > 6)
                    cb.ShowTextAligned(0, heding[dell].Substring(heding[dell].Length - 7, 1), h10, w11, 90);
                // Double step after the third box. Box offsets from w - 215 are 0, 14.4, 28.8,
                // then 57.6, 72, then 100.8, 115.2, 129.6, 144, which gives groups of three, two
                // and four.
                w11 += azrusti1 * 2;
                if (heding[dell].Length > 5)
                    cb.ShowTextAligned(0, heding[dell].Substring(heding[dell].Length - 6, 1), h10, w11, 90);
                w11 += azrusti1;
                if (heding[dell].Length > 4)
                    cb.ShowTextAligned(0, heding[dell].Substring(heding[dell].Length - 5, 1), h10, w11, 90);
                // Second double step, which opens the last group of four boxes.
                w11 += azrusti1 * 2;
                if (heding[dell].Length > 3)
                    cb.ShowTextAligned(0, heding[dell].Substring(heding[dell].Length - 4, 1), h10, w11, 90);
                w11 += azrusti1;
                if (heding[dell].Length > 2)
                    cb.ShowTextAligned(0, heding[dell].Substring(heding[dell].Length - 3, 1), h10, w11, 90);
                w11 += azrusti1;
                if (heding[dell].Length > 1)
                    cb.ShowTextAligned(0, heding[dell].Substring(heding[dell].Length - 2, 1), h10, w11, 90);
                w11 += azrusti1;
                // Ninth box, holding the final character of the entry; an empty entry leaves all
                // nine boxes blank.
                if (heding[dell].Length > 0)
                    cb.ShowTextAligned(0, heding[dell].Substring(heding[dell].Length - 1, 1), h10, w11, 90);


                // Table figures are drawn at 11 pt.
                cb.SetFontAndSize(arial1, 11);
                // 14.4 - 1.59 = 12.81 points between table digit boxes; every column offset worked
                // out below uses this step.
                azrusti1 -= 1.59f;
                w1 -= 34;   // subir hacia arriba la linea de casilla
                h1 += 3;

                int nunmunisipios = 1;

                // Saved y of the first box of the first column. Every row restarts from it, so the
                // columns stay aligned while only x changes from row to row. With the adjustment
                // above it equals w - 666, and the first row sits at x = h - 493.5.
                float hrelativio = w1;


                // Running totals for the value entries at offsets 1, 2, 3, 4 and 6 after a label.
                // They are not cleared between rows, so row 22 prints the sum of everything added
                // in rows 0 to 21.
                long[] numerapico456 = new long[6];
                // Twenty-three table rows: index 0 is the combined row, indexes 1 to 21 each hold
                // one label, and index 22 holds the totals. The row index only selects which
                // strings are filled in; the same six columns are then drawn for every row.
                for (int abedf = 0; abedf < 23; ++abedf)
                {
                    // The column strings start empty in each row. When a label is not found, its
                    // whole row stays blank and the totals are left unchanged.
                    string lablemax = "", lablemax2 = "", lablemax3 = "", lablemax4 = "", lablemax5 = "", lablemax6 = "";
                    // Returns the y cursor to the first column; the x cursor h1 advances only at
                    // the end of each row.
                    w1 = hrelativio;
                    // Row 0 adds up the figures of 36 labels, each with its own full pass over
                    // datas, and prints only the resulting sums, not any single label's values.
                    if (abedf == 0)
                    {
                        // After a matching label, the entries at offsets 1, 2, 3, 4 and 6 are
                        // converted and added into totals 0 to 4; the entry at offset 5 is not
                        // summed. A match within six entries of the end makes datas[fghh + 6] read
                        // past the array, and the resulting exception ends in the catch with a
                        // false result.
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            // The string == operator compares ordinally and case-sensitively, so a
                            // label must match exactly. Every entry is checked, so a label that
                            // appears twice is added twice, and a value entry equal to a label
                            // text is treated as a label as well.
                            if ("Adjuntas" == datas[fghh])
                            {
                                // txt.tranformacadealong turns each stripped string into a long
                                // before it is added. What it yields for text that is not a number
                                // is decided inside that method.
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);

                            }
                        }
                        // Each further label repeats the same full scan. Because the totals are
                        // plain sums, the order of these blocks does not change row 0.
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Aguada" == datas[fghh])
                            {
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);
                            }
                        }
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Aguadilla" == datas[fghh])
                            {
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);

                            }
                        }
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            // A label may contain spaces. Stripping removed only the five listed
                            // characters, so inner spaces must appear in datas exactly as in the
                            // literal.
                            if ("Aguas Buenas" == datas[fghh])
                            {
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);

                            }
                        }
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Aibonito" == datas[fghh])
                            {
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);

                            }
                        }
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            // Accented letters must be encoded in datas the same way as in this
                            // literal. A precomposed and a decomposed form of the same letter
                            // compare as different, and the label would then be skipped.
                            if ("Añasco" == datas[fghh])
                            {
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);

                            }
                        }
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Arecibo" == datas[fghh])
                            {
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);

                            }
                        }
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Arroyo" == datas[fghh])
                            {
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);

                            }
                        }
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Barceloneta" == datas[fghh])
                            {
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);

                            }
                        }
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Barranquitas" == datas[fghh])
                            {
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);

                            }
                        }
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Bayamón" == datas[fghh])
                            {
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);

                            }
                        }
                        // The same space rule applies here: the literal has a single inner space,
                        // and any other spacing in datas fails the comparison.
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Cabo Rojo" == datas[fghh])
                            {
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);

                            }
                        }
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Caguas" == datas[fghh])
                            {
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);

                            }
                        }
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Camuy" == datas[fghh])
                            {
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);

                            }
                        }
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Canovanas" == datas[fghh])
                            {
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);

                            }
                        }
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Carolina" == datas[fghh])
                            {
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);

                            }
                        }
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Cataño" == datas[fghh])
                            {
                                lablemax = datas[fghh + 1];
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);

                            }
                        }
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Cayey" == datas[fghh])
                            {
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);

                            }
                        }
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Ceiba" == datas[fghh])
                            {
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);

                            }
                        }
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Ciales" == datas[fghh])
                            {
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);

                            }
                        }
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Cidra" == datas[fghh])
                            {
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);

                            }
                        }
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Coamo" == datas[fghh])
                            {
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);

                            }
                        }
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Comerío" == datas[fghh])
                            {
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);

                            }
                        }
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Corozal" == datas[fghh])
                            {
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);

                            }
                        }
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Culebra" == datas[fghh])
                            {
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);

                            }
                        }
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Dorado" == datas[fghh])
                            {
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);

                            }
                        }
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Fajardo" == datas[fghh])
                            {
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);

                            }
                        }
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Florida" == datas[fghh])
                            {
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);
                            }
                        }
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Guánica" == datas[fghh])
                            {
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);

                            }
                        }
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Guayama" == datas[fghh])
                            {
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);

                            }
                        }
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Guayanilla" == datas[fghh])
                            {
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);

                            }
                        }
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Guaynabo" == datas[fghh])
                            {
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);

                            }
                        }
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Gurabo" == datas[fghh])
                            {
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);

                            }
                        }
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Hatillo" == datas[fghh])
                            {
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);

                            }
                        }
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Hormigueros" == datas[fghh])
                            {
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);

                            }
                        }
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Humacao" == datas[fghh])
                            {
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);

                            }
                        }
                        /// numero sinl cento
                        lablemax = txt.quitarcentabosSolamente(numerapico456[0].ToString());
                        // Row 0 prints the totals after passing each total's decimal string
                        // through txt.quitarcentabosSolamente. lablemax5 stays empty, so the three
                        // boxes of the fifth column are blank in this row.
                        lablemax2 = txt.quitarcentabosSolamente(numerapico456[1].ToString());
                        lablemax3 = txt.quitarcentabosSolamente(numerapico456[2].ToString());
                        lablemax4 = txt.quitarcentabosSolamente(numerapico456[3].ToString());
                        lablemax6 = txt.quitarcentabosSolamente(numerapico456[4].ToString());
                        /// numero sinl cento

                    }



                    // Rows 1 to 21 each look up a single label and print the raw value strings
                    // that follow it. They still add the same five values into the running totals
                    // that row 22 shows.
                    if (abedf == 1)
                    {
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Isabela" == datas[fghh])
                            {
                                // If the label occurs more than once, the printed strings come
                                // from the last match, while every match is added to the totals.
                                lablemax = datas[fghh + 1];
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                lablemax2 = datas[fghh + 2];
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                lablemax3 = datas[fghh + 3];
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                lablemax4 = datas[fghh + 4];
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                // The offset 5 entry is printed in the fifth column but never
                                // added to a total, so it plays no part in row 22.
                                lablemax5 = datas[fghh + 5];
                                lablemax6 = datas[fghh + 6];
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);
                            }
                        }

                    }
                    // Same lookup as row 1 for the next label. Only the row index selects the
                    // label, so reordering these blocks changes which table line a label lands on.
                    if (abedf == 2)
                    {
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Jayuya" == datas[fghh])
                            {
                                lablemax = datas[fghh + 1];
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                lablemax2 = datas[fghh + 2];
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                lablemax3 = datas[fghh + 3];
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                lablemax4 = datas[fghh + 4];
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                lablemax5 = datas[fghh + 5];
                                lablemax6 = datas[fghh + 6];
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);
                            }
                        }
                    }

                    if (abedf == 3)
                    {
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Juana Díaz" == datas[fghh])
                            {
                                lablemax = datas[fghh + 1];
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                lablemax2 = datas[fghh + 2];
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                lablemax3 = datas[fghh + 3];
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                lablemax4 = datas[fghh + 4];
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                lablemax5 = datas[fghh + 5];
                                lablemax6 = datas[fghh + 6];
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);
                            }
                        }
                    }
                    if (abedf == 4)
                    {
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Juncos" == datas[fghh])
                            {
                                lablemax = datas[fghh + 1];
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                lablemax2 = datas[fghh + 2];
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                lablemax3 = datas[fghh + 3];
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                lablemax4 = datas[fghh + 4];
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                lablemax5 = datas[fghh + 5];
                                lablemax6 = datas[fghh + 6];
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);
                            }
                        }
                    }
                    if (abedf == 5)
                    {
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Lajas" == datas[fghh])
                            {
                                lablemax = datas[fghh + 1];
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                lablemax2 = datas[fghh + 2];
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                lablemax3 = datas[fghh + 3];
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                lablemax4 = datas[fghh + 4];
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                lablemax5 = datas[fghh + 5];
                                lablemax6 = datas[fghh + 6];
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);
                            }
                        }
                    }
                    if (abedf == 6)
                    {
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Lares" == datas[fghh])
                            {
                                lablemax = datas[fghh + 1];
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                lablemax2 = datas[fghh + 2];
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                lablemax3 = datas[fghh + 3];
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                lablemax4 = datas[fghh + 4];
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                lablemax5 = datas[fghh + 5];
                                lablemax6 = datas[fghh + 6];
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);
                            }
                        }
                    }
                    if (abedf == 7)
                    {
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Las Marías" == datas[fghh])
                            {
                                lablemax = datas[fghh + 1];
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                lablemax2 = datas[fghh + 2];
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                lablemax3 = datas[fghh + 3];
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                lablemax4 = datas[fghh + 4];
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                lablemax5 = datas[fghh + 5];
                                lablemax6 = datas[fghh + 6];
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);
                            }
                        }
                    }
                    if (abedf == 8)
                    {
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Las Piedras" == datas[fghh])
                            {
                                lablemax = datas[fghh + 1];
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                lablemax2 = datas[fghh + 2];
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                lablemax3 = datas[fghh + 3];
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                lablemax4 = datas[fghh + 4];
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                lablemax5 = datas[fghh + 5];
                                lablemax6 = datas[fghh + 6];
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);
                            }
                        }
                    }

                    // Labels with accented letters, as in this block, follow the same
                    // exact-encoding rule as in row 0.
                    if (abedf == 9)
                    {
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Loíza" == datas[fghh])
                            {
                                lablemax = datas[fghh + 1];
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                lablemax2 = datas[fghh + 2];
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                lablemax3 = datas[fghh + 3];
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                lablemax4 = datas[fghh + 4];
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                lablemax5 = datas[fghh + 5];
                                lablemax6 = datas[fghh + 6];
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);
                            }
                        }
                    }
                    if (abedf == 10)
                    {
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Luquillo" == datas[fghh])
                            {
                                lablemax = datas[fghh + 1];
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                lablemax2 = datas[fghh + 2];
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                lablemax3 = datas[fghh + 3];
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                lablemax4 = datas[fghh + 4];
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                lablemax5 = datas[fghh + 5];
                                lablemax6 = datas[fghh + 6];
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);
                            }
                        }
                    }
                    if (abedf == 11)
                    {
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Manatí" == datas[fghh])
                            {
                                lablemax = datas[fghh + 1];
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                lablemax2 = datas[fghh + 2];
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                lablemax3 = datas[fghh + 3];
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                lablemax4 = datas[fghh + 4];
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                lablemax5 = datas[fghh + 5];
                                lablemax6 = datas[fghh + 6];
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);
                            }
                        }
                    }
                    if (abedf == 12)
                    {
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Maricao" == datas[fghh])
                            {
                                lablemax = datas[fghh + 1];
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                lablemax2 = datas[fghh + 2];
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                lablemax3 = datas[fghh + 3];
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                lablemax4 = datas[fghh + 4];
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                lablemax5 = datas[fghh + 5];
                                lablemax6 = datas[fghh + 6];
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);
                            }
                        }
                    }
                    if (abedf == 13)
                    {
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Maunabo" == datas[fghh])
                            {
                                lablemax = datas[fghh + 1];
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                lablemax2 = datas[fghh + 2];
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                lablemax3 = datas[fghh + 3];
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                lablemax4 = datas[fghh + 4];
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                lablemax5 = datas[fghh + 5];
                                lablemax6 = datas[fghh + 6];
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);
                            }
                        }
                    }
                    if (abedf == 14)
                    {
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Mayagüez" == datas[fghh])
                            {
                                lablemax = datas[fghh + 1];
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                lablemax2 = datas[fghh + 2];
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                lablemax3 = datas[fghh + 3];
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                lablemax4 = datas[fghh + 4];
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                lablemax5 = datas[fghh + 5];
                                lablemax6 = datas[fghh + 6];
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);
                            }
                        }
                    }
                    if (abedf == 15)
                    {
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Moca" == datas[fghh])
                            {
                                lablemax = datas[fghh + 1];
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                lablemax2 = datas[fghh + 2];
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                lablemax3 = datas[fghh + 3];
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                lablemax4 = datas[fghh + 4];
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                lablemax5 = datas[fghh + 5];
                                lablemax6 = datas[fghh + 6];
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);
                            }
                        }
                    }
                    if (abedf == 16)
                    {
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Morovis" == datas[fghh])
                            {
                                lablemax = datas[fghh + 1];
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                lablemax2 = datas[fghh + 2];
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                lablemax3 = datas[fghh + 3];
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                lablemax4 = datas[fghh + 4];
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                lablemax5 = datas[fghh + 5];
                                lablemax6 = datas[fghh + 6];
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);
                            }
                        }
                    }
                    if (abedf == 17)
                    {
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Naguabo" == datas[fghh])
                            {
                                lablemax = datas[fghh + 1];
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                lablemax2 = datas[fghh + 2];
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                lablemax3 = datas[fghh + 3];
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                lablemax4 = datas[fghh + 4];
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                lablemax5 = datas[fghh + 5];
                                lablemax6 = datas[fghh + 6];
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);
                            }
                        }
                    }
                    if (abedf == 18)
                    {
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Naranjito" == datas[fghh])
                            {
                                lablemax = datas[fghh + 1];
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                lablemax2 = datas[fghh + 2];
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                lablemax3 = datas[fghh + 3];
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                lablemax4 = datas[fghh + 4];
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                lablemax5 = datas[fghh + 5];
                                lablemax6 = datas[fghh + 6];
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);
                            }
                        }
                    }


                    if (abedf == 19)
                    {
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Orocovis" == datas[fghh])
                            {
                                lablemax = datas[fghh + 1];
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                lablemax2 = datas[fghh + 2];
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                lablemax3 = datas[fghh + 3];
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                lablemax4 = datas[fghh + 4];
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                lablemax5 = datas[fghh + 5];
                                lablemax6 = datas[fghh + 6];
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);
                            }
                        }
                    }
                    if (abedf == 20)
                    {
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Patillas" == datas[fghh])
                            {
                                lablemax = datas[fghh + 1];
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                lablemax2 = datas[fghh + 2];
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                lablemax3 = datas[fghh + 3];
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                lablemax4 = datas[fghh + 4];
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                lablemax5 = datas[fghh + 5];
                                lablemax6 = datas[fghh + 6];
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);
                            }
                        }
                    }

                    // Last single-label row. Index 22 is reserved for the totals, so adding
                    // another label row would mean moving the totals row and raising the loop
                    // bound of 23.
                    if (abedf == 21)
                    {
                        for (int fghh = 0; fghh < datas.Length; ++fghh)
                        {
                            if ("Peñuelas" == datas[fghh])
                            {
                                lablemax = datas[fghh + 1];
                                numerapico456[0] = numerapico456[0] + txt.tranformacadealong(datas[fghh + 1]);
                                lablemax2 = datas[fghh + 2];
                                numerapico456[1] = numerapico456[1] + txt.tranformacadealong(datas[fghh + 2]);
                                lablemax3 = datas[fghh + 3];
                                numerapico456[2] = numerapico456[2] + txt.tranformacadealong(datas[fghh + 3]);
                                lablemax4 = datas[fghh + 4];
                                numerapico456[3] = numerapico456[3] + txt.tranformacadealong(datas[fghh + 4]);
                                lablemax5 = datas[fghh + 5];
                                lablemax6 = datas[fghh + 6];
                                numerapico456[4] = numerapico456[4] + txt.tranformacadealong(datas[fghh + 6]);
                            }
                        }
                    }

                    // Row 22 prints the totals accumulated across rows 0 to 21, formatted the same
                    // way as row 0. Its fifth column also stays blank.
                    if (abedf == 22)
                    {
                        /// numero sinl cento
                        lablemax = txt.quitarcentabosSolamente(numerapico456[0].ToString());
                        lablemax2 = txt.quitarcentabosSolamente(numerapico456[1].ToString());
                        lablemax3 = txt.quitarcentabosSolamente(numerapico456[2].ToString());
                        lablemax4 = txt.quitarcentabosSolamente(numerapico456[3].ToString());
                        lablemax6 = txt.quitarcentabosSolamente(numerapico456[4].ToString());
                        /// numero sinl cento
                    }

                    // First column: nine boxes, right-aligned as in the header. Box k is drawn at
                    // w1 = start + (k - 1) * 12.81, so the ninth box sits 102.48 above the start.
                    // Longer strings lose their leading characters.
                    if (lablemax.Length > 8)
                        cb.ShowTextAligned(0, lablemax.Substring(lablemax.Length - 9, 1),
                                      h1, w1, 90);
                    // w1 advances even when a box is skipped, which is what pushes short strings
                    // into the rightmost boxes.
                    w1 += azrusti1;
                    if (lablemax.Length > 7)
                        cb.ShowTextAligned(0, lablemax.Substring(lablemax.Length - 8, 1),
                                      h1, w1, 90);
                    w1 += azrusti1;
                    if (lablemax.Length > 6)
                        cb.ShowTextAligned(0, lablemax.Substring(lablemax.Length - 7, 1),
                                      h1, w1, 90);
                    w1 += azrusti1;
                    if (lablemax.Length > 5)
                        cb.ShowTextAligned(0, lablemax.Substring(lablemax.Length - 6, 1),
                                      h1, w1, 90);
                    w1 += azrusti1;
                    if (lablemax.Length > 4)
                        cb.ShowTextAligned(0, lablemax.Substring(lablemax.Length - 5, 1),
                                      h1, w1, 90);

                    w1 += azrusti1;
                    if (lablemax.Length > 3)
                        cb.ShowTextAligned(0, lablemax.Substring(lablemax.Length - 4, 1),
                                      h1, w1, 90);
                    w1 += azrusti1;
                    if (lablemax.Length > 2)
                        cb.ShowTextAligned(0, lablemax.Substring(lablemax.Length - 3, 1),
                                      h1, w1, 90);
                    w1 += azrusti1;
                    if (lablemax.Length > 1)
                        cb.ShowTextAligned(0, lablemax.Substring(lablemax.Length - 2, 1),
                                      h1, w1, 90);
                    w1 += azrusti1;
                    // Last box of the first column; w1 now stands at start + 102.48.
                    if (lablemax.Length > 0)
                        cb.ShowTextAligned(0, lablemax.Substring(lablemax.Length - 1, 1),
                                      h1, w1, 90);




                    // Adding 130 and then taking back the eight steps just made leaves w1 at
                    // exactly start + 130. Column starts therefore stay fixed even if azrusti1
                    // changes.
                    w1 += 130;

                    w1 -= azrusti1 * 8;



                    // Second column: nine boxes starting at start + 130, filled right-aligned from
                    // lablemax2.
                    if (lablemax2.Length > 8)
                        cb.ShowTextAligned(0, lablemax2.Substring(lablemax2.Length - 9, 1),
                                      h1, w1, 90);
                    w1 += azrusti1;
                    if (lablemax2.Length > 7)
                        cb.ShowTextAligned(0, lablemax2.Substring(lablemax2.Length - 8, 1),
                                      h1, w1, 90);
                    w1 += azrusti1;
                    if (lablemax2.Length > 6)
                        cb.ShowTextAligned(0, lablemax2.Substring(lablemax2.Length - 7, 1),
                                      h1, w1, 90);
                    w1 += azrusti1;
                    if (lablemax2.Length > 5)
                        cb.ShowTextAligned(0, lablemax2.Substring(lablemax2.Length - 6, 1),
                                      h1, w1, 90);
                    w1 += azrusti1;
                    if (lablemax2.Length > 4)
                        cb.ShowTextAligned(0, lablemax2.Substring(lablemax2.Length - 5, 1),
                                      h1, w1, 90);

                    w1 += azrusti1;
                    if (lablemax2.Length > 3)
                        cb.ShowTextAligned(0, lablemax2.Substring(lablemax2.Length - 4, 1),
                                      h1, w1, 90);
                    w1 += azrusti1;
                    if (lablemax2.Length > 2)
                        cb.ShowTextAligned(0, lablemax2.Substring(lablemax2.Length - 3, 1),
                                      h1, w1, 90);
                    w1 += azrusti1;
                    if (lablemax2.Length > 1)
                        cb.ShowTextAligned(0, lablemax2.Substring(lablemax2.Length - 2, 1),
                                      h1, w1, 90);
                    w1 += azrusti1;
                    if (lablemax2.Length > 0)
                        cb.ShowTextAligned(0, lablemax2.Substring(lablemax2.Length - 1, 1),
                                      h1, w1, 90);


                    // The same reset puts the third column at start + 260.
                    w1 += 130;

                    w1 -= azrusti1 * 8;



                    // The third column has only five boxes, so only the last five characters of
                    // lablemax3 are shown.
                    if (lablemax3.Length > 4)
                        cb.ShowTextAligned(0, lablemax3.Substring(lablemax3.Length - 5, 1),
                                      h1, w1, 90);
                    w1 += azrusti1;
                    if (lablemax3.Length > 3)
                        cb.ShowTextAligned(0, lablemax3.Substring(lablemax3.Length - 4, 1),
                                      h1, w1, 90);
                    w1 += azrusti1;
                    if (lablemax3.Length > 2)
                        cb.ShowTextAligned(0, lablemax3.Substring(lablemax3.Length - 3, 1),
                                      h1, w1, 90);
                    w1 += azrusti1;
                    if (lablemax3.Length > 1)
                        cb.ShowTextAligned(0, lablemax3.Substring(lablemax3.Length - 2, 1),
                                      h1, w1, 90);
                    w1 += azrusti1;
                    if (lablemax3.Length > 0)
                        cb.ShowTextAligned(0, lablemax3.Substring(lablemax3.Length - 1, 1),
                                      h1, w1, 90);
                    // 78.5 minus the four steps just taken puts the fourth column at start +
                    // 338.5.
                    w1 += 78.5f;

                    w1 -= azrusti1 * 4;
                    // Fourth column: nine boxes starting at start + 338.5, filled from lablemax4.
                    if (lablemax4.Length > 8)
                        cb.ShowTextAligned(0, lablemax4.Substring(lablemax4.Length - 9, 1),
                                      h1, w1, 90);
                    w1 += azrusti1;
                    if (lablemax4.Length > 7)
                        cb.ShowTextAligned(0, lablemax4.Substring(lablemax4.Length - 8, 1),
                                      h1, w1, 90);
                    w1 += azrusti1;
                    if (lablemax4.Length > 6)
                        cb.ShowTextAligned(0, lablemax4.Substring(lablemax4.Length - 7, 1),
                                      h1, w1, 90);
                    w1 += azrusti1;
                    if (lablemax4.Length > 5)
                        cb.ShowTextAligned(0, lablemax4.Substring(lablemax4.Length - 6, 1),
                                      h1, w1, 90);
                    w1 += azrusti1;
                    if (lablemax4.Length > 4)
                        cb.ShowTextAligned(0, lablemax4.Substring(lablemax4.Length - 5, 1),
                                      h1, w1, 90);

                    w1 += azrusti1;
                    if (lablemax4.Length > 3)
                        cb.ShowTextAligned(0, lablemax4.Substring(lablemax4.Length - 4, 1),
                                      h1, w1, 90);
                    w1 += azrusti1;
                    if (lablemax4.Length > 2)
                        cb.ShowTextAligned(0, lablemax4.Substring(lablemax4.Length - 3, 1),
                                      h1, w1, 90);
                    w1 += azrusti1;
                    if (lablemax4.Length > 1)
                        cb.ShowTextAligned(0, lablemax4.Substring(lablemax4.Length - 2, 1),
                                      h1, w1, 90);
                    w1 += azrusti1;
                    if (lablemax4.Length > 0)
                        cb.ShowTextAligned(0, lablemax4.Substring(lablemax4.Length - 1, 1),
                                      h1, w1, 90);

                    // 129 minus eight steps puts the fifth column at start + 467.5, so this gap is
                    // one point shorter than the 130 used between the first columns.
                    w1 += 129;

                    w1 -= azrusti1 * 8;


                    // Fifth column: three boxes showing the last three characters of lablemax5;
                    // rows 0 and 22 leave it blank.
                    if (lablemax5.Length > 2)
                        cb.ShowTextAligned(0, lablemax5.Substring(lablemax5.Length - 3, 1),
                                      h1, w1, 90);
                    w1 += azrusti1;
                    if (lablemax5.Length > 1)
                        cb.ShowTextAligned(0, lablemax5.Substring(lablemax5.Length - 2, 1),
                                      h1, w1, 90);
                    w1 += azrusti1;
                    if (lablemax5.Length > 0)
                        cb.ShowTextAligned(0, lablemax5.Substring(lablemax5.Length - 1, 1),
                                      h1, w1, 90);
                    // 40.5 minus two steps puts the sixth column at start + 508.
                    w1 += 40.5f;

                    w1 -= azrusti1 * 2;

                    // The sixth column has ten boxes, so up to ten characters of lablemax6 are
                    // shown, right-aligned.
                    if (lablemax6.Length > 9)
                        cb.ShowTextAligned(0, lablemax6.Substring(lablemax6.Length - 10, 1),
                                      h1, w1, 90);
                    w1 += azrusti1;
                    if (lablemax6.Length > 8)
                        cb.ShowTextAligned(0, lablemax6.Substring(lablemax6.Length - 9, 1),
                                      h1, w1, 90);
                    w1 += azrusti1;
                    if (lablemax6.Length > 7)
                        cb.ShowTextAligned(0, lablemax6.Substring(lablemax6.Length - 8, 1),
                                      h1, w1, 90);
                    w1 += azrusti1;
                    if (lablemax6.Length > 6)
                        cb.ShowTextAligned(0, lablemax6.Substring(lablemax6.Length - 7, 1),
                                      h1, w1, 90);
                    w1 += azrusti1;
                    if (lablemax6.Length > 5)
                        cb.ShowTextAligned(0, lablemax6.Substring(lablemax6.Length - 6, 1),
                                      h1, w1, 90);
                    w1 += azrusti1;
                    if (lablemax6.Length > 4)
                        cb.ShowTextAligned(0, lablemax6.Substring(lablemax6.Length - 5, 1),
                                      h1, w1, 90);
                    w1 += azrusti1;
                    if (lablemax6.Length > 3)
                        cb.ShowTextAligned(0, lablemax6.Substring(lablemax6.Length - 4, 1),
                                      h1, w1, 90);
                    w1 += azrusti1;
                    if (lablemax6.Length > 2)
                        cb.ShowTextAligned(0, lablemax6.Substring(lablemax6.Length - 3, 1),
                                      h1, w1, 90);
                    // An extra 5 points before the ninth box sets the last two characters apart.
                    // Offsets from start + 508 run 0 to 89.67 in steps of 12.81 for boxes 1 to 8,
                    // then 107.48 and 120.29.
                    w1 += azrusti1 + 5f;
                    if (lablemax6.Length > 1)
                        cb.ShowTextAligned(0, lablemax6.Substring(lablemax6.Length - 2, 1),
                                      h1, w1, 90);
                    w1 += azrusti1;
                    if (lablemax6.Length > 0)
                        cb.ShowTextAligned(0, lablemax6.Substring(lablemax6.Length - 1, 1),
                                      h1, w1, 90);

                    // Next row: x grows by 12.81 + 7 = 19.81 points, so row 22 lies 22 * 19.81 =
                    // 435.82 points past the first row at h - 493.5.
                    h1 += azrusti1 + 7;
                }
                // The company line uses 6 pt and is still drawn inside the open text object.
                cb.SetFontAndSize(arial1, 6);
                // Alignment 2 is right-aligned, so the company text is anchored by its end at x =
                // h - 30, y = w - 400.
                cb.ShowTextAligned(2, txt.Company, h - 30, w - 400, 90);
                // Closes the text object opened before the header; all the rotated text above
                // belongs to it.
                cb.EndText();

                // Student mode draws its notice, and by setting the flag it also keeps the VOID
                // stamp below from being drawn.
                if (Vercionestudiantyl)
                {
                    // datasalidasyactivado is a class field. This method sets it to true here and
                    // does not clear it, so the value carries over to later calls on the same
                    // instance.
                    datasalidasyactivado = true;
                    // Courier at 17 pt, drawn in a text object of its own.
                    cb.SetFontAndSize(courier, 17);
                    cb.BeginText();
                    // Two right-aligned lines share y = w - 52: this one is anchored at x = h -
                    // 420 and the next at h - 220. Each line holds the phrase twice with a run of
                    // spaces between.
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL" +
                                 "                      " +
                                 "LICENCIA ESTUDIANTIL", h - 420, w - 52, 90);

                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL" +
                                 "                      " +
                                 "LICENCIA ESTUDIANTIL", h - 220, w - 52, 90);
                    cb.EndText();
                }

                // When datasalidasyactivado is false at this point, a large VOID is drawn over
                // everything else on the page.
                if (!datasalidasyactivado)
                {
                    // 170 pt in the embedded font, right-aligned at x = h - 20, y = w - 352.
                    // Because it is drawn last, it lies above the template and all figures.
                    cb.SetFontAndSize(arial1, 170);
                    cb.BeginText();
                    cb.ShowTextAligned(2, "VOID", h - 20, w - 352, 90);
                    cb.EndText();

                }


                // Closing the document writes the page and finishes the PDF; true is returned only
                // if this step succeeds.
                document.Close();
                return true;

            }
            catch (Exception pe)
            {
                // Every failure lands here: a missing resource or font, arrays that are too short,
                // a null entry, or a read past the end of datas.
                Cautom trampa = new Cautom();

                // The message goes to Cautom.trampa with code 1 and a fixed prefix; the exception
                // is not rethrown.
                trampa.trampa(1, ".errror " + pe.Message);
                // Closes the output stream if it was created; the file stays on disk with whatever
                // was written before the failure.
                if (salida != null) salida.Close();
                // false tells the caller that no finished PDF was produced.
                return false;
            }
        }



    }
}
