/*
 * Draws annex pages onto a PDF. anejoH walks the Hdatastr array, and for each index s whose entry
 * equals dt.DSP and whose selection flags pass, it starts a new page and lays page 38 of reader
 * over it. It then writes header text, filled marks and amounts at fixed coordinates. Every field
 * of the matched record is fetched as Hdatastr[offset + s], with tipodep choosing between the h
 * and w offset sets, and tIp equal to 1 nudging many positions by a few units. The instance
 * properties basio, Vercionestudiantyl, Borrador and datasalidasyactivado decide what is drawn,
 * and the student branch sets datasalidasyactivado so that it stays on for later calls. Pages are
 * opened through document.NewPage and drawn through cb, and the same document is returned even
 * when an exception is caught and reported through c.trampa.
 */
using automlib;
using System;
using iTextSharp.text;
using iTextSharp.text.pdf;
using System.Windows.Forms;



namespace GarveMex
{
    /// <summary>
    /// Settings on an instance carry over between calls: datasalidasyactivado, once set true by the
    /// student branch of anejoH, stays true for every later page drawn through the same object
    /// unless the caller clears it.
    /// </summary>
    public partial class ClassFormalargNew
    {
        /// <summary>
        /// Returns the document it was given after adding zero or more pages. heding is read by
        /// fixed index up to 200 once the fields are filled, so it needs at least 201 entries then.
        /// Hdatastr is read as Hdatastr[offset + s] with offsets up to 170. tIp equal to 1 applies
        /// small coordinate shifts and any other value uses the base positions. tipodep selects the
        /// h or w offset set, and for any other value no page is drawn unless basio is set.
        /// </summary>
        internal Document anejoH(string[] heding, Document document, PdfContentByte cb, Efiledataextra ef, PdfWriter writer, PdfReader reader, int tIp, string tipodep, string[] Hdatastr)
        {
            // Any exception ends the whole loop, including an index past the end of heding or
            // Hdatastr. Pages already added stay in document, and the catch returns it as it
            // stands.
            try
            {
                // US Letter size in points (612 by 792). All absolute positions below are measured
                // from it, with x growing to the right and y growing upward from the bottom-left
                // corner, as in PDF page space.
                float WIDTH_MEDIOcarta = 612;
                float HEIGHT_MEDIOcarta = 792;


                // Starting cursor values. Every one of X, Y, HEIGHT, HEIGHT_T, WIDTH_T and
                // interlineado is overwritten at the top of each drawn page, so only the values
                // assigned there matter for placement.
                float paso = 20;
                float HEIGHT = 780;
                float X = paso;
                float Y = HEIGHT;
                float interlineado = 9;

                float HEIGHT_T = HEIGHT;
                float WIDTH_T = paso;


                // Every SetFontAndSize call below uses this Helvetica-Bold font with the Cp1252
                // encoding, in sizes from 6 to 17 points.
                BaseFont Helvetica = BaseFont.CreateFont("Helvetica-Bold", "Cp1252", false);
                BaseFont cs = BaseFont.CreateFont(BaseFont.COURIER, BaseFont.CP1252, false);
                BaseFont cso = BaseFont.CreateFont(BaseFont.COURIER_BOLD, BaseFont.CP1252, false);

                float[] Allvalores = new float[12];



                // A null Hdatastr draws nothing, and the method returns document unchanged.
                if (Hdatastr != null)
                {
                    // s doubles as the record's position. The entry at s is the key compared with
                    // dt.DSP, and every field of that record is read at a fixed offset plus s. For
                    // example, with s = 2 and tipodep h, the page flag comes from Hdatastr[79] and
                    // the first name-line value from Hdatastr[60].
                    for (int s = 0; s < Hdatastr.Length; s++)
                    {

                        // Only entries equal to dt.DSP produce a page. The comparison is ordinal
                        // string equality, so case and surrounding spaces must match exactly.
                        // Several equal entries give several pages, in array order.
                        if (dt.DSP == Hdatastr[s])
                        {

                            // xx decides whether a page is drawn. ac is a scratch string reused
                            // for nearly every field read below, and it stays empty when tipodep
                            // is neither h nor w.
                            bool xx = false;
                            string ac = "";

                            // The page flag sits at offset 77 for h and at offset 62 for w. Only
                            // the exact string 1 turns it on; 01, " 1" or null leave xx false.
                            if (tipodep == "h")
                            {
                                ac = Hdatastr[77 + s];
                            }
                            if (tipodep == "w")
                            {
                                ac = Hdatastr[62 + s];
                            }


                            if (ac == "1")
                            {
                                xx = true;
                            }

                            // For w the flag alone is not enough: the value at offset 74 must be
                            // 7, or 2 or 4 after trimming, otherwise the page is dropped. Example:
                            // a value of 3 leaves yt at 0 and xx false even when the flag at
                            // offset 62 is 1.
                            if (tipodep == "w")
                            {
                                int yt = 0;
                                if (Hdatastr[74 + s] == "7")
                                    yt++;
                                if (Hdatastr[74 + s].Trim() == "2")
                                    yt++;
                                if (Hdatastr[74 + s].Trim() == "4")
                                    yt++;


                                if (yt == 0)
                                    xx = false;



                            }

                            // basio overrides every flag check above, including the h and w tests.
                            // A page is therefore drawn for each matching key even when tipodep is
                            // some other value.
                            if (basio)
                            {
                                xx = true;

                            }



                            // Each drawn page resets the cursors and the line step here. This
                            // keeps anything carried in X, Y, HEIGHT or interlineado from a
                            // previous record out of the next page; interlineado in particular is
                            // raised by 10 further down.
                            if (xx)
                            {
                                X = WIDTH_MEDIOcarta;
                                Y = HEIGHT_MEDIOcarta;
                                HEIGHT = HEIGHT_MEDIOcarta;

                                HEIGHT_T = HEIGHT_MEDIOcarta;
                                WIDTH_T = WIDTH_MEDIOcarta;
                                interlineado = 12.1f;
                                Y = HEIGHT_MEDIOcarta;
                                WIDTH_T = WIDTH_MEDIOcarta;
                                // The template comes from page 38 of reader for either tIp value.
                                // NewPage must come first so that AddTemplate at (0, 0) lands on
                                // the fresh page, beneath everything written afterwards.
                                int pag = 38;
                                if (tIp == 1) { pag = 38; }
                                document.NewPage();
                                PdfImportedPage page = writer.GetImportedPage(reader, pag);
                                cb.AddTemplate(page, 0, 0);
                                // Y becomes 695 and WIDTH_T becomes 244 (612 - 368). The header
                                // code below starts from this WIDTH_T but sets its own Y.
                                Y = Y - 97;
                                WIDTH_T = WIDTH_T - 368;
                                // This text block is closed at the end of the header line when the
                                // fields are filled. When basio is true it stays open and is
                                // closed only by the final EndText after the stamps.
                                cb.BeginText();
                                // Everything from here to the stamps fills in the filer's data.
                                // basio pages skip it and carry only the template and the stamps.
                                if (!basio)
                                {
                                    // The header line sits at y 722.5, or 725.5 for tIp 1, in
                                    // 6-point type.
                                    Y = 722.5f;


                                    if (tIp == 1)
                                    {
                                        WIDTH_T = WIDTH_T - 0;
                                        Y = Y + 3;

                                    }

                                    cb.SetFontAndSize(Helvetica, 6);
                                    string txt = "";




                                    // The assignment inside the call moves WIDTH_T to 242.5 before
                                    // heding[12] is placed there, and the later positions chain
                                    // from it. The header line's values land at x 242.5, 272.5,
                                    // 310.5, 368.5, 395.5 and 438.5: heding[12], the start value,
                                    // heding[14], heding[21], the end value and heding[15].
                                    cb.ShowTextAligned(0, heding[12], WIDTH_T = WIDTH_T - 1.5f, Y, 0);
                                    WIDTH_T = WIDTH_T + 30;
                                    txt = "enero";


                                    if (heding[200] == "1")
                                        txt = heding[13];
                                    txt = heding[13];


                                    cb.ShowTextAligned(0, txt, WIDTH_T, Y, 0);

                                    WIDTH_T = WIDTH_T + 40;
                                    cb.ShowTextAligned(0, heding[14], WIDTH_T - 2, Y, 0);
                                    WIDTH_T = WIDTH_T + 56;
                                    cb.ShowTextAligned(0, heding[21], WIDTH_T, Y, 0);
                                    WIDTH_T = WIDTH_T + 30;
                                    // The end value defaults to the literal diciembre. It is
                                    // replaced by heding[16] when heding[38] or heding[200] is
                                    // exactly 1.
                                    txt = "diciembre";
                                    if (heding[38] == "1")
                                        txt = heding[16];
                                    if (heding[200] == "1")
                                        txt = heding[16];


                                    cb.ShowTextAligned(0, txt, WIDTH_T - 3, Y, 0);
                                    WIDTH_T = WIDTH_T + 40;
                                    cb.ShowTextAligned(0, heding[15], WIDTH_T, Y, 0);


                                    // Closes the 6-point header block. HEIGHT still holds 792 from
                                    // the reset, so the next line sits at y 679.
                                    cb.EndText();

                                    cb.SetFontAndSize(Helvetica, 9);
                                    WIDTH_T = 50;
                                    Y = HEIGHT - 113;
                                    cb.BeginText();
                                    // heding[24], heding[23], heding[22] and heding[29] are joined
                                    // with two spaces into one line at x 50. heding[28] and
                                    // heding[46] then go at x 480, 18 units above and 4 units
                                    // below that line.
                                    cb.ShowTextAligned(0, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29], WIDTH_T, Y, 0);
                                    WIDTH_T = WIDTH_T + 430;

                                    if (tIp == 1)
                                    {
                                        WIDTH_T = WIDTH_T - 0;
                                        Y = Y + 0;
                                    }

                                    cb.ShowTextAligned(0, heding[28], WIDTH_T, Y + 18, 0);
                                    cb.ShowTextAligned(0, heding[46], WIDTH_T, Y - 4, 0);
                                    // The text object must end before the marks are drawn. PDF
                                    // does not allow path operators such as this ellipse inside a
                                    // text object, so every Ellipse below sits between this
                                    // EndText and the BeginText further down.
                                    cb.EndText();






                                    cb.SetFontAndSize(Helvetica, 8.5f);

                                    // The first pair of marks sits at y 645, or 644 for tIp 1. The
                                    // left mark is at x 257 (205 for tIp 1) and the right one 95
                                    // further along, or 81 for tIp 1, giving 352 or 286.
                                    WIDTH_T = 257;
                                    Y = HEIGHT - 147;

                                    if (tIp == 1)
                                    {
                                        WIDTH_T = WIDTH_T - 52;
                                        Y = Y - 1;

                                    }

                                    ac = "";
                                    string ps = Hdatastr[55 + s];//NIT
                                    // h reads this two-way choice from offset 74 and w from offset
                                    // 55. The value 1 fills the left mark, 2 fills the right one,
                                    // and anything else leaves both empty.
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[74 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[55 + s];
                                    }



                                    if (ac == "1")
                                    {
                                        // Each mark is an ellipse whose corner arguments are
                                        // (WIDTH_T, Y) and (WIDTH_T + 12, Y + 8), so Y is the
                                        // bottom edge of the mark rather than a text baseline.
                                        // SetColorFill comes after the path is built and before
                                        // Fill, so the mark is filled in black.
                                        cb.Ellipse(0 + WIDTH_T, Y, 12 + WIDTH_T, 8 + Y);
                                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                                        cb.Fill();
                                        cb.Stroke();
                                    }


                                    WIDTH_T = WIDTH_T + 95;
                                    if (tIp == 1)
                                    {
                                        WIDTH_T = WIDTH_T - 14;
                                        Y = Y - 0;

                                    }

                                    if (ac == "2")
                                    {
                                        cb.Ellipse(0 + WIDTH_T, Y, 12 + WIDTH_T, 8 + Y);
                                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                                        cb.Fill();
                                        cb.Stroke();
                                    }

                                    // The next row is 15 lower, at x 175 (150 for tIp 1). Exactly
                                    // one of its two marks is always filled: the left one when
                                    // esun is 2, otherwise the right one at +91 (+87 for tIp 1).
                                    WIDTH_T = 175;
                                    Y = Y - 15;

                                    if (tIp == 1)
                                    {
                                        WIDTH_T = WIDTH_T - 25;
                                        Y = Y - 0;

                                    }

                                    // For h, esun counts how many of the flags at offsets 70, 65
                                    // and 69 equal 1. Only a count of exactly 2 picks the left
                                    // mark, so 0, 1 or 3 all fill the right one. Example: flags 1,
                                    // 0, 1 give 2 and the left mark at x 175.
                                    int esun = 0;

                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[70 + s];
                                    }

                                    if (ac == "1")
                                        esun = esun + 1;

                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[65 + s];
                                    }

                                    if (ac == "1")
                                        esun = esun + 1;

                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[69 + s];

                                    }

                                    if (ac == "1")
                                        esun = esun + 1;

                                    // For w the count is replaced outright by 2 when offset 160
                                    // holds 1, and by 1 otherwise. The h flags are not read.
                                    if (tipodep == "w")
                                    {
                                        esun = 1;
                                        ac = Hdatastr[160 + s];

                                        if (Hdatastr[160 + s] == "1")
                                            esun = 2;
                                    }





                                    if (esun == 2)
                                    {
                                        cb.Ellipse(0 + WIDTH_T, Y, 12 + WIDTH_T, 8 + Y);
                                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                                        cb.Fill();
                                        cb.Stroke();
                                    }
                                    else
                                    {
                                        if (tIp == 1)
                                        {
                                            WIDTH_T = WIDTH_T - 4;
                                            Y = Y - 0;

                                        }

                                        WIDTH_T = WIDTH_T + 91;
                                        cb.Ellipse(0 + WIDTH_T, Y, 12 + WIDTH_T, 8 + Y);
                                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                                        cb.Fill();
                                        cb.Stroke();
                                    }




                                    // This row is 25.41 lower, with marks at x 43 and 229 (231 for
                                    // tIp 1). Both types drive them from offsets 156 and 157.
                                    WIDTH_T = 43;
                                    Y = Y - 25.41f;

                                    if (tIp == 1)
                                    {
                                        WIDTH_T = WIDTH_T + 0;
                                        Y = Y - 0;

                                    }

                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[156 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[156 + s];
                                    }
                                    if (ac == "1")
                                    {
                                        cb.Ellipse(0 + WIDTH_T, Y, 12 + WIDTH_T, 8 + Y);
                                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                                        cb.Fill();
                                        cb.Stroke();
                                    }

                                    WIDTH_T = WIDTH_T + 186;
                                    if (tIp == 1)
                                    {
                                        WIDTH_T = WIDTH_T + 2;
                                        Y = Y - 0;

                                    }
                                    ac = "";
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[157 + s];
                                    }
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[157 + s];
                                    }
                                    if (ac == "1")
                                    {
                                        cb.Ellipse(0 + WIDTH_T, Y, 12 + WIDTH_T, 8 + Y);
                                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                                        cb.Fill();
                                        cb.Stroke();
                                    }


                                    // This row is 11 lower. The left mark at x 43 comes from
                                    // offset 34 for w but offset 158 for h. The marks at x 333
                                    // (297 for tIp 1) and 164 further right read offsets 169 and
                                    // 170 for both types.
                                    WIDTH_T = 43;
                                    Y = Y - 11;

                                    ac = "";
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[34 + s];
                                    }
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[158 + s];
                                    }
                                    ///beneficiario
                                    if (ac == "1")
                                    {
                                        cb.Ellipse(0 + WIDTH_T, Y, 12 + WIDTH_T, 8 + Y);
                                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                                        cb.Fill();
                                        cb.Stroke();
                                    }

                                    ac = "";

                                    WIDTH_T = WIDTH_T + 290;
                                    if (tIp == 1)
                                    {
                                        WIDTH_T = WIDTH_T - 36;
                                        Y = Y + 0;
                                    }

                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[169 + s];
                                    }
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[169 + s];
                                    }
                                    ///declarante
                                    if (ac == "1")
                                    {
                                        cb.Ellipse(0 + WIDTH_T, Y, 12 + WIDTH_T, 8 + Y);
                                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                                        cb.Fill();
                                        cb.Stroke();
                                    }
                                    WIDTH_T = WIDTH_T + 164;
                                    ac = "";
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[170 + s];
                                    }
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[170 + s];
                                    }
                                    ///apoderado
                                    if (ac == "1")
                                    {
                                        cb.Ellipse(0 + WIDTH_T, Y, 12 + WIDTH_T, 8 + Y);
                                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                                        cb.Fill();
                                        cb.Stroke();
                                    }

                                    // This row is 14.5 lower at x 159, or 12.5 lower at x 198 for
                                    // tIp 1. It has three marks from offsets 153, 154 and 155,
                                    // spaced 85 then 104 apart (92 then 96 for tIp 1).
                                    WIDTH_T = 159;
                                    Y = Y - 14.5f;



                                    if (tIp == 1)
                                    {
                                        WIDTH_T = WIDTH_T + 39;
                                        Y = Y + 2;
                                    }

                                    ac = "";
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[153 + s];
                                    }
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[153 + s];
                                    }
                                    if (ac == "1")
                                    {
                                        cb.Ellipse(0 + WIDTH_T, Y, 12 + WIDTH_T, 8 + Y);
                                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                                        cb.Fill();
                                        cb.Stroke();
                                    }


                                    WIDTH_T = WIDTH_T + 85;
                                    if (tIp == 1)
                                    {
                                        WIDTH_T = WIDTH_T + 7;
                                        Y = Y - 0;
                                    }

                                    ac = "";
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[154 + s];
                                    }
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[154 + s];
                                    }
                                    if (ac == "1")
                                    {
                                        cb.Ellipse(0 + WIDTH_T, Y, 12 + WIDTH_T, 8 + Y);
                                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                                        cb.Fill();
                                        cb.Stroke();
                                    }
                                    WIDTH_T = WIDTH_T + 104;
                                    if (tIp == 1)
                                    {
                                        WIDTH_T = WIDTH_T - 8;
                                        Y = Y + 0;
                                    }

                                    ac = "";
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[155 + s];
                                    }
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[155 + s];
                                    }
                                    if (ac == "1")
                                    {
                                        cb.Ellipse(0 + WIDTH_T, Y, 12 + WIDTH_T, 8 + Y);
                                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                                        cb.Fill();
                                        cb.Stroke();
                                    }


                                    // This text block stays open through every value and stamp
                                    // below. It is closed by the single EndText after the stamps.
                                    cb.BeginText();

                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[104 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[104 + s];
                                    }
                                    // Offset 104 is written 76 units right of the last mark's x,
                                    // on the same row, so it moves with any change to the spacing
                                    // of the marks above.
                                    cb.ShowTextAligned(0, ac, WIDTH_T + 76, Y, 0);



                                    // The next text row is 11 lower. Offsets 101, 102 and 103 land
                                    // at x 226, 271 and 321, or at 238, 288 and 338 for tIp 1,
                                    // because tIp 1 adds 12 and then 5 more to X.
                                    X = 226;
                                    Y = Y - 11;

                                    if (tIp == 1)
                                    {
                                        X = X + 12;
                                        Y = Y + 0;
                                    }

                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[101 + s];
                                    }
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[101 + s];
                                    }

                                    cb.ShowTextAligned(0, ac, X, Y, 0);
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[102 + s];
                                    }
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[102 + s];
                                    }

                                    if (tIp == 1)
                                    {
                                        X = X + 5;
                                        Y = Y + 0;
                                    }

                                    cb.ShowTextAligned(0, ac, X + 45, Y, 0);

                                    ac = "";
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[103 + s];
                                    }
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[103 + s];
                                    }


                                    cb.ShowTextAligned(0, ac, X + 95, Y, 0);

                                    if (tIp == 1)
                                    {
                                        X = X - 0;
                                        Y = Y - 0;
                                    }

                                    // This row is 30 lower at x 50. For the left value, w reads
                                    // offset 24 and h reads offset 58.
                                    Y = Y - 30;

                                    X = 50;

                                    ac = "";
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[24 + s];
                                    }
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[58 + s];
                                    }
                                    cb.ShowTextAligned(0, ac, X, Y, 0);

                                    // For h, the value at x 470 falls back from offset 88 to 151
                                    // to 12, taking the first non-empty string. A null entry is
                                    // not equal to the empty string, so it stops the chain and
                                    // prints as null. w reads offset 32 only.
                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[88 + s];
                                        if (ac == "")
                                            ac = Hdatastr[151 + s];
                                        if (ac == "")
                                            ac = Hdatastr[12 + s];

                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[32 + s];

                                    }
                                    cb.ShowTextAligned(0, ac, X + 420, Y, 0);

                                    // Only h pages write this block: an X at x 54 and offset 19 at
                                    // x 229, then 10 lower, offset 44 at x 324.
                                    Y = Y - 25;
                                    X = 59;


                                    if (tipodep == "h")
                                    {
                                        cb.ShowTextAligned(2, "X", X - 5, Y, 0);
                                    }

                                    if (tipodep == "h")
                                    {
                                        cb.ShowTextAligned(0, Hdatastr[19 + s], X + 170, Y, 0);
                                    }
                                    Y = Y - 10;

                                    if (tipodep == "h")
                                    {
                                        cb.ShowTextAligned(0, Hdatastr[44 + s], X + 265, Y, 0);

                                    }

                                    X = 59;

                                    // The net drop is 12 below the previous row.
                                    Y = Y - 25 + 13;

                                    // For w, offset 62 is the same flag that had to be 1 for this
                                    // page to pass, and basio is false inside this section. This X
                                    // at x 59 is therefore always drawn on w pages.
                                    ac = "";
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[62 + s];

                                    }
                                    if (ac == "1")
                                    {
                                        cb.ShowTextAligned(2, "X", X, Y, 0);

                                    }

                                    // Offset 155 is the same flag that filled the third mark
                                    // above. When it is 1, an X goes at x 274 (244 for tIp 1) with
                                    // offset 104 repeated 35 to its right. The assignment inside
                                    // the call moves X, but X is reset before its next use.
                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[155 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[155 + s];

                                    }

                                    if (tIp == 1)
                                    {
                                        X = X - 30;
                                        Y = Y - 1;
                                    }

                                    if (ac == "1")
                                    {
                                        cb.ShowTextAligned(2, "X", X = X + 215, Y, 0);

                                        ac = Hdatastr[104 + s];
                                        cb.ShowTextAligned(0, ac, X + 35, Y, 0);

                                    }


                                    // The amounts column starts 30 below the last row. x 574 (612
                                    // - 38) is kept in xx2 as the anchor for all right-hand
                                    // totals, and offset 105 is written there first.
                                    HEIGHT = Y;
                                    HEIGHT = HEIGHT - 30;
                                    X = WIDTH_MEDIOcarta - 38;



                                    if (tIp == 1)
                                    {
                                        HEIGHT = HEIGHT - 0;
                                    }
                                    ac = "";
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[105 + s];

                                    }
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[105 + s];

                                    }
                                    cb.ShowTextAligned(2, ac, X, HEIGHT, 0);
                                    float xx2 = X;

                                    // Rows are spaced by multiples of interlineado, which is 12.1
                                    // at this point, so this drop is 38.72.
                                    HEIGHT = HEIGHT - (interlineado * 3.2f);

                                    // Five-column rows start at x 87 (612 - 525) and step by 55,
                                    // 55, 55 and then 60, putting the columns at 87, 142, 197, 252
                                    // and 312. This row reads offsets 119 to 122, then 144.
                                    X = WIDTH_MEDIOcarta - 525;


                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[119 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[119 + s];
                                    }


                                    cb.ShowTextAligned(0, ac, X, HEIGHT, 0);
                                    X = X + 55;

                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[120 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[120 + s];
                                    }
                                    cb.ShowTextAligned(0, ac, X, HEIGHT, 0);
                                    X = X + 55;

                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[121 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[121 + s];
                                    }
                                    cb.ShowTextAligned(0, ac, X, HEIGHT, 0);
                                    X = X + 55;

                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[122 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[122 + s];
                                    }
                                    cb.ShowTextAligned(0, ac, X, HEIGHT, 0);
                                    X = X + 60;

                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[144 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[144 + s];
                                    }
                                    cb.ShowTextAligned(0, ac, X, HEIGHT, 0);

                                    // A drop of 20.57. The second row reads offsets 123 to 126,
                                    // then 143, and offset 106 goes at xx2 on the same line.
                                    HEIGHT = HEIGHT - (interlineado * 1.7f);





                                    X = WIDTH_MEDIOcarta - 525;
                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[123 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[123 + s];
                                    }
                                    cb.ShowTextAligned(0, ac, X, HEIGHT, 0);
                                    X = X + 55;


                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[124 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[124 + s];
                                    }
                                    cb.ShowTextAligned(0, ac, X, HEIGHT, 0);
                                    X = X + 55;


                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[125 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[125 + s];
                                    }
                                    cb.ShowTextAligned(0, ac, X, HEIGHT, 0);
                                    X = X + 55;


                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[126 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[126 + s];
                                    }
                                    cb.ShowTextAligned(0, ac, X, HEIGHT, 0);
                                    X = X + 60;

                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[143 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[143 + s];
                                    }
                                    cb.ShowTextAligned(0, ac, X, HEIGHT, 0);

                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[106 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[106 + s];
                                    }
                                    cb.ShowTextAligned(2, ac, xx2, HEIGHT, 0);

                                    // A drop of 49.61, plus 7.381 more for tIp 1. The third row
                                    // reads offsets 127 to 130, then 146.
                                    HEIGHT = HEIGHT - (interlineado * 4.1f);
                                    if (tIp == 1)
                                    {
                                        HEIGHT = HEIGHT - (interlineado * 0.61f);

                                    }

                                    X = WIDTH_MEDIOcarta - 525;
                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[127 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[127 + s];
                                    }
                                    cb.ShowTextAligned(0, ac, X, HEIGHT, 0);
                                    X = X + 55;

                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[128 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[128 + s];
                                    }
                                    cb.ShowTextAligned(0, ac, X, HEIGHT, 0);
                                    X = X + 55;


                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[129 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[129 + s];
                                    }
                                    cb.ShowTextAligned(0, ac, X, HEIGHT, 0);
                                    X = X + 55;


                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[130 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[130 + s];
                                    }
                                    cb.ShowTextAligned(0, ac, X, HEIGHT, 0);
                                    X = X + 60;

                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[146 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[146 + s];
                                    }
                                    cb.ShowTextAligned(0, ac, X, HEIGHT, 0);
                                    // A drop of 19.36. The fourth row reads offsets 131 to 134,
                                    // then 145, with offset 107 at x 484 (xx2 - 90) on the same
                                    // line.
                                    HEIGHT = HEIGHT - (interlineado * 1.6f);


                                    X = WIDTH_MEDIOcarta - 525;
                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[131 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[131 + s];
                                    }
                                    cb.ShowTextAligned(0, ac, X, HEIGHT, 0);
                                    X = X + 55;


                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[132 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[132 + s];
                                    }
                                    cb.ShowTextAligned(0, ac, X, HEIGHT, 0);
                                    X = X + 55;


                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[133 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[133 + s];
                                    }
                                    cb.ShowTextAligned(0, ac, X, HEIGHT, 0);
                                    X = X + 55;

                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[134 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[134 + s];
                                    }
                                    cb.ShowTextAligned(0, ac, X, HEIGHT, 0);
                                    X = X + 60;

                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[145 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[145 + s];
                                    }
                                    cb.ShowTextAligned(0, ac, X, HEIGHT, 0);


                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[107 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[107 + s];
                                    }
                                    cb.ShowTextAligned(2, ac, xx2 - 90, HEIGHT, 0);//TOTAL



                                    // A drop of 37.51, reduced by 1.21 for tIp 1. The fifth row
                                    // reads offsets 135 to 138, then 148.
                                    HEIGHT = HEIGHT - (interlineado * 3.1f);
                                    if (tIp == 1)
                                    {
                                        HEIGHT = HEIGHT + (interlineado * 0.1f);

                                    }

                                    X = WIDTH_MEDIOcarta - 525;



                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[135 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[135 + s];
                                    }
                                    cb.ShowTextAligned(0, ac, X, HEIGHT, 0);
                                    X = X + 55;

                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[136 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[136 + s];
                                    }
                                    cb.ShowTextAligned(0, ac, X, HEIGHT, 0);
                                    X = X + 55;

                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[137 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[137 + s];
                                    }
                                    cb.ShowTextAligned(0, ac, X, HEIGHT, 0);
                                    X = X + 55;


                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[138 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[138 + s];
                                    }
                                    cb.ShowTextAligned(0, ac, X, HEIGHT, 0);
                                    X = X + 60;

                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[148 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[148 + s];
                                    }
                                    cb.ShowTextAligned(0, ac, X, HEIGHT, 0);






                                    // A drop of 21.78 in two steps (12.1 plus 9.68), then 5 back
                                    // up for tIp 1. The sixth row reads offsets 139 to 142, then
                                    // 147, with offset 108 at x 484.
                                    HEIGHT = HEIGHT - interlineado;
                                    HEIGHT = HEIGHT - (interlineado * 0.8f);

                                    X = WIDTH_MEDIOcarta - 525;
                                    if (tIp == 1)
                                    {
                                        X = X + 0;
                                        HEIGHT = HEIGHT + 5;
                                    }



                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[139 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[139 + s];
                                    }
                                    cb.ShowTextAligned(0, ac, X, HEIGHT, 0);
                                    X = X + 55;

                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[140 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[140 + s];
                                    }
                                    cb.ShowTextAligned(0, ac, X, HEIGHT, 0);
                                    X = X + 55;


                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[141 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[141 + s];
                                    }
                                    cb.ShowTextAligned(0, ac, X, HEIGHT, 0);
                                    X = X + 55;


                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[142 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[142 + s];
                                    }
                                    cb.ShowTextAligned(0, ac, X, HEIGHT, 0);
                                    X = X + 60;

                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[147 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[147 + s];
                                    }
                                    cb.ShowTextAligned(0, ac, X, HEIGHT, 0);


                                    ac = "";
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[108 + s];
                                    }
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[108 + s];
                                    }

                                    cb.ShowTextAligned(2, ac, xx2 - 90, HEIGHT, 0);

                                    // interlineado becomes 22.1 for the remaining amount lines
                                    // only. The reset at the top of the next page brings it back
                                    // to 12.1, so the increase never builds up across records. The
                                    // next drop is 17.68.
                                    interlineado = interlineado + 10;
                                    HEIGHT = HEIGHT - (interlineado * 0.8f);



                                    // Offsets 109 and 110 are written as stored at xx2, one step
                                    // of 22.1 apart. From offset 111 on, each value first passes
                                    // through c.FormatNumeroComayCent with 8.
                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[109 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[109 + s];
                                    }
                                    cb.ShowTextAligned(2, ac, xx2, HEIGHT, 0);


                                    HEIGHT = HEIGHT - interlineado;
                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[110 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[110 + s];
                                    }
                                    cb.ShowTextAligned(2, ac, xx2, HEIGHT, 0);



                                    HEIGHT = HEIGHT - interlineado;

                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[111 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[111 + s];
                                    }
                                    cb.ShowTextAligned(2, c.FormatNumeroComayCent(ac, 8), xx2, HEIGHT, 0);
                                    // The remaining drops use interlineado 22.1: 28.73 before
                                    // offset 112, 22.1 before 113, and 17.901 before both 114 and
                                    // 115.
                                    HEIGHT = HEIGHT - (interlineado * 1.3f);
                                    if (tIp == 1)
                                    {
                                        HEIGHT = HEIGHT + (interlineado * 0.0f);

                                    }






                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[112 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[112 + s];
                                    }
                                    cb.ShowTextAligned(2, c.FormatNumeroComayCent(ac, 8), xx2, HEIGHT, 0);
                                    if (tIp == 1)
                                    {
                                        X = X - 0;
                                        HEIGHT = HEIGHT - 0;
                                    }

                                    HEIGHT = HEIGHT - (interlineado * 1);
                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[113 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[113 + s];
                                    }
                                    cb.ShowTextAligned(2, c.FormatNumeroComayCent(ac, 8), xx2, HEIGHT, 0);
                                    HEIGHT = HEIGHT - (interlineado * 0.81f);
                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[114 + s];
                                    }

                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[114 + s];
                                    }
                                    cb.ShowTextAligned(2, c.FormatNumeroComayCent(ac, 8), xx2, HEIGHT, 0);

                                    HEIGHT = HEIGHT - (interlineado * 0.81f);
                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[115 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[115 + s];
                                    }
                                    cb.ShowTextAligned(2, c.FormatNumeroComayCent(ac, 8), xx2, HEIGHT, 0);
                                    // Then 22.1 before offset 116 and 33.15 before 117; tIp 1 adds
                                    // one full step back, for a net drop of 11.05. A last drop of
                                    // 28.73 comes before 118.
                                    HEIGHT = HEIGHT - (interlineado * 1f);
                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[116 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[116 + s];
                                    }
                                    cb.ShowTextAligned(2, c.FormatNumeroComayCent(ac, 8), xx2, HEIGHT, 0);
                                    HEIGHT = HEIGHT - (interlineado * 1.5f);
                                    if (tIp == 1)
                                    {
                                        HEIGHT = HEIGHT + (interlineado * 1f);

                                    }

                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[117 + s];
                                    }
                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[117 + s];
                                    }
                                    cb.ShowTextAligned(2, c.FormatNumeroComayCent(ac, 8), xx2, HEIGHT, 0);

                                    HEIGHT = HEIGHT - (interlineado * 1.3f);

                                    ac = "";
                                    if (tipodep == "h")
                                    {
                                        ac = Hdatastr[118 + s];
                                    }

                                    if (tipodep == "w")
                                    {
                                        ac = Hdatastr[118 + s];
                                    }
                                    cb.ShowTextAligned(2, c.FormatNumeroComayCent(ac, 8), xx2, HEIGHT, 0);

                                }

                                cb.SetFontAndSize(Helvetica, 6);



                                // Only a value of exactly 2 adds the electronic filing marks.
                                // These are a 17-point line at (300, 652) with last argument 90,
                                // and the confirmation number from ef in 7-point type near the
                                // bottom-left corner at (40, 14).
                                if (ef.EfileConfirmado == 2)
                                {
                                    cb.SetFontAndSize(Helvetica, 17);
                                    cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 300, 652, 90);
                                    cb.SetFontAndSize(Helvetica, 7);
                                    cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 40, 14, 0);

                                }


                                // Setting datasalidasyactivado here, before the next check, is
                                // what suppresses the first BORRADOR group on student pages. The
                                // property stays true on the instance afterwards, so later pages
                                // and calls skip that group too. The two lines go at x 192 and
                                // 392, y 740.
                                if (Vercionestudiantyl)
                                {
                                    datasalidasyactivado = true;

                                    cb.SetFontAndSize(Helvetica, 17);
                                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", WIDTH_MEDIOcarta - 420, HEIGHT_MEDIOcarta - 52, 90);
                                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", WIDTH_MEDIOcarta - 220, HEIGHT_MEDIOcarta - 52, 90);

                                }
                                // Five lines at x 500 and y 140, 292, 392, 540 and 692, in
                                // 15-point type.
                                if (!datasalidasyactivado)
                                {
                                    cb.SetFontAndSize(Helvetica, 15);

                                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, HEIGHT_MEDIOcarta - 652, 0);
                                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, HEIGHT_MEDIOcarta - 500, 0);
                                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, HEIGHT_MEDIOcarta - 400, 0);
                                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, HEIGHT_MEDIOcarta - 252, 0);
                                    cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, HEIGHT_MEDIOcarta - 100, 0);

                                }
                                // This is separate from the check above, so a page can carry both
                                // groups. This group sits at y 170, 312, 412, 560 and 712.
                                if (Borrador)
                                {
                                    cb.SetFontAndSize(Helvetica, 15);

                                    cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, HEIGHT_MEDIOcarta - 622, 0);
                                    cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, HEIGHT_MEDIOcarta - 480, 0);
                                    cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, HEIGHT_MEDIOcarta - 380, 0);
                                    cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, HEIGHT_MEDIOcarta - 232, 0);
                                    cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, HEIGHT_MEDIOcarta - 80, 0);

                                }

                                // Closes whichever text block is open, so each drawn page ends
                                // with no text object open before the next NewPage.
                                cb.EndText();
                            }

                        }
                    }
                }

                // Reached with document unchanged when Hdatastr is null or nothing matched.
                // Otherwise one page has been added for each drawn record.
                return document;
            }
            catch (Exception ex)
            {
                // The message, with a fixed suffix appended, is passed to c.trampa along with 1.
                // The caller receives document as it stands, including any pages drawn before the
                // failure.
                c.trampa(1, ex.Message + ".errror  creando d1");
                return document;
            }

        }

    }

}
