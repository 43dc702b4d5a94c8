/*
 * Fills a fixed PDF form with per-municipality figures. An embedded template page is copied as the
 * background of a new file at Direcion_Generar_pdf + "AnejoCrimM4.pdf", and text is drawn over it
 * at hard-coded coordinates, rotated 90 degrees. The method strips \ / - . and , from both input
 * arrays, prints one heding entry into nine boxes, then walks 23 rows: row 0 totals a group of
 * municipalities, rows 1 to 21 print one municipality each, and row 22 prints the running totals
 * kept in the shared sumas array. Class state steers the output: TipoPlanilla picks the heding
 * entries, while Vercionestudiantyl and datasalidasyactivado decide between a banner and a large
 * VOID mark. Any exception is logged through Cautom.trampa and the method returns false.
 */
using System;
using iTextSharp.text;
using iTextSharp.text.pdf;
using automlib;
using System.IO;
using System.Windows.Forms;

using System.Reflection;

namespace GarveMex
{
    public partial class ClassCrimpdf
    {
      


        /// <summary>
        /// Returns true once the PDF has been closed, and false if anything in the try block
        /// throws. datas is read as a flat list in which a municipality name is followed by six
        /// value entries at name+1 through name+6. heding needs index 37 when TipoPlanilla is 2,
        /// index 29 when it is 1, and index 28 or 10 for the nine-box field. Both arrays are
        /// changed in place by the cleaning loops, so the caller sees the stripped strings after
        /// the call returns.
        /// </summary>
        public Boolean FomaCrimMunisipios4(string[] datas, string[] heding, int tIp)
        {
            // Declared outside the try so the catch block can still reach it. It stays null until
            // the output file is actually opened, which is why the catch checks for null before
            // closing it.
            FileStream salida = null;
            try
            {
                //limpia data
                for (int p = 0; p < datas.Length; p++)
                {
                    
                    // Each element is replaced inside the caller's own array, not in a copy,
                    // because arrays are passed by reference. For example "1,234.56" becomes
                    // "123456" and "a/b-c" becomes "abc". Spaces are kept, so multi-word names
                    // such as "San Juan" still match the literals used later. A null element
                    // throws here, and the catch turns that into a false result.
                    datas[p] = datas[p].Replace("\\", "");
                    datas[p] = datas[p].Replace("/", "");
                    datas[p] = datas[p].Replace("-", "");
                    datas[p] = datas[p].Replace(".", "");
                    datas[p] = datas[p].Replace(",", "");
                }

                // The same five characters are removed from the heading entries. A value such as
                // "12-34/56" becomes "123456", so its characters line up with the single-character
                // boxes drawn later without separators taking up a box.
                for (int p = 0; p < heding.Length; p++)
                {
                    heding[p] = heding[p].Replace("\\", "");
                    heding[p] = heding[p].Replace("/", "");
                    heding[p] = heding[p].Replace("-", "");
                    heding[p] = heding[p].Replace(".", "");
                    heding[p] = heding[p].Replace(",", "");
                }

                // The template PDF is compiled into the running assembly as a manifest resource,
                // so no file path on disk is needed to find it.
                Assembly asem = System.Reflection.Assembly.GetExecutingAssembly();

                // Manifest resource names are namespace-qualified and case-sensitive. This string
                // has to match the embedded file's full resource name exactly.
                String path = "GarveMex.crim.38316D.PDF";

                // GetManifestResourceStream returns null when no resource has this name, so a
                // misspelled path shows up as a failure in the reader below and ends in the catch
                // block.
                Stream stream1 = asem.GetManifestResourceStream(path);

                // The reader is used only to measure page 1 and to import it as the background; no
                // other page of the template is used.
                PdfReader r = new PdfReader(stream1);
                int i = r.NumberOfPages;
                // The size of page 1 sets both the size of the new document and every coordinate
                // below. Each position is written as the page width or height minus a fixed
                // offset. For a page 612 wide, for example, the table's first row would sit at x =
                // 612 − 496.5 + 3 = 118.5.
                Rectangle s = r.GetPageSize(1);
                float pagewidthLara = s.Width;
                float pageheightLara = s.Height;
                // LocROlocV holds the page width and LocROlocH the page height. They are never
                // changed afterwards, so they act as the fixed reference edges for all offsets.
                float LocROlocV = pagewidthLara;
                float LocROlocH = pageheightLara;

                // This helper instance is used for number conversion (tranformacadealong), for
                // formatting totals (quitarcentabosSolamente) and for the Company text printed
                // near the end.
                Cautom autom = new Cautom();

                // loca and locb are the moving cursor for the 23-row table: loca moves from row to
                // row, and locb moves along a row through its boxes.
                float loca = LocROlocV;
                float locb = LocROlocH;

                // loca1 and locb1 are a separate cursor used only for the nine-box heading field.
                // spacelinea starts at 17 and is later reduced to 14.4 for that field and then to
                // 12.9 for the table, so the table boxes sit closer together.
                float locb1 = LocROlocH;
                float loca1 = LocROlocV;
                float spacelinea = 17F;


                // pdf_generado is class state holding the output path. It is overwritten on each
                // call, so after the call it names the file this method just wrote.
                pdf_generado = Direcion_Generar_pdf + "AnejoCrimM4.pdf";

                // The new page has the same size as the template page, so the imported page lines
                // up exactly. The 50-unit margins do not affect drawing through DirectContent,
                // which uses absolute coordinates.
                Document documentLara =
                    new Document(s,
                                 50.0F,
                                 50.0F,
                                 50.0F,
                                 50.0F);
               
                // FileMode.Create replaces any existing file at that path. The assignment to
                // salida inside the argument list records the stream the moment it opens, so the
                // catch block can close it even if a later step fails.
                PdfWriter writerLara =
                    PdfWriter.GetInstance(documentLara,
                                          salida = new FileStream(pdf_generado,
                                                         FileMode.Create));

       
                // The document must be opened before its direct content can be drawn on.
                documentLara.Open();
             

                /* step 4: creamos un content Byte para escribir en el */
                PdfContentByte cb = writerLara.DirectContent;

                /* step 5: se agrega lo que necesitamo */
                documentLara.NewPage();


                // Page 1 of the embedded template is wrapped as a reusable form object belonging
                // to this writer.
                PdfImportedPage hojaPage =
                 writerLara.GetImportedPage(r, 1);

                // Drawing the form at the origin with no scaling puts the template exactly under
                // the page. This happens before any text is drawn, so all the text lands on top of
                // the form.
                cb.AddTemplate(hojaPage, 0, 0);


                // The Arial font is loaded with Cp1252 encoding and embedded (third argument
                // true). Accented characters in the data, such as í or ñ, can show up only if the
                // font covers them.
                BaseFont bfLara =
                    BaseFont.CreateFont("TributaLib.TributaLib.text.pdf.fonts.ARIAL.ttf",
                                "Cp1252", true);

                // Courier is one of the standard PDF fonts and is not embedded (false). It is used
                // only for the banner text further down.
                BaseFont r3 = BaseFont.CreateFont("Courier", "Cp1250", false);
              
                // Setting the font before BeginText is allowed because font selection belongs to
                // the graphics state; 9 points applies to the heading line only.
                cb.SetFontAndSize(bfLara, 9);
               
                // Slots 0 to 4 collect totals for the first five printed columns (s1, s2, s3,
                // multa and the last column). They are never reset inside the row loop, so they
                // keep growing from row 0 to row 21, and row 22 prints the overall sum.
                long[] sumas = new long[6];


                // These are the table's starting offsets, adjusted again by +3 and −34 just before
                // the rows begin.
                loca = LocROlocV - 496.5F;
                locb = LocROlocH - 632F;

                // A single text object covers the heading, the nine-box field, all 23 rows and the
                // Company line; it is closed only at EndText after the loop.
                cb.BeginText();

                // For TipoPlanilla 2 a single heading entry is printed. Alignment 0 is
                // left-aligned and a rotation of 90 degrees makes the text run upward from the
                // point (width − 600, height − 650). heding must have at least 38 entries here, or
                // the index throws.
                if (TipoPlanilla == 2)
                {
                    cb.ShowTextAligned(0, heding[37], LocROlocV - 600F, LocROlocH - 650, 90F);
                }

                //MET DE TANQUE
                if (TipoPlanilla == 1)
                {
                    // For TipoPlanilla 1, four heading entries are joined in the order 24, 23, 22,
                    // 29 with two spaces between them, at the same position as the type 2 line. If
                    // TipoPlanilla is neither 1 nor 2, no heading line is printed at all.
                    cb.ShowTextAligned(0, heding[24 ] + "  " + heding[23 ] + "  " + heding[22 ] + "  " +heding[29 ] , LocROlocV - 600F, LocROlocH - 650, 90F);
                }
              

                // The nine-box field uses 13 points, and the spacing drops from 17 to 14.4 so each
                // character gets a 14.4-unit box.
                cb.SetFontAndSize(bfLara, 13);
                spacelinea -= 2.6F;
               

                // adj picks which heading entry fills the nine-box field: 28 by default and for
                // TipoPlanilla 1, 10 for TipoPlanilla 2.
                int adj = 28;
                if (TipoPlanilla == 1)
                {
                    adj = 28;
                }
                else if (TipoPlanilla == 2)
                {
                    adj = 10;
                }

                // The first of the nine boxes sits at (width − 547.5, height − 215); the following
                // boxes move up the page because the text is rotated.
                loca1 = LocROlocV - 547.5F;
                locb1 = LocROlocH - 215F;
              
                // The field is filled right-aligned, one character per box, taking the last nine
                // characters. With "12345" (length 5), the tests for lengths above 8, 7, 6 and 5
                // fail, so boxes 1 to 4 stay empty and boxes 5 to 9 get 1 to 5. Characters beyond
                // the last nine are never printed.
                if (heding[adj].Length > 8)
                {
                    cb.ShowTextAligned(0, heding[adj].Substring(heding[adj].Length - 9, 1), loca1, locb1, 90F);
                }
                // Each normal step moves one box (14.4 units) along the field.
                locb1 += spacelinea;
                if (heding[adj].Length > 7)
                {
                    cb.ShowTextAligned(0, heding[adj].Substring(heding[adj].Length - 8, 1), loca1, locb1, 90F);
                }
                locb1 += spacelinea;
                if (heding[adj].Length > 6)
                {
                    cb.ShowTextAligned(0, heding[adj].Substring(heding[adj].Length - 7, 1), loca1, locb1, 90F);
                }
                // A double step leaves an empty box-width gap, so the nine characters are printed
                // in groups of 3, 2 and 4.
                locb1 += spacelinea * 2F;
                if (heding[adj].Length > 5)
                {
                    cb.ShowTextAligned(0, heding[adj].Substring(heding[adj].Length - 6, 1), loca1, locb1, 90F);
                }
                locb1 += spacelinea;
                if (heding[adj].Length > 4)
                {
                    cb.ShowTextAligned(0, heding[adj].Substring(heding[adj].Length - 5, 1), loca1, locb1, 90F);
                }
                // This second double step closes the middle group of two. In total there are ten
                // steps of 14.4 from the first box, so the ninth box sits at height − 215 + 144 =
                // height − 71.
                locb1 += spacelinea * 2F;
                if (heding[adj].Length > 3)
                {
                    cb.ShowTextAligned(0, heding[adj].Substring(heding[adj].Length - 4, 1), loca1, locb1, 90F);
                }
                locb1 += spacelinea;
                if (heding[adj].Length > 2)
                {
                    cb.ShowTextAligned(0, heding[adj].Substring(heding[adj].Length - 3, 1), loca1, locb1, 90F);
                }
                locb1 += spacelinea;
                if (heding[adj].Length > 1)
                {
                    cb.ShowTextAligned(0, heding[adj].Substring(heding[adj].Length - 2, 1), loca1, locb1, 90F);
                }
                locb1 += spacelinea;
                if (heding[adj].Length > 0)
                {
                    // The last character of the entry always lands in the ninth box whenever the
                    // entry is not empty; an empty entry leaves all nine boxes blank.
                    cb.ShowTextAligned(0, heding[adj].Substring(heding[adj].Length - 1, 1), loca1, locb1, 90F);
                }


                // Table text uses 11 points, and spacing becomes 14.4 − 1.5 = 12.9 units per box
                // for every field in every row.
                cb.SetFontAndSize(bfLara, 11);
                spacelinea -= 1.5f;

                // Final starting point of row 0: locb = height − 666 for the first box, and loca =
                // width − 493.5 across.
                locb -= 34F;
                loca += 3F;


                // colin keeps the y of each row's first box so that locb can be reset for every
                // row; only loca changes between rows.
                float colin = locb;
                // 23 passes, one printed row each. Each pass fills six strings and then draws them
                // in six fields at fixed offsets from colin, and the row ends by moving loca on to
                // the next row.
                for (int cpp = 0; cpp < 23; cpp++)
                {
                    // The strings are reset on every pass. A municipality missing from datas
                    // leaves its fields as "" and so draws nothing, but its row position is still
                    // used.
                    string s1 = "";
                    string s2 = "";
                    string s3 = "";
                    string multa = "";

                    // This value is drawn in the last, ten-box field, and its numeric value goes
                    // into sumas[4].
                    string Manual_Suspension_Licencia_Residen = "";
                    // This value is drawn in the three-box field. It is only filled on rows 1 to
                    // 21 and is never added into sumas, so rows 0 and 22 leave that field blank.
                    string p3740021a = "";


                    // Without this reset each row would keep moving along from where the previous
                    // row's last field ended.
                    locb = colin;

                    // Row 0 prints no single municipality; it adds every listed name from Adjuntas
                    // through Peñuelas into sumas and prints those sums.
                    if (cpp == 0)
                    {
                        //Adjuntas
                        //sumar
                        for (int w = 0; w < datas.Length; w++)
                        {
                            // String == compares exactly, character by character and
                            // case-sensitive. Every entry in datas is tested, so a name that
                            // appears twice is added twice. A match at index w reads w+1 through
                            // w+6, so a name within the last six entries throws
                            // IndexOutOfRangeException, which the catch turns into false.
                            if ("Adjuntas" == (datas[w]))
                            {
                                // Each of the first four following entries is converted by
                                // autom.tranformacadealong and added to its own slot: w+1 into
                                // sumas[0] and so on through w+4 into sumas[3].
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                // The entry at w+5 is skipped and w+6 goes into sumas[4]. The
                                // fifth value therefore never takes part in any total; for
                                // "Adjuntas" at index 14, entries 15 to 18 and 20 are summed and
                                // entry 19 is not.
                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Aguada" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Aguadilla" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            // Two-word names match only with their single space intact; the
                            // cleaning loops leave spaces alone, so "Aguas Buenas" in the input
                            // still matches after cleaning.
                            if ("Aguas Buenas" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Aibonito" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            // Accented literals such as "Añasco" match only the same characters in
                            // the same Unicode form. An input of "Anasco", or an ñ stored as n
                            // plus a combining tilde, adds nothing to the totals.
                            if ("Añasco" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Arecibo" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Arroyo" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Barceloneta" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Barranquitas" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            // "Bayamón" includes the accented ó, so unaccented input is skipped
                            // without any error and simply lowers the row 0 totals.
                            if ("Bayamón" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Cabo Rojo" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Caguas" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Camuy" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            // This literal is written without a tilde, so input has to use this
                            // exact spelling for its values to be counted.
                            if ("Canovanas" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Carolina" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            // Like every block in row 0, this one only adds into sumas. The
                            // printed strings for the row are assigned from the totals once all
                            // the group names have been scanned.
                            if ("Cataño" == (datas[w]))
                            {
                                s1 = datas[w + 1];
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Cayey" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Ceiba" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Ciales" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Cidra" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Coamo" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Comerío" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Corozal" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Culebra" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Dorado" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Fajardo" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Florida" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Guánica" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Guayama" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Guayanilla" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Guaynabo" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Gurabo" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Hatillo" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Hormigueros" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Humacao" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Isabela" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Jayuya" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Juana Díaz" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Juncos" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Lajas" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Lares" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Las Marías" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Las Piedras" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Loíza" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Luquillo" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Manatí" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Maricao" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Maunabo" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Mayagüez" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Moca" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Morovis" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Naguabo" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Naranjito" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Orocovis" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Patillas" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Peñuelas" == (datas[w]))
                            {
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                        // Because sumas starts at zero and row 0 is the first pass, these totals
                        // are exactly the sum of the group above. Each long is turned into text by
                        // autom.quitarcentabosSolamente before it is printed.
                        s1 = autom.quitarcentabosSolamente(sumas[0].ToString());
                        s2 = autom.quitarcentabosSolamente(sumas[1].ToString());
                        s3 = autom.quitarcentabosSolamente(sumas[2].ToString());
                        multa = autom.quitarcentabosSolamente(sumas[3].ToString());


                        // p3740021a is not assigned here, so the three-box field on row 0 stays
                        // empty.
                        Manual_Suspension_Licencia_Residen = autom.quitarcentabosSolamente(sumas[4].ToString());


                    }

                    // Rows 1 to 21 each print one municipality. The strings come directly from the
                    // cleaned datas entries, not through quitarcentabosSolamente as on rows 0 and
                    // 22, while the converted numbers still go into sumas for row 22.
                    if (cpp == 1)
                    {
                        //Ponce
                        for (int w = 0; w < datas.Length; w++)
                        {
                            // If "Ponce" appears more than once, the printed strings come from the
                            // last match, but every match is added into sumas.
                            if ("Ponce" == (datas[w]))
                            {
                                // The cleaned text is printed as it is, so "1,234.56" in the input
                                // prints as 123456 across the right-most boxes.
                                s1 = datas[w + 1];
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                s2 = datas[w + 2];
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                s3 = datas[w + 3];
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                multa = datas[w + 4];
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                // This entry is printed on the row but has no total, because no
                                // sumas slot receives it.
                                p3740021a = datas[w  + 5];

                                Manual_Suspension_Licencia_Residen = datas[w +6];

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                    }


                    if (cpp == 2)
                    {
                        //Quebradillas
                        for (int w = 0; w < datas.Length; w++)
                        {
                            // Same pattern as Ponce: six printed strings from w+1 through w+6 and
                            // five sums, with w+5 left out of the sums.
                            if ("Quebradillas" == (datas[w]))
                            {
                                s1 = datas[w + 1];
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                s2 = datas[w + 2];
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                s3 = datas[w + 3];
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                multa = datas[w + 4];
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                p3740021a = datas[w + 5];

                                Manual_Suspension_Licencia_Residen = datas[w + 6];

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                    }
                    if (cpp == 3)
                    {

                        //Rincón
                        for (int w = 0; w < datas.Length; w++)
                        {
                            // Like every accented literal here, "Rincón" must match the input
                            // character for character.
                            if ("Rincón" == (datas[w]))
                            {
                                s1 = datas[w + 1];
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                s2 = datas[w + 2];
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                s3 = datas[w + 3];
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                multa = datas[w + 4];
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                p3740021a = datas[w + 5];

                                Manual_Suspension_Licencia_Residen = datas[w + 6];

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                    }



                    if (cpp == 4)
                    {
                        //Río Grande
                        for (int w = 0; w < datas.Length; w++)
                        {
                            // "Río Grande" needs both the accented í and the single space to
                            // match.
                            if ("Río Grande" == (datas[w]))
                            {
                                s1 = datas[w + 1];
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                s2 = datas[w + 2];
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                s3 = datas[w + 3];
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                multa = datas[w + 4];
                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                p3740021a = datas[w + 5];

                                Manual_Suspension_Licencia_Residen = datas[w + 6];

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }

                    }

                    if (cpp == 5)
                    {
                        //Sabana Grande
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Sabana Grande" == (datas[w]))
                            {
                                s1 = datas[w + 1];
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                s2 = datas[w + 2];
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                s3 = datas[w + 3];
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                              
                                multa = datas[w + 4];

                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                p3740021a = datas[w + 5];

                                Manual_Suspension_Licencia_Residen = datas[w + 6];

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                    }

                    if (cpp == 6)
                    {
                        //        Salinas
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Salinas" == (datas[w]))
                            {
                                s1 = datas[w + 1];
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                s2 = datas[w + 2];
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                s3 = datas[w + 3];
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);

                                multa = datas[w + 4];

                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                p3740021a = datas[w + 5];

                                Manual_Suspension_Licencia_Residen = datas[w + 6];

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                    }


                    if (cpp == 7)
                    {
                        //San Germán
                        for (int w = 0; w < datas.Length; w++)
                        {
                            // "San Germán" must be written with the accent in datas; otherwise row
                            // 7 prints blank and its values are left out of the row 22 totals.
                            if ("San Germán" == (datas[w]))
                            {
                                s1 = datas[w + 1];
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                s2 = datas[w + 2];
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                s3 = datas[w + 3];
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);

                                multa = datas[w + 4];

                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                p3740021a = datas[w + 5];

                                Manual_Suspension_Licencia_Residen = datas[w + 6];

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                    }
                    if (cpp == 8)
                    {
                        //San Juan
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("San Juan" == (datas[w]))
                            {
                                s1 = datas[w + 1];
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                s2 = datas[w + 2];
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                s3 = datas[w + 3];
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);

                                multa = datas[w + 4];

                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                p3740021a = datas[w + 5];

                                Manual_Suspension_Licencia_Residen = datas[w + 6];

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                    }


                    if (cpp == 9)
                    {
                        //San Lorenzo
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("San Lorenzo" == (datas[w]))
                            {
                                s1 = datas[w + 1];
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                s2 = datas[w + 2];
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                s3 = datas[w + 3];
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                multa = datas[w + 4];

                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                p3740021a = datas[w + 5];

                                Manual_Suspension_Licencia_Residen = datas[w + 6];

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                    }


                    if (cpp == 10)
                    {
                        //San Sebastian
                        for (int w = 0; w < datas.Length; w++)
                        {
                            // The literal includes the accent on á, so the input must include it
                            // too for row 10 to print.
                            if ("San Sebastián" == (datas[w]))
                            {
                                s1 = datas[w + 1];
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                s2 = datas[w + 2];
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                s3 = datas[w + 3];
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);

                                multa = datas[w + 4];

                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                p3740021a = datas[w + 5];

                                Manual_Suspension_Licencia_Residen = datas[w + 6];

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                    }
                    if (cpp == 11)
                    {
                        //Santa Issabel
                        for (int w = 0; w < datas.Length; w++)
                        {
                            // The literal is "Santa Isabel" with a single s; that is the spelling
                            // the input must use.
                            if ("Santa Isabel" == (datas[w]))
                            {
                                s1 = datas[w + 1];
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                s2 = datas[w + 2];
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                s3 = datas[w + 3];
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);

                                multa = datas[w + 4];

                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                p3740021a = datas[w + 5];

                                Manual_Suspension_Licencia_Residen = datas[w + 6];

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                    }



                    if (cpp == 12)
                    {
                        //Toa Alta
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Toa Alta" == (datas[w]))
                            {
                                s1 = datas[w + 1];
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                s2 = datas[w + 2];
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                s3 = datas[w + 3];
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);

                                multa = datas[w + 4];

                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                p3740021a = datas[w + 5];

                                Manual_Suspension_Licencia_Residen = datas[w + 6];

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                    }


                    if (cpp == 13)
                    {
                        //Toa Baja
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Toa Baja" == (datas[w]))
                            {
                                s1 = datas[w + 1];
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                s2 = datas[w + 2];
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                s3 = datas[w + 3];
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);

                                multa = datas[w + 4];

                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                p3740021a = datas[w + 5];

                                Manual_Suspension_Licencia_Residen = datas[w + 6];

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                    }

                    if (cpp == 14)
                    {
                        //Trujillo Alto
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Trujillo Alto" == (datas[w]))
                            {
                                s1 = datas[w + 1];
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                s2 = datas[w + 2];
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                s3 = datas[w + 3];
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                multa = datas[w + 4];

                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                p3740021a = datas[w + 5];

                                Manual_Suspension_Licencia_Residen = datas[w + 6];

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                    }



                    if (cpp == 15)
                    {
                        //Utuado
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Utuado" == (datas[w]))
                            {
                                s1 = datas[w + 1];
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                s2 = datas[w + 2];
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                s3 = datas[w + 3];
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                multa = datas[w + 4];

                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                p3740021a = datas[w + 5];

                                Manual_Suspension_Licencia_Residen = datas[w + 6];

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                    }



                    if (cpp == 16)
                    {
                        //Vega Alta
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Vega Alta" == (datas[w]))
                            {
                                s1 = datas[w + 1];
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                s2 = datas[w + 2];
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                s3 = datas[w + 3];
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                multa = datas[w + 4];

                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                p3740021a = datas[w + 5];

                                Manual_Suspension_Licencia_Residen = datas[w + 6];

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                    }


                    if (cpp == 17)
                    {
                        //Vega Baja
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Vega Baja" == (datas[w]))
                            {
                                s1 = datas[w + 1];
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                s2 = datas[w + 2];
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                s3 = datas[w + 3];
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                multa = datas[w + 4];

                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                p3740021a = datas[w + 5];

                                Manual_Suspension_Licencia_Residen = datas[w + 6];

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                    }



                    if (cpp == 18)
                    {
                        //Vieques
                        for (int w = 0; w < datas.Length; w++)
                        {
                            // Vieques fills row 18. Because the rows are drawn in cpp order, the
                            // order of these blocks fixes which printed row each municipality
                            // lands on.
                            if ("Vieques" == (datas[w]))
                            {
                                s1 = datas[w + 1];
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                s2 = datas[w + 2];
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                s3 = datas[w + 3];
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);

                                multa = datas[w + 4];

                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                p3740021a = datas[w + 5];

                                Manual_Suspension_Licencia_Residen = datas[w + 6];

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                    }


                    if (cpp == 19)
                    {
                        //Villalba
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Villalba" == (datas[w]))
                            {
                                s1 = datas[w + 1];
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                s2 = datas[w + 2];
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                s3 = datas[w + 3];
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                multa = datas[w + 4];

                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                p3740021a = datas[w + 5];

                                Manual_Suspension_Licencia_Residen = datas[w + 6];

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                    }


                    if (cpp == 20)
                    {
                        //Yabucoa
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Yabucoa" == (datas[w]))
                            {
                                s1 = datas[w + 1];
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                s2 = datas[w + 2];
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                s3 = datas[w + 3];
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                multa = datas[w + 4];

                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                p3740021a = datas[w + 5];

                                Manual_Suspension_Licencia_Residen = datas[w + 6];

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                    }
                    if (cpp == 21)
                    {
                        //Yauco
                        for (int w = 0; w < datas.Length; w++)
                        {
                            if ("Yauco" == (datas[w]))
                            {
                                s1 = datas[w + 1];
                                sumas[0] += autom.tranformacadealong(datas[w + 1]);
                                s2 = datas[w + 2];
                                sumas[1] += autom.tranformacadealong(datas[w + 2]);
                                s3 = datas[w + 3];
                                sumas[2] += autom.tranformacadealong(datas[w + 3]);
                                multa = datas[w + 4];

                                sumas[3] += autom.tranformacadealong(datas[w + 4]);

                                p3740021a = datas[w + 5];

                                Manual_Suspension_Licencia_Residen = datas[w + 6];

                                sumas[4] += autom.tranformacadealong(datas[w + 6]);
                            }
                        }
                    }
                    // The last row prints sumas as it stands after all 22 earlier rows: the row 0
                    // group plus every municipality found on rows 1 to 21. p3740021a stays "", so
                    // that field is blank on the totals row.
                    if (cpp == 22)
                    {
                        s1 = autom.quitarcentabosSolamente(sumas[0].ToString());
                        s2 = autom.quitarcentabosSolamente(sumas[1].ToString());
                        s3 = autom.quitarcentabosSolamente(sumas[2].ToString());
                        multa = autom.quitarcentabosSolamente(sumas[3].ToString());

                        Manual_Suspension_Licencia_Residen = autom.quitarcentabosSolamente(sumas[4].ToString());
                    }



                    // s1 fills nine boxes 12.9 units apart starting at colin, right-aligned. With
                    // s1 = "12345", boxes 5 to 9 are used, from height − 666 + 4×12.9 = height −
                    // 614.4 to height − 562.8.
                    if (s1.Length > 8)
                    {

                        cb.ShowTextAligned(0, s1.Substring(s1.Length - 9, 1), loca, locb, 90F);
                    }
                    // The step happens whether or not a character was drawn, so empty boxes keep
                    // the right-alignment of shorter values.
                    locb += spacelinea;
                    if (s1.Length > 7)
                    {
                        cb.ShowTextAligned(0, s1.Substring(s1.Length - 8, 1), loca, locb, 90F);
                    }
                    locb += spacelinea;
                    if (s1.Length > 6)
                    {
                        cb.ShowTextAligned(0, s1.Substring(s1.Length - 7, 1), loca, locb, 90F);
                    }
                    locb += spacelinea;
                    if (s1.Length > 5)
                    {
                        cb.ShowTextAligned(0, s1.Substring(s1.Length - 6, 1), loca, locb, 90F);
                    }
                    locb += spacelinea;
                    if (s1.Length > 4)
                    {
                        cb.ShowTextAligned(0, s1.Substring(s1.Length - 5, 1), loca, locb, 90F);
                    }
                    locb += spacelinea;
                    if (s1.Length > 3)
                    {
                        cb.ShowTextAligned(0, s1.Substring(s1.Length - 4, 1), loca, locb, 90F);
                    }
                    locb += spacelinea;
                    if (s1.Length > 2)
                    {
                        cb.ShowTextAligned(0, s1.Substring(s1.Length - 3, 1), loca, locb, 90F);
                    }
                    locb += spacelinea;
                    if (s1.Length > 1)
                    {
                        cb.ShowTextAligned(0, s1.Substring(s1.Length - 2, 1), loca, locb, 90F);
                    }
                    locb += spacelinea;
                    if (s1.Length > 0)
                    {
                        cb.ShowTextAligned(0, s1.Substring(s1.Length - 1, 1), loca, locb, 90F);
                    }



                    // After eight steps locb sits on the ninth box; adding 130 and removing 8×12.9
                    // places the first box of s2 exactly 130 units past the first box of s1, at
                    // colin + 130, whatever spacelinea is.
                    locb += 130F;//aqui
                    locb -= spacelinea * 8F;

                    // s2 repeats the nine right-aligned boxes, running from colin + 130 to colin +
                    // 233.2.
                    if (s2.Length > 8)
                    {
                        cb.ShowTextAligned(0, s2.Substring(s2.Length - 9, 1), loca, locb, 90F);
                    }
                    locb += spacelinea;
                    if (s2.Length > 7)
                    {
                        cb.ShowTextAligned(0, s2.Substring(s2.Length - 8, 1), loca, locb, 90F);
                    }
                    locb += spacelinea;
                    if (s2.Length > 6)
                    {
                        cb.ShowTextAligned(0, s2.Substring(s2.Length - 7, 1), loca, locb, 90F);
                    }
                    locb += spacelinea;
                    if (s2.Length > 5)
                    {
                        cb.ShowTextAligned(0, s2.Substring(s2.Length - 6, 1), loca, locb, 90F);
                    }
                    locb += spacelinea;
                    if (s2.Length > 4)
                    {
                        cb.ShowTextAligned(0, s2.Substring(s2.Length - 5, 1), loca, locb, 90F);
                    }
                    locb += spacelinea;
                    if (s2.Length > 3)
                    {
                        cb.ShowTextAligned(0, s2.Substring(s2.Length - 4, 1), loca, locb, 90F);
                    }
                    locb += spacelinea;
                    if (s2.Length > 2)
                    {
                        cb.ShowTextAligned(0, s2.Substring(s2.Length - 3, 1), loca, locb, 90F);
                    }
                    locb += spacelinea;
                    if (s2.Length > 1)
                    {
                        cb.ShowTextAligned(0, s2.Substring(s2.Length - 2, 1), loca, locb, 90F);
                    }
                    locb += spacelinea;
                    if (s2.Length > 0)
                    {
                        cb.ShowTextAligned(0, s2.Substring(s2.Length - 1, 1), loca, locb, 90F);
                    }



                    // Same net move of 130 from the start of s2, so s3 starts at colin + 260.
                    locb += 130F;
                    locb -= spacelinea * 8F;



                    // s3 has only five boxes, so only its last five characters are printed; a
                    // longer value loses its leading characters.
                    if (s3.Length > 4)
                    {
                        cb.ShowTextAligned(0, s3.Substring(s3.Length - 5, 1), loca, locb, 90F);
                    }
                    locb += spacelinea;
                    if (s3.Length > 3)
                    {
                        cb.ShowTextAligned(0, s3.Substring(s3.Length - 4, 1), loca, locb, 90F);
                    }
                    locb += spacelinea;
                    if (s3.Length > 2)
                    {
                        cb.ShowTextAligned(0, s3.Substring(s3.Length - 3, 1), loca, locb, 90F);
                    }
                    locb += spacelinea;
                    if (s3.Length > 1)
                    {
                        cb.ShowTextAligned(0, s3.Substring(s3.Length - 2, 1), loca, locb, 90F);
                    }
                    locb += spacelinea;
                    if (s3.Length > 0)
                    {
                        cb.ShowTextAligned(0, s3.Substring(s3.Length - 1, 1), loca, locb, 90F);
                    }
                    // Four steps were taken for five boxes. Adding 78.5 and removing 4×12.9 starts
                    // multa 78.5 past the start of s3, at colin + 338.5.
                    locb += 78.5F;

                    locb -= spacelinea * 4F;

                    // multa is another nine-box right-aligned field.
                    if (multa.Length > 8)
                    {
                        cb.ShowTextAligned(0, multa.Substring(multa.Length - 9, 1), loca, locb, 90F);
                    }
                    locb += spacelinea;
                    if (multa.Length > 7)
                    {
                        cb.ShowTextAligned(0, multa.Substring(multa.Length - 8, 1), loca, locb, 90F);
                    }
                    locb += spacelinea;
                    if (multa.Length > 6)
                    {
                        cb.ShowTextAligned(0, multa.Substring(multa.Length - 7, 1), loca, locb, 90F);
                    }
                    locb += spacelinea;
                    if (multa.Length > 5)
                    {
                        cb.ShowTextAligned(0, multa.Substring(multa.Length - 6, 1), loca, locb, 90F);
                    }
                    locb += spacelinea;
                    if (multa.Length > 4)
                    {
                        cb.ShowTextAligned(0, multa.Substring(multa.Length - 5, 1), loca, locb, 90F);
                    }
                    locb += spacelinea;
                    if (multa.Length > 3)
                    {
                        cb.ShowTextAligned(0, multa.Substring(multa.Length - 4, 1), loca, locb, 90F);
                    }
                    locb += spacelinea;
                    if (multa.Length > 2)
                    {
                        cb.ShowTextAligned(0, multa.Substring(multa.Length - 3, 1), loca, locb, 90F);
                    }
                    locb += spacelinea;
                    if (multa.Length > 1)
                    {
                        cb.ShowTextAligned(0, multa.Substring(multa.Length - 2, 1), loca, locb, 90F);
                    }
                    locb += spacelinea;
                    if (multa.Length > 0)
                    {
                        cb.ShowTextAligned(0, multa.Substring(multa.Length - 1, 1), loca, locb, 90F);
                    }



                    // Together with the next subtraction this nets a 129-unit move from the start
                    // of multa, so the three-box field starts at colin + 467.5.
                    locb += 129F;



                    // Removing the eight steps taken inside multa brings locb back to that field's
                    // first box before the 129 offset takes effect.
                    locb -= spacelinea * 8F;


                    // Three boxes, so at most the last three characters of datas[w+5] appear; on
                    // rows 0 and 22 the value is "" and nothing is drawn.
                    if (p3740021a.Length > 2)
                    {
                        cb.ShowTextAligned(0, p3740021a.Substring(p3740021a.Length - 3, 1), loca, locb, 90F);
                    }
                    locb += spacelinea;
                    if (p3740021a.Length > 1)
                    {
                        cb.ShowTextAligned(0, p3740021a.Substring(p3740021a.Length - 2, 1), loca, locb, 90F);
                    }
                    locb += spacelinea;
                    if (p3740021a.Length > 0)
                    {
                        cb.ShowTextAligned(0, p3740021a.Substring(p3740021a.Length - 1, 1), loca, locb, 90F);
                    }
                    // Two steps were taken for three boxes; this nets 40.5 from that field's
                    // start, so the last field starts at colin + 508.
                    locb += 40.5F;
                    locb -= spacelinea * 2F;



                    // The last field has ten boxes, right-aligned like the others. On rows 0 and
                    // 22 it shows the formatted total from sumas[4].
                    if (Manual_Suspension_Licencia_Residen.Length > 9)
                    {
                        cb.ShowTextAligned(0, Manual_Suspension_Licencia_Residen.Substring(Manual_Suspension_Licencia_Residen.Length - 10, 1), loca, locb, 90F);
                    }
                    locb += spacelinea;
                    if (Manual_Suspension_Licencia_Residen.Length > 8)
                    {
                        cb.ShowTextAligned(0, Manual_Suspension_Licencia_Residen.Substring(Manual_Suspension_Licencia_Residen.Length - 9, 1), loca, locb, 90F);
                    }
                    locb += spacelinea;
                    if (Manual_Suspension_Licencia_Residen.Length > 7)
                    {
                        cb.ShowTextAligned(0, Manual_Suspension_Licencia_Residen.Substring(Manual_Suspension_Licencia_Residen.Length - 8, 1), loca, locb, 90F);
                    }
                    locb += spacelinea;
                    if (Manual_Suspension_Licencia_Residen.Length > 6)
                    {
                        cb.ShowTextAligned(0, Manual_Suspension_Licencia_Residen.Substring(Manual_Suspension_Licencia_Residen.Length - 7, 1), loca, locb, 90F);
                    }
                    locb += spacelinea;
                    if (Manual_Suspension_Licencia_Residen.Length > 5)
                    {
                        cb.ShowTextAligned(0, Manual_Suspension_Licencia_Residen.Substring(Manual_Suspension_Licencia_Residen.Length - 6, 1), loca, locb, 90F);
                    }
                    locb += spacelinea;
                    if (Manual_Suspension_Licencia_Residen.Length > 4)
                    {
                        cb.ShowTextAligned(0, Manual_Suspension_Licencia_Residen.Substring(Manual_Suspension_Licencia_Residen.Length - 5, 1), loca, locb, 90F);
                    }
                    locb += spacelinea;
                    if (Manual_Suspension_Licencia_Residen.Length > 3)
                    {
                        cb.ShowTextAligned(0, Manual_Suspension_Licencia_Residen.Substring(Manual_Suspension_Licencia_Residen.Length - 4, 1), loca, locb, 90F);
                    }
                    locb += spacelinea;
                    if (Manual_Suspension_Licencia_Residen.Length > 2)
                    {
                        cb.ShowTextAligned(0, Manual_Suspension_Licencia_Residen.Substring(Manual_Suspension_Licencia_Residen.Length - 3, 1), loca, locb, 90F);
                    }

                    // This step is 5 units wider than the rest, so the last two characters sit
                    // slightly apart from the first eight. The tenth box ends up at colin + 508 +
                    // 9×12.9 + 5 = colin + 629.1.
                    locb += spacelinea+5f;
                    if (Manual_Suspension_Licencia_Residen.Length > 1)
                    {
                        cb.ShowTextAligned(0, Manual_Suspension_Licencia_Residen.Substring(Manual_Suspension_Licencia_Residen.Length - 2, 1), loca, locb, 90F);
                    }
                    locb += spacelinea;
                    if (Manual_Suspension_Licencia_Residen.Length > 0)
                    {
                        cb.ShowTextAligned(0, Manual_Suspension_Licencia_Residen.Substring(Manual_Suspension_Licencia_Residen.Length - 1, 1), loca, locb, 90F);
                    }

                    // Each row is 12.9 + 7 = 19.9 units further across, so row 22 sits at width −
                    // 493.5 + 22×19.9 = width − 55.7.
                    loca += spacelinea+7F;

                }

            
                // Six-point text is used for the single line printed after the table.
                cb.SetFontAndSize(bfLara, 6);
                // Alignment 2 is right-aligned; with the 90-degree rotation the Company text ends
                // at height − 400 and extends downward from there, at x = width − 30.
                cb.ShowTextAligned(2, autom.Company, LocROlocV-30F , LocROlocH - 400, 90F);
             
                // This closes the text object opened before the heading. The banner and VOID mark
                // each open their own text object after this.
                cb.EndText();

                // Vercionestudiantyl is class state; when it is true a banner is added and the
                // VOID mark below is suppressed.
                if (Vercionestudiantyl)
                {
                    // Setting this class-level flag here means the VOID check below always sees
                    // true on this path. This method never sets it back to false, so it stays true
                    // for later calls on the same object.
                    datasalidasyactivado = true;

                    // The banner uses the non-embedded Courier font at 17 points, selected before
                    // its own text object begins.
                    cb.SetFontAndSize(r3, 17);
                    cb.BeginText();

                    // Two copies of the same banner are printed, right-aligned and rotated, at x =
                    // width − 420 and width − 220, both ending at y = height − 52.
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", LocROlocV - 410 - 10, LocROlocH - 150 + 98, 90F);
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", LocROlocV - 220, LocROlocH - 150 + 98, 90F);


                    cb.EndText();
                }



               
                // The VOID mark depends only on datasalidasyactivado, which is either set
                // elsewhere on the class or set just above for the banner path.
                if (datasalidasyactivado == false)
                {
                    // At 170 points the single word covers a large part of the page on top of the
                    // form and the figures.
                    cb.SetFontAndSize(bfLara, 170);
                    cb.BeginText();

                    // The mark is right-aligned and rotated, so the word ends at (width − 20,
                    // height − 352) and runs down the page from there.
                    cb.ShowTextAligned(2, "VOID", LocROlocV - 20, LocROlocH - 300 - 52, 90F);

                    cb.EndText();
                }

               


                // Closing the document writes out the PDF structure to pdf_generado. It has to
                // come after all drawing, because nothing can be added once it is closed.
                documentLara.Close();
              
                // True means the file was fully written, including any banner or VOID mark chosen
                // above.
                return true;
            }
            catch (Exception ex)
            {
                // The instance created in the try block is out of scope here, so a new one is made
                // just for logging.
                Cautom autom = new Cautom();
                // The exception message, prefixed with ".errror ", is passed with code 1 to
                // autom.trampa; the stack trace and exception type are not passed on.
                autom.trampa(1, ".errror " + ex.Message);
                // salida is null when the failure happened before the output file was created, for
                // example during cleaning or while loading the template, so the check avoids a
                // second exception here.
                if (salida != null) salida.Close();
                // Every kind of failure, from a bad resource name to a missing municipality index,
                // comes back as the same false result, and the caller cannot tell them apart.
                return false;
            }
        }


    }
}
