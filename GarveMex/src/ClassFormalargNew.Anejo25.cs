/*
 * Renders one annex page into an open PDF document, but only when stored records match the
 * requested filer type, annex type and current annex. anejo25 first scans a flat string array for
 * matching records and copies each match's code and amount into a list. Only if at least one
 * record matched does it start a new page over page 21 of the supplied reader. On that page it
 * writes header fields from heding, the filer and annex checkmarks, the entry rows and their sum.
 * The properties basio and datasalidasyactivado, set before the call, decide whether personal data
 * is blanked and whether draft stamps appear, while ef decides the confirmation stamp.
 */
using System;
using System.Collections;
using System.Drawing.Printing;
using System.Web.UI.WebControls;
using System.Windows.Forms;
using TributaLib;
using iTextSharp.text;
using iTextSharp.text.pdf;
using automlib;
namespace GarveMex
{
    public partial class ClassFormalargNew
    {
        /// <summary>
        /// heding is read by fixed index, up to 38, so it needs at least 39 elements. The same
        /// document object is returned whether a page was added, nothing matched or an exception
        /// was caught.
        /// </summary>
        public Document anejo25(string[] heding, Document document, PdfContentByte cb, Efiledataextra ef, PdfWriter writer, PdfReader reader, int tIp, string tipodeanejo4j5k, string anejocoriente, string totalidaddeanejos, string contrybconyugd)
        {
            try
            {
                bool si = false;
                // Records hold filer type and annex type as one joined string, for example
                // contrybconyugd "2" and tipodeanejo4j5k "5" give "25".
                string busqueda = contrybconyugd + tipodeanejo4j5k;
                var alion = new ArrayList();
                var bufferx = c.BinRecordLectorI(clien + dt.AnejDETA25, Servidor);
                if (bufferx != null)
                {
                    // Each record starts at an element equal to dt.DSP, with the code one after
                    // it, the amount two after, the joined type three after and the annex value
                    // four after; a match needs all three compared values to agree.
                    for (int rech = 0; rech < bufferx.Length; rech++)
                    {
                        if (bufferx[rech] == dt.DSP && bufferx[rech + 3] == busqueda && bufferx[rech + 4] == anejocoriente)
                        {
                            // Seven items are added per match: the marker, code, amount and four
                            // empty slots, so the print loop finds each entry by its marker and
                            // reads the two items after it.
                            alion.Add(dt.DSP);
                            alion.Add(bufferx[rech + 1]);
                            alion.Add(bufferx[rech + 2]);
                            alion.Add("");
                            alion.Add("");
                            alion.Add("");
                            alion.Add("");
                            si = true;
                        }
                    }
                }
                // When no record matched, nothing is drawn at all, not even a new page.
                if (si)
                {
                    float x = 20;
                    float y = 780;
                    float minix = x;
                    float miniy = y;
                    float sumary = 11;
                    float fix = y;
                    float ffiy = x;
                    BaseFont Helvetica = BaseFont.CreateFont("Helvetica-Bold", "Cp1252", false);
                    var tabs = new float[12];

                    BaseFont helvet = BaseFont.CreateFont("Courier", "Cp1252", false);
                    BaseFont bild = BaseFont.CreateFont("Courier-Bold", "Cp1252", false);

                    cb.SetColorFill(Color.BLACK);
                    document.NewPage();
                    // Page 21 of reader is the form this annex is printed over.
                    PdfImportedPage page = writer.GetImportedPage(reader, 21);

                    cb.AddTemplate(page, 0, 0);

                    cb.SetColorFill(Color.BLUE);



                    cb.BeginText();
                    cb.SetFontAndSize(Helvetica, 6);  /// inicial 6
                    // Header period fields run left to right on y 673, and tIp 1 shifts them.
                    // Without it x is 205, 255, 317, 400, 457 and 520; with tIp 1 it is 221, 264,
                    // 312, 401, 458 and 521.
                    y = 673; x = 205;

                    if (tIp == 1)
                    {
                        x = x + 16;
                    }

                    String es = "";
                    cb.ShowTextAligned(0, heding[12], x, y, 0);
                    x = x + 50;

                    if (tIp == 1)
                    {
                        x = x - 7;
                    }

                    es = "enero";
                    es = heding[13];
                    if (basio) es = "";
                    cb.ShowTextAligned(0, es, x, y, 0);
                    x = x + 62;


                    if (tIp == 1)
                    {
                        x = x - 14;
                    }

                    cb.ShowTextAligned(0, heding[14], x, y, 0);
                    x = x + 83;
                    if (tIp == 1)
                    {
                        x = x + 6;
                    }

                    cb.ShowTextAligned(0, heding[21], x, y, 0);
                    x = x + 60;
                    // The end month prints as the literal diciembre unless heding[38] is "1", in
                    // which case heding[16] is used.
                    es = "diciembre";
                    if (heding[38] == "1") {
                        es = heding[16];
                    }
                    if (basio) es = "";
                    cb.ShowTextAligned(0, es, x - 3, y, 0);
                    x = x + 60;
                    cb.ShowTextAligned(0, heding[15], x, y, 0);

                    cb.SetFontAndSize(Helvetica, 9);
                    x = 180; // folio
                    y = 645;
                    if (!basio)
                    {
                        cb.ShowTextAligned(0, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29], x, y, 0);
                        y = y - 20;
                        cb.ShowTextAligned(0, heding[28], x, y, 0);

                        cb.SetFontAndSize(Helvetica, 8);

                        x = 162; y = 600;
                        if (tIp == 1)
                        {
                            y += 0;
                        }

                        // Only the values 1, 2 and 3 mark a box, at x 162, 273 and 362; any other
                        // value leaves all three empty.
                        if (contrybconyugd == "1")
                        {
                            cb.ShowTextAligned(2, "X", x, y, 0);
                        }
                        x = x + 111;
                        if (contrybconyugd == "2")
                        {
                            cb.ShowTextAligned(2, "X", x, y, 0);
                        }
                        x = x + 89;
                        if (contrybconyugd == "3")
                        {
                            cb.ShowTextAligned(2, "X", x, y, 0); //// declaracion conyugal de escicion de capital
                        }

                        // Annex types 4 to 8 each have a row. The step is sumary 11 times 1.3 or
                        // 1.2, giving rows at about 562, 547.7, 534.5, 520.2 and 505.9. The
                        // matching row gets an X and the anejocoriente text at x 290; a type
                        // outside 4 to 8 marks nothing.
                        x = 77; y = 562;
                        if (tipodeanejo4j5k == "4")
                        {
                            cb.ShowTextAligned(0, "X", x, y, 0); // decracacion reedimiento z
                            cb.ShowTextAligned(0, anejocoriente, 290, y, 0);  /// cantidad escrita
                        }

                        y -= sumary * (float)1.3;
                        if (tipodeanejo4j5k == "5")
                        {
                            cb.ShowTextAligned(0, "X", x, y, 0); // decracacion reedimiento z
                            cb.ShowTextAligned(0, anejocoriente, 290, y, 0);  /// cantidad escrita
                        }

                        y -= sumary * (float)1.2;
                        if (tipodeanejo4j5k == "6")
                        {
                            cb.ShowTextAligned(0, "X", x, y, 0); // decracacion reedimiento z
                            cb.ShowTextAligned(0, anejocoriente, 290, y, 0);  /// cantidad escrita
                        }

                        y -= sumary * (float)1.3;
                        if (tipodeanejo4j5k == "7")
                        {
                            cb.ShowTextAligned(0, "X", x, y, 0); // decracacion reedimiento z
                            cb.ShowTextAligned(0, anejocoriente, 290, y, 0);  /// cantidad escrita
                        }

                        y -= sumary * (float)1.3;
                        if (tipodeanejo4j5k == "8")
                        {
                            cb.ShowTextAligned(0, "X", x, y, 0); // decracacion reedimiento z
                            cb.ShowTextAligned(0, anejocoriente, 290, y, 0);  /// cantidad escrita
                        }

                        tabs[0] = 110;
                        tabs[1] = 195;
                        tabs[2] = 275;
                        tabs[3] = 370;
                        tabs[4] = 471;
                        tabs[5] = 552;

                        var inGellion = new long[10];
                        cb.SetFontAndSize(Helvetica, 7);
                        // sumary becomes 12 here, so entry rows fall at 461, 449, 437 and so on,
                        // with the code at tabs[0] and the amount at tabs[5]; no limit on the
                        // number of rows is applied.
                        y = 461; sumary++;
                        for (int ter = 0; ter < alion.Count; ter++)
                        {
                            if (dt.DSP == alion[ter].ToString())
                            {
                                cb.ShowTextAligned(0, alion[ter + 1].ToString(), tabs[0], y, 0); /// codigo
                                cb.ShowTextAligned(2, alion[ter + 2].ToString(), tabs[5], y, 0);  /// total
                                // The total is the running sum in inGellion[0] of what
                                // c.tranformacadealong returns for each amount string.
                                inGellion[0] = inGellion[0] + c.tranformacadealong(alion[ter + 2].ToString());
                                y -= sumary;
                            }
                        }
                        // The sum is printed at the fixed height 155, whatever the number of rows.
                        y = 155; /// total ded
                        cb.ShowTextAligned(2, c.FormatNumeroComayCent(inGellion[0].ToString(), 8), tabs[5], y, 0);
                    }
                    cb.SetFontAndSize(Helvetica, 6);  /// incial 6

                    // The confirmation stamp depends only on ef and the draft stamp only on
                    // datasalidasyactivado, so both still appear when basio is set.
                    if (ef.EfileConfirmado == 2)
                    {
                        cb.SetFontAndSize(Helvetica, 17);
                        cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 250, 652, 90);
                        cb.SetFontAndSize(Helvetica, 7);
                        cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 40, 20, 0);
                    }

                    if (!datasalidasyactivado)
                    {
                        cb.SetFontAndSize(Helvetica, 15);
                        cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 652, 0);
                        cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 500, 0);
                        cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 400, 0);
                        cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 252, 0);
                        cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 100, 0);
                    }


                    // Closes the text block opened by BeginText; both calls sit inside the matched
                    // branch, so they pair on the normal path.
                    cb.EndText();

                }

            }
            catch (Exception se)
            {
                // Any exception stops the drawing, and its message with a suffix is passed to
                // c.trampa. The caller gets the same document back as on success.
                c.trampa(1, se.Message + ".errror  creando d1");
                return document;
            }
            return document;
        }
    }
}
