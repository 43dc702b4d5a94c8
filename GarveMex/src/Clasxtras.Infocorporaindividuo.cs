/*
 * Fills one of two embedded PDF form templates with values from string arrays and writes the
 * result to a new PDF file. C_Infocorporaindividuo1 picks the template by tIp and opens it with
 * PdfReader. For each set page flag (Uno, Dos, Tres, Cuatro) it imports the matching template page
 * as a background and draws text over it at fixed coordinates through a single PdfContentByte.
 * Page 1 reads mostly from heding and datas, page 2 from datas2, page 3 from datas3 and datas32,
 * and page 4 from datas4 and from the array returned by trans.BinRecordLector. The shared
 * datasalidasyactivado flag decides whether each page gets a large VOID stamp, and any exception
 * becomes a false return after being passed to trans.trampa.
 */
using System.Collections.Generic;
using System;
using System.IO;
using System.Reflection;
using System.Windows.Forms;

using iTextSharp.text.pdf;
using iTextSharp.text;


namespace GarveMex
{
	public partial class Clasxtras
	{
        #region Crear Formulario 1040
        /// <summary>
        /// Builds the output PDF and returns true once doc.Close has run, or false if anything
        /// throws. heding, datas and datas2 are indexed directly, up to heding[140], datas[68] and
        /// datas2[104], so shorter arrays raise IndexOutOfRangeException, which the catch turns
        /// into false. heding is also changed in place: entries 10, 14 and 15 are rewritten before
        /// drawing, so the caller sees the trimmed values afterwards. syseros is passed only to the
        /// Cautom helper's pegaserosibasio property.
        /// </summary>
        public bool C_Infocorporaindividuo1(string[] datas, string[] heding, int tIp, string[] datas2, bool syseros)
        {
            //tIp = 0) Cab
            //tIp = 1) C

            try
            {
                // Templates are read from resources embedded in this same assembly, so the
                // resource names below must match the compiled manifest names exactly.
                Assembly asblx = Assembly.GetExecutingAssembly();
                // The default template, used when tIp is anything other than 1, including 0 and
                // out-of-range values.
                String nombrerecurri = "GarveMex.clasescorp.pdfinf.4802i.pdf";
                if (tIp == 1)
                {
                    // tIp == 1 switches to the second template, which also triggers many small
                    // coordinate offsets further down because its fields sit slightly lower or
                    // wider on the page.
                    nombrerecurri = "GarveMex.clasescorp.sosespeccorpindenglis.480.20I.pdf";
                }
                // GetManifestResourceStream returns null when no embedded resource has this exact
                // name, so renaming the file or its folder in the project breaks this lookup.
                Stream strtransbasregexpdf = asblx.GetManifestResourceStream(nombrerecurri);
                // Always true as written, so the trans.Company footer is drawn on every page that
                // is produced.
                bool IMPPUESTOC = true;

                // The reader supplies both the page size and the background pages imported later,
                // so it must stay open until every GetImportedPage call has been made.
                PdfReader readerb = new PdfReader(strtransbasregexpdf);
                int numberOfPagesb = readerb.NumberOfPages;
                // Every page is laid out using page 1's dimensions. Each offset such as posXTrhbp
                // - 570 therefore counts from the right or top edge of that page; for a 612-wide
                // page, x = 612 - 428 = 184.
                Rectangle recsizeb = readerb.GetPageSize(1);
                float xTrhbp = recsizeb.Width;
                float yTrhbp = recsizeb.Height;
                float posXTrhbp = xTrhbp;
                float posYTrhbp = yTrhbp;
                //todos tienen los mismos x e y solo es para arreglar la clase
                automlib.Cautom trans = new automlib.Cautom() { pegaserosibasio = syseros };

                // x and y act as the cursor for left-aligned text and check marks, and x2 and y2
                // as the cursor for right-aligned amount columns. sum_line is the row pitch those
                // cursors step by, and it is reset per page.
                float x = posXTrhbp; float y = posYTrhbp; float x2 = posXTrhbp; float y2 = posYTrhbp; float sum_line;
                // inatratt holds a saved y2 so that a second column on page 2 can start on the
                // same row as the first.
                float y3 = posYTrhbp; float x3 = posXTrhbp; float inatratt = 0;

                // The output name is appended directly to Direcion_Generar_pdf, so that field
                // needs a trailing directory separator for the file to land inside the folder.
                // FileMode.Create below overwrites any earlier Inforcorp.pdf.
                pdf_generado = Direcion_Generar_pdf + "Inforcorp.pdf";
                // The new document uses the template's page size, so template pages added with
                // AddTemplate at 0,0 line up one-to-one with the new pages.
                Document doc = new Document(recsizeb, 50, 50, 50, 50);
                // DirectContent draws on an absolute coordinate layer with the origin at the
                // bottom-left corner, which is why y values are decreased to move down the page.
                PdfWriter writer = PdfWriter.GetInstance(doc, new FileStream(pdf_generado, FileMode.Create));
                doc.Open();
                PdfContentByte cb = writer.DirectContent;
                // bfs (Helvetica Bold) is used for all field values. bf2 (Courier) is used only
                // for the student licence banner and for the page 3 footer.
                BaseFont bfs = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, false);
                BaseFont bf2 = BaseFont.CreateFont(BaseFont.COURIER, BaseFont.CP1250, false);

                // Page 1 is drawn only when the Uno field is set. Unlike Dos, Tres and Cuatro, Uno
                // is not cleared here after use.
                if (Uno == true)
                {
                    // NewPage starts a fresh page, and the imported template page 1 is stamped at
                    // the origin as its background before any text is written over it.
                    doc.NewPage();
                    PdfImportedPage page1 = writer.GetImportedPage(readerb, 1);
                    cb.AddTemplate(page1, 0, 0);
                    // write the text!
                    y -= 91;//posiciona en Y
                    // Starting header cursor: 91 down from the top edge and 428 left from the
                    // right edge. The second template's header row sits 5 lower.
                    x -= 428;//posiciona en X
                    if (tIp == 1)
                    {
                        y -= 5;//posiciona en Y
                    }


                    // Every ShowTextAligned call must sit between BeginText and EndText. The first
                    // argument is the alignment: 0 anchors the text's left edge at x, and 2
                    // anchors its right edge at x. The last argument is the rotation in degrees.
                    cb.BeginText();
                    cb.SetFontAndSize(bfs, 9);
                    // Header row fields are placed left to right by advancing x by fixed widths
                    // (30, 40, 72, 30, 45), with small per-field nudges applied at draw time only.
                    cb.ShowTextAligned(0, heding[12], x - 20, y, 0);
                    x += 30;
                    cb.ShowTextAligned(0, heding[13], x, y, 0);
                    x += 40;
                    // Values longer than three characters lose their first two characters, written
                    // back into heding, so "1234" is printed as "34". Values of three characters
                    // or fewer are printed unchanged.
                    if (heding[14].Length > 3)
                    {
                        heding[14] = heding[14].Remove(0, 2);
                    }
                    cb.ShowTextAligned(0, heding[14], x - 4f, y, 0);
                    x += 72;
                    cb.ShowTextAligned(0, heding[21], x, y, 0);
                    x += 30;
                    cb.ShowTextAligned(0, heding[16], x + 5f, y, 0);
                    x += 45;
                    if (heding[15].Length > 3)
                    {
                        heding[15] = heding[15].Remove(0, 2);
                    }
                    cb.ShowTextAligned(0, heding[15], x + 10f, y, 0);

                    //dibuja los booleans del tipo si o no
                    x = 181;
                    // Absolute coordinates: the two marks below are drawn at x 183 and 405, at y
                    // 759 for the default template and 752 for the second one.
                    y = 752;

                    if (tIp == 1)
                    {
                        y -= 7;
                        // heding[140] is printed twice at 14 pt, 222 points apart. The font goes
                        // back to 9 pt afterwards so the following header fields keep their normal
                        // size.
                        cb.SetFontAndSize(bfs, 14);
                        cb.ShowTextAligned(0, heding[140], x + 2, y + 7, 0);
                        x += 222;
                        cb.ShowTextAligned(0, heding[140], x + 2, y + 7, 0);
                        cb.SetFontAndSize(bfs, 9);
                    }
                    else
                    {
                        cb.SetFontAndSize(bfs, 14);
                        cb.ShowTextAligned(0, heding[140], x + 2, y + 7, 0);
                        x += 222;
                        cb.ShowTextAligned(0, heding[140], x + 2, y + 7, 0);
                        cb.SetFontAndSize(bfs, 9);
                    }
                    // Resets the cursor relative to the page edges for the heding[37] field: 570
                    // from the right and 115 from the top, 10 lower for the second template.
                    x = posXTrhbp - 570;//posiciona en X
                    y = posYTrhbp - 115;//posiciona en Y

                    if (tIp == 1)
                    {
                        y -= 10;
                    }

                    // Both branches print heding[37] at the same spot, so the only difference
                    // between templates here is the y shift applied just above.
                    if (tIp == 1)
                    {
                        cb.ShowTextAligned(0, heding[37], x, y, 0);
                    }
                    else
                    {
                        cb.ShowTextAligned(0, heding[37], x, y, 0);
                    }

                    //numeros de ciudadeclarante

                    x += 270;
                    // This y change feeds s, the baseline of the digit boxes, and the company
                    // block further down.
                    y -= 5;
                    // esta is the horizontal pitch between adjacent digit boxes. Nine boxes start
                    // at xs = 310, so the last box sits at 310 + 8 × 13.6 = 418.8.
                    float esta = 13.6f;
                    // heding[10] holds the identifying number that is split into individual boxes.
                    // It is also reused as the page 2–4 header text, after the stripping below.
                    int posdex = 10;

                    // Strips backslash, slash, dash, dot and comma so that only the characters
                    // meant for the boxes remain, for example "12-345.6789" becomes "123456789".
                    // The stripped value is written back into heding.
                    heding[posdex] = heding[posdex].Replace(@"\", "");
                    heding[posdex] = heding[posdex].Replace("/", "");
                    heding[posdex] = heding[posdex].Replace("-", "");
                    heding[posdex] = heding[posdex].Replace(".", "");
                    heding[posdex] = heding[posdex].Replace(",", "");
                    float xs = 310f;
                    float s = y - 0;

                    //ajusta de nuevo x no tiene que moverse por lo menos de y
                    cb.SetFontAndSize(bfs, 10);
                    // The number is right-justified into the nine boxes: each box shows one
                    // character counted from the end, and only if the string is long enough to
                    // reach it. "1234567" leaves the first two boxes empty and puts '1' at x
                    // 337.2. Characters beyond the ninth from the end are never drawn.
                    if (heding[posdex].Length > 8)
                    {
                        cb.ShowTextAligned(0, heding[posdex].Substring(heding[posdex].Length - 9, 1), xs, s, 0);
                    }
                    xs += esta;
                    if (heding[posdex].Length > 7)
                    {
                        cb.ShowTextAligned(0, heding[posdex].Substring(heding[posdex].Length - 8, 1), xs, s, 0);
                    }
                    xs += esta;
                    if (heding[posdex].Length > 6)
                    {
                        cb.ShowTextAligned(0, heding[posdex].Substring(heding[posdex].Length - 7, 1), xs, s, 0);
                    }
                    xs += esta;
                    if (heding[posdex].Length > 5)
                    {
                        cb.ShowTextAligned(0, heding[posdex].Substring(heding[posdex].Length - 6, 1), xs, s, 0);
                    }
                    xs += esta;
                    if (heding[posdex].Length > 4)
                    {
                        cb.ShowTextAligned(0, heding[posdex].Substring(heding[posdex].Length - 5, 1), xs, s, 0);
                    }
                    xs += esta;
                    if (heding[posdex].Length > 3)
                    {
                        cb.ShowTextAligned(0, heding[posdex].Substring(heding[posdex].Length - 4, 1), xs, s, 0);
                    }
                    xs += esta;
                    if (heding[posdex].Length > 2)
                    {
                        cb.ShowTextAligned(0, heding[posdex].Substring(heding[posdex].Length - 3, 1), xs, s, 0);
                    }
                    xs += esta;
                    if (heding[posdex].Length > 1)
                    {
                        cb.ShowTextAligned(0, heding[posdex].Substring(heding[posdex].Length - 2, 1), xs, s, 0);
                    }
                    xs += esta;
                    if (heding[posdex].Length > 0)
                    {
                        cb.ShowTextAligned(0, heding[posdex].Substring(heding[posdex].Length - 1, 1), xs, s, 0);
                    }

                    //datos de la empresa
                    if (tIp == 1)
                    {
                        // Company block: name lines, the address from heding[76] and heding[74],
                        // and a second column 200 to the right. The second template starts it 4
                        // higher.
                        y += 4;
                    }

                    //esta laxolucion solo es un arreglo hasta q no sepa porque se desarticulan las lineas
                    //aqui casilla 1 y 2
                    //aqui casilla 3 y 4

                    y -= 30;
                    x = 40;
                    // Lines within the block are stacked 9 points apart at the same x.
                    cb.ShowTextAligned(0, heding[4], x, y, 0);
                    cb.ShowTextAligned(0, heding[5], x, y - 9, 0);
                    cb.ShowTextAligned(0, heding[76] + " " + heding[74], x, y - 18, 0);
                    cb.ShowTextAligned(0, heding[6] + " " + heding[83], x + 200, y - 9, 0);

                    y -= 45;
                    if (tIp == 1)
                    {
                        y += 2;
                    }
                    // The two lines from heding[7] and heding[8] are set in a 7.5 pt font with
                    // 6.5-point spacing so they fit the smaller box, then the font goes back to
                    // 8.5 pt.
                    cb.SetFontAndSize(bfs, 7.5f);
                    cb.ShowTextAligned(0, heding[7], x, y, 0);
                    cb.ShowTextAligned(0, heding[8], x, y - 6.5f, 0);
                    cb.SetFontAndSize(bfs, 8.5f);
                    if (tIp == 1)
                    {
                        y += 4;
                    }
                    // The two values are joined with a double space, unlike the single spaces used
                    // elsewhere.
                    cb.ShowTextAligned(0, heding[75] + "  " + heding[77], x, y - 17, 0);
                    cb.ShowTextAligned(0, heding[3] + " " + heding[84], x + 200, y - 9, 0);

                    y -= 40;
                    if (tIp == 1)
                    {
                        y += 5;
                    }
                    // heding[9] goes 40 lower, minus the template shift above, and datas[33]
                    // another 20 lower.
                    cb.ShowTextAligned(0, heding[9], x, y, 0);

                    y -= 20;
                    if (tIp == 1)
                    {
                        y -= 6;
                    }
                    cb.ShowTextAligned(0, datas[33], x, y, 0);

                    //casilla 5-termino a modificar
                    x = 320;
                    // Jumps back up 85 points to the right-hand fields starting at x 320. The
                    // cursor here is relative to the company block, so changing the offsets above
                    // also moves these fields.
                    y += 85;
                    if (tIp == 1)
                    {
                        y -= 10;
                    }

                    cb.ShowTextAligned(0, heding[2], x, y, 0);
                    x += 12;
                    // heding[26] is shown only when it has at least 8 characters. Shorter values,
                    // including the empty string, leave the field blank.
                    if (heding[26].Length >= 8)
                    {
                        cb.ShowTextAligned(0, heding[26], x + 20, y, 0);
                    }

                    y -= 27;
                    x += 5;
                    if (tIp == 1)
                    {
                        x += 0;
                    }

                    // Three fields on one row at x steps of 35 and 30.
                    cb.ShowTextAligned(0, heding[17], x, y, 0);
                    x += 35;
                    cb.ShowTextAligned(0, heding[18], x, y, 0);
                    x += 30;
                    cb.ShowTextAligned(0, heding[19], x, y, 0);

                    // heding[120] and heding[127] are placed 55 above the current row. heding[127]
                    // is 75 to the left, using a separate cursor so x is not disturbed.
                    cb.ShowTextAligned(0, heding[120], x, y + 55, 0);
                    float xsl = x - 75;
                    float asl = y + 55;
                    cb.ShowTextAligned(0, heding[127], xsl, asl, 0);

                    cb.SetFontAndSize(bfs, 8.5f);
                    //Numero de  cuenta bancaria
                    y -= 30;
                    x -= 72;
                    if (tIp == 1)
                    {
                        y += 4;
                    }
                    cb.ShowTextAligned(0, heding[20], x, y, 0);
                    cb.ShowTextAligned(0, heding[78], x + 110, y - 24, 0);

                    //'ajusta de nuevo
                    y -= 20;
                    // With the second template datas[1] is always printed. With the default
                    // template it is printed only when the basio field is false.
                    if (tIp == 1)
                    {
                        cb.ShowTextAligned(0, datas[1], x, y + 3, 0);
                    }
                    else
                    {
                        if (basio == false)
                        {
                            cb.ShowTextAligned(0, datas[1], x, y, 0);
                        }
                    }

                    //Numgeneral
                    x = 545;
                    // Single check mark at an absolute position, drawn only when datas[68] is
                    // exactly "1" and basio is false.
                    y = 732;
                    if (datas[68] == "1")
                    {
                        if (basio == false)
                        {
                            cb.ShowTextAligned(0, "X", x, y, 0);
                        }
                    }
                    //ciudades de siudadania
                    x = 565;
                    // Three yes/no rows 10 points apart, driven by datas[61], [62] and [63]. "1"
                    // marks the left box at x 565. Any other value marks the box 13 to the right,
                    // but only when basio is false.
                    y = 514;
                    if (datas[61] == "1")
                    {
                        cb.ShowTextAligned(0, "X", x, y, 0);
                    }
                    else
                    {
                        if (basio == false)
                        {
                            cb.ShowTextAligned(0, "X", x + 13, y, 0);
                        }
                    }

                    y -= 10;
                    if (datas[62] == "1")
                    {
                        cb.ShowTextAligned(0, "X", x, y, 0);
                    }
                    else
                    {
                        if (basio == false)
                        {
                            cb.ShowTextAligned(0, "X", x + 13, y, 0);
                        }
                    }
                    y -= 10;
                    if (datas[63] == "1")
                    {
                        cb.ShowTextAligned(0, "X", x, y, 0);
                    }
                    else
                    {
                        if (basio == false)
                        {
                            cb.ShowTextAligned(0, "X", x + 13, y, 0);
                        }
                    }
                    //Direccion del representante que firma

                    cb.ShowTextAligned(0, datas[39], x - 93, y + 20, 0);
                    // The assignments inside the call move the cursor permanently: x becomes 153
                    // and y drops by 13, so the next line draws datas[41] at x 408 on that same
                    // row.
                    cb.ShowTextAligned(0, datas[40], x = 153, y = y - 13, 0);
                    cb.ShowTextAligned(0, datas[41], x + 255, y, 0);

                    // Amounts use a 7 pt font and alignment 2, so each value is right-aligned and
                    // its last digit lines up on x2. Every value passes through
                    // trans.FormatNumeroComayCent with 8 as its second argument.
                    cb.SetFontAndSize(bfs, 7);

                    //'**Cambiara la logica de los resultados

                    x2 = 485;//posiciona en X
                    // Row pitch 11. Factors set the gaps between form lines: 0.9 gives 9.9, 1.7
                    // gives 18.7 for section breaks, and 2.1, 2.5 or 3.4 give larger jumps.
                    sum_line = 11;
                    y2 = 445;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[2], 8), x2, y2, 0);
                    y2 -= sum_line * 0.9f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[48], 8), x2, y2, 0);
                    y2 -= sum_line * 0.9f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[3], 8), x2, y2, 0);
                    y2 -= sum_line * 1.7f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[4], 8), x2, y2, 0);
                    y2 -= sum_line * 0.9f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[5], 8), x2, y2, 0);
                    y2 -= sum_line * 0.9f;
                    // The second template inserts one extra row of space (11 points) before this
                    // line.
                    if (tIp == 1)
                    {
                        y2 -= sum_line * 1;
                    }
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[6], 8), x2, y2, 0);
                    // Paired values print in two columns 90 apart: datas[6] at x 485 and datas[7]
                    // at x 575.
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[7], 8), x2 + 90, y2, 0);
                    y2 -= sum_line * 1;

                    // These two values sit one column to the left, at x 395.
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[35], 8), x2 - 90, y2, 0);
                    y2 -= sum_line * 0.9f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[36], 8), x2 - 90, y2, 0);
                    y2 -= sum_line * 0.9f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[8], 8), x2, y2, 0);
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[9], 8), x2 + 90, y2, 0);
                    y2 -= sum_line * 0.9f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[10], 8), x2, y2, 0);
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[11], 8), x2 + 90, y2, 0);
                    y2 -= sum_line * 1.7f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[12], 8), x2, y2, 0);
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[13], 8), x2 + 90, y2, 0);

                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[49], 8), x2, y2, 0);
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[50], 8), x2 + 90, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[14], 8), x2, y2, 0);
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[15], 8), x2 + 90, y2, 0);
                    y2 -= sum_line * 1.7f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[37], 8), x2, y2, 0);
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[38], 8), x2 + 90, y2, 0);
                    y2 -= sum_line * 0.9f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[16], 8), x2, y2, 0);
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[17], 8), x2 + 90, y2, 0);
                    y2 -= sum_line * 0.9f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[42], 8), x2, y2, 0);
                    y2 -= sum_line * 0.9f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[43], 8), x2, y2, 0);
                    y2 -= sum_line * 0.9f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[44], 8), x2, y2, 0);
                    y2 -= sum_line * 0.9f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[45], 8), x2, y2, 0);
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[51], 8), x2 + 90, y2, 0);
                    // From here the main column moves to x 575. It returns to 485 at the x2 -= 90
                    // further down and moves back to 575 after datas[28].
                    x2 += 90;

                    if (tIp == 1)
                    {
                        y2 += 0;
                    }

                    y2 -= sum_line * 2.1f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[18], 8), x2, y2, 0);
                    y2 -= sum_line * 0.9f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[19], 8), x2, y2, 0);
                    y2 -= sum_line * 0.9f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[20], 8), x2, y2, 0);
                    y2 -= sum_line;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[21], 8), x2, y2, 0);
                    y2 -= sum_line;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[46], 8), x2, y2, 0);
                    y2 -= sum_line * 0.9f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[24], 8), x2, y2, 0);

                    y2 -= sum_line * 3.4f;
                    // datas[29] and datas[47] share one row, with datas[29] a column to the left.
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[29], 8), x2 - 90, y2, 0);
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[47], 8), x2, y2, 0);
                    y2 -= sum_line * 2.5f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[25], 8), x2, y2, 0);
                    x2 -= 90;
                    y2 -= sum_line * 1.1f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[26], 8), x2, y2, 0);
                    y2 -= sum_line;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[27], 8), x2, y2, 0);
                    y2 -= sum_line;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[28], 8), x2, y2, 0);
                    x2 += 90;

                    y2 -= sum_line * 1.2f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[30], 8), x2, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[31], 8), x2, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas[32], 8), x2, y2, 0);

                    //'**fin de la logica **
                    if (IMPPUESTOC == true)
                    {
                        // posYTrhbp - yTrhbp is zero, because both come from the same page height,
                        // so the company text sits 2 points above the bottom edge, right-aligned
                        // 50 from the right edge.
                        cb.ShowTextAligned(2, trans.Company, posXTrhbp - 50, posYTrhbp - yTrhbp + 2, 0);
                    }
                    //clases activar estudiante
                    if (Vercionestudiantyl == true)
                    {
                        // A student licence sets the shared flag that suppresses the VOID stamp,
                        // both on this page and on later pages and later calls, because
                        // datasalidasyactivado is a field and is never reset here.
                        datasalidasyactivado = true;
                        cb.SetFontAndSize(bf2, 17);
                        // The banner is rotated 90 degrees and right-aligned, so each copy ends at
                        // 52 below the top and runs down the page, at x = width − 420 and width −
                        // 220.
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", posXTrhbp - 420, posYTrhbp - 52, 90);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", posXTrhbp - 220, posYTrhbp - 52, 90);
                    }
                    // When the flag is still false, a 170 pt VOID is drawn right-aligned 20 from
                    // the right edge and 352 from the top.
                    if (datasalidasyactivado == false)
                    {
                        cb.SetFontAndSize(bfs, 170);
                        cb.ShowTextAligned(2, "VOID", posXTrhbp - 20, posYTrhbp - 352, 0);
                    }
                    //clases activar estudiante
                    cb.EndText();
                }
                if (Dos == true)
                {
                    // Dos is cleared as soon as page 2 starts, so a later call draws page 2 again
                    // only if the flag is set once more.
                    Dos = false;
                    doc.NewPage();
                    PdfImportedPage page2 = writer.GetImportedPage(readerb, 2);
                    cb.AddTemplate(page2, 0, 0);
                    // write the text!

                    cb.SetFontAndSize(bfs, 9);
                    // All cursors are reset to the top-right corner so the page 2 offsets do not
                    // depend on where page 1 left them. sum_line becomes 12.1 for this page.
                    x2 = posXTrhbp;//posiciona en X "997";
                    y2 = posYTrhbp;//posiciona en Y
                    x = posXTrhbp;//posiciona en X "997";
                    y = posYTrhbp;//posiciona en Y
                    sum_line = 12.1f;//tamaño sugerido para uso de lineas
                    y3 = posYTrhbp;//posiciona en Y
                    x3 = posXTrhbp;//posiciona en X "997";
                    x -= 470;//posiciona en X
                    y -= 8;//posiciona en Y

                    cb.BeginText();
                    // Page header: heding[37] and the separator-stripped heding[10] from page 1,
                    // 420 from the right edge and 8 from the top. Pages 3 and 4 use the same
                    // header.
                    cb.ShowTextAligned(0, heding[37] + " " + heding[10], x + 50, y, 0);

                    x += 63.2f;
                    y -= 52;

                    //code 1120 options
                    if (tIp == 1)
                    {
                        y -= sum_line * 0.2f;
                        x += 12;
                    }
                    // datas2[101] to [104] are check boxes marked with "XX" only when exactly "1".
                    // The left and right boxes of each pair are 38 apart, and the second template
                    // shifts them 12 right and slightly down.
                    if (datas2[101] == "1")
                    {
                        cb.ShowTextAligned(0, "XX", x, y, 0);
                    }
                    x += 38;
                    if (datas2[102] == "1")
                    {
                        cb.ShowTextAligned(0, "XX", x, y, 0);
                    }

                    // First amount, right-aligned 132 from the right edge and 35 from the top. The
                    // rest of this block is one column further left, at width − 222, stepping one
                    // row at a time.
                    x2 -= 132;//posiciona en X
                    y2 = posYTrhbp - 35;//posiciona en Y
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[1], 8), x2, y2, 0);
                    x2 -= 90;//posiciona en X
                    y2 -= sum_line * 3;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[2], 8), x2, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[3], 8), x2, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[4], 8), x2, y2, 0);

                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[5], 8), x2, y2, 0);

                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[6], 8), x2, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[7], 8), x2, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[8], 8), x2, y2, 0);

                    x -= 38;
                    // The second pair of check boxes is 7.9 rows (about 95.6 points) below the
                    // first, using the left-text cursor rather than the amount cursor.
                    y -= sum_line * 7.9f;
                    if (datas2[103] == "1")
                    {
                        cb.ShowTextAligned(0, "XX", x, y, 0);
                    }
                    x += 38;
                    if (datas2[104] == "1")
                    {
                        cb.ShowTextAligned(0, "XX", x, y, 0);
                    }

                    // Moves a further column left, to width − 312. The x2 += 90 steps that follow
                    // walk back right across the same row, so datas2[11], [12] and [13] share one
                    // line.
                    x2 -= 90;//posiciona en X
                    y2 -= sum_line * 1.9f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[9], 8), x2, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[10], 8), x2, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[11], 8), x2, y2, 0);
                    x2 += 90;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[12], 8), x2, y2, 0);
                    x2 += 90;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[13], 8), x2, y2, 0);
                    y2 -= sum_line * 1;
                    x2 += 90;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[14], 8), x2, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[15], 8), x2, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[16], 8), x2, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[17], 8), x2, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[18], 8), x2, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[19], 8), x2, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[20], 8), x2, y2, 0);

                    y2 -= sum_line * 1.5f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[21], 8), x2, y2, 0);
                    // xaxis is the column gap for the paired block below. The left column prints
                    // datas2[22] to [50], and the right column xaxis further right prints
                    // datas2[67] to [93].
                    float xaxis = 90;

                    // Moves back one column and then 1.7 rows down, 0.2 more for the second
                    // template.
                    x2 -= xaxis;//posiciona en X
                    y2 -= sum_line * 1.7f;
                    if (tIp == 1)
                    {
                        y2 -= sum_line * 0.2f;
                    }
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[22], 8), x2, y2, 0);
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[67], 8), x2 + xaxis, y2, 0);//xaxis
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[23], 8), x2, y2, 0);
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[68], 8), x2 + xaxis, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[24], 8), x2, y2, 0);
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[69], 8), x2 + xaxis, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[25], 8), x2, y2, 0);
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[70], 8), x2 + xaxis, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[26], 8), x2, y2, 0);
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[71], 8), x2 + xaxis, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[27], 8), x2, y2, 0);
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[72], 8), x2 + xaxis, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[28], 8), x2, y2, 0);
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[73], 8), x2 + xaxis, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[29], 8), x2, y2, 0);
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[74], 8), x2 + xaxis, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[30], 8), x2, y2, 0);
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[75], 8), x2 + xaxis, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[31], 8), x2, y2, 0);
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[76], 8), x2 + xaxis, y2, 0);
                    y2 -= sum_line * 1;
                    // On the second template the two side values below are printed 25 further
                    // left, and x2 is restored right after so the main columns are unaffected.
                    if (tIp == 1)
                    {
                        x2 -= 25;
                    }
                    // These two values are printed 2 points lower, at 235 and 135 left of the main
                    // column.
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[32], 8), x2 - 235, y2 - 2, 0);
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[33], 8), x2 - 135, y2 - 2, 0);
                    if (tIp == 1)
                    {
                        x2 += 25;
                    }
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[34], 8), x2, y2, 0);
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[77], 8), x2 + xaxis, y2, 0);
                    y2 -= sum_line * 1;
                    // datas2[95] and [96] are printed between the rows for datas2[34] and [35], so
                    // the index order here does not follow the row order.
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[95], 8), x2, y2, 0);
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[96], 8), x2 + xaxis, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[35], 8), x2, y2, 0);
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[78], 8), x2 + xaxis, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[36], 8), x2, y2, 0);
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[79], 8), x2 + xaxis, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[44], 8), x2, y2, 0);
                    // datas2[43] is printed 250 left of the main column on the same row as
                    // datas2[44], 2 points lower.
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[43], 8), x2 - 250, y2 - 2, 0);
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[80], 8), x2 + xaxis, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[37], 8), x2, y2, 0);
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[81], 8), x2 + xaxis, y2, 0);
                    y2 -= sum_line * 1;
                    // Same temporary 32-point left shift for the second template, undone after
                    // datas2[38] is printed 195 left of the column.
                    if (tIp == 1)
                    {
                        x2 -= 32;
                    }
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[38], 8), x2 - 195, y2, 0);
                    if (tIp == 1)
                    {
                        x2 += 32;
                    }
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[39], 8), x2, y2, 0);
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[82], 8), x2 + xaxis, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[40], 8), x2, y2, 0);
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[83], 8), x2 + xaxis, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[41], 8), x2, y2, 0);
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[84], 8), x2 + xaxis, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[42], 8), x2, y2, 0);
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[85], 8), x2 + xaxis, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[45], 8), x2, y2, 0);
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[86], 8), x2 + xaxis, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[46], 8), x2, y2, 0);
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[87], 8), x2 + xaxis, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[47], 8), x2, y2, 0);
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[88], 8), x2 + xaxis, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[48], 8), x2, y2, 0);
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[89], 8), x2 + xaxis, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[49], 8), x2, y2, 0);
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[90], 8), x2 + xaxis, y2, 0);
                    y2 -= sum_line * 1;
                    // datas2[63] and [64] fill rows between datas2[49] and [50], out of index
                    // order.
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[63], 8), x2, y2, 0);
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[91], 8), x2 + xaxis, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[64], 8), x2, y2, 0);
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[92], 8), x2 + xaxis, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[50], 8), x2, y2, 0);
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[93], 8), x2 + xaxis, y2, 0);
                    // The next two values move one column right and sit alone on their rows.
                    x2 += 90;//posiciona en X
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[51], 8), x2, y2, 0);
                    y2 -= sum_line * 1.1f;
                    if (tIp == 1)
                    {
                        y2 += sum_line * 0.2f;
                    }
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[52], 8), x2, y2, 0);
                    // Jumps 288 left to start a narrow two-column section, 1.2 rows lower, or 0.8
                    // rows with the second template.
                    x2 -= 288;//posiciona en X
                    y2 -= sum_line * 1.2f;
                    if (tIp == 1)
                    {
                        y2 += sum_line * 0.4f;
                    }
                    // Saves this row so the right column of the section, datas2[60] onward, can
                    // start level with datas2[53].
                    inatratt = y2;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[53], 8), x2, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[54], 8), x2, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[55], 8), x2, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[56], 8), x2, y2, 0);
                    y2 -= sum_line * 1;
                    // The second template has an extra blank row before datas2[57].
                    if (tIp == 1)
                    {
                        y2 -= sum_line * 1;
                    }
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[57], 8), x2, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[58], 8), x2, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[59], 8), x2, y2, 0);

                    // Restores the saved row and the x from before the 288 jump, then prints
                    // datas2[60], [61], [62] and [65] down the right side and datas2[66] two rows
                    // lower.
                    y2 = inatratt;
                    x2 += 288;//posiciona en X
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[60], 8), x2, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[61], 8), x2, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[62], 8), x2, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[65], 8), x2, y2, 0);

                    y2 -= sum_line * 2;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas2[66], 8), x2, y2, 0);

                    // Footer text uses 7 pt. On this page the company text sits at a fixed 20
                    // points above the bottom edge.
                    cb.SetFontAndSize(bfs, 7);//tamaño de letra para romper el codigo
                    if (IMPPUESTOC == true)
                    {
                        cb.ShowTextAligned(2, trans.Company, posXTrhbp - 50, 20, 0);//Codigo Propietario
                    }

                    if (Vercionestudiantyl == true)
                    {
                        datasalidasyactivado = true;
                        cb.SetFontAndSize(bf2, 17);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", posXTrhbp - 420, posYTrhbp - 52, 90);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", posXTrhbp - 220, posYTrhbp - 52, 90);

                    }
                    if (datasalidasyactivado == false)
                    {
                        cb.SetFontAndSize(bfs, 170);
                        cb.ShowTextAligned(2, "VOID", posXTrhbp - 20, posYTrhbp - 352, 0);
                    }

                    cb.EndText();
                }

                if (Tres == true)
                {
                    // Tres is cleared at the start of page 3. The cursors are reset to the
                    // top-right corner and sum_line to 12.1 before the page is drawn.
                    Tres = false;
                    x2 = posXTrhbp;//posiciona en X "997";
                    y2 = posYTrhbp;//posiciona en Y
                    x = posXTrhbp;//posiciona en X "997";
                    y = posYTrhbp;//posiciona en Y
                    sum_line = 12.1f;//tamaño sugerido para uso de lineas
                    y3 = posYTrhbp;//posiciona en Y
                    x3 = posXTrhbp;//posiciona en X "997";
                    doc.NewPage();
                    PdfImportedPage page3 = writer.GetImportedPage(readerb, 3);
                    cb.AddTemplate(page3, 0, 0);
                    cb.SetFontAndSize(bfs, 9);


                    x -= 470;//posiciona en X
                    y -= 8;//posiciona en Y

                    cb.BeginText();
                    cb.ShowTextAligned(0, heding[37] + " " + heding[10], x + 50, y, 0);

                    cb.SetFontAndSize(bfs, 8.5f);

                    // These values of x and y are not read again on this page. The layout below
                    // uses only x2 and y2.
                    x = posXTrhbp - 333; //posiciona en X "997";
                    y = posYTrhbp - 512; //posiciona en Y
                    x2 = posXTrhbp - 568;//posiciona en X

                    if (tIp == 1)
                    {
                        // y2 still equals the page height. The second template starts 0.4 rows
                        // (4.84 points) lower, and both then drop 4.8 rows (58.08 points) to the
                        // first table row.
                        y2 -= sum_line * 0.4f;
                    }
                    // y3t stores the table's left x (width − 568) so that each row can return to
                    // it.
                    float y3t = x2;//posiciona en X
                    y2 -= sum_line * 4.8f;
                    // Column widths for the five-text-cell table. Their sum, 120 + 100 + 75 + 94 +
                    // 145 = 534, puts each row's right-aligned amount at width − 34.
                    float pos1002 = 120;
                    float pos206 = 100;
                    float pos207 = 75;
                    float pos904 = 94;
                    float pos1005 = 145;
                    // Each of the four rows prints five left-aligned datas3 entries and then one
                    // formatted amount, using six consecutive indices per row: 1–6, 7–12, 13–18,
                    // 19–24.
                    cb.ShowTextAligned(0, datas3[1], x2, y2, 0);
                    x2 += pos1002;
                    cb.ShowTextAligned(0, datas3[2], x2, y2, 0);
                    x2 += pos206;
                    cb.ShowTextAligned(0, datas3[3], x2, y2, 0);
                    x2 += pos207;
                    cb.ShowTextAligned(0, datas3[4], x2, y2, 0);
                    x2 += pos904;
                    cb.ShowTextAligned(0, datas3[5], x2, y2, 0);
                    x2 += pos1005;

                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[6], 8), x2, y2, 0);

                    x2 = y3t;
                    y2 -= sum_line * 1f;
                    cb.ShowTextAligned(0, datas3[7], x2, y2, 0);
                    x2 += pos1002;
                    cb.ShowTextAligned(0, datas3[8], x2, y2, 0);
                    x2 += pos206;
                    cb.ShowTextAligned(0, datas3[9], x2, y2, 0);
                    x2 += pos207;
                    cb.ShowTextAligned(0, datas3[10], x2, y2, 0);
                    x2 += pos904;
                    cb.ShowTextAligned(0, datas3[11], x2, y2, 0);
                    x2 += pos1005;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[12], 8), x2, y2, 0);


                    x2 = y3t;
                    y2 -= sum_line * 1f;
                    cb.ShowTextAligned(0, datas3[13], x2, y2, 0);
                    x2 += pos1002;
                    cb.ShowTextAligned(0, datas3[14], x2, y2, 0);
                    x2 += pos206;
                    cb.ShowTextAligned(0, datas3[15], x2, y2, 0);
                    x2 += pos207;
                    cb.ShowTextAligned(0, datas3[16], x2, y2, 0);
                    x2 += pos904;
                    cb.ShowTextAligned(0, datas3[17], x2, y2, 0);
                    x2 += pos1005;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[18], 8), x2, y2, 0);

                    x2 = y3t;
                    y2 -= sum_line * 1f;
                    cb.ShowTextAligned(0, datas3[19], x2, y2, 0);
                    x2 += pos1002;
                    cb.ShowTextAligned(0, datas3[20], x2, y2, 0);
                    x2 += pos206;
                    cb.ShowTextAligned(0, datas3[21], x2, y2, 0);//'sum20
                    x2 += pos207;
                    cb.ShowTextAligned(0, datas3[22], x2, y2, 0);
                    x2 += pos904;
                    cb.ShowTextAligned(0, datas3[23], x2, y2, 0);
                    x2 += pos1005;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[24], 8), x2, y2, 0);


                    // datas3[31] goes one row below in the same amount column. Indices 25 to 30
                    // are not drawn on this page.
                    y2 -= sum_line * 1f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[31], 8), x2, y2, 0);
                    float pos05c = 89.2f;
                    // Row pitch drops to 11.1 for the rest of the page, so all later sum_line
                    // multiples are slightly tighter.
                    sum_line -= 1;
                    // The lower grid has right-aligned columns every 89.2 from xt = 307, at x 307,
                    // 396.2, 485.4 and 574.6, starting from the absolute row y = 640.
                    float xt = 307;
                    x2 = xt;
                    y2 = 640;
                    x2 += pos05c * 1;
                    // The first row uses the second and fourth columns. The * 2 step jumps over
                    // the third column.
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[32], 8), x2, y2, 0);
                    x2 += pos05c * 2;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[33], 8), x2, y2, 0);
                    x2 = xt;
                    y2 -= sum_line * 1f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[34], 8), x2, y2, 0);
                    x2 += pos05c * 2;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[35], 8), x2, y2, 0);
                    x2 = xt;
                    y2 -= sum_line * 1f;
                    // A four-value row. datas3[38] is printed before datas3[37], so column order
                    // does not follow index order.
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[36], 8), x2, y2, 0);
                    x2 += pos05c * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[38], 8), x2, y2, 0);
                    x2 += pos05c * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[37], 8), x2, y2, 0);
                    x2 += pos05c * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[39], 8), x2, y2, 0);
                    x2 = xt;
                    y2 -= sum_line * 1f;
                    // Most rows from here fill only the second and fourth columns. Each row starts
                    // by resetting x2 to xt, so leftover x2 steps at the end of a row do not move
                    // the next one.
                    x2 += pos05c * 1;
                    // datas3[82] and [83] are printed between the rows for datas3[39] and [40].
                    // Their place comes from their position in this sequence, not from their
                    // index.
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[82], 8), x2, y2, 0);
                    x2 += pos05c * 1;
                    x2 += pos05c * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[83], 8), x2, y2, 0);
                    x2 = xt;
                    y2 -= sum_line * 1f;
                    x2 += pos05c * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[40], 8), x2, y2, 0);
                    x2 += pos05c * 1;
                    x2 += pos05c * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[41], 8), x2, y2, 0);
                    x2 = xt;
                    y2 -= sum_line * 1f;
                    x2 += pos05c * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[42], 8), x2, y2, 0);
                    x2 += pos05c * 1;
                    x2 += pos05c * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[43], 8), x2, y2, 0);
                    x2 = xt;
                    y2 -= sum_line * 1f;
                    x2 += pos05c * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[44], 8), x2, y2, 0);
                    x2 += pos05c * 1;
                    x2 += pos05c * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[45], 8), x2, y2, 0);

                    x2 = xt;
                    // A slightly shorter 0.81-row step, about 9 points. This row uses the first
                    // and third columns.
                    y2 -= sum_line * 0.81f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[46], 8), x2, y2, 0);
                    x2 += pos05c * 1;
                    x2 += pos05c * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[47], 8), x2, y2, 0);
                    x2 += pos05c * 1;
                    x2 = xt;
                    y2 -= sum_line * 1f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[48], 8), x2, y2, 0);
                    x2 += pos05c * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[50], 8), x2, y2, 0);
                    x2 += pos05c * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[49], 8), x2, y2, 0);
                    x2 += pos05c * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[51], 8), x2, y2, 0);


                    x2 = xt;
                    y2 -= sum_line * 1f;
                    x2 += pos05c * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[52], 8), x2, y2, 0);
                    x2 += pos05c * 1;
                    x2 += pos05c * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[53], 8), x2, y2, 0);

                    x2 = xt;
                    y2 -= sum_line * 1f;
                    x2 += pos05c * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[54], 8), x2, y2, 0);
                    x2 += pos05c * 1;
                    x2 += pos05c * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[55], 8), x2, y2, 0);
                    x2 = xt;
                    y2 -= sum_line * 1f;
                    x2 += pos05c * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[56], 8), x2, y2, 0);
                    x2 += pos05c * 1;
                    x2 += pos05c * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[57], 8), x2, y2, 0);
                    x2 = xt;
                    // A 2.5-row gap separates the next group of rows, which again use the first
                    // and third columns.
                    y2 -= sum_line * 2.5f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[58], 8), x2, y2, 0);
                    x2 += pos05c * 1;
                    x2 += pos05c * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[59], 8), x2, y2, 0);
                    x2 += pos05c * 1;
                    x2 = xt;
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[60], 8), x2, y2, 0);
                    x2 += pos05c * 1;
                    x2 += pos05c * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[61], 8), x2, y2, 0);
                    x2 += pos05c * 1;
                    x2 = xt;
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[62], 8), x2, y2, 0);
                    x2 += pos05c * 1;
                    x2 += pos05c * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[63], 8), x2, y2, 0);
                    x2 += pos05c * 1;
                    x2 = xt;
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[64], 8), x2, y2, 0);
                    x2 += pos05c * 1;
                    x2 += pos05c * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[65], 8), x2, y2, 0);
                    x2 += pos05c * 1;

                    x2 = xt;
                    y2 -= sum_line * 1;
                    // datas3[84] and [85] are printed between the rows for datas3[65] and [66].
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[84], 8), x2, y2, 0);
                    x2 += pos05c * 1;
                    x2 += pos05c * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[85], 8), x2, y2, 0);
                    x2 += pos05c * 1;

                    x2 = xt;
                    y2 -= sum_line * 1f;
                    x2 += pos05c * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[66], 8), x2, y2, 0);
                    x2 += pos05c * 1;
                    x2 += pos05c * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[67], 8), x2, y2, 0);
                    x2 = xt;
                    y2 -= sum_line * 2.7f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[68], 8), x2, y2, 0);
                    x2 += pos05c * 1;
                    x2 += pos05c * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[69], 8), x2, y2, 0);
                    x2 += pos05c * 1;
                    x2 = xt;
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[70], 8), x2, y2, 0);
                    x2 += pos05c * 1;
                    x2 += pos05c * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[71], 8), x2, y2, 0);
                    x2 += pos05c * 1;
                    x2 = xt;
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[72], 8), x2, y2, 0);
                    x2 += pos05c * 1;
                    x2 += pos05c * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[73], 8), x2, y2, 0);
                    x2 += pos05c * 1;
                    x2 = xt;
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[74], 8), x2, y2, 0);
                    x2 += pos05c * 1;
                    x2 += pos05c * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[75], 8), x2, y2, 0);
                    x2 += pos05c * 1;
                    x2 = xt;
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[76], 8), x2, y2, 0);
                    x2 += pos05c * 1;
                    x2 += pos05c * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[77], 8), x2, y2, 0);
                    x2 += pos05c * 1;
                    x2 = xt;
                    y2 -= sum_line * 1;
                    x2 += pos05c * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[78], 8), x2, y2, 0);
                    x2 += pos05c * 1;
                    x2 += pos05c * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[79], 8), x2, y2, 0);
                    x2 = xt;
                    y2 -= sum_line * 1;
                    x2 += pos05c * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[80], 8), x2, y2, 0);
                    x2 += pos05c * 1;
                    x2 += pos05c * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas3[81], 8), x2, y2, 0);
                    x2 = xt;
                    y2 -= sum_line * 2.2f;

                    // y2gen marks the top of a block of sub-columns. The cursor returns here later
                    // so a second column can run parallel to the first.
                    float y2gen = y2; //genero la variable que llebara la posicion original de Y2
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas32[1], 8), x2, y2, 0);
                    y2 -= sum_line * 3.0f;
                    x2 -= pos05c * 1.2f;
                    // Text fields in this block join two datas32 entries with a space, such as
                    // datas32[36] and [2], and are printed right-aligned without number
                    // formatting.
                    cb.ShowTextAligned(2, datas32[36] + " " + datas32[2], x2, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, datas32[37] + " " + datas32[3], x2, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, datas32[38] + " " + datas32[4], x2, y2, 0);
                    x2 = xt;
                    y2 -= sum_line * 0.9f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas32[5], 8), x2, y2, 0);
                    y2 -= sum_line * 3.9f;
                    x2 -= pos05c * 1.2f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas32[6], 8), x2, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas32[7], 8), x2, y2, 0);
                    y2 -= sum_line * 1.9f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas32[8], 8), x2, y2, 0);
                    y2 -= sum_line * 1.9f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas32[34], 8), x2, y2, 0);
                    y2 -= sum_line * 2.5f;
                    // datas32[39] joined with datas32[35], printed as text 2.5 rows below
                    // datas32[34].
                    cb.ShowTextAligned(2, datas32[39] + " " + datas32[35], x2, y2, 0);
                    x2 = xt;
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas32[9], 8), x2, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas32[10], 8), x2, y2, 0);
                    //primera rebanada
                    x2 = xt;
                    // Returns to the saved top so the next column (datas32[11] onward, at xt + 1.8
                    // columns) lines up with the one just drawn.
                    y2 = y2gen;//ser restauro a su ubicacion diferente para que pueda ser en varias lineas
                    y2 -= sum_line * 3.0f;

                    x2 += pos05c * 1.8f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas32[11], 8), x2, y2, 0);
                    y2 -= sum_line * 1.1f;
                    cb.ShowTextAligned(2, datas32[40] + " " + datas32[12], x2, y2, 0);
                    y2 -= sum_line * 1.1f;
                    cb.ShowTextAligned(2, datas32[41] + " " + datas32[13], x2, y2, 0);
                    x2 = xt;
                    y2 -= sum_line * 1.3f;
                    x2 += pos05c * 3;
                    // The last value of each group goes in the right-most column, at xt + 3 × 89.2
                    // = 574.6.
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas32[14], 8), x2, y2, 0);
                    //sgunda rebanada
                    x2 = xt;
                    // The next group starts 3.7 rows further down on the same sub-column x.
                    y2 -= sum_line * 3.7f;
                    x2 += pos05c * 1.8f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas32[15], 8), x2, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, datas32[42] + " " + datas32[16], x2, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, datas32[43] + " " + datas32[17], x2, y2, 0);
                    x2 = xt;
                    y2 -= sum_line * 1.5f;
                    x2 += pos05c * 3;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas32[18], 8), x2, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas32[19], 8), x2, y2, 0);
                    y2 -= sum_line * 2f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas32[20], 8), x2, y2, 0);
                    //tercera rebanada
                    x2 = xt;
                    // A new top for the last block is saved in y2gen and restored before
                    // datas32[28]. This lets datas32[28] to [33] run down the right column beside
                    // datas32[21] to [27].
                    y2 -= sum_line * 5f;
                    y2gen = y2;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas32[21], 8), x2, y2, 0);
                    x2 = xt;
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas32[22], 8), x2, y2, 0);
                    x2 = xt;
                    y2 -= sum_line * 2f;

                    x2 -= pos05c * 1.2f;
                    // datas32[23] and [25] sit 1.2 columns to the left and 5 points higher than
                    // the value on their row.
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas32[23], 8), x2, y2 + 5, 0);
                    x2 += pos05c * 1.2f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas32[24], 8), x2, y2, 0);
                    x2 = xt;
                    y2 -= sum_line * 1f;
                    x2 -= pos05c * 1.2f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas32[25], 8), x2, y2 + 5, 0);
                    x2 += pos05c * 1.2f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas32[26], 8), x2, y2, 0);
                    x2 = xt;
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas32[27], 8), x2, y2, 0);
                    y2 = y2gen;
                    x2 = xt;
                    x2 += pos05c * 3;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas32[28], 8), x2, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas32[29], 8), x2, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas32[30], 8), x2, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas32[31], 8), x2, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas32[32], 8), x2, y2, 0);
                    y2 -= sum_line * 1;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas32[33], 8), x2, y2, 0);

                    // On this page the footer uses Courier at 7 pt and sits 10 points above the
                    // bottom edge.
                    cb.SetFontAndSize(bf2, 7);
                    if (IMPPUESTOC == true)
                    {
                        cb.ShowTextAligned(2, trans.Company, posXTrhbp - 50, 10, 0);
                    }
                    if (Vercionestudiantyl == true)
                    {
                        datasalidasyactivado = true;
                        cb.SetFontAndSize(bf2, 17);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", posXTrhbp - 420, posYTrhbp - 52, 90);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", posXTrhbp - 220, posYTrhbp - 52, 90);
                    }
                    if (datasalidasyactivado == false)
                    {
                        cb.SetFontAndSize(bfs, 170);
                        cb.ShowTextAligned(2, "VOID", posXTrhbp - 20, posYTrhbp - 352, 0);
                    }
                    cb.EndText();
                }

                if (Cuatro == true)
                {
                    // Cuatro is cleared at the start of page 4, and every cursor and sum_line is
                    // reset as on the previous pages.
                    Cuatro = false;
                    x2 = posXTrhbp;//posiciona en X "997";
                    y2 = posYTrhbp;//posiciona en Y
                    x = posXTrhbp;//posiciona en X "997";
                    y = posYTrhbp;//posiciona en Y
                    sum_line = 12.1f;//tamaño sugerido para uso de lineas
                    y3 = posYTrhbp;//posiciona en Y
                    x3 = posXTrhbp;//posiciona en X "997";
                    doc.NewPage();
                    PdfImportedPage page4 = writer.GetImportedPage(readerb, 4);
                    cb.AddTemplate(page4, 0, 0);
                    cb.SetFontAndSize(bfs, 8.5f);


                    x -= 470;//posiciona en X
                    y -= 8;//posiciona en Y

                    cb.BeginText();
                    cb.ShowTextAligned(0, heding[37] + " " + heding[10], x + 50, y, 0);

                    cb.SetFontAndSize(bfs, 8.5f);
                    // First row 570 from the right edge and 5.5 rows below the top, 0.4 rows more
                    // on the second template. It holds datas4[1] and datas4[2].
                    x2 -= 570;//posiciona en X
                    y2 -= sum_line * 5.5f;

                    if (tIp == 1)
                    {
                        y2 -= sum_line * 0.4f;
                    }

                    cb.ShowTextAligned(0, datas4[1], x2, y2, 0);
                    x2 += 260;
                    cb.ShowTextAligned(0, datas4[2], x2, y2, 0);
                    // Two steps add up to a 270-point jump to the amount column. The three amounts
                    // below are right-aligned there, and datas4[5] sits 20 further left.
                    x2 += 146;
                    x2 += 124;
                    y2 -= sum_line * 1.2f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas4[3], 8), x2, y2, 0);
                    y2 -= sum_line * 1.2f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas4[4], 8), x2, y2, 0);
                    y2 -= sum_line * 1f;
                    cb.ShowTextAligned(2, trans.FormatNumeroComayCent(datas4[5], 8), x2 - 20, y2, 0);

                    // Yes/no pattern for this page: "1" marks the box at x and "0" marks the box
                    // 13 to the right. Any other value, including an empty string, leaves both
                    // boxes blank.
                    x = 287;//posiciona en X
                    y = 644;//posiciona en Y

                    if (datas4[31] == "1")
                    {
                        cb.ShowTextAligned(0, "X", x, y, 0);
                    }
                    if (datas4[31] == "0")
                    {
                        cb.ShowTextAligned(0, "X", x + 13, y, 0);
                    }
                    // Remembers this row so the right-hand column of questions can start level
                    // with it later.
                    float ytemporalx = y;

                    x2 = 142; //posiciona en X
                    y2 = 620;//posiciona en Y

                    cb.ShowTextAligned(0, datas4[9], x2 - 20, y2, 0);
                    y2 -= sum_line * 1f;
                    cb.ShowTextAligned(0, datas4[10], x2 - 20, y2, 0);
                    y2 -= sum_line * 1f;
                    cb.ShowTextAligned(0, datas4[11], x2 - 20, y2, 0);
                    y2 -= sum_line * 1f;
                    cb.ShowTextAligned(0, datas4[6], x2 + 20, y2, 0);
                    y2 -= sum_line * 1f;
                    cb.ShowTextAligned(0, datas4[7], x2 - 40, y2, 0);

                    // x becomes 72 for a left group of marks starting at y 547.
                    x -= 215;//posiciona en X
                    y = 547;//posiciona en Y

                    if (tIp == 1)
                    {
                        y = y + (sum_line * 0);
                    }

                    if (datas4[32] == "1")
                    {
                        cb.ShowTextAligned(0, "X", x, y, 0);
                    }
                    // Here the mark depends on datas4[33] being "0" rather than on datas4[32]. It
                    // is placed 150 right and 7.5 lower on the second template, or 128 right on
                    // the default one.
                    if (datas4[33] == "0")
                    {
                        if (tIp == 1)
                        {
                            cb.ShowTextAligned(0, "X", x + 150, y - 7.5f, 0);
                        }
                        else
                        {
                            cb.ShowTextAligned(0, "X", x + 128, y, 0);
                        }
                    }
                    y -= sum_line * 1f;
                    if (datas4[34] == "1")
                    {
                        cb.ShowTextAligned(0, "X", x, y, 0);
                    }
                    // x2 is still 142 from the text lines above, so datas4[12] goes at x 167 on
                    // this row.
                    cb.ShowTextAligned(0, datas4[12], x2 + 25, y, 0);

                    // Back to x 287 for the main stack of yes/no questions. The second template
                    // starts it 1.2 rows lower.
                    x = 287;//posiciona en X
                    if (tIp == 1)
                    {
                        y -= sum_line * 1.2f;
                    }
                    y -= sum_line * 2.1f;
                    if (datas4[35] == "1")
                    {
                        cb.ShowTextAligned(0, "X", x, y, 0);
                    }
                    if (datas4[35] == "0")
                    {
                        cb.ShowTextAligned(0, "X", x + 13, y, 0);
                    }
                    y -= sum_line * 1f;
                    if (datas4[36] == "1")
                    {
                        cb.ShowTextAligned(0, "X", x, y, 0);
                    }
                    if (datas4[36] == "0")
                    {
                        cb.ShowTextAligned(0, "X", x + 13, y, 0);
                    }
                    y -= sum_line * 2f;
                    if (datas4[37] == "1")
                    {
                        cb.ShowTextAligned(0, "X", x, y, 0);
                    }
                    if (datas4[37] == "0")
                    {
                        cb.ShowTextAligned(0, "X", x + 13, y, 0);
                    }

                    // The index order is not the row order: datas4[43] is printed right after
                    // datas4[37], before datas4[45] to [48].
                    y -= sum_line * 1f;
                    if (datas4[43] == "1")
                    {
                        cb.ShowTextAligned(0, "X", x, y, 0);
                    }
                    if (datas4[43] == "0")
                    {
                        cb.ShowTextAligned(0, "X", x + 13, y, 0);
                    }
                    y -= sum_line * 2.7f;
                    if (datas4[45] == "1")
                    {
                        cb.ShowTextAligned(0, "X", x, y, 0);
                    }
                    if (datas4[45] == "0")
                    {
                        cb.ShowTextAligned(0, "X", x + 13, y, 0);
                    }
                    y -= sum_line * 1f;
                    if (datas4[46] == "1")
                    {
                        cb.ShowTextAligned(0, "X", x, y, 0);
                    }
                    if (datas4[46] == "0")
                    {
                        cb.ShowTextAligned(0, "X", x + 13, y, 0);
                    }
                    y -= sum_line * 3f;
                    if (datas4[47] == "1")
                    {
                        cb.ShowTextAligned(0, "X", x, y, 0);
                    }
                    if (datas4[47] == "0")
                    {
                        cb.ShowTextAligned(0, "X", x + 13, y, 0);
                    }
                    y -= sum_line * 1f;
                    if (datas4[48] == "1")
                    {
                        cb.ShowTextAligned(0, "X", x, y, 0);
                    }
                    if (datas4[48] == "0")
                    {
                        cb.ShowTextAligned(0, "X", x + 13, y, 0);
                    }
                    // The right-hand stack of questions is at x 562, starting 7 above the
                    // remembered row (644 + 7 = 651). The second template starts it another half
                    // row higher.
                    x += 275;//posiciona en X
                    y = ytemporalx + 7;//posiciona en Y
                    if (tIp == 1)
                    {
                        y = y + (sum_line * 0.5f);
                    }

                    if (datas4[49] == "1")
                    {
                        cb.ShowTextAligned(0, "X", x, y, 0);
                    }
                    if (datas4[49] == "0")
                    {
                        cb.ShowTextAligned(0, "X", x + 13, y, 0);
                    }
                    y -= sum_line * 1f;
                    if (datas4[50] == "1")
                    {
                        cb.ShowTextAligned(0, "X", x, y, 0);
                    }
                    if (datas4[50] == "0")
                    {
                        cb.ShowTextAligned(0, "X", x + 13, y, 0);
                    }

                    y -= sum_line * 3f;
                    if (datas4[38] == "1")
                    {
                        cb.ShowTextAligned(0, "X", x, y, 0);
                    }
                    if (datas4[38] == "0")
                    {
                        cb.ShowTextAligned(0, "X", x + 13, y, 0);
                    }
                    y -= sum_line * 2f;
                    if (datas4[39] == "1")
                    {
                        cb.ShowTextAligned(0, "X", x, y, 0);
                    }
                    if (datas4[39] == "0")
                    {
                        cb.ShowTextAligned(0, "X", x + 13, y, 0);
                    }
                    y -= sum_line * 2f;
                    if (datas4[40] == "1")
                    {
                        cb.ShowTextAligned(0, "X", x, y, 0);
                    }
                    if (datas4[40] == "0")
                    {
                        cb.ShowTextAligned(0, "X", x + 13, y, 0);
                    }
                    y -= sum_line * 3f;
                    if (datas4[41] == "1")
                    {
                        cb.ShowTextAligned(0, "X", x, y, 0);
                    }
                    if (datas4[41] == "0")
                    {
                        cb.ShowTextAligned(0, "X", x + 13, y, 0);
                    }
                    // datas4[13] is printed as text 160 left of the mark column, one row below the
                    // datas4[41] question.
                    cb.ShowTextAligned(0, datas4[13], x - 160, y - 1 * sum_line, 0);


                    y -= sum_line * 2.9f;
                    if (datas4[42] == "1")
                    {
                        cb.ShowTextAligned(0, "X", x, y, 0);
                    }
                    if (datas4[42] == "0")
                    {
                        cb.ShowTextAligned(0, "X", x + 13, y, 0);
                    }

                    if (tIp == 1)
                    {
                        y = y + sum_line * 0.2f;
                    }
                    // Four text lines hang below the datas4[42] mark at offsets of 1, 3, 4 and 6
                    // rows. The last one also moves y down by six rows.
                    cb.ShowTextAligned(0, datas4[14], x - 180, y - 1 * sum_line, 0);
                    cb.ShowTextAligned(0, datas4[15], x - 180, y - 3 * sum_line, 0);
                    cb.ShowTextAligned(0, datas4[16], x - 140, y - 4 * sum_line, 0);
                    cb.ShowTextAligned(0, datas4[17], x - 180, y = y - 6 * sum_line, 0);
                    // The 0.4-row x shift for the second template is undone two lines later, so
                    // the mark for datas4[44] ends up at the same x for both templates.
                    if (tIp == 1)
                    {
                        x = x + sum_line * 0.4f;
                    }

                    y -= sum_line * 1f;
                    if (tIp == 1)
                    {
                        x -= sum_line * 0.4f;
                    }
                    y -= sum_line * 1f;
                    if (datas4[44] == "1")
                    {
                        cb.ShowTextAligned(0, "X", x, y, 0);
                    }
                    if (datas4[44] == "0")
                    {
                        cb.ShowTextAligned(0, "X", x + 13, y, 0);
                    }
                    // Both lines move y down one row as they print, placing datas4[18] and [19]
                    // below the datas4[44] mark.
                    cb.ShowTextAligned(0, datas4[18], x - 135, y = y - 1 * sum_line, 0);
                    cb.ShowTextAligned(0, datas4[19], x - 135, y = y - 1 * sum_line, 0);

                    // Absolute start of the bottom section at x 50, y 200. The second template
                    // starts it 0.8 rows higher.
                    y2 = 200;
                    x2 = 50;
                    if (tIp == 1)
                    {
                        y2 = y2 + sum_line * (0.8f);
                    }




                    // 'metodo online web 1 decupado
                    string[] cssanrt = new string[100];

                    // Fallback record of 100 two-space strings, used when BinRecordLector returns
                    // null, so the index reads below (up to 21) still succeed and print only
                    // blanks.
                    for (int jf = 0; jf < cssanrt.Length; jf++)
                    {
                        cssanrt[jf] = "  ";
                    }
                    // The helper's result is indexed up to [21] below. A non-null array with fewer
                    // entries would throw and land in the catch.
                    string[] cssanr = trans.BinRecordLector(dt.SetupyConfig, "");
                    if (cssanr == null)
                    {
                        cssanr = cssanrt;
                    }

                    //pidiendo esta referencia
                    cb.ShowTextAligned(0, cssanr[1] + " " + cssanr[2] + " " + cssanr[6] + " " + cssanr[7], 50, y2, 0);

                    // unitx is the pitch of the six-box field that follows, filled right-justified
                    // from cssanr[12]. With the two-space fallback only the last two boxes receive
                    // characters.
                    float unitx = 11;

                    // The six boxes start 242 right of x 50, at x 292, and step by 11.
                    x2 += 242;

                    int yeararr = 12;
                    if (cssanr[yeararr].Length > 5)
                    {
                        cb.ShowTextAligned(0, cssanr[yeararr].Substring(cssanr[yeararr].Length - 6, 1), x2, y2, 0);
                    }
                    x2 += unitx;
                    if (cssanr[yeararr].Length > 4)
                    {
                        cb.ShowTextAligned(0, cssanr[yeararr].Substring(cssanr[yeararr].Length - 5, 1), x2, y2, 0);
                    }
                    x2 += unitx;
                    if (cssanr[yeararr].Length > 3)
                    {
                        cb.ShowTextAligned(0, cssanr[yeararr].Substring(cssanr[yeararr].Length - 4, 1), x2, y2, 0);
                    }
                    x2 += unitx;
                    if (cssanr[yeararr].Length > 2)
                    {
                        cb.ShowTextAligned(0, cssanr[yeararr].Substring(cssanr[yeararr].Length - 3, 1), x2, y2, 0);
                    }
                    x2 += unitx;
                    if (cssanr[yeararr].Length > 1)
                    {
                        cb.ShowTextAligned(0, cssanr[yeararr].Substring(cssanr[yeararr].Length - 2, 1), x2, y2, 0);
                    }
                    x2 += unitx;
                    if (cssanr[yeararr].Length > 0)
                    {
                        cb.ShowTextAligned(0, cssanr[yeararr].Substring(cssanr[yeararr].Length - 1, 1), x2, y2, 0);
                    }


                    // Moves 122 right and 25 down for the next field. The second template raises
                    // it by 0.2 rows.
                    x2 += 122;
                    y2 -= 25;

                    if (tIp == 1)
                    {
                        y2 += sum_line * 0.2f;
                    }

                    // The pitch grows to 11 + 4 − 1.9 = 13.1 for the nine-box field that follows.
                    unitx += 4 - 1.9f;
                    yeararr = 8;
                    cssanr[yeararr] = cssanr[yeararr].Replace(@"\", "");
                    cssanr[yeararr] = cssanr[yeararr].Replace("/", "");
                    cssanr[yeararr] = cssanr[yeararr].Replace("-", "");
                    cssanr[yeararr] = cssanr[yeararr].Replace(".", "");
                    cssanr[yeararr] = cssanr[yeararr].Replace(",", "");


                    cssanr[yeararr] = "";

                    if (cssanr[yeararr].Length > 8)
                    {
                        cb.ShowTextAligned(0, cssanr[yeararr].Substring(cssanr[yeararr].Length - 9, 1), x2, y2, 0);
                    }
                    x2 += unitx;
                    if (cssanr[yeararr].Length > 7)
                    {
                        cb.ShowTextAligned(0, cssanr[yeararr].Substring(cssanr[yeararr].Length - 8, 1), x2, y2, 0);
                    }
                    x2 += unitx;
                    if (cssanr[yeararr].Length > 6)
                    {
                        cb.ShowTextAligned(0, cssanr[yeararr].Substring(cssanr[yeararr].Length - 7, 1), x2, y2, 0);
                    }
                    x2 += unitx;
                    if (cssanr[yeararr].Length > 5)
                    {
                        cb.ShowTextAligned(0, cssanr[yeararr].Substring(cssanr[yeararr].Length - 6, 1), x2, y2, 0);
                    }
                    x2 += unitx;
                    if (cssanr[yeararr].Length > 4)
                    {
                        cb.ShowTextAligned(0, cssanr[yeararr].Substring(cssanr[yeararr].Length - 5, 1), x2, y2, 0);
                    }
                    x2 += unitx;
                    if (cssanr[yeararr].Length > 3)
                    {
                        cb.ShowTextAligned(0, cssanr[yeararr].Substring(cssanr[yeararr].Length - 4, 1), x2, y2, 0);
                    }
                    x2 += unitx;
                    if (cssanr[yeararr].Length > 2)
                    {
                        cb.ShowTextAligned(0, cssanr[yeararr].Substring(cssanr[yeararr].Length - 3, 1), x2, y2, 0);
                    }
                    x2 += unitx;
                    if (cssanr[yeararr].Length > 1)
                    {
                        cb.ShowTextAligned(0, cssanr[yeararr].Substring(cssanr[yeararr].Length - 2, 1), x2, y2, 0);
                    }
                    x2 += unitx;
                    if (cssanr[yeararr].Length > 0)
                    {
                        cb.ShowTextAligned(0, cssanr[yeararr].Substring(cssanr[yeararr].Length - 1, 1), x2, y2, 0);
                    }



                    //casilla x4
                    y2 += 25;
                    // The mark is drawn only when cssanr[16] is exactly "1", at 10 pt and placed
                    // from the page's left-hand x cursor. The font is then set back to 8.5 pt.
                    if (cssanr[16] == "1")
                    {
                        cb.SetFontAndSize(bfs, 10);
                        cb.ShowTextAligned(0, "X", x - 8, y2 + 5, 0);
                        cb.ShowTextAligned(0, "X", x - 8, y2 + 5, 0);
                        cb.SetFontAndSize(bfs, 8.5f);
                    }


                    // The subtraction inside the call moves x2 520 left for good. The next line
                    // then moves it 200 right for the address text.
                    y2 -= sum_line * 3f;
                    //move x4
                    cb.ShowTextAligned(0, cssanr[3], x2 -= 520, y2 + sum_line * 1f, 0);

                    y2 -= sum_line * 1f;
                    //move x3
                    x2 += 200;
                    cb.ShowTextAligned(0, cssanr[4] + " " + cssanr[10] + "  " + cssanr[11] + "  " + cssanr[13], x2, y2, 0);
                    // cssanr[14] and [21] are printed 477 right of the address on the same row.
                    cb.ShowTextAligned(0, cssanr[14] + "  " + cssanr[21], x2 + 477, y2, 0);

                    // The text block has to end here because the ellipse below is a path, and PDF
                    // does not allow drawing paths inside a text object.
                    cb.EndText();

                    // The oval is 12 wide and 6 tall, with its lower-left corner at 247,132 when
                    // heding[139] is "1". For any other value it is 24 further right, at 271,132.
                    float xsl = 247;// posiciona en X
                    float asl = 132;// posiciona en Y


                    if (heding[139] == "1")
                    {
                        cb.Ellipse(0 + xsl, 0 + asl, 12 + xsl, 6 + asl);
                        // Fill colour is set to blue before Fill, so the marker comes out blue,
                        // and the colour stays set on the content stream for later drawing on this
                        // page.
                        cb.SetColorFill(iTextSharp.text.Color.BLUE);
                        cb.Fill();
                        cb.Stroke();
                    }
                    else
                    {
                        xsl += 24;

                        if (tIp == 1)
                        {
                            x2 += 2;
                        }

                        cb.Ellipse(0 + xsl, 0 + asl, 12 + xsl, 6 + asl);
                        cb.SetColorFill(iTextSharp.text.Color.BLUE);
                        cb.Fill();
                        cb.Stroke();
                    }

                    // A new text block is needed for the footer because the previous one was
                    // closed for the ellipse. Here it sits 120 points above the bottom edge.
                    cb.BeginText();
                    if (IMPPUESTOC == true)
                    {
                        cb.ShowTextAligned(2, trans.Company, posXTrhbp - 50, posYTrhbp - yTrhbp + 120, 0);
                    }
                    cb.EndText();
                    // On this page each banner and the VOID stamp open and close their own text
                    // block, since no text block is left open after the footer.
                    if (Vercionestudiantyl == true)
                    {
                        datasalidasyactivado = true;
                        cb.SetFontAndSize(bf2, 17);
                        cb.BeginText();
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", posXTrhbp - 420, posYTrhbp - 52, 90);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", posXTrhbp - 220, posYTrhbp - 52, 90);
                        cb.EndText();
                    }
                    if (datasalidasyactivado == false)
                    {
                        cb.SetFontAndSize(bfs, 170);
                        cb.BeginText();
                        cb.ShowTextAligned(2, "VOID", posXTrhbp - 20, posYTrhbp - 352, 0);
                        cb.EndText();
                    }
                }

                // Closing the document finishes the PDF file on disk. Only then is true returned.
                doc.Close();
                return true;
            }
            catch (Exception e)
            {

                // A fresh Cautom is created here because trans from the try block is out of scope.
                // trampa receives code 1 and the exception message with a fixed suffix, and the
                // method returns false.
                automlib.Cautom trans = new automlib.Cautom();
                trans.trampa(1, e.Message + ".errror  creando d1");
                return false;
            }

        }
        #endregion

    }
}
