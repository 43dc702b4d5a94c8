/*
 * Prints one annex page for each matching record stored in the flat AnejoX array. anejoxx scans
 * the array for elements equal to dt.DSP and treats each hit as the start of a record whose fields
 * sit at fixed offsets up to 45. It uses the year-end status in estadopersonalfinalano and the
 * record's type field to decide whether that page is due. Each due page gets a new PDF page with
 * page 57 of the reader imported as its background, then header text from heding, the record's
 * figures and checkbox marks, and finally the e-filing or draft stamps. The properties only wrap
 * fields of the partial class, and callers fill AnejoX, TipoAnejXX and TipoAnejXXConyu before
 * calling anejoxx.
 */
using System;
using System.Web;
using System.Windows;
using System.Drawing;
using System.Drawing.Imaging;
using System.Windows.Forms;
using iTextSharp.text.pdf;
using iTextSharp.text;
using automlib;
namespace GarveMex
{
    public partial class ClassFormalargNew
    {
        /// <summary>
        /// Flat record store read by anejoxx. Each record starts at the element equal to dt.DSP and
        /// its fields follow at offsets 1 to 45. Offset 9 decides whether a page is printed, and
        /// offset 45 holds the type, compared with "1" and "2".
        /// </summary>
        public string[] AnejoX
        {
            get { return fs92stgnp1dp226x; }
            set { fs92stgnp1dp226x = value; }
        }
        public bool CKBAnejoJ
        {
            get { return hkusp45t226j; }
            set { hkusp45t226j = value; }
        }
        public string[] Jdatas
        {
            get { return fs92stgnp1dp226xj; }
            set { fs92stgnp1dp226xj = value; }
        }
        public bool CKBDETT27
        {
            get { return ck4f1b4222ppq686l32611; }
            set { ck4f1b4222ppq686l32611 = value; }
        }
        public string[] datadetll27
        {
            get { return eef1f1f1bCKB6042m2686q5rxf611f; }
            set { eef1f1f1bCKB6042m2686q5rxf611f = value; }
        }
        public bool CKBDETT27k
        {
            get { return ck4f1b4222ppq686l32611j; }
            set { ck4f1b4222ppq686l32611j = value; }
        }
        public string[] datadetll27k
        {
            get { return eef1f1f1bCKB6042m2686q5rxf611fj; }
            set { eef1f1f1bCKB6042m2686q5rxf611fj = value; }
        }
        public bool CKBDETT27l
        {
            get { return ck4f1b4222ppq686l32611jl; }
            set { ck4f1b4222ppq686l32611jl = value; }
        }
        public string[] datadetll27l
        {
            get { return eef1f1f1bCKB6042m2686q5rxf611fjl; }
            set { eef1f1f1bCKB6042m2686q5rxf611fjl = value; }
        }
        public bool CKBDETT27m
        {
            get { return ck4f1b4222ppq686l32611jl1; }
            set { ck4f1b4222ppq686l32611jl1 = value; }
        }
        public string[] datadetll27m
        {
            get { return eef1f1f1bCKB6042m2686q5rxf611fjl1; }
            set { eef1f1f1bCKB6042m2686q5rxf611fjl1 = value; }
        }
        public bool CKBDETT27n
        {
            get { return ck4f1b4222ppq686l32611jl11; }
            set { ck4f1b4222ppq686l32611jl11 = value; }
        }
        public bool CKBDETT29
        {
            get { return ck4f1b4222ppq686l32611jl119; }
            set { ck4f1b4222ppq686l32611jl119 = value; }
        }
        public string[] datadetll29
        {
            get { return eef1f1f1bCKB6042m2686q5rxf611fjl119; }
            set { eef1f1f1bCKB6042m2686q5rxf611fjl119 = value; }
        }
        public bool CKBDETT32
        {
            get { return ck4f1b4222ppq686l32611jl119de; }
            set { ck4f1b4222ppq686l32611jl119de = value; }
        }
        public string[] datadetll32
        {
            get { return eef1f1f1bCKB6042m2686q5rxf611fjl119br; }
            set { eef1f1f1bCKB6042m2686q5rxf611fjl119br = value; }
        }
        public bool CKBDETT33
        {
            get { return ck4f1b4222ppq686l32611jl119demp; }
            set { ck4f1b4222ppq686l32611jl119demp = value; }
        }
        public string[] datadetll33
        {
            get { return eef1f1f1bCKB6042m2686q5rxf611fjl119brmp; }
            set { eef1f1f1bCKB6042m2686q5rxf611fjl119brmp = value; }
        }
        public bool CKBDETT34
        {
            get { return ck4f1b4222ppq686l32611jl119dempri; }
            set { ck4f1b4222ppq686l32611jl119dempri = value; }
        }
        public string[] datadetll34
        {
            get { return eef1f1f1bCKB6042m2686q5rxf611fjl119brmpri; }
            set { eef1f1f1bCKB6042m2686q5rxf611fjl119brmpri = value; }
        }
        public bool CKBDETT35
        {
            get { return ck4f1b4222ppq686l32611jl119dempricz; }
            set { ck4f1b4222ppq686l32611jl119dempricz = value; }
        }
        public string[] datadetll35
        {
            get { return eef1f1f1bCKB6042m2686q5rxf611fjl119brmpricz; }
            set { eef1f1f1bCKB6042m2686q5rxf611fjl119brmpricz = value; }
        }
        public string[] datadetll27n
        {
            get { return eef1f1f1bCKB6042m2686q5rxf611fjl11; }
            set { eef1f1f1bCKB6042m2686q5rxf611fjl11 = value; }
        }
        public bool CKBDETT30
        {
            get { return ck4f1b4222ppq686l32611jl11f; }
            set { ck4f1b4222ppq686l32611jl11f = value; }
        }
        public string[] Ozdatas
        {
            get { return eef1f1f1bCKB6042m2686q5rxf611fjl11oz; }
            set { eef1f1f1bCKB6042m2686q5rxf611fjl11oz = value; }
        }
        public bool CKBAnejoOZ
        {
            get { return ck4f1b4222ppq686l32611jl11fzo; }
            set { ck4f1b4222ppq686l32611jl11fzo = value; }
        }
        /// <summary>
        /// Read by anejoxx only when the year-end status is "1": while false, records of type "1"
        /// get no page.
        /// </summary>
        public bool TipoAnejXX
        {
            get { return lla6x; }
            set { lla6x = value; }
        }
        /// <summary>
        /// Read by anejoxx only when the year-end status is "1": while false, records of type "2"
        /// get no page.
        /// </summary>
        public bool TipoAnejXXConyu
        {
            get { return lla6xria; }
            set { lla6xria = value; }
        }

        public string[] datasCTCT
        {
            get { return unicbde; }
            set { unicbde = value; }
        }
        public bool CBdatasCTCT
        {
            get { return lla6xde1; }
            set { lla6xde1 = value; }
        }

        public string[] datasB4
        {
            get { return unicbde4; }
            set { unicbde4 = value; }
        }

        public string[] datasB41
        {
            get { return unicbde41; }
            set { unicbde41 = value; }
        }

        public string[] datasB55
        {
            get { return unicbde41x; }
            set { unicbde41x = value; }
        }

        public string[] datasB551
        {
            get { return unicbde41x1; }
            set { unicbde41x1 = value; }
        }

        public string[] datasB552
        {
            get { return unicbde41x12; }
            set { unicbde41x12 = value; }
        }
        public string[] datadetll31
        {
            get { return eef1f1f1bCKB6042m268631; }
            set { eef1f1f1bCKB6042m268631 = value; }
        }

        public string[] datasCFF
        {
            get { return unicbdedb; }
            set { unicbdedb = value; }
        }
        public bool CBdatasCFF
        {
            get { return lla6xde11; }
            set { lla6xde11 = value; }
        }
        /// <summary>
        /// Returns the document it received, whether it succeeds or fails; pages are added through
        /// writer and cb as a side effect. heding supplies header text by fixed index (12 to 16, 21
        /// to 24, 28, 29, 38, 43 to 46, 59), and tIp == 1 selects a shifted header layout. Any
        /// exception ends the loop, so pages already drawn stay in the document.
        /// </summary>
        public Document anejoxx(string[] heding, Document document, iTextSharp.text.pdf.PdfContentByte cb, Efiledataextra ef, iTextSharp.text.pdf.PdfWriter writer, iTextSharp.text.pdf.PdfReader reader, int tIp)
        {
            try
            {
                float k = 20f;
                // Watermark base of 780. The five stamp rows below sit at 780 minus 652, 500, 400,
                // 252 and 100, that is at y 128, 280, 380, 528 and 680.
                float l = 405f + 375f;
                float p = 780f;
                float x = k;
                float pX = p;
                // Line step in PDF units, with y growing upward. Every later vertical move is a
                // multiple of it, for example 1.91 lines is about 23.1 units.
                float plin = 12.1f;
                float plinr = p;
                float exr = k;
                iTextSharp.text.pdf.BaseFont helvetica = iTextSharp.text.pdf.BaseFont.CreateFont("Helvetica-Bold", "Cp1252", false);
                iTextSharp.text.pdf.BaseFont courier = iTextSharp.text.pdf.BaseFont.CreateFont("Courier", "Cp1250", false);
                float[] ancho = new float[12];
                iTextSharp.text.pdf.BaseFont COURIER = iTextSharp.text.pdf.BaseFont.CreateFont("Courier", "Cp1252", false);
                iTextSharp.text.pdf.BaseFont COURIERBOLD = iTextSharp.text.pdf.BaseFont.CreateFont("Courier-Bold", "Cp1252", false);
                cb.SetColorFill(iTextSharp.text.Color.BLACK);
                // Every element is compared, so a record is recognised wherever its key value
                // appears. The offsets read below expect at least 45 elements after the hit.
                for (int i = 0; i < AnejoX.Length; i++)
                {
                    if (dt.DSP == AnejoX[i])
                    {
                        string syntipo = AnejoX[i + 45].ToString();
                        bool ip = true;
                        // Decides whether this record's page is due. With status "3" or "2", type
                        // "2" is skipped. With status "1", each type prints only if its flag is
                        // set: TipoAnejXX for "1", TipoAnejXXConyu for "2". All other combinations
                        // print.
                        if (estadopersonalfinalano == "3" & syntipo == "2")// persona mubuerta sin conyu
                        {
                            ip = false;
                        }
                        if (estadopersonalfinalano == "2" & syntipo == "2")// si  conyu mueroreer
                        {
                            ip = false;
                        }
                        if (estadopersonalfinalano == "1")//si  mueereconyu y la otra quqiere q le calcules
                        {
                            if (syntipo == "1" & !TipoAnejXX)
                            {
                                ip = false;
                            }
                            if (syntipo == "2" & !TipoAnejXXConyu)
                            {
                                ip = false;
                            }
                        }
                        // Regardless of status, a record whose offset-9 value gives 0 from
                        // c.tranformacadealong gets no page. The same value is printed as the last
                        // figure further down.
                        if (c.tranformacadealong(AnejoX[i + 9]) == 0)
                        {
                            ip = false;
                        }
                        if (ip)
                        {

                            // Each printed record gets its own page, and the template is drawn at
                            // the origin before any text so the text lands on top of the form.
                            document.NewPage();
                            iTextSharp.text.pdf.PdfImportedPage page = writer.GetImportedPage(reader, 57);
                            cb.AddTemplate((iTextSharp.text.pdf.PdfTemplate)page, 0f, 0f);
                            cb.BeginText();
                            cb.SetFontAndSize(helvetica, 14f);
                            // Header row at y=712 in 6-point bold. With tIp 0, x runs 240, 270,
                            // 312, 374, 401 and 444. With tIp 1 the offsets give 240, 263, 291,
                            // 359, 386 and 429.
                            exr = 240;
                            p = 712f;
                            cb.SetFontAndSize(helvetica, 6f);
                            string basio = "";
                            cb.ShowTextAligned(0, heding[12], exr, p, 0f);
                            exr += 30;
                            if (tIp == 1)
                            { exr -= 7; }
                            basio = "enero";
                            basio = heding[13];
                            // When the basio field is set, the start-of-period slot prints empty.
                            // The local basio string only carries the text to draw.
                            if (this.basio)//ski
                            {
                                basio = "";
                            }
                            cb.ShowTextAligned(0, basio, exr, p, 0f);
                            exr += 42;
                            if (tIp == 1)
                            { exr -= 14; }
                            cb.ShowTextAligned(0, heding[14], exr, p, 0f);
                            exr += 62;


                            if (tIp == 1)
                            { exr += 6; }
                            cb.ShowTextAligned(0, heding[21], exr, p, 0f);

                            exr += 30;
                            basio = "diciembre";
                            // The end of period defaults to the literal month word and takes
                            // heding[16] only when heding[38] is "1". The basio field blanks it
                            // the same way as the start.
                            if (heding[38] == "1")
                            {
                                basio = heding[16];
                            }
                            if (this.basio)//ski 31 dic
                            {
                                basio = "";
                            }
                            // Drawn 3 units left of the running position, so at 401 in the default
                            // layout or 386 when tIp is 1.
                            cb.ShowTextAligned(0, basio, exr - 3, p, 0f);
                            exr += 40;
                            cb.ShowTextAligned(0, heding[15], exr, p, 0f);




                            cb.SetFontAndSize(helvetica, 9f);
                            // The header text block closes here and a new one opens for the name
                            // rows, keeping BeginText and EndText paired.
                            cb.EndText();
                            x = 40f;
                            pX = 688;
                            cb.BeginText();
                            // Filer row at x=40, y=688, built from four heding parts joined by two
                            // spaces. heding[28] goes on the same row at x=470.
                            cb.ShowTextAligned(0, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29], x, pX, 0f);
                            x += 430;
                            cb.ShowTextAligned(0, heding[28], x, pX, 0f);
                            // Placed 60 units under the filer row, at x=470, y=628.
                            cb.ShowTextAligned(2, AnejoX[i + 10], x, pX - 60, 0f);  //muestra el a;o como fecha
                            x = 40f;
                            // Two lines down, 688 − 24.2 = 663.8, for the spouse row. Both spouse
                            // texts are drawn only when the year-end status is "1", so for other
                            // statuses the row stays blank.
                            pX -= plin * 2f;
                            if (estadopersonalfinalano == "1")
                            {
                                cb.ShowTextAligned(0, heding[43] + " " + heding[59] + " " + heding[44] + " " + heding[45], x, pX, 0f);
                            }


                            x += 430;
                            if (estadopersonalfinalano == "1")
                            {
                                cb.ShowTextAligned(0, heding[46], x, pX, 0f);
                            }
                            cb.SetFontAndSize(helvetica, 7.5f);
                            // Figures are placed in three columns: x=490 for the main one, xw=408
                            // and xw1=576. pX walks down from y=600 by fractions of plin, for
                            // example 600, 587.9, then 564.8.
                            x = 490;
                            pX = 600;
                            float xw = x;
                            xw -= 82f;
                            float xw1 = x;
                            xw1 = x + 86;
                            // Offsets are not printed in index order: 1 to 5, 11 to 14, 20 to 24,
                            // 31, 25 to 27, 6, 28 to 30, then 7 to 9. Moving a field means
                            // adjusting the plin multiples of every line after it.
                            cb.ShowTextAligned(2, AnejoX[i + 1], x, pX, 0f);
                            pX -= plin * 1f;
                            cb.ShowTextAligned(2, AnejoX[i + 2], x, pX, 0f);

                            pX -= plin * 1.91f;
                            cb.ShowTextAligned(2, AnejoX[i + 3], x, pX, 0f);
                            pX -= plin * 0.91f;
                            cb.ShowTextAligned(2, AnejoX[i + 4], xw1, pX, 0f);
                            pX -= plin * 2.3f;
                            cb.ShowTextAligned(2, AnejoX[i + 5], x, pX, 0f);
                            pX -= plin * 2f;
                            cb.ShowTextAligned(2, AnejoX[i + 11], x, pX, 0f);
                            pX -= plin * 1.1f;
                            cb.ShowTextAligned(2, AnejoX[i + 12], x, pX, 0f);
                            pX -= plin * 3.8f;
                            cb.ShowTextAligned(2, AnejoX[i + 13], xw, pX, 0f);
                            pX -= plin * 1.71f;
                            cb.ShowTextAligned(2, AnejoX[i + 14], xw, pX, 0f);
                            pX -= plin * 1.71f;
                            cb.ShowTextAligned(2, AnejoX[i + 20], xw, pX, 0f);
                            pX -= plin * 1.8f;
                            cb.ShowTextAligned(2, AnejoX[i + 21], xw, pX, 0f);
                            pX -= plin * 1.8f;
                            cb.ShowTextAligned(2, AnejoX[i + 22], xw, pX, 0f);
                            pX -= plin * 1.8f;
                            cb.ShowTextAligned(2, AnejoX[i + 23], xw, pX, 0f);
                            pX -= plin * 1.8f;
                            cb.ShowTextAligned(2, AnejoX[i + 24], xw, pX, 0f);
                            pX -= plin * 1.9f;
                            cb.ShowTextAligned(2, AnejoX[i + 31], xw, pX, 0f);
                            pX -= plin * 1f;
                            cb.ShowTextAligned(2, AnejoX[i + 25], x, pX, 0f);
                            pX -= plin * .91f;
                            cb.ShowTextAligned(2, AnejoX[i + 26], xw1, pX, 0f);
                            pX -= plin * 0.91f;
                            cb.ShowTextAligned(2, AnejoX[i + 27], xw1, pX, 0f);
                            pX -= plin * 0.91f;
                            // Offset 6 is the only value passed through c.FormatNumeroComayCent2,
                            // with 5, before printing. The other figures are printed exactly as
                            // stored.
                            cb.ShowTextAligned(2, c.FormatNumeroComayCent2(AnejoX[i + 6], 5), xw1, pX, 0f);
                            pX -= plin * 5.5f;
                            cb.ShowTextAligned(2, AnejoX[i + 28], xw1, pX, 0f);
                            pX -= plin * .91f;
                            cb.ShowTextAligned(2, AnejoX[i + 29], xw1, pX, 0f);
                            pX -= plin * 0.8f;
                            cb.ShowTextAligned(2, AnejoX[i + 30], xw1, pX, 0f);
                            // The largest gap on the page: 7.4 lines, about 89.5 units, before
                            // offsets 7 to 9.
                            pX -= plin * 7.4f;
                            cb.ShowTextAligned(2, AnejoX[i + 7], xw1, pX, 0f);
                            pX -= plin * 1.6f;
                            cb.ShowTextAligned(2, AnejoX[i + 8], xw1, pX, 0f);
                            pX -= plin * 2f;
                            // Offset 9, the value that gated the page above, is printed as the
                            // last figure in the right column.
                            cb.ShowTextAligned(2, AnejoX[i + 9], xw1, pX, 0f);
                            x = 45;
                            pX = 642;
                            // Checkbox marks. Offsets 15 and 16 go at x=45, y 642 and 631. Offsets
                            // 17 and 18 go at x=43+164=207, where pX is first lowered to 639 and
                            // then offset by +3 and −8, giving the same y 642 and 631. Only the
                            // exact string "1" draws a mark.
                            if (AnejoX[i + 15] == "1") { cb.ShowTextAligned(2, "X", x, pX, 0f); }
                            if (AnejoX[i + 16] == "1") { cb.ShowTextAligned(2, "X", x, pX - 11, 0f); }
                            pX -= 3;
                            x = 43;
                            x += 85 + 79;
                            if (AnejoX[i + 17] == "1") { cb.ShowTextAligned(2, "X", x, pX + 3, 0f); }
                            if (AnejoX[i + 18] == "1") { cb.ShowTextAligned(2, "X", x, pX - 8, 0f); }
                            // Confirmed e-filing (EfileConfirmado 2) adds a text stamp rotated 90
                            // degrees at x=300, y=652 and the confirmation number at x=40, y=12.
                            // This check is independent of the draft stamps, so an unactivated
                            // page can carry both.
                            if (ef.EfileConfirmado == 2)
                            {
                                cb.SetFontAndSize(courier, 17f);
                                cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 300, 652, 90f);
                                cb.SetFontAndSize(courier, 10f);
                                cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 40, 12, 0f);
                            }
                            // Without datasalidasyactivado, the page gets the plain draft stamp in
                            // five rows at x=500, from y=128 up to y=680.
                            if (!datasalidasyactivado)
                            {
                                cb.SetFontAndSize(helvetica, 15f);
                                cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, l - 652, 0f);
                                cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, l - 500, 0f);
                                cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, l - 400, 0f);
                                cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, l - 252, 0f);
                                cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, l - 100, 0f);
                            }
                            // When datasalidasyactivado is set but EfileConfirmado is still 0, the
                            // same five rows carry the text requiring e-filing instead. Any value
                            // other than 0 adds no stamp in this branch.
                            if (datasalidasyactivado && ef.EfileConfirmado == 0)
                            {
                                cb.SetFontAndSize(helvetica, 15f);
                                cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, l - 652, 0f);
                                cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, l - 500, 0f);
                                cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, l - 400, 0f);
                                cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, l - 252, 0f);
                                cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, l - 100, 0f);
                            }
                            // Closes the text block opened for the filer rows; every printed
                            // record reaches this line.
                            cb.EndText();
                        }
                    }
                }
            }
            catch (Exception eo)
            {
                // The message goes to c.trampa with code 1, and the same document is returned with
                // the pages finished before the failure.
                c.trampa(1, eo.Message + ".errror  creando d1");
                return document;
            }
            return document;
        }
    }
}
