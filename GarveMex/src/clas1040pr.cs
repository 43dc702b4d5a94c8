/*
 * Fills blank tax-form PDF templates embedded in this assembly and writes the result to a file
 * whose name is built from Direcion_Generar_pdf. Every entry point follows the same path. It loads
 * a template from the manifest resources and opens an output Document sized to the template's
 * first page. Each selected template page is imported as a background with AddTemplate, and text
 * is then drawn at fixed coordinates through the writer's DirectContent before the document is
 * closed. The instance properties are the shared state: callers set the folder, page choices,
 * student, spouse and percentage settings first, and the methods set pdf_generado and may turn
 * datasalidasyactivado on. Amount arrays are overwritten with their formatted text, and every
 * method returns true on success or false after any exception.
 */
using System;
using System.IO;
using iTextSharp.text;
using iTextSharp.text.pdf;
using automlib;

namespace GarveMex
{

    /// <summary>
    /// Keeps the settings the drawing methods read and the output path they report, as plain fields
    /// behind properties. Nothing is reset between calls, so a reused instance carries over its
    /// page choices, flags and last output path into the next call.
    /// </summary>
    public class Clas1040PR
    {
        Clasedata dt = new Clasedata();
        bool valbool = false;
        string servr = "";
        string pdfgenerado;
        string c856ulmp10lclpmax = "";
        string direciongenerarpdf;
        string servrria = "";
        bool valff = false;
        /// <summary>
        /// Indexed by page number, so only slots 1 to 4 matter and slot 0 is never read. All slots
        /// start false, so a caller must switch on the pages it wants drawn.
        /// </summary>
        bool[] pagin = new bool[5];
        bool wvalff = false;
        int valbdoo = 0;
        string sessrvr = "";

        /// <summary>
        /// Starts as 100 null slots, and none of them equals dt.DSP, so the default array produces
        /// no dependant rows. A caller replaces it with a flat list in which each record begins
        /// with a dt.DSP marker followed by its fields.
        /// </summary>
        string[] slis = new string[100];


        bool derbugin = false;

        /// <summary>
        /// Esta prodedad dt.datasalidasyactivado regresa como que la forma fue trnasmitida Transmit
        /// siganifica que podemos quitar la marca de vsalido o sin efecto de la impreion Void.
        /// </summary>
        public bool datasalidasyactivado
        {
            // Starts false, so every page gets the large VOID overprint until the caller sets this
            // true. The student-licence branches also set it true, and no code in this class sets
            // it back to false.
            set { valbool = value; }
            get { return valbool; }
        }


        /// <summary>
        /// Esta prodedad dt.dt.pdf_generado regresa como el PDF o la archivo pdf con las formas que se hayan generado.
        /// </summary>
        public string pdf_generado
        {
            // Each drawing method assigns this before the output stream is created. After a call
            // it therefore names the file that was written, or the file that was being written
            // when an exception stopped the method.
            set { pdfgenerado = value; }
            get { return pdfgenerado; }
        }

        /// <summary>
        /// esta proderdta reprsneta donde se va escribir el pdf
        /// </summary>
        public string Direcion_Generar_pdf
        {
            // Joined to the output file name by plain concatenation with no separator added, so a
            // folder value needs its own trailing separator. For example, salida\ gives
            // salida\1040pr1.pdf, while salida gives salida1040pr1.pdf one level up.
            set { direciongenerarpdf = value; }
            get { return direciongenerarpdf; }
        }

        /// <summary>
        /// Representa el servidor que se usa para las BETA,
        /// para los de produccion o dentro de la red local.
        /// </summary>
        public string Servidor
        {
            // Read only when the 1040 methods build their Efiledataextra object, which takes this
            // value together with Clientid. The fields of that object then decide whether the
            // e-file status stamp is drawn.
            set { servr = value; }
            get { return servr; }
        }
        /// <summary>
        /// email del preparador
        /// </summary>
        public string EmailPrep
        {
            set { c856ulmp10lclpmax = value; }
            get { return c856ulmp10lclpmax; }
        }
        /// <summary>
        /// numero del cliente
        /// </summary>
        public string Clientid
        {
            // Second constructor argument for Efiledataextra in both 1040 methods. Changing it
            // between calls changes which e-file details those methods can stamp.
            set { servrria = value; }
            get { return servrria; }
        }
        /// <summary>
        ///si es estuidante entlonces pones es true
        /// </summary>
        public bool Vercionestudiantyl
        {
            // When true, every method that draws a page adds the two student-licence lines and
            // forces datasalidasyactivado to true. VOID then stops appearing from that page on,
            // including on later calls that reuse the same instance.
            set { valff = value; }
            get { return valff; }
        }

        /// <summary>
        /// contiene las paginass que se van a generar
        /// </summary>
        public bool[] Pajinas
        {
            // If this is replaced with a shorter array, the index checks throw inside the try
            // block, so the method logs the error and returns false. Foma1040PRold reads up to
            // index 4; Foma1040PR reads only index 1.
            set { pagin = value; }
            get { return pagin; }
        }

        /// <summary>
        /// cuando sea casado en conyuje determina el nombe y
        /// el seguro soocial del conyuje
        /// </summary>
        public bool conyugeSy
        {
            // Only Foma1040PRold reads this property. When it is true, the name and SSN heading on
            // that method's pages 2, 3 and 4 comes from heding[43], [59], [44] and [46] instead of
            // heding[24], [23], [22] and [28].
            set { wvalff = value; }
            get { return wvalff; }
        }

        /// <summary>
        /// de rendiominento del con ctro de 20% o 40& en la pagina 2 si 1040 no se usa mas
        /// </summary>
        public int porciento
        {
            // Zero disables scaling. Any other value makes Foma1040PRold replace each amount on
            // pages 2 to 4 that is not empty and not "0" with its parsed value times the factor
            // au.Sacaporciento returns for this number.
            set { valbdoo = value; }
            get { return valbdoo; }
        }


        /// <summary>
        ///  el tope de seguro social en el filin
        /// </summary>
        public string Topesegurososial
        {
            // Read only on page 4 of Foma1040PRold, where it goes through the same amount
            // formatting as the form entries.
            set { sessrvr = value; }
            get { return sessrvr; }
        }

        /// <summary>
        ///  el dt.databyte de los dependientes
        /// </summary>
        public string[] dataslis
        {
            // Assigning null skips the whole dependant section in both 1040 methods, including the
            // overflow mark. Any other array is scanned in full for dt.DSP markers.
            set { slis = value; }
            get { return slis; }
        }


        /// <summary>
        /// Draws both pages of the selected template into 1040pr1.pdf when Pajinas[1] is true,
        /// closes the document and returns true; any exception is logged through au.trampa and
        /// gives false. datas supplies the page-one amounts, datas2 mostly "1" flags plus a few
        /// printed codes, heding the names, SSNs and address, and datas22 the page-two amounts. tIp
        /// shifts the header and ss selects the alternate template. Formatted values are written
        /// back into datas and datas22, so the caller's arrays change.
        /// </summary>
        public bool Foma1040PR(string[] datas, string[] datas2, string[] heding, int tIp, string[] datas22, bool ss)
        {

            try
            {

                // The templates are manifest resources of this same assembly, so the strings below
                // are namespace-qualified resource names and must match the embedded files
                // exactly.
                System.Reflection.Assembly my_assembly = System.Reflection.Assembly.GetExecutingAssembly();
                

                string filel = "GarveMex.fed.f1040pr.pdf";

                // ss picks the alternate template. The same flag is tested again at almost every
                // placement to add that template's offsets, so any new field must be positioned
                // for both templates.
                if (ss)
                {
                    filel = "GarveMex.fed.f1040ss.pdf";
                }

                Stream inputPdfStrea1 = my_assembly.GetManifestResourceStream(filel);

                // Created once per call and read on both pages. Only when its IRSEfileConfirmado
                // equals 5 are the acceptance status, postmark and receipt number printed.
                Efiledataextra efin = new Efiledataextra(this.Servidor, this.Clientid);



                if (derbugin)
                {
                    efin.IRSEfileConfirmado = 0;
                    efin.IRSNumerodeResivoIRS = "E0V8ERDFT7T1BKMLQCBLR4BXAKDR1CESTVCQVXM595XQ2";
                    efin.IRSestatusRechasadoOAceptadoIRS = "Rejected";
                    efin.IRStimestampIRS = "2022-09-08T17:43:32.002-04:00";
                }

                // Both template pages are imported from this single reader, so this method needs a
                // template with at least two pages.
                PdfReader reder = new PdfReader(inputPdfStrea1);
                int pagina = reder.NumberOfPages;
                // Only the first page's size is read. It sizes the output Document and, through
                // margena and margena1, anchors the watermarks on every page, so all template
                // pages are treated as the same size.
                Rectangle size1 = reder.GetPageSize(1);

                float wit = size1.Width;
                float heig = size1.Height;

                // margena holds the page width and margena1 the height. The student and VOID text
                // is placed relative to the top-right corner through these values rather than at
                // fixed coordinates.
                float margena = wit;
                float margena1 = heig;


                // au provides amount formatting, text-to-number parsing, the setup-record reader
                // and error logging; one instance serves the whole method.
                Cautom au = new Cautom();
                // The dependant scan uses this local dt: its DSP value is the marker that opens
                // each dependant record in dataslis.
                Clasedata dt = new Clasedata();

                /*dibuja linea de la pagina 1 */

                float ff = margena;
                // ff to ff6 start at the page width or height, but each section assigns its own
                // values before drawing, so these starting values only matter where a section
                // counts down from the top.
                float ff1 = margena1;
                float ff2 = margena;
                float ff3 = margena1;
                // ff4 is the row pitch of 12.1 points. Most vertical moves are written as ff4
                // times a row count, so ff4 * 3 drops 36.3 points and ff4 * 2.9f about 35.1.
                float ff4 = 12.1f;
                float ff5 = margena1;
                float ff6 = margena;
                /*viewfind del pdf para que pueda poner texto */
                Document documento = new Document(size1, 50, 50, 50, 50);
           

                // The output file name is fixed, and the FileStream below opens it with
                // FileMode.Create, so each call overwrites the previous 1040pr1.pdf in the same
                // folder.
                pdf_generado = Direcion_Generar_pdf + "1040pr1.pdf";

                // nj is reused as a spacing step: 12.7 between dependant rows, 14.1 between the
                // digit boxes, and then 15.1 for the boxes near the bottom of page one.
                float nj = 0;
                /*guardar el nuevo  pdf con el viewfind */
                PdfWriter writer = PdfWriter.GetInstance(documento, new FileStream(pdf_generado, FileMode.Create));
                // abriendo la documento
                documento.Open();

                //  texto cb el espsacio de pinturga
                PdfContentByte cb = writer.DirectContent;


                // This one flag drives both template pages in this method. When it is false, the
                // document is opened and closed with nothing drawn on it.
                if (Pajinas[1])
                {
                    // nueva pagina paifgina 1
                    documento.NewPage();
                    //agregando la pagian 1 del pdf de el form formulario
                    PdfImportedPage page = writer.GetImportedPage(reder, 1);
                    //metiendo el form en la paguna 1 del viewfind
                    cb.AddTemplate(page, 0, 0);
                    /*
                     * Helvetica-Bold Courier
                     * */
                    BaseFont fuente = BaseFont.CreateFont("Helvetica-Bold", BaseFont.CP1252, false);
                    // Helvetica-Bold in CP1252 is used for the form entries and Courier in CP1250
                    // for the setup lines and stamps. The false third argument requests standard
                    // fonts that are not embedded in the output.
                    BaseFont fb2 = BaseFont.CreateFont("Courier", BaseFont.CP1250, false);

                    /*prepara la fnte*/
                    cb.SetFontAndSize(fuente, 6);
                    // Text calls are grouped between BeginText and EndText. The white squares and
                    // the watermarks are drawn after EndText, outside any text block.
                    cb.BeginText();

                    cb.SetFontAndSize(fuente, 8);
                    // conyu records whether the spouse was printed on the first name row, so the
                    // datas2[3] box further down writes the other person's name beside it.
                    bool conyu = false;
                    // The header row starts at (300, 712), and a3 moves right from field to field:
                    // heding[12] at 300, heding[13] at 324, heding[21] at 413, heding[16] at 425
                    // and the shortened heding[15] at 478.
                    float a3 = 300;
                    float a4 = 712;

                    // In the alternate template the row starts at (400, 721), with heding[13] at
                    // 430, heding[21] at 498, heding[16] at 507 and heding[15] at 560, and tIp has
                    // no effect there.
                    if (ss)
                    {
                        a3 = a3 + 100;
                        a4 = a4 + 9f;
                        cb.ShowTextAligned(0, heding[12], a3, a4, 0f);
                        a3 = a3 + 30;
                        string grem = heding[13];

                        cb.ShowTextAligned(0, grem, a3, a4, 0);
                        a3 = a3 + 68f;
                        cb.ShowTextAligned(0, heding[21], a3, a4, 0);
                        a3 = a3 + 12f;
                        grem = heding[16];
                        cb.ShowTextAligned(0, grem, a3 - 3f, a4, 0);
                        a3 = a3 + 50;
                        // Substring(2) drops the first two characters. A heding[15] shorter than
                        // two characters throws, which sends the method to the catch and a false
                        // result.
                        cb.ShowTextAligned(0, heding[15].Substring(2), a3, a4, 0);

                    }
                    else
                    {
                        /*texto casildad de ss */
                        cb.ShowTextAligned(0, heding[12], a3, a4, 0);

                        // When tIp is 1, the rest of the row moves left. heding[13] goes from 324
                        // to 314 and heding[21] from 413 to 403. heding[16] moves 12 points, from
                        // 425 to 413, and heding[15] also 12, from 478 to 466.
                        if (tIp == 1)
                        {
                            a3 = a3 - 10;
                        }
                        a3 = a3 + 24;
                        string grem = heding[13];

                        cb.ShowTextAligned(0, grem, a3, a4, 0);
                        a3 = a3 + 12f;
                        /* texto numero seguro social*/


                        a3 = a3 + 77f;
                        cb.ShowTextAligned(0, heding[21], a3, a4, 0);
                        a3 = a3 + 15f;
                        grem = heding[16];
                        if (tIp == 1)
                        {
                            a3 = a3 - 2;
                        }
                        cb.ShowTextAligned(0, grem, a3 - 3f, a4, 0);
                        a3 = a3 + 50f;
                        
                        cb.ShowTextAligned(0, heding[15].Substring(2), a3, a4, 0);
                    }

                    // The header text block ends here so that the square below is drawn as a path
                    // and not inside a text object.
                    cb.EndText();


                    a3 = 64f;
                    a4 = 530f;


                    // An 8-point white square is painted over the template at (64, 530). The X for
                    // datas2[1] is drawn later at (66, 530), on top of it.
                    cb.Rectangle(a3, a4, 8f, 8f);

                    // Parameters of Rectangle you need the color setColorFill
                    cb.SetLineWidth(1f);
                    cb.SetColorFill(Color.WHITE);
                    cb.Fill();
                    cb.Stroke();

                    // The fill colour is set back to black because text drawn later uses the fill
                    // colour and would otherwise come out white.
                    cb.SetColorFill(Color.BLACK);


                    // This second text block holds everything else on page one: the names,
                    // address, boxes, dependants, amounts, setup lines and stamp.
                    cb.BeginText();

                    // texto nombre apellido seguro social

                    ff = 77f;
                    ff1 = 687f;
                    // The name block starts at x 77 and y 687. The alternate template moves it up
                    // 20 points, to 707.
                    if (ss)
                    {
                        ff1 = ff1 + 20f;
                    }

                    // w56 stays empty unless the chosen SSN is longer than nine characters, so a
                    // nine-digit value without dashes prints nothing in the first row's SSN
                    // column.
                    string w56 = "";


                    // If datas2[12] equals "1", the spouse goes on the first name row and the
                    // taxpayer on the second. Any other value keeps the taxpayer first.
                    if (datas2[12] != "1")
                    {
                        cb.ShowTextAligned(0, heding[24] + "  " + heding[23], ff, ff1, 0f);
                        cb.ShowTextAligned(0, heding[22] + "  " + heding[29], ff + 220f, ff1, 0f);
                        
                        // Example with 123-45-6789: dashes become spaces, giving 123 45 6789. Two
                        // spaces inserted at index 3 give 123   45 6789, and four at index 9 give
                        // 123   45     6789, which spreads the three groups apart across the
                        // field.
                        if (heding[28].Length > 9)
                        {
                            w56 = heding[28];
                            w56 = w56.Replace("-", " ");
                            w56 = w56.Insert(3, "  ");
                            w56 = w56.Insert(9, "    ");
                        }
                    }
                    else
                    {
                        conyu = true;
                        cb.ShowTextAligned(0, heding[43] + "  " + heding[59], ff, ff1, 0f);
                        // On the spouse row, heding[43] and [59] fill the first column, heding[44]
                        // and [45] go 220 points to the right, and heding[46] supplies the SSN.
                        cb.ShowTextAligned(0, heding[44] + " " + heding[45], ff + 220f, ff1, 0f);

                        if (heding[46].Length > 9)
                        {
                            w56 = heding[46];
                            w56 = w56.Replace("-", " ");
                            w56 = w56.Insert(3, "  ");
                            w56 = w56.Insert(9, "    ");
                            
                        }

                    }

                    // The first row's SSN is drawn at x 482. The second row draws its own SSN
                    // inside the branches below, and only when that SSN is long enough to be
                    // regrouped.
                    cb.ShowTextAligned(0, w56, ff + 405, ff1, 0);
                    // The second name row is 24 points lower: 663, or 683 with ss.
                    ff1 = ff1 - 24f;

                    // dibuja casada pero el ciudad apta
                    if (datas2[12] != "1")
                    {
                        // The second row is written only when datas2[2] is "1". Otherwise it stays
                        // blank, even when the other person's fields are filled in.
                        if (datas2[2] == "1")
                        {
                            cb.ShowTextAligned(0, heding[43] + "  " + heding[59], ff, ff1, 0f);
                            cb.ShowTextAligned(0, heding[44] + " " + heding[45], ff + 220f, ff1, 0f);
                        }
                        
                        if (datas2[2] == "1")
                        {
                            if (heding[46].Length > 9)
                            {
                                w56 = heding[46];
                                w56 = w56.Replace("-", " ");
                                w56 = w56.Insert(3, "  ");
                                w56 = w56.Insert(9, "    ");
                                cb.ShowTextAligned(0, w56, ff + 405, ff1, 0);
                            }
                        }
                    }
                    else
                    {
                        // This mirrors the branch above. With the spouse first, the taxpayer's
                        // names and SSN fill the second row under the same datas2[2] condition.
                        if (datas2[2] == "1")
                        {
                            cb.ShowTextAligned(0, heding[24] + "  " + heding[23], ff, ff1, 0f);
                            cb.ShowTextAligned(0, heding[22] + "  " + heding[29], ff + 220f, ff1, 0f);
                        }
                        if (datas2[2] == "1" )
                        {
                            if ( heding[28].Length > 9)
                            {
                                w56 = heding[28];
                                w56 = w56.Replace("-", " ");
                                w56 = w56.Insert(3, "  ");
                                w56 = w56.Insert(9, "    ");
                                cb.ShowTextAligned(0, w56, ff + 405, ff1, 0);
                            }

                        }


                    }
                  

                    ff1 = ff1 - 22f;

                    /* dirrecion de la casa*/

                    cb.ShowTextAligned(0, heding[4] + " " + heding[5], ff, ff1, 0f);
                    ff1 = ff1 - 25f;

                    /* ciudad estado */

                    cb.ShowTextAligned(0, heding[76] + "  " + heding[74] + "  " + heding[6] + "-" + heding[83], ff, ff1, 0f);
                    // ff3 is placed 45 points under the city line, at 571 in the standard
                    // template, with ff2 at 532. With ss the box is at (523, 588).
                    ff3 = ff1;
                    ff3 = ff3 - 45f;
                    ff2 = 532;
                    // The ss template has one more row above the address, so every y from here on
                    // is derived separately for the two layouts rather than shared.
                    if (ss)
                    {
                        ff2 = ff2 - 9f;
                        ff3 = ff3 - 3f;
                    }

                    // Fourth

                    if (datas2[35] == "1")
                    {
                        // If datas2[35] equals "1", this box is marked; otherwise nothing is drawn
                        // here. The 8-point shift in the ss else branch is overwritten right
                        // after, when ff2 is reset.
                        cb.ShowTextAligned(0, "X", ff2, ff3, 0f);

                    }
                    else
                    {
                        if (ss)
                        {
                            ff2 = ff2 + 8f;

                        }
                    }

                    // The filing-status row is fixed at y 530 whatever the address rows did; ss
                    // raises it to 531.
                    ff3 = 530;
                    ff2 = 66;
                    if (ss)
                    {
                        ff2 = ff2 + 0;
                        ff3 = ff3 + 1;
                    }

                    // second

                    if (datas2[1] == "1")
                    {
                        cb.ShowTextAligned(0, "X", ff2, ff3, 0f);
                    }
                    // The second status box is 45 points to the right of the first, at 111, or at
                    // 119 with ss after the extra 8.
                    ff2 = ff2 + 45;
                    if (ss)
                    {
                        ff2 = ff2 + 8;

                    }


                    /* cinco casilla */

                    if (datas2[2] == "1")
                    {
                        // datas2[2] also controls the second name row above, so a single "1" both
                        // marks this box and prints the second person.
                        cb.ShowTextAligned(0, "X", ff2, ff3, 0f);

                    }
                    float jojo = 0;
                    // The box for datas2[3] is at x 213, or at 180 with ss after the 33-point
                    // shift inside the branch.
                    ff2 = 213;

                    if (datas2[3] == "1")
                    {
                        if (ss)
                        {
                            ff2 = ff2 - 33;
                            ff3 = ff3 + 0;
                            ff1 = ff1 + 0;
                            jojo = jojo + 0;

                        }
                        // When the spouse took the first row, the name written beside this box is
                        // the taxpayer's; otherwise it is the spouse's. In both cases it is the
                        // names followed by the SSN exactly as given, without regrouping.
                        if (conyu)
                        {
                            cb.ShowTextAligned(0, "X", ff2, ff3, 0f);
                            if (ss)
                            {
                                // Both branches draw the same text at the same place, ff2 + 197
                                // and 10 points below the box: (410, 520) in the standard
                                // template, (377, 521) with ss.
                                cb.ShowTextAligned(0, heding[24] + "  " + heding[23] + " " + heding[22] + " " + heding[29] + " " + heding[28], ff2 + 197, ff3 - 10, 0);
                            }
                            else
                            {
                                cb.ShowTextAligned(0, heding[24] + "  " + heding[23] + " " + heding[22] + " " + heding[29] + " " + heding[28], ff2 + 197, ff3 - 10, 0);
                            }
                        }
                        else
                        {
                            cb.ShowTextAligned(0, "X", ff2, ff3, 0f);

                            if (ss)
                            {
                                // With ss the spouse text moves 275 points right and 11 up, so it
                                // lands at (652, 532). Both shifts are undone right after, so the
                                // boxes that follow keep their positions.
                                ff2 = ff2 + 275f;
                                ff3 = ff3 + 11f;
                            }
                            cb.ShowTextAligned(0, heding[43] + "  " + heding[59] + " " + heding[44] + " " + heding[45] + " " + heding[46], ff2 + 197, ff3 - 10, 0);
                            if (ss)
                            {
                                ff2 = ff2 - 275f;
                                ff3 = ff3 - 11f;
                            }



                        }
                    }
                    // The boxes for datas2[8] and datas2[9] are at 359 and 457 on the status row,
                    // or at 355 and 493 with ss.
                    ff2 = 359;
                    if (ss)
                    {
                        ff2 = ff2 - 4f;
                        ff3 = ff3 + 0;

                    }

                    if (datas2[8] == "1")
                    {
                        cb.ShowTextAligned(0, "X", ff2, ff3, 0f);

                    }

                    ff2 = ff2 + 98;
                    if (ss)
                    {
                        ff2 = ff2 + 40f;
                        ff3 = ff3 + 0f;

                    }

                    if (datas2[9] == "1")
                    {
                        cb.ShowTextAligned(0, "X", ff2, ff3, 0f);

                    }

                    /*texto dependentes en amarrilla */

                    ff1 = 470f;
                    ff = 77;
                    if (ss)
                    {
                        ff1 = ff1 + 25;

                    }

                    // Dependant rows start at (77, 470), or at 495 with ss, and each printed
                    // record moves the row 12.7 points down.
                    if (dataslis != null)
                    {
                        int con = 0;
                        nj = 12.7f;
                        // Every element is compared with the marker. Each match increments con,
                        // but only the first four matches are drawn, so con ends as the total
                        // number of records found.
                        for (int j = 0; j < dataslis.Length; j++)
                        {
                            // The comparison is string equality, so null slots in the default
                            // array never match and are passed over.
                            if ((dataslis[j] == dt.DSP))
                            {
                                con++;

                                if (con < 5)
                                {
                                    // Fields are read relative to the marker. Offsets 2 to 5 are
                                    // joined with spaces at x 77, offset 6 goes at 304 and offset
                                    // 7 at 447; offset 1 is not printed. With six records, rows
                                    // fall at 470, 457.3, 444.6 and 431.9, and the last two
                                    // records are only counted.
                                    cb.ShowTextAligned(0, dataslis[j + 2] + " " + dataslis[j + 3] + " " + dataslis[j + 4] + " " + dataslis[j + 5], ff, ff1, 0);
                                    cb.ShowTextAligned(0, dataslis[j + 6], ff + 227, ff1, 0);
                                    cb.ShowTextAligned(0, dataslis[j + 7], ff + 370f, ff1, 0);

                                    // The row moves only after a record is printed, so skipped
                                    // matches beyond the fourth leave the position unchanged.
                                    ff1 = ff1 - nj;
                                }

                            }

                        }


                        ff = 564;
                        ff1 = 495;
                        if (ss)
                        {
                            ff = ff + 88;
                            ff1 = ff1 + 33;

                        }

                        // With more than four matches, an X goes at (564, 495), or at (652, 528)
                        // with ss. The extra records are signalled only by this mark.
                        if (con > 4)
                        {
                            cb.ShowTextAligned(2, "X", ff, ff1, 0);

                        }

                    }

                    /* rango que se dibuja de la casillas de */

                    ff = 567f;
                    // The amount column is at x 567, and its first row is one pitch under 423. So
                    // datas[17] lands at 410.9 (434.9 with ss), and each following row steps down
                    // 12.1 points.
                    ff1 = 423;
                    if (ss)
                    {
                        ff = ff + 0;
                        ff1 = ff1 + 24f;

                    }

                    /*textp numero del 17 al 22 */

                    ff1 = ff1 - (ff4 * 1);
                    // The index order follows the form rows, not the array: 17, 18, 32 and 19 fill
                    // this column before the column moves left.
                    int ak = 17;
                    // The result of FormatNumeroComayCent is written back into datas, and then
                    // every dot is replaced by two spaces. If the formatted text were 1,234.56,
                    // the page would show 1,234  56.
                    datas[ak] = au.FormatNumeroComayCent(datas[ak], 5);
                    datas[ak] = datas[ak].Replace(".", "  ");


                    cb.ShowTextAligned(2, datas[ak], ff, ff1, 0);

                    ff1 = ff1 - (ff4 * 1);
                    ak = 18;
                    datas[ak] = au.FormatNumeroComayCent(datas[ak], 5);
                    datas[ak] = datas[ak].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas[ak], ff, ff1, 0);


                    ff1 = ff1 - (ff4 * 1);
                    // datas[32] sits between datas[18] and datas[19], on the third row of the
                    // column, at 386.7 in the standard template.
                    ak = 32;
                    datas[ak] = au.FormatNumeroComayCent(datas[ak], 5);
                    datas[ak] = datas[ak].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas[ak], ff, ff1, 0);



                    ff1 = ff1 - (ff4 * 1);
                    ak = 19;
                    datas[ak] = au.FormatNumeroComayCent(datas[ak], 5);
                    datas[ak] = datas[ak].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas[ak], ff, ff1, 0);

                    ff1 = ff1 - (ff4 * 1);
                    // datas[20] to datas[22] move 110 points left, to x 457 (477 with ss), on rows
                    // 362.5, 350.4 and 338.3 of the standard template.
                    ff = ff - 110;
                    if (ss)
                    {
                        ff = ff + 20;
                        ff1 = ff1 + 0;

                    }
                    ak = 20;
                    datas[ak] = au.FormatNumeroComayCent(datas[ak], 5);
                    datas[ak] = datas[ak].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas[ak], ff, ff1, 0);

                    ff1 = ff1 - (ff4 * 1);
                    ak = 21;
                    datas[ak] = au.FormatNumeroComayCent(datas[ak], 5);
                    datas[ak] = datas[ak].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas[ak], ff, ff1, 0);

                    ff1 = ff1 - (ff4 * 1);
                    ak = 22;
                    datas[ak] = au.FormatNumeroComayCent(datas[ak], 5);
                    datas[ak] = datas[ak].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas[ak], ff, ff1, 0);

                    ff1 = ff1 - (ff4 * 1);
                    // Three pitches, 36.3 points, separate datas[22] from datas[33], so datas[33]
                    // lands at 302; ss adds about 4.8 points more.
                    ff1 = ff1 - (ff4 * 2);
                   
                    if (ss)
                    {
                        ff = ff + 0;
                        ff1 = ff1 - (ff4*0.4f);

                    }

                    ak = 33;
                    datas[ak] = au.FormatNumeroComayCent(datas[ak], 5);
                    datas[ak] = datas[ak].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas[ak], ff, ff1, 0);

                    // datas[62] is 1.7 pitches, 20.57 points, below datas[33] in the same column,
                    // at 281.43 in the standard template.
                    ff1 = ff1 - (ff4 * 1.7f);
                    if (ss)
                    {
                        ff = ff + 0;
                        ff1 = ff1 - (ff4 * 0.2f);

                    }

                    ak = 62;
                    datas[ak] = au.FormatNumeroComayCent(datas[ak], 5);
                    datas[ak] = datas[ak].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas[ak], ff, ff1, 0);


                    // The column returns to x 568 for datas[24], [25] and [26] in both templates:
                    // 457 + 111 normally, and 477 + 111 - 20 with ss.
                    ff = ff + 111;

                    ff1 = ff1 - (ff4 * 1);
                    if (ss)
                    {
                        ff = ff - 20;
                        ff1 = ff1 + 0;

                    }
                    ak = 24;
                    datas[ak] = au.FormatNumeroComayCent(datas[ak], 5);
                    datas[ak] = datas[ak].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas[ak], ff, ff1, 0);


                    // datas[25] is 1.2 pitches, 14.52 points, under datas[24], and datas[26] is
                    // one pitch under that.
                    ff1 = ff1 - (ff4 * 1.2f);
                    ak = 25;
                    datas[ak] = au.FormatNumeroComayCent(datas[ak], 5);
                    datas[ak] = datas[ak].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas[ak], ff, ff1, 0);

                    ff1 = ff1 - (ff4 * 1);
                    ak = 26;
                    datas[ak] = au.FormatNumeroComayCent(datas[ak], 5);
                    datas[ak] = datas[ak].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas[ak], ff, ff1, 0);


                    // The row of digit boxes is 12 points below datas[26].
                    ff1 = ff1 - 12;


                    // datas[30] is written one character per box: nine boxes 14.1 points apart,
                    // starting at x 142 (130 with ss), filled from the right. For example, 12345
                    // leaves the first four boxes empty and places 1 at 198.4 and 5 at 254.8.
                    ak = 30;
                    ff = 142f;
                    nj = 14.1f;
                    if (ss)
                    {
                        ff = ff - 12;
                        ff1 = ff1 - (ff4 * 0.2f);

                    }

                    // The boxed characters use size 10, and size 9 returns once the boxes are
                    // done.
                    cb.SetFontAndSize(fuente, 10);

                    // Only the last nine characters can print, so a longer value loses its leading
                    // characters.
                    if (datas[ak].Length > 8)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 9, 1), ff, ff1, 0);

                    }
                    // ff moves forward even when a box is left empty, so each character keeps the
                    // box position that matches its distance from the end.
                    ff = ff + nj;

                    if (datas[ak].Length > 7)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 8, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas[ak].Length > 6)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 7, 1), ff, ff1, 0);

                    }
                    ff = ff + nj;

                    if (datas[ak].Length > 5)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 6, 1), ff, ff1, 0);

                    }
                    ff = ff + nj;

                    if (datas[ak].Length > 4)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 5, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas[ak].Length > 3)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 4, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas[ak].Length > 2)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 3, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas[ak].Length > 1)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 2, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas[ak].Length > 0)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 1, 1), ff, ff1, 0);

                    }

                    // After the ninth box ff is 254.8, so the two flag marks that follow sit at
                    // 374.8 and 431.8. With ss they sit at 370.8 and 427.8, three points higher.
                    cb.SetFontAndSize(fuente, 9);
                    ff = ff + 120;
                    if (ss)
                    {
                        ff = ff + 8;
                        ff1 = ff1 + 3;

                    }

                    // datas2[11] and datas2[13] are separate "1" flags, so either, both or neither
                    // box can be marked.
                    if (datas2[11] == "1")
                    {
                        cb.ShowTextAligned(0, "X", ff, ff1, 0f);

                    }
                    // datas2[13]'s box is 57 points to the right of datas2[11]'s, on the same row.
                    if (datas2[13] == "1")
                    {
                        cb.ShowTextAligned(0, "X", ff + 57, ff1, 0);

                    }


                    if (ss)
                    {
                        ff = ff + 12;
                        ff1 = ff1 - 0;

                    }


                    // datas[31] uses seventeen boxes one pitch lower, starting at x 130 and still
                    // 14.1 apart, filled from the right in the same way; a nine-character value
                    // starts at 242.8.
                    ff1 = ff1 - (ff4 * 1);
                    ff = 130f;

                    ak = 31;

                    cb.SetFontAndSize(fuente, 10);

                    // Characters beyond the last seventeen are not printed.
                    if (datas[ak].Length > 16)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 17, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas[ak].Length > 15)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 16, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas[ak].Length > 14)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 15, 1), ff, ff1, 0);

                    }
                    ff = ff + nj;

                    if (datas[ak].Length > 13)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 14, 1), ff, ff1, 0);

                    }
                    ff = ff + nj;

                    if (datas[ak].Length > 12)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 13, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas[ak].Length > 11)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 12, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas[ak].Length > 10)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 11, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas[ak].Length > 9)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 10, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas[ak].Length > 8)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 9, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas[ak].Length > 7)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 8, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas[ak].Length > 6)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 7, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas[ak].Length > 5)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 6, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas[ak].Length > 4)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 5, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas[ak].Length > 3)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 4, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas[ak].Length > 2)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 3, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas[ak].Length > 1)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 2, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas[ak].Length > 0)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 1, 1), ff, ff1, 0);

                    }

                    // Size 9 returns after the boxed digits. The ss move of half a pitch that
                    // follows applies to the next row's y.
                    cb.SetFontAndSize(fuente, 9);
                    if (ss)
                    {
                        ff = ff + 0;
                        ff1 = ff1 - (ff4 * 0.5f);

                    }


                    // datas[27] prints at x 460, nine points below the boxes, and datas[28] at x
                    // 568, another 15.73 points down.
                    ff = 440;


                    if (ss)
                    {

                        ff = ff + 0;

                        ff1 = ff1 + 3f;

                    }

                    ff1 = ff1 - 9;

                    ak = 27;
                    datas[ak] = au.FormatNumeroComayCent(datas[ak], 5);
                    datas[ak] = datas[ak].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas[27], ff + 20, ff1, 0);


                    ff = ff + 109f;
                    ff1 = ff1 - (ff4 * 1.3f);

                    if (ss)
                    {

                        ff = ff - 0f;

                    }

                    ak = 28;
                    datas[ak] = au.FormatNumeroComayCent(datas[ak], 5);
                    datas[ak] = datas[ak].Replace(".", "  ");


                    cb.ShowTextAligned(2, datas[28], ff + 19, ff1, 0);


                    // ff3 ends 29.645 points below the datas[28] row (27.645 with ss) after drops
                    // of 0.85 and 1.6 pitches. The ss adjustments to ff2 on the way are replaced
                    // when ff2 is set to 150.
                    ff2 = 435f;
                    ff3 = ff1;
                    ff3 = ff3 - (ff4 * 0.85f);
                    if (ss)
                    {
                        ff2 = ff2 - 6;
                        ff3 = ff3 + 1;

                    }


                    /* casilla de*/
                    ff2 = ff2 + 0;
                    if (ss)
                    {
                        
                        ff2 = ff2 + 7.5f;

                    }

                    
                    if (ss)
                    {
                        
                        ff3 = ff3 + 1;

                    }
                    ff3 = ff3 - (ff4 * 1.6f);



                    // datas2[33] and datas2[34] are written as plain text at x 150 and x 340 on
                    // that row.
                    ff2 = 150;
                    cb.ShowTextAligned(0, datas2[33], ff2, ff3, 0);
                    ff2 = ff2 + 190;

                    cb.ShowTextAligned(0, datas2[34], ff2, ff3, 0);
                    // nj becomes 15.1 for the five datas2[31] boxes, which start at x 510, three
                    // points below the row.
                    nj = nj + 1;



                    ff = ff2 + 170;
                    ff1 = ff3 - 3;
                    ak = 31;

                    // Only the last five characters of datas2[31] print, filled from the right.
                    // For 42, the 4 lands at 555.3 and the 2 at 570.4.
                    if (datas2[ak].Length > 4)
                    {
                        cb.ShowTextAligned(0, datas2[ak].Substring(datas2[ak].Length - 5, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas2[ak].Length > 3)
                    {
                        cb.ShowTextAligned(0, datas2[ak].Substring(datas2[ak].Length - 4, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas2[ak].Length > 2)
                    {
                        cb.ShowTextAligned(0, datas2[ak].Substring(datas2[ak].Length - 3, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas2[ak].Length > 1)
                    {
                        cb.ShowTextAligned(0, datas2[ak].Substring(datas2[ak].Length - 2, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas2[ak].Length > 0)
                    {
                        cb.ShowTextAligned(0, datas2[ak].Substring(datas2[ak].Length - 1, 1), ff, ff1, 0);

                    }


                    // The bottom rows are placed from a fixed y of 86 (91 with ss) rather than
                    // from the rows above, so changes higher on the page do not move them.
                    ff3 = 86f;

                    // nGY is a fallback of forty two-space strings, so the dd indexes used below,
                    // up to 21, exist even when no setup record is read.
                    string[] nGY = new string[40];
                    for (int dsfc = 0; dsfc < nGY.Length; dsfc++)
                    {
                        nGY[dsfc] = ("  ");
                    }


                    // If the setup reader returns null, nGY takes its place, which leaves the
                    // setup lines blank instead of stopping the page.
                    string[] dd = au.BinRecordLectorI(dt.SetupyConfig, "");
                    if (dd == null)
                    {
                        dd = nGY;

                    }

                    if (ss)
                    {
                        ff3 = ff3 + 5f;

                    }



                    // datas2[37] and datas2[38] each get six boxes 15.1 apart from x 490, filled
                    // from the right, at y 120 and 95, or at 125 and 100 with ss.
                    ff = ff2 + 150;
                    ff1 = ff3 + 34f;
                    ak = 37;

                    if (datas2[ak].Length > 5)
                    {
                        cb.ShowTextAligned(0, datas2[ak].Substring(datas2[ak].Length - 6, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas2[ak].Length > 4)
                    {
                        cb.ShowTextAligned(0, datas2[ak].Substring(datas2[ak].Length - 5, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas2[ak].Length > 3)
                    {
                        cb.ShowTextAligned(0, datas2[ak].Substring(datas2[ak].Length - 4, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas2[ak].Length > 2)
                    {
                        cb.ShowTextAligned(0, datas2[ak].Substring(datas2[ak].Length - 3, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas2[ak].Length > 1)
                    {
                        cb.ShowTextAligned(0, datas2[ak].Substring(datas2[ak].Length - 2, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas2[ak].Length > 0)
                    {
                        cb.ShowTextAligned(0, datas2[ak].Substring(datas2[ak].Length - 1, 1), ff, ff1, 0);

                    }


                    ff = ff2 + 150;
                    ff1 = ff3 + 9f;
                    ak = 38;

                    if (datas2[ak].Length > 5)
                    {
                        cb.ShowTextAligned(0, datas2[ak].Substring(datas2[ak].Length - 6, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas2[ak].Length > 4)
                    {
                        cb.ShowTextAligned(0, datas2[ak].Substring(datas2[ak].Length - 5, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas2[ak].Length > 3)
                    {
                        cb.ShowTextAligned(0, datas2[ak].Substring(datas2[ak].Length - 4, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas2[ak].Length > 2)
                    {
                        cb.ShowTextAligned(0, datas2[ak].Substring(datas2[ak].Length - 3, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas2[ak].Length > 1)
                    {
                        cb.ShowTextAligned(0, datas2[ak].Substring(datas2[ak].Length - 2, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas2[ak].Length > 0)
                    {
                        cb.ShowTextAligned(0, datas2[ak].Substring(datas2[ak].Length - 1, 1), ff, ff1, 0);

                    }

                    // The setup lines switch to Courier size 7. The first one sits 14.52 points
                    // under 86, at 71.48, or at 80.48 with ss.
                    cb.SetFontAndSize(fb2, 7);

                    ff3 = ff3 - (ff4 * 1.2f);

                    ff2 = 110;
                    if (ss)
                    {
                        ff3 = ff3 + 4f;
                        ff2 = 118f;
                    }
                    // dd[1], dd[2], dd[6] and dd[7] form one line starting at x 100 (108 with ss),
                    // with dd[18] at x 530 on the same line.
                    cb.ShowTextAligned(0, dd[1] + " " + dd[2] + " " + dd[6] + " " + dd[7], ff2 - 10, ff3, 0);
                    cb.ShowTextAligned(0, dd[18], 530, ff3, 0);


                    ff2 = 476;
                    // If dd[16] equals "1", X is drawn twice, one point apart at x 487 and 488,
                    // which thickens the mark. With ss it moves 3 right and 2 up, and both shifts
                    // are undone afterwards.
                    if (dd[16] == "1")
                    {
                        if (ss)
                        {
                            ff3 = ff3 + 2f;
                            ff2 = ff2 + 3f;
                        }
                        cb.ShowTextAligned(0, "X", ff2 + 11, ff3 + 4, 0f);
                        cb.ShowTextAligned(0, "X", ff2 + 12, ff3 + 4, 0f);
                        if (ss)
                        {
                            ff3 = ff3 - 2f;
                            ff2 = ff2 - 3f;
                        }
                    }


                    // The next setup row is one pitch lower and starts at x 210 (215 with ss),
                    // with dd[8] again at 530.
                    ff3 = ff3 - (ff4 * 1);
                    ff2 = 210;
                    if (ss)
                    {
                        ff3 = ff3 - 4f;
                        ff2 = ff2 + 5f;
                    }
                    cb.ShowTextAligned(0, dd[3], ff2, ff3, 0);
                    cb.ShowTextAligned(0, dd[8], 530, ff3, 0);

                    ff3 = ff3 - (ff4 * 1);
                    // The line combining dd[4], dd[10], dd[11], dd[13], dd[14] and dd[21] is set
                    // in size 6, and size 7 returns for dd[5].
                    cb.SetFontAndSize(fb2, 6);


                    cb.ShowTextAligned(0, dd[4] + " " + dd[10] + "  " + dd[11] + "  " + dd[13] + "  " + dd[14] + "  " + dd[21], ff2, ff3, 0);
                    cb.SetFontAndSize(fb2, 7);

                    // dd[5] prints at x 525, five points left of the 530 used for dd[18] and dd[8]
                    // on the rows above.
                    cb.ShowTextAligned(0, dd[5], 525, ff3, 0);

                    // Only the value 5 prints the stamp. It consists of a size-10 status line near
                    // the top left at (25, 765), a size-17 grey copy at (25, 275) with a last
                    // argument of 25 instead of 0, and the postmark and receipt along y 10. The
                    // fill colour is set back to black after the grey copy.
                    if (efin.IRSEfileConfirmado == 5)
                    {
                        cb.SetFontAndSize(fb2, 10);
                        cb.ShowTextAligned(0, "IRS Acceptance Status: " + efin.IRSestatusRechasadoOAceptadoIRS, 25, 765, 0f);
                        cb.SetFontAndSize(fb2, 17);
                        cb.SetColorFill(Color.GRAY);
                        cb.ShowTextAligned(0, "IRS Acceptance Status: " + efin.IRSestatusRechasadoOAceptadoIRS, 25, 275, 25f);
                        cb.SetColorFill(Color.BLACK);
                        cb.SetFontAndSize(fb2, 8);
                        cb.ShowTextAligned(0, "IRS Electronic Postmark: " + efin.IRStimestampIRS, 25, 10, 0f);
                        cb.ShowTextAligned(0, "IRS Receipt: " + efin.IRSNumerodeResivoIRS, 300, 10, 0f);
                    }
                    // The page's main text block ends here. The watermarks that follow open their
                    // own text blocks.
                    cb.EndText();
                    

                    // In student mode two lines are written with a last argument of 90, anchored
                    // at width - 420 and width - 220, 52 points below the top. On a page 612
                    // points wide, those anchors are x 192 and 392.
                    if (Vercionestudiantyl)
                    {
                        // Setting the property here also means the VOID check just below never
                        // draws on a student copy.
                        datasalidasyactivado = true;
                        cb.SetFontAndSize(fb2, 17);
                        cb.BeginText();
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", margena - 420, margena1 - 52, 90);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", margena - 220, margena1 - 52, 90);


                        cb.EndText();
                    }

                    // VOID is drawn in 170-point Helvetica-Bold, anchored 20 points in from the
                    // right edge and 352 points below the top.
                    if (!datasalidasyactivado)
                    {
                        cb.SetFontAndSize(fuente, 170);
                        cb.BeginText();
                        cb.ShowTextAligned(2, "VOID", margena - 20, margena1 - 352, 0);
                        cb.EndText();

                    }



                    // The layout variables go back to the page size before page two, so none of
                    // page one's offsets carry over.
                    ff = margena;
                    ff1 = margena1;
                    ff2 = margena;
                    ff3 = margena1;
                    ff4 = 12.1f;
                    ff5 = margena1;
                    ff6 = margena;


                    /* agrandodno la paguina con nuevo text en vivo y forma creada */
                    documento.NewPage();
                    //agregando la pagian 2 del pdf de el form formulario
                    page = writer.GetImportedPage(reder, 2);
                    //metiendo el form en la paguna 2 del viewfind
                    cb.AddTemplate(page, 0, 0);

                    /*prepara la fnte*/
                    cb.SetFontAndSize(fuente, 6);

                    cb.BeginText();



                    /* fin */
                    cb.EndText();



                    // Three white 8-point squares are painted at x 65, at y 699, 601 and 121. Each
                    // covers a printed box before the X marks placed at x 71 near those heights.
                    a3 = 65f;
                    a4 = 699f;


                    cb.Rectangle(a3, a4, 8f, 8f);

                    // Parameters of Rectangle you need the color setColorFill
                    cb.SetLineWidth(1f);
                    cb.SetColorFill(Color.WHITE);
                    cb.Fill();
                    cb.Stroke();

                    cb.SetColorFill(Color.BLACK);

                    a4 = 601f;


                    cb.Rectangle(a3, a4, 8f, 8f);

                    // Parameters of Rectangle you need the color setColorFill
                    cb.SetLineWidth(1f);
                    cb.SetColorFill(Color.WHITE);
                    cb.Fill();
                    cb.Stroke();

                    cb.SetColorFill(Color.BLACK);

                    a4 = 121f;


                    cb.Rectangle(a3, a4, 8f, 8f);

                    // Parameters of Rectangle you need the color setColorFill
                    cb.SetLineWidth(1f);
                    cb.SetColorFill(Color.WHITE);
                    cb.Fill();
                    cb.Stroke();

                    cb.SetColorFill(Color.BLACK);



                    // All of page two's text goes into this one text block, which stays open
                    // through the watermarks and is closed by the last EndText of the page.
                    cb.BeginText();

                    cb.SetFontAndSize(fuente, 7);

                    ff = 155;
                    ff1 = 750;

                    // Page two's heading is the taxpayer's names and SSN in one string at (155,
                    // 750), size 7, whatever datas2[12] says.
                    cb.ShowTextAligned(0, heding[24] + "  " + heding[23] + " " + heding[22] + "   " + heding[29] + "  " + heding[28], ff, ff1, 0f);

                    ff = 472f;
                    ff1 = 675;

                    cb.SetFontAndSize(fuente, 7);

                    // Three columns are used on this page: ffrtg at 140 on the left, ff at 472 in
                    // the middle and ff6 at 576 on the right.
                    float ffrtg = 140f;

                    ff6 = 576f;
                    // datas22[1] is parsed as an integer before it is formatted. A positive result
                    // marks the box at y 700, and any other result marks the box at 711, so
                    // exactly one of the two is always marked.
                    int co = au.tranformacadeainte(datas22[1]);

                    if (co > 0)
                    {
                        cb.ShowTextAligned(2, "X", 71f, 700f, 0f);

                    }

                    else
                    {
                        cb.ShowTextAligned(2, "X", 71f, 711f, 0f);

                    }

                    ak = 1;

                    // On this page the formatted text keeps its dot; the two-space replacement
                    // used on page one is not applied.
                    datas22[ak] = au.FormatNumeroComayCent(datas22[ak], 5);


                    // datas22[1] and datas22[2] share the 675 row, in the left and right columns.
                    cb.ShowTextAligned(2, datas22[ak], ffrtg, ff1, 0);

                    ak = 2;

                    datas22[ak] = au.FormatNumeroComayCent(datas22[ak], 5);


                    cb.ShowTextAligned(2, datas22[ak], ff6, ff1, 0);


                    ff1 = ff1 - (ff4 * 1);
                    ak = 3;

                    datas22[ak] = au.FormatNumeroComayCent(datas22[ak], 5);


                    // datas22[3] and datas22[4] go one pitch apart in the middle column, at 662.9
                    // and 650.8.
                    cb.ShowTextAligned(2, datas22[ak], ff, ff1, 0);

                    ff1 = ff1 - (ff4 * 1);
                    ak = 4;
                    datas22[ak] = au.FormatNumeroComayCent(datas22[ak], 5);


                    cb.ShowTextAligned(2, datas22[ak], ff, ff1, 0);
                    // A gap of eight pitches, 96.8 points, separates datas22[4] from datas22[5].
                    // Within that gap, datas22[43] and datas22[44] are independent "1" flags for
                    // boxes at y 602 and 580.
                    ff1 = ff1 - (ff4 * 8);

                    if (datas22[43] == "1")
                    {
                        cb.ShowTextAligned(2, "X", 71f, 602f, 0f);

                    }
                    if (datas22[44] == "1")
                    {
                        cb.ShowTextAligned(2, "X", 71f, 580f, 0f);

                    }

                    ak = 5;

                    datas22[ak] = au.FormatNumeroComayCent(datas22[ak], 5);


                    cb.ShowTextAligned(2, datas22[ak], ff, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);

                    ak = 6;

                    datas22[ak] = au.FormatNumeroComayCent(datas22[ak], 5);


                    // datas22[6] goes in the right column between datas22[5] and datas22[7], which
                    // both sit in the middle column.
                    cb.ShowTextAligned(2, datas22[ak], ff6, ff1, 0);

                    ff1 = ff1 - (ff4 * 1);

                    ak = 7;
                    datas22[ak] = au.FormatNumeroComayCent(datas22[ak], 5);


                    cb.ShowTextAligned(2, datas22[ak], ff, ff1, 0);



                    // Two pitches down, datas22[8] is printed in both the left column at 140 and
                    // the middle column at 472 on the same row; datas22[9] is not drawn on this
                    // page.
                    ff1 = ff1 - (ff4 * 2);



                    ak = 8;
                    datas22[ak] = au.FormatNumeroComayCent(datas22[ak], 5);


                    cb.ShowTextAligned(2, datas22[ak], ffrtg, ff1, 0);

                    ak = 8;
                    datas22[ak] = au.FormatNumeroComayCent(datas22[ak], 5);


                    cb.ShowTextAligned(2, datas22[ak], ff, ff1, 0);

                    ff1 = ff1 - (ff4 * 1);

                    ak = 10;

                    datas22[ak] = au.FormatNumeroComayCent(datas22[ak], 5);


                    cb.ShowTextAligned(2, datas22[ak], ff, ff1, 0);
                    // Three pitches separate datas22[10] from datas22[11], which leaves room for
                    // the two flag boxes at y 470 and 460.
                    ff1 = ff1 - (ff4 * 3);


                    /*dibujar check box de terceros al lado de la 11 ************************************/


                    if (datas22[45] == "1")
                    {
                        // datas22[45] and datas22[46] are independent "1" flags, so either, both
                        // or neither box can be marked.
                        cb.ShowTextAligned(2, "X", 71f, 470f, 0f);
                    }
                    if (datas22[46] == "1")
                    {
                        cb.ShowTextAligned(2, "X", 71f, 460f, 0f);
                    }


                    // From here the entries follow form order, not index order: 11 and 12 in the
                    // right column, then 21, 22, 13, 23 to 27 and 14 to 18 in the middle, then 19
                    // and 20 on the right.
                    ak = 11;

                    datas22[ak] = au.FormatNumeroComayCent(datas22[ak], 5);


                    cb.ShowTextAligned(2, datas22[ak], ff6, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);

                    ak = 12;

                    datas22[ak] = au.FormatNumeroComayCent(datas22[ak], 5);


                    cb.ShowTextAligned(2, datas22[ak], ff6, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);
                    ak = 21;

                    datas22[ak] = au.FormatNumeroComayCent(datas22[ak], 5);


                    cb.ShowTextAligned(2, datas22[ak], ff, ff1, 0);
                    ff1 = ff1 - (ff4 * 2);
                    ak = 22;

                    datas22[ak] = au.FormatNumeroComayCent(datas22[ak], 5);


                    cb.ShowTextAligned(2, datas22[ak], ff, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);

                    ak = 13;

                    datas22[ak] = au.FormatNumeroComayCent(datas22[ak], 5);


                    cb.ShowTextAligned(2, datas22[ak], ff, ff1, 0);
                    // Entries 13, 23, 24 and 25 are 2.9 pitches, 35.09 points, apart.
                    ff1 = ff1 - (ff4 * 2.9f);

                    ak = 23;

                    datas22[ak] = au.FormatNumeroComayCent(datas22[ak], 5);


                    cb.ShowTextAligned(2, datas22[ak], ff, ff1, 0);
                    ff1 = ff1 - (ff4 * 2.9f);

                    ak = 24;

                    datas22[ak] = au.FormatNumeroComayCent(datas22[ak], 5);


                    cb.ShowTextAligned(2, datas22[ak], ff, ff1, 0);
                    ff1 = ff1 - (ff4 * 2.9f);

                    ak = 25;

                    datas22[ak] = au.FormatNumeroComayCent(datas22[ak], 5);


                    cb.ShowTextAligned(2, datas22[ak], ff, ff1, 0);
                    ff1 = ff1 - (ff4 * 3);

                    ak = 26;

                    datas22[ak] = au.FormatNumeroComayCent(datas22[ak], 5);


                    cb.ShowTextAligned(2, datas22[ak], ff, ff1, 0);
                    ff1 = ff1 - (ff4 * 2);

                    ak = 27;

                    datas22[ak] = au.FormatNumeroComayCent(datas22[ak], 5);


                    cb.ShowTextAligned(2, datas22[ak], ff, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);

                    ak = 14;

                    datas22[ak] = au.FormatNumeroComayCent(datas22[ak], 5);


                    cb.ShowTextAligned(2, datas22[ak], ff, ff1, 0);

                    ff1 = ff1 - (ff4 * 1);

                    ak = 15;

                    datas22[ak] = au.FormatNumeroComayCent(datas22[ak], 5);


                    cb.ShowTextAligned(2, datas22[ak], ff, ff1, 0);
                    ff1 = ff1 - (ff4 * 2);

                    ak = 16;

                    datas22[ak] = au.FormatNumeroComayCent(datas22[ak], 5);


                    cb.ShowTextAligned(2, datas22[ak], ff, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);
                    ak = 17;

                    datas22[ak] = au.FormatNumeroComayCent(datas22[ak], 5);


                    cb.ShowTextAligned(2, datas22[ak], ff, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);
                    ak = 18;

                    datas22[ak] = au.FormatNumeroComayCent(datas22[ak], 5);


                    cb.ShowTextAligned(2, datas22[ak], ff, ff1, 0);
                    ff1 = ff1 - (ff4 * 3);

                    ak = 19;

                    datas22[ak] = au.FormatNumeroComayCent(datas22[ak], 5);


                    // Entries 19 and 20 return to the right column at x 576, one pitch apart, at
                    // the bottom of the amount block.
                    cb.ShowTextAligned(2, datas22[ak], ff6, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);
                    ak = 20;

                    datas22[ak] = au.FormatNumeroComayCent(datas22[ak], 5);


                    cb.ShowTextAligned(2, datas22[ak], ff6, ff1, 0);


                    /*check box sh representado o custodio de la casilla 19 ************************************/
                    if (au.tranformacadealong(datas22[20]) == 0)
                    {

                        // If tranformacadealong returns 0 for datas22[20], the box at y 135 is
                        // marked; any other value marks the one at 122, so one of the two is
                        // always marked.
                        cb.ShowTextAligned(2, "X", 71f, 135f, 0f);

                    }
                    else
                    {
                        cb.ShowTextAligned(2, "X", 71f, 122f, 0f);
                    }

                    // Unlike page one, the student lines here are written inside the text block
                    // that is still open, without their own BeginText.
                    if (Vercionestudiantyl)
                    {
                        datasalidasyactivado = true;
                        cb.SetFontAndSize(fb2, 17);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", margena - 420, margena1 - 52, 90);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", margena - 220, margena1 - 52, 90);
                    }

                    // VOID uses the same size and anchor as on page one, so both pages carry it in
                    // the same place whenever datasalidasyactivado is still false.
                    if (!datasalidasyactivado)
                    {
                        cb.SetFontAndSize(fuente, 170);
                        cb.ShowTextAligned(2, "VOID", margena - 20, margena1 - 352, 0);

                    }

                    // This is the same stamp as on page one, drawn again so each page carries it.
                    if (efin.IRSEfileConfirmado == 5)
                    {
                        cb.SetFontAndSize(fb2, 10);
                        cb.ShowTextAligned(0, "IRS Acceptance Status: " + efin.IRSestatusRechasadoOAceptadoIRS, 25, 765, 0f);
                        cb.SetFontAndSize(fb2, 17);
                        cb.SetColorFill(Color.GRAY);
                        cb.ShowTextAligned(0, "IRS Acceptance Status: " + efin.IRSestatusRechasadoOAceptadoIRS, 25, 275, 25f);
                        cb.SetColorFill(Color.BLACK);
                        cb.SetFontAndSize(fb2, 8);
                        cb.ShowTextAligned(0, "IRS Electronic Postmark: " + efin.IRStimestampIRS, 25, 10, 0f);
                        cb.ShowTextAligned(0, "IRS Receipt: " + efin.IRSNumerodeResivoIRS, 300, 10, 0f);
                    }
                    cb.EndText();
                }


                // Closing the document writes the finished PDF. It is reached only when nothing
                // above threw.
                documento.Close();
                return true;


            }
            catch (System.Exception ex)
            {
                // Any failure above ends here: a missing resource, a short input array, a short
                // heding[15] or an output path that cannot be created. The message goes to
                // au.trampa with code 1 and the method reports false.
                Cautom au = new Cautom();
                au.trampa(1, ex.Message + ".errror  creando d1");
                return false;
            }
        }





        /// <summary>
        /// Draws up to four template pages into 1040pr1.pdf, one for each true entry from
        /// Pajinas[1] to Pajinas[4], and each page block is independent of the others. Page one
        /// repeats the layout of Foma1040PR at different coordinates and adds a few flags. Pages
        /// two to four take their amounts from datas22, datas33 and datas44, optionally scaled by
        /// porciento, and each is headed with the taxpayer's or spouse's name and SSN, chosen by
        /// conyugeSy. datas and all three page arrays are rewritten with formatted text. Returns
        /// true after closing, false after any exception.
        /// </summary>
        public bool Foma1040PRold(string[] datas, string[] datas2, string[] heding, int tIp, string[] datas22, string[] datas33,string[] datas44, bool ss)
        {

            try
            {

                System.Reflection.Assembly my_assembly = System.Reflection.Assembly.GetExecutingAssembly();


                string filel = "GarveMex.fed.f1040pr.pdf";

                if (ss)
                {
                    filel = "GarveMex.fed.f1040ss.pdf";
                }

                Stream inputPdfStrea1 = my_assembly.GetManifestResourceStream(filel);

                Efiledataextra efin = new Efiledataextra(this.Servidor, this.Clientid);



                if (derbugin)
                {
                    efin.IRSEfileConfirmado = 0;
                    efin.IRSNumerodeResivoIRS = "E0V8ERDFT7T1BKMLQCBLR4BXAKDR1CESTVCQVXM595XQ2";
                    efin.IRSestatusRechasadoOAceptadoIRS = "Rejected";
                    efin.IRStimestampIRS = "2022-09-08T17:43:32.002-04:00";
                }

                // Pages 3 and 4 are also imported from this reader, so the template must have as
                // many pages as the highest Pajinas index that is set.
                PdfReader reder = new PdfReader(inputPdfStrea1);
                int pagina = reder.NumberOfPages;
                Rectangle size1 = reder.GetPageSize(1);

                float wit = size1.Width;
                float heig = size1.Height;

                float margena = wit;
                float margena1 = heig;


                Cautom au = new Cautom();
                Clasedata dt = new Clasedata();

                /*dibuja linea de la pagina 1 */

                float ff = margena;
                float ff1 = margena1;
                float ff2 = margena;
                float ff3 = margena1;
                float ff4 = 12.1f;
                float ff5 = margena1;
                float ff6 = margena;
                /*viewfind del pdf para que pueda poner texto */
                Document documento = new Document(size1, 50, 50, 50, 50);

                // This method uses the same output name as Foma1040PR, so running both with the
                // same folder leaves only the last result.
                pdf_generado = Direcion_Generar_pdf + "1040pr1.pdf";

                float nj = 0;
                /*guardar el nuevo  pdf con el viewfind */
                PdfWriter writer = PdfWriter.GetInstance(documento, new FileStream(pdf_generado, FileMode.Create));
                // abriendo la documento
                documento.Open();

                //  texto cb el espsacio de pinturga
                PdfContentByte cb = writer.DirectContent;


                if (Pajinas[1])
                {
                    // nueva pagina paifgina 1
                    documento.NewPage();
                    //agregando la pagian 1 del pdf de el form formulario
                    PdfImportedPage page = writer.GetImportedPage(reder, 1);
                    //metiendo el form en la paguna 1 del viewfind
                    cb.AddTemplate(page, 0, 0);
                    /*
                     * Helvetica-Bold Courier
                     * */
                    BaseFont fuente = BaseFont.CreateFont("Helvetica-Bold", BaseFont.CP1252, false);
                    BaseFont fb2 = BaseFont.CreateFont("Courier", BaseFont.CP1250, false);

                    /*prepara la fnte*/
                    cb.SetFontAndSize(fuente, 6);
                    cb.BeginText();

                    cb.SetFontAndSize(fuente, 8);
                    bool conyu = false;
                    // The older header starts lower and further left, at (209, 705). The standard
                    // steps put heding[13] at 239, heding[21] at 358, heding[16] at 385 and
                    // heding[15] at 452. When tIp is 1 these move 10 points left, or 12 for the
                    // last two.
                    float a3 = 209;
                    float a4 = 705;

                    if (ss)
                    {
                        a3 = a3 + 100;
                        a4 = a4 + 9f;
                        cb.ShowTextAligned(0, heding[12], a3, a4, 0f);
                        a3 = a3 + 30;
                        string grem = heding[13];

                        cb.ShowTextAligned(0, grem, a3, a4, 0);
                        a3 = a3 + 68f;
                        cb.ShowTextAligned(0, heding[21], a3, a4, 0);
                        a3 = a3 + 12f;
                        grem = heding[16];
                        cb.ShowTextAligned(0, grem, a3 - 3f, a4, 0);
                        a3 = a3 + 50;
                        cb.ShowTextAligned(0, heding[15].Substring(2), a3, a4, 0);

                    }
                    else
                    {
                        /*texto casildad de ss */
                        cb.ShowTextAligned(0, heding[12], a3, a4, 0);

                        if (tIp == 1)
                        {
                            a3 = a3 - 10;
                        }
                        a3 = a3 + 30;
                        string grem = heding[13];

                        cb.ShowTextAligned(0, grem, a3, a4, 0);
                        a3 = a3 + 42f;
                        /* texto numero seguro social*/


                        a3 = a3 + 77f;
                        cb.ShowTextAligned(0, heding[21], a3, a4, 0);
                        a3 = a3 + 30f;
                        grem = heding[16];
                        if (tIp == 1)
                        {
                            a3 = a3 - 2;
                        }
                        cb.ShowTextAligned(0, grem, a3 - 3f, a4, 0);
                        a3 = a3 + 64f;
                        
                        cb.ShowTextAligned(0, heding[15].Substring(2), a3, a4, 0);
                    }



                    ff = 77f;
                    // The name rows start 20 points lower than in Foma1040PR, at 667 (687 with
                    // ss), so every row derived from them is 20 points lower as well.
                    ff1 = 667f;
                    if (ss)
                    {
                        ff1 = ff1 + 20f;
                    }

                    string w56 = "";


                    if (datas2[12] != "1")
                    {
                        cb.ShowTextAligned(0, heding[24] + "  " + heding[23], ff, ff1, 0f);
                        cb.ShowTextAligned(0, heding[22] + "  " + heding[29], ff + 220f, ff1, 0f);
                        
                        if (heding[28].Length > 9)
                        {
                            w56 = heding[28];
                            w56 = w56.Replace("-", " ");
                            w56 = w56.Insert(3, "  ");
                            w56 = w56.Insert(9, "    ");
                        }
                    }
                    else
                    {
                        // conyu is set only in this branch and is read later beside the datas2[3]
                        // box, just as in Foma1040PR.
                        conyu = true;
                        cb.ShowTextAligned(0, heding[43] + "  " + heding[59], ff, ff1, 0f);
                        cb.ShowTextAligned(0, heding[44] + " " + heding[45], ff + 220f, ff1, 0f);

                        if (heding[46].Length > 9)
                        {
                            w56 = heding[46];
                            w56 = w56.Replace("-", " ");
                            w56 = w56.Insert(3, "  ");
                            w56 = w56.Insert(9, "    ");
                            
                        }

                    }

                    cb.ShowTextAligned(0, w56, ff + 405, ff1, 0);
                    ff1 = ff1 - 24f;

                    // dibuja casada pero el ciudad apta
                    if (datas2[12] != "1")
                    {
                        if (datas2[2] == "1")
                        {
                            cb.ShowTextAligned(0, heding[43] + "  " + heding[59], ff, ff1, 0f);
                            cb.ShowTextAligned(0, heding[44] + " " + heding[45], ff + 220f, ff1, 0f);
                        }
                        
                        if (datas2[2] == "1")
                        {
                            if (heding[46].Length > 9)
                            {
                                w56 = heding[46];
                                w56 = w56.Replace("-", " ");
                                w56 = w56.Insert(3, "  ");
                                w56 = w56.Insert(9, "    ");
                                cb.ShowTextAligned(0, w56, ff + 405, ff1, 0);
                            }
                        }
                    }
                    else
                    {
                        if (datas2[2] == "1")
                        {
                            cb.ShowTextAligned(0, heding[24] + "  " + heding[23], ff, ff1, 0f);
                            cb.ShowTextAligned(0, heding[22] + "  " + heding[29], ff + 220f, ff1, 0f);
                        }
                        if (datas2[2] == "1" )
                        {
                            if ( heding[28].Length > 9)
                            {
                                w56 = heding[28];
                                w56 = w56.Replace("-", " ");
                                w56 = w56.Insert(3, "  ");
                                w56 = w56.Insert(9, "    ");
                                cb.ShowTextAligned(0, w56, ff + 405, ff1, 0);
                            }

                        }


                    }
                  

                    ff1 = ff1 - 22f;

                    /* dirrecion de la casa*/

                    cb.ShowTextAligned(0, heding[4] + " " + heding[5], ff, ff1, 0f);
                    ff1 = ff1 - 25f;

                    /* ciudad estado */
                    cb.ShowTextAligned(0, heding[76] + "  " + heding[74] + "  " + heding[6] + "-" + heding[83], ff, ff1, 0f);
                    ff3 = ff1;
                    ff3 = ff3 - 45f;
                    ff2 = 532;
                    if (ss)
                    {
                        ff2 = ff2 - 9f;
                        ff3 = ff3 - 3f;
                    }

                    // Fourth

                    if (datas2[35] == "1")
                    {
                        cb.ShowTextAligned(0, "X", ff2, ff3, 0f);

                    }
                    else
                    {
                        if (ss)
                        {
                            ff2 = ff2 + 8f;

                        }

                        // Here one of two boxes is always marked: datas2[35] equal to "1" marks x
                        // 532, and any other value marks the box 26 points to the right, at 558,
                        // or at 557 with ss after the extra 8.
                        cb.ShowTextAligned(0, "X", ff2 + 26f, ff3, 0f);
                    }

                    // The status row follows the address block, 38 points under ff3, which puts it
                    // at y 513 in the standard template and 531 with ss, instead of at a fixed
                    // height.
                    ff3 = ff3 - 38f;
                    ff2 = 66;
                    if (ss)
                    {
                        ff2 = ff2 + 0;
                        ff3 = ff3 + 1;
                    }

                    // second

                    if (datas2[1] == "1")
                    {
                        cb.ShowTextAligned(0, "X", ff2, ff3, 0f);
                    }
                    // The second status box is at 103, or at 111 with ss.
                    ff2 = ff2 + 37;
                    if (ss)
                    {
                        ff2 = ff2 + 8;

                    }

                   

                    /* cinco casilla */

                    if (datas2[2] == "1")
                    {
                        cb.ShowTextAligned(0, "X", ff2, ff3, 0f);

                    }
                    float jojo = 0;
                    // From here ff2 keeps adding up. The datas2[3] box is at 241 (249 with ss),
                    // and the 33-point ss shift inside the branch carries on into the boxes that
                    // follow.
                    ff2 = ff2 + 138;

                    if (datas2[3] == "1")
                    {
                        if (ss)
                        {
                            ff2 = ff2 - 33;
                            ff3 = ff3 + 0;
                            ff1 = ff1 + 0;
                            jojo = jojo + 0;

                        }
                        if (conyu)
                        {
                            cb.ShowTextAligned(0, "X", ff2, ff3, 0f);
                            if (ss)
                            {
                                cb.ShowTextAligned(0, heding[24] + "  " + heding[23] + " " + heding[22] + " " + heding[29] + " " + heding[28], ff2, ff3 - 23, 0);
                            }
                            else
                            {
                                // The name beside the box is placed relative to it: 90 points left
                                // and 23 down without ss, which gives (151, 490). With ss it stays
                                // at the box's x, at (216, 508).
                                cb.ShowTextAligned(0, heding[24] + "  " + heding[23] + " " + heding[22] + " " + heding[29] + " " + heding[28], ff2 - 90, ff3 - 23, 0);
                            }
                        }
                        else
                        {
                            cb.ShowTextAligned(0, "X", ff2, ff3, 0f);

                            if (ss)
                            {
                                ff2 = ff2 + 275f;
                                ff3 = ff3 + 11f;
                            }
                            // The spouse line sits 85 points left of the box and 23 down, at (156,
                            // 490). With ss the temporary 275 and 11 shifts give (406, 519).
                            cb.ShowTextAligned(0, heding[43] + "  " + heding[59] + " " + heding[44] + " " + heding[45] + " " + heding[46], ff2 - 85, ff3 - 23, 0);
                            if (ss)
                            {
                                ff2 = ff2 - 275f;
                                ff3 = ff3 - 11f;
                            }



                        }
                    }
                    // datas2[8] lands 146 points to the right of the datas2[3] box, at 387
                    // normally. With ss it lands at 391, or at 358 when datas2[3] is "1", because
                    // the 33-point shift above stays in ff2.
                    ff2 = ff2 + 146;
                    if (ss)
                    {
                        ff2 = ff2 - 4f;
                        ff3 = ff3 + 0;

                    }

                    if (datas2[8] == "1")
                    {
                        cb.ShowTextAligned(0, "X", ff2, ff3, 0f);

                    }

                    // datas2[9] is 59 points further right, at 446 normally, plus 40 with ss.
                    ff2 = ff2 + 59;
                    if (ss)
                    {
                        ff2 = ff2 + 40f;
                        ff3 = ff3 + 0f;

                    }

                    if (datas2[9] == "1")
                    {
                        cb.ShowTextAligned(0, "X", ff2, ff3, 0f);

                    }

                    /*texto dependentes en amarrilla */

                    ff1 = 441f;
                    // Dependant rows start at (77, 441), or at 466 with ss.
                    ff = 77;
                    if (ss)
                    {
                        ff1 = ff1 + 25;

                    }

                    if (dataslis != null)
                    {
                        int con = 0;
                        nj = 12.7f;
                        for (int j = 0; j < dataslis.Length; j++)
                        {
                            if ((dataslis[j] == dt.DSP))
                            {
                                con++;

                                if (con < 5)
                                {
                                    cb.ShowTextAligned(0, dataslis[j + 2] + " " + dataslis[j + 3] + " " + dataslis[j + 4] + " " + dataslis[j + 5], ff, ff1, 0);
                                    cb.ShowTextAligned(0, dataslis[j + 6], ff + 227, ff1, 0);
                                    cb.ShowTextAligned(0, dataslis[j + 7], ff + 370f, ff1, 0);

                                    ff1 = ff1 - nj;
                                }

                            }

                        }


                        // The overflow X for more than four dependants goes at (484, 477), or at
                        // (572, 510) with ss.
                        ff = 484;
                        ff1 = 477;
                        if (ss)
                        {
                            ff = ff + 88;
                            ff1 = ff1 + 33;

                        }

                        if (con > 4)
                        {
                            cb.ShowTextAligned(2, "X", ff, ff1, 0);

                        }

                    }

                    /* rango que se dibuja de la casillas de */

                    ff = 567f;
                    // The amount column starts one pitch below 406, at 393.9. The sequence then
                    // repeats page one of Foma1040PR with shorter gaps before datas[33] (30.25
                    // points) and datas[62] (18.15 points).
                    ff1 = 406;
                    if (ss)
                    {
                        ff = ff + 0;
                        ff1 = ff1 + 24f;

                    }

                    /*textp numero del 17 al 22 */

                    ff1 = ff1 - (ff4 * 1);
                    int ak = 17;
                    datas[ak] = au.FormatNumeroComayCent(datas[ak], 5);
                    datas[ak] = datas[ak].Replace(".", "  ");


                    cb.ShowTextAligned(2, datas[ak], ff, ff1, 0);

                    ff1 = ff1 - (ff4 * 1);
                    ak = 18;
                    datas[ak] = au.FormatNumeroComayCent(datas[ak], 5);
                    datas[ak] = datas[ak].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas[ak], ff, ff1, 0);


                    ff1 = ff1 - (ff4 * 1);
                    ak = 32;
                    datas[ak] = au.FormatNumeroComayCent(datas[ak], 5);
                    datas[ak] = datas[ak].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas[ak], ff, ff1, 0);



                    ff1 = ff1 - (ff4 * 1);
                    ak = 19;
                    datas[ak] = au.FormatNumeroComayCent(datas[ak], 5);
                    datas[ak] = datas[ak].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas[ak], ff, ff1, 0);

                    ff1 = ff1 - (ff4 * 1);
                    ff = ff - 110;
                    if (ss)
                    {
                        ff = ff + 20;
                        ff1 = ff1 + 0;

                    }
                    ak = 20;
                    datas[ak] = au.FormatNumeroComayCent(datas[ak], 5);
                    datas[ak] = datas[ak].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas[ak], ff, ff1, 0);

                    ff1 = ff1 - (ff4 * 1);
                    ak = 21;
                    datas[ak] = au.FormatNumeroComayCent(datas[ak], 5);
                    datas[ak] = datas[ak].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas[ak], ff, ff1, 0);

                    ff1 = ff1 - (ff4 * 1);
                    ak = 22;
                    datas[ak] = au.FormatNumeroComayCent(datas[ak], 5);
                    datas[ak] = datas[ak].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas[ak], ff, ff1, 0);

                    ff1 = ff1 - (ff4 * 1);
                    ff1 = ff1 - (ff4 * 1.5f);
                   
                    if (ss)
                    {
                        ff = ff + 0;
                        ff1 = ff1 - (ff4*0.4f);

                    }

                    ak = 33;
                    datas[ak] = au.FormatNumeroComayCent(datas[ak], 5);
                    datas[ak] = datas[ak].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas[ak], ff, ff1, 0);

                    ff1 = ff1 - (ff4 * 1.5f);
                    if (ss)
                    {
                        ff = ff + 0;
                        ff1 = ff1 - (ff4 * 0.2f);

                    }

                    ak = 62;
                    datas[ak] = au.FormatNumeroComayCent(datas[ak], 5);
                    datas[ak] = datas[ak].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas[ak], ff, ff1, 0);


                    ff = ff + 111;

                    ff1 = ff1 - (ff4 * 1);
                    if (ss)
                    {
                        ff = ff - 20;
                        ff1 = ff1 + 0;

                    }
                    ak = 24;
                    datas[ak] = au.FormatNumeroComayCent(datas[ak], 5);
                    datas[ak] = datas[ak].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas[ak], ff, ff1, 0);


                    // datas[25] is one pitch under datas[24] here, not 1.2 pitches as in
                    // Foma1040PR.
                    ff1 = ff1 - (ff4 * 1);
                    ak = 25;
                    datas[ak] = au.FormatNumeroComayCent(datas[ak], 5);
                    datas[ak] = datas[ak].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas[ak], ff, ff1, 0);

                    ff1 = ff1 - (ff4 * 1);
                    ak = 26;
                    datas[ak] = au.FormatNumeroComayCent(datas[ak], 5);
                    datas[ak] = datas[ak].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas[ak], ff, ff1, 0);


                    if (datas[41] == "1")
                    {
                        // If datas[41] equals "1", a box is marked 104 points left of the amount
                        // column and 2 points above the datas[26] row, at x 464.
                        cb.ShowTextAligned(0, "X", ff-104, ff1+2, 0);
                    }


                    ff1 = ff1 - 12;


                    ak = 30;
                    ff = 142f;
                    // The boxes here are 12 points apart instead of 14.1, so 12345 in datas[30]
                    // puts the 1 at 190 and the 5 at 238.
                    nj = 12f;
                    if (ss)
                    {
                        ff = ff - 12;
                        ff1 = ff1 - (ff4 * 0.2f);

                    }

                    cb.SetFontAndSize(fuente, 10);

                    if (datas[ak].Length > 8)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 9, 1), ff, ff1, 0);

                    }
                    ff = ff + nj;

                    if (datas[ak].Length > 7)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 8, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas[ak].Length > 6)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 7, 1), ff, ff1, 0);

                    }
                    ff = ff + nj;

                    if (datas[ak].Length > 5)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 6, 1), ff, ff1, 0);

                    }
                    ff = ff + nj;

                    if (datas[ak].Length > 4)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 5, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas[ak].Length > 3)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 4, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas[ak].Length > 2)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 3, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas[ak].Length > 1)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 2, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas[ak].Length > 0)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 1, 1), ff, ff1, 0);

                    }

                    cb.SetFontAndSize(fuente, 9);
                    // After the ninth box ff is 238, so the datas[42] and datas[43] marks go at
                    // 378 and 434 (374 and 430 with ss). Here these flags come from datas, where
                    // Foma1040PR used datas2[11] and datas2[13].
                    ff = ff + 140;
                    if (ss)
                    {
                        ff = ff + 8;
                        ff1 = ff1 + 3;

                    }

                    if (datas[42] == "1")
                    {
                        cb.ShowTextAligned(0, "X", ff, ff1, 0f);

                    }
                    if (datas[43] == "1")
                    {
                        cb.ShowTextAligned(0, "X", ff +56, ff1, 0);

                    }


                    if (ss)
                    {
                        ff = ff + 12;
                        ff1 = ff1 - 0;

                    }


                    ff1 = ff1 - (ff4 * 1);
                    // The datas[31] boxes start further left, at x 90, with the same 12-point
                    // step, so a value filling all seventeen boxes ends at 282.
                    ff = 90f;

                    ak = 31;

                    cb.SetFontAndSize(fuente, 10);

                    if (datas[ak].Length > 16)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 17, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas[ak].Length > 15)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 16, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas[ak].Length > 14)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 15, 1), ff, ff1, 0);

                    }
                    ff = ff + nj;

                    if (datas[ak].Length > 13)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 14, 1), ff, ff1, 0);

                    }
                    ff = ff + nj;

                    if (datas[ak].Length > 12)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 13, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas[ak].Length > 11)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 12, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas[ak].Length > 10)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 11, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas[ak].Length > 9)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 10, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas[ak].Length > 8)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 9, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas[ak].Length > 7)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 8, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas[ak].Length > 6)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 7, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas[ak].Length > 5)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 6, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas[ak].Length > 4)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 5, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas[ak].Length > 3)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 4, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas[ak].Length > 2)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 3, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas[ak].Length > 1)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 2, 1), ff, ff1, 0);

                    }

                    ff = ff + nj;

                    if (datas[ak].Length > 0)
                    {
                        cb.ShowTextAligned(0, datas[ak].Substring(datas[ak].Length - 1, 1), ff, ff1, 0);

                    }

                    cb.SetFontAndSize(fuente, 9);
                    if (ss)
                    {
                        ff = ff + 0;
                        ff1 = ff1 - (ff4 * 0.5f);

                    }


                    // datas[27] and datas[28] are placed exactly as in Foma1040PR, at x 460 and
                    // 568, relative to the box row.
                    ff = 440;


                    if (ss)
                    {

                        ff = ff + 0;

                        ff1 = ff1 + 3f;

                    }

                    ff1 = ff1 - 9;

                    ak = 27;
                    datas[ak] = au.FormatNumeroComayCent(datas[ak], 5);
                    datas[ak] = datas[ak].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas[27], ff + 20, ff1, 0);


                    ff = ff + 109f;
                    ff1 = ff1 - (ff4 * 1.3f);

                    if (ss)
                    {

                        ff = ff - 0f;

                    }

                    ak = 28;
                    datas[ak] = au.FormatNumeroComayCent(datas[ak], 5);
                    datas[ak] = datas[ak].Replace(".", "  ");


                    cb.ShowTextAligned(2, datas[28], ff + 19, ff1, 0);


                    ff2 = 435f;
                    ff3 = ff1;
                    ff3 = ff3 - (ff4 * 0.85f);
                    if (ss)
                    {
                        ff2 = ff2 - 6;
                        ff3 = ff3 + 1;

                    }


                    /* casilla de*/
                    ff2 = ff2 + 0;
                    // datas2[4] chooses between two boxes on this row: "1" marks x 435 (429 with
                    // ss), and any other value marks the box 114 points further right, at 549, or
                    // 550.5 with ss.
                    if (datas2[4] == "1")
                    {
                        cb.ShowTextAligned(0, "X", ff2, ff3, 0f);

                    }
                    else
                    {
                        if (ss)
                        {
                            ff2 = ff2 + 7.5f;

                        }

                        cb.ShowTextAligned(0, "X", ff2 + 114, ff3, 0);
                    }
                    if (ss)
                    {
                        ff3 = ff3 + 1;

                    }
                    ff3 = ff3 - (ff4 * 1.6f);



                    ff2 = 150;
                    cb.ShowTextAligned(0, datas2[33], ff2, ff3, 0);
                    ff2 = ff2 + 190;

                    cb.ShowTextAligned(0, datas2[34], ff2, ff3, 0);



                    // This layout writes datas2[31], [37] and [38] as whole strings rather than
                    // box by box: datas2[31] at x 510, and the other two at x 490 with y 114 and
                    // 91 (119 and 96 with ss).
                    cb.ShowTextAligned(0, datas2[31], ff2 + 170, ff3, 0);



                    // Courier size 7 is set before the setup record is read, and the setup rows
                    // are placed from y 80 here (85 with ss).
                    ff3 = 80f;
                    cb.SetFontAndSize(fb2, 7);

                    string[] nGY = new string[40];
                    for (int dsfc = 0; dsfc < nGY.Length; dsfc++)
                    {
                        nGY[dsfc] = ("  ");
                    }


                    string[] dd = au.BinRecordLectorI(dt.SetupyConfig, "");
                    if (dd == null)
                    {
                        dd = nGY;

                    }

                    if (ss)
                    {
                        ff3 = ff3 + 5f;

                    }



                    cb.ShowTextAligned(0, datas2[37], ff2 + 150, ff3 + 34, 0);
                    cb.ShowTextAligned(0, datas2[38], ff2 + 150, ff3 + 11, 0);




                    ff3 = ff3 - (ff4 * 1.2f);

                    ff2 = 110;
                    if (ss)
                    {
                        ff3 = ff3 + 4f;
                        ff2 = 118f;
                    }
                    // The first setup line starts 10 points further left than in Foma1040PR, at x
                    // 90 (98 with ss).
                    cb.ShowTextAligned(0, dd[1] + " " + dd[2] + " " + dd[6] + " " + dd[7], ff2 - 20, ff3, 0);
                    cb.ShowTextAligned(0, dd[18], 530, ff3, 0);


                    // The remaining setup rows and the doubled dd[16] mark repeat Foma1040PR's
                    // steps, starting from this lower y.
                    ff2 = 476;
                    if (dd[16] == "1")
                    {
                        if (ss)
                        {
                            ff3 = ff3 + 2f;
                            ff2 = ff2 + 3f;
                        }
                        cb.ShowTextAligned(0, "X", ff2 + 11, ff3 + 4, 0f);
                        cb.ShowTextAligned(0, "X", ff2 + 12, ff3 + 4, 0f);
                        if (ss)
                        {
                            ff3 = ff3 - 2f;
                            ff2 = ff2 - 3f;
                        }
                    }


                    ff3 = ff3 - (ff4 * 1);
                    ff2 = 210;
                    if (ss)
                    {
                        ff3 = ff3 - 4f;
                        ff2 = ff2 + 5f;
                    }
                    cb.ShowTextAligned(0, dd[3], ff2, ff3, 0);
                    cb.ShowTextAligned(0, dd[8], 530, ff3, 0);

                    ff3 = ff3 - (ff4 * 1);
                    cb.SetFontAndSize(fb2, 6);


                    cb.ShowTextAligned(0, dd[4] + " " + dd[10] + "  " + dd[11] + "  " + dd[13] + "  " + dd[14] + "  " + dd[21], ff2, ff3, 0);
                    cb.SetFontAndSize(fb2, 7);
                    cb.ShowTextAligned(0, dd[5], 525, ff3, 0);

                    // Page one of this layout gets the same e-file stamp as the other pages,
                    // inside the page's text block.
                    if (efin.IRSEfileConfirmado == 5)
                    {
                        cb.SetFontAndSize(fb2, 10);
                        cb.ShowTextAligned(0, "IRS Acceptance Status: " + efin.IRSestatusRechasadoOAceptadoIRS, 25, 765, 0f);
                        cb.SetFontAndSize(fb2, 17);
                        cb.SetColorFill(Color.GRAY);
                        cb.ShowTextAligned(0, "IRS Acceptance Status: " + efin.IRSestatusRechasadoOAceptadoIRS, 25, 275, 25f);
                        cb.SetColorFill(Color.BLACK);
                        cb.SetFontAndSize(fb2, 8);
                        cb.ShowTextAligned(0, "IRS Electronic Postmark: " + efin.IRStimestampIRS, 25, 10, 0f);
                        cb.ShowTextAligned(0, "IRS Receipt: " + efin.IRSNumerodeResivoIRS, 300, 10, 0f);
                    }
                    cb.EndText();
                    

                    // The student lines and VOID for page one open their own text blocks after the
                    // page text has ended.
                    if (Vercionestudiantyl)
                    {
                        datasalidasyactivado = true;
                        cb.SetFontAndSize(fb2, 17);
                        cb.BeginText();
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", margena - 420, margena1 - 52, 90);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", margena - 220, margena1 - 52, 90);


                        cb.EndText();
                    }

                    // VOID depends on the property's value at this point, so a student page drawn
                    // earlier in the same call has already turned it off.
                    if (!datasalidasyactivado)
                    {
                        cb.SetFontAndSize(fuente, 170);
                        cb.BeginText();
                        cb.ShowTextAligned(2, "VOID", margena - 20, margena1 - 352, 0);
                        cb.EndText();

                    }
                    


                }


                //                                                                        P a g I N A  2



                if (Pajinas[2])
                {
                    // nueva pagina paifgina 2
                    documento.NewPage();
                    //agregando la pagian 2 del pdf de el form formulario
                    PdfImportedPage page = writer.GetImportedPage(reder, 2);
                    //metiendo el form en la paguna 2 del viewfind
                    cb.AddTemplate(page, 0, 0);
                    /*
                     * Helvetica-Bold Courier
                     * */
                    BaseFont fuente = BaseFont.CreateFont("Helvetica-Bold", BaseFont.CP1252, false);
                    // Each page block creates its own fonts. The page blocks share only cb, au,
                    // dt, efin and the layout variables.
                    BaseFont fb2 = BaseFont.CreateFont("Courier", BaseFont.CP1250, false);
                    /*prepara la fnte*/
                    cb.SetFontAndSize(fuente, 9);
                    //inicia las lineas de texto

                    cb.BeginText();

                    /* dibujando pagina 2  */

                    ff = margena;
                    // Layout starts from the top-right corner: ff1 is the page height and ff6 the
                    // width until ff6 is set to 567 for the first entry.
                    ff1 = margena1;
                    ff2 = margena;
                    ff3 = margena1;
                    ff4 = 12.1f;
                    ff5 = margena1;
                    ff6 = margena;

                    // With ss the whole page starts one pitch, 12.1 points, higher.
                    if (ss)
                    {
                        ff1 = ff1 + ff4;

                    }

                    cb.SetFontAndSize(fuente, 9);
                    // suma de base con ss

                    double tott = 0;


                    // cdg3 is the datas22 index of each entry, and every entry repeats the same
                    // three steps: optional scaling, formatting with dots turned into two spaces,
                    // and drawing.
                    int cdg3 = 1;
                    // Scaling applies only when the entry is not empty, is not the text "0" and
                    // porciento is non-zero. An entry such as 0.00 still passes the test and is
                    // scaled.
                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        // The entry is parsed to a double and multiplied by the factor. The
                        // product's ToString replaces the entry, so the formatting step works on
                        // the scaled number rather than the original text.
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }


                    ff6 = 567f;
                    // The first entry sits 7.8 pitches, 94.38 points, below the top, which is
                    // 697.62 on a page 792 points high (709.72 with ss).
                    ff1 = ff1 - (ff4 * 7.8f);
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6, ff1, 0);


                    // Entries 1, 2 and 3 are two pitches apart in the right column at x 567, at
                    // 94.38, 118.58 and 142.78 below the top.
                    ff1 = ff1 - (ff4 * 2);

                    cdg3 = 2;

                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }



                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6, ff1, 0);


                    ff1 = ff1 - (ff4 * 2);
                    cdg3 = 3;

                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }



                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6, ff1, 0);




                    /*numero 4 la sexta hoja del numero cuatro no se imprime */
                    /*posision del subrayado parten unta sequiridad social
                     * digamos que es la tetcer calsilla ss no se escribe nada aqui
                     * */
                    /* no se escribe 4 */
                    ff1 = ff1 - (ff4 * 3.8f);

                    // The heading sits 3.8 pitches under entry 3 and another 5 points lower,
                    // 193.76 below the top, plus 21 with ss. Names go at x 144 and the SSN at 510,
                    // both measured from ff6 + 2.
                    ff = ff6 + 2f;
                    ff5 = ff1;
                    ff5 = ff5 - 5f;
                    if (ss)
                    {
                        ff5 = ff5 + 21f;

                    }
                    // conyugeSy chooses whose name and SSN head this page. The SSN is regrouped
                    // only when it is longer than nine characters: 123-45-6789 becomes 123456789,
                    // then 123  456789, then 123  45     6789.
                    if (conyugeSy)
                    {
                        cb.ShowTextAligned(0, heding[43] + " " + heding[59] + " " + heding[44], ff - 425, ff5, 0);
                        string gFff = heding[46];
                        if (heding[46].Length > 9)
                        {
                            gFff = gFff.Replace("-", "");
                            gFff = gFff.Insert(3, "  ");
                            gFff = gFff.Insert(7, "     ");

                        }

                        // An SSN of nine characters or fewer prints exactly as stored, because the
                        // regrouping above is skipped.
                        cb.ShowTextAligned(0, gFff, ff - 59, ff5, 0);



                    }
                    else
                    {
                        cb.ShowTextAligned(0, heding[24] + " " + heding[23] + " " + heding[22], ff - 425, ff5, 0);
                        string gFff = heding[28];
                        if (heding[28].Length > 9)
                        {
                            gFff = gFff.Replace("-", "");
                            gFff = gFff.Insert(3, "  ");
                            gFff = gFff.Insert(7, "     ");

                        }
                        cb.ShowTextAligned(0, gFff, ff - 59, ff5, 0);


                    }



                    // After the ss shift of 20, a drop of 6.7 pitches, 81.07 points, leads to
                    // entry 6, which is 269.83 below the top in the standard template.
                    if (ss)
                    {
                        ff1 = ff1 + 20f;

                    }



                    ff1 = ff1 - (ff4 * 6.7f);

                    cdg3 = 6;


                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    // Entries 6 and 7 sit 109 points left of the right column, at x 458; entries 8
                    // and 9 return to 567.
                    cb.ShowTextAligned(2, datas22[cdg3], ff6 - 109, ff1, 0);


                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 7;


                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6 - 109, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 8;

                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    // Entry 8 is 294.03 below the top and entry 9 one pitch lower, both in the
                    // right column.
                    cb.ShowTextAligned(2, datas22[cdg3], ff6, ff1, 0);

                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 9;

                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);

                    if (ss)
                    {
                        ff6 = ff6 - 0f;


                    }


                    // The two ss checks around entry 10 change ff6 by zero, so the columns are the
                    // same in both templates here.
                    cdg3 = 10;

                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    // Entry 10 goes 200 points left, at x 367, and entry 11 sits on the same row
                    // at 567 because ff1 does not move between them.
                    cb.ShowTextAligned(2, datas22[cdg3], ff6 - 200, ff1, 0);
                    if (ss)
                    {
                        ff6 = ff6 + 0f;


                    }
                    cdg3 = 11;

                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 12;

                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6, ff1, 0);

                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 13;

                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6, ff1, 0);

                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 14;

                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 15;

                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6, ff1, 0);

                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 16;

                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6, ff1, 0);
                    ff1 = ff1 - (ff4 * 2);

                    if (ss)
                    {

                        ff1 = ff1 + 3f;

                    }



                    // Entry 17 is two pitches under entry 16, 402.93 below the top, or 3 points
                    // higher with ss.
                    cdg3 = 17;
                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6, ff1, 0);
                    if (ss)
                    {

                        ff1 = ff1 + 2f;

                    }

                    // A gap of 5.4 pitches, 65.34 points, separates entry 17 from entry 18.
                    // Entries 18 to 30 are drawn at x 295, 272 points left of the right column.
                    ff1 = ff1 - (ff4 * 5.4f);




                    cdg3 = 18;

                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    // Entries 18, 19 and 20 are 468.27, 480.37 and 492.47 below the top in the
                    // standard template.
                    cb.ShowTextAligned(2, datas22[cdg3], ff6 - 272, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 19;

                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6 - 272, ff1, 0);


                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 20;
                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6 - 272, ff1, 0);

                    ff1 = ff1 - (ff4 * 1);
                    ff1 = ff1 - (ff4 * 1);
                    if (ss)
                    {

                        ff1 = ff1 + ff4;

                    }
                    // With ss, entry 21 moves up one pitch, and so do entries 23 to 30 after a
                    // second one-pitch rise, so the ss layout of this lower block is 24.2 points
                    // higher.
                    cdg3 = 21;

                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6 - 272, ff1, 0);
                    ff1 = ff1 - (ff4 * 3.7f);

                    cdg3 = 22;

                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6 - 272, ff1, 0);
                    // Entry 22 is 3.7 pitches under entry 21, and entry 23 another 3.1 pitches
                    // down.
                    ff1 = ff1 - (ff4 * 3.1f);
                    if (ss)
                    {

                        ff1 = ff1 + (ff4 * 1f);

                    }
                    cdg3 = 23;

                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6 - 272, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 24;

                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6 - 272, ff1, 0);

                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 25;

                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6 - 272, ff1, 0);

                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 26;

                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6 - 272, ff1, 0);

                    ff1 = ff1 - (ff4 * 1);

                    cdg3 = 27;

                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6 - 272, ff1, 0);

                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 28;

                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6 - 272, ff1, 0);
                    ff1 = ff1 - (ff4 * 2);
                    cdg3 = 29;

                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6 - 272, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 30;

                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6 - 272, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);


                    // The cursor then climbs 20.1 pitches, 243.21 points, back up the page, so
                    // entry 31 lands 464.64 below the top in the right column, with one pitch less
                    // of climb under ss.
                    ff1 = ff1 + (ff4 * 20.1f);
                    if (ss)
                    {
                        ff1 = ff1 - (ff4 * 1.1f);

                    }

                    // Entries 31 to 41 fill the right column downward; their gaps include 1.7
                    // pitches before 32 and 2 pitches before 33.
                    cdg3 = 31;
                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6, ff1, 0);
                    ff1 = ff1 - (ff4 * 1.7f);

                    if (ss)
                    {
                        ff1 = ff1 + (ff4 * 0.72f);

                    }

                    // With ss, entry 32 rises 0.72 pitch and entry 33 falls one more pitch, which
                    // changes the column's spacing rather than shifting it.
                    cdg3 = 32;
                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6, ff1, 0);
                    ff1 = ff1 - (ff4 * 2);
                    if (ss)
                    {
                        ff1 = ff1 - (ff4 * 1f);

                    }
                    cdg3 = 33;
                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 34;
                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 35;
                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 36;
                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 37;
                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 38;
                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 39;
                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 40;
                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6, ff1, 0);
                    // Entry 41 is 1.7 pitches under entry 40, or about one pitch with ss.
                    ff1 = ff1 - (ff4 * 1.7f);

                    if (ss)
                    {
                        ff1 = ff1 + (ff4 * 0.71f);

                    }

                    cdg3 = 41;
                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6, ff1, 0);
                    ff1 = ff1 - (ff4 * 2.7f);
                    if (ss)
                    {
                        ff1 = ff1 + (ff4 * 0.7f);

                    }

                    // From entry 43 on, each odd entry is an amount and the even entry before it
                    // is a label printed in size 7 at x 467, 100 points left of the amount: 42
                    // with 43, 44 with 45, and so on up to 50 with 51.
                    cdg3 = 43;

                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }

                    cb.SetFontAndSize(fuente, 7);
                    // The label is printed exactly as given; only the amount beside it is scaled
                    // and formatted.
                    cb.ShowTextAligned(2, datas22[42], ff6 - 100, ff1, 0);


                    cb.SetFontAndSize(fuente, 9);
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6, ff1, 0);


                    ff1 = ff1 - (ff4 * 1);

                    cdg3 = 45;

                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }
                    cb.SetFontAndSize(fuente, 7);
                    cb.ShowTextAligned(2, datas22[44], ff6 - 100, ff1, 0);

                    cb.SetFontAndSize(fuente, 9);
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6, ff1, 0);


                    ff1 = ff1 - (ff4 * 1);

                    cdg3 = 47;

                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }

                    cb.SetFontAndSize(fuente, 7);
                    cb.ShowTextAligned(2, datas22[46], ff6 - 100, ff1, 0);
                    cb.SetFontAndSize(fuente, 9);
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6, ff1, 0);


                    ff1 = ff1 - (ff4 * 1);

                    cdg3 = 49;

                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }

                    cb.SetFontAndSize(fuente, 7);
                    cb.ShowTextAligned(2, datas22[48], ff6 - 100, ff1, 0);
                    cb.SetFontAndSize(fuente, 9);
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6, ff1, 0);

                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 51;

                    if (datas22[cdg3] != "" && datas22[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas22[cdg3]) * tott;
                        datas22[cdg3] = tott.ToString();
                    }

                    cb.SetFontAndSize(fuente, 7);
                    cb.ShowTextAligned(2, datas22[50], ff6 - 100, ff1, 0);
                    cb.SetFontAndSize(fuente, 9);
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas22[cdg3], ff6, ff1, 0);

                    ff1 = ff1 - (ff4 * 1);
                    // Entries 52 and 53 skip the scaling step and are only formatted, so porciento
                    // never changes them.
                    cdg3 = 52;
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");


                    cb.ShowTextAligned(2, datas22[52], ff6, ff1, 0);
                    if (ss)
                    {
                        ff1 = ff1 + (ff4 * 0.7f);

                    }



                    // Entry 53 is 1.5 pitches under entry 52, and with ss only 0.8 pitch.
                    ff1 = ff1 - (ff4 * 1.5f);
                    cdg3 = 53;
                    datas22[cdg3] = au.FormatNumeroComayCent(datas22[cdg3], 5);
                    datas22[cdg3] = datas22[cdg3].Replace(".", "  ");


                    cb.ShowTextAligned(2, datas22[53], ff6, ff1, 0);

                    // Page two carries the same e-file stamp, inside its own text block.
                    if (efin.IRSEfileConfirmado == 5)
                    {
                        cb.SetFontAndSize(fb2, 10);
                        cb.ShowTextAligned(0, "IRS Acceptance Status: " + efin.IRSestatusRechasadoOAceptadoIRS, 25, 765, 0f);
                        cb.SetFontAndSize(fb2, 17);
                        cb.SetColorFill(Color.GRAY);
                        cb.ShowTextAligned(0, "IRS Acceptance Status: " + efin.IRSestatusRechasadoOAceptadoIRS, 25, 275, 25f);
                        cb.SetColorFill(Color.BLACK);
                        cb.SetFontAndSize(fb2, 8);
                        cb.ShowTextAligned(0, "IRS Electronic Postmark: " + efin.IRStimestampIRS, 25, 10, 0f);
                        cb.ShowTextAligned(0, "IRS Receipt: " + efin.IRSNumerodeResivoIRS, 300, 10, 0f);
                    }
                    cb.EndText();

                    // The student lines and VOID use the same anchors as on every other page of
                    // this method.
                    if (Vercionestudiantyl)
                    {
                        datasalidasyactivado = true;
                        cb.SetFontAndSize(fb2, 17);
                        cb.BeginText();
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", margena - 420, margena1 - 52, 90);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", margena - 220, margena1 - 52, 90);


                        cb.EndText();
                    }

                    // VOID is checked after the student branch, so a student page never shows it.
                    if (!datasalidasyactivado)
                    {
                        cb.SetFontAndSize(fuente, 170);
                        cb.BeginText();
                        cb.ShowTextAligned(2, "VOID", margena - 20, margena1 - 352, 0);
                        cb.EndText();

                    }
                }
                //                                                                               Pagina 3


                if (Pajinas[3])
                {
                    // nueva pagina paifgina 3
                    documento.NewPage();
                    //agregando la pagian 3 del pdf de el form formulario
                    PdfImportedPage page = writer.GetImportedPage(reder, 3);
                    //metiendo el form en la paguna 3 del viewfind
                    cb.AddTemplate(page, 0, 0);
                    /*
                     * Helvetica-Bold Courier
                     * */
                    BaseFont fuente = BaseFont.CreateFont("Helvetica-Bold", BaseFont.CP1252, false);
                    // Page three creates its fonts again, and everything it draws comes from
                    // datas33, apart from the heading fields in heding.
                    BaseFont fb2 = BaseFont.CreateFont("Courier", BaseFont.CP1250, false);
                    /*prepara la fnte*/
                    cb.SetFontAndSize(fuente, 9);
                    //inicia las lineas de texto

                    cb.BeginText();

                    // The layout variables go back to the page size, so page three's positions do
                    // not depend on which earlier pages were drawn.
                    ff = margena;
                    ff1 = margena1;
                    ff2 = margena;
                    ff3 = margena1;
                    ff4 = 12.1f;
                    ff5 = margena1;
                    ff6 = margena;


                    /* aqui se dibuja pagina 3 */

                    cb.SetFontAndSize(fuente, 9);


                    double tott = 0;


                    // Page three uses the same scale, format and draw steps on datas33. Its first
                    // entry sits 6.8 pitches, 82.28 points, under the top at x 568.
                    int cdg3 = 1;
                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }



                    ff6 = 568f;
                    ff1 = ff1 - (ff4 * 6.8f);
                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6, ff1, 0);


                    ff1 = ff1 - (ff4 * 1);

                    // With ss, entry 2 moves 10 points further left, to 358, and the shift is
                    // undone before entry 3, which shares entry 2's row at 568.
                    if (ss)
                    {
                        ff6 = ff6 - 10f;

                    }

                    cdg3 = 2;

                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }



                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6 - 200, ff1, 0);

                    if (ss)
                    {
                        ff6 = ff6 + 10f;

                    }

                    cdg3 = 3;

                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }



                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);

                    cdg3 = 4;

                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }



                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);

                    cdg3 = 5;
                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }



                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);

                    cdg3 = 6;

                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }


                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);

                    // Entry 47 is drawn between entries 6 and 7, so the rows follow the form
                    // rather than the index order.
                    cdg3 = 47;

                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }


                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 7;

                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }



                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 8;

                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }




                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6, ff1, 0);
                    // With ss, entry 10 drops one extra pitch, which moves every following row of
                    // the page down by 12.1.
                    if (ss)
                    {
                        ff1 = ff1 - (ff4 * 1);

                    }
                    ff1 = ff1 - (ff4 * 1);
                    // Entries 10 and 9 are drawn in that order, both at x 458, followed by 11 and
                    // 12 at the same x.
                    cdg3 = 10;

                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }



                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6 - 110, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 9;

                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }



                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6 - 110, ff1, 0);




                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 11;
                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }



                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6 - 110, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);

                    cdg3 = 12;
                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }



                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6 - 110, ff1, 0);

                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 13;

                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }



                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6, ff1, 0);
                    // Entry 14 is only 0.9 pitch, 10.89 points, under entry 13.
                    ff1 = ff1 - (ff4 * .9f);
                    cdg3 = 14;

                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }



                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6, ff1, 0);

                    ff1 = ff1 - (ff4 * 5.4f);
                    if (ss)
                    {
                        ff1 = ff1 + (ff4 * 0.8f);

                    }

                    // The heading on page three sits 5.4 pitches under entry 14 (4.6 with ss),
                    // with names at x 143 and the SSN at 509, because ff6 is 568 here.
                    if (conyugeSy)
                    {
                        cb.ShowTextAligned(0, heding[43] + " " + heding[59] + " " + heding[44], ff6 - 425, ff1, 0);
                        string gFff = heding[46];
                        if (heding[46].Length > 9)
                        {
                            gFff = gFff.Replace("-", "");
                            gFff = gFff.Insert(3, "  ");
                            gFff = gFff.Insert(7, "     ");
                        }
                        // se pone ss del csonyuje
                        cb.ShowTextAligned(0, gFff, ff6 - 59, ff1, 0);
                    }
                    else
                    {
                        cb.ShowTextAligned(0, heding[24] + " " + heding[23] + " " + heding[22], ff6 - 425, ff1, 0);
                        string gFff = heding[28];
                        if (heding[28].Length > 9)
                        {
                            gFff = gFff.Replace("-", "");
                            gFff = gFff.Insert(3, "  ");
                            gFff = gFff.Insert(7, "     ");

                        }
                        cb.ShowTextAligned(0, gFff, ff6 - 59, ff1, 0);


                    }



                    ff1 = ff1 - (ff4 * 4f);
                    if (ss)
                    {
                        ff1 = ff1 - (ff4 * 0.2f);

                    }

                    // Entries 17, 16 and 15 share one row: 17 at 568, 16 at 428 and 15 at 203. 16
                    // and 15 are drawn without formatting, though porciento can still scale them.
                    cdg3 = 17;



                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }
                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6, ff1, 0);
                    cdg3 = 16;



                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }


                    // Because entry 16 is not formatted, a scaled value prints as the raw ToString
                    // of the product.
                    cb.ShowTextAligned(2, datas33[cdg3], ff6 - 140, ff1, 0);

                    cdg3 = 15;


                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }


                    cb.ShowTextAligned(2, datas33[cdg3], ff6 - 365, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);



                    // Entries 18 to 24 run down the column at x 458, and 25 to 28 return to 568.
                    cdg3 = 18;
                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }
                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");


                    cb.ShowTextAligned(2, datas33[cdg3], ff6 - 110, ff1, 0);

                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 19;

                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }
                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");

                    cb.ShowTextAligned(2, datas33[cdg3], ff6 - 110, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 20;
                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }
                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6 - 110, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);

                    cdg3 = 21;


                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }
                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6 - 110, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);

                    cdg3 = 22;

                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }
                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6 - 110, ff1, 0);


                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 23;
                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }
                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6 - 110, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 24;

                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }
                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6 - 110, ff1, 0);

                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 25;

                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }
                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    // Entry 25 is 448.91 below the top in the standard template, and entries 26 to
                    // 28 follow one pitch apart.
                    cb.ShowTextAligned(2, datas33[cdg3], ff6, ff1, 0);

                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 26;

                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }
                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);

                    cdg3 = 27;

                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }
                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 28;


                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }
                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6, ff1, 0);
                    ff1 = ff1 - (ff4 * 2);



                    // With ss, the lower column moves 8 points left. From entry 29 on, entries go
                    // 267 points left of ff6, at x 301, or 293 with ss.
                    if (ss)
                    {
                        ff1 = ff1 - (ff4 * 0.01f);

                        ff6 = ff6 - 8f;
                    }


                    cdg3 = 29;

                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }
                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6 - 267, ff1, 0);
                    ff1 = ff1 - (ff4 * 1.8f);
                    // The order here is 29, 31, 32, 30, 33, matching the form rows.
                    cdg3 = 31;

                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }
                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6 - 267, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 32;

                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }
                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6 - 267, ff1, 0);

                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 30;
                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }
                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6 - 267, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);


                    cdg3 = 33;

                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }
                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6 - 267, ff1, 0);
                    // Gaps of 4 pitches before entry 34 and 2 pitches before entry 35 leave space
                    // for the form's text lines between those amounts.
                    ff1 = ff1 - (ff4 * 4);
                    cdg3 = 34;

                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }
                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6 - 267, ff1, 0);
                    ff1 = ff1 - (ff4 * 2);
                    cdg3 = 35;

                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }
                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6 - 267, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 36;

                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }
                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6 - 267, ff1, 0);
                    // The ss adjustments here multiply by zero, so entries 37 to 40 sit at the
                    // same offsets in both templates.
                    ff1 = ff1 - (ff4 * 1.5f);

                    if (ss)
                    {
                        ff1 = ff1 - (ff4 * 0.0f);
                        ff6 = ff6 - (ff4 * 0f);
                    }

                    cdg3 = 37;

                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }
                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6 - 267, ff1, 0);
                    ff1 = ff1 - (ff4 * 1.5f);
                    cdg3 = 38;
                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }
                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6 - 267, ff1, 0);

                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 39;

                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }
                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6 - 267, ff1, 0);
                    ff1 = ff1 - (ff4 * 2);


                    if (ss)
                    {
                        ff1 = ff1 + (ff4 * 1);

                    }

                    cdg3 = 40;

                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }
                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6 - 267, ff1, 0);
                    // The cursor climbs 17 pitches, 205.7 points, so entries 41 onward fill the
                    // right column higher up. With ss it climbs one pitch less, and ff6 moves 10
                    // points right, to 570.
                    ff1 = ff1 + (ff4 * 17f);
                    cdg3 = 41;

                    if (ss)
                    {
                        ff1 = ff1 - (ff4 * 1f);
                        ff6 = ff6 + 10f;

                    }

                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }
                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 42;

                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }
                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6, ff1, 0);

                    ff1 = ff1 - (ff4 * 1);

                    cdg3 = 43;


                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }
                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6, ff1, 0);
                    ff1 = ff1 - (ff4 * 2);

                    if (ss)
                    {
                        ff1 = ff1 + (ff4 * 1);
                        ff6 = ff6 + (ff4 * 0);

                    }


                    // Entry 44 is two pitches under entry 43, or one pitch with ss.
                    cdg3 = 44;
                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }
                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6, ff1, 0);

                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 45;

                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }
                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6, ff1, 0);

                    ff1 = ff1 - (ff4 * 2);

                    if (ss)
                    {
                        ff1 = ff1 - (ff4 * 0);

                    }

                    // Entry 46 is followed directly by 49, 50 and 51; entries 47 and 48 were used
                    // elsewhere on this page.
                    cdg3 = 46;

                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }
                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 49;


                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }
                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 50;

                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }
                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 51;
                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }
                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6, ff1, 0);
                    ff1 = ff1 - (ff4 * 3);


                    // Entries 57, 56 and 52 are amounts at x 468 (470 with ss), each preceded on
                    // its row by a label at x 348 (350 with ss): datas33[53], [54] and [48]
                    // respectively.
                    cdg3 = 57;

                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }
                    // The label is printed before its amount is formatted, and it is never scaled.
                    cb.ShowTextAligned(0, datas33[53], ff6 - 220, ff1, 0);

                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6 - 100, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);


                    cdg3 = 56;



                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }
                    cb.ShowTextAligned(0, datas33[54], ff6 - 220, ff1, 0);
                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6 - 100, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);

                    cdg3 = 52;

                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }
                    cb.ShowTextAligned(0, datas33[48], ff6 - 220, ff1, 0);
                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6 - 100, ff1, 0);
                    ff1 = ff1 - (ff4 * 2);

                    // Entries 55, 59 and 60 close the page in the right column, the last one
                    // 748.99 below the top in the standard template.
                    cdg3 = 55;
                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }
                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 59;

                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }
                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 60;

                    if (datas33[cdg3] != "" && datas33[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas33[cdg3]) * tott;
                        datas33[cdg3] = tott.ToString();
                    }
                    datas33[cdg3] = au.FormatNumeroComayCent(datas33[cdg3], 5);
                    datas33[cdg3] = datas33[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas33[cdg3], ff6, ff1, 0);




                    // fin
                    if (efin.IRSEfileConfirmado == 5)
                    {
                        // Page three carries the same e-file stamp as the other pages.
                        cb.SetFontAndSize(fb2, 10);
                        cb.ShowTextAligned(0, "IRS Acceptance Status: " + efin.IRSestatusRechasadoOAceptadoIRS, 25, 765, 0f);
                        cb.SetFontAndSize(fb2, 17);
                        cb.SetColorFill(Color.GRAY);
                        cb.ShowTextAligned(0, "IRS Acceptance Status: " + efin.IRSestatusRechasadoOAceptadoIRS, 25, 275, 25f);
                        cb.SetColorFill(Color.BLACK);
                        cb.SetFontAndSize(fb2, 8);
                        cb.ShowTextAligned(0, "IRS Electronic Postmark: " + efin.IRStimestampIRS, 25, 10, 0f);
                        cb.ShowTextAligned(0, "IRS Receipt: " + efin.IRSNumerodeResivoIRS, 300, 10, 0f);
                    }
                    cb.EndText();

                    // The student lines here open a new text block after the page text has ended.
                    if (Vercionestudiantyl)
                    {
                        datasalidasyactivado = true;
                        cb.SetFontAndSize(fb2, 17);
                        cb.BeginText();
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", margena - 420, margena1 - 52, 90);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", margena - 220, margena1 - 52, 90);


                        cb.EndText();
                    }

                    // VOID is drawn only if no student page has run yet on this instance.
                    if (!datasalidasyactivado)
                    {
                        cb.SetFontAndSize(fuente, 170);
                        cb.BeginText();
                        cb.ShowTextAligned(2, "VOID", margena - 20, margena1 - 352, 0);
                        cb.EndText();

                    }

                }
                //                                                                               Pagina 4



                if (Pajinas[4])
                {
                    // nueva pagina paifgina 4
                    documento.NewPage();

                    //agregando la pagian 4 del pdf de el form formulario
                    PdfImportedPage page = writer.GetImportedPage(reder, 4);
                    //metiendo el form en la paguna 4 del viewfind
                    cb.AddTemplate(page, 0, 0);
                    /*
                     * Helvetica-Bold Courier
                     * */
                    BaseFont fuente = BaseFont.CreateFont("Helvetica-Bold", BaseFont.CP1252, false);
                    // Page four creates its own fonts and reads datas44 for its amounts, plus
                    // datas[25] for one flag.
                    BaseFont fb2 = BaseFont.CreateFont("Courier", BaseFont.CP1250, false);
                    /*prepara la fnte*/
                    cb.SetFontAndSize(fuente, 9);
                    //inicia las lineas de texto

                    cb.BeginText();

                    // The layout variables go back to the page size, so ff6 starts at the page
                    // width for the heading.
                    ff = margena;
                    ff1 = margena1;
                    ff2 = margena;
                    ff3 = margena1;
                    ff4 = 12.1f;
                    ff5 = margena1;
                    ff6 = margena;


                    string gf = "";

                    cb.SetFontAndSize(fuente, 9);
                    string gg = "";


                    double tott = 0;


                    // Page four's heading is 7.5 pitches, 90.75 points, under the top (0.9 pitch
                    // less with ss). Names go 525 points left of the right edge and the SSN 117
                    // points left of it; on a page 612 wide those are x 87 and 495.
                    ff1 = ff1 - (ff4 * 7.5f);
                    if (ss)
                    {
                        ff1 = ff1 + (ff4 * 0.9f);

                    }


                    // The SSN regrouping here uses wider gaps: 123-45-6789 becomes 123456789, then
                    // 123      456789, then 123      45      6789.
                    if (conyugeSy)
                    {
                        cb.ShowTextAligned(0, heding[43] + " " + heding[59] + " " + heding[44], ff6 - 525, ff1, 0);
                        gg = heding[46];
                        if (gg.Length > 9)
                        {
                            gg = gg.Replace("-", "");
                            gg = gg.Insert(3, "      ");
                            gg = gg.Insert(11, "      ");

                        }

                        // A value of nine characters or fewer prints as stored, exactly as on
                        // pages two and three.
                        cb.ShowTextAligned(0, gg, ff6 - 117, ff1, 0);
                    }
                    else
                    {
                        cb.ShowTextAligned(0, heding[24] + " " + heding[23] + " " + heding[22], ff6 - 525, ff1, 0);
                        gg = heding[28];
                        if (gg.Length > 9)
                        {
                            gg = gg.Replace("-", "");
                            gg = gg.Insert(3, "      ");
                            gg = gg.Insert(11, "      ");

                        }
                        cb.ShowTextAligned(0, gg, ff6 - 117, ff1, 0);


                    }
                    ff1 = ff1 - (ff4 * 2.2f);
                    // ff6 moves 44 points in from the right edge for the next box, and ff1 drops
                    // another 2.1 pitches before the flag check, 142.78 below the top.
                    ff6 = ff6 - 44f;
                    //Box43 someone else pagina 4
                    ff1 = ff1 - (ff4 * 2.1f);
                    // This box is driven by datas[25]. With ss, the X is nudged 1.5 points left
                    // and 2 points up.
                    if (datas[25] == "1")
                    {
                        if (ss)
                        {
                            cb.ShowTextAligned(0, "X", ff6 - 1.5f, ff1 + 2f, 0);

                        }
                        else
                        {
                            cb.ShowTextAligned(0, "X", ff6, ff1, 0);

                        }

                    }
                    // From here on the amounts use the fixed x 567 instead of a position measured
                    // from the page width.
                    ff6 = 567;
                    ff1 = ff1 - (ff4 * 2.5f);
                    if (ss)
                    {
                        ff1 = ff1 + (ff4 * 1.1f);

                    }

                    // The datas44 entries follow the form's order: 1, 45, 2, 3, 4, 5, 6, then 7 at
                    // 110 points to the left, then 8 and 9 back at 567.
                    int cdg3 = 1;


                    if (datas44[cdg3] != "" && datas44[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas44[cdg3]) * tott;
                        datas44[cdg3] = tott.ToString();
                    }
                    datas44[cdg3] = au.FormatNumeroComayCent(datas44[cdg3], 5);
                    datas44[cdg3] = datas44[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas44[cdg3], ff6, ff1, 0);
                    // Entry 45 is 2.1 pitches under entry 1, or 3.1 with ss.
                    ff1 = ff1 - (ff4 * 2.1f);
                    if (ss)
                    {
                        ff1 = ff1 - (ff4 * 1f);

                    }

                    cdg3 = 45;

                    if (datas44[cdg3] != "" && datas44[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas44[cdg3]) * tott;
                        datas44[cdg3] = tott.ToString();
                    }
                    datas44[cdg3] = au.FormatNumeroComayCent(datas44[cdg3], 5);
                    datas44[cdg3] = datas44[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas44[cdg3], ff6, ff1, 0);


                    // A drop of 4.2 pitches, 50.82 points, leads to entry 2, which is 249.26 below
                    // the top in the standard template.
                    ff1 = ff1 - (ff4 * 4.2f);
                    if (ss)
                    {
                        ff1 = ff1 + (ff4 * 0.51f);

                    }

                    cdg3 = 2;


                    if (datas44[cdg3] != "" && datas44[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas44[cdg3]) * tott;
                        datas44[cdg3] = tott.ToString();
                    }
                    datas44[cdg3] = au.FormatNumeroComayCent(datas44[cdg3], 5);
                    datas44[cdg3] = datas44[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas44[cdg3], ff6, ff1, 0);

                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 3;

                    if (datas44[cdg3] != "" && datas44[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas44[cdg3]) * tott;
                        datas44[cdg3] = tott.ToString();
                    }
                    datas44[cdg3] = au.FormatNumeroComayCent(datas44[cdg3], 5);
                    datas44[cdg3] = datas44[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas44[cdg3], ff6, ff1, 0);

                    // datas44[46] and datas44[47] are joined with " $ " and written 120 points
                    // left of entry 3 on the same row, at x 447; neither is scaled nor formatted.
                    cb.ShowTextAligned(2, datas44[46] + " $ " + datas44[47], ff6 - 120, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 4;

                    if (datas44[cdg3] != "" && datas44[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas44[cdg3]) * tott;
                        datas44[cdg3] = tott.ToString();
                    }
                    datas44[cdg3] = au.FormatNumeroComayCent(datas44[cdg3], 5);
                    datas44[cdg3] = datas44[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas44[cdg3], ff6, ff1, 0);


                    // Entry 5 is three pitches under entry 4, and entry 6 another 2.5 pitches
                    // down.
                    ff1 = ff1 - (ff4 * 3);
                    cdg3 = 5;


                    if (datas44[cdg3] != "" && datas44[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas44[cdg3]) * tott;
                        datas44[cdg3] = tott.ToString();
                    }
                    datas44[cdg3] = au.FormatNumeroComayCent(datas44[cdg3], 5);
                    datas44[cdg3] = datas44[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas44[cdg3], ff6, ff1, 0);


                    ff1 = ff1 - (ff4 * 2.5f);
                    if (ss)
                    {
                        ff1 = ff1 + (ff4 * 0.51f);

                    }

                    cdg3 = 6;

                    if (datas44[cdg3] != "" && datas44[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas44[cdg3]) * tott;
                        datas44[cdg3] = tott.ToString();
                    }
                    datas44[cdg3] = au.FormatNumeroComayCent(datas44[cdg3], 5);
                    datas44[cdg3] = datas44[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas44[cdg3], ff6, ff1, 0);

                    ff1 = ff1 - (ff4 * 2.5f);
                    // Entry 7 is drawn at x 457. The column is then moved back to 567 for entries
                    // 8 and 9.
                    ff6 = ff6 - 110f;
                    if (ss)
                    {
                        ff1 = ff1 - (ff4 * 0.51f);

                    }

                    cdg3 = 7;


                    if (datas44[cdg3] != "" && datas44[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas44[cdg3]) * tott;
                        datas44[cdg3] = tott.ToString();
                    }
                    datas44[cdg3] = au.FormatNumeroComayCent(datas44[cdg3], 5);
                    datas44[cdg3] = datas44[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas44[cdg3], ff6, ff1, 0);



                    ff1 = ff1 - (ff4 * 1);
                    // Restoring ff6 here keeps entries 8 and 9 in line with entries 1 to 6.
                    ff6 = ff6 + 110f;


                    cdg3 = 8;



                    if (datas44[cdg3] != "" && datas44[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas44[cdg3]) * tott;
                        datas44[cdg3] = tott.ToString();
                    }
                    datas44[cdg3] = au.FormatNumeroComayCent(datas44[cdg3], 5);
                    datas44[cdg3] = datas44[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas44[cdg3], ff6, ff1, 0);

                    ff1 = ff1 - (ff4 * 1);


                    cdg3 = 9;

                    if (datas44[cdg3] != "" && datas44[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas44[cdg3]) * tott;
                        datas44[cdg3] = tott.ToString();
                    }
                    datas44[cdg3] = au.FormatNumeroComayCent(datas44[cdg3], 5);
                    datas44[cdg3] = datas44[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas44[cdg3], ff6, ff1, 0);

                    // After entry 9, one pitch plus 3.4 pitches leads to entry 11, 447.7 below the
                    // top in the standard template.
                    ff1 = ff1 - (ff4 * 1);


                    //    debe llenar la casilla de seguridad social cuando la cosnigne  Topesegurososial
                    gf = au.FormatNumeroComayCent(Topesegurososial, 5).Replace(".", "  ");

                    // texto de tope


                    ff1 = ff1 - (ff4 * 3.4f);
                    if (ss)
                    {
                        ff1 = ff1 - (ff4 * 0.51f);

                    }
                    // Entries 11, 12 and 24 go in the left column at 457, and entry 24 is only 1.8
                    // pitches lower than 12 (0.89 with ss). The column returns to 567 for entries
                    // 13 to 17.
                    ff6 = ff6 - 110;


                    // Entry 11 is the first of the three entries placed at x 457.
                    cdg3 = 11;


                    if (datas44[cdg3] != "" && datas44[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas44[cdg3]) * tott;
                        datas44[cdg3] = tott.ToString();
                    }
                    datas44[cdg3] = au.FormatNumeroComayCent(datas44[cdg3], 5);
                    datas44[cdg3] = datas44[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas44[cdg3], ff6, ff1, 0);



                    // Entry 12 is 1.8 pitches under entry 11, or 2.1 with ss.
                    ff1 = ff1 - (ff4 * 1.8f);
                    if (ss)
                    {
                        ff1 = ff1 - (ff4 * 0.3f);

                    }

                    cdg3 = 12;


                    if (datas44[cdg3] != "" && datas44[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas44[cdg3]) * tott;
                        datas44[cdg3] = tott.ToString();
                    }
                    datas44[cdg3] = au.FormatNumeroComayCent(datas44[cdg3], 5);
                    datas44[cdg3] = datas44[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas44[cdg3], ff6, ff1, 0);



                    // The ss rise of 0.91 pitch brings entry 24 close to entry 12's row in that
                    // template.
                    ff1 = ff1 - (ff4 * 1.8f);
                    if (ss)
                    {
                        ff1 = ff1 + (ff4 * 0.91f);

                    }

                    cdg3 = 24;



                    if (datas44[cdg3] != "" && datas44[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas44[cdg3]) * tott;
                        datas44[cdg3] = tott.ToString();
                    }
                    datas44[cdg3] = au.FormatNumeroComayCent(datas44[cdg3], 5);
                    datas44[cdg3] = datas44[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas44[cdg3], ff6, ff1, 0);
                    // Entry 13 is only 0.9 pitch under entry 24, which places the two amounts in
                    // neighbouring columns on nearly the same line.
                    ff1 = ff1 - (ff4 * .9f);
                    // The column moves back to 567 here, and it stays there until the end of the
                    // page.
                    ff6 = ff6 + 110;
                    cdg3 = 13;

                    if (datas44[cdg3] != "" && datas44[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas44[cdg3]) * tott;
                        datas44[cdg3] = tott.ToString();
                    }
                    datas44[cdg3] = au.FormatNumeroComayCent(datas44[cdg3], 5);
                    datas44[cdg3] = datas44[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas44[cdg3], ff6, ff1, 0);

                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 14;

                    if (datas44[cdg3] != "" && datas44[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas44[cdg3]) * tott;
                        datas44[cdg3] = tott.ToString();
                    }
                    datas44[cdg3] = au.FormatNumeroComayCent(datas44[cdg3], 5);
                    datas44[cdg3] = datas44[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas44[cdg3], ff6, ff1, 0);

                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 15;

                    if (datas44[cdg3] != "" && datas44[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas44[cdg3]) * tott;
                        datas44[cdg3] = tott.ToString();
                    }
                    datas44[cdg3] = au.FormatNumeroComayCent(datas44[cdg3], 5);
                    datas44[cdg3] = datas44[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas44[cdg3], ff6, ff1, 0);
                    ff1 = ff1 - (ff4 * 1);
                    cdg3 = 16;

                    if (datas44[cdg3] != "" && datas44[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas44[cdg3]) * tott;
                        datas44[cdg3] = tott.ToString();
                    }
                    datas44[cdg3] = au.FormatNumeroComayCent(datas44[cdg3], 5);
                    datas44[cdg3] = datas44[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas44[cdg3], ff6, ff1, 0);
                    // Entry 17 is 1.9 pitches under entry 16, or 0.9 with ss.
                    ff1 = ff1 - (ff4 * 1.9f);
                    if (ss)
                    {
                        ff1 = ff1 + (ff4 * 1);

                    }
                    cdg3 = 17;




                    if (datas44[cdg3] != "" && datas44[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas44[cdg3]) * tott;
                        datas44[cdg3] = tott.ToString();
                    }
                    datas44[cdg3] = au.FormatNumeroComayCent(datas44[cdg3], 5);
                    datas44[cdg3] = datas44[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas44[cdg3], ff6, ff1, 0);


                    // Entry 19 is 7.4 pitches, 89.54 points, under entry 17, and entries 20 and 21
                    // follow two pitches apart.
                    ff1 = ff1 - (ff4 * 4.5f);


                    // esto representa a 19
                    ff1 = ff1 - (ff4 * 2.9f);
                    // Entry 18 is not drawn on this page; the drop before entry 19 covers its row.
                    cdg3 = 19;



                    if (datas44[cdg3] != "" && datas44[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas44[cdg3]) * tott;
                        datas44[cdg3] = tott.ToString();
                    }
                    datas44[cdg3] = au.FormatNumeroComayCent(datas44[cdg3], 5);
                    datas44[cdg3] = datas44[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas44[cdg3], ff6, ff1, 0);
                    // Entries 19, 20 and 21 are 650.98, 675.18 and 699.38 below the top in the
                    // standard template.
                    ff1 = ff1 - (ff4 * 2);


                    cdg3 = 20;

                    if (datas44[cdg3] != "" && datas44[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas44[cdg3]) * tott;
                        datas44[cdg3] = tott.ToString();
                    }
                    datas44[cdg3] = au.FormatNumeroComayCent(datas44[cdg3], 5);
                    datas44[cdg3] = datas44[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas44[cdg3], ff6, ff1, 0);

                    ff1 = ff1 - (ff4 * 2);
                    cdg3 = 21;

                    if (datas44[cdg3] != "" && datas44[cdg3] != "0" && porciento != 0)
                    {
                        // le saca porciento
                        tott = au.Sacaporciento(porciento);
                        tott = au.tranformacadeadouble(datas44[cdg3]) * tott;
                        datas44[cdg3] = tott.ToString();
                    }
                    datas44[cdg3] = au.FormatNumeroComayCent(datas44[cdg3], 5);
                    datas44[cdg3] = datas44[cdg3].Replace(".", "  ");
                    cb.ShowTextAligned(2, datas44[cdg3], ff6, ff1, 0);

                    // fin
                    if (efin.IRSEfileConfirmado == 5)
                    {
                        // Page four carries the same e-file stamp as the other pages.
                        cb.SetFontAndSize(fb2, 10);
                        cb.ShowTextAligned(0, "IRS Acceptance Status: " + efin.IRSestatusRechasadoOAceptadoIRS, 25, 765, 0f);
                        cb.SetFontAndSize(fb2, 17);
                        cb.SetColorFill(Color.GRAY);
                        cb.ShowTextAligned(0, "IRS Acceptance Status: " + efin.IRSestatusRechasadoOAceptadoIRS, 25, 275, 25f);
                        cb.SetColorFill(Color.BLACK);
                        cb.SetFontAndSize(fb2, 8);
                        cb.ShowTextAligned(0, "IRS Electronic Postmark: " + efin.IRStimestampIRS, 25, 10, 0f);
                        cb.ShowTextAligned(0, "IRS Receipt: " + efin.IRSNumerodeResivoIRS, 300, 10, 0f);
                    }
                    // On this page no student lines are written, and the VOID block below writes
                    // no text.
                    cb.EndText();

                    if (!datasalidasyactivado)
                    {
                        cb.SetFontAndSize(fuente, 170);
                        cb.BeginText();
                        cb.EndText();

                    }

                }

                // Pages that were not selected are left out of the file entirely, so the output
                // holds only the true Pajinas entries, in page order.
                documento.Close();
                return true;
            }
            catch (System.Exception e)
            {
                // Any failure in any page block ends here, logged through au.trampa with code 1,
                // and the method reports false.
                Cautom au = new Cautom();
                au.trampa(1,e.Message + ".errror  creando d1");
                return false;
            }
        }




        /// <summary>
        /// Fills one worksheet page into 1040Hoja.pdf: the names at the top, then datas[1] to
        /// datas[20] down two amount columns. The flags datas[41], [43], [45] and [47] each choose
        /// one of two boxes. Values are drawn exactly as passed, without formatting or scaling, so
        /// the caller supplies finished text. lang chooses the worksheet resource and conyugeSy the
        /// spouse heading. Returns true after closing, false after any exception.
        /// </summary>
        public bool Foma1040P4Hojacreditodep(string[] datas, string[] heding, int porciento, bool conyugeSy, bool lang)
        {

            try
            {

                System.Reflection.Assembly my_assembly = System.Reflection.Assembly.GetExecutingAssembly();

                string nf = "GarveMex.fHojacomputoctk.PDF";

                // lang true switches to the other worksheet resource. The coordinates below are
                // the same for both, so the two resources must share one layout.
                if (lang)
                {
                    nf = "GarveMex.fHojaescomputoctken.PDF";

                }

                // The reader is built straight from the resource stream. Only page 1 is imported,
                // so a one-page worksheet is enough.
                PdfReader reder = new PdfReader(my_assembly.GetManifestResourceStream(nf));
                int pagina = reder.NumberOfPages;
                Rectangle size1 = reder.GetPageSize(1);

                float wit = size1.Width;
                float heig = size1.Height;

                float margena = wit;
                float margena1 = heig;
                Cautom au = new Cautom();
                Clasedata dt = new Clasedata();

                /*dibuja linea de la pagina 1 */

                float ff = margena;
                float ff1 = margena1;
                float ff2 = margena;
                float ff3 = margena1;
                float ff4 = 12.1f;
                float ff5 = margena1;
                float ff6 = margena;
                /*viewfind del pdf para que pueda poner texto */
                Document documento = new Document(size1, 50, 50, 50, 50);

                // This file name is the same as in Foma1040P4HojacreditodepUS, so the two methods
                // overwrite each other's output.
                pdf_generado = Direcion_Generar_pdf + "1040Hoja.pdf";

                /*guardar el nuevo  pdf con el viewfind */
                PdfWriter writer = PdfWriter.GetInstance(documento, new FileStream(pdf_generado, FileMode.Create));
                // abriendo la documento
                documento.Open();

                //  texto cb el espsacio de pinturga
                PdfContentByte cb = writer.DirectContent;


             
                {
                    
                    // The page is always drawn; no Pajinas entry is checked here.
                    documento.NewPage();
                    
                    PdfImportedPage page = writer.GetImportedPage(reder, 1);
             
                    cb.AddTemplate(page, 0, 0);
                    /*
                     * Helvetica-Bold Courier
                     * */
                    BaseFont fuente = BaseFont.CreateFont("Helvetica-Bold", BaseFont.CP1252, false);
                    // Courier is used only for the student lines on this worksheet; everything
                    // else is Helvetica-Bold.
                    BaseFont fb2 = BaseFont.CreateFont("Courier", BaseFont.CP1250, false);

                    /*prepara la fnte*/
                    cb.SetFontAndSize(fuente, 9);
                    cb.BeginText();
                    // All worksheet entries use size 8; the size 9 set just before is replaced
                    // before any text is written.
                    cb.SetFontAndSize(fuente, 8);

                    /* datos de nomnbre y numero de seguridad social */
                
                    ff1 = 740;
                    ff = 256;
                           
                    // The spouse heading starts with heding[37], not heding[43] as in the 1040
                    // methods, followed by heding[59] and heding[44]. The taxpayer heading uses
                    // heding[24], [23] and [22]. Both start at (256, 740), and no SSN is written.
                    if (conyugeSy)
                    {
                        cb.ShowTextAligned(0, heding[37] + " " + heding[59] + " " + heding[44], ff, ff1, 0f);

                    }
                    else

                    {
                        /*texto casildad de ss */
                        cb.ShowTextAligned(0,heding[24]+" "+ heding[23] + " " + heding[22] , ff, ff1, 0);

                    }

                   

                    ff3 = 709f;
                    ff = 565f;
                    // Each flag marks one of two boxes at x 60. datas[41] equal to "1" marks the
                    // box at 709 and any other value marks the one 7 points lower, so one box is
                    // always marked.
                    if (datas[41] == "1")
                    {
                        cb.ShowTextAligned(0, "X", 60f, ff3, 0f);

                    }
                    else
                    {
                        cb.ShowTextAligned(0, "X", 60f, ff3-7, 0f);

                    }

                    /* casillas del ef datat 1 2 3 */
                    ff1 = 687;



                    // The 687 row holds datas[1] as text at x 400 and datas[2] in the right column
                    // at 565.
                    cb.ShowTextAligned(0,  datas[1], 400, ff1, 0f);
                    cb.ShowTextAligned(2,  datas[2], ff, ff1, 0);

                    ff1 = ff1 - (ff4 * 1.6f);
                    // nj is the 65-point offset between the right column at 565 and the inner
                    // column at 500; entries move between the two by adding or subtracting it.
                    float nj = 65f;
                    ff = ff - nj;
                    cb.ShowTextAligned(2,  datas[3], ff, ff1, 0);

                    ff1 = ff1 - (ff4 * 3.5f);

                    cb.ShowTextAligned(2, datas[4], ff, ff1, 0);

                    
                    ff1 = ff1 - (ff4 * 5f);

                    // datas[43]'s box pair sits 29 points above datas[5]'s row, with the
                    // alternative box 17 points lower.
                    ff3 = ff1;
                    ff3 = ff3 + 29f;

                    if (datas[43] == "1")
                    {
                        cb.ShowTextAligned(0, "X",60, ff3, 0f);
                    }
                    else
                    {
                        cb.ShowTextAligned(0, "X", 60, ff3-17, 0f);
                    }



                    // datas[5] and datas[7] go in the inner column, and datas[6] between them in
                    // the right column, 1.5 pitches apart each.
                    cb.ShowTextAligned(2,  datas[5], ff, ff1, 0);


                    ff1 = ff1 - (ff4 * 1.5f);
                    ff = ff + nj;

                    cb.ShowTextAligned(2,  datas[6], ff, ff1, 0);


                    ff = ff - nj;
                    ff1 = ff1 - (ff4 * 1.5f);
                    cb.ShowTextAligned(2,  datas[7], ff, ff1, 0);

                    ff1 = ff1 - (ff4 * 1.71f);
                    // datas[8] is written as text at the left margin, x 60, on the same row as
                    // datas[9].
                    cb.ShowTextAligned(0, datas[8], 60, ff1, 0f);
                    cb.ShowTextAligned(2, datas[9], ff, ff1, 0);

                    ff1 = ff1 - (ff4 * 1.2f);

                    cb.ShowTextAligned(2, datas[10], ff, ff1, 0);


                    ff = ff + nj;
                    ff1 = ff1 - (ff4 * 3.2f);
                    cb.ShowTextAligned(2,  datas[11], ff, ff1, 0);

                    // datas[45]'s boxes are 6 points above datas[11]'s row, with the alternative 9
                    // points lower.
                    ff3 = ff1;
                    ff3 = ff3 + 6f;

                    // As with the other flags, anything but "1" marks the lower box, so an empty
                    // value still produces a mark.
                    if (datas[45] == "1")
                    {
                        cb.ShowTextAligned(0, "X",60, ff3, 0f);
                    }
                    else
                    {
                        cb.ShowTextAligned(0, "X", 60, ff3-9, 0f);
                    }

                    ff1 = ff1 - (ff4 * 1.5f);
                    cb.ShowTextAligned(2,  datas[12], ff, ff1, 0);


                    ff = ff - nj;



                    ff1 = ff1 - (ff4 * 3.7f);

                    cb.ShowTextAligned(2,  datas[13], ff, ff1, 0);

                    // A gap of 8.21 pitches, about 99.3 points, separates datas[13] from
                    // datas[14].
                    ff1 = ff1 - (ff4 * 8.21f);

                    cb.ShowTextAligned(2,  datas[14], ff, ff1, 0);


                    ff1 = ff1 - (ff4 * 1.6f);

                    cb.ShowTextAligned(2,  datas[15], ff, ff1, 0);



                    ff1 = ff1 - (ff4 * 1.6f);

                    cb.ShowTextAligned(2,  datas[16], ff, ff1, 0);



                    ff1 = ff1 - (ff4 * 2.2f);

                    cb.ShowTextAligned(2,  datas[17], ff, ff1, 0);


                    ff1 = ff1 - (ff4 * 1.3f);

                    cb.ShowTextAligned(2,  datas[18], ff, ff1, 0);

                    ff = ff + nj;

                    ff3 = ff1;
                    ff3 = ff3 - 24f;

                    // datas[47]'s boxes are 24 points below datas[18]'s row, with the alternative
                    // 9 points lower still.
                    if (datas[47] == "1")
                    {
                        cb.ShowTextAligned(0, "X",60, ff3, 0f);
                    }
                    else
                    {
                        cb.ShowTextAligned(0, "X", 60, ff3-9, 0f);
                    }


                    // datas[19] and datas[20] end the page in the right column, 1.8 pitches apart.
                    ff1 = ff1 - (ff4 * 3.4f);



                    cb.ShowTextAligned(2,  datas[19], ff, ff1, 0);



                    ff1 = ff1 - (ff4 * 1.8f);
                    cb.ShowTextAligned(2,  datas[20], ff, ff1, 0);



                    // The text block ends before the white box is painted.
                    cb.EndText();

               


                    // A white 300 by 30 box is painted at (350, 20), blanking that strip along the
                    // bottom of the template before the watermark.
                    ff = 350;
                    ff1 = 20;
                   cb.Rectangle(ff, ff1, 300, 30);
                  cb.SetColorFill(Color.WHITE);
                  cb.Fill();
                   cb.Stroke();

                   cb.SetColorFill(Color.BLACK);
                    // The student lines are drawn in a new text block; when the flag is off, this
                    // block is empty.
                    cb.BeginText();

                    

                    // Worksheets get no VOID or e-file stamp; the student lines are the only mark
                    // that can be added.
                    if (Vercionestudiantyl)
                    {
                        datasalidasyactivado = true;
                        cb.SetFontAndSize(fb2, 17);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", margena - 420, margena1 - 52, 90);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", margena - 220, margena1 - 52, 90);


                        
                    }


                    cb.EndText();



                }



                /* agrandodno la paguna con nuevo text en vivo y forma creada */
                documento.Close();
                // The worksheet is written when the document closes, and true is returned only
                // after that.
                return true;


            }
            catch (System.Exception e)
            {

                // Failures are logged exactly as in the 1040 methods, through au.trampa with code
                // 1, and give false.
                Cautom au = new Cautom();
                au.trampa(1, e.Message + ".errror  creando d1");
                return false;
            }
        }




        /// <summary>
        /// Fills two worksheet pages from a single resource into 1040Hoja.pdf: a heading with name
        /// and SSN, datas[1] to datas[10] on page one, and datas[11], [14], [15] and [16] on page
        /// two, all drawn as given. The heding indexes read here differ from those in the other
        /// methods. Returns true after closing, false after any exception.
        /// </summary>
        public bool Foma1040P4HojacreditodepUS(string[] datas, string[] heding, int porciento, bool conyugeSy, bool lang)
        {

            try
            {

                System.Reflection.Assembly my_assembly = System.Reflection.Assembly.GetExecutingAssembly();

                // A single resource is used whatever the arguments, and both of its pages are
                // always drawn.
                string nf = "GarveMex.hojafedus.pdf";

                PdfReader reder = new PdfReader(my_assembly.GetManifestResourceStream(nf));
                int pagina = reder.NumberOfPages;
                Rectangle size1 = reder.GetPageSize(1);

                float wit = size1.Width;
                float heig = size1.Height;

                float margena = wit;
                float margena1 = heig;
                Cautom au = new Cautom();
                Clasedata dt = new Clasedata();

                /*dibuja linea de la pagina 1 */

                float ff = margena;
                float ff1 = margena1;
                float ff2 = margena;
                float ff3 = margena1;
                float ff4 = 12.1f;
                float ff5 = margena1;
                float ff6 = margena;
                /*viewfind del pdf para que pueda poner texto */
                Document documento = new Document(size1, 50, 50, 50, 50);

                // This method shares its output name with Foma1040P4Hojacreditodep, so the two
                // overwrite each other's file.
                pdf_generado = Direcion_Generar_pdf + "1040Hoja.pdf";

                /*guardar el nuevo  pdf con el viewfind */
                PdfWriter writer = PdfWriter.GetInstance(documento, new FileStream(pdf_generado, FileMode.Create));
                // abriendo la documento
                documento.Open();

                //  texto cb el espsacio de pinturga
                PdfContentByte cb = writer.DirectContent;


                //pagina 1
                {
                    // nueva pagina paifgina 1
                    documento.NewPage();
                    //agregando la pagian 1 del pdf de el form formulario
                    PdfImportedPage page = writer.GetImportedPage(reder, 1);
                    //metiendo el form en la paguna 1 del viewfind
                    cb.AddTemplate(page, 0, 0);
                    /*
                     * Helvetica-Bold Courier
                     * */
                    BaseFont fuente = BaseFont.CreateFont("Helvetica-Bold", BaseFont.CP1252, false);
                    // Courier is used only for the student lines on these pages.
                    BaseFont fb2 = BaseFont.CreateFont("Courier", BaseFont.CP1250, false);

                    /*prepara la fnte*/
                    cb.SetFontAndSize(fuente, 8);
                    cb.BeginText();

                    /* datos de nomnbre y numero de seguridad social */
                    float nj = 78f;
                    // ff still holds the page width at this point, so the name goes 325 points and
                    // the SSN 117 points in from the right edge, on y 700.
                    ff1 = 700;
                    
                     

                    // The spouse heading uses heding[20], [19] and [18] with the SSN from
                    // heding[9]; otherwise heding[28], [27] and [26] with heding[13].
                    if (conyugeSy)
                    {
                        cb.ShowTextAligned(0, heding[20] + " " + heding[19] + " " + heding[18], ff - 325f, ff1, 0f);
                        cb.ShowTextAligned(0, heding[9], ff - 117f, ff1, 0f);

                    }
                    else

                    {
                        /*texto casildad de ss */
                        cb.ShowTextAligned(0, heding[28] + " " + heding[27] + " " + heding[26], ff - 325f, ff1, 0);
                        cb.ShowTextAligned(0, heding[13], ff - 117f, ff1, 0);

                    }



                    //12a
                    ff = 225f;
                    ff1 = 525f;
                    // The 525 row holds datas[1] as text at x 225 and datas[3] in the column at
                    // 465.
                    cb.ShowTextAligned(0, datas[1], ff, ff1, 0f);
                    ff = ff + 240f;
                    cb.ShowTextAligned(2, datas[3], ff, ff1, 0);


                    //12c
                    ff1 = ff1 - (ff4 * 2.83f);
                    // 34.24 points lower, datas[2] goes at x 265 and datas[4] at 465.
                    ff = 235;
                    cb.ShowTextAligned(0, datas[2], ff+30f, ff1, 0);
                    ff = ff + 230;
                    cb.ShowTextAligned(2, datas[4], ff, ff1, 0);

                    // datas[5] moves to the outer column at 543, which is 465 + 78.
                    ff = ff + nj;
                    ff1 = ff1 - (ff4 * 5f);
                    // The assignment inside the call raises ff1 by 20 permanently, so every row
                    // below is 20 points higher than the pitch arithmetic alone gives. datas[5]
                    // lands at 450.26 and datas[6] at 413.96.
                    cb.ShowTextAligned(2, datas[5], ff, ff1 = ff1 + 20, 0);

                    ff = ff - nj;
                    ff1 = ff1 - (ff4 * 3f);

                    cb.ShowTextAligned(2, datas[6], ff, ff1, 0);


                    ff1 = ff1 - (ff4 * 3f);
                    cb.ShowTextAligned(2, datas[7], ff, ff1, 0);

                    // datas[7] and datas[8] follow at 377.66 and 305.06 in the inner column, then
                    // datas[9] at 220.36 and datas[10] at 123.56 in the outer column.
                    ff1 = ff1 - (ff4 * 6f);
                    cb.ShowTextAligned(2, datas[8], ff, ff1, 0);



                    ff = ff + nj;
                    ff1 = ff1 - (ff4 * 7f);

                    cb.ShowTextAligned(2, datas[9], ff, ff1, 0);

                    ff1 = ff1 - (ff4 * 8f);


                    // datas[10] is the last entry on page one; page two starts again from fixed
                    // coordinates.
                    cb.ShowTextAligned(2, datas[10], ff, ff1, 0);


                    // Student mode here writes inside the page's open text block, and that block
                    // is closed afterwards.
                    if (Vercionestudiantyl)
                    {
                        datasalidasyactivado = true;
                        cb.SetFontAndSize(fb2, 17);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", margena - 420, margena1 - 52, 90);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", margena - 220, margena1 - 52, 90);
                    }



                    cb.EndText();

                }



                //pagina 2
                {
                    // nueva pagina paifgina 2
                    documento.NewPage();
                    //agregando la pagian 2 del pdf de el form formulario
                    PdfImportedPage page = writer.GetImportedPage(reder, 2);
                    //metiendo el form en la paguna 2 del viewfind
                    cb.AddTemplate(page, 0, 0);
                    /*
                     * Helvetica-Bold Courier
                     * */
                    BaseFont fuente = BaseFont.CreateFont("Helvetica-Bold", BaseFont.CP1252, false);
                    BaseFont fb2 = BaseFont.CreateFont("Courier", BaseFont.CP1250, false);

                    /*prepara la fnte*/
                    cb.SetFontAndSize(fuente, 8);
                    // Page two's text also goes in a single block, closed after the optional
                    // student lines.
                    cb.BeginText();
               


                    // Page two uses fixed steps from y 670 at x 545: datas[11] at 670, datas[14]
                    // at 470 and 230 points further left, datas[15] at 370 and datas[16] at 300.
                    ff1 = 670;

                    ff = 545f;
                    cb.ShowTextAligned(2, datas[11], ff, ff1, 0);
                    ff1 = ff1 - 200;
                    cb.ShowTextAligned(2, datas[14], ff - 230, ff1, 0);
                    ff1 = ff1 - 100;
                    cb.ShowTextAligned(2, datas[15], ff, ff1, 0);
                    ff1 = ff1 - 70;
                    cb.ShowTextAligned(2, datas[16], ff, ff1, 0);
                    // The student lines repeat on page two with the same anchors as page one.
                    if (Vercionestudiantyl)
                    {
                        datasalidasyactivado = true;
                        cb.SetFontAndSize(fb2, 17);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", margena - 420, margena1 - 52, 90);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", margena - 220, margena1 - 52, 90);
                    }



                    cb.EndText();

                }

                // Closing writes both pages; the file contains nothing unless this line is
                // reached.
                documento.Close();
                return true;


            }
            catch (System.Exception e)
            {
                // Any failure, including a missing resource or an output path that cannot be
                // created, is logged through au.trampa with code 1 and gives false.
                Cautom au = new Cautom();
                au.trampa(1, e.Message + ".errror  creando d1");
                return false;
            }
        }

    }
}
