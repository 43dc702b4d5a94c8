/*
 * Fills embedded PDF form templates with caller-supplied strings and writes the result to a file.
 * caudalrelic uses one template and writes CaudalCorta.pdf; caudalrelicLarga uses another and
 * writes Caudala.pdf. Each method reads its template from the assembly's manifest resources,
 * imports chosen template pages as page backgrounds through a PdfWriter, and draws text at fixed
 * point coordinates on the writer's direct content, with the bool array choosing which sections
 * are produced. Callers set Direcion_Generar_pdf, and optionally Vercionestudiantyl or
 * datasalidasyactivado, before the call, then read pdf_generado for the written path. Any
 * exception goes to Cautom.trampa, and the method returns false.
 */
using System;
using System.Windows.Forms;
using System.IO;
using TributaLib;
using iTextSharp.text;
using iTextSharp.text.pdf;
using automlib;
using System.Reflection;


namespace GarveMex
{
    /// <summary>
    /// Holds the settings read by the two PDF builders and the values they leave behind. An
    /// instance keeps its field values between calls, so a flag turned on by one call is still on
    /// for the next call on the same object.
    /// </summary>
    public class ClassCaudal
    {
        /// <summary>
        /// Backing field for datasalidasyactivado. The builders set it to true whenever they draw
        /// the student watermark and never set it back to false. After one student-mode call, later
        /// calls on the same instance skip the branches guarded by a false value.
        /// </summary>
        bool valbool = false;
        /// <summary>
        /// Backing field for Vercionestudiantyl. Every section of both builders reads it, after its
        /// page content, to decide whether that page gets the rotated watermark lines.
        /// </summary>
        bool valff = false;
        /// <summary>
        /// Raw confirmation number. It is stored as given, and the Eileconfirmacionnum getter adds
        /// the label in front when read.
        /// </summary>
        string valbool81;
        /// <summary>
        /// Raw submission date. It is stored as given, and the Eileconfecha getter wraps it in
        /// fixed label text when read.
        /// </summary>
        string valbool82;
        string servr = "";
        string clien= "";
        /// <summary>
        /// Backing field for pdf_generado. Each builder overwrites it with the full output path
        /// before creating the file, so it holds that path even if the call later fails and returns
        /// false.
        /// </summary>
        string pdfgenerado;
        /// <summary>
        /// Prefix placed directly in front of the output file name with no separator added. It must
        /// already end with a directory separator: "out\\" gives "out\\CaudalCorta.pdf", while
        /// "out" gives "outCaudalCorta.pdf". With the empty default, FileStream resolves the bare
        /// file name against the process's current directory.
        /// </summary>
        string direciongenerarpdf="";
        bool valbool85 = false;
        /// <summary>
        /// Its SetupyConfig value is passed to Cautom.BinRecordLectorI by both builders to fetch
        /// the record printed in the lower part of the first form page. One instance is created per
        /// ClassCaudal object and shared by both methods.
        /// </summary>
        automlib.Clasedata dt = new automlib.Clasedata();

        /// <summary>
        /// Leaves every field at its initializer. The output prefix is therefore empty and both
        /// flags are false until the caller sets them.
        /// </summary>
        public ClassCaudal()
        {


        }
        public string Servidor
        {
            get { return servr; }
            set { servr = value; }
        }

        /// <summary>
        /// The caller may preset this before a build. While it is false, caudalrelic's second
        /// section stamps a large VOID on each of its pages. Student mode turns it on as a side
        /// effect.
        /// </summary>
        public bool datasalidasyactivado
        {
            get { return valbool; }
            set { valbool = value; }
        }

        /// <summary>
        /// When true, every page produced by either builder gets two vertical watermark lines, and
        /// the build also sets datasalidasyactivado to true.
        /// </summary>
        public bool Vercionestudiantyl
        {
            get { return valff; }
            set { valff = value; }
        }


        public string Eileconfirmacionnum
        {
            // Concatenation treats the null field as empty text, so reading this before any value
            // is set returns only the label and its trailing space.
            get { return "NUMERO DE CONFIRMACION "+valbool81; }
            set { valbool81 = value; }
        }
        public string Eileconfecha
        {
            // If no date was set, the null field becomes empty text, and the result is the two
            // fixed fragments joined directly: "submission date: FIRMADA ELECTRONICAMENTE".
            get { return "submission date:" + valbool82+" FIRMADA ELECTRONICAMENTE"; }
            set { valbool82 = value; }
        }

        public string Clientid
        {
            get { return clien; }
            set { clien = value; }
        }

        public string pdf_generado
        {
            // Written by each builder at the start of a call, so after a call it names the file
            // that call tried to write.
            get { return pdfgenerado; }
            set { pdfgenerado = value; }
        }

        public string Direcion_Generar_pdf
        {
            get { return direciongenerarpdf; }
            set { direciongenerarpdf = value; }
        }


        public bool SucsefulEile2008
        {
            get { return valbool85; }
            set { valbool85 = value; }
        }

        /// <summary>
        /// Builds the short form. datas supplies header fields: indices 1 to 25 and 41 to 50 are
        /// read, so it needs at least 51 elements, and elements 5 and 13 are rewritten in place.
        /// datas2 and datas3 are flat lists with five strings per table row. id[1], id[2] and id[3]
        /// switch on the first page, the datas2 table pages and the datas3 table pages; id[0] is
        /// never read. The method returns true after the document is closed and false after any
        /// exception.
        /// </summary>
        public bool caudalrelic(string[] datas, string[] datas2, string[] datas3, bool[] id)
        {
            // Everything from opening the resource to closing the document is inside this block. A
            // wrong resource name, an index past the end of an array, a null string that gets
            // Replace called on it, or a file-system error all end in the catch below.
            try
            {
                Assembly ASEMBLE = Assembly.GetExecutingAssembly();
                int pagina_selecionada = 1;

                string nombre_archivo = "GarveMex.caudalpdf.SC20280020A.pdf";
                // GetManifestResourceStream looks the template up by its full manifest name, which
                // is the default namespace plus the folder path and the file name. It returns null
                // when no resource has that name, and the reader cannot then be built, so the call
                // ends in the catch.
                Stream cde = ASEMBLE.GetManifestResourceStream(nombre_archivo);
                PdfReader reader = new PdfReader(cde);

                int numberOfPages = reader.NumberOfPages;
                // The size of the first template page becomes the size of every output page,
                // including pages backed by template pages 2 and 3, because the Document is
                // created once with this rectangle. width and height are also the starting
                // coordinates each section resets to.
                iTextSharp.text.Rectangle pageSize = reader.GetPageSize(pagina_selecionada);

                #region
                float width = pageSize.Width;
                float height = pageSize.Height;
                Cautom utilidades = new Cautom();
                
                float Posi_x = width;
                float Posi_y = height;
                float Posi_x2 = width;
                float Posi_y2 = height;
                // Base vertical step in points, used with multipliers: 2.4 gives a 29.04-point
                // line gap, and 1.2 gives the 14.52-point table row pitch.
                float espacios_y = 12.1f;
                float esapocios_x = height;
                float espacios_x2 = width;
                int lug = 0;
                // Horizontal distance between neighbouring digit boxes. Sections adjust it (for
                // example 18.2 minus 0.88 gives 17.32) so the characters land in the boxes printed
                // on each template page.
                float espacio = 18.2f;
                
                #endregion
                #region
                
                // FileMode.Create below replaces any existing file with this name, so repeated
                // calls with the same prefix overwrite the previous output.
                this.pdf_generado = Direcion_Generar_pdf+"CaudalCorta.pdf";
                
                // The 50-point margins do not affect placement: all content goes through the
                // writer's direct content with absolute coordinates.
                Document document = new Document(pageSize, 50, 50, 50, 50);

                PdfWriter writer = PdfWriter.GetInstance(document, new FileStream(pdf_generado, FileMode.Create));
                document.Open(); 
                // Direct content uses PDF user space: points, with the origin at the bottom-left
                // corner of the page and y growing upward. That is why every section starts at
                // height and subtracts to move down the page.
                PdfContentByte cb = writer.DirectContent;


                // Both are standard Type 1 fonts and are not embedded (the false argument).
                // Helvetica-Bold is used for all field text, and Courier only for the student
                // watermark.
                BaseFont bf_helvetica_bold = BaseFont.CreateFont("Helvetica-Bold", BaseFont.CP1252, false);
                BaseFont bftimes_fixedb = BaseFont.CreateFont("Courier", BaseFont.CP1250, false);
                #endregion
                #region
                
            

                // The values are replaced inside each table section. Entries 0 to 3 then act as
                // horizontal offsets between the five columns of a row.
                float[] columnWidths = new float[] { 170, 80, 145, 67, 67, 67, 67, 67, 67 };
                // Passed as the rotation angle (0 degrees) by the first-page drawing. The table
                // sections set it to 28 and use it as the x of the first column, and it keeps that
                // value for the rest of the call.
                float sspacios = 0.0f;


                #endregion
                
                // First form page. It draws header fields, two digit-box rows, yes/no check marks
                // and the configuration record onto template page 1.
                if (id[1] == true)
                {
                    #region
                    
                    // Resets the layout variables so this section does not depend on their earlier
                    // values.
                    Posi_x = width;
                    Posi_y = height;
                    espacios_y = 12.1f;
                    esapocios_x = 0;
                    espacios_x2 = 0;
                    espacio = 18.2f;
                    #endregion
                    #region
                    
                    // Starts a new output page and lays template page 1 at the origin at full
                    // size. Everything drawn afterwards in this section appears on top of the
                    // form.
                    document.NewPage();
                    PdfImportedPage page = writer.GetImportedPage(reader, pagina_selecionada);
                    cb.AddTemplate(page, 0, 0);
                    #endregion
                
                    // The first text line sits 94 points below the top edge. Later lines in this
                    // section are placed relative to it, except for the fixed-position marks.
                    Posi_y  -= 94;
                    
                    Posi_x = 31;
                    
                    // Opens the text block that stays open until EndText at the end of this
                    // section. The watermark lines in this section are drawn inside it too, which
                    // is why that branch has no BeginText of its own.
                    cb.BeginText();
                    cb.SetFontAndSize(bf_helvetica_bold, 9);
                    
                    // Alignment 0 is left-aligned, so datas[1] starts at x 31. The final argument
                    // is the rotation, 0 here.
                    cb.ShowTextAligned(0, datas[1], Posi_x, Posi_y, sspacios);
                    
                    
                    // Moves down 12.1 × 2.4 = 29.04 points. The next line joins datas[2], datas[3]
                    // and datas[4] with single spaces.
                    Posi_y-= espacios_y*2.4f;
                    cb.ShowTextAligned(0, datas[2] + " " + datas[3] + " " + datas[4], Posi_x, Posi_y, sspacios);
                    #region
                    // The digit boxes for datas[5] start at x 283 on the same baseline as the name
                    // line just drawn.
                    espacios_x2 = 283;


                    esapocios_x = Posi_y;
                    lug =5;
                    // Strips backslash, slash, hyphen, period and comma. The result is stored back
                    // into the caller's array element, so the caller sees the stripped value:
                    // "12-34/567" becomes "1234567". Later sections strip this element again,
                    // which leaves it unchanged. A null element throws here and the call returns
                    // false.
                    datas[lug] = datas[lug].Replace("\\", "");
                    datas[lug] = datas[lug].Replace("/", "");
                    datas[lug] = datas[lug].Replace("-", "");
                    datas[lug] = datas[lug].Replace(".", "");
                    datas[lug] = datas[lug].Replace(",", "");
                    cb.SetFontAndSize(bf_helvetica_bold, 10);
                    // The nine boxes are filled from the right. Box 1 gets the ninth-from-last
                    // character, and the last box gets the final character. For "1234567" (length
                    // 7), boxes 1 and 2 stay blank, '1' lands at x 319.4 and '7' at x 428.6.
                    // Characters before the last nine are not drawn.
                    if (datas[lug].Length > 8)
                    {
                        cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 9, 1), espacios_x2, esapocios_x, sspacios);
                    }
                    // x advances by the full spacing whether or not a character was drawn. Each
                    // box therefore keeps a fixed position, and a short value stays right-aligned
                    // against the last box.
                    espacios_x2+=espacio;
                    if (datas[lug].Length > 7)
                    {
                        cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 8, 1), espacios_x2, esapocios_x, sspacios);
                    }
                    espacios_x2 += espacio;
                    if (datas[lug].Length > 6)
                    {
                        cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 7, 1), espacios_x2, esapocios_x, sspacios);
                    }
                    espacios_x2 += espacio;
                    if (datas[lug].Length > 5)
                    {
                        cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 6, 1), espacios_x2, esapocios_x, sspacios);
                    }
                    espacios_x2 += espacio;
                    if (datas[lug].Length > 4)
                    {
                        cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 5, 1), espacios_x2, esapocios_x, sspacios);
                    }
                    espacios_x2 += espacio;
                    if (datas[lug].Length > 3)
                    {
                        cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 4, 1), espacios_x2, esapocios_x, sspacios);
                    }
                    espacios_x2 += espacio;
                    if (datas[lug].Length > 2)
                    {
                        cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 3, 1), espacios_x2, esapocios_x, sspacios);
                    }
                    espacios_x2 += espacio;
                    if (datas[lug].Length > 1)
                    {
                        cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 2, 1), espacios_x2, esapocios_x, sspacios);
                    }
                    espacios_x2 += espacio;
                    // An empty string fails every guard, so no box is drawn, but the call goes on
                    // without error.
                    if (datas[lug].Length != 0)
                    {
                        cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 1, 1), espacios_x2, esapocios_x, sspacios);
                    }
                    #endregion
                    // Lines datas[25] + datas[6] and datas[7] to datas[11] are each 29.04 points
                    // apart in 8-point type. The step before datas[12] is 2.3 × 12.1 = 27.83
                    // points.
                    cb.SetFontAndSize(bf_helvetica_bold, 8);
                    Posi_y-= espacios_y*2.4f;
                    cb.ShowTextAligned(0, datas[25] + " " + datas[6], Posi_x, Posi_y, sspacios);
                    Posi_y -= espacios_y * 2.4f;
                    cb.ShowTextAligned(0, datas[7], Posi_x, Posi_y, sspacios);
                    Posi_y -= espacios_y * 2.4f;
                    cb.ShowTextAligned(0, datas[8], Posi_x, Posi_y, sspacios);
                    Posi_y -= espacios_y * 2.4f;
                    cb.ShowTextAligned(0, datas[9], Posi_x, Posi_y, sspacios);
                    Posi_y -= espacios_y * 2.4f;
                    cb.ShowTextAligned(0, datas[10], Posi_x, Posi_y, sspacios);
                    Posi_y -= espacios_y * 2.4f;
                    cb.ShowTextAligned(0, datas[11], Posi_x, Posi_y, sspacios);
                    Posi_y -= espacios_y * 2.3f;
                    cb.ShowTextAligned(0, datas[12], Posi_x, Posi_y, sspacios);
                    #region
                   
                    // Second digit-box row, for datas[13], drawn on the baseline of the datas[12]
                    // line. It uses the same nine-box, right-filled layout starting at x 283.
                    espacios_x2 = 283;
                 
                    esapocios_x = Posi_y;
                    lug = 13;
                    datas[lug] = datas[lug].Replace("\\", "");
                    datas[lug] = datas[lug].Replace("/", "");
                    datas[lug] = datas[lug].Replace("-", "");
                    datas[lug] = datas[lug].Replace(".", "");
                    datas[lug] = datas[lug].Replace(",", "");
                    cb.SetFontAndSize(bf_helvetica_bold, 10);
                    if (datas[lug].Length > 8)
                    {
                        cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 9, 1), espacios_x2, esapocios_x, sspacios);
                    }
                    espacios_x2 += espacio;
                    if (datas[lug].Length > 7)
                    {
                        cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 8, 1), espacios_x2, esapocios_x, sspacios);
                    }
                    espacios_x2 += espacio;
                    if (datas[lug].Length > 6)
                    {
                        cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 7, 1), espacios_x2, esapocios_x, sspacios);
                    }
                    espacios_x2 += espacio;
                    if (datas[lug].Length > 5)
                    {
                        cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 6, 1), espacios_x2, esapocios_x, sspacios);
                    }
                    // The gap before box 5 is 18.2 − 3 = 15.2, so boxes 5 to 9 sit 3 points left
                    // of an even grid. The boxes fall at 283, 301.2, 319.4, 337.6, 352.8, 371,
                    // 389.2, 407.4 and 425.6.
                    espacios_x2 += espacio-3;
                    if (datas[lug].Length > 4)
                    {
                        cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 5, 1), espacios_x2, esapocios_x, sspacios);
                    }
                    espacios_x2 += espacio;
                    if (datas[lug].Length > 3)
                    {
                        cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 4, 1), espacios_x2, esapocios_x, sspacios);
                    }
                    espacios_x2 += espacio;
                    if (datas[lug].Length > 2)
                    {
                        cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 3, 1), espacios_x2, esapocios_x, sspacios);
                    }
                    espacios_x2 += espacio;
                    if (datas[lug].Length > 1)
                    {
                        cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 2, 1), espacios_x2, esapocios_x, sspacios);
                    }
                    espacios_x2 += espacio;
                    if (datas[lug].Length != 0)
                    {
                        cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 1, 1), espacios_x2, esapocios_x, sspacios);
                    }
                    #endregion
                    // In 7-point type, datas[14] goes 12.1 points lower at x 61. datas[24] goes
                    // 8.47 points below that at x 31. datas[15] and datas[16] share that baseline
                    // at x 271 and 351 in 8-point type.
                    cb.SetFontAndSize(bf_helvetica_bold, 7);
                    Posi_y -= espacios_y * 1.0f;
                    cb.ShowTextAligned(0, datas[14], Posi_x+30, Posi_y, sspacios);
                    Posi_y -= espacios_y * 0.7f;
                    cb.ShowTextAligned(0, datas[24], Posi_x, Posi_y, sspacios);
                    cb.SetFontAndSize(bf_helvetica_bold, 8);
                    cb.ShowTextAligned(0, datas[15], Posi_x + 240, Posi_y, sspacios);
                    cb.ShowTextAligned(0, datas[16], Posi_x + 320, Posi_y, sspacios);
                    Posi_y -= espacios_y *1.9f;
                    // When datas[50] is "1", an X is drawn at the fixed point (478, 687.5),
                    // independent of the running y position.
                    if (datas[50] == "1")
                    {
                        float LY1 = 687.5f;
                        

                        float LX1 = 478;
                        cb.ShowTextAligned(0, "X", LX1, LY1, sspacios);
                    }
                    
                    // Yes/no columns at x 543 and 568. For each of datas[41] to datas[46], "1"
                    // puts the X in the first column, and any other value, including null, puts it
                    // in the second. Exactly one mark is drawn per row.
                    float LX3 = Posi_x + 512;
                    float LX4 = Posi_x + 537;
                    if (datas[41] == "1")
                    {
                        cb.ShowTextAligned(0, "X", LX3, Posi_y, sspacios);
                    }
                    else
                    {
                        cb.ShowTextAligned(0, "X", LX4, Posi_y, sspacios);
                    }
                    Posi_y -= espacios_y * 1.7f;
                    // Gaps between check rows are multiples of 12.1: 1.7 gives 20.57 points and
                    // 3.4 gives 41.14 points.
                    if (datas[42] == "1")
                    {
                        cb.ShowTextAligned(0, "X", LX3, Posi_y, sspacios);
                    }
                    else
                    {
                        cb.ShowTextAligned(0, "X", LX4, Posi_y, sspacios);
                    }
                    Posi_y -= espacios_y * 3.4f;
                    if (datas[43] == "1")
                    {
                        cb.ShowTextAligned(0, "X", LX3, Posi_y, sspacios);
                    }
                    else
                    {
                        cb.ShowTextAligned(0, "X", LX4, Posi_y, sspacios);
                    }
                    Posi_y -= espacios_y * 1.7f;
                    if (datas[44] == "1")
                    {
                        cb.ShowTextAligned(0, "X", LX3, Posi_y, sspacios);
                    }
                    else
                    {
                        cb.ShowTextAligned(0, "X", LX4, Posi_y, sspacios);
                    }
                    // datas[17] and datas[18] go 12 points below the datas[44] check row, at x 74
                    // and 261.
                    cb.ShowTextAligned(0, datas[17], Posi_x + 43, Posi_y - 12, sspacios);
                    cb.ShowTextAligned(0, datas[18], Posi_x + 230, Posi_y - 12, sspacios);
                    // The next check rows follow 33.88 points lower (2.8 × 12.1) and then 25.41
                    // points lower (2.1 × 12.1).
                    Posi_y -= espacios_y * 2.8f;
                    if (datas[45] == "1")
                    {
                        cb.ShowTextAligned(0, "X", LX3, Posi_y, sspacios);
                    }
                    else
                    {
                        cb.ShowTextAligned(0, "X", LX4, Posi_y, sspacios);
                    }
                    Posi_y -= espacios_y * 2.1f;
                    if (datas[46] == "1")
                    {
                        cb.ShowTextAligned(0, "X", LX3, Posi_y, sspacios);
                    }
                    else
                    {
                        cb.ShowTextAligned(0, "X", LX4, Posi_y, sspacios);
                    }
                    // datas[19] goes 12 points below the datas[46] row, at x 311.
                    cb.ShowTextAligned(0, datas[19], Posi_x + 280, Posi_y - 12, sspacios);
                    Posi_y -= espacios_y * 2.7f;
                    // The datas[47], datas[48] and datas[49] marks are independent, so none, one
                    // or several X marks may appear, at x 265, 365 and 465 on a row 32.67 points
                    // lower.
                    if (datas[47] == "1")
                    {
                        cb.ShowTextAligned(0, "X", Posi_x + 234, Posi_y, sspacios);
                    }
                    if (datas[48] == "1")
                    {
                        cb.ShowTextAligned(0, "X", Posi_x + 334, Posi_y, sspacios);
                    }
                    if (datas[49] == "1")
                    {
                        cb.ShowTextAligned(0, "X", Posi_x + 434, Posi_y, sspacios);
                    }
                    // datas[20] and datas[21] go 18 points under the three marks, at x 246 and
                    // 413.
                    cb.ShowTextAligned(0, datas[20], Posi_x + 215, Posi_y - 18, sspacios);
                    cb.ShowTextAligned(0, datas[21], Posi_x + 382, Posi_y - 18, sspacios);
                    // After a 42.35-point drop, datas[22] and datas[23] are drawn 9 points apart
                    // at x 36 in 9-point type.
                    Posi_y -= espacios_y * 3.5f;
                    cb.SetFontAndSize(bf_helvetica_bold, 9);
                    cb.ShowTextAligned(0, datas[22], Posi_x+5, Posi_y, sspacios);
                    cb.ShowTextAligned(0, datas[23], Posi_x+5, Posi_y - 9, sspacios);

                    // Fallback record of 22 two-space strings, used when no stored record is
                    // returned. 22 entries cover the highest index read below, 21. Stripping
                    // leaves "  " unchanged, so only the last two boxes of each digit row receive
                    // a space.
                    string[] datas_generales = new string[22];
                    for (int nik = 0; nik < datas_generales.Length; nik++)
                    {
                        datas_generales[nik] = "  ";
                    }
                    string[] data_gn = new string[20];
                    // Loads the record from the configuration setting and replaces the array
                    // declared above. A returned array with fewer than 22 elements, or a null
                    // element in positions 12 or 8, raises an exception, and the call returns
                    // false.
                    data_gn = utilidades.BinRecordLectorI(dt.SetupyConfig, "");
                    // This block is placed at an absolute height of 71 points above the bottom
                    // edge, not relative to the lines above.
                    Posi_y = 71;
                    if (data_gn == null)
                    {
                        data_gn = datas_generales;
                    }
                    // Seven boxes for data_gn[12] start at x 221 with spacing 18.2 − 7 = 11.2, so
                    // they end at 221 + 6 × 11.2 = 288.2. They use the 9-point size set for
                    // datas[22].
                    Posi_x = 221;
                    espacio-=7f;
                    esapocios_x = Posi_y;
                    lug = 12;
                    data_gn[lug] = data_gn[lug].Replace("\\", "");
                    data_gn[lug] = data_gn[lug].Replace("/", "");
                    data_gn[lug] = data_gn[lug].Replace("-", "");
                    data_gn[lug] = data_gn[lug].Replace(".", "");
                    data_gn[lug] = data_gn[lug].Replace(",", "");
                    if (data_gn[lug].Length > 6)
                    {
                        cb.ShowTextAligned(0, data_gn[12].Substring(data_gn[lug].Length -7, 1), Posi_x, Posi_y, sspacios);
                    }
                    Posi_x += espacio;
                    if (data_gn[lug].Length > 5)
                    {
                        cb.ShowTextAligned(0, data_gn[lug].Substring(data_gn[lug].Length - 6, 1), Posi_x, Posi_y, sspacios);
                    }
                    Posi_x += espacio;
                    if (data_gn[lug].Length > 4)
                    {
                        cb.ShowTextAligned(0, data_gn[lug].Substring(data_gn[lug].Length - 5, 1), Posi_x, Posi_y, sspacios);
                    }
                    Posi_x += espacio;
                    if (data_gn[lug].Length > 3)
                    {
                        cb.ShowTextAligned(0, data_gn[lug].Substring(data_gn[lug].Length - 4, 1), Posi_x, Posi_y, sspacios);
                    }
                    Posi_x += espacio;
                    if (data_gn[lug].Length > 2)
                    {
                        cb.ShowTextAligned(0, data_gn[lug].Substring(data_gn[lug].Length - 3, 1), Posi_x, Posi_y, sspacios);
                    }
                    Posi_x += espacio;
                    if (data_gn[lug].Length > 1)
                    {
                        cb.ShowTextAligned(0, data_gn[lug].Substring(data_gn[lug].Length - 2, 1), Posi_x, Posi_y, sspacios);
                    }
                    Posi_x += espacio;
                    if (data_gn[lug].Length != 0)
                    {
                        cb.ShowTextAligned(0, data_gn[lug].Substring(data_gn[lug].Length - 1, 1), Posi_x, Posi_y, sspacios);
                    }
                    // x moves to 288.2 + 130 = 418.2, where "XX" is drawn when data_gn[16] is "1".
                    Posi_x += 130;
                    if (data_gn[16] == "1")
                    {
                        cb.ShowTextAligned(0, "XX", Posi_x, Posi_y, sspacios);
                    }
                    // After another 50 points (x 468.2), the spacing grows to 11.2 + 1.7 = 12.9.
                    // The nine boxes for data_gn[8] then run from 468.2 to 571.4, filled from the
                    // right like the rows above.
                    Posi_x +=50;
                    
                    espacio +=1.7f;
                    esapocios_x = Posi_y;
                    lug = 8;
                    data_gn[lug] = data_gn[lug].Replace("\\", "");
                    data_gn[lug] = data_gn[lug].Replace("/", "");
                    data_gn[lug] = data_gn[lug].Replace("-", "");
                    data_gn[lug] = data_gn[lug].Replace(".", "");
                    data_gn[lug] = data_gn[lug].Replace(",", "");
                    if (data_gn[lug].Length > 8)
                    {
                        cb.ShowTextAligned(0, data_gn[lug].Substring(data_gn[lug].Length - 9, 1), Posi_x, Posi_y, sspacios);
                    }
                    Posi_x += espacio;
                    if (data_gn[lug].Length > 7)
                    {
                        cb.ShowTextAligned(0, data_gn[lug].Substring(data_gn[lug].Length - 8, 1), Posi_x, Posi_y, sspacios);
                    }
                    Posi_x += espacio;
                    if (data_gn[lug].Length > 6)
                    {
                        cb.ShowTextAligned(0, data_gn[lug].Substring(data_gn[lug].Length - 7, 1), Posi_x, Posi_y, sspacios);
                    }
                    Posi_x += espacio;
                    if (data_gn[lug].Length > 5)
                    {
                        cb.ShowTextAligned(0, data_gn[lug].Substring(data_gn[lug].Length - 6, 1), Posi_x, Posi_y, sspacios);
                    }
                    Posi_x += espacio;
                    if (data_gn[lug].Length > 4)
                    {
                        cb.ShowTextAligned(0, data_gn[lug].Substring(data_gn[lug].Length - 5, 1), Posi_x, Posi_y, sspacios);
                    }
                    Posi_x += espacio;
                    if (data_gn[lug].Length > 3)
                    {
                        cb.ShowTextAligned(0, data_gn[lug].Substring(data_gn[lug].Length - 4, 1), Posi_x, Posi_y, sspacios);
                    }
                    Posi_x += espacio;
                    if (data_gn[lug].Length > 2)
                    {
                        cb.ShowTextAligned(0, data_gn[lug].Substring(data_gn[lug].Length - 3, 1), Posi_x, Posi_y, sspacios);
                    }
                    Posi_x += espacio;
                    if (data_gn[lug].Length > 1)
                    {
                        cb.ShowTextAligned(0, data_gn[lug].Substring(data_gn[lug].Length - 2, 1), Posi_x, Posi_y, sspacios);
                    }
                    Posi_x += espacio;
                    if (data_gn[lug].Length != 0)
                    {
                        cb.ShowTextAligned(0, data_gn[lug].Substring(data_gn[lug].Length - 1, 1), Posi_x, Posi_y, sspacios);
                    }
                    // The next line is 26.62 points lower (y 44.38). It holds data_gn[1], [2], [6]
                    // and [7] at x 50, and data_gn[3] at 571.4 − 250 = 321.4.
                    Posi_y -= espacios_y * 2.2f;
                    cb.ShowTextAligned(0, data_gn[1] + " " + data_gn[2] + " " + data_gn[6] + " " + data_gn[7], 50, Posi_y, sspacios);
                    cb.ShowTextAligned(0, data_gn[3], Posi_x - 250, Posi_y, sspacios);
                    // The last line, at y 29.86, holds data_gn[4], [10], [11] and [13] at x 65,
                    // and data_gn[14] with data_gn[21] at x 510.
                    Posi_y -= espacios_y * 1.2f;
                    Posi_x = 40;
                    string dap = data_gn[4];
                    cb.ShowTextAligned(0, dap + "  " + data_gn[10] + "  " + data_gn[11] + "  " + data_gn[13] + "", Posi_x + 25, Posi_y, sspacios);
                    cb.ShowTextAligned(0, data_gn[14]+"  "+data_gn[21], Posi_x + 470, Posi_y, sspacios);
                    // Student mode draws two right-aligned Courier lines rotated 90 degrees. They
                    // run upward and end at height − 52, at x positions width − 420 and width −
                    // 220. It also turns on datasalidasyactivado, which stays on for the rest of
                    // this call and later calls.
                    if (Vercionestudiantyl == true)
                    {
                        datasalidasyactivado = true;
                        cb.SetFontAndSize(bftimes_fixedb, 17);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 420, (height) - 52f, 90f);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 220, (height) - 52f, 90f);
                    }


                    if (datasalidasyactivado == false)
                    {
                        cb.SetFontAndSize(bf_helvetica_bold, 170);
                    }
                    // Closes the text block opened at the start of this section.
                    cb.EndText();

                }
                // Table pages for datas2 on template page 2. Each page takes up to 38 rows of five
                // strings and shows totals of the fourth and fifth columns for the rows on that
                // page.
                if (id[2] == true)
                {
                    // contadorp counts rows on the current page, and cobruador counts rows
                    // consumed so far across pages. aedf asks for another page, and puntero_listar
                    // is the number of strings per row.
                    int contadorp = 0;
                    int cobruador = 0;
                    bool aedf = false;
                    int puntero_listar = 5;
                    // The do-while always produces at least one page. With an empty datas2, the
                    // header and two zero totals are still drawn.
                    do
                    {
                        aedf = false;

                        // Layout values are reset on every page. espacio must return to 18.2 here
                        // because it is reduced below on each pass; otherwise the digit spacing
                        // would shrink by 0.88 with every extra page.
                        Posi_x = width;
                        Posi_y = height;
                        espacios_y = 12.1f;
                        espacio = 18.2f;
                        #region
                        // Each pass starts a new output page backed by template page 2, so
                        // continuation pages repeat the form's header layout.
                        document.NewPage();
                        PdfImportedPage page = writer.GetImportedPage(reader, 2);
                        cb.AddTemplate(page, 0, 0);
                        #endregion
                        cb.SetFontAndSize(bf_helvetica_bold, 8.5f);
                        cb.BeginText();

                        // The header line sits 102.85 points below the top (8.5 × 12.1), with the
                        // three name fields at x 50.
                        Posi_y -= espacios_y * 8.5f;
                        Posi_x = 50;
                        cb.ShowTextAligned(0, datas[2] + " " + datas[3] + " " + datas[4], Posi_x, Posi_y, 0f);
                        // With spacing 17.32 starting at x 425, the nine datas[5] boxes run to 425
                        // + 8 × 17.32 = 563.56 on the header baseline.
                        espacio -= 0.88f;
                        espacios_x2 = 425;
                        #region
                        esapocios_x = Posi_y;
                        lug =5;
                        datas[lug] = datas[lug].Replace("\\", "");
                        datas[lug] = datas[lug].Replace("/", "");
                        datas[lug] = datas[lug].Replace("-", "");
                        datas[lug] = datas[lug].Replace(".", "");
                        datas[lug] = datas[lug].Replace(",", "");
                        cb.SetFontAndSize(bf_helvetica_bold, 10);
                        if (datas[lug].Length > 8)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 9, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2+=espacio;
                        if (datas[lug].Length > 7)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 8, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2 += espacio;
                        if (datas[lug].Length > 6)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 7, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2 += espacio;
                        if (datas[lug].Length > 5)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 6, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2 += espacio;
                        if (datas[lug].Length > 4)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 5, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2 += espacio;
                        if (datas[lug].Length > 3)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 4, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2 += espacio;
                        if (datas[lug].Length > 2)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 3, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2 += espacio;
                        if (datas[lug].Length > 1)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 2, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2 += espacio;
                        if (datas[lug].Length != 0)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 1, 1), espacios_x2, esapocios_x, 0f);
                        }
                        #endregion
                        cb.SetFontAndSize(bf_helvetica_bold, 8);

                        // The first table row is 14.52 + 67 = 81.52 points below the header line.
                        Posi_y -= espacios_y * 1.2f;
                        Posi_y -= 67;
                        // Column x positions become 28, 63 and 398 for the left-aligned fields.
                        // The last two columns are right-aligned at 508 and 583.
                        columnWidths[0] = 35;
                        columnWidths[1] = 335;
                        columnWidths[2] = 110;
                        columnWidths[3] = 75;
                        columnWidths[4] = 80;
                        columnWidths[5] = 80;
                        // The totals are declared inside the loop, so each page's totals cover
                        // only the rows drawn on that page.
                        double acumulleintsgsal = 0;

                        double acumulleintsgent = 0;
                        acumulleintsgsal.ToString("###,###,###,###.##");
                        #region
                        contadorp = 0;
                        // The first column starts at x 28. sspacios keeps this value after the
                        // section ends.
                        sspacios = 28;
                        #endregion
                        // Starting at cobruador × 5 resumes after the rows used by earlier pages.
                        // On the second page of a 200-string list, nx starts at 38 × 5 = 190.
                        for (int nx = cobruador * puntero_listar; nx < datas2.Length; nx += puntero_listar)
                        {
                            #region
                            // Both counters go up before the length check. A trailing group of
                            // fewer than five strings (the group at index 200 of a 203-string
                            // array) still counts as a row even though nothing is drawn for it.
                            contadorp += 1;
                            cobruador += 1;
                            // Makes sure nx + 4 is a valid index before reading the row. For a
                            // 203-string array, the group at 200 needs 205 strings and is skipped.
                            if (datas2.Length >= (nx + 5))
                            {
                                #endregion
                                #region
                                Posi_x = sspacios;
                                // A null field leaves its cell blank, but x still advances, so the
                                // remaining fields stay in their own columns.
                                if (datas2[nx] != null)
                                {
                                    cb.ShowTextAligned(0, datas2[nx], Posi_x, Posi_y, 0f);
                                }
                                Posi_x += columnWidths[0];
                                if (datas2[nx + 1] != null)
                                {
                                    cb.ShowTextAligned(0, datas2[nx + 1], Posi_x, Posi_y, 0f);
                                }
                                Posi_x += columnWidths[1];
                                if (datas2[nx + 2] != null)
                                {
                                    cb.ShowTextAligned(0, datas2[nx + 2], Posi_x, Posi_y, 0f);
                                }
                                Posi_x+= columnWidths[2];
                                if (datas2[nx + 3] != null)
                                {
                                    // Alignment 2 is right-aligned, so amounts end at the column
                                    // edge. Each non-null amount is also added, through
                                    // tranformacadeadouble, to the page total for its column.
                                    cb.ShowTextAligned(2, datas2[nx + 3], Posi_x, Posi_y, 0f);
                                    acumulleintsgsal += utilidades.tranformacadeadouble(datas2[nx + 3]);
                                }
                                Posi_x += columnWidths[3];
                                if (datas2[nx + 4] != null)
                                {
                                    cb.ShowTextAligned(2, datas2[nx + 4], Posi_x, Posi_y, 0f);
                                    acumulleintsgent += utilidades.tranformacadeadouble(datas2[nx + 4]);
                                }
                                
                                // The 38th row is drawn and counted before this test stops the
                                // page, so a page holds rows 1 to 38.
                                if (contadorp > 37)
                                {
                                    break;
                                }
                                // Row pitch is 1.2 × 12.1 = 14.52 points.
                                Posi_y -= espacios_y * 1.2f;
                                #endregion
                            }
                        }
                        // Totals go at y 40, right-aligned at 583 − 75 = 508 and 583, the same
                        // right edges as the two amount columns. They are formatted by
                        // FormatNumeroComayCent from the double's default string form.
                        Posi_y =40;
                        cb.ShowTextAligned(2, utilidades.FormatNumeroComayCent(acumulleintsgsal.ToString(), 5), 583f - columnWidths[3], Posi_y, 0f);
                        cb.ShowTextAligned(2, utilidades.FormatNumeroComayCent(acumulleintsgent.ToString(), 5), 583f, Posi_y, 0f);
                        // Integer division gives the number of complete rows. With 200 strings
                        // there are 40 rows: the first page ends with cobruador at 38, which is
                        // less than 40, so a second page draws rows 39 and 40.
                        if (cobruador < datas2.Length / puntero_listar)
                        {
                            aedf = true;
                        }
                        // The table's text block is closed first, so the watermark and VOID
                        // branches below open blocks of their own.
                        cb.EndText();
                        // Student watermark on each table page, drawn the same way as on the first
                        // page, and again turns on datasalidasyactivado.
                        if (Vercionestudiantyl == true)
                        {
                            datasalidasyactivado = true;

                            cb.SetFontAndSize(bftimes_fixedb, 17);
                            cb.BeginText();
                            cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 420, (height) - 52f, 90f);
                            cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 220, (height) - 52f, 90f);
                            cb.EndText();
                        }
                        // When the flag is still false, a 170-point "VOID" is drawn right-aligned
                        // at (width − 20, height − 352) across the page. Student mode has just
                        // turned the flag on, so in that mode no VOID appears.
                        if (datasalidasyactivado == false)
                        {
                            cb.SetFontAndSize(bf_helvetica_bold, 170);
                            cb.BeginText();
                            cb.ShowTextAligned(2, "VOID", width  - 20, (height) - 352f, 0f);
                            cb.EndText();
                        }
                    } while (aedf);
                }
                // Table pages for datas3 on template page 3. They use the same paging as the
                // datas2 section, with a different header offset, column positions and totals
                // height.
                if (id[3] == true)
                {
                    int contadorp = 0;
                    // cobruador starts at 1 here, so the first pass reads from nx = 5 and the
                    // strings at indices 0 to 4 are not drawn. With 200 strings, page one draws 38
                    // rows (cobruador reaches 39), and a second page draws the group at 195.
                    int cobruador = 1;
                    bool aedf = false;
                    int puntero_listar = 5;
                    do
                    {
                        aedf = false;

                        
                        Posi_x = width;
                        Posi_y = height;
                        espacios_y = 12.1f;
                        espacio = 18.2f;
                        #region
                        document.NewPage();
                        PdfImportedPage page = writer.GetImportedPage(reader, 3);
                        cb.AddTemplate(page, 0, 0);
                        #endregion
                        cb.SetFontAndSize(bf_helvetica_bold, 8.5f);
                        cb.BeginText();

                        Posi_y -= espacios_y * 8.5f;
                        Posi_x = 50;
                        cb.ShowTextAligned(0, datas[2] + " " + datas[3] + " " + datas[4], Posi_x, Posi_y, 0f);
                        // Spacing becomes 18.2 − 0.28 = 17.92. The datas[5] boxes run from x 429
                        // to 429 + 8 × 17.92 = 572.36.
                        espacio -= 0.28f;
                        espacios_x2 = 429;
                        #region
                        esapocios_x = Posi_y;
                        lug = 5;
                        datas[lug] = datas[lug].Replace("\\", "");
                        datas[lug] = datas[lug].Replace("/", "");
                        datas[lug] = datas[lug].Replace("-", "");
                        datas[lug] = datas[lug].Replace(".", "");
                        datas[lug] = datas[lug].Replace(",", "");
                        cb.SetFontAndSize(bf_helvetica_bold, 10);
                        if (datas[lug].Length > 8)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 9, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2+=espacio;
                        if (datas[lug].Length > 7)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 8, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2 += espacio;
                        if (datas[lug].Length > 6)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 7, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2 += espacio;
                        if (datas[lug].Length > 5)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 6, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2 += espacio;
                        if (datas[lug].Length > 4)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 5, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2 += espacio;
                        if (datas[lug].Length > 3)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 4, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2 += espacio;
                        if (datas[lug].Length > 2)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 3, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2 += espacio;
                        if (datas[lug].Length > 1)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 2, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2 += espacio;
                        if (datas[lug].Length != 0)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 1, 1), espacios_x2, esapocios_x, 0f);
                        }
                        #endregion
                        cb.SetFontAndSize(bf_helvetica_bold, 8);

                        Posi_y -= espacios_y * 1.2f;
                        Posi_y -= 67;
                        // Column x positions are 28, 63 and 349 for the left-aligned fields, with
                        // right-aligned amounts ending at 480 and 580.
                        columnWidths[0] = 35;
                        columnWidths[1] = 286;
                        columnWidths[2] = 131;
                        columnWidths[3] = 100;
                        columnWidths[4] = 80;
                        columnWidths[5] = 80;
                        double acumulleintsgsal = 0;

                        double acumulleintsgent = 0;
                        acumulleintsgsal.ToString("###,###,###,###.##");
                        #region
                        contadorp = 0;
                        sspacios = 28;
                        #endregion
                        for (int nx = cobruador * puntero_listar; nx < datas3.Length; nx += puntero_listar)
                        {
                            #region
                            contadorp += 1;
                            cobruador += 1;
                            if (datas3.Length >= (nx + 5))
                            {
                                #endregion
                                #region
                                Posi_x = sspacios;
                                if (datas3[nx] != null)
                                {
                                    cb.ShowTextAligned(0, datas3[nx], Posi_x, Posi_y, 0f);
                                }
                                Posi_x += columnWidths[0];
                                if (datas3[nx + 1] != null)
                                {
                                    cb.ShowTextAligned(0, datas3[nx + 1], Posi_x, Posi_y, 0f);
                                }
                                Posi_x += columnWidths[1];
                                if (datas3[nx + 2] != null)
                                {
                                    cb.ShowTextAligned(0, datas3[nx + 2], Posi_x, Posi_y, 0f);
                                }
                                Posi_x += columnWidths[2];
                                if (datas3[nx + 3] != null)
                                {
                                    cb.ShowTextAligned(2, datas3[nx + 3], Posi_x, Posi_y, 0f);
                                    acumulleintsgsal += utilidades.tranformacadeadouble(datas3[nx + 3]);
                                }
                                Posi_x += columnWidths[3];
                                if (datas3[nx + 4] != null)
                                {
                                    cb.ShowTextAligned(2, datas3[nx + 4], Posi_x, Posi_y, 0f);
                                    acumulleintsgent += utilidades.tranformacadeadouble(datas3[nx + 4]);
                                }
                                
                                // Same page limit as the datas2 table: a page holds 38 rows.
                                if (contadorp > 37)
                                {
                                    break;
                                }
                                Posi_y -= espacios_y * 1.2f;
                                #endregion
                            }
                        }
                        // Totals sit higher than in the datas2 table, at y 60, right-aligned at
                        // 582 − 100 = 482 and 583.
                        Posi_y = 60;
                        cb.ShowTextAligned(2, utilidades.FormatNumeroComayCent(acumulleintsgsal.ToString(),5), 582f - columnWidths[3], Posi_y, 0f);
                        cb.ShowTextAligned(2, utilidades.FormatNumeroComayCent(acumulleintsgent.ToString(), 5), 583f, Posi_y, 0f);
                        // The continuation test again uses whole rows (Length / 5). Because the
                        // count started at 1, the skipped first group is included in the
                        // comparison.
                        if (cobruador < datas3.Length / puntero_listar)
                        {
                            aedf = true;
                        }
                        cb.EndText();
                        // Student watermark for this page. It is drawn after the table block is
                        // closed, within its own text block.
                        if (Vercionestudiantyl == true)
                        {
                            datasalidasyactivado = true;

                            cb.SetFontAndSize(bftimes_fixedb, 17);
                            cb.BeginText();
                            cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 420, (height) - 52f, 90f);
                            cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 220, (height) - 52f, 90f);
                            cb.EndText();
   
                        }
                        if (datasalidasyactivado == false)
                        {
                            cb.SetFontAndSize(bf_helvetica_bold, 170);
                            cb.BeginText();
                            cb.EndText();
                        }
                    } while (aedf);


                }


  
                // Close finishes the PDF and writes it out. If none of id[1] to id[3] is true,
                // nothing was drawn, iTextSharp rejects closing a document with no pages, and the
                // method returns false from the catch.
                document.Close();


                return true;

            }
            catch (Exception es)
            {
                Cautom ma = new Cautom();
                ma.trampa(1, es.Message);
                return false;
            }

        }

        /// <summary>
        /// Builds the long form from a second template. Section 1 repeats the short form's first
        /// page with its own offsets, and section 2 fills one summary page from fixed positions in
        /// datas2. Sections 3, 4 and 5 page the five-string rows of datas3, datas4 and datas5 onto
        /// template pages 3, 5 and 6. id[1] to id[5] select the sections, so id needs at least six
        /// elements.
        /// </summary>
        public bool caudalrelicLarga(string[] datas, string[] datas2, string[] datas3, string[] datas4, string[] datas5, bool[] id)
        {
            try
            {
                Assembly ASEMBLE = Assembly.GetExecutingAssembly();
                int pagina_selecionada = 1;



                // Template for the long form. It is looked up the same way as the short form's
                // template and fails into the catch in the same way if the name is not found.
                string nombre_archivo = "GarveMex.caudalpdf.SC202800.pdf";
                Stream cde = ASEMBLE.GetManifestResourceStream(nombre_archivo);
                PdfReader reader = new PdfReader(cde);

                int numberOfPages = reader.NumberOfPages;
                iTextSharp.text.Rectangle pageSize = reader.GetPageSize(pagina_selecionada);

                #region
                float width = pageSize.Width;
                float height = pageSize.Height;
                Cautom utilidades = new Cautom();
                
                float Posi_x = width;
                float Posi_y = height;
                float Posi_x2 = width;
                float Posi_y2 = height;
                float espacios_y = 12.1f;
                float esapocios_x = height;
                float espacios_x2 = width;
                int lug = 0;
                float espacio = 18.2f;
                #endregion
                #region
        
                // Writes to a different file name from caudalrelic, so building both forms with
                // one prefix gives two separate files.
                this.pdf_generado = Direcion_Generar_pdf + "Caudala.pdf";
                
                Document document = new Document(pageSize, 50, 50, 50, 50);
                PdfWriter writer = PdfWriter.GetInstance(document, new FileStream(pdf_generado, FileMode.Create));
                document.Open();
                PdfContentByte cb = writer.DirectContent;


                BaseFont bf_helvetica_bold = BaseFont.CreateFont("Helvetica-Bold", BaseFont.CP1252, false);
                BaseFont bftimes_fixedb = BaseFont.CreateFont("Courier", BaseFont.CP1250, false);
                #endregion
                #region
             
            

                float[] columnWidths = new float[] { 170, 80, 145, 67, 67, 67, 67, 67, 67 };
                float sspacios = 0.0f;

                #endregion
                // First page of the long form. Its layout matches the short form's first page,
                // with offsets adjusted to this template.
                if (id[1] == true)
                {

                    #region
                    
                    Posi_x = width;
                    Posi_y = height;
                    espacios_y = 12.1f;
                    esapocios_x = 0;
                    espacios_x2 = 0;
                    espacio = 18.2f;
                    #endregion


                    #region
                    
                    document.NewPage();
                    PdfImportedPage page = writer.GetImportedPage(reader, pagina_selecionada);
                    cb.AddTemplate(page, 0, 0);
                    #endregion
                    // The first line starts 85 points below the top, 9 points higher than on the
                    // short form.
                    Posi_y -=85;
                    Posi_x = 31;
                   
                    cb.BeginText();
                    cb.SetFontAndSize(bf_helvetica_bold, 9);
                    cb.ShowTextAligned(0, datas[1], Posi_x, Posi_y, sspacios);


                    Posi_y -= espacios_y * 2.4f;
                    cb.ShowTextAligned(0, datas[2] + " " + datas[3] + " " + datas[4], Posi_x, Posi_y, sspacios);
                    // Spacing becomes 19.2 for both digit rows on this page, so the datas[5] boxes
                    // run from x 283 to 283 + 8 × 19.2 = 436.6.
                    espacio+=1;
                    espacios_x2=283;

                    #region
                    
                
                    esapocios_x = Posi_y;
                    lug=5;
                    datas[lug] = datas[lug].Replace("\\", "");
                    datas[lug] = datas[lug].Replace("/", "");
                    datas[lug] = datas[lug].Replace("-", "");
                    datas[lug] = datas[lug].Replace(".", "");
                    datas[lug] = datas[lug].Replace(",", "");
                    cb.SetFontAndSize(bf_helvetica_bold, 10);
                    if (datas[lug].Length > 8)
                    {
                        cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 9, 1), espacios_x2, esapocios_x, sspacios);
                    }
                    espacios_x2+=espacio;
                    if (datas[lug].Length > 7)
                    {
                        cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 8, 1), espacios_x2, esapocios_x, sspacios);
                    }
                    espacios_x2 += espacio;
                    if (datas[lug].Length > 6)
                    {
                        cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 7, 1), espacios_x2, esapocios_x, sspacios);
                    }
                    espacios_x2 += espacio;
                    if (datas[lug].Length > 5)
                    {
                        cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 6, 1), espacios_x2, esapocios_x, sspacios);
                    }
                    espacios_x2 += espacio;
                    if (datas[lug].Length > 4)
                    {
                        cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 5, 1), espacios_x2, esapocios_x, sspacios);
                    }
                    espacios_x2 += espacio;
                    if (datas[lug].Length > 3)
                    {
                        cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 4, 1), espacios_x2, esapocios_x, sspacios);
                    }
                    espacios_x2 += espacio;
                    if (datas[lug].Length > 2)
                    {
                        cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 3, 1), espacios_x2, esapocios_x, sspacios);
                    }
                    espacios_x2 += espacio;
                    if (datas[lug].Length > 1)
                    {
                        cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 2, 1), espacios_x2, esapocios_x, sspacios);
                    }
                    espacios_x2 += espacio;
                    if (datas[lug].Length != 0)
                    {
                        cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 1, 1), espacios_x2, esapocios_x, sspacios);
                    }
                    #endregion
                    cb.SetFontAndSize(bf_helvetica_bold, 8);
                    Posi_y -= espacios_y * 2.4f;
                    cb.ShowTextAligned(0, datas[25] + " " + datas[6], Posi_x, Posi_y, sspacios);
                    Posi_y -= espacios_y * 2.4f;
                    cb.ShowTextAligned(0, datas[7], Posi_x, Posi_y, sspacios);
                    Posi_y -= espacios_y * 2.4f;
                    cb.ShowTextAligned(0, datas[8], Posi_x, Posi_y, sspacios);
                    Posi_y -= espacios_y * 2.4f;
                    cb.ShowTextAligned(0, datas[9], Posi_x, Posi_y, sspacios);
                    Posi_y -= espacios_y * 2.4f;
                    cb.ShowTextAligned(0, datas[10], Posi_x, Posi_y, sspacios);
                    // The gap before datas[11] is 2.7 × 12.1 = 32.67 points. The other lines in
                    // this group are 29.04 points apart.
                    Posi_y -= espacios_y * 2.7f;
                    cb.ShowTextAligned(0, datas[11], Posi_x, Posi_y, sspacios);
                    Posi_y -= espacios_y * 2.4f;
                    cb.ShowTextAligned(0, datas[12], Posi_x, Posi_y, sspacios);
                    espacios_x2 = 283;
                    #region
                    
                    
                    esapocios_x = Posi_y;
                    lug = 13;
                    datas[lug] = datas[lug].Replace("\\", "");
                    datas[lug] = datas[lug].Replace("/", "");
                    datas[lug] = datas[lug].Replace("-", "");
                    datas[lug] = datas[lug].Replace(".", "");
                    datas[lug] = datas[lug].Replace(",", "");
                    cb.SetFontAndSize(bf_helvetica_bold, 10);
                    if (datas[lug].Length > 8)
                    {
                        cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 9, 1), espacios_x2, esapocios_x, sspacios);
                    }
                    espacios_x2+=espacio;
                    if (datas[lug].Length > 7)
                    {
                        cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 8, 1), espacios_x2, esapocios_x, sspacios);
                    }
                    espacios_x2 += espacio;
                    if (datas[lug].Length > 6)
                    {
                        cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 7, 1), espacios_x2, esapocios_x, sspacios);
                    }
                    espacios_x2 += espacio;
                    if (datas[lug].Length > 5)
                    {
                        cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 6, 1), espacios_x2, esapocios_x, sspacios);
                    }
                    // The gap before box 5 is 19.2 − 3 = 16.2, so the datas[13] boxes fall at 283,
                    // 302.2, 321.4, 340.6, 356.8, 376, 395.2, 414.4 and 433.6.
                    espacios_x2 += espacio-3;
                    if (datas[lug].Length > 4)
                    {
                        cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 5, 1), espacios_x2, esapocios_x, sspacios);
                    }
                    espacios_x2 += espacio;
                    if (datas[lug].Length > 3)
                    {
                        cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 4, 1), espacios_x2, esapocios_x, sspacios);
                    }
                    espacios_x2 += espacio;
                    if (datas[lug].Length > 2)
                    {
                        cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 3, 1), espacios_x2, esapocios_x, sspacios);
                    }
                    espacios_x2 += espacio;
                    if (datas[lug].Length > 1)
                    {
                        cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 2, 1), espacios_x2, esapocios_x, sspacios);
                    }
                    espacios_x2 += espacio;
                    if (datas[lug].Length != 0)
                    {
                        cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 1, 1), espacios_x2, esapocios_x, sspacios);
                    }
                    #endregion
                    cb.SetFontAndSize(bf_helvetica_bold, 7);
                    // datas[14] goes 15.73 points (1.3 × 12.1) below the datas[13] row, slightly
                    // lower than on the short form.
                    Posi_y -= espacios_y * 1.3f;
                    cb.ShowTextAligned(0, datas[14], Posi_x + 30, Posi_y, sspacios);
                    Posi_y -= espacios_y * 0.7f;
                    cb.ShowTextAligned(0, datas[24], Posi_x, Posi_y, sspacios);
                    cb.SetFontAndSize(bf_helvetica_bold, 8);
                    cb.ShowTextAligned(0, datas[15], Posi_x + 240, Posi_y, sspacios);
                    cb.ShowTextAligned(0, datas[16], Posi_x + 320, Posi_y, sspacios);
                    Posi_y -= espacios_y * 1.9f;
                    // Shifting x to 34 moves the yes/no columns to 546 and 573, and moves the
                    // labels and marks below by 3 points.
                    Posi_x += 3;
                    // The datas[50] mark sits at the fixed point (480, 694) on this template.
                    if (datas[50] == "1")
                    {
                        float LY1 = 694;
                        

                        float LX1 = 480f;
                        cb.ShowTextAligned(0, "X", LX1, LY1, sspacios);
                    }
                    float LX3 = Posi_x + 512;
                    float LX4 = Posi_x + 539;
                    if (datas[41] == "1")
                    {
                        cb.ShowTextAligned(0, "X", LX3, Posi_y, sspacios);
                    }
                    else
                    {
                        cb.ShowTextAligned(0, "X", LX4, Posi_y, sspacios);
                    }
                    Posi_y -= espacios_y * 1.7f;
                    if (datas[42] == "1")
                    {
                        cb.ShowTextAligned(0, "X", LX3, Posi_y, sspacios);
                    }
                    else
                    {
                        cb.ShowTextAligned(0, "X", LX4, Posi_y, sspacios);
                    }
                    Posi_y -= espacios_y * 3.4f;
                    if (datas[43] == "1")
                    {
                        cb.ShowTextAligned(0, "X", LX3, Posi_y, sspacios);
                    }
                    else
                    {
                        cb.ShowTextAligned(0, "X", LX4, Posi_y, sspacios);
                    }
                    Posi_y -= espacios_y * 1.7f;
                    if (datas[44] == "1")
                    {
                        cb.ShowTextAligned(0, "X", LX3, Posi_y, sspacios);
                    }
                    else
                    {
                        cb.ShowTextAligned(0, "X", LX4, Posi_y, sspacios);
                    }
                    cb.ShowTextAligned(0, datas[17], Posi_x + 43, Posi_y - 12, sspacios);
                    cb.ShowTextAligned(0, datas[18], Posi_x + 220, Posi_y - 12, sspacios);
                    // The check-row gaps here are 35.09 and 27.83 points (2.9 and 2.3 × 12.1),
                    // compared with 33.88 and 25.41 on the short form.
                    Posi_y -= espacios_y * 2.9f;
                    if (datas[45] == "1")
                    {
                        cb.ShowTextAligned(0, "X", LX3, Posi_y, sspacios);
                    }
                    else
                    {
                        cb.ShowTextAligned(0, "X", LX4, Posi_y, sspacios);
                    }
                    Posi_y -= espacios_y * 2.3f;
                    if (datas[46] == "1")
                    {
                        cb.ShowTextAligned(0, "X", LX3, Posi_y, sspacios);
                    }
                    else
                    {
                        cb.ShowTextAligned(0, "X", LX4, Posi_y, sspacios);
                    }
                    cb.ShowTextAligned(0, datas[19], Posi_x + 270, Posi_y - 12, sspacios);
                    Posi_y -= espacios_y * 2.8f;
                    // Independent marks for datas[47] to datas[49] at x 260, 360 and 466, on a row
                    // 33.88 points lower.
                    if (datas[47] == "1")
                    {
                        cb.ShowTextAligned(0, "X", Posi_x + 226, Posi_y, sspacios);
                    }
                    if (datas[48] == "1")
                    {
                        cb.ShowTextAligned(0, "X", Posi_x + 326, Posi_y, sspacios);
                    }
                    if (datas[49] == "1")
                    {
                        cb.ShowTextAligned(0, "X", Posi_x + 432, Posi_y, sspacios);
                    }
                    // datas[20] and datas[21] go 16 points under the marks, at x 219 and 396.
                    cb.ShowTextAligned(0, datas[20], Posi_x + 185, Posi_y - 16, sspacios);
                    cb.ShowTextAligned(0, datas[21], Posi_x + 362, Posi_y - 16, sspacios);
                    Posi_y -= espacios_y * 3.5f;
                    cb.SetFontAndSize(bf_helvetica_bold, 9);
                    cb.ShowTextAligned(0, datas[22], Posi_x+5, Posi_y, sspacios);
                    cb.ShowTextAligned(0, datas[23], Posi_x+5, Posi_y - 9, sspacios);

                    // Same 22-entry fallback as the short form, used when BinRecordLectorI returns
                    // null.
                    string[] datas_generales = new string[22];
                    for (int nik = 0; nik < datas_generales.Length; nik++)
                    {
                        datas_generales[nik] = "  ";
                    }
                    string[] data_gn = new string[20];
                    data_gn = utilidades.BinRecordLectorI(dt.SetupyConfig, "");
                    // This record block sits 5 points lower than on the short form, at an absolute
                    // y of 66.
                    Posi_y = 66;
                  
                    if (data_gn == null)
                    {

                        data_gn = datas_generales;
                    }
                    // Spacing is 19.2 − 7.5 = 11.7, so the seven data_gn[12] boxes run from 221 to
                    // 291.2.
                    Posi_x = 221;
                    espacio-=7.5f;
                    esapocios_x = Posi_y;
                    lug = 12;
                    data_gn[lug] = data_gn[lug].Replace("\\", "");
                    data_gn[lug] = data_gn[lug].Replace("/", "");
                    data_gn[lug] = data_gn[lug].Replace("-", "");
                    data_gn[lug] = data_gn[lug].Replace(".", "");
                    data_gn[lug] = data_gn[lug].Replace(",", "");
                    if (data_gn[lug].Length > 6)
                    {
                        cb.ShowTextAligned(0, data_gn[lug].Substring(data_gn[lug].Length - 7, 1), Posi_x, Posi_y, sspacios);
                    }
                    Posi_x += espacio;
                    if (data_gn[lug].Length > 5)
                    {
                        cb.ShowTextAligned(0, data_gn[lug].Substring(data_gn[lug].Length - 6, 1), Posi_x, Posi_y, sspacios);
                    }
                    Posi_x += espacio;
                    if (data_gn[lug].Length > 4)
                    {
                        cb.ShowTextAligned(0, data_gn[lug].Substring(data_gn[lug].Length - 5, 1), Posi_x, Posi_y, sspacios);
                    }
                    Posi_x += espacio;
                    if (data_gn[lug].Length > 3)
                    {
                        cb.ShowTextAligned(0, data_gn[lug].Substring(data_gn[lug].Length - 4, 1), Posi_x, Posi_y, sspacios);
                    }
                    Posi_x += espacio;
                    if (data_gn[lug].Length > 2)
                    {
                        cb.ShowTextAligned(0, data_gn[lug].Substring(data_gn[lug].Length - 3, 1), Posi_x, Posi_y, sspacios);
                    }
                    Posi_x += espacio;
                    if (data_gn[lug].Length > 1)
                    {
                        cb.ShowTextAligned(0, data_gn[lug].Substring(data_gn[lug].Length - 2, 1), Posi_x, Posi_y, sspacios);
                    }
                    Posi_x += espacio;
                    if (data_gn[lug].Length != 0)
                    {
                        cb.ShowTextAligned(0, data_gn[lug].Substring(data_gn[lug].Length - 1, 1), Posi_x, Posi_y, sspacios);
                    }
                    // x becomes 419.2. A single X is drawn 10 points further left, at 409.2, when
                    // data_gn[16] is "1".
                    Posi_x +=128;
                    if (data_gn[16] == "1")
                    {
                        cb.ShowTextAligned(0, "X", Posi_x-10, Posi_y, sspacios);
                    }
                    // From x 469.2 with spacing 13.4, the nine data_gn[8] boxes reach 576.4, which
                    // places data_gn[3] on the next line at 326.4.
                    Posi_x +=50;
                    espacio +=1.7f;
                    esapocios_x = Posi_y;
                    lug = 8;
                    data_gn[lug] = data_gn[lug].Replace("\\", "");
                    data_gn[lug] = data_gn[lug].Replace("/", "");
                    data_gn[lug] = data_gn[lug].Replace("-", "");
                    data_gn[lug] = data_gn[lug].Replace(".", "");
                    data_gn[lug] = data_gn[lug].Replace(",", "");
                    if (data_gn[lug].Length > 8)
                    {
                        cb.ShowTextAligned(0, data_gn[lug].Substring(data_gn[lug].Length - 9, 1), Posi_x, Posi_y, sspacios);
                    }
                    
                    Posi_x += espacio;
                    if (data_gn[lug].Length > 7)
                    {
                        cb.ShowTextAligned(0, data_gn[lug].Substring(data_gn[lug].Length - 8, 1), Posi_x, Posi_y, sspacios);
                    }
                    Posi_x += espacio;
                    if (data_gn[lug].Length > 6)
                    {
                        cb.ShowTextAligned(0, data_gn[lug].Substring(data_gn[lug].Length - 7, 1), Posi_x, Posi_y, sspacios);
                    }
                    Posi_x += espacio;
                    if (data_gn[lug].Length > 5)
                    {
                        cb.ShowTextAligned(0, data_gn[lug].Substring(data_gn[lug].Length - 6, 1), Posi_x, Posi_y, sspacios);
                    }
                    Posi_x += espacio;
                    if (data_gn[lug].Length > 4)
                    {
                        cb.ShowTextAligned(0, data_gn[lug].Substring(data_gn[lug].Length - 5, 1), Posi_x, Posi_y, sspacios);
                    }
                    Posi_x += espacio;
                    if (data_gn[lug].Length > 3)
                    {
                        cb.ShowTextAligned(0, data_gn[lug].Substring(data_gn[lug].Length - 4, 1), Posi_x, Posi_y, sspacios);
                    }
                    Posi_x += espacio;
                    if (data_gn[lug].Length > 2)
                    {
                        cb.ShowTextAligned(0, data_gn[lug].Substring(data_gn[lug].Length - 3, 1), Posi_x, Posi_y, sspacios);
                    }
                    Posi_x += espacio;
                    if (data_gn[lug].Length > 1)
                    {
                        cb.ShowTextAligned(0, data_gn[lug].Substring(data_gn[lug].Length - 2, 1), Posi_x, Posi_y, sspacios);
                    }
                    Posi_x += espacio;
                    if (data_gn[lug].Length != 0)
                    {
                        cb.ShowTextAligned(0, data_gn[lug].Substring(data_gn[lug].Length - 1, 1), Posi_x, Posi_y, sspacios);
                    }
                    Posi_y -= espacios_y * 2.2f;
                    cb.ShowTextAligned(0, data_gn[1] + " " + data_gn[2] + " " + data_gn[6] + " " + data_gn[7], 50, Posi_y, sspacios);
                    cb.ShowTextAligned(0, data_gn[3], Posi_x - 250, Posi_y, sspacios);
                    Posi_y -= espacios_y * 1.2f;
                    Posi_x = 40;
                    string dap = data_gn[4];

                    cb.ShowTextAligned(0, dap + "  " + data_gn[10] + "  " + data_gn[11] + "  " + data_gn[13] + "", Posi_x + 25, Posi_y, sspacios);
                    cb.ShowTextAligned(0, data_gn[14] + "  " + data_gn[21], Posi_x + 470, Posi_y, sspacios);
                    // Student watermark for the long form's first page, drawn inside the
                    // still-open text block.
                    if (Vercionestudiantyl == true)
                    {
                        datasalidasyactivado = true;

                        cb.SetFontAndSize(bftimes_fixedb, 17);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 420, (height) - 52f, 90f);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 220, (height) - 52f, 90f);
                    }

                    if (datasalidasyactivado == false)
                    {
                        cb.SetFontAndSize(bf_helvetica_bold, 170);
                    }
                    // Closes the text block opened for the first page.
                    cb.EndText();
                }

                // Summary page on template page 2. It is a single page with no paging and reads
                // datas2[1] to datas2[51] by fixed index, so datas2 needs at least 52 elements.
                if (id[2] == true)
                {

                    #region
                     Posi_x = width;
                     Posi_y = height;
                     espacios_y = 12.1f;
                     espacio = 18.2f;
                    #endregion
                    #region
                    
                    document.NewPage();
                    PdfImportedPage page = writer.GetImportedPage(reader, 2);
                    cb.AddTemplate(page, 0, 0);
                    #endregion
                    cb.SetFontAndSize(bf_helvetica_bold, 8.5f);
                    cb.BeginText();

                    // The heading line, 29.04 points below the top at x 150, also includes
                    // datas[5]. If section 1 ran, datas[5] has already been stripped of
                    // separators.
                    Posi_y -= espacios_y * 2.4f;
                    Posi_x = 150;
                    cb.ShowTextAligned(0, datas[2] + " " + datas[3] + " " + datas[4] + " " + datas[5], Posi_x, Posi_y, sspacios);

                    // After a 42.35-point drop, the step grows to 13.1. columnWidths[0] and [1]
                    // are reused as absolute right edges, 500 and 590, for two right-aligned value
                    // columns.
                    Posi_y -= espacios_y * 3.5f;
                    espacios_y += 1;
                    columnWidths[0] = 500;
                    columnWidths[1] = 590;
                    cb.ShowTextAligned(2, datas2[1], columnWidths[1], Posi_y, sspacios);
                    Posi_y -= espacios_y * 1.0f;
                    cb.ShowTextAligned(2, datas2[2], columnWidths[0], Posi_y, sspacios);
                    Posi_y -= espacios_y * 1.0f;
                    cb.ShowTextAligned(2, datas2[3], columnWidths[0], Posi_y, sspacios);
                    Posi_y -= espacios_y * 1.0f;
                    cb.ShowTextAligned(2, datas2[4], columnWidths[1], Posi_y, sspacios);
                    Posi_y -= espacios_y * 1.0f;
                    cb.ShowTextAligned(2, datas2[5], columnWidths[1], Posi_y, sspacios);
                    Posi_y -= espacios_y * 1.0f;
                    cb.ShowTextAligned(2, datas2[6], columnWidths[1], Posi_y, sspacios);
                    // A 22.27-point gap (1.7 × 13.1) starts the next group. The step then drops to
                    // 13.1 − 0.81 = 12.29 for the rest of the page.
                    Posi_y -= espacios_y * 1.7f;
                    espacios_y -= 0.81f;
                    cb.ShowTextAligned(2, datas2[7], columnWidths[0], Posi_y, sspacios);
                    Posi_y -= espacios_y * 1.0f;
                    cb.ShowTextAligned(2, datas2[8], columnWidths[0], Posi_y, sspacios);
                    Posi_y -= espacios_y * 1.0f;
                    cb.ShowTextAligned(2, datas2[9], columnWidths[0], Posi_y, sspacios);
                    Posi_y -= espacios_y * 1.0f;
                    cb.ShowTextAligned(2, datas2[10], columnWidths[1], Posi_y, sspacios);
                    Posi_y -= espacios_y * 1.5f;
                    cb.ShowTextAligned(2, datas2[11], columnWidths[1], Posi_y, sspacios);
                    // The 7.0 multiplier leaves an 86.03-point gap before the first block of
                    // paired lines.
                    Posi_y -= espacios_y * 7.0f;
                    // From here, each line carries a pair: the even index right-aligned at 500 and
                    // the odd index at 590.
                    cb.ShowTextAligned(2, datas2[12], columnWidths[0], Posi_y, sspacios);
                    cb.ShowTextAligned(2, datas2[13], columnWidths[1], Posi_y, sspacios);
                    Posi_y -= espacios_y * 1.0f;
                    cb.ShowTextAligned(2, datas2[14], columnWidths[0], Posi_y, sspacios);
                    cb.ShowTextAligned(2, datas2[15], columnWidths[1], Posi_y, sspacios);
                    Posi_y -= espacios_y * 1.0f;
                    cb.ShowTextAligned(2, datas2[16], columnWidths[0], Posi_y, sspacios);
                    cb.ShowTextAligned(2, datas2[17], columnWidths[1], Posi_y, sspacios);
                    Posi_y -= espacios_y * 1.0f;
                    cb.ShowTextAligned(2, datas2[18], columnWidths[0], Posi_y, sspacios);
                    cb.ShowTextAligned(2, datas2[19], columnWidths[1], Posi_y, sspacios);
                    Posi_y -= espacios_y * 1.0f;
                    cb.ShowTextAligned(2, datas2[20], columnWidths[0], Posi_y, sspacios);
                    cb.ShowTextAligned(2, datas2[21], columnWidths[1], Posi_y, sspacios);
                    Posi_y -= espacios_y * 1.0f;
                    cb.ShowTextAligned(2, datas2[22], columnWidths[0], Posi_y, sspacios);
                    cb.ShowTextAligned(2, datas2[23], columnWidths[1], Posi_y, sspacios);
                    Posi_y -= espacios_y * 1.0f;
                    cb.ShowTextAligned(2, datas2[24], columnWidths[0], Posi_y, sspacios);
                    cb.ShowTextAligned(2, datas2[25], columnWidths[1], Posi_y, sspacios);
                    Posi_y -= espacios_y * 1.0f;
                    cb.ShowTextAligned(2, datas2[26], columnWidths[0], Posi_y, sspacios);
                    cb.ShowTextAligned(2, datas2[27], columnWidths[1], Posi_y, sspacios);
                    Posi_y -= espacios_y * 1.0f;
                    cb.ShowTextAligned(2, datas2[28], columnWidths[0], Posi_y, sspacios);
                    cb.ShowTextAligned(2, datas2[29], columnWidths[1], Posi_y, sspacios);
                    Posi_y -= espacios_y * 1.5f;
                    cb.ShowTextAligned(2, datas2[30], columnWidths[0], Posi_y, sspacios);
                    cb.ShowTextAligned(2, datas2[31], columnWidths[1], Posi_y, sspacios);
                    // An 88.49-point gap (7.2 × 12.29) separates the second block of pairs from
                    // the first.
                    Posi_y -= espacios_y * 7.2f;
                    cb.ShowTextAligned(2, datas2[32], columnWidths[0], Posi_y, sspacios);
                    cb.ShowTextAligned(2, datas2[33], columnWidths[1], Posi_y, sspacios);
                    Posi_y -= espacios_y * 1.0f;
                    cb.ShowTextAligned(2, datas2[34], columnWidths[0], Posi_y, sspacios);
                    cb.ShowTextAligned(2, datas2[35], columnWidths[1], Posi_y, sspacios);
                    Posi_y -= espacios_y * 1.0f;
                    cb.ShowTextAligned(2, datas2[36], columnWidths[0], Posi_y, sspacios);
                    cb.ShowTextAligned(2, datas2[37], columnWidths[1], Posi_y, sspacios);
                    Posi_y -= espacios_y * 1.0f;
                    cb.ShowTextAligned(2, datas2[38], columnWidths[0], Posi_y, sspacios);
                    cb.ShowTextAligned(2, datas2[39], columnWidths[1], Posi_y, sspacios);
                    Posi_y -= espacios_y * 1.0f;
                    cb.ShowTextAligned(2, datas2[40], columnWidths[0], Posi_y, sspacios);
                    cb.ShowTextAligned(2, datas2[41], columnWidths[1], Posi_y, sspacios);
                    Posi_y -= espacios_y * 1.0f;
                    cb.ShowTextAligned(2, datas2[42], columnWidths[0], Posi_y, sspacios);
                    cb.ShowTextAligned(2, datas2[43], columnWidths[1], Posi_y, sspacios);
                    Posi_y -= espacios_y * 1.0f;
                    cb.ShowTextAligned(2, datas2[44], columnWidths[0], Posi_y, sspacios);
                    cb.ShowTextAligned(2, datas2[45], columnWidths[1], Posi_y, sspacios);
                    Posi_y -= espacios_y * 1.5f;
                    cb.ShowTextAligned(2, datas2[46], columnWidths[0], Posi_y, sspacios);
                    cb.ShowTextAligned(2, datas2[47], columnWidths[1], Posi_y, sspacios);
                    // After a 76.2-point gap (6.2 × 12.29), the last four values go in the right
                    // column only. The final one comes after a double step of 24.58 points.
                    Posi_y -= espacios_y * 6.2f;
                    cb.ShowTextAligned(2, datas2[48], columnWidths[1], Posi_y, sspacios);
                    Posi_y -= espacios_y * 1.0f;
                    cb.ShowTextAligned(2, datas2[49], columnWidths[1], Posi_y, sspacios);
                    Posi_y -= espacios_y * 1.0f;
                    cb.ShowTextAligned(2, datas2[50], columnWidths[1], Posi_y, sspacios);
                    Posi_y -= espacios_y * 2.0f;
                    cb.ShowTextAligned(2, datas2[51], columnWidths[1], Posi_y, sspacios);
                    // Closes the summary page's text block before the optional watermark, which
                    // opens its own.
                    cb.EndText();
                    if (Vercionestudiantyl == true)
                    {
                        datasalidasyactivado = true;

                        cb.SetFontAndSize(bftimes_fixedb, 17);
                        cb.BeginText();
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 420, (height) - 52f, 90f);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 220, (height) - 52f, 90f);
                        cb.EndText();
                    }
                    if (datasalidasyactivado == false)
                    {
                        cb.SetFontAndSize(bf_helvetica_bold, 170);
                        cb.BeginText();
                        cb.EndText();
                    }
                }
                // Table pages for datas3 on template page 3. Paging works as in the short form,
                // but cobruador counts only rows that are actually drawn.
                if (id[3] == true)
                {
                    int contadorp = 0;
                    int cobruador = 0;
                    bool aedf = false;
                    int puntero_listar = 5;
                    do
                    {
                        aedf = false;
               
                        Posi_x = width;
                        Posi_y = height;
                        espacios_y = 12.1f;
                        espacio = 18.2f;
                        #region
                        
                        document.NewPage();
                        PdfImportedPage page = writer.GetImportedPage(reader, 3);
                        cb.AddTemplate(page, 0, 0);
                        #endregion
                        cb.SetFontAndSize(bf_helvetica_bold, 8.5f);
                        cb.BeginText();

                        // The header line sits 139.15 points below the top (11.5 × 12.1). The
                        // datas[5] boxes use spacing 18.6, from x 425 to 573.8.
                        Posi_y -= espacios_y * 11.5f;
                        Posi_x = 50;
                        cb.ShowTextAligned(0, datas[2] + " " + datas[3] + " " + datas[4], Posi_x, Posi_y, 0f);
                        espacio+=0.4f;
                        espacios_x2 = 425;
                        #region
                        esapocios_x = Posi_y;
                        lug = 5;
                        datas[lug] = datas[lug].Replace("\\", "");
                        datas[lug] = datas[lug].Replace("/", "");
                        datas[lug] = datas[lug].Replace("-", "");
                        datas[lug] = datas[lug].Replace(".", "");
                        datas[lug] = datas[lug].Replace(",", "");
                        cb.SetFontAndSize(bf_helvetica_bold, 10);
                        if (datas[lug].Length > 8)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 9, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2+=espacio;
                        if (datas[lug].Length > 7)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 8, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2 += espacio;
                        if (datas[lug].Length > 6)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 7, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2 += espacio;
                        if (datas[lug].Length > 5)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 6, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2 += espacio;
                        if (datas[lug].Length > 4)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 5, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2 += espacio;
                        if (datas[lug].Length > 3)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 4, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2 += espacio;
                        if (datas[lug].Length > 2)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 3, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2 += espacio;
                        if (datas[lug].Length > 1)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 2, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2 += espacio;
                        if (datas[lug].Length != 0)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 1, 1), espacios_x2, esapocios_x, 0f);
                        }
                        #endregion
                        cb.SetFontAndSize(bf_helvetica_bold, 8);

                        // The first row is 24.2 + 67 = 91.2 points below the header line.
                        Posi_y -= espacios_y * 2.0f;
                        Posi_y -= 67;
                        // Column x positions are 28, 65 and 405 for the left-aligned fields, with
                        // amounts right-aligned at 514 and 589.
                        columnWidths[0] = 37;
                        columnWidths[1] =340;
                        columnWidths[2] = 109;
                        columnWidths[3] = 75;
                        columnWidths[4] = 80;
                        columnWidths[5] = 80;
                        double acumulleintsgsal = 0;

                        double acumulleintsgent = 0;
                        acumulleintsgsal.ToString("###,###,###,###.##");
                        #region
                        contadorp = 0;
                        sspacios = 28;
                        #endregion
                        for (int nx = cobruador * puntero_listar; nx < datas3.Length; nx += puntero_listar)
                        {
                            #region
                            contadorp += 1;

                            if (datas3.Length >= (nx + 5))
                            {
                                #endregion
                                #region
                                Posi_x = sspacios;
                                if (datas3[nx] != null)
                                {
                                    cb.ShowTextAligned(0, datas3[nx], Posi_x, Posi_y, 0f);
                                }
                                Posi_x += columnWidths[0];
                                if (datas3[nx + 1] != null)
                                {
                                    cb.ShowTextAligned(0, datas3[nx + 1], Posi_x, Posi_y, 0f);
                                }
                                Posi_x += columnWidths[1];
                                if (datas3[nx + 2] != null)
                                {
                                    cb.ShowTextAligned(0, datas3[nx + 2], Posi_x, Posi_y, 0f);
                                }
                                Posi_x += columnWidths[2];
                                if (datas3[nx + 3] != null)
                                {
                                    cb.ShowTextAligned(2, datas3[nx + 3], Posi_x, Posi_y, 0f);
                                    acumulleintsgsal += utilidades.tranformacadeadouble(datas3[nx + 3]);
                                }
                                Posi_x += columnWidths[3];
                                if (datas3[nx + 4] != null)
                                {
                                    cb.ShowTextAligned(2, datas3[nx + 4], Posi_x, Posi_y, 0f);
                                    acumulleintsgent += utilidades.tranformacadeadouble(datas3[nx + 4]);
                                }
                                // The counter moves only after a full five-string row is drawn, so
                                // a trailing short group does not count toward the continuation
                                // test.
                                cobruador += 1;
                                // A page holds 34 rows. With 200 strings (40 rows), page one ends
                                // with cobruador at 34, and a second page draws the last 6 rows,
                                // starting at nx = 170.
                                if (contadorp > 33)
                                {
                                    break;
                                }
                                Posi_y -= espacios_y * 1.2f;
                                #endregion
                            }
                        }

                        Posi_y = 40;
                        // Totals at y 40, right-aligned at 588 − 75 = 513 and 588, one point left
                        // of the amount column edges.
                        cb.ShowTextAligned(2, utilidades.FormatNumeroComayCent(acumulleintsgsal.ToString(), 5), 588f - columnWidths[3], Posi_y, 0f);
                        cb.ShowTextAligned(2, utilidades.FormatNumeroComayCent(acumulleintsgent.ToString(), 5), 588f, Posi_y, 0f);
                        if (cobruador < datas3.Length / puntero_listar)
                        {
                            aedf = true;
                        }
                        cb.EndText();
                        if (Vercionestudiantyl == true)
                        {
                            datasalidasyactivado = true;

                            cb.SetFontAndSize(bftimes_fixedb, 17);
                            cb.BeginText();
                            cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 420, (height) - 52f, 90f);
                            cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 220, (height) - 52f, 90f);
                            cb.EndText();
                 
                        }
                        if (datasalidasyactivado == false)
                        {
                            cb.SetFontAndSize(bf_helvetica_bold, 170);
                            cb.BeginText();
                            cb.EndText();
                        }
                    } while (aedf);
                }



                // Table pages for datas4 on template page 5. They use the same header and 34-row
                // paging as the datas3 section.
                if (id[4] == true)
                {
                    int contadorp = 0;
                    int cobruador = 0;
                    bool aedf = false;
                    int puntero_listar = 5;
                    do
                    {
                        aedf = false;
    
                        Posi_x = width;
                        Posi_y = height;
                        espacios_y = 12.1f;
                        espacio = 18.2f;
                        #region
                        
                        document.NewPage();
                        PdfImportedPage page = writer.GetImportedPage(reader, 5);
                        cb.AddTemplate(page, 0, 0);
                        #endregion
                        cb.SetFontAndSize(bf_helvetica_bold, 8.5f);
                        cb.BeginText();

                        Posi_y -= espacios_y * 11.5f;
                        Posi_x = 50;
                        cb.ShowTextAligned(0, datas[2] + " " + datas[3] + " " + datas[4], Posi_x, Posi_y, 0f);
                        espacio+=0.4f;
                        espacios_x2 = 425;
                        #region
                        esapocios_x = Posi_y;
                        lug = 5;
                        datas[lug] = datas[lug].Replace("\\", "");
                        datas[lug] = datas[lug].Replace("/", "");
                        datas[lug] = datas[lug].Replace("-", "");
                        datas[lug] = datas[lug].Replace(".", "");
                        datas[lug] = datas[lug].Replace(",", "");
                        cb.SetFontAndSize(bf_helvetica_bold, 10);
                        if (datas[lug].Length > 8)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 9, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2+=espacio;
                        if (datas[lug].Length > 7)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 8, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2 += espacio;
                        if (datas[lug].Length > 6)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 7, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2 += espacio;
                        if (datas[lug].Length > 5)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 6, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2 += espacio;
                        if (datas[lug].Length > 4)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 5, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2 += espacio;
                        if (datas[lug].Length > 3)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 4, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2 += espacio;
                        if (datas[lug].Length > 2)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 3, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2 += espacio;
                        if (datas[lug].Length > 1)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 2, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2 += espacio;
                        if (datas[lug].Length != 0)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 1, 1), espacios_x2, esapocios_x, 0f);
                        }
                        #endregion
                        cb.SetFontAndSize(bf_helvetica_bold, 8);

                        // The first row is 36.3 + 67 = 103.3 points below the header, one table
                        // step lower than in the datas3 section.
                        Posi_y -= espacios_y * 3.0f;
                        Posi_y -= 67;
                        // Column x positions are 28, 65 and 410, with amounts right-aligned at 516
                        // and 591.
                        columnWidths[0] = 37;
                 
                        columnWidths[1] = 345;
                        columnWidths[2] = 106;
                        columnWidths[3] =75;
                        columnWidths[4] = 80;
                        columnWidths[5] = 80;
                        double acumulleintsgsal = 0;

                        double acumulleintsgent = 0;
                        acumulleintsgsal.ToString("###,###,###,###.##");
                        #region
                        contadorp = 0;
                        sspacios = 28;
                        #endregion
                        for (int nx = cobruador * puntero_listar; nx < datas4.Length; nx += puntero_listar)
                        {
                            #region
                            contadorp += 1;

                            if (datas4.Length >= (nx + 5))
                            {
                                #endregion
                                #region
                                Posi_x = sspacios;
                                if (datas4[nx] != null)
                                {
                                    cb.ShowTextAligned(0, datas4[nx], Posi_x, Posi_y, 0f);
                                }
                                Posi_x += columnWidths[0];
                                if (datas4[nx + 1] != null)
                                {
                                    cb.ShowTextAligned(0, datas4[nx + 1], Posi_x, Posi_y, 0f);
                                }
                                Posi_x += columnWidths[1];
                                if (datas4[nx + 2] != null)
                                {
                                    cb.ShowTextAligned(0, datas4[nx + 2], Posi_x, Posi_y, 0f);
                                }
                                Posi_x += columnWidths[2];
                                if (datas4[nx + 3] != null)
                                {
                                    cb.ShowTextAligned(2, datas4[nx + 3], Posi_x, Posi_y, 0f);
                                    acumulleintsgsal += utilidades.tranformacadeadouble(datas4[nx + 3]);
                                }
                                Posi_x += columnWidths[3];
                                if (datas4[nx + 4] != null)
                                {
                                    cb.ShowTextAligned(2, datas4[nx + 4], Posi_x, Posi_y, 0f);
                                    acumulleintsgent += utilidades.tranformacadeadouble(datas4[nx + 4]);
                                }
                                cobruador += 1;
                                if (contadorp > 33)
                                {
                                    break;
                                }
                                Posi_y -= espacios_y * 1.2f;
                                #endregion
                            }
                        }

                        Posi_y = 40;
                        // Totals at y 40, right-aligned at 515 and 590.
                        cb.ShowTextAligned(2, utilidades.FormatNumeroComayCent(acumulleintsgsal.ToString(), 5), 590f - columnWidths[3], Posi_y, 0f);
                        cb.ShowTextAligned(2, utilidades.FormatNumeroComayCent(acumulleintsgent.ToString(), 5), 590f, Posi_y, 0f);
                        // Same whole-row continuation test as the other tables, based on datas4's
                        // length.
                        if (cobruador < datas4.Length / puntero_listar)
                        {
                            aedf = true;
                        }
                        cb.EndText();
                        if (Vercionestudiantyl == true)
                        {
                            datasalidasyactivado = true;

                            cb.SetFontAndSize(bftimes_fixedb, 17);
                            cb.BeginText();
                            cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 420, (height) - 52f, 90f);
                            cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 220, (height) - 52f, 90f);
                            cb.EndText();
   
                        }
                        if (datasalidasyactivado == false)
                        {
                            cb.SetFontAndSize(bf_helvetica_bold, 170);
                            cb.BeginText();
                            cb.EndText();
                        }
                    } while (aedf);
                }



                // Table pages for datas5 on template page 6, with the same header layout as the
                // datas4 section.
                if (id[5] == true)
                {
                    int contadorp = 0;
                    int cobruador = 0;
                    bool aedf = false;
                    int puntero_listar = 5;
                    do
                    {
                        aedf = false;
               
                        Posi_x = width;
                        Posi_y = height;
                        espacios_y = 12.1f;
                        espacio = 18.2f;
                        #region
                        
                        document.NewPage();
                        PdfImportedPage page = writer.GetImportedPage(reader, 6);
                        cb.AddTemplate(page, 0, 0);
                        #endregion
                        cb.SetFontAndSize(bf_helvetica_bold, 8.5f);
                        cb.BeginText();

                        Posi_y -= espacios_y * 11.5f;
                        Posi_x = 50;
                        cb.ShowTextAligned(0, datas[2] + " " + datas[3] + " " + datas[4], Posi_x, Posi_y, 0f);
                        espacio+=0.4f;
                        espacios_x2 = 425;
                        #region
                        esapocios_x = Posi_y;
                        lug = 5;
                        datas[lug] = datas[lug].Replace("\\", "");
                        datas[lug] = datas[lug].Replace("/", "");
                        datas[lug] = datas[lug].Replace("-", "");
                        datas[lug] = datas[lug].Replace(".", "");
                        datas[lug] = datas[lug].Replace(",", "");
                        cb.SetFontAndSize(bf_helvetica_bold, 10);
                        if (datas[lug].Length > 8)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 9, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2+=espacio;
                        if (datas[lug].Length > 7)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 8, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2 += espacio;
                        if (datas[lug].Length > 6)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 7, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2 += espacio;
                        if (datas[lug].Length > 5)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 6, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2 += espacio;
                        if (datas[lug].Length > 4)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 5, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2 += espacio;
                        if (datas[lug].Length > 3)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 4, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2 += espacio;
                        if (datas[lug].Length > 2)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 3, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2 += espacio;
                        if (datas[lug].Length > 1)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 2, 1), espacios_x2, esapocios_x, 0f);
                        }
                        espacios_x2 += espacio;
                        if (datas[lug].Length != 0)
                        {
                            cb.ShowTextAligned(0, datas[lug].Substring(datas[lug].Length - 1, 1), espacios_x2, esapocios_x, 0f);
                        }
                        #endregion
                        cb.SetFontAndSize(bf_helvetica_bold, 8);

                        Posi_y -= espacios_y * 3.0f;
                        Posi_y -= 67;
                        // Column x positions are 28, 65 and 408, with amounts right-aligned at 511
                        // and 588.
                        columnWidths[0] = 37;
                      
                        columnWidths[1] = 343;
                        columnWidths[2] = 103;
                        columnWidths[3] = 77;
                        columnWidths[4] = 80;
                        columnWidths[5] = 80;
                        double acumulleintsgsal = 0;

                        double acumulleintsgent = 0;
                        acumulleintsgsal.ToString("###,###,###,###.##");
                        #region
                        contadorp = 0;
                        sspacios = 28;
                        #endregion
                        for (int nx = cobruador * puntero_listar; nx < datas5.Length; nx += puntero_listar)
                        {
                            #region
                            contadorp += 1;

                            if (datas5.Length >= (nx + 5))
                            {
                                #endregion
                                #region
                                Posi_x = sspacios;
                                if (datas5[nx] != null)
                                {
                                    cb.ShowTextAligned(0, datas5[nx], Posi_x, Posi_y, 0f);
                                }
                                Posi_x += columnWidths[0];
                                if (datas5[nx + 1] != null)
                                {
                                    cb.ShowTextAligned(0, datas5[nx + 1], Posi_x, Posi_y, 0f);
                                }
                                Posi_x += columnWidths[1];
                                if (datas5[nx + 2] != null)
                                {
                                    cb.ShowTextAligned(0, datas5[nx + 2], Posi_x, Posi_y, 0f);
                                }
                                Posi_x += columnWidths[2];
                                if (datas5[nx + 3] != null)
                                {
                                    cb.ShowTextAligned(2, datas5[nx + 3], Posi_x, Posi_y, 0f);
                                    acumulleintsgsal += utilidades.tranformacadeadouble(datas5[nx + 3]);
                                }
                                Posi_x += columnWidths[3];
                                if (datas5[nx + 4] != null)
                                {
                                    cb.ShowTextAligned(2, datas5[nx + 4], Posi_x, Posi_y, 0f);
                                    acumulleintsgent += utilidades.tranformacadeadouble(datas5[nx + 4]);
                                }
                                cobruador += 1;
                                // A page holds 33 rows, one fewer than the datas3 and datas4
                                // tables.
                                if (contadorp > 32)
                                {
                                    break;
                                }
                                Posi_y -= espacios_y * 1.2f;
                                #endregion
                            }
                        }

                        Posi_y = 40;
                        // Totals at y 40, right-aligned at 586 − 77 = 509 and 587.
                        cb.ShowTextAligned(2, utilidades.FormatNumeroComayCent(acumulleintsgsal.ToString(), 5), 586f - columnWidths[3], Posi_y, 0f);
                        cb.ShowTextAligned(2, utilidades.FormatNumeroComayCent(acumulleintsgent.ToString(),5), 587f, Posi_y, 0f);
                        // With 200 strings (40 rows), pages hold 33 and 7 rows: the second page
                        // starts at nx = 165.
                        if (cobruador < datas5.Length / puntero_listar)
                        {
                            aedf = true;
                        }
                        cb.EndText();
                        if (Vercionestudiantyl == true)
                        {
                            datasalidasyactivado = true;

                            cb.SetFontAndSize(bftimes_fixedb, 17);
                            cb.BeginText();
                            cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 420, (height) - 52f, 90f);
                            cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", width - 220, (height) - 52f, 90f);
                            cb.EndText();
                        }
                        if (datasalidasyactivado == false)
                        {
                            cb.SetFontAndSize(bf_helvetica_bold, 170);
                            cb.BeginText();
                            cb.EndText();
                        }
                    } while (aedf);
                }

                
                // Finishes the long-form PDF. With none of id[1] to id[5] set, there are no pages,
                // and the call returns false through the catch.
                document.Close();


                return true;

            }
            catch (Exception es)
            {
                // Reports the failure through Cautom.trampa, the same way the short-form builder
                // does, and returns false.
                Cautom ma = new Cautom();
                ma.trampa(1, es.Message);
                return false;
            }

        }

    }
}
