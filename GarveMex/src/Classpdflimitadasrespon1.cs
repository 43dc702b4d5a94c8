/*
 * Lays form data over pages of a PDF embedded in the assembly and writes the result to a file
 * named after heding[37] in the folder given by Direcion_Generar_pdf. Callers set the folder, the
 * page flags CKBOS1 to CKBOS3, the Data and Data2 arrays and the Servidor and Clientid pair, then
 * call FomaLimitada with the heading array and a layout selector. FomaLimitada opens one PdfWriter
 * with one shared content byte, and for each enabled page it imports the form page as a template
 * and draws text, check marks and a filled dot at absolute coordinates; page 4 repeats once per
 * marker found in Data2. Filing details come from an Efiledataextra built from Servidor and
 * Clientid, and the signature block comes from autom.BinRecordLector. The instance keeps
 * datasalidasyactivado between calls, and any exception ends the call with a false return.
 */
using System;

using automlib;
using iTextSharp.text;
using iTextSharp.text.pdf;

using System.Reflection;

namespace GarveMex
{
    /// <summary>
    /// Writes a limited-liability-company return onto the form pages embedded in this assembly. The
    /// caller sets paths, flags and data through the properties before calling FomaLimitada.
    /// </summary>
    class Classpdflimitadasrespon1
    {
        /// <summary>
        /// Backing field for datasalidasyactivado. It starts false, so a new instance prints the
        /// draft stamp unless the caller or student mode sets it to true.
        /// </summary>
        private bool valbool = false;

        /// <summary>
        /// When true, no draft stamp is printed. Student mode forces it to true during
        /// FomaLimitada.
        /// </summary>
        public bool datasalidasyactivado
        {
            get { return valbool; }
            set { valbool = value; }
        }

        /// <summary>
        /// Backing field for Vercionestudiantyl. It defaults to false, so no licence lines appear
        /// unless the caller turns the flag on.
        /// </summary>
        private bool valff = false;

        /// <summary>
        /// When true, two rotated student-licence lines are drawn on pages 1, 2 and 4, and the
        /// draft stamp is suppressed.
        /// </summary>
        public bool Vercionestudiantyl
        {
            get { return valff; }
            set { valff = value; }
        }

        /// <summary>
        /// Holds the output path that FomaLimitada computes at the start of each call. A value
        /// assigned by the caller beforehand is overwritten there, so setting it has no effect on
        /// where the file goes.
        /// </summary>
        private string pdfgenerado;

        /// <summary>
        /// Set by FomaLimitada to the full path of the file it writes, the spaces of its name removed.
        /// </summary>
        public string pdf_generado
        {
            get { return pdfgenerado; }
            set { pdfgenerado = value; }
        }

        /// <summary>
        /// Backing field for the output folder. If it is left null, the
        /// Direcion_Generar_pdf.Replace call in FomaLimitada throws and the call returns false
        /// before any file is created.
        /// </summary>
        private string direciongenerarpdf;


        /// <summary>
        /// Output folder. It is concatenated directly with the file name, so it must end with a
        /// path separator.
        /// </summary>
        public string Direcion_Generar_pdf
        {
            get { return direciongenerarpdf; }
            set { direciongenerarpdf = value; }
        }

        Clasedata dt = new Clasedata();
        /// <summary>
        /// Server value that FomaLimitada passes, together with Clientid, to the Efiledataextra
        /// lookup supplying the filing status and confirmation details printed on the pages.
        /// </summary>
        string servr = "";
        /// <summary>
        /// Datajuntar
        /// </summary>
        public string Servidor
        {
            get { return servr; }
            set { servr = value; }
        }

        /// <summary>
        /// Client identifier. FomaLimitada passes it only as the second argument to Efiledataextra.
        /// </summary>
        string clien = "";
        /// <summary>
        /// Datajuntar
        /// </summary>
        public string Clientid
        {
            get { return clien; }
            set { clien = value; }
        }

        /// <summary>
        /// Page 1 reads indexes up to 159 and page 3 up to 126, so callers must replace this
        /// 100-slot default with a longer array. An index past the end throws, which the catch
        /// turns into a false return.
        /// </summary>
        string[] vars4 = new string[100];
        /// <summary>
        /// Datajuntar
        /// </summary>
        public string[] Data
        {
            // The getter returns the array itself, so a caller may fill the default slots in
            // place. The setter stores the caller's array reference, so changes the caller makes
            // later are seen by the next FomaLimitada call.
            get { return vars4; }
            set { vars4 = value; }
        }

        /// <summary>
        /// Records for page 4. Each entry equal to dtsbt.DSP begins a record whose fields are read
        /// at offsets 1 to 26 after it.
        /// </summary>
        string[] vars42 = new string[100];
        /// <summary>
        /// Datajuntar
        /// </summary>
        public string[] Data2
        {
            // Like Data, the setter keeps the caller's array reference. A null value is accepted
            // here and makes FomaLimitada skip page 4.
            get { return vars42; }
            set { vars42 = value; }
        }

        /// <summary>
        /// Datajuntar
        /// </summary>
        private bool cks = false;
        /// <summary>
        /// Selects page 1.
        /// </summary>
        public bool CKBOS1
        {
            get { return cks; }
            set { cks = value; }
        }

        /// <summary>
        /// Datajuntar
        /// </summary>
        private bool cks2 = false;
        /// <summary>
        /// Selects both page 2 and page 3.
        /// </summary>
        public bool CKBOS2
        {
            get { return cks2; }
            set { cks2 = value; }
        }

        /// <summary>
        /// Datajuntar
        /// </summary>
        private bool cks3 = false;
        /// <summary>
        /// Selects page 4, repeated once per matching record in Data2.
        /// </summary>
        public bool CKBOS3
        {
            get { return cks3; }
            set { cks3 = value; }
        }

        /// <summary>
        /// Fills the embedded form onto a new PDF at pdf_generado. CKBOS1 selects page 1, CKBOS2
        /// selects pages 2 and 3, and CKBOS3 selects one copy of page 4 per matching Data2 record.
        /// heding must hold at least 140 entries because index 139 is read. tIp == 1 switches to
        /// the alternate coordinates. Returns true on success. Any exception is reported through
        /// trampa and yields false, and a file already created at pdf_generado is left on disk.
        /// </summary>
        public bool FomaLimitada(string[] heding, int tIp)
        {
          
            // All of the work, including opening the output file, runs inside this try. A short
            // array, a missing resource page or an I/O error therefore ends in the catch with a
            // false return instead of propagating to the caller.
            try
            {
                // The e-filing lookup is built before any page is drawn. Its EfileConfirmado,
                // Eileconfirmacionnum and EFFechaHoradeRadicacion members decide the filing stamps
                // on pages 1, 2 and 4. If construction throws, no output file is created.
                Efiledataextra dtDatacon = new Efiledataextra(Servidor, Clientid);

                // The form is read from a manifest resource of the running assembly, so the PDF
                // must be compiled in under exactly the name below. GetManifestResourceStream
                // returns null when the name does not match.
                Assembly assembly = System.Reflection.Assembly.GetExecutingAssembly();
                string form1127 = "GarveMex.clasescorp.corpresponsalimitada.482C.pdf";

                // The embedded resource must contain at least four pages, since pages 1 to 4 are
                // imported by number.
                PdfReader reader = new PdfReader(assembly.GetManifestResourceStream(form1127));

                bool isArhivo = false;
                int n = reader.NumberOfPages;
                Int32 numeropaginas = n;
                // The size of page 1 becomes the size of every output page. It also supplies
                // width1 and height, from which the stamps are positioned, so pages 2 to 4 are
                // drawn onto pages of this same size.
                Rectangle pageSize = reader.GetPageSize(1);
                float width1 = pageSize.Width;
                float height = pageSize.Height;

                // height1 starts as the page width rather than a height. Coordinates such as
                // height1 - 420 are therefore measured from the right edge of the page.
                float height1 = width1;
                float height2 = height;
                // autom supplies the amount formatter FormatNumeroComayCent, the record reader
                // BinRecordLector and Company. One instance serves all pages of the call.
                Cautom autom = new Cautom();
                // dtsbt supplies SetupyConfig, used for the signature record on page 1, and DSP,
                // the marker that starts each record in Data2.
                Clasedata dtsbt = new Clasedata();

                Document document = null;

                float auxWidth = width1;
                float auxHeight = height;

                float x = width1;
                float y = height;


                // Base vertical pitch in points. Rows step down by multiples of it, so changing it
                // shifts every later row of any block that uses it.
                float tamanoletra = 12.1f;


                // H and W are read only by the tIp == 1 placement of the first row on page 1.
                float H = height;
                float W = width1;
                //AQUI SE INTALA EL TAMANO DE LA PAGINA 
                document = new Document(pageSize, 50, 50, 50, 50);


                {

                    // The folder is joined to the name without a separator, so
                    // Direcion_Generar_pdf must end with one. Every space is then removed from the
                    // whole path, the folder part included. FileMode.Create overwrites an existing
                    // file with the same name.
                    pdf_generado = Direcion_Generar_pdf + heding[37] + "_LLC.pdf";
                    // For a folder C:\Mis Datos\ and the name Casa Azul, this step gives
                    // C:\MisDatos\CasaAzul_LLC.pdf. The next step cuts off the first 12
                    // characters, the length of C:\MisDatos\, and puts back C:\Mis Datos\, so the
                    // file becomes C:\Mis Datos\CasaAzul_LLC.pdf.
                    pdf_generado = pdf_generado.Replace(" ", "");
                    // The folder part goes back as given, so only the name loses its spaces.
                    pdf_generado = Direcion_Generar_pdf + pdf_generado.Substring(Direcion_Generar_pdf.Replace(" ", "").Length);
                    // The writer below takes over this stream, and document.Close at the end of
                    // the try closes it.
                    System.IO.FileStream file = new System.IO.FileStream(pdf_generado, System.IO.FileMode.Create);

                    // GetInstance must run before document.Open so that the writer is attached
                    // when the document opens. It binds the document, the writer and the file for
                    // the rest of the call.
                    PdfWriter pw = PdfWriter.GetInstance(document, file);

                    // The 50-point margins given to Document do not affect the output, because
                    // everything is drawn on DirectContent at absolute coordinates.
                    document.Open();

                    // One content byte object is shared by all page blocks. After each NewPage it
                    // writes to the new current page, so every block opens its text with BeginText
                    // and closes it with EndText.
                    PdfContentByte cb = pw.DirectContent;
                    // Courier is used only for the filing and student stamps. The form data uses
                    // the Helvetica Bold font created inside each page block.
                    BaseFont bf = BaseFont.CreateFont(BaseFont.COURIER, "Cp1250", BaseFont.NOT_EMBEDDED);



                    // The page blocks run in a fixed order: page 1, then pages 2 and 3, then page
                    // 4. Each block stands on its own, so any combination of flags produces those
                    // pages in that order.
                    if (CKBOS1)
                    {
                        // iText ignores NewPage on a page that is still empty, so whichever page
                        // block runs first draws on the document's first page.
                        document.NewPage();

                        // Page 1 of the resource is placed as a template at the origin without
                        // scaling, so every coordinate below is in that page's own point space.
                        PdfImportedPage pagina = pw.GetImportedPage(reader, 1);
                        cb.AddTemplate(pagina, 0, 0);

                        // Each page block creates its own Helvetica Bold instance. The CP1252
                        // encoding covers the accented Latin characters that text fields may
                        // contain.
                        BaseFont bnlib = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, BaseFont.NOT_EMBEDDED);
                        cb.SetFontAndSize(bnlib, 9);

                        cb.BeginText();
                        cb.SetFontAndSize(bnlib, 13);

                        // Only this last setting is in effect when the first X marks are drawn.
                        // The 9-point and 13-point sizes set just above are replaced before
                        // anything is shown.
                        cb.SetFontAndSize(bnlib, 7);
                        // With x = 455, the three marks land at x = 432, 480 and 535 on the row y
                        // = 698, the same for both tIp values.
                        x = 455;
                        y = 698;

                        // Each of these three flags adds its own X. They are not exclusive, so
                        // more than one box can be marked.
                        if (Data[155] == "1")
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "X", x - 23, y + 0, 0);
                        if (Data[156] == "1")
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "X", x + 25, y + 0, 0);
                        if (Data[157] == "1")
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "X", x + 80, y + 0, 0);

                        // tIp == 1 places the first row relative to the page size (H - 114, W -
                        // 440). Every other value uses fixed coordinates.
                        if (tIp == 1)
                        {
                            // On a 612 × 792 page, this puts the row at y = 678 and the six fields
                            // at x = 172, 202, 222, 317, 345 and 385.
                            y = H - 114;
                            x = W - 440;
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, heding[12], x, y, 0);
                            x += 30;
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, heding[13], x, y, 0);
                            x += 20;
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, heding[14], x, y, 0);
                            x += 95;
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, heding[21], x, y, 0);
                            x += 28;
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, heding[16], x, y, 0);
                            x += 40;
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, heding[15], x, y, 0);
                        }
                        else
                        {
                            // The fixed layout starts at x = 180 and y = 686. Counting the extra
                            // offsets inside the calls, it draws the six fields at x = 180, 205,
                            // 244, 318, 346 and 386.
                            y = 684 + 2;
                            x = 180;
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, heding[12], x, y, 0);
                            x += 20;
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, heding[13], x + 5, y, 0);
                            x += 42;
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, heding[14], x + 2, y, 0);
                            x += 76;
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, heding[21], x, y, 0);
                            x += 28;
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, heding[16], x, y, 0);
                            x += 40;
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, heding[15], x, y, 0);
                        }
                        // Fields in this section print at 8 points unless a later line changes the
                        // size. The point x = 42, y = 660 anchors the name.
                        cb.SetFontAndSize(bnlib, 8);
                        x = 42;
                        y = 660;
                        // Both branches read heding[37].Length, so a null name throws here and the
                        // method returns false. A name of up to 25 characters is drawn at the 8
                        // points set above.
                        if (tIp == 1)
                        {

                            // Names longer than 25 characters are drawn at 7 points so they fit
                            // the box. Both branches then leave the font at 9 points.
                            if (heding[37].Length > 25)
                            {
                                cb.SetFontAndSize(bnlib, 7);
                                // With tIp == 1 the name sits at y = 655, 3 points lower than the
                                // 658 used by the other layout.
                                cb.ShowTextAligned(0, heding[37], x, y - 5, 0);
                                cb.SetFontAndSize(bnlib, 9);
                            }
                            else
                            {
                                cb.ShowTextAligned(0, heding[37], x, y - 5, 0);
                                cb.SetFontAndSize(bnlib, 9);
                            }
                        }
                        else
                        {
                            if (heding[37].Length > 25)
                            {
                                cb.SetFontAndSize(bnlib, 7);
                                cb.ShowTextAligned(0, heding[37], x, y - 2, 0);
                                cb.SetFontAndSize(bnlib, 9);
                            }
                            else
                            {

                                cb.ShowTextAligned(0, heding[37], x, y - 2, 0);
                                cb.SetFontAndSize(bnlib, 9);
                            }
                        }

                        x = x + 270;
                        if (tIp == 1)
                        {
                            y = y - 8;
                        }

                        // Dashes are removed so that only the identifier's characters occupy the
                        // boxes.
                        string trim1200x = heding[10].Replace("-", "");
                        // Box pitch in points. Nine boxes starting at 304 end at 304 + 8 × 13.5 =
                        // 412.
                        float saltoalinxn = 13.5f;

                        float xxx4 = 304;
                        // yyyy copies y, so the boxes are drawn at y = 660, or at y = 652 with tIp
                        // == 1.
                        float yyyy = y;

                        // Each test asks whether the identifier reaches this box when counted from
                        // the right. Length > 8 means at least nine characters, so the first box
                        // holds the ninth character from the end.
                        if (trim1200x.Length > 8)
                        {
                            // The identifier has its dashes stripped and is printed one character
                            // per box, right-aligned over nine boxes spaced 13.5 points apart from
                            // x = 304. For "12-345", the five characters are padded by four empty
                            // boxes and land at x = 358, 371.5, 385, 398.5 and 412. Anything to
                            // the left of the last nine characters is dropped, and an empty value
                            // prints nothing.
                            cb.ShowTextAligned(0, (trim1200x.Substring(trim1200x.Length - 9)).Substring(0, 1), xxx4, yyyy, 0);
                        }
                        // The step is taken whether or not a character was drawn, so each box
                        // keeps its fixed x and short identifiers stay right-aligned.
                        xxx4 = xxx4 + saltoalinxn;

                        if (trim1200x.Length > 7)
                        {
                            // Length > 7 means the value reaches the second box. The Substring
                            // starting at Length - 8 begins at the eighth character from the end,
                            // and its first character is the one drawn.
                            cb.ShowTextAligned(0, (trim1200x.Substring(trim1200x.Length - 8)).Substring(0, 1), xxx4, yyyy, 0);
                        }
                        xxx4 = xxx4 + saltoalinxn;

                        if (trim1200x.Length > 6)
                        {
                            cb.ShowTextAligned(0, (trim1200x.Substring(trim1200x.Length - 7)).Substring(0, 1), xxx4, yyyy, 0);
                        }
                        xxx4 = xxx4 + saltoalinxn;

                        if (trim1200x.Length > 5)
                        {
                            cb.ShowTextAligned(0, (trim1200x.Substring(trim1200x.Length - 6)).Substring(0, 1), xxx4, yyyy, 0);
                        }
                        xxx4 = xxx4 + saltoalinxn;

                        if (trim1200x.Length > 4)
                        {
                            cb.ShowTextAligned(0, (trim1200x.Substring(trim1200x.Length - 5)).Substring(0, 1), xxx4, yyyy, 0);
                        }
                        xxx4 = xxx4 + saltoalinxn;

                        if (trim1200x.Length > 3)
                        {
                            cb.ShowTextAligned(0, (trim1200x.Substring(trim1200x.Length - 4)).Substring(0, 1), xxx4, yyyy, 0);
                        }
                        xxx4 = xxx4 + saltoalinxn;

                        if (trim1200x.Length > 2)
                        {
                            cb.ShowTextAligned(0, (trim1200x.Substring(trim1200x.Length - 3)).Substring(0, 1), xxx4, yyyy, 0);
                        }
                        xxx4 = xxx4 + saltoalinxn;

                        if (trim1200x.Length > 1)
                        {
                            cb.ShowTextAligned(0, (trim1200x.Substring(trim1200x.Length - 2)).Substring(0, 1), xxx4, yyyy, 0);
                        }
                        xxx4 = xxx4 + saltoalinxn;

                        // The last box is drawn for any non-empty value. A one-character
                        // identifier therefore appears only here, at x = 412.
                        if (trim1200x.Length >= 1)
                        {
                            cb.ShowTextAligned(0, (trim1200x.Substring(trim1200x.Length - 1)).Substring(0, 1), xxx4, yyyy, 0);
                        }

                        y = y - (tamanoletra * 2);
                        if (tIp == 1)
                        {
                            // Address block. With tIp == 1, the three lines are 9 points apart, at
                            // y = 620, 611 and 602.
                            y = 620;
                            x = 40;

                            cb.ShowTextAligned(0, heding[4], x, y, 0);
                            cb.ShowTextAligned(0, heding[5], x, y - 9, 0);
                            cb.ShowTextAligned(0, heding[76] + " " + heding[74], x, y - 18, 0);
                        }
                        else
                        {
                            //papel mas largo
                            y = 628 + 9 - 2;
                            // In this layout the lines fall at y = 635, 626 and 617. heding[76]
                            // and heding[74] share the third line, separated by one space.
                            x = 40;

                            cb.ShowTextAligned(0, heding[4], x, y, 0);
                            cb.ShowTextAligned(0, heding[5], x, y - 9, 0);
                            cb.ShowTextAligned(0, heding[76] + " " + heding[74], x, y - 18, 0);
                        }

                        // Both layouts move x to 245 and y to 610, so the next field prints at
                        // (245, 613). The dash is printed even when both parts are empty.
                        x = x + 205;
                        y = 610 + 0;

                        cb.ShowTextAligned(0, heding[6] + "-" + heding[83], x, y + 3, 0);
                        // x returns to 40 and y becomes 598, the base for the two small lines
                        // below.
                        x = 40;
                        y = y - 12;

                        if (tIp == 1)
                        {
                            // With tIp == 1 the two small lines print at y = 584.5 and 574. The
                            // other branch uses 591.5 and 583.
                            y = y - 7;
                            cb.SetFontAndSize(bnlib, 6.5f);

                            cb.ShowTextAligned(0, heding[7] + " " + heding[8], x, y - 6.5f, 0);
                            cb.ShowTextAligned(0, heding[75] + "  " + heding[77], x, y - 17, 0);

                            cb.SetFontAndSize(bnlib, 8.5f);
                        }
                        else
                        {
                            cb.SetFontAndSize(bnlib, 6.5f);
                            cb.ShowTextAligned(0, heding[7] + " " + heding[8], x, y - 6.5f, 0);
                            cb.ShowTextAligned(0, heding[75] + "  " + heding[77], x, y - 15, 0);
                            cb.SetFontAndSize(bnlib, 8.5f);
                        }
                        // This 8-point size replaces the 8.5 points set at the end of either
                        // branch above, so the next fields print at 8 points.
                        cb.SetFontAndSize(bnlib, 8);
                        // heding[2] prints at (310, 605), or at (314, 597) with tIp == 1. x then
                        // advances 12 points, to 322 or 326, for the phone parts.
                        x = 310;
                        y = 605;

                        if (tIp == 1)
                        {
                            y = y - 8;
                            x = x + 4;
                        }
                        cb.ShowTextAligned(0, heding[2], x, y, 0);
                        x += 12;


                        string[] ss1 = new string[2];
                        // A value of seven or more characters is split at its dash, and one without
                        // a dash, such as 5550100, after its third character, where otherwise
                        // Split returns a single element, ss1[1] throws, and the method returns
                        // false.
                        if (heding[26].Length >= 7)
                        {
                            // With x = 322, the two parts print at x = 339 and 364. A value with
                            // more than one dash, such as 555-010-0, shows only its first two
                            // parts, and a value under seven characters prints nothing.
                            ss1 = heding[26].Split('-');
                            if (ss1.Length < 2) ss1 = new string[] { heding[26].Substring(0, 3), heding[26].Substring(3) };
                            cb.ShowTextAligned(0, ss1[0], x + 17, y, 0);
                            cb.ShowTextAligned(0, ss1[1], x + 42, y, 0);
                        }

                        // The next row is 21.78 points lower (1.8 × 12.1). In the fixed layout x
                        // becomes 323 and the three fields print at x = 323, 354 and 386. With tIp
                        // == 1 they print at x = 330, 362 and 396, 1 point lower.
                        y = y - (tamanoletra * 1.8f);
                        x = x + 1f;
                        if (tIp == 1)
                        {
                            y = y - 1;
                            x = x + 3;
                            cb.ShowTextAligned(0, heding[17], x, y, 0);
                            x = x + 32;
                            cb.ShowTextAligned(0, heding[18], x, y, 0);
                            x = x + 34;
                            cb.ShowTextAligned(0, heding[19], x, y, 0);
                        }
                        else
                        {
                            cb.ShowTextAligned(0, heding[17], x, y, 0);
                            x = x + 31;

                            cb.ShowTextAligned(0, heding[18], x, y, 0);
                            x = x + 32;

                            cb.ShowTextAligned(0, heding[19], x, y, 0);
                        }

                        // y is reset to 565, and x moves 60 points left of the last field: to 326
                        // in the fixed layout, or 336 with tIp == 1.
                        y = 565;
                        x -= 60;

                        cb.ShowTextAligned(0, heding[20], x, y, 0);

                        float x4 = 210;
                        float yy = 555;
                        if (tIp == 1)
                        {
                            yy = yy - 0;
                        }

                        // heding[78] prints at (210, 555) under both layouts.
                        cb.ShowTextAligned(0, heding[78], x4, yy, 0);

                        //exentas
                        x = 116;
                        // The two marks below sit at (116, 545) and (143, 545). tIp == 1 moves
                        // both 1 point to the left.
                        y = 545;
                        if (tIp == 1)
                        {
                            y = y - 0;
                            x = x - 1;
                        }

                        if (Data[158] == "1")
                            cb.ShowTextAligned(0, "X", x, y, 0);
                        x = x + 27;

                        if (Data[159] == "1")
                            cb.ShowTextAligned(0, "X", x, y, 0);

                        //excenas adelanto
                        x = 32;
                        // The two marks print at (32, 558) and (119, 558), or at (31, 548) and
                        // (118, 548) with tIp == 1.
                        y = 558;

                        if (tIp == 1)
                        {
                            y = y - 10;
                            x = x - 1;
                        }
                        if (Data[151] == "1")
                            cb.ShowTextAligned(0, "X", x, y, 0);

                        x = x + 87;

                        if (Data[152] == "1")
                            cb.ShowTextAligned(0, "X", x, y, 0);
                        //decentraliazacion
                        x = x + 214;
                        // Starting 214 points right of the last mark, the pair lands at x = 333
                        // and 374 on y = 545 in the fixed layout. heding[27] follows at x = 429 in
                        // 7 points.
                        y = y - 11;
                        // Only "1" marks the first box and only "0" marks the second, 41 points to
                        // the right. Any other value leaves both boxes empty.
                        if (heding[30] == "1")
                            cb.ShowTextAligned(0, "X", x, y - 2, 0);

                        // The 41-point step is taken even when the first box was not marked, so
                        // the second box always has the same x.
                        x = x + 41;
                        if (heding[30] == "0")
                            cb.ShowTextAligned(0, "X", x, y - 2, 0);

                        cb.SetFontAndSize(bnlib, 7);

                        cb.ShowTextAligned(0, heding[27], x + 55, y - 2, 0);
                        //fin adelanto
                        //pagoanferior a la liabilidad
                        y = y - 20.1f;
                        // x resets to 116 for both layouts. The two marks print at x = 116 and
                        // 171, on y = 521.9 in the fixed layout.
                        x = 116;

                        if (Data[153] == "1")
                            cb.ShowTextAligned(0, "X", x, y - 5, 0);
                        x = x + 55;
                        if (Data[154] == "1")
                            cb.ShowTextAligned(0, "X", x, y - 5, 0);


                        //arriba lado derecho seriales y codigos
                        y = 510;

                        // Right-aligned text ends at the given x. Data[1] to Data[6] are printed
                        // as given, without FormatNumeroComayCent, and y is set back to 519 for
                        // Data[3] whatever tIp is.
                        if (tIp == 1)
                        {
                            y = y - 5;
                        }

                        x = 305;
                        // In the fixed layout, Data[1] ends at (305, 510), Data[2] at (85, 491),
                        // Data[3] at (565, 519) and Data[4] at (575, 508). Data[5] and Data[6]
                        // share y = 491, at x = 434 and 565.
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Data[1], x, y, 0);
                        y = y - 20;
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Data[2], x - 220, y + 1, 0);
                        y = 519;
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Data[3], x + 260, y, 0);
                        y = y - 11;
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Data[4], x + 270, y, 0);
                        y = y - 17;
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Data[5], x + 129, y, 0);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Data[6], x + 260, y, 0);


                        if (tIp == 1)
                        {
                            y = y - 4;
                        }

                        // From here the amounts use x = 570 as their right edge. x - 100 = 470 is
                        // a second column, and x - 430 = 140 holds the text entries Data[18],
                        // Data[20], Data[22] and Data[24].
                        x = 570;

                        y = y - 20;
                        // FormatNumeroComayCent receives each amount with 8 as its second
                        // argument. Data[7] lands at (570, 471) in the fixed layout, and 4 points
                        // lower with tIp == 1.
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[7], 8), x, y + 0, 0);
                        // Row spacing is a multiple of tamanoletra; for example, 0.75 × 12.1 =
                        // 9.075 points between rows.
                        y = y - (tamanoletra * 1);
                        // The x = x - 100 inside the argument list moves the column for the rows
                        // after it. This row and the next three print at x = 470 until the x = x +
                        // 100 further down restores 570.
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[8], 8), x = x - 100, y = y - 5, 0);

                        // In the fixed layout Data[8] sits at y = 453.9 (471 - 12.1 - 5), and each
                        // later row subtracts its own multiple from there; Data[9] is 10.285
                        // points lower.
                        y = y - (tamanoletra * 0.85f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[9], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 0.85f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[10], 8), x, y + 0, 0);

                        y = y - (tamanoletra * 0.75f);
                        // This assignment restores the right-hand column at x = 570 for the rows
                        // that follow.
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[11], 8), x = x + 100, y + 0, 0);


                        y = y - (tamanoletra * 0.75f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[12], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 0.75f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[13], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 0.75f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[14], 8), x, y + 0, 0);
                        // The multiplier differs from row to row, so each field's height depends
                        // on the sum of the multipliers above it. Editing one step shifts every
                        // row below it.
                        y = y - (tamanoletra * 0.9f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[15], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 0.9f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[16], 8), x - 100, y + 0, 0);
                        y = y - (tamanoletra * 0.75f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[17], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 0.75f);
                        // Data[116] and Data[117] are taken out of index order here, between
                        // Data[17] and Data[18].
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[116], 8), x - 100, y + 0, 0);
                        y = y - (tamanoletra * 0.75f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[117], 8), x, y + 0, 0);

                        y = y - (tamanoletra * 0.75f);
                        // Each text entry is drawn 2 points above its row at x = 140, on the same
                        // row as an amount.
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Data[18], x - 430, y + 2, 0);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[19], 8), x - 100, y + 0, 0);
                        y = y - (tamanoletra * 0.75f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Data[20], x - 430, y + 2, 0);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[21], 8), x, y + 0, 0);

                        y = y - (tamanoletra * 0.9f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Data[22], x - 430, y + 2, 0);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[23], 8), x - 100, y + 0, 0);

                        y = y - (tamanoletra * 0.8f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Data[24], x - 430, y + 2, 0);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[25], 8), x, y + 0, 0);

                        y = y - (tamanoletra * 0.6f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[26], 8), x, y + 0, 0);

                        y = y - (tamanoletra * 1);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[27], 8), x, y + 0, 0);

                        y = y - (tamanoletra * 1.1f);
                        // With tIp == 1 this row drops a further 6.05 points, and every later
                        // amount row on page 1 keeps that offset.
                        if (tIp == 1)
                        {
                            y = y - (tamanoletra * 0.5f);
                        }
                        // Data[28] and Data[29] both go in the 470 column, one full row apart.
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[28], 8), x - 100, y + 0, 0);
                        y = y - (tamanoletra * 1);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[29], 8), x - 100, y + 0, 0);

                        y = y - (tamanoletra * 0.8f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[30], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 0.81f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[31], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 0.8f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[32], 8), x, y + 0, 0);

                        // This block prints fields from the record returned by BinRecordLector,
                        // not from heding or Data.
                        y = 145;
                        x = 50;
                        // tIp == 1 lowers the signature rows from y = 145 to 136.
                        if (tIp == 1)
                        {
                            y = y - 9;
                        }

                        string[] yyxxxx = new string[100];
                        string[] serrr1;
                        // The fallback is filled before the lookup, so it is ready if
                        // BinRecordLector yields null.
                        for (int i = 0; i < yyxxxx.Length; i++)
                        {
                            yyxxxx[i] = "  ";
                        }

                        // BinRecordLector is called with dtsbt.SetupyConfig and an empty second
                        // argument. Its record supplies indexes 1, 2, 3, 6, 7, 12 and 16 for the
                        // signature area.
                        serrr1 = autom.BinRecordLector(dtsbt.SetupyConfig, "");
                        // The fallback holds 100 two-space strings, so the reads of indexes 1 to
                        // 16 below print blanks instead of throwing. A non-null record must still
                        // have at least 17 entries.
                        if (serrr1 == null)
                        {
                            serrr1 = yyxxxx;
                        }


                        // Four record fields are joined with single spaces on one line at x = 50,
                        // and serrr1[3] prints on the same row at x = 320.
                        cb.ShowTextAligned(0, serrr1[1] + " " + serrr1[2] + " " + serrr1[6] + " " + serrr1[7], 50, y, 0);


                        cb.ShowTextAligned(0, serrr1[3], x + 270, y, 0);

                        // The next row is 22 points lower, at y = 123 in the fixed layout.
                        // serrr1[12] goes at x = 50, and the optional X at x = 239.
                        y = y - 22;
                        cb.ShowTextAligned(0, serrr1[12], x, y, 0);


                        // The X for this flag is drawn at 10 points, then the font returns to 8.5.
                        if (serrr1[16] == "1")
                        {
                            cb.SetFontAndSize(bnlib, 10);
                            cb.ShowTextAligned(0, "X", x + 189, y, 0);
                            cb.SetFontAndSize(bnlib, 8.5f);
                        }

                        // The dot row is 20 points lower again: y = 103, or 94 with tIp == 1.
                        y = y - 20;
                        // Text must be closed before the ellipse is drawn, because PDF does not
                        // allow path painting inside a BT/ET text object. Text output is reopened
                        // at BeginText below.
                        cb.EndText();
                        x = 303;

                        yyyy = y;

                        // A filled 12 × 6 point dot marks one of two choices: x = 303 when
                        // heding[139] is "1", and 26 points to the right for any other value.
                        if (heding[139] == "1")
                        {
                            cb.Ellipse(0 + x, yyyy, 12 + x, 6 + yyyy);
                            cb.SetColorFill(Color.BLACK);
                            cb.Fill();

                            cb.Stroke();
                        }
                        else
                        {
                            x = x + 26;
                            cb.Ellipse(0 + x, yyyy, 12 + x, 6 + yyyy);
                            cb.SetColorFill(Color.BLACK);
                            cb.Fill();

                            cb.Stroke();
                        }


                        // Text is reopened at 6 points for the entries that follow.
                        cb.BeginText();
                        cb.SetFontAndSize(bnlib, 6);
                        // para el lado derecho
                        if (tIp == 1)
                        {
                            if (isArhivo)
                            {
                                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.Company, height1 - 22, 5, 0);
                            }
                        }
                        else
                        {
                            if (isArhivo)
                            {
                                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.Company, height1 - 22, 15, 0);
                            }
                        }

                        // Only the value 20 adds the electronic-filing stamp, the confirmation
                        // number and the filing date and time. Any other value leaves the page
                        // without them.
                        if (dtDatacon.EfileConfirmado == 20)
                        {
                            cb.SetFontAndSize(bf, 17);
                            // height1 holds the page width, so this rotated stamp is placed 300
                            // points in from the right edge. The 90-degree angle makes it read
                            // bottom to top.
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "RADICADO ELECTRONICAMENTE " + "", height1 - 300, height - 342, 90);
                            // The confirmation number prints in 7-point Courier at (30, 28), and
                            // the filing date and time in 8 points at (460, 630). Pages 2 and 4
                            // print the number but no date.
                            cb.SetFontAndSize(bf, 7);
                            cb.ShowTextAligned(0, "NUMERO CONFIRMACION:" + dtDatacon.Eileconfirmacionnum, 30, 28, 0);

                            cb.SetFontAndSize(bf, 8);
                            cb.ShowTextAligned(0, dtDatacon.EFFechaHoradeRadicacion, 460, 630, 0);
                        }

                        if (Vercionestudiantyl)
                        {
                            // This flag is set but never cleared in this class. Once a student run
                            // sets it, every later page and every later call on the same instance
                            // skips the draft marks.
                            datasalidasyactivado = true;
                            cb.SetFontAndSize(bf, 17);
                            // On a 612-point-wide page the two rotated lines are anchored at x =
                            // 192 and 392, 52 points below the top. Right alignment at 90 degrees
                            // makes each line end at its anchor, so it runs downward from there.
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", height1 - 420, height - 52, 90);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", height1 - 220, height - 52, 90);
                        }

                        // The draft stamp is drawn whenever datasalidasyactivado is false. Setting
                        // that property to true before the call, or enabling Vercionestudiantyl,
                        // suppresses it.
                        if (!datasalidasyactivado)
                        {
                            cb.SetFontAndSize(bnlib, 15);
                            // Five rows of the stamp end at x = 500. On a 792-point-high page they
                            // sit at y = 140, 292, 392, 540 and 692.
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, height - 652, 0);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, height - 500, 0);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, height - 400, 0);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, height - 252, 0);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, height - 100, 0);
                        }

                        // Closing the text here completes page 1 before the next block calls
                        // NewPage.
                        cb.EndText();
                    }
                    if (CKBOS2)
                    {
                        height1 = width1;
                        height2 = height;
                        x = width1;
                        y = height;

                        // tamanoletra is reset to 12.1 here because page 3 leaves it at 11.3, and
                        // every page block lays out its rows as multiples of it.
                        tamanoletra = 12.1f;

                        H = height;
                        W = width1;

                        document.NewPage();

                        // Page 2 of the resource is the template here. The header repeats the name
                        // and identifier, so this sheet carries the same identification as page 1.
                        PdfImportedPage pagina = pw.GetImportedPage(reader, 2);
                        cb.AddTemplate(pagina, 0, 0);

                        BaseFont bnlib = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, BaseFont.NOT_EMBEDDED);
                        cb.SetFontAndSize(bnlib, 7);

                        cb.BeginText();
                        // Because height1 equals width1, the x coordinate works out to 200. The
                        // header sits 15 points below the top edge.
                        cb.ShowTextAligned(0, heding[37] + " " + heding[10], 200 + height1 - width1, height2 - 15, 0);
                        // This page uses x = 572 as its right edge, 2 points right of page 1's
                        // 570, and starts at y = 740. Data indexes appear out of order; for
                        // example, 88 and 89 follow 34.
                        x = 572;
                        y = 740;
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[33], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 0.7f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[34], 8), x, y + 0, 0);

                        y = y - (tamanoletra * 0.8f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[88], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 1.5f);
                        // A gap of 1.5 rows (18.15 points) comes before Data[89].
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[89], 8), x, y + 0, 0);

                        y = y - (tamanoletra * 0.9f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[35], 8), x, y + 0, 0);

                        y = y - (tamanoletra * 0.9f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[103], 8), x, y + 0, 0);

                        y = y - (tamanoletra * 0.9f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[36], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 2.3f);
                        // A gap of 2.3 rows (27.83 points) comes before three amounts in the x -
                        // 100 = 472 column.
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[37], 8), x - 100, y + 0, 0);
                        y = y - (tamanoletra * 0.8f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[38], 8), x - 100, y + 0, 0);
                        y = y - (tamanoletra * 0.8f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[39], 8), x - 100, y + 0, 0);
                        y = y - (tamanoletra * 0.8f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[40], 8), x, y + 0, 0);

                        y = y - (tamanoletra * 1.3f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[41], 8), x, y + 0, 0);

                        y = y - (tamanoletra * 0.9f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[42], 8), x, y + 0, 0);

                        y = y - (tamanoletra * 0.8f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[43], 8), x - 100, y + 0, 0);

                        y = y - (tamanoletra * 0.8f);
                        // Three amounts share this row, ending at x = 137, 252 and 472.
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[44], 8), x - 435, y + 0, 0);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[45], 8), x - 320, y + 0, 0);

                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[46], 8), x - 100, y + 0, 0);

                        y = y - (tamanoletra * 0.6f);
                        // A step of 0.6 of a row is 7.26 points, the smallest step on this page.
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[47], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 0.75f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[48], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 0.75f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[49], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 0.75f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[50], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 0.75f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[51], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 0.75f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[52], 8), x, y + 0, 0);

                        // The lower part of page 2 moves its right edge to 573. With tIp == 1 it
                        // moves to 581 and drops 4 more points.
                        x = 573;
                        y = y - (tamanoletra * 2.5f);

                        if (tIp == 1)
                        {
                            y = y - 4;
                            x = x + 8;
                        }

                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[53], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 0.81f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[54], 8), x, y + 0, 0);

                        y = y - (tamanoletra * 0.8f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[55], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 0.8f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[56], 8), x, y + 0, 0);


                        y = y - (tamanoletra * 1.3f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[57], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 0.8f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[58], 8), x, y + 0, 0);

                        y = y - (tamanoletra * 0.8f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[59], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 0.82f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[60], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 0.815f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[61], 8), x, y + 0, 0);

                        y = y - (tamanoletra * 2.3f);
                        // A gap of 2.3 rows (27.83 points) comes before Data[62].
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[62], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 0.8f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[63], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 0.8f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[64], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 0.7f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[65], 8), x, y + 0, 0);


                        // Data[66] to Data[68] are passed over at this point; page 3 prints them
                        // in its lower block.
                        y = y - (tamanoletra * 0.7f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[69], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 0.7f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[70], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 0.8f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[71], 8), x, y + 0, 0);

                        y = y - (tamanoletra * 0.81f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[72], 8), x, y + 0, 0);

                        y = y - (tamanoletra * 1.4f);
                        // Data[108] to Data[115] follow. Gaps of 1.4 rows (16.94 points) before
                        // 108 and before 111 separate their groups.
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[108], 8), x, y + 0, 0);



                        y = y - (tamanoletra * 0.81f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[109], 8), x, y + 0, 0);

                        y = y - (tamanoletra * 0.81f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[110], 8), x, y + 0, 0);

                        y = y - (tamanoletra * 1.4f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[111], 8), x, y + 0, 0);

                        y = y - (tamanoletra * 0.81f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[112], 8), x, y + 0, 0);

                        y = y - (tamanoletra * 0.81f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[113], 8), x, y + 0, 0);

                        y = y - (tamanoletra * 0.81f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[114], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 0.81f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[115], 8), x, y + 0, 0);


                        y = y - (tamanoletra * 0.9f);
                        // Data[73] is printed as given, right-aligned at x = 240 in the fixed
                        // layout, 2 points above its row.
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Data[73], x - 333, y + 2, 0);
                        y = y - (tamanoletra * 1.2f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[74], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 0.8f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[75], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 0.8f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[76], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 0.7f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[77], 8), x, y + 0, 0);

                        y = y - (tamanoletra * 1f);
                        // In the fixed layout, the text entries Data[78], Data[80] and Data[85]
                        // end at x = 160, 239 and 163. Data[80] has no amount on its row.
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Data[78], x - 413, y + 0, 0);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[79], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 0.7f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Data[80], x - 334, y + 0, 0);

                        y = y - (tamanoletra * 1.4f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[81], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 0.8f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[82], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 0.8f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[83], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 0.7f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[84], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 0.8f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Data[85], x - 410, y + 0, 0);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[86], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 0.91f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[87], 8), x, y + 0, 0);


                        // The entries that follow are drawn at 6 points until the filing or
                        // student stamps set their own fonts.
                        cb.SetFontAndSize(bnlib, 6);

                        if (tIp != 1)
                        {
                            if (isArhivo)
                            {
                                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.Company, (width1 - 24), height - height + 12, 0);
                            }
                        }

                        if (dtDatacon.EfileConfirmado == 20)
                        {
                            cb.SetFontAndSize(bf, 17);
                            // Page 2 places its filing stamp at the fixed point (300, 652) rather
                            // than deriving it from the page size, and prints the number at (30,
                            // 30).
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "RADICADO ELECTRONICAMENTE " + "  RADICADO ELECTRONICAMENTE", 300, 652, 90);
                            cb.SetFontAndSize(bf, 7);
                            cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + dtDatacon.Eileconfirmacionnum, 30, 30, 0);
                        }

                        if (Vercionestudiantyl)
                        {
                            // This sets the same flag as on page 1, so the draft check just below
                            // is skipped whenever student mode is on.
                            datasalidasyactivado = true;
                            cb.SetFontAndSize(bf, 17);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", height1 - 420, height - 52, 90);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", height1 - 220, height - 52, 90);
                        }

                        if (!datasalidasyactivado)
                        {
                            cb.SetFontAndSize(bnlib, 15);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, height - 652, 0);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, height - 500, 0);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, height - 400, 0);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, height - 252, 0);
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, height - 100, 0);
                        }
                        cb.EndText();

                    }
                    // PAGINA 3
                    if (CKBOS2)
                    {
                        // Page 3 is printed under the same CKBOS2 flag as page 2, so the two pages
                        // always come together. This page carries no filing, student or draft
                        // stamp.
                        height1 = width1;
                        height2 = height;
                        x = width1;
                        y = height;

                        // Page 3 starts from 12.1 like the other blocks. The 11.3 pitch it sets
                        // further down lasts until page 4 resets it.
                        tamanoletra = 12.1f;

                        H = height;
                        W = width1;

                        document.NewPage();

                        // Page 3 of the resource is the template here. Its header uses the literal
                        // x = 200, which equals the value page 2 computes.
                        PdfImportedPage pagina = pw.GetImportedPage(reader, 3);
                        cb.AddTemplate(pagina, 0, 0);

                        BaseFont bnlib = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, BaseFont.NOT_EMBEDDED);
                        cb.SetFontAndSize(bnlib, 7);

                        cb.BeginText();
                        cb.ShowTextAligned(0, heding[37] + " " + heding[10], 200, height2 - 15, 0);

                        x = 573;
                        // The first amount lands at y = 749.43 (770 - 1.7 × 12.1), with its right
                        // edge at 573.
                        y = 770;

                        y = y - (tamanoletra * 1.7f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[90], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 0.81f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[91], 8), x, y + 0, 0);

                        y = y - (tamanoletra * 0.81f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[92], 8), x, y + 0, 0);

                        y = y - (tamanoletra * 1.75f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[93], 8), x, y + 0, 0);

                        // A gap of five rows (60.5 points) separates Data[93] from Data[94], and a
                        // gap of three rows (36.3 points) comes before Data[97].
                        y = y - (tamanoletra * 5f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[94], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 3f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[97], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 0.8f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[100], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 0.8f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[101], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 1.7f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[102], 8), x, y + 0, 0);

                        // The gap before the lower block is 3.8 × 12.1 = 45.98 points, computed
                        // before the pitch shrinks.
                        y = y - (tamanoletra * 3.8f);
                        // Page 3 tightens the row pitch from 12.1 to 11.3 points for its lower
                        // block, so each later row steps down 11.3 instead of 12.1.
                        tamanoletra = tamanoletra - 0.8f;

                        if (tIp == 1)
                        {
                            // tIp == 1 moves the lower block 4 points down and 8 points right, to
                            // x = 581.
                            y = y - 4;
                            x = x + 8;
                        }

                        // Rows here step 11.3 points, so Data[67] lands 11.3 points below
                        // Data[66].
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[66], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 1f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[67], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 1f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[68], 8), x, y + 0, 0);

                        y = y - (tamanoletra * 1f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[95], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 1f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[96], 8), x, y + 0, 0);

                        y = y - (tamanoletra * 1f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[98], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 1f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[99], 8), x, y + 0, 0);

                        y = y - (tamanoletra * 1f);
                        // Data[116] and Data[117] also appear on page 1, so a change to those
                        // slots shows on both pages.
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[116], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 1f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[117], 8), x, y + 0, 0);

                        y = y - (tamanoletra * 1.5f);
                        // A gap of 1.5 rows, 16.95 points at the reduced pitch, comes before
                        // Data[118].
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[118], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 1f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[119], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 1f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[120], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 1f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[121], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 1f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[122], 8), x, y + 0, 0);

                        y = y - (tamanoletra * 1f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[105], 8), x, y + 0, 0);
                        y = y - (tamanoletra * 1f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[124], 8), x, y + 0, 0);

                        y = y - (tamanoletra * 1f);
                        // Data[123] prints as given at x = 173 in the fixed layout, beside the
                        // amount Data[126]. Data[125] then comes one row lower, after 126.
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Data[123], x - 400, y + 0, 0);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[126], 8), x, y + 0, 0);

                        y = y - (tamanoletra * 1f);
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.FormatNumeroComayCent(Data[125], 8), x, y + 0, 0);

                        cb.EndText();

                    }

                    if (CKBOS3)
                    {
                        height1 = width1;
                        height2 = height;
                        x = width1;
                        y = height;

                        // Reset for the same reason as the other page blocks: page 3 leaves the
                        // pitch at 11.3 points.
                        tamanoletra = 12.1f;

                        H = height;
                        W = width1;

                        // A null Data2 skips page 4 entirely. Otherwise every entry equal to
                        // dtsbt.DSP starts one more copy of page 4, filled from the entries that
                        // follow it.
                        if (Data2 != null)
                            for (int ui = 0; ui < Data2.Length; ui++)
                            {

                                // Every match produces a new page, so duplicate markers in Data2
                                // produce duplicate pages.
                                if (dtsbt.DSP == Data2[ui])
                                {

                                    // The scan does not skip the entries of a record it has just
                                    // drawn, so any field that happens to equal dtsbt.DSP also
                                    // starts a page.
                                    document.NewPage();

                                    // Page 4 of the resource is imported again for each matching
                                    // record and placed at the origin.
                                    PdfImportedPage pagina = pw.GetImportedPage(reader, 4);
                                    cb.AddTemplate(pagina, 0, 0);

                                    BaseFont bnlib = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, BaseFont.NOT_EMBEDDED);
                                    // Text on this page is 8.5 points, except for the 6-point line
                                    // and the Courier stamps near the end.
                                    cb.SetFontAndSize(bnlib, 8.5f);

                                    cb.BeginText();
                                    // The assignments inside the call set x = 50 and y = 670, and
                                    // the identifier on the next line is placed at x = 500 on the
                                    // same row.
                                    cb.ShowTextAligned(0, heding[37], x = 50, y = 670, 0);
                                    cb.ShowTextAligned(0, heding[10], x + 450, y, 0);

                                    // The address block uses page 1's fixed-layout positions, y =
                                    // 635, 626 and 617, whatever tIp is.
                                    y = 628 + 9 - 2;
                                    x = 40;

                                    cb.ShowTextAligned(0, heding[4], x, y, 0);
                                    cb.ShowTextAligned(0, heding[5], x, y - 9, 0);
                                    cb.ShowTextAligned(0, heding[76] + " " + heding[74], x, y - 18, 0);

                                    // The record's first two check marks end at x = 538 and 568,
                                    // on y = 630.
                                    x = 538;
                                    y = 628 + 2;

                                    // The two check boxes, like every other field, are read
                                    // relative to ui.
                                    if (Data2[ui + 21] == "1")
                                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "X", x, y, 0);
                                    x = x + 30;
                                    if (Data2[ui + 22] == "1")
                                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "X", x, y, 0);

                                    // y drops 25.41 points, to 604.59, for Data2[ui + 1].
                                    y = y - (tamanoletra * 2.1f);
                                    // The assignment inside the call moves x to 580 (538 + 30 +
                                    // 12), so the next field lands at 580 - 81 = 499.
                                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Data2[ui + 1], x = x + 12, y, 0);
                                    // Data2[ui + 2] prints at (499, 592.49).
                                    y = y - (tamanoletra * 1);
                                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Data2[ui + 2], x - 81, y, 0);

                                    // A 122-point drop leads to the text fields at x = 145, y =
                                    // 470.49. ui + 4 sits 85 points further right, at x = 230, and
                                    // ui + 5 and ui + 6 return to x = 145, each 1.9 or 2 rows
                                    // lower.
                                    y = y - 122;
                                    cb.ShowTextAligned(0, Data2[ui + 3], x = 145, y, 0);
                                    y = y - (tamanoletra * 1.9f);
                                    cb.ShowTextAligned(0, Data2[ui + 4], x + 85, y, 0);
                                    y = y - (tamanoletra * 1.9f);
                                    cb.ShowTextAligned(0, Data2[ui + 5], x - 0, y, 0);
                                    y = y - (tamanoletra * 2f);
                                    cb.ShowTextAligned(0, Data2[ui + 6], x - 0, y, 0);

                                    y = y - (tamanoletra * 2f);
                                    // From here the marks are right-aligned at x = 130, then at
                                    // 70. Only offsets 1 to 7 and 21 to 26 of a record are drawn.
                                    x = 130;
                                    // Offsets up to ui + 26 are read, so a matching entry must
                                    // have at least 26 entries after it in Data2. Otherwise the
                                    // index throws and the whole method returns false.
                                    if (Data2[ui + 23] == "1")
                                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "X", x, y, 0);
                                    y = y - (tamanoletra * 1.2f);
                                    if (Data2[ui + 24] == "1")
                                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "X", x, y, 0);

                                    y = y - (tamanoletra * 1.8f);
                                    // Data2[ui + 7] ends at x = 429.
                                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Data2[ui + 7], x + 299, y, 0);

                                    y = y - (tamanoletra * 4f);
                                    x = 70;
                                    // y drops four rows (48.4 points) before the last pair of
                                    // marks, which are two rows (24.2 points) apart.
                                    if (Data2[ui + 25] == "1")
                                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "X", x, y, 0);
                                    y = y - (tamanoletra * 2);
                                    if (Data2[ui + 26] == "1")
                                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "X", x, y, 0);

                                    // The stamps below set their own fonts and sizes.
                                    cb.SetFontAndSize(bnlib, 6);

                                    if (isArhivo)
                                    {
                                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, autom.Company, width1 - 25, height - height + 008, 0);
                                    }

                                    if (dtDatacon.EfileConfirmado == 20)
                                    {
                                        cb.SetFontAndSize(bf, 17);
                                        // Page 4 puts the rotated stamp at (315, 652) and the
                                        // number at (30, 10), lower than on the other pages.
                                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "RADICADO ELECTRONICAMENTE " + "  RADICADO ELECTRONICAMENTE", 315, 652, 90);
                                        cb.SetFontAndSize(bf, 7);
                                        cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + dtDatacon.Eileconfirmacionnum, 30, 10, 0);
                                    }

                                    if (Vercionestudiantyl)
                                    {
                                        // The student check runs again on every record page, so
                                        // each copy of page 4 gets the licence lines.
                                        datasalidasyactivado = true;
                                        cb.SetFontAndSize(bf, 17);
                                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", height1 - 420, height - 52, 90);
                                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", height1 - 220, height - 52, 90);
                                    }

                                    if (!datasalidasyactivado)
                                    {
                                        cb.SetFontAndSize(bnlib, 15);
                                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, height - 652, 0);
                                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, height - 500, 0);
                                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, height - 400, 0);
                                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, height - 252, 0);
                                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, height - 100, 0);
                                    }

                                    // Each record page closes its own text object before the loop
                                    // reaches the next matching entry.
                                    cb.EndText();
                                }

                            }
                    }
                }

                // Closing writes out the PDF and closes the file stream. With CKBOS1, CKBOS2 and
                // CKBOS3 all false, iText has no page to write and throws here, so the method
                // returns false.
                document.Close();
                // true is returned only after Close succeeds, so a true result means the file at
                // pdf_generado has been written out.
                return true;
            }
            catch (System.Exception ex)
            {
                // trampa receives only the exception message, and the failure is signalled to the
                // caller solely by the false return.
                new Cautom().trampa(1, ex.Message);
                // A new Cautom is created for the report because autom is declared inside the try
                // block and is out of scope here.
                return false;
            }
        }
    }
}
