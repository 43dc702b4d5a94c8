/*
 * Fills an embedded one-page blank PDF with a Puerto Rico municipal business-volume return or an
 * extension request, drawing boxes, fixed Spanish labels and record values through iTextSharp.
 * Patente1 and Patente1Proroga scan a flat string array for marker elements and read each record's
 * fields at fixed offsets from the marker, writing every record into one file: three pages per
 * return record and two per extension record. Patente2 and Patente3 redraw a single return page
 * for the record at a caller-given offset, each into a file whose name starts with that offset.
 * Every method loads the template, sets pdf_generado, draws at absolute coordinates derived from
 * the template's page size, and closes the document before returning true. The properties act as
 * settings shared by all calls: the output prefix, the fallback year, the header source and two
 * flags. The student flag switches the activated flag on for good, so the VOID stamp is also
 * dropped in later calls.
 */
using System;
using iTextSharp.text.pdf;
using iTextSharp.text;
using System.IO;
using System.Windows.Forms;

namespace GarveMex
{
    /// <summary>
    /// Draws the municipal business-volume return and its extension request over the first page of
    /// an embedded blank PDF. All positions are absolute page coordinates with the origin at the
    /// bottom-left corner. Every row is placed by subtracting multiples of a line step from a
    /// running y value.
    /// </summary>
    public class Classpatentepdf
    {
        /// <summary>
        /// Backing field for datasalidasyactivado. It starts false, so a new instance stamps VOID
        /// on every return page until the caller sets the property or a student-copy run sets it.
        /// No method in the class ever sets it back to false.
        /// </summary>
        bool valbool;
        /// <summary>
        /// Backing field for Vercionestudiantyl, false by default. Patente1 and Patente1Proroga
        /// read it once per record page. Patente2 and Patente3 never read it and are affected only
        /// through the activated flag.
        /// </summary>
        bool valff;
        /// <summary>
        /// Null until the first drawing call. Each of the four drawing methods assigns it before it
        /// opens the output stream.
        /// </summary>
        string pdfgenerado;
        bool valbool80;
        /// <summary>
        /// The default of 0 matches neither header branch. Pages two and three therefore print no
        /// header name until the caller sets 1 or 2.
        /// </summary>
        int tipoplanilla = 0;
        /// <summary>
        /// Empty by default. Every output path is then a bare file name, which FileStream resolves
        /// against the process's current directory.
        /// </summary>
        string direciongenerarpdf = "";
        /// <summary>
        /// Empty by default. In that case a blank year slot in a return record stays blank on page
        /// one, because the fallback that replaces it is itself empty.
        /// </summary>
        string ano = "";
        /// <summary>
        /// Only its DSP member is read, as the marker value that Patente1 compares each array
        /// element against to find where a return record starts.
        /// </summary>
        automlib.Clasedata dt = new automlib.Clasedata();
        /// <summary>
        /// Shared error sink. Patente1, Patente2 and Patente1Proroga pass the number 1 and the
        /// exception message to its trampa method from their catch blocks.
        /// </summary>
        automlib.Cautom c = new automlib.Cautom();
        string servr = "";
        #region constructor
        /// <summary>
        /// Does nothing. All state comes from the field initializers and the property setters, so
        /// the caller sets the output prefix, year, header source and flags after construction and
        /// before the first drawing call.
        /// </summary>
        public Classpatentepdf()
        {

        }
        /// <summary>
        /// When false, each finished page of the return gets a large VOID stamp. The student option
        /// sets it to true during drawing.
        /// </summary>
        public bool datasalidasyactivado
        {
            get { return valbool; }
            // Nothing in the class sets this back to false. Once it is true, whether set by the
            // caller or by a student run, it stays true for the life of the instance.
            set { valbool = value; }
        }
        /// <summary>
        /// Adds a rotated watermark to page one of the return and to both pages of the extension
        /// request. It also switches the activated flag on.
        /// </summary>
        public bool Vercionestudiantyl
        {
            get { return valff; }
            // Setting this to true acts directly only in Patente1 and Patente1Proroga. It reaches
            // Patente2 and Patente3 only through the activated flag, which those two methods set
            // as a side effect.
            set { valff = value; }
        }
        /// <summary>
        /// Full path of the last file written. It is set before writing starts, so after a failed
        /// call it still names the file that was being written.
        /// </summary>
        public string pdf_generado
        {
            // After a call, the caller reads this to find the file that was written, whether the
            // call succeeded or not.
            get { return pdfgenerado; }
            set { pdfgenerado = value; }
        }
        /// <summary>
        /// The file name is appended directly to this prefix, so it must end with a path separator
        /// when it names a folder.
        /// </summary>
        public string Direcion_Generar_pdf
        {
            // Read once at the start of each drawing call. A change between calls affects only the
            // files written by later calls.
            get { return direciongenerarpdf; }
            set { direciongenerarpdf = value; }
        }
        public bool EfileConfirmado
        {
            get { return valbool80; }
            set { valbool80 = value; }
        }
        /// <summary>
        /// Year printed in the tax-year line when the record's own year field is blank.
        /// </summary>
        public string Ano
        {
            get { return ano; }
            // When the record's year is blank, Patente1 writes this value into the caller's array.
            // Patente1Proroga never reads it.
            set { ano = value; }
        }
        /// <summary>
        /// 1 takes the page header name from datas[13] and datas[15], and 2 takes it from
        /// heding[37] and heding[10]. Any other value prints no header name on pages two and three.
        /// </summary>
        public int TipoPlanilla
        {
            // Patente1, Patente2 and Patente3 test it when they draw the header name on pages two
            // and three. Patente1Proroga does not read it.
            get { return tipoplanilla; }
            set { tipoplanilla = value; }
        }
        public string Servidor
        {
            get { return servr; }
            set { servr = value; }
        }
        #endregion

        /// <summary>
        /// Writes every record in datas as pages one to three of the return into one file,
        /// Patnte1.pdf. heding is read only when TipoPlanilla is 2. Returns true after the document
        /// is closed. On any exception it passes the message to c.trampa and returns false.
        /// </summary>
        public bool Patente1(string[] datas, string[] heding, int tIp)
        {
            // One try covers template loading, file creation and every record. An exception at any
            // record skips document.Close, so the file already opened at pdf_generado can be left
            // unfinished.
            try
            {
                // Liera el PDF en blanco. 
                System.Reflection.Assembly assem =
                 System.Reflection.Assembly.GetExecutingAssembly();

                //To specify a resource in an embedded namespace must be: "namespace.resource"
                string nombrec = "GarveMex.PDFENBLANCO.pdf";
                if (tIp == 1)
                {

                    nombrec = "GarveMex.PDFENBLANCO.pdf";
                }

                // GetManifestResourceStream returns null when the name does not match the
                // assembly's default namespace, folder and file name. The resource name must
                // therefore follow those exactly.
                iTextSharp.text.pdf.PdfReader finl = new iTextSharp.text.pdf.PdfReader(assem.GetManifestResourceStream(nombrec));

               int n = finl.NumberOfPages;

                // Only page one of the template is used. Its size sets the size of every output
                // page, so the fixed offsets below assume that page size.
                iTextSharp.text.Rectangle re = finl.GetPageSize(1);

                // Width and height of template page one. Every absolute position below is written
                // as an offset from these two values, so a template of another size moves the
                // whole layout with it.
                float pwp = re.Width;
                float hp = re.Height;

                // l and m are the working horizontal and vertical cursors for page one. They start
                // at the top-right corner and are moved by offsets before anything is drawn.
                float l = pwp;
                float m = hp;
                // A local helper instance, used for number conversion, number formatting and the
                // Company footer text. Errors still go to the field c, not to this object.
                automlib.Cautom ccc = new automlib.Cautom();
                // x and y serve as the box-drawing cursor. xfijo is the left edge of the line
                // captions and, on page three, the start of the underlines.
                float X = l, Y = m, x = l, y = m, xfijo = l;
                // Base line step in points. Most text rows are spaced by multiples of k, so
                // changing it moves the text rows while the boxes, drawn with fixed sizes, stay
                // put.
                float k = 12.1f;
              
                // Extra cursors: on page one they place the tax-period dates, and on page three
                // they place the gasoline section and the municipality table.
                float yv = hp, xa = l;
                // FileMode.Create overwrites any earlier file of the same name. Repeated runs
                // therefore replace the output rather than add to it.
                pdf_generado = Direcion_Generar_pdf + "Patnte1.pdf";
                // The margins do not move anything drawn through cb, because every position below
                // is an explicit page coordinate.
                Document document = new Document(re, 50, 50, 50, 50);

                // If the prefix names a missing folder or the file is open elsewhere, this line
                // throws and the catch reports it before any page exists.
                PdfWriter writer = PdfWriter.GetInstance(document, new FileStream(pdf_generado, FileMode.Create));
                // Open must run before anything is drawn through DirectContent and before the
                // first NewPage.
                document.Open();
                // Direct content is painted over the imported background in call order. Anything
                // drawn later on a page covers what was drawn earlier at the same spot.
                PdfContentByte cb = writer.DirectContent;
                // Courier is used only for the student watermark. The form text uses bold
                // Helvetica with CP1252, which covers the accented Spanish letters, ñ and ¿.
                BaseFont bf = BaseFont.CreateFont(BaseFont.COURIER, BaseFont.CP1250, BaseFont.NOT_EMBEDDED);
                BaseFont arial = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, false);

                // The template is imported once and placed again as the background of every page,
                // so each page starts from the same blank form.
                PdfImportedPage page = writer.GetImportedPage(finl, 1);
                // The loop visits every element, a record's own fields included. A field that
                // happens to equal the marker would therefore start another record at that
                // position.
                for (int i = 0; i < datas.Length; i++)
                {
                    // Each element equal to dt.DSP starts one record. The record's fields are read
                    // at fixed offsets from that position (i + 1 up to i + 129), so the array must
                    // extend at least 130 slots past every marker. Every matching element yields
                    // three pages in the same file.
                    if (dt.DSP == datas[i])
                    {
                        // NewPage must come before AddTemplate so that the background lands on the
                        // new page and not on the last page of the previous record.
                        document.NewPage();
                       
                        // Placed at the origin with no scaling. Because the output page has the
                        // template's size, the background covers the whole page.
                        cb.AddTemplate(page, 0, 0);
                        // The layout variables are moved by the previous record's three pages.
                        // They are reset here so each record starts from the top-left of the page.
                        l = pwp; m = hp; x = l; y = m; k = 12.1f; yv = hp; xa = l;
                        // 8.5-point bold Helvetica is in effect for the first title line. Later
                        // rows switch size as they need.
                        cb.SetFontAndSize(arial, 8.5f);
                        cb.BeginText();
                        // On a page 612 points wide this puts the left edge of the 550-point frame
                        // at 30. m and y drop by 4 × 12.1 = 48.4 points below the top edge.
                        l = l - 582;
                        m = m - k * 4;
                        y = y - k * 4;
                        cb.EndText();

                        // The line width in effect when Stroke runs is what counts. The outer
                        // frame is therefore stroked on its own at 2 points before the inner boxes
                        // are set to 1.
                        cb.Rectangle(l, y - 700, 550, 720);
                        cb.SetLineWidth(2f);
                        cb.Stroke();

                        // 20-point band whose top is the frame's top edge at y + 20. The state
                        // name and the form code are written inside it.
                        cb.Rectangle(l, y, 550, 20);
                        cb.SetLineWidth(1f);
                        cb.Stroke();

                        // Assigning y inside the first call of each row moves the row down. The
                        // other boxes of the same row reuse that y, and the row heights add up
                        // down the page.
                        cb.Rectangle(l, y = y - 70, 450, 70);
                        // The 70-point title row: the title sits on the left, and the 100-wide box
                        // from l + 450 holds the municipality label and value.
                        cb.Rectangle(l + 450, y, 100, 70);

                        // Row for the patent type, fiscal year, phone and employer number. The
                        // cells start at l, l + 275, l + 323 and l + 451, so the values drawn
                        // later at l + 280, l + 350 and l + 462 land 5 to 27 points inside their
                        // cells.
                        cb.Rectangle(l, y = y - 30, 275, 30);
                        cb.Rectangle(l + 275, y, 48, 30);
                        cb.Rectangle(l + 275 + 48, y, 128, 30);
                        cb.Rectangle(l + 275 + 48 + 128, y, 98, 30);

                        // Row for the business name, municipal identification and owner number,
                        // split at l + 275 and l + 375.
                        cb.Rectangle(l, y = y - 30, 275, 30);
                        cb.Rectangle(l + 275, y, 100, 30);
                        cb.Rectangle(l + 275 + 100, y, 175, 30);

                        // Physical-address row. The address cell ends at l + 428, the zip cell
                        // spans 56 points, and the last 66 points hold the SI and NO answer.
                        cb.Rectangle(l, y = y - 30, 428, 30);
                        cb.Rectangle(l + 428, y, 56, 30);
                        cb.Rectangle(l + 428 + 56, y, 66, 30);

                        // Row for business class, business type, employees, payroll and start
                        // date. The cells begin at l, l + 137.5, l + 275, l + 350 and l + 410.
                        cb.Rectangle(l, y = y - 30, 137.5f, 30);
                        cb.Rectangle(l + 137.5f, y, 137.5f, 30);
                        cb.Rectangle(l + 275, y, 75, 30);
                        cb.Rectangle(l + 275 + 75, y, 60, 30);
                        cb.Rectangle(l + 275 + 135, y, 140, 30);

                        // Owner name, owner position and the prior-filing question. The second
                        // cell spans l + 275 to l + 410, and the third starts at l + 410.
                        cb.Rectangle(l, y = y - 30, 275, 30);
                        cb.Rectangle(l + 275, y, 135, 30);
                        cb.Rectangle(l + 275 + 60 + 75, y, 140, 30);

                        // The three identical rows here hold the postal, residential and
                        // main-office addresses. Each is 410 + 70 + 70 points wide.
                        cb.Rectangle(l, y = y - 30, 410, 30);
                        cb.Rectangle(l + 410, y, 70, 30);
                        cb.Rectangle(l + 410 + 70, y, 70, 30);

                        cb.Rectangle(l, y = y - 30, 410, 30);
                        cb.Rectangle(l + 410, y, 70, 30);
                        cb.Rectangle(l + 410 + 70, y, 70, 30);

                        cb.Rectangle(l, y = y - 30, 410, 30);
                        cb.Rectangle(l + 410, y, 70, 30);
                        cb.Rectangle(l + 410 + 70, y, 70, 30);

                        // ENCASILLADO 1 row, 90 points high. It has a 40-wide column for the
                        // rotated label, 395 points for the line captions and 115 points for the
                        // amounts. After this row y stands 70 + 240 + 90 = 400 points below its
                        // starting value.
                        cb.Rectangle(l, y = y - 90, 40, 90);
                        cb.Rectangle(l + 40, y, 395, 90);
                        cb.Rectangle(l + 395 + 40, y, 115, 90);

                        // A 0.5-point-high rectangle serves as a rule 108 points lower, under the
                        // certification text.
                        cb.Rectangle(l, y = y - 108, 550, .5f);

                        // 75 × 75 seal square 165 points further down, at l + 40. The Sello
                        // Notarial caption, drawn later at l + 55, falls inside it.
                        cb.Rectangle(l + 40, y = y - 165, 75, 75);
                        // Closing rule 15 points lower. Traced from the start, y has dropped 70 +
                        // 240 + 90 + 108 + 165 + 15 = 688 points, which is 12 above the frame's
                        // bottom edge at y − 700.
                        cb.Rectangle(l, y = y - 15, 550, .5f);

                        // A single Stroke paints every rectangle queued since the last one, so the
                        // whole grid is drawn at once with a width of 1.
                        cb.Stroke();

                        // A single text block holds every label and value of page one. No path may
                        // be built or painted until the matching EndText.
                        cb.BeginText();
                        
                        // The first title line sits 0.6 × 12.1 = 7.26 points above the y used for
                        // the boxes, inside the top band.
                        m = m + k * .6f;


                        // In every ShowTextAligned call the first argument chooses the alignment
                        // against x (0 left, 1 centre, 2 right). The last argument is the rotation
                        // in degrees, counter-clockwise.
                        cb.ShowTextAligned(0, "Estado Libre Asociado de Puerto Rico", l + 2, m, 0);
                        
                        cb.SetFontAndSize(arial, 7.5f);
                        // Right aligned, so the form code ends at l + 548, two points inside the
                        // frame's right edge at l + 550.
                        cb.ShowTextAligned(2, "OCAM PA01REV.ENERO 2004", l + 548, m, 0);
                        

                        // A step of 24.2 points moves from the top band down into the 70-point
                        // title row.
                        m = m - (k * 2);
                       
                        cb.SetFontAndSize(arial, 14.5f);
                        cb.ShowTextAligned(0, "DECLARACION SOBRE VOLUMEN DE NEGOCIOS", l + 3, m, 0);
                      
                        cb.SetFontAndSize(arial, 7.5f);
                        // The label at l + 470 sits 20 points inside the municipality box that
                        // starts at l + 450.
                        cb.ShowTextAligned(0, "Municipio de:", l + 470, m, 0);
                        // The municipality value is printed 25 points under its label, inside the
                        // 100-wide box on the right.
                        cb.ShowTextAligned(0, datas[98 + i], l + 470, m - 25, 0);
                        

                        // A drop of 30.25 points to the tax-period line, still inside the 70-point
                        // title row.
                        m = m - (k * 2.5f);
                        // An empty or blank year is replaced by the Ano property. The replacement
                        // is written back into the caller's array, since arrays are passed by
                        // reference. A null entry here throws in Trim and the method returns false
                        // through the catch.
                        if (datas[1 + i].Trim() == "")
                            datas[1 + i] = Ano;

                        // The runs of spaces and underscores are part of the layout. The period
                        // dates below are placed over the underscores at fixed x values, so
                        // changing this text moves the blanks away from the dates.
                        cb.ShowTextAligned(0, "PARA EL AÑO NATURAL " + datas[1 + i] + " U OTRO AÑO CONTRIBUTIVO DESDE __________HASTA__________                                                ________________", l + 3, m, 0);
                        // yv keeps a baseline two points above the period line, so the date values
                        // sit on the underscores drawn with that line.
                        yv = m + 2;
                        // pwp − 324 and then 67 further right put the "desde" and "hasta" values
                        // over their blanks.
                        xa = xa - 324;
                        // Seven-point text for the two dates. The size goes back to 9 before the
                        // next label.
                        cb.SetFontAndSize(arial, 7);

                        // Start date at xa − 7 = pwp − 331, which is 281 on a 612-wide page.
                        cb.ShowTextAligned(0, datas[100 + i], xa - 7, yv, 0);
                        xa = xa + 67;
                        // End date at pwp − 257 − 5 = pwp − 262, which is 350 on a 612-wide page.
                        cb.ShowTextAligned(0, datas[101 + i], xa - 5, yv, 0);


                        cb.SetFontAndSize(arial, 9);
                        m = m - (k * 1.7f);
                        // m drops 20.57 points to the instruction line above the first data row.
                        cb.ShowTextAligned(0, "Favor de completar la siguiente información:", l + 3, m, 0);
                        
                        m = m - (k * 1f);
                        cb.SetFontAndSize(arial, 8);
                        // Spaces inside this one string set where each column heading falls. The
                        // values below are placed at x offsets 280, 350 and 462 to match them.
                        cb.ShowTextAligned(0, "Tipo de patente:                                                                                                Año Fiscal   Número de Teléfono del Negocio  Seguro Social Patronal    ", l + 3, m, 0);
                        // The three values print 10 points below the heading line. From left to
                        // right they come from offsets 2, 6 and 5.
                        cb.ShowTextAligned(0, datas[2 + i], l + 280, m - 10, 0);
                        cb.ShowTextAligned(0, datas[6 + i], l + 350, m - 10, 0);
                        cb.ShowTextAligned(0, datas[5 + i], l + 462, m - 10, 0);
                      
                        m = m - (k * 1.2f);
                        cb.SetFontAndSize(arial, 9);
                        // Option row 14.52 points lower. Its labels and X marks are placed by
                        // moving l step by step rather than by fixed offsets.
                        cb.ShowTextAligned(0, "Normal", l + 3, m, 0);
                        // Each option is a label, then an X spot 35 points to the right, then 25
                        // more to the next label. From l this gives Normal at +3, X at +35, Exenta
                        // at +60, X at +95, Oficio at +120, X at +155 and the blank at +180.
                        l = l + 35;
                        // Only the exact string "1" marks an option. Flags at 111 to 113 are
                        // tested on their own, so none, one or several boxes can be marked.
                        if (datas[111 + i] == "1")
                        {
                            cb.ShowTextAligned(0, "X", l, m, 0);
                        }
                        l = l + 25;

                        cb.ShowTextAligned(0, "Exenta", l, m, 0);
                        l = l + 35;
                        if (datas[112 + i] == "1")
                        {
                            cb.ShowTextAligned(0, "X", l, m, 0);
                        }
                        l = l + 25;
                        cb.ShowTextAligned(0, "Oficio", l, m, 0);
                        l = l + 35;
                        if (datas[113 + i] == "1")
                        {
                            cb.ShowTextAligned(0, "X", l, m, 0);
                        }
                        l = l + 25;
                        // After three options l has moved 3 × 60 = 180. The blank therefore starts
                        // at l + 180, measured from the frame edge.
                        cb.ShowTextAligned(0, "___________________", l, m, 0);
                       

                        // The option row moved l to the right, so it is put back to the frame's
                        // left edge before the next row.
                        l = pwp; l = l - 582;

                        m = m - (k * 1.2f);

                     

                        // Seven-point text from here on, for every label and value in the
                        // remaining rows of page one.
                        cb.SetFontAndSize(arial, 7);
                        // One string carries all three headings. Its runs of spaces put the second
                        // and third headings over the values drawn at l + 280 and l + 380.
                        cb.ShowTextAligned(0, "Nombre del Negocio, Industria, Oficina de Servicio o Individuo                                 Num Identificación municipal   Seg. Soc. del Dueño o Representante y/o Reg. Inc.", l + 5, m, 0);
                        // Values print 10 points under the headings: offset 3 at l + 5, offset 4
                        // at l + 280 and offset 15 at l + 380.
                        cb.ShowTextAligned(0, datas[3 + i], l + 5, m - 10, 0);
                        cb.ShowTextAligned(0, datas[4 + i], l + 280, m - 10, 0);
                        cb.ShowTextAligned(0, datas[15 + i], l + 380, m - 10, 0);
                     

                        // 2.6 × 12.1 = 31.46 points, close to the 30-point height of each box row.
                        m = m - (k * 2.6f);
                        cb.ShowTextAligned(0, "Dirección Física del Negocio                                                                                                                                                                          Zona Postal       ¿Nueva Dirección?", l + 5, m, 0);
                        // The address is drawn at l + 2, and the zip from offset 8 at l + 430, two
                        // points inside the zip cell that starts at l + 428.
                        cb.ShowTextAligned(0, datas[7 + i], l + 2, m - 10, 0);
                        cb.ShowTextAligned(0, datas[8 + i], l + 428 + 2, m - 10, 0);
                        // SI is at l + 488 and NO at l + 514. The answer X goes at l + 498 for SI
                        // or at l + 528 for NO, just after the chosen label.
                        cb.ShowTextAligned(0, "SI", l + 428 + 56 + 4, m - 10, 0);
                        cb.ShowTextAligned(0, "NO", l + 428 + 56 + 30, m - 10, 0);
                        // Here "1" marks SI and any other value, empty included, marks NO. One of
                        // the two boxes is therefore always checked. The same rule holds for
                        // offsets 107 to 109.
                        if (datas[106 + i] == "1")
                        {
                            cb.ShowTextAligned(0, "X", l + 428 + 56 + 14, m - 10, 0);
                            cb.ShowTextAligned(0, "X", l + 428 + 56 + 14, m - 10, 0);
                        }
                        else
                        {
                            cb.ShowTextAligned(0, "X", l + 428 + 56 + 44, m - 10, 0);
                            cb.ShowTextAligned(0, "X", l + 428 + 56 + 44, m - 10, 0);
                        }

                        // Another 31.46-point step down to the business-class row.
                        m = m - (k * 2.6f);
                        cb.ShowTextAligned(0, "Clase de Industria, Negocio o Servicio     Tipo de Negocio                                         Núm. de Empleados       Nómina Anual      Fecha en que se estableció el Negocio", l + 5, m, 0);
                        // Offsets 97, 11, 12 and 9 print at l + 5, l + 280, l + 370 and l + 440.
                        // These x values fall in the class, employees, payroll and start-date
                        // cells.
                        cb.ShowTextAligned(0, datas[97 + i], l + 5, m - 10, 0);
                        cb.ShowTextAligned(0, datas[11 + i], l + 280, m - 10, 0);
                        cb.ShowTextAligned(0, datas[12 + i], l + 370, m - 10, 0);
                        cb.ShowTextAligned(0, datas[9 + i], l + 440, m - 10, 0);
                        // The three type labels sit in the second cell from l + 140. Their X marks
                        // go at l + 160, l + 190 and l + 230.
                        cb.ShowTextAligned(0, "Indiv.      Soc.      Corp.", l + 140, m - 10, 0);
                        
                        // Individual, partnership and corporation are three separate flags at 114
                        // to 116, with no rule that only one is set.
                        if (datas[114 + i] == "1")
                        {
                            cb.ShowTextAligned(0, "X", l + 140 + 20, m - 10, 0);
                        }
                        if (datas[115 + i] == "1")
                        {
                            cb.ShowTextAligned(0, "X", l + 140 + 50, m - 10, 0);
                        }
                        if (datas[116 + i] == "1")
                        {
                            cb.ShowTextAligned(0, "X", l + 140 + 90, m - 10, 0);
                        }

                        // 26.62-point step down to the owner row.
                        m = m - (k * 2.2f);
                        cb.ShowTextAligned(0, "Nombre del Dueño o Representante", l + 5, m, 0);
                        cb.ShowTextAligned(0, datas[13 + i], l + 5, m - 10, 0);
                        cb.ShowTextAligned(0, "Posición del Dueño o Representante", l + 280, m, 0);
                        cb.ShowTextAligned(0, datas[14 + i], l + 280, m - 10, 0);
                        // The question starts at l + 412, two points inside the third cell, which
                        // begins at l + 410.
                        cb.ShowTextAligned(0, "¿Radicó usted Declaración de", l + 412, m, 0);
                        // The assignments inside these calls move m down 16 points. Every row
                        // drawn after this one is shifted by the same amount.
                        cb.ShowTextAligned(0, "Volumen de Negocios", l + 412, m = m - 8, 0);
                        cb.ShowTextAligned(0, "en el año pasado?    SI       NO", l + 412, m = m - 8, 0);
                        // The yes and no answers for a prior filing are separate flags at 117 and
                        // 118. Either, both or neither may be marked.
                        if (datas[117 + i] == "1")
                        {
                            // The X for SI is at l + 490 and the X for NO at l + 525, both on the
                            // lowered baseline of the question's last line.
                            cb.ShowTextAligned(0, "X", l + 490, m, 0);
                            cb.ShowTextAligned(0, "X", l + 490, m, 0);
                        }
                        if (datas[118 + i] == "1")
                        {
                            cb.ShowTextAligned(0, "X", l + 525, m, 0);
                            cb.ShowTextAligned(0, "X", l + 525, m, 0);
                        }


                        // Only 15.73 points, because the question text has already moved m down by
                        // 16.
                        m = m - (k * 1.3f);
                        cb.ShowTextAligned(0, "Dirección Postal del Negocio                                                                                                                                                                          Zona Postal       ¿Nueva Dirección?", l + 5, m, 0);
                        // Postal address and zip use the same x positions as the physical-address
                        // row.
                        cb.ShowTextAligned(0, datas[16 + i], l + 2, m - 10, 0);
                        cb.ShowTextAligned(0, datas[17 + i], l + 428 + 2, m - 10, 0);
                        cb.ShowTextAligned(0, "SI", l + 428 + 56 + 4, m - 10, 0);
                        cb.ShowTextAligned(0, "NO", l + 428 + 56 + 30, m - 10, 0);
                        // Offset 107 drives the postal-address answer, with the same SI-or-NO
                        // rule.
                        if (datas[107 + i] == "1")
                        {
                            cb.ShowTextAligned(0, "X", l + 428 + 56 + 14, m - 10, 0);
                            cb.ShowTextAligned(0, "X", l + 428 + 56 + 14, m - 10, 0);
                        }
                        else
                        {
                            cb.ShowTextAligned(0, "X", l + 428 + 56 + 44, m - 10, 0);
                            cb.ShowTextAligned(0, "X", l + 428 + 56 + 44, m - 10, 0);
                        }
                        // Steps of 29.04 points for the residential and main-office rows.
                        m = m - (k * 2.4f);
                        cb.ShowTextAligned(0, "Dirección Residencial del Dueño o Representante                                                                                                                                     Zona Postal       ¿Nueva Dirección?", l + 5, m, 0);
                        cb.ShowTextAligned(0, datas[18 + i], l + 2, m - 10, 0);
                        cb.ShowTextAligned(0, datas[19 + i], l + 428 + 2, m - 10, 0);
                        cb.ShowTextAligned(0, "SI", l + 428 + 56 + 4, m - 10, 0);
                        // Offset 108 drives the residential answer. Here the NO label is drawn
                        // after the X, which changes only the drawing order, not any position.
                        if (datas[108 + i] == "1")
                        {
                            cb.ShowTextAligned(0, "X", l + 428 + 56 + 14, m - 10, 0);
                            cb.ShowTextAligned(0, "X", l + 428 + 56 + 14, m - 10, 0);
                        }
                        else
                        {
                            cb.ShowTextAligned(0, "X", l + 428 + 56 + 44, m - 10, 0);
                            cb.ShowTextAligned(0, "X", l + 428 + 56 + 44, m - 10, 0);
                        }
                        cb.ShowTextAligned(0, "NO", l + 428 + 56 + 30, m - 10, 0);
                        m = m - (k * 2.4f);
                        cb.ShowTextAligned(0, "Dirección Postal de la Oficina Principal del Negocio, Industria u Oficina de Servicio                                                                             Zona Postal       ¿Nueva Dirección?", l + 5, m, 0);
                        cb.ShowTextAligned(0, datas[20 + i], l + 2, m - 10, 0);
                        cb.ShowTextAligned(0, datas[21 + i], l + 428 + 2, m - 10, 0);
                        cb.ShowTextAligned(0, "SI", l + 428 + 56 + 4, m - 10, 0);
                        // Offset 109 drives the main-office answer.
                        if (datas[109 + i] == "1")
                        {
                            cb.ShowTextAligned(0, "X", l + 428 + 56 + 14, m - 10, 0);
                            cb.ShowTextAligned(0, "X", l + 428 + 56 + 14, m - 10, 0);
                        }
                        else
                        {
                            cb.ShowTextAligned(0, "X", l + 428 + 56 + 44, m - 10, 0);
                            cb.ShowTextAligned(0, "X", l + 428 + 56 + 44, m - 10, 0);
                        }
                        cb.ShowTextAligned(0, "NO", l + 428 + 56 + 30, m - 10, 0);
                        // Nine-point font for the rotated box label only. The size drops to 7
                        // right after it.
                        cb.SetFontAndSize(arial, 9);
                        // The 105-point drop places the rotated ENCASILLADO 1 label near the
                        // bottom of its tall box. The first total line then climbs back 70 points.
                        m = m - 105;
                        // Rotated 90 degrees, so it reads upward from m at l + 20, in the middle
                        // of the 40-wide label column.
                        cb.ShowTextAligned(0, "ENCASILLADO 1", l + 20, m, 90);
                        cb.SetFontAndSize(arial, 7);

                        // Spacing of the six total lines. Five steps of 11.1 add up to 55.5 points
                        // between the first line and the last.
                        float kp = 11.1f;
                        // Holds each converted amount just before it is formatted. It is reused
                        // for every converted total on the page.
                        double vpd = 0;
                        
                        cb.ShowTextAligned(0, "Volumen de Negocios (del Encasillado 6, Línea 27, Página 3)..............................................................................................", l + 50, m = m + 70, 0);
                        // Each total line has a fixed underline starting at l + 450. Its amount is
                        // right aligned at l + 540, two points above the baseline.
                        cb.ShowTextAligned(0, "_______________________", l + 450, m, 0);
                        // The text is converted to a number and back to a string before
                        // formatting. vpd.ToString() follows the current culture's number format.
                        vpd = ccc.tranformacadeadouble(datas[22 + i]);
                        // The formatter receives 5 as its second argument for every total on page
                        // one. The page-two amounts pass 1.
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(vpd.ToString(), 5), l + 540, m + 2, 0);
                        m = m - kp;
                        cb.ShowTextAligned(0, "Tasa Contributiva Municipal (del Encasillado 6, Línea 29, Página 3)....................................................................................", l + 50, m, 0);
                        cb.ShowTextAligned(0, "_______________________", l + 450, m, 0);
                        // The tax rate is converted and then printed with a .NET custom format,
                        // not with the formatter used for the money amounts.
                        vpd = ccc.tranformacadeadouble(datas[23 + i]);
                        // Using only '#' placeholders prints a zero rate as an empty string and a
                        // rate below one with no leading zero. For example, 0.055 prints as ".055"
                        // and 1234.5 as "1,234.5", with up to six decimals kept.
                        cb.ShowTextAligned(2, vpd.ToString("###,###,###,###.######"), l + 540, m + 2, 0);
                        
                        m = m - kp;
                        cb.ShowTextAligned(0, "Patente a Pagar (del Encasillado 6, Línea 30, Página 3).........................................................................................................", l + 50, m, 0);
                        cb.ShowTextAligned(0, "_______________________", l + 450, m, 0);
                        // The patent amount is converted and formatted the same way as the
                        // business volume.
                        vpd = ccc.tranformacadeadouble(datas[24 + i]);
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(vpd.ToString(), 5), l + 540, m + 2, 0);
                        m = m - kp;
                        cb.ShowTextAligned(0, "Penalidad (del Encasillado 6, Línea 32, Página 3)....................................................................................................................", l + 50, m, 0);
                        cb.ShowTextAligned(0, "_______________________", l + 450, m, 0);
                        // Penalty and discount are passed to the formatter as the raw field text,
                        // without the conversion to a number used on the lines around them.
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[25 + i], 5), l + 540, m + 2, 0);
                        m = m - kp;
                        cb.ShowTextAligned(0, "Descuento (del Encasillado 6, Línea 33, Página 3)..................................................................................................................", l + 50, m, 0);
                        cb.ShowTextAligned(0, "_______________________", l + 450, m, 0);
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[26 + i], 5), l + 540, m + 2, 0);
                        m = m - kp;
                        // The credit is converted before its caption is drawn. The order has no
                        // effect, since vpd is used only after the caption.
                        vpd = ccc.tranformacadeadouble(datas[27 + i]);
                        cb.ShowTextAligned(0, "Crédito por Contribuciones Similares a las Patentes Pagadas Fuera de Puerto Rico (del Enc. 6, Línea 34, Página 3)...", l + 50, m, 0);
                        cb.ShowTextAligned(0, "_______________________", l + 450, m, 0);
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(vpd.ToString(), 5), l + 540, m + 2, 0);

                        vpd = ccc.tranformacadeadouble(datas[28 + i]);
                        m = m - kp;
                        cb.ShowTextAligned(0, "Total a Pagar (del Encasillado 6, Línea 35, Página 3).............................................................................................................", l + 50, m, 0);
                        cb.ShowTextAligned(0, "_______________________", l + 450, m, 0);
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(vpd.ToString(), 5), l + 540, m + 2, 0);
                        cb.SetFontAndSize(arial, 14.5f);
                        // The certification heading is 30 points below the last total line, at l +
                        // 220 in 14.5-point text.
                        cb.ShowTextAligned(0, "Certificación", l + 220, m = m - 30, 0);
                        cb.SetFontAndSize(arial, 7);
                        // The four certification lines are 0.7 × 12.1 = 8.47 points apart.
                        cb.ShowTextAligned(0, "Certifico que el Volumen de Negocios aquí declarado ha sido calculado siguiendo las disposiciones de la Ley 113 del 10 de julio de 1974, según enmendada, Ley", l + 10, m = m - k, 0);
                        cb.ShowTextAligned(0, "de Patentes Municipales; que los anejos financieros que se acompañan están de acuerdo a los Libros de Contabilidad de este negocio al ________ de", l + 10, m = m - k * .7f, 0);
                        cb.ShowTextAligned(0, "________ de ________ y la copia de las páginas o anejos de la Planilla de Contribución sobre Ingresos donde se detallan los Ingresos Brutos y Gastos de", l + 10, m = m - k * .7f, 0);
                        cb.ShowTextAligned(0, "Operación son copia fiel y exacta de los radicados ante el Departamento de Hacienda.", l + 10, m = m - k * .7f, 0);
                        
                        // 26.62 points below the last certification line, for the date and
                        // signature lines.
                        m = m - (k * 2.2f);
                        // The Fecha caption sits 10 points below the left underline, which starts
                        // at l + 10.
                        cb.ShowTextAligned(0, "Fecha", l + 70, m - 10, 0);
                        cb.ShowTextAligned(0, "______________________________", l + 10, m, 0);
                        cb.ShowTextAligned(0, "_____________________________________________________________", l + 300, m, 0);
                        // The two signature caption lines are 10 points apart, under the
                        // right-hand underline that starts at l + 300.
                        cb.ShowTextAligned(0, "Firma de la Persona Sujeta al Pago de Patente o", l + 340, m = m - 10, 0);
                        cb.ShowTextAligned(0, "su agente Autorizado", l + 378, m = m - 10, 0);
                       
                        // A 24.2-point drop to the oath heading.
                        m = m - (k * 2);
                        cb.SetFontAndSize(arial, 14);
                        cb.ShowTextAligned(0, "Juramento", l + 225, m, 0);
                        cb.SetFontAndSize(arial, 7);
                        m = m - (k * 1);
                        cb.ShowTextAligned(0, "Firma del Contribuyente o su Agente Autorizado: __________________________________________", l + 10, m, 0);
                        cb.ShowTextAligned(0, "Aff. # _____________", l + 445, m, 0);
                        // Offset 99 prints on the Aff. # blank, 20 points right of where that
                        // label starts.
                        cb.ShowTextAligned(0, datas[99 + i], l + 465, m + 2, 0);
                        

                        m = m - (k * 1.2f);
                        // Offsets 102 and 103 fill the two blanks of the sworn line, at l + 115
                        // and l + 350, two points above its baseline.
                        cb.ShowTextAligned(0, datas[102 + i], l + 115, m + 2, 0);
                        cb.ShowTextAligned(0, datas[103 + i], l + 350, m + 2, 0);
                        cb.ShowTextAligned(0, "Jurado y suscrito ante mi por __________________________________________________ , ______________________________________________ .", l + 10, m, 0);
                        // Caption under the first blank, 8 points lower.
                        cb.ShowTextAligned(0, "(nombre)", l + 180, m - 8, 0);
                        m = m - (k * 1.3f);
                        // Offset 104 fills the blank after "vecino de", two points above the
                        // baseline.
                        cb.ShowTextAligned(0, datas[104 + i], l + 115, m + 2, 0);
                        cb.ShowTextAligned(0, "mayor de edad y vecino de ________________________________________________ , Puerto Rico a quien conozco personalmente o identifico", l + 10, m, 0);
                        m = m - (k * 1.2f);
                        // Offset 105 at l + 165 shares its baseline with the line beginning
                        // "mediante formas alternas", which is drawn at the same m a few calls
                        // below.
                        cb.ShowTextAligned(0, datas[105 + i], l + 165, m + 2, 0);
                        // The fields at offsets 125, 126 and 128 share one baseline. They are
                        // spread along the "mayor de edad" line at x offsets 201, 240 and 335.
                        cb.ShowTextAligned(0, datas[125 + i], l + 201, m + 2, 0);
                        cb.ShowTextAligned(0, datas[126 + i], l + 240, m + 2, 0);
                        cb.ShowTextAligned(0, datas[128 + i], l + 335, m + 2, 0);
                        
                        cb.ShowTextAligned(0, "mediante formas alternas confiables hoy ________ de ________ de ________ en la ciudad de _____________________________________________ , Puerto Rico.", l + 10, m, 0);
                       
                        m = m - (k * 1.2f);
                        // The seal caption is 37 points below m, inside the 75-point square drawn
                        // earlier.
                        cb.ShowTextAligned(0, "Sello Notarial", l + 55, m - 37, 0);
                        m = m - (k * 2);
                        // m goes down 24.2 and then 37 more, to the two signature underlines of
                        // the official who administers the oath.
                        cb.ShowTextAligned(0, "______________________________________", l + 200, m = m - 37, 0);
                        cb.ShowTextAligned(0, "Firma del Oficial que Administra", l + 210 + 9, m - 8, 0);
                        cb.ShowTextAligned(0, "el Juramento", l + 215 + 9, m - 18, 0);

                        // Offset 129 prints on the right-hand underline at l + 397.
                        cb.ShowTextAligned(0, datas[129 + i], l + 397, m + 2, 0);
                        cb.ShowTextAligned(0, "______________________________________", l + 395, m, 0);
                        cb.ShowTextAligned(0, "Título del Oficial que Administra", l + 410 + 4, m - 8, 0);
                        cb.ShowTextAligned(0, "el Juramento", l + 415 + 4, m - 18, 0);

                        // The final instruction line, another 37 points lower.
                        cb.ShowTextAligned(0, "Vea instrucciones en página 4 antes de completar esta declaración.", l + 151, m = m - 37, 0);
                        cb.SetFontAndSize(arial, 6);
                        // hp − hp + 30 is simply 30 points above the bottom edge, whatever the
                        // page height.
                        cb.ShowTextAligned(2, ccc.Company, pwp - 250, hp - hp + 30, 0);
                        // Closes page one's text block. The watermark and VOID blocks below open
                        // their own.
                        cb.EndText();
                     
                        if (Vercionestudiantyl)
                        {
                            // A student copy forces the activated flag on, so the VOID stamp below
                            // is never drawn for it. The flag is a field and stays true after this
                            // call returns. Later calls on the same instance, Patente2 and
                            // Patente3 included, therefore also skip VOID.
                            datasalidasyactivado = true;
                            // 17-point Courier for the watermark. This is the only place bf is
                            // drawn with.
                            cb.SetFontAndSize(bf, 17f);
                            cb.BeginText();
                            // The watermark is drawn rotated 90 degrees as two vertical bands, 420
                            // and 220 points in from the right edge.
                            cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", pwp - 420, hp - 52, 90);
                            // Both bands are right aligned at hp − 52 and rotated 90 degrees, so
                            // each ends 52 points below the top and runs downward from there.
                            cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", pwp - 220, hp - 52, 90);
                            cb.EndText();
                        }
                        // VOID is drawn after all other content on the page, so it lies on top of
                        // the form. The test reads the field as it stands now, which includes any
                        // change made by the student branch just above.
                        if (datasalidasyactivado == false)
                        {
                            // A 170-point VOID, right aligned to pwp − 20, with its baseline 352
                            // points below the top, which is 440 on a 792-high page.
                            cb.SetFontAndSize(arial, 170);
                            cb.BeginText();
                            cb.ShowTextAligned(2, "VOID", pwp - 20, hp - 352, 0);
                            cb.EndText();
                        }
                        //Termino la pagina primera del original
                        //Comienza la segunda
                        l = pwp; m = hp; x = l; y = m; k = 12.1f; yv = hp; xa = l;
                        // Page two starts here. Its coordinates come from the reset just above,
                        // not from where page one ended.
                        document.NewPage();
                        // The same imported template goes under page two.
                        cb.AddTemplate(page, 0, 0);

                        cb.SetFontAndSize(arial, 8.5f);
                        cb.BeginText();
                        // x − pwp + 15 with x equal to pwp always gives 15, whatever the page
                        // width.
                        x = x - pwp;
                        // x = 15 is the left edge of every box on page two.
                        x = x + 15f;
                        // y = hp − 20 is the top edge of the three label columns and of the
                        // content bands.
                        y = y - 20f;
                        cb.EndText();
                        // Outermost label column, 30 × 700, running from y − 700 to y, for the
                        // rotated box numbers.
                        cb.Rectangle(x, y - 700f, 30f, 700f);
                        cb.SetLineWidth(1f);
                        // The second and third columns are 550 high. They end at y − 550, where
                        // box 4's full-width band begins.
                        cb.Rectangle(x + 30f, y - 550f, 30f, 550f);
                        cb.Rectangle(x + 60f, y - 550f, 30f, 550f);
                        // A 1-point-high rectangle serves as a horizontal rule across the three
                        // label columns.
                        cb.Rectangle(x, y - 150f, 90f, 1f);

                        // Content bands from x + 60 to x + 590, 530 wide, stacked downward at 100,
                        // 50, 250 and 150 points, ending at y − 550.
                        cb.Rectangle(x + 60f, y - 100f, 530f, 100f);
                        cb.Rectangle(x + 60f, y - 150f, 530f, 50f);
                        cb.Rectangle(x + 60f, y - 400f, 530f, 250f);
                        cb.Rectangle(x + 60f, y - 550f, 530f, 150f);
                        // Box 4's band covers the full 590 width, from y − 700 to y − 550.
                        cb.Rectangle(x, y - 700f, 590f, 150f);
                        cb.Rectangle(x + 90f, y - 700f, 1f, 150f);
                        // A 1-wide rule at x + 500, the full 700 height, separating the amount
                        // column from the captions.
                        cb.Rectangle(x + 500f, y - 700f, 1f, 700f);

                        // Smaller rectangles, all 105 wide, four at x + 395 and one at x + 290.
                        // They are stroked together with the rest of the grid.
                        cb.Rectangle(x + 395f, y - 335f, 105f, 165f);
                        cb.Rectangle(x + 290f, y - 295f, 105f, 40f);
                        cb.Rectangle(x + 395f, y - 385f, 105f, 30f);
                        cb.Rectangle(x + 395f, y - 455f, 105f, 45f);
                        cb.Rectangle(x + 395f, y - 640f, 105f, 45f);

                        // One Stroke paints every rectangle queued since page two began, at width
                        // 1.
                        cb.Stroke();
                        cb.BeginText();

                        cb.SetFontAndSize(arial, 10f);
                        // The rotated labels read upward from their y values. Offsets of 110, 350
                        // and 670 below y put the box numbers in the upper, middle and lower parts
                        // of the outer column.
                        cb.ShowTextAligned(0, "ENCASILLADO 2", x + 20f, y - 110, 90);
                        cb.SetFontAndSize(arial, 7.5f);
                        // Sub-labels in the second and third columns, at x + 48 to x + 80, name
                        // the sections of box 2.
                        cb.ShowTextAligned(0, "COMERCIO,INDUSTRIA O SERVICIO", x + 48f, y - 140, 90);
                        cb.ShowTextAligned(0, "ACTIVIDAD", x + 70f, y - 145, 90);
                        cb.ShowTextAligned(0, "FINANCIERA", x + 80f, y - 147, 90);
                        cb.ShowTextAligned(0, "ACTIVIDAD COMERCIAL", x + 75f, y - 92, 90);

                        cb.SetFontAndSize(arial, 10f);
                        cb.ShowTextAligned(0, "ENCASILLADO 3", x + 20f, y - 350, 90);
                        cb.SetFontAndSize(arial, 7.5f);
                        cb.ShowTextAligned(0, "BANCOS COMERCIALES,ASOCIACION DE AHORRO Y PRESTAMO, BANCOS MUTUALISTAS O DE AHORRO", x + 50, y - 545, 90);
                        cb.ShowTextAligned(0, "Sucursal(es) y/o Casa Principal", x + 75, y - 545, 90);
                        cb.ShowTextAligned(0, "Operaciones Totales de la Organización", x + 75, y - 345, 90);


                        cb.SetFontAndSize(arial, 10f);
                        cb.ShowTextAligned(0, "ENCASILLADO 4", x + 20f, y - 670, 90);
                        cb.SetFontAndSize(arial, 7.5f);
                        cb.ShowTextAligned(0, "Otros Negocios Financieros", x + 60, y - 680, 90);

                        // l = pwp − 582, the same left edge as on page one. The amount column is
                        // built from it below.
                        l = l - 582;
                        m = m - (k * 4);
                        y = y - (k * 4);
                        // m has now dropped 4.8 × 12.1 = 58.08 points below the top.
                        m = m - (k * .8f);
                        // The header name is read from datas[13] and datas[15] at the start of the
                        // array, not offset by i. Every record's pages two and three therefore
                        // show the same name.
                        if (TipoPlanilla == 1)
                            cb.ShowTextAligned(0, datas[13] + " " + datas[15], pwp - 400, hp - 14, 0);
                        if (TipoPlanilla == 2)
                            cb.ShowTextAligned(0, heding[37] + " " + heding[10], pwp - 400, hp - 14, 0);
                        // Together with the two steps above, m ends 4.3 × 12.1 = 52.03 points
                        // below the top.
                        m = m + (k * .5f);

                        // xa equals pwp here, so xfijo is always 120, the left edge of the line
                        // labels.
                        xfijo = xa; xfijo = xfijo - pwp; xfijo = xfijo + 120;
                        // xp2 = pwp − 432, the left edge of both section titles, which is 180 on a
                        // 612-wide page.
                        float xp2 = l + 150;

                        cb.SetFontAndSize(arial, 10f);
                        // The title sits five points above m.
                        cb.ShowTextAligned(0, "DETERMINACION DEL VOLUMEN DE NEGOCIOS", xp2, m + 5, 0);
                        cb.SetFontAndSize(arial, 7.5f);
                        // "Página 2" is right aligned 15 points above m, ending at l + 548.
                        cb.ShowTextAligned(2, "Página 2", l + 548f, m + 15, 0);
                        // A 24.2-point drop to the first numbered line.
                        m = m - (k * 2f);

                        // l = pwp − 562 here, the base for the += in the amount call that follows.
                        l = l + 20;
                        // Captions and their $ underlines print three points below m. Amounts
                        // print on m itself, so they sit just above the underline.
                        cb.ShowTextAligned(0, "1.  INGRESO BRUTO DEL ANO DE CONTABILIDAD INMEDIATAMENTE ANTERIOR AL ACTUAL", xfijo, m - 3, 0);
                        cb.ShowTextAligned(0, "$__________________", xfijo + 400, m - 3, 0);
                        // The "+=" inside the call sets l to the right-hand amount column. On a
                        // 612-wide page l goes from 30 to 50 and then to 580. Later steps of 85
                        // move between the columns at 580, 495 and 410, while the underlines sit
                        // at 520, 420 and 320.
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[29 + i], 1), l += 530, m, 0);
                        // 14.52 points down to item 2.
                        m = m - (k * 1.2f);

                        cb.ShowTextAligned(0, "2.  Menos: Devoluciones en Ventas", xfijo, m - 3, 0);
                        cb.ShowTextAligned(0, "$__________________", xfijo + 400, m - 3, 0);
                        // Item 2 stays in the right column at l, still 580 on a 612-wide page.
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[30 + i], 1), l, m, 0);
                        m = m - (k * 1.5f);

                        cb.ShowTextAligned(0, "3.  Ingreso Bruto Ajustado(Traslade al Encasillado 6, Línea 27A Columna A,Pagina 3)", xfijo, m - 3, 0);
                        cb.ShowTextAligned(0, "$__________________", xfijo + 400, m - 3, 0);
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[31 + i], 1), l, m, 0);
                        // A 33.88-point gap before item 4.
                        m = m - (k * 2.8f);

                        cb.ShowTextAligned(0, "4.  Intereses Recibidos o Devengados Sobre Préstamos Concedidos en Puerto Rico", xfijo, m - 3, 0);
                        // Second caption line of item 4, 9.68 points lower. The amount uses this
                        // lower baseline.
                        m = m - (k * .8f);
                        cb.ShowTextAligned(0, "\t\t\t\t\t(Traslade al Encasillado 6, Línea 27b Columna B,Pagina 3)", xfijo, m - 3, 0);
                        cb.ShowTextAligned(0, "$__________________", xfijo + 400, m - 3, 0);
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[32 + i], 1), l, m, 0);
                        // 36.3 points down to the heading of box 3.
                        m = m - (k * 3f);
                        cb.SetFontAndSize(arial, 10f);
                        cb.ShowTextAligned(0, "(PARA SER COMPLETADO POR LA CASA PRINCIPAL)", xp2, m + 5, 0);
                        cb.SetFontAndSize(arial, 7.5f);
                        m = m - (k * 2);
                        // First step left. Amounts 5 to 8 end at 495 on a 612-wide page, next to
                        // underlines that start at xfijo + 300.
                        l = l - 85;
                        cb.ShowTextAligned(0, "5.   Intereses Recibidos o Devengados SobrePréstamos", xfijo, m - 3, 0);
                        cb.ShowTextAligned(0, "$__________________", xfijo + 300, m - 3, 0);
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[33 + i], 1), l, m, 0);
                        m = m - (k * 1.5f);

                        cb.ShowTextAligned(0, "6.  Cargos por Servicios", xfijo, m - 3, 0);
                        cb.ShowTextAligned(0, "$__________________", xfijo + 300, m - 3, 0);
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[34 + i], 1), l, m, 0);
                        m = m - (k * 1.5f);

                        cb.ShowTextAligned(0, "7.  Rentas", xfijo, m - 3, 0);
                        cb.ShowTextAligned(0, "$__________________", xfijo + 300, m - 3, 0);
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[35 + i], 1), l, m, 0);
                        m = m - (k * 1.5f);

                        cb.ShowTextAligned(0, "8.  Ingreso Bruto en la Venta de Valores", xfijo, m - 3, 0);
                        cb.ShowTextAligned(0, "$__________________", xfijo + 300, m - 3, 0);
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[36 + i], 1), l, m, 0);
                        m = m - (k * 1.5f);
                        // Second step left. Items 9 and 10 end at 410, with underlines from xfijo
                        // + 200.
                        l = l - 85;
                        cb.ShowTextAligned(0, "9.  Ingreso Bruto en la Venta de Propiedades", xfijo, m - 3, 0);
                        cb.ShowTextAligned(0, "$__________________", xfijo + 200, m - 3, 0);
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[37 + i], 1), l, m, 0);
                        m = m - (k * 1.5f);

                        cb.ShowTextAligned(0, "10.  Menos: Costo de la Propiedad Vendida", xfijo, m - 3, 0);
                        cb.ShowTextAligned(0, "$__________________", xfijo + 200, m - 3, 0);
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[38 + i], 1), l, m, 0);
                        m = m - (k * 1.5f);
                        // Back to 495 for items 11 and 12.
                        l = l + 85;

                        cb.ShowTextAligned(0, "11.  Ingreso Bruto Ajustado  en la Venta de la Propiedad", xfijo, m - 3, 0);
                        cb.ShowTextAligned(0, "$__________________", xfijo + 300, m - 3, 0);
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[39 + i], 1), l, m, 0);
                        m = m - (k * 1.5f);

                        cb.ShowTextAligned(0, "12.  Otros Ingresos Recibidos", xfijo, m - 3, 0);
                        cb.ShowTextAligned(0, "$__________________", xfijo + 300, m - 3, 0);
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[40 + i], 1), l, m, 0);
                        m = m - (k * 1.5f);
                        // Item 13 goes back to 580, the total column.
                        l = l + 85;
                        cb.ShowTextAligned(0, "13. Ingreso Bruto del Año de Contabilidad Inmediatamente Anterior al Actual", xfijo, m - 3, 0);
                        cb.ShowTextAligned(0, "$__________________", xfijo + 400, m - 3, 0);
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[41 + i], 1), l, m, 0);
                        m = m - (k * 1.5f);
                        // Item 14 is again a middle-column value at 495.
                        l = l - 85;
                        cb.ShowTextAligned(0, "14.  Menos: Pérdidas en operaciones sobre valores (No debe exceder", xfijo, m - 3, 0);
                        m = m - (k * 1f);
                        cb.ShowTextAligned(0, "\t\t\t\t\t\tdel total de las ganancias obtenidas por los mismos)", xfijo, m - 3, 0);
                        cb.ShowTextAligned(0, "$__________________", xfijo + 300, m - 3, 0);
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[42 + i], 1), l, m, 0);
                        m = m - (k * 1.8f);
                        // Item 15 returns to 580.
                        l = l + 85;

                        cb.ShowTextAligned(0, "15.  Ingreso Bruto Ajustado Total de la Organización", xfijo, m - 3, 0);
                        cb.ShowTextAligned(0, "$__________________", xfijo + 400, m - 3, 0);
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[43 + i], 1), l, m, 0);
                        m = m - (k * 2.5f);
                        // Items 16 and 17 at 495.
                        l = l - 85;
                        cb.ShowTextAligned(0, "16. Total de depósitos de la organización en Puerto Rico ", xfijo, m - 3, 0);
                        cb.ShowTextAligned(0, "$__________________", xfijo + 300, m - 3, 0);
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[44 + i], 1), l, m, 0);
                        m = m - (k * 1.65f);

                        cb.ShowTextAligned(0, "17. Total de depósitos de Sucursal(es) en este municipio", xfijo, m - 3, 0);
                        cb.ShowTextAligned(0, "$__________________", xfijo + 300, m - 3, 0);
                        // Offset 45 is printed as given, without going through the formatter.
                        cb.ShowTextAligned(2, datas[45 + i], l, m, 0);

                        m = m - (k * 2.5f);
                        // Items 18 to 20 at 580.
                        l = l + 85;

                        cb.ShowTextAligned(0, "18.   Proporción que guarda el total de depósito de la(s) sucursales(es) con depósitos", xfijo, m - 3, 0);
                        m = m - (k * 1f);
                        cb.ShowTextAligned(0, "\t\t\t\t\t\tTotales de la Organización(Divida la partida 17 entre la partida 16 y anote", xfijo, m - 3, 0);
                        m = m - (k * 1f);
                        cb.ShowTextAligned(0, "\t\t\t\t\t\tEl resultado aquí", xfijo, m - 3, 0);
                        cb.ShowTextAligned(0, "$__________________", xfijo + 400, m - 3, 0);
                        // The ratio goes to the same formatter with argument 1, like the amounts
                        // around it.
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[46 + i], 1), l, m, 0);
                        m = m - (k * 1.5f);

                        cb.ShowTextAligned(0, "19. Ingreso Bruto Ajustado de Sucursal(es) o Casa Principal en este Municipo ", xfijo, m - 3, 0);
                        m = m - (k * 1f);
                        cb.ShowTextAligned(0, "\t\t\t\t\t\t(Multiplique la partida 15 por la partida 18)  Traslade al Encasillado 6 línea 27C", xfijo, m - 3, 0);
                        m = m - (k * 1f);
                        cb.ShowTextAligned(0, "\t\t\t\t\t\tColumna B Página 3", xfijo, m - 3, 0);
                        cb.ShowTextAligned(0, "$__________________", xfijo + 400, m - 3, 0);
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[47 + i], 1), l, m, 0);
                        m = m - (k * 2.5f);

                        cb.ShowTextAligned(0, "20.  Ingreso Bruto del Año de Contabilidad Inmediatamente Anterior al Actual", xfijo, m - 3, 0);
                        cb.ShowTextAligned(0, "$__________________", xfijo + 400, m - 3, 0);
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[48 + i], 1), l, m, 0);
                        m = m - (k * 2.5f);
                        // Items 21A and 21B in the 495 column.
                        l = l - 85;
                        cb.ShowTextAligned(0, "21.  Menos:  ", xfijo, m - 3, 0);
                        m = m - (k * 1f);
                        cb.ShowTextAligned(0, "\t\t\t\t\t\tA) Costo de la Propiedad Vendida", xfijo, m - 3, 0);
                        cb.ShowTextAligned(0, "$__________________", xfijo + 300, m - 3, 0);
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[49 + i], 1), l, m, 0);
                        m = m - (k * 1f);

                        cb.ShowTextAligned(0, "\t\t\t\t\t\tB) Pérdidas en operaciones sobre valores (No debe exceder", xfijo, m - 3, 0);
                        m = m - (k * 1f);
                        cb.ShowTextAligned(0, "\t\t\t\t\t\tdel total de las ganancias obtenidas por los mismos)", xfijo, m - 3, 0);
                        // The 21B amount goes on the baseline of the second caption line. It is
                        // drawn before its underline, which changes only the drawing order.
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[50 + i], 1), l, m, 0);
                        cb.ShowTextAligned(0, "$__________________", xfijo + 300, m - 3, 0);
                        m = m - (k * 1.5f);
                        // Item 22 ends at 580.
                        l = l + 85;

                        cb.ShowTextAligned(0, "22.  Ingreso Bruto Ajustado (Traslade al Encasillado 6, línea 27d columna b, pagina 3)", xfijo, m - 3, 0);
                        cb.ShowTextAligned(0, "$__________________", xfijo + 400, m - 3, 0);
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[51 + i], 1), l, m, 0);
                        // A 56.87-point drop to the bottom band.
                        m = m - (k * 4.7f);


                        // Ends the text block before the black band's path is built.
                        cb.EndText();
                        // The black band is drawn outside the text block, because path painting is
                        // not allowed between BeginText and EndText.
                        cb.Rectangle(x, m, 591f, 20);
                        // The fill color is still black here, so the band is painted black.
                        cb.Fill();

                        // Fill color also colors text, so the band's caption is white and black is
                        // restored straight after. Leaving it white would make the following text
                        // invisible.
                        cb.SetColorFill(Color.WHITE);
                        cb.BeginText();
                        cb.SetFontAndSize(arial, 11f);
                        // White 11-point caption, 3 points above the band's bottom edge, at x +
                        // 110.
                        cb.ShowTextAligned(0, "Vea instrucciones en Página 4 antes de completar esta declaración.", x + 110, m + 3, 0);
                        cb.SetColorFill(Color.BLACK);
                        cb.SetFontAndSize(arial, 7.5f);
                        cb.SetFontAndSize(arial, 6);
                        // On pages two and three the company line is 45 points above the bottom
                        // edge, where page one uses 30.
                        cb.ShowTextAligned(2, ccc.Company, pwp - 250, hp - hp + 45, 0);
                        cb.EndText();
                        // Each page of the return carries its own VOID stamp. The stamp is not
                        // carried over from page one.
                        if (datasalidasyactivado == false)
                        {
                            cb.SetFontAndSize(arial, 170);
                            cb.BeginText();
                            cb.ShowTextAligned(2, "VOID", pwp - 20, hp - 352, 0);
                            cb.EndText();
                        }

                        //Termino la pagina segunda del original
                        //Comienza la trecera
                        l = pwp; m = hp; x = l; y = m; k = 12.1f; yv = hp; xa = l;
                        document.NewPage();
                        cb.AddTemplate(page, 0, 0);
                        cb.SetFontAndSize(arial, 8.5f);
                        cb.BeginText();
                        cb.EndText();
                        // Width 1 applies to every rectangle stroked on page three.
                        cb.SetLineWidth(1f);
                        x = x - pwp;
                        // x = 15 again, the left edge of page three's grid.
                        x = x + 15f;
                        // y = hp − 15, five points higher than the grid top on page two.
                        y = y - 15f;
                        // Strip for the rotated ENCASILLADO 5 label, 30 × 200, from y − 200 to y.
                        cb.Rectangle(x, y - 200f, 30f, 200f);
                        // This Fill paints only the first rectangle, the black strip behind
                        // ENCASILLADO 5. The rectangles after it are queued and only stroked at
                        // the Stroke further down.
                        cb.Fill();
                        // The upper area for box 5: columns at x + 30 and x + 60, a caption area
                        // from x + 90 to x + 580, and a rule at x + 490.
                        cb.Rectangle(x + 30f, y - 200f, 30f, 200f);
                        cb.Rectangle(x + 60f, y - 200f, 30f, 200f);
                        cb.Rectangle(x + 90f, y - 200f, 490f, 200f);
                        cb.Rectangle(x + 490f, y - 200f, 1f, 200f);

                        // Box 6 area, 550 × 350, from y − 550 to y − 200, right of its own 30-wide
                        // label column.
                        cb.Rectangle(x + 30f, y - 550f, 550f, 350f);
                        cb.Rectangle(x, y - 550f, 30f, 350f);
                        // Bottom band for the municipality table, 580 × 150, from y − 700 to y −
                        // 550.
                        cb.Rectangle(x, y - 700f, 580f, 150f);

                        // Two 90-wide columns for the box 6 amounts: x + 490 to x + 580 holds
                        // column B, and x + 400 to x + 490 holds column A. With l = pwp − 37 on a
                        // 612-wide page, column B values end at 575 and column A values at 485.
                        cb.Rectangle(x + 490f, y - 550f, 90f, 340f);
                        cb.Rectangle(x + 400f, y - 400f, 90f, 190f);

                        // Every rectangle queued after the Fill is stroked here.
                        cb.Stroke();
                        cb.BeginText();

                        // "Página 3" ends at x + 580, the frame's right edge, five points above
                        // the grid's top edge.
                        cb.ShowTextAligned(2, "Página 3", x + 490f + 90f, y + 5f, 0);
                        if (TipoPlanilla == 1)
                            cb.ShowTextAligned(0, datas[13] + " " + datas[15], pwp - 400, y + 5f, 0);
                        if (TipoPlanilla == 2)
                            cb.ShowTextAligned(0, heding[37] + " " + heding[10], pwp - 400, y + 5f, 0);

                        l = l - 582;
                        y = y - (k * 4);
                        cb.SetFontAndSize(arial, 11f);
                        cb.ShowTextAligned(0, "Determinación del Volumen de Negocios\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\tGasolina", pwp - 400, hp - 30, 0);

                        // The white label falls on the black strip filled above. It is switched
                        // back to black at once for ENCASILLADO 6, which sits on white.
                        cb.SetColorFill(Color.WHITE);
                        // ENCASILLADO 5 reads upward from hp − 155, inside the black strip that
                        // runs from hp − 215 to hp − 15.
                        cb.ShowTextAligned(0, "ENCASILLADO 5", x + 20, hp - 155, 90);
                        cb.SetColorFill(Color.BLACK);
                        // ENCASILLADO 6 reads upward from hp − 405, in box 6's 30-wide column,
                        // which runs from hp − 565 to hp − 215.
                        cb.ShowTextAligned(0, "ENCASILLADO 6", x + 20, hp - 405, 90);
                        cb.SetFontAndSize(arial, 7.5f);

                        // Sub-labels of box 5 in the second and third columns.
                        cb.ShowTextAligned(0, "ESTACIONES DE GASOLINA", x + 45, hp - 165, 90);
                        cb.ShowTextAligned(0, "AL DETAL", x + 75, hp - 135, 90);
                        // xa = pwp − 500, which is 112 on a 612-wide page. It is the caption
                        // column for items 23 to 26.
                        xa = xa - 500;
                        // yv starts 48.4 points below the top.
                        yv = yv - (k * 4);
                        // k = 13.6 spaces the gasoline lines.
                        k = k + 1.5f;
                        cb.ShowTextAligned(0, "23. Galones de Gasolina Comprados según la Certificación del suplidor", xa, yv - 3, 0);
                        cb.ShowTextAligned(0, "\t\t________________", xa + 400, yv - 3, 0);
                        // The dot leaders are right aligned to x + 485, five points left of the
                        // rule at x + 490.
                        cb.ShowTextAligned(2, "..............................................................", x + 485, yv - 3, 0);
                        // l becomes pwp − 37 and serves as the right edge for every amount on this
                        // page until it is shifted between the A and B columns.
                        cb.ShowTextAligned(2, datas[52 + i], l = l + 545, yv, 0);
                        yv = yv - (k * 1f);
                        cb.ShowTextAligned(0, "\t\t\t\t\t\t\t\t\t\t\t\t23.A. Ingresos venta", xa, yv - 3, 0);
                        cb.ShowTextAligned(0, "$________________", xa + 400, yv - 3, 0);
                        cb.ShowTextAligned(2, "......................................................................................................................", x + 485, yv - 3, 0);
                        cb.ShowTextAligned(2, datas[53 + i], l, yv, 0);
                        yv = yv - (k * 1f);
                        cb.ShowTextAligned(0, "\t\t\t\t\t\t\t\t\t\t\t\t23.B.% Ingresos Venta por Galón", xa, yv - 3, 0);

                        cb.ShowTextAligned(2, datas[54 + i], l, yv, 0);
                        cb.ShowTextAligned(2, "...........................................................................................................", x + 485, yv - 3, 0);
                        cb.ShowTextAligned(0, "\t\t________________", xa + 400, yv - 3, 0);
                        yv = yv - (k * 1f);
                        // A hint line for 23.B, with no value of its own.
                        cb.ShowTextAligned(0, "\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t(Divida línea 23 A % 23 )", xa, yv - 3, 0);
                        yv = yv - (k * 1f);
                        cb.ShowTextAligned(0, "\t\t\t\t\t\t\t\t\t\t\t\t23.C.  Costo de Adquisición", xa, yv - 3, 0);
                        cb.ShowTextAligned(2, "....................................................................................................................", x + 485, yv - 3, 0);
                        cb.ShowTextAligned(0, "$________________", xa + 400, yv - 3, 0);
                        // In this section offsets 55, 58, 59 and 60 go through the formatter.
                        // Offsets 52, 53, 54, 56 and 57 print as given.
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[55 + i], 1), l, yv, 0);
                        yv = yv - (k * 1f);
                        cb.ShowTextAligned(0, "\t\t\t\t\t\t\t\t\t\t\t\t23.D.  %Costo de Adquisición", xa, yv - 3, 0);
                        cb.ShowTextAligned(2, "..................................................................................................................", x + 485, yv - 3, 0);
                        cb.ShowTextAligned(0, "\t\t________________", xa + 400, yv - 3, 0);
                        cb.ShowTextAligned(2, datas[56 + i], l, yv, 0);
                        yv = yv - (k * 1f);
                        cb.ShowTextAligned(0, "\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t(Divida línea 23 c % 23 )", xa, yv - 3, 0);
                        yv = yv - (k * 1f);
                        cb.ShowTextAligned(0, "\t\t\t\t\t\t\t\t\t\t\t\t23.E.  Margen bruto Obtenido", xa, yv - 3, 0);
                        cb.ShowTextAligned(2, "....................................................................................................................", x + 485, yv - 3, 0);
                        cb.ShowTextAligned(0, "\t\t________________", xa + 400, yv - 3, 0);
                        cb.ShowTextAligned(2, datas[57 + i], l, yv, 0);
                        yv = yv - (k * 1f);
                        cb.ShowTextAligned(0, "24.   Total volumen de negocio venta de gasolina", xa, yv - 3, 0);
                        cb.ShowTextAligned(2, "..................................................................................................", x + 485, yv - 3, 0);
                        cb.ShowTextAligned(0, "$________________", xa + 400, yv - 3, 0);
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[58 + i], 1), l, yv, 0);
                        yv = yv - (k * 1f);
                        cb.ShowTextAligned(0, "25.  Más: Venta de otros productos y servicios", xa, yv - 3, 0);
                        cb.ShowTextAligned(2, "..................................................................................................", x + 485, yv - 3, 0);
                        cb.ShowTextAligned(0, "$________________", xa + 400, yv - 3, 0);
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[59 + i], 1), l, yv, 0);
                        yv = yv - (k * 1f);
                        cb.ShowTextAligned(0, "26.  Total Ingreso Bruto Ajustado", xa, yv - 3, 0);
                        cb.ShowTextAligned(2, "..............................................................................................................", x + 485, yv - 3, 0);
                        cb.ShowTextAligned(0, "$________________", xa + 400, yv - 3, 0);
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[60 + i], 1), l, yv, 0);
                        yv = yv - (k * 1f);
                        // xfijo = pwp − 100, where the column B underline starts. Column A's
                        // underline starts 90 points to the left.
                        xfijo = xa + 400;
                        cb.ShowTextAligned(0, "\t\t\t\t\t\t\t\t\t(Traslade al Encasillado 6 línea 27 E,Columna A ,Página 3)", xa, yv - 3, 0);
                        // 27.2 points down to the section title.
                        yv = yv - (k * 2f);
                        // Box 6 captions start 30 points left of box 5's, at pwp − 530.
                        xa = xa - 30;
                        cb.SetFontAndSize(arial, 11f);
                        cb.ShowTextAligned(0, "Determinación de la Patente a pagar", xa, yv, 0);
                        cb.SetFontAndSize(arial, 7.5f);
                        cb.EndText();

                        // Heading bar from l − 161 to l + 19, 15 points high, below the section
                        // title's baseline. The white column letters are drawn on it.
                        cb.Rectangle(l - 161, yv - 12, 180f, 15);

                        cb.Fill();
                        cb.Stroke();

                        cb.BeginText();
                        cb.SetColorFill(Color.WHITE);
                        // "A" is drawn at l − 100, which lies inside column A.
                        cb.ShowTextAligned(0, "A\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\tB", l - 100, yv - 7, 0);
                        cb.SetColorFill(Color.BLACK);
                        // 20.4 points down to item 27.
                        yv = yv - (k * 1.5f);
                        cb.ShowTextAligned(0, "27.  Volumen de Negocios Año de Contabilidad Inmediatamente Anterior al Actual", xa, yv - 3, 0);
                        // k = 16.1 from here to the end of the totals.
                        k = k + 2.5f;
                        yv = yv - (k * 1f);
                        cb.ShowTextAligned(0, "\t\t\t\t\t\tA. Encasillado 2, Línea 3, Página 2", xa, yv - 3, 0);
                        cb.ShowTextAligned(2, ".........................................................................", x + 390, yv - 3, 0);
                        // Columns A and B are 90 points apart. l and xfijo step left for 27A, back
                        // for 27B to 27D, and left again for 27E. This matches the column each
                        // line's label names.
                        xfijo = xfijo - 90; l = l - 90;
                        cb.ShowTextAligned(0, "$________________", xfijo, yv - 3, 0);
                        // 27A lands in column A, with its right edge at l = pwp − 127.
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[61 + i], 1), l, yv, 0);
                        yv = yv - (k * 1f);
                        cb.ShowTextAligned(0, "\t\t\t\t\t\tB. Encasillado 2, Línea 4, Página 2", xa, yv - 3, 0);
                        xfijo = xfijo + 90; l = l + 90;
                        cb.ShowTextAligned(2, ".........................................................................", x + 390, yv - 3, 0);
                        cb.ShowTextAligned(0, "\t\t________________", xfijo, yv - 3, 0);
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[62 + i], 1), l, yv, 0);
                        yv = yv - (k * 1f);
                        cb.ShowTextAligned(0, "\t\t\t\t\t\tC. Encasillado 3, Línea 19, Página 2", xa, yv - 3, 0);
                        cb.ShowTextAligned(2, ".........................................................................", x + 390, yv - 3, 0);
                        cb.ShowTextAligned(0, "\t\t________________", xfijo, yv - 3, 0);
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[63 + i], 1), l, yv, 0);
                        yv = yv - (k * 1f);
                        cb.ShowTextAligned(0, "\t\t\t\t\t\tD. Encasillado 4, Línea 22, Página 2", xa, yv - 3, 0);
                        cb.ShowTextAligned(0, "\t\t________________", xfijo, yv - 3, 0);
                        cb.ShowTextAligned(2, ".........................................................................", x + 390, yv - 3, 0);
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[64 + i], 1), l, yv, 0);
                        yv = yv - (k * 1f);
                        cb.ShowTextAligned(0, "\t\t\t\t\t\tE. Encasillado 5, Línea 26, Página 3", xa, yv - 3, 0);
                        xfijo = xfijo - 90; l = l - 90;
                        cb.ShowTextAligned(0, "\t\t________________", xfijo, yv - 3, 0);
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[65 + i], 1), l, yv, 0);
                        cb.ShowTextAligned(2, ".........................................................................", x + 390, yv - 3, 0);
                        yv = yv - (k * 1f);
                        cb.ShowTextAligned(0, "28.  Suma de todas las categorias de Volumen de Negocios Año de Contabilidad", xa, yv - 3, 0);
                        yv = yv - (k * 1f);
                        cb.ShowTextAligned(0, "\t\t\t\t\t\tinmediatamente Anterior al Actual", xa, yv - 3, 0);
                        // Item 28 uses both columns: offset 66 in A at l, and offset 67 in B at l
                        // + 90.
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[66 + i], 1), l, yv, 0);
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[67 + i], 1), l + 90, yv, 0);
                        cb.ShowTextAligned(0, "\t\t________________", xfijo, yv - 3, 0);
                        cb.ShowTextAligned(0, "\t\t________________", xfijo + 90, yv - 3, 0);
                        cb.ShowTextAligned(2, ".........................................................................", x + 390, yv - 3, 0);
                        yv = yv - (k * 1f);
                        cb.ShowTextAligned(0, "29.  Tasa Contributiva Municipal de Patente Fijado por la Asamblea Municipal", xa, yv - 3, 0);
                        // The rates at offsets 68 and 69 print unformatted.
                        cb.ShowTextAligned(2, datas[68 + i], l, yv, 0);
                        cb.ShowTextAligned(2, datas[69 + i], l + 90, yv, 0);
                        cb.ShowTextAligned(0, "\t\t________________", xfijo, yv - 3, 0);
                        cb.ShowTextAligned(0, "\t\t________________", xfijo + 90, yv - 3, 0);
                        cb.ShowTextAligned(2, "...............", x + 390, yv - 3, 0);
                        yv = yv - (k * 1f);
                        cb.ShowTextAligned(0, "30.  Patente a Pagar(Multiplique la partida 28 por la partida 29,", xa, yv - 3, 0);
                        yv = yv - (k * 1f);
                        cb.ShowTextAligned(0, "\t\t\t\t\ten las columnas A y B anote los Productos aquí)", xa, yv - 3, 0);
                        // Offsets 70 and 71 go through the formatter with argument 5, like the
                        // totals on page one.
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[70 + i], 5), l, yv, 0);
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[71 + i], 5), l + 90, yv, 0);
                        cb.ShowTextAligned(0, "\t\t________________", xfijo, yv - 3, 0);
                        cb.ShowTextAligned(0, "\t\t________________", xfijo + 90, yv - 3, 0);
                        cb.ShowTextAligned(2, ".......................................", x + 390, yv - 3, 0);
                        // From item 31 on, every amount is a single value in column B.
                        l = l + 90;
                        xfijo = xfijo + 90;
                        yv = yv - (k * 1f);
                        cb.ShowTextAligned(0, "31.  Total A Pagar sin Penalidad o Descuento (Suma la partida 30 en las columnas A y B,", xa, yv - 3, 0);
                        yv = yv - (k * 1f);
                        cb.ShowTextAligned(0, "\t\t\t\t\tY anote el resultado aquí)", xa, yv - 3, 0);
                        cb.ShowTextAligned(0, "$________________", xfijo, yv - 3, 0);
                        // The leaders for the single-column items end at x + 480, just left of
                        // column B.
                        cb.ShowTextAligned(2, "...................................................................................................................................................", x + 480, yv - 3, 0);
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[72 + i], 5), l, yv, 0);
                        yv = yv - (k * 1f);
                        cb.ShowTextAligned(0, "\t\t________________", xfijo, yv - 3, 0);
                        cb.ShowTextAligned(0, "32.  Penalidad(Anote aquí la penalidad por radicación tardía, si aplica, ver instrucciones)", xa, yv - 3, 0);
                        cb.ShowTextAligned(2, "......................................", x + 480, yv - 3, 0);
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[73 + i], 5), l, yv, 0);
                        yv = yv - (k * 1f);
                        cb.ShowTextAligned(0, "\t\t________________", xfijo, yv - 3, 0);
                        cb.ShowTextAligned(0, "33.  Descuento (Anote aquí el Descuento por Pago anticipado si aplica, ver instrucciones)", xa, yv - 3, 0);
                        cb.ShowTextAligned(2, "......................................", x + 480, yv - 3, 0);
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[74 + i], 5), l, yv, 0);


                        yv = yv - (k * 1f);
                        double fkr = 0;
                        // fkr is reused: it first holds the credit at offset 75 and then the total
                        // at offset 76.
                        fkr = ccc.tranformacadeadouble(datas[75 + i]);
                        cb.ShowTextAligned(0, "\t\t________________", xfijo, yv - 3, 0);
                        cb.ShowTextAligned(0, "34.  Crédito por contribuciones similares a las patente pagadas fuera de PR o cantidades pagadas con la prórroga", xa, yv - 3, 0);
                        // The credit is converted, then turned back into text for the formatter.
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(fkr.ToString(), 5), l, yv, 0);
                        yv = yv - (k * 1f);
                        fkr = ccc.tranformacadeadouble(datas[76 + i]);
                        cb.ShowTextAligned(0, "35.  Total A Pagar(Sume La Partida 31 y La Partida 32 O Reste la Partida 33", xa, yv - 3, 0);
                        yv = yv - (k * 1f);
                        cb.ShowTextAligned(0, "\t\t\t\t\t\tSegún sea el caso. Reste la Partida 34 si aplica y anote el resultado aquí)Traslade el encasillado 1,", xa, yv - 3, 0);
                        yv = yv - (k * 1f);
                        cb.ShowTextAligned(0, "\t\t\t\t\t\tLínea Total A Pagar, Pagina 1", xa, yv - 3, 0);
                        cb.ShowTextAligned(0, "$________________", xfijo, yv - 3, 0);
                        cb.ShowTextAligned(2, "...............................................................................................................................", x + 480, yv - 3, 0);
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(fkr.ToString(), 5), l, yv, 0);
                        // 40.25 points below the last item line, for the band.
                        yv = yv - (k * 2.5f);
                        cb.EndText();
                        // The band starts 10 points above yv and is 20 high. Its two caption lines
                        // at yv + 22.5 and 6.55 points lower both fall inside it.
                        cb.Rectangle(x, yv + 10, 580, 20);
                        cb.Fill();
                        // White stays in effect for both caption lines and is switched back
                        // afterwards.
                        cb.SetColorFill(Color.WHITE);
                        yv = yv + 22.5f;
                        cb.BeginText();
                        cb.ShowTextAligned(0, "Si es una casa u oficina principal, anote aquí los municipios y el volumen de negocios en cada uno  ", x + 120, yv, 0);
                        yv = yv - (k * .5f);
                        cb.ShowTextAligned(0, "\t\t\t\t\t\tde ellos donde ésta opere o mantenga oficina, almacenes, plantas de manufactura, ect.", x + 120, yv, 0);
                        cb.SetColorFill(Color.BLACK);
                        // 24.15 points down to the table headings.
                        yv = yv - (k * 1.5f);
                        // k = 13.1 for the heading spacing.
                        k = k - 3;
                        // With l at pwp − 37 this gives pwp − 587. The municipality table below
                        // uses four columns at 0, 105, 220 and 335 from its start.
                        l = l - 550; xa = l;
                        // xa = pwp − 507, where the first heading column begins.
                        xa = xa + 80;
                        cb.ShowTextAligned(0, "\t\t\t\t\t\t\tMunicipios   ", xa, yv, 0);
                        cb.ShowTextAligned(0, "\t\t\t\t\tVol. de Negocios", xa + 105, yv, 0);
                        cb.ShowTextAligned(0, "\t\t\t\t\t\t\tMunicipios   ", xa + 220, yv, 0);
                        cb.ShowTextAligned(0, "\t\t\t\t\tVol. de Negocios", xa + 335, yv, 0);
                        // The second heading line is 7.86 points lower.
                        yv = yv - (k * .6f);
                        cb.ShowTextAligned(0, "\t\tServicios Prestados", xa + 105, yv, 0);
                        cb.ShowTextAligned(0, "\t\tServicios Prestados", xa + 335, yv, 0);
                        // 22.27 points down to the first table row.
                        yv = yv - (k * 1.7f);
                        // k = 11.1, so the five table rows are 16.65 points apart.
                        k = k - 2;
                        l = l + 80;
                        // xfijo = pwp − 507 and l = pwp − 437, which are 105 and 175 on a 612-wide
                        // page. Each value is therefore right aligned 70 points right of where its
                        // underline starts.
                        xfijo = l; l = l + 70;
                        // Values 77 to 96 fill a four-column grid row by row, four values per row.
                        // The first and third columns hold municipalities and the second and
                        // fourth hold amounts.
                        cb.ShowTextAligned(2, datas[77 + i], l, yv, 0);
                        cb.ShowTextAligned(0, "\t\t________________", xfijo, yv - 3, 0);
                        cb.ShowTextAligned(2, datas[78 + i], l + 105, yv, 0);
                        cb.ShowTextAligned(0, "$________________", xfijo + 105, yv - 3, 0);
                        cb.ShowTextAligned(2, datas[79 + i], l + 220, yv, 0);
                        cb.ShowTextAligned(0, "\t\t________________", xfijo + 220, yv - 3, 0);
                        cb.ShowTextAligned(2, datas[80 + i], l + 335, yv, 0);
                        cb.ShowTextAligned(0, "$________________", xfijo + 335, yv - 3, 0);
                        yv = yv - (k * 1.5f);
                        // From this row on the underlines are drawn before the values. The
                        // positions are the same as in the first row.
                        cb.ShowTextAligned(2, datas[81 + i], l, yv, 0);
                        cb.ShowTextAligned(0, "\t\t________________", xfijo, yv - 3, 0);
                        cb.ShowTextAligned(0, "$________________", xfijo + 335, yv - 3, 0);
                        cb.ShowTextAligned(0, "\t\t________________", xfijo + 220, yv - 3, 0);
                        cb.ShowTextAligned(0, "$________________", xfijo + 105, yv - 3, 0);
                        cb.ShowTextAligned(2, datas[82 + i], l + 105, yv, 0);
                        cb.ShowTextAligned(2, datas[83 + i], l + 220, yv, 0);
                        cb.ShowTextAligned(2, datas[84 + i], l + 335, yv, 0);
                        yv = yv - (k * 1.5f);
                        cb.ShowTextAligned(2, datas[85 + i], l, yv, 0);
                        cb.ShowTextAligned(0, "\t\t________________", xfijo, yv - 3, 0);
                        cb.ShowTextAligned(0, "$________________", xfijo + 335, yv - 3, 0);
                        cb.ShowTextAligned(0, "\t\t________________", xfijo + 220, yv - 3, 0);
                        cb.ShowTextAligned(0, "$________________", xfijo + 105, yv - 3, 0);
                        cb.ShowTextAligned(2, datas[86 + i], l + 105, yv, 0);
                        cb.ShowTextAligned(2, datas[87 + i], l + 220, yv, 0);
                        cb.ShowTextAligned(2, datas[88 + i], l + 335, yv, 0);
                        yv = yv - (k * 1.5f);
                        cb.ShowTextAligned(2, datas[89 + i], l, yv, 0);
                        cb.ShowTextAligned(0, "\t\t________________", xfijo, yv - 3, 0);
                        cb.ShowTextAligned(0, "$________________", xfijo + 335, yv - 3, 0);
                        cb.ShowTextAligned(0, "\t\t________________", xfijo + 220, yv - 3, 0);
                        cb.ShowTextAligned(0, "$________________", xfijo + 105, yv - 3, 0);
                        cb.ShowTextAligned(2, datas[90 + i], l + 105, yv, 0);
                        cb.ShowTextAligned(2, datas[91 + i], l + 220, yv, 0);
                        cb.ShowTextAligned(2, datas[92 + i], l + 335, yv, 0);
                        yv = yv - (k * 1.5f);
                        cb.ShowTextAligned(2, datas[93 + i], l, yv, 0);
                        cb.ShowTextAligned(0, "\t\t________________", xfijo, yv - 3, 0);
                        cb.ShowTextAligned(0, "$________________", xfijo + 335, yv - 3, 0);
                        cb.ShowTextAligned(0, "\t\t________________", xfijo + 220, yv - 3, 0);
                        cb.ShowTextAligned(0, "$________________", xfijo + 105, yv - 3, 0);
                        cb.ShowTextAligned(2, datas[94 + i], l + 105, yv, 0);
                        cb.ShowTextAligned(2, datas[95 + i], l + 220, yv, 0);
                        cb.ShowTextAligned(2, datas[96 + i], l + 335, yv, 0);

                        // 35.52 points under the last row, down to the closing band.
                        yv = yv - (k * 3.2f);
                        cb.EndText();
                        // xfijo is pwp − 507 here, so x becomes pwp − 597 for the closing band.
                        x = xfijo - 90;
                        // On a 612-wide page x is 15 again, so this 580 × 20 band lines up with
                        // the grid's left edge.
                        cb.Rectangle(x, yv, 580, 20);
                        cb.Fill();
                        cb.SetColorFill(Color.WHITE);
                        cb.BeginText();
                        cb.SetFontAndSize(arial, 11f);
                        // White caption, 3 points above the band's bottom edge.
                        cb.ShowTextAligned(0, "Vea instrucciones en Página 4 antes de completar esta declaración.", x + 110, yv + 3, 0);
                        cb.SetColorFill(Color.BLACK);
                        cb.SetFontAndSize(arial, 6);
                        cb.ShowTextAligned(2, ccc.Company, pwp - 250, hp - hp + 45, 0);
                        cb.EndText();
                        if (datasalidasyactivado == false)
                        {
                            cb.SetFontAndSize(arial, 170);
                            cb.BeginText();
                            cb.ShowTextAligned(2, "VOID", pwp - 20, hp - 352, 0);
                            cb.EndText();
                        }


                        //Termino la pagina trecera del original
                    }

                }
                
                // Close finishes the file. If no element matched the marker, no page was added.
                document.Close();
                
                // Reached only when every record has been drawn and the file has been closed.
                return true;
            }
            catch (Exception e)
            {

                // Only the message text is passed on. The stack trace and exception type are not
                // kept.
                c.trampa(1, e.Message);
                // False covers every failure, from a template that cannot be read to an array too
                // short for a record's offsets.
                return false;
            }
        }

        /// <summary>
        /// Writes page two of the return alone, reading fields at i + 29 to i + 51. i is both the
        /// record's base offset and the file name prefix, so i = 0 gives "0Patnte2.pdf". Only the
        /// VOID flag is applied, not the student watermark.
        /// </summary>
        public bool Patente2(string[] datas, string[] heding, int tIp,int i)
        {
            // As in Patente1, one try covers the whole call. Only one page is drawn, so i must
            // point at a record start whose fields reach i + 51.
            try
            {
                // Liera el PDF en blanco. 
                System.Reflection.Assembly assem =
                 System.Reflection.Assembly.GetExecutingAssembly();

                //To specify a resource in an embedded namespace must be: "namespace.resource"
                string nombrec = "GarveMex.PDFENBLANCO.pdf";
                if (tIp == 1)
                {

                    nombrec = "GarveMex.PDFENBLANCO.pdf";
                }

                // Reads the same embedded template as Patente1.
                iTextSharp.text.pdf.PdfReader finl = new iTextSharp.text.pdf.PdfReader(assem.GetManifestResourceStream(nombrec));

                int n = finl.NumberOfPages;

                iTextSharp.text.Rectangle re = finl.GetPageSize(1);

                // The page size comes from the template, so the coordinates match page two of the
                // full return.
                float pwp = re.Width;
                float hp = re.Height;

                float l = pwp;
                float m = hp;
                // Local helper for number formatting and the Company footer.
                automlib.Cautom ccc = new automlib.Cautom();
                float X = l, Y = m, x = l, y = m, xfijo = l;
                float k = 12.1f;

                float yv = hp, xa = l;
                // Overwrites any file already at this path. A different i gives a different file.
                pdf_generado = Direcion_Generar_pdf + i.ToString() +"Patnte2.pdf";
                Document document = new Document(re, 50, 50, 50, 50);
                // Throws if the prefix is not a usable folder. The catch then reports the message.
                PdfWriter writer = PdfWriter.GetInstance(document, new FileStream(pdf_generado, FileMode.Create));
                document.Open();
                PdfContentByte cb = writer.DirectContent;
                l = pwp; m = hp; x = l; y = m; k = 12.1f; yv = hp; xa = l;

                // NewPage runs before the template is imported and placed, so the single output
                // page carries the background.
                document.NewPage();
                // Imported after NewPage. Only one page is ever added, so it carries the only
                // background.
                PdfImportedPage page = writer.GetImportedPage(finl, 1);
                cb.AddTemplate(page, 0, 0);
                
                // Helvetica Bold with CP1252 for all the text on this page.
                BaseFont arial = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, false);
                BaseFont bf = BaseFont.CreateFont(BaseFont.COURIER, BaseFont.CP1250, BaseFont.NOT_EMBEDDED);
                cb.SetFontAndSize(arial, 8.5f);
                cb.BeginText();
                // x = 15 and y = hp − 20, the same grid origin as page two of the full return.
                x = x - pwp;
                x = x + 15f;
                y = y - 20f;
                cb.EndText();
                cb.Rectangle(x, y - 700f, 30f, 700f);
                cb.SetLineWidth(1f);
                cb.Rectangle(x + 30f, y - 550f, 30f, 550f);
                cb.Rectangle(x + 60f, y - 550f, 30f, 550f);
                cb.Rectangle(x, y - 150f, 90f, 1f);

                cb.Rectangle(x + 60f, y - 100f, 530f, 100f);
                cb.Rectangle(x + 60f, y - 150f, 530f, 50f);
                cb.Rectangle(x + 60f, y - 400f, 530f, 250f);
                cb.Rectangle(x + 60f, y - 550f, 530f, 150f);
                cb.Rectangle(x, y - 700f, 590f, 150f);
                cb.Rectangle(x + 90f, y - 700f, 1f, 150f);
                cb.Rectangle(x + 500f, y - 700f, 1f, 700f);

                cb.Rectangle(x + 395f, y - 335f, 105f, 165f);
                cb.Rectangle(x + 290f, y - 295f, 105f, 40f);
                cb.Rectangle(x + 395f, y - 385f, 105f, 30f);
                cb.Rectangle(x + 395f, y - 455f, 105f, 45f);
                cb.Rectangle(x + 395f, y - 640f, 105f, 45f);

                // The whole grid is stroked at once at width 1.
                cb.Stroke();
                cb.BeginText();

                cb.SetFontAndSize(arial, 10f);
                // The rotated box labels sit at the same positions as in Patente1.
                cb.ShowTextAligned(0, "ENCASILLADO 2", x + 20f, y - 110, 90);
                cb.SetFontAndSize(arial, 7.5f);
                cb.ShowTextAligned(0, "COMERCIO,INDUSTRIA O SERVICIO", x + 48f, y - 140, 90);
                cb.ShowTextAligned(0, "ACTIVIDAD", x + 70f, y - 145, 90);
                cb.ShowTextAligned(0, "FINANCIERA", x + 80f, y - 147, 90);
                cb.ShowTextAligned(0, "ACTIVIDAD COMERCIAL", x + 75f, y - 92, 90);

                cb.SetFontAndSize(arial, 10f);
                cb.ShowTextAligned(0, "ENCASILLADO 3", x + 20f, y - 350, 90);
                cb.SetFontAndSize(arial, 7.5f);
                cb.ShowTextAligned(0, "BANCOS COMERCIALES,ASOCIACION DE AHORRO Y PRESTAMO, BANCOS MUTUALISTAS O DE AHORRO", x + 50, y - 545, 90);
                cb.ShowTextAligned(0, "Sucursal(es) y/o Casa Principal", x + 75, y - 545, 90);
                cb.ShowTextAligned(0, "Operaciones Totales de la Organización", x + 75, y - 345, 90);


                cb.SetFontAndSize(arial, 10f);
                cb.ShowTextAligned(0, "ENCASILLADO 4", x + 20f, y - 670, 90);
                cb.SetFontAndSize(arial, 7.5f);
                cb.ShowTextAligned(0, "Otros Negocios Financieros", x + 60, y - 680, 90);

                // l = pwp − 582. It is moved into the amount columns further down.
                l = l - 582;
                m = m - (k * 4);
                y = y - (k * 4);
                m = m - (k * .8f);
                // The header again reads absolute positions 13 and 15 and is not offset by i.
                if(TipoPlanilla==1)
                cb.ShowTextAligned(0, datas[13] + " " + datas[15], pwp - 400, hp - 14, 0);
                // heding is read only on this branch, so a null heding causes no failure for any
                // other TipoPlanilla.
                if (TipoPlanilla == 2)
                    cb.ShowTextAligned(0, heding[37] + " " + heding[10], pwp - 400, hp - 14, 0);
                // m ends 52.03 points below the top, the same as in Patente1.
                m = m + (k * .5f);

                // xfijo = 120, the caption column.
                xfijo = xa; xfijo = xfijo - pwp; xfijo = xfijo + 120;
                float xp2 = l + 150;

                cb.SetFontAndSize(arial, 10f);
                cb.ShowTextAligned(0, "DETERMINACION DEL VOLUMEN DE NEGOCIOS", xp2, m + 5, 0);
                cb.SetFontAndSize(arial, 7.5f);
                cb.ShowTextAligned(2, "Página 2", l + 548f, m + 15, 0);
                m = m - (k * 2f);

                l = l + 20;
                cb.ShowTextAligned(0, "1.  INGRESO BRUTO DEL ANO DE CONTABILIDAD INMEDIATAMENTE ANTERIOR AL ACTUAL", xfijo, m - 3, 0);
                cb.ShowTextAligned(0, "$__________________", xfijo + 400, m - 3, 0);
                // As in the full return, this "+=" sets l to the right amount column. Each step of
                // 85 moves one column in.
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[29 + i], 1), l += 530, m, 0);
                m = m - (k * 1.2f);

                cb.ShowTextAligned(0, "2.  Menos: Devoluciones en Ventas", xfijo, m - 3, 0);
                cb.ShowTextAligned(0, "$__________________", xfijo + 400, m - 3, 0);
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[30 + i], 1), l, m, 0);
                m = m - (k * 1.5f);

                cb.ShowTextAligned(0, "3.  Ingreso Bruto Ajustado(Traslade al Encasillado 6, Línea 27A Columna A,Pagina 3)", xfijo, m - 3, 0);
                cb.ShowTextAligned(0, "$__________________", xfijo + 400, m - 3, 0);
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[31 + i], 1), l, m, 0);
                m = m - (k * 2.8f);

                cb.ShowTextAligned(0, "4.  Intereses Recibidos o Devengados Sobre Préstamos Concedidos en Puerto Rico", xfijo, m - 3, 0);
                m = m - (k * .8f);
                cb.ShowTextAligned(0, "\t\t\t\t\t(Traslade al Encasillado 6, Línea 27b Columna B,Pagina 3)", xfijo, m - 3, 0);
                cb.ShowTextAligned(0, "$__________________", xfijo + 400, m - 3, 0);
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[32 + i], 1), l, m, 0);
                m = m - (k * 3f);
                cb.SetFontAndSize(arial, 10f);
                cb.ShowTextAligned(0, "(PARA SER COMPLETADO POR LA CASA PRINCIPAL)", xp2, m + 5, 0);
                cb.SetFontAndSize(arial, 7.5f);
                m = m - (k * 2);
                // The amount column steps between 580, 495 and 410 on a 612-wide page, as in
                // Patente1.
                l = l - 85;
                cb.ShowTextAligned(0, "5.  Intereses Recibidos o Devengados Sobre Préstamos", xfijo, m - 3, 0);
                cb.ShowTextAligned(0, "$__________________", xfijo + 300, m - 3, 0);
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[33 + i], 1), l, m, 0);
                m = m - (k * 1.5f);

                cb.ShowTextAligned(0, "6.  Cargos por Servicios", xfijo, m - 3, 0);
                cb.ShowTextAligned(0, "$__________________", xfijo + 300, m - 3, 0);
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[34 + i], 1), l, m, 0);
                m = m - (k * 1.5f);

                cb.ShowTextAligned(0, "7.  Rentas", xfijo, m - 3, 0);
                cb.ShowTextAligned(0, "$__________________", xfijo + 300, m - 3, 0);
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[35 + i], 1), l, m, 0);
                m = m - (k * 1.5f);

                cb.ShowTextAligned(0, "8.  Ingreso Bruto en la Venta de Valores", xfijo, m - 3, 0);
                cb.ShowTextAligned(0, "$__________________", xfijo + 300, m - 3, 0);
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[36 + i], 1), l, m, 0);
                m = m - (k * 1.5f);
                l = l - 85;
                cb.ShowTextAligned(0, "9.  Ingreso Bruto en la Venta de Propiedades", xfijo, m - 3, 0);
                cb.ShowTextAligned(0, "$__________________", xfijo + 200, m - 3, 0);
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[37 + i], 1), l, m, 0);
                m = m - (k * 1.5f);

                cb.ShowTextAligned(0, "10.  Menos: Costo de la Propiedad Vendida", xfijo, m - 3, 0);
                cb.ShowTextAligned(0, "$__________________", xfijo + 200, m - 3, 0);
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[38 + i], 1), l, m, 0);
                m = m - (k * 1.5f);
                l = l + 85;

                cb.ShowTextAligned(0, "11.  Ingreso Bruto Ajustado  en la Venta de la Propiedad", xfijo, m - 3, 0);
                cb.ShowTextAligned(0, "$__________________", xfijo + 300, m - 3, 0);
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[39 + i], 1), l, m, 0);
                m = m - (k * 1.5f);

                cb.ShowTextAligned(0, "12.  Otros Ingresos Recibidos", xfijo, m - 3, 0);
                cb.ShowTextAligned(0, "$__________________", xfijo + 300, m - 3, 0);
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[40 + i], 1), l, m, 0);
                m = m - (k * 1.5f);
                l = l + 85;
                cb.ShowTextAligned(0, "13. Ingreso Bruto del Año de Contabilidad Inmediatamente Anterior al Actual", xfijo, m - 3, 0);
                cb.ShowTextAligned(0, "$__________________", xfijo + 400, m - 3, 0);
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[41 + i], 1), l, m, 0);
                m = m - (k * 1.5f);
                l = l - 85;
                cb.ShowTextAligned(0, "14.  Menos: Pérdidas en operaciones sobre valores (No debe exceder", xfijo, m - 3, 0);
                m = m - (k * 1f);
                cb.ShowTextAligned(0, "\t\t\t\t\t\tdel total de las ganancias obtenidas por los mismos)", xfijo, m - 3, 0);
                cb.ShowTextAligned(0, "$__________________", xfijo + 300, m - 3, 0);
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[42 + i], 1), l, m, 0);
                m = m - (k * 1.8f);
                l = l + 85;

                cb.ShowTextAligned(0, "15.  Ingreso Bruto Ajustado Total de la Organización", xfijo, m - 3, 0);
                cb.ShowTextAligned(0, "$__________________", xfijo + 400, m - 3, 0);
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[43 + i], 1), l, m, 0);
                m = m - (k * 2.5f);
                l = l - 85;
                cb.ShowTextAligned(0, "16. Total de depósitos de la organización en Puerto Rico ", xfijo, m - 3, 0);
                cb.ShowTextAligned(0, "$__________________", xfijo + 300, m - 3, 0);
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[44 + i], 1), l, m, 0);
                m = m - (k * 1.65f);

                cb.ShowTextAligned(0, "17. Total de depósitos de Sucursal(es) en este municipio", xfijo, m - 3, 0);
                cb.ShowTextAligned(0, "$__________________", xfijo + 300, m - 3, 0);
                // Offset i + 45 prints unformatted.
                cb.ShowTextAligned(2, datas[45 + i], l, m, 0);

                m = m - (k * 2.5f);
                l = l + 85;

                cb.ShowTextAligned(0, "18.   Proporción que guarda el total de depósito de la(s) sucursales(es) con depósitos", xfijo, m - 3, 0);
                m = m - (k * 1f);
                cb.ShowTextAligned(0, "\t\t\t\t\t\tTotales de la Organización(Divida la partida 17 entre la partida 16 y anote", xfijo, m - 3, 0);
                m = m - (k * 1f);
                cb.ShowTextAligned(0, "\t\t\t\t\t\tEl resultado aquí", xfijo, m - 3, 0);
                cb.ShowTextAligned(0, "$__________________", xfijo + 400, m - 3, 0);
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[46 + i], 1), l, m, 0);
                m = m - (k * 1.5f);

                cb.ShowTextAligned(0, "19. Ingreso Bruto Ajustado de Sucursal(es) o Casa Principal en este Municipo ", xfijo, m - 3, 0);
                m = m - (k * 1f);
                cb.ShowTextAligned(0, "\t\t\t\t\t\t(Multiplique la partida 15 por la partida 18)  Traslade al Encasillado 6 línea 27C", xfijo, m - 3, 0);
                m = m - (k * 1f);
                cb.ShowTextAligned(0, "\t\t\t\t\t\tColumna B Página 3", xfijo, m - 3, 0);
                cb.ShowTextAligned(0, "$__________________", xfijo + 400, m - 3, 0);
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[47 + i], 1), l, m, 0);
                m = m - (k * 2.5f);

                cb.ShowTextAligned(0, "20.  Ingreso Bruto del Año de Contabilidad Inmediatamente Anterior al Actual", xfijo, m - 3, 0);
                cb.ShowTextAligned(0, "$__________________", xfijo + 400, m - 3, 0);
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[48 + i], 1), l, m, 0);
                m = m - (k * 2.5f);
                l = l - 85;
                cb.ShowTextAligned(0, "21.  Menos:  ", xfijo, m - 3, 0);
                m = m - (k * 1f);
                cb.ShowTextAligned(0, "\t\t\t\t\t\tA) Costo de la Propiedad Vendida", xfijo, m - 3, 0);
                cb.ShowTextAligned(0, "$__________________", xfijo + 300, m - 3, 0);
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[49 + i], 1), l, m, 0);
                m = m - (k * 1f);

                cb.ShowTextAligned(0, "\t\t\t\t\t\tB) Pérdidas en operaciones sobre valores (No debe exceder", xfijo, m - 3, 0);
                m = m - (k * 1f);
                cb.ShowTextAligned(0, "\t\t\t\t\t\tdel total de las ganancias obtenidas por los mismos)", xfijo, m - 3, 0);
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[50 + i], 1), l, m, 0);
                cb.ShowTextAligned(0, "$__________________", xfijo + 300, m - 3, 0);
                m = m - (k * 1.5f);
                l = l + 85;

                cb.ShowTextAligned(0, "22.  Ingreso Bruto Ajustado (Traslade al Encasillado 6, línea 27d columna b, pagina 3)", xfijo, m - 3, 0);
                cb.ShowTextAligned(0, "$__________________", xfijo + 400, m - 3, 0);
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[51 + i], 1), l, m, 0);
                // 56.87 points down to the band below the last item.
                m = m - (k * 4.7f);


                cb.EndText();
                // Black band from x = 15, 591 wide.
                cb.Rectangle(x, m, 591f, 20);
                cb.Fill();

                cb.SetColorFill(Color.WHITE);
                cb.BeginText();
                cb.SetFontAndSize(arial, 11f);
                cb.ShowTextAligned(0, "Vea instrucciones en Página 4 antes de completar esta declaración.", x + 110, m + 3, 0);
                cb.SetColorFill(Color.BLACK);
                cb.SetFontAndSize(arial, 7.5f);
                cb.SetFontAndSize(arial, 6);
                // Footer 45 points above the bottom edge.
                cb.ShowTextAligned(2, ccc.Company, pwp - 250, hp - hp + 45, 0);
                cb.EndText();
                // The flag may already be true from an earlier student run on this instance.
                // Patente2 never changes it.
                if (datasalidasyactivado == false)
                {
                    cb.SetFontAndSize(arial, 170);
                    cb.BeginText();
                    cb.ShowTextAligned(2, "VOID", pwp - 20, hp - 352, 0);
                    cb.EndText();
                }

                //Termino la pagina segunda del original
                document.Close();
              
                // Exactly one page was written before Close.
                return true;
            }
            catch (Exception e)
            {
                // On failure the output file may exist but be incomplete, and pdf_generado still
                // names it.
                c.trampa(1, e.Message);
                return false;
                
            }
        }
        /// <summary>
        /// Writes page three of the return alone for the record at base offset i, reading fields at
        /// i + 52 to i + 96. The file name is prefixed with i. Exceptions return false without
        /// passing the message to c.trampa.
        /// </summary>
        public bool Patente3(string[] datas, string[] heding, int tIp, int i)
        {
            // One try around the whole page. The catch does not bind the exception, so its details
            // are lost.
            try
            {
               

                // Liera el PDF en blanco. 
                System.Reflection.Assembly assem =
                 System.Reflection.Assembly.GetExecutingAssembly();

                //To specify a resource in an embedded namespace must be: "namespace.resource"
                string nombrec = "GarveMex.PDFENBLANCO.pdf";
                
              
                // The resource name must match the embedded template exactly, or the stream below
                // comes back null.
                iTextSharp.text.pdf.PdfReader finl = new iTextSharp.text.pdf.PdfReader(assem.GetManifestResourceStream(nombrec));

                int n = finl.NumberOfPages;

                // Template size sets every coordinate, the same as on page three of the full
                // return.
                iTextSharp.text.Rectangle re = finl.GetPageSize(1);

                float pwp = re.Width;
                float hp = re.Height;

                float l = pwp;
                float m = hp;
                automlib.Cautom ccc = new automlib.Cautom();
                float X = l, Y = m, x = l, y = m, xfijo = l;
                float k = 12.1f;

                float yv = hp, xa = l;
                // File name prefixed with i, the same way as in Patente2.
                pdf_generado = Direcion_Generar_pdf + i.ToString() + "Patnte3.pdf";
                Document document = new Document(re, 50, 50, 50, 50);
                // Creating the stream replaces any file with the same name.
                PdfWriter writer = PdfWriter.GetInstance(document, new FileStream(pdf_generado, FileMode.Create));
                document.Open();
                PdfContentByte cb = writer.DirectContent;
                l = pwp; m = hp; x = l; y = m; k = 12.1f; yv = hp; xa = l;

                // Exactly one page is added, and the template is imported right after it.
                document.NewPage();
                PdfImportedPage page = writer.GetImportedPage(finl, 1);
                cb.AddTemplate(page, 0, 0);
                BaseFont arial = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, false);
                BaseFont bf = BaseFont.CreateFont(BaseFont.COURIER, BaseFont.CP1250, BaseFont.NOT_EMBEDDED);


                cb.SetFontAndSize(arial, 8.5f);


                cb.BeginText();
                cb.EndText();
                // Line width 1 is set before any rectangle on this page.
                cb.SetLineWidth(1f);
                x = x - pwp;
                x = x + 15f;
                // y = hp − 15, five points above page two's grid top.
                y = y - 15f;
                cb.Rectangle(x, y - 200f, 30f, 200f);
                // Only the first strip is filled black. The label drawn in white on it depends on
                // this fill.
                cb.Fill();
                // These are queued after the Fill, so they are stroked later, not filled.
                cb.Rectangle(x + 30f, y - 200f, 30f, 200f);
                cb.Rectangle(x + 60f, y - 200f, 30f, 200f);
                cb.Rectangle(x + 90f, y - 200f, 490f, 200f);
                cb.Rectangle(x + 490f, y - 200f, 1f, 200f);

                cb.Rectangle(x + 30f, y - 550f, 550f, 350f);
                cb.Rectangle(x, y - 550f, 30f, 350f);
                cb.Rectangle(x, y - 700f, 580f, 150f);

                cb.Rectangle(x + 490f, y - 550f, 90f, 340f);
                cb.Rectangle(x + 400f, y - 400f, 90f, 190f);

                // Strokes every rectangle queued after the black strip.
                cb.Stroke();
                cb.BeginText();

                cb.ShowTextAligned(2, "Página 3", x + 490f + 90f, y + 5f, 0);
                if (TipoPlanilla == 1)
                    cb.ShowTextAligned(0, datas[13] + " " + datas[15], pwp - 400, y + 5f, 0);
                // heding is read only on this branch. Other TipoPlanilla values leave it
                // untouched.
                if (TipoPlanilla == 2)
                    cb.ShowTextAligned(0, heding[37] + " " + heding[10], pwp - 400, y + 5f, 0);

                l = l - 582;
                y = y - (k * 4);
                cb.SetFontAndSize(arial, 11f);
                // 11-point title at hp − 30.
                cb.ShowTextAligned(0, "Determinación del Volumen de Negocios\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\tGasolina", pwp - 400, hp - 30, 0);

                cb.SetColorFill(Color.WHITE);
                cb.ShowTextAligned(0, "ENCASILLADO 5", x + 20, hp - 155, 90);
                cb.SetColorFill(Color.BLACK);
                cb.ShowTextAligned(0, "ENCASILLADO 6", x + 20, hp - 405, 90);
                cb.SetFontAndSize(arial, 7.5f);

                cb.ShowTextAligned(0, "ESTACIONES DE GASOLINA", x + 45, hp - 165, 90);
                cb.ShowTextAligned(0, "AL DETAL", x + 75, hp - 135, 90);
                // xa = pwp − 500 and yv = hp − 48.4 start the gasoline captions.
                xa = xa - 500;
                yv = yv - (k * 4);
                // k = 13.6 for the gasoline lines.
                k = k + 1.5f;
                cb.ShowTextAligned(0, "23. Galones de Gasolina Comprados según la Certificación del suplidor", xa, yv - 3, 0);
                cb.ShowTextAligned(0, "\t\t________________", xa + 400, yv - 3, 0);
                cb.ShowTextAligned(2, "..............................................................", x + 485, yv - 3, 0);
                // l = pwp − 37 becomes the right edge of every amount on this page until the
                // column moves.
                cb.ShowTextAligned(2, datas[52 + i], l = l + 545, yv, 0);
                yv = yv - (k * 1f);
                cb.ShowTextAligned(0, "\t\t\t\t\t\t\t\t\t\t\t\t23.A. Ingresos venta", xa, yv - 3, 0);
                cb.ShowTextAligned(0, "$________________", xa + 400, yv - 3, 0);
                cb.ShowTextAligned(2, "......................................................................................................................", x + 485, yv - 3, 0);
                cb.ShowTextAligned(2, datas[53 + i], l, yv, 0);
                yv = yv - (k * 1f);
                cb.ShowTextAligned(0, "\t\t\t\t\t\t\t\t\t\t\t\t23.B.% Ingresos Venta por Galón", xa, yv - 3, 0);

                cb.ShowTextAligned(2, datas[54 + i], l, yv, 0);
                cb.ShowTextAligned(2, "...........................................................................................................", x + 485, yv - 3, 0);
                cb.ShowTextAligned(0, "\t\t________________", xa + 400, yv - 3, 0);
                yv = yv - (k * 1f);
                cb.ShowTextAligned(0, "\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t(Divida línea 23 A % 23 )", xa, yv - 3, 0);
                yv = yv - (k * 1f);
                cb.ShowTextAligned(0, "\t\t\t\t\t\t\t\t\t\t\t\t23.C.  Costo de Adquisición", xa, yv - 3, 0);
                cb.ShowTextAligned(2, "....................................................................................................................", x + 485, yv - 3, 0);
                cb.ShowTextAligned(0, "$________________", xa + 400, yv - 3, 0);
                // Same split as in Patente1: offsets 55, 58, 59 and 60 are formatted, and the
                // others print as given.
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[55 + i], 1), l, yv, 0);
                yv = yv - (k * 1f);
                cb.ShowTextAligned(0, "\t\t\t\t\t\t\t\t\t\t\t\t23.D.  %Costo de Adquisición", xa, yv - 3, 0);
                cb.ShowTextAligned(2, "..................................................................................................................", x + 485, yv - 3, 0);
                cb.ShowTextAligned(0, "\t\t________________", xa + 400, yv - 3, 0);
                cb.ShowTextAligned(2, datas[56 + i], l, yv, 0);
                yv = yv - (k * 1f);
                cb.ShowTextAligned(0, "\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t(Divida línea 23 c % 23 )", xa, yv - 3, 0);
                yv = yv - (k * 1f);
                cb.ShowTextAligned(0, "\t\t\t\t\t\t\t\t\t\t\t\t23.E.  Margen bruto Obtenido", xa, yv - 3, 0);
                cb.ShowTextAligned(2, "....................................................................................................................", x + 485, yv - 3, 0);
                cb.ShowTextAligned(0, "\t\t________________", xa + 400, yv - 3, 0);
                cb.ShowTextAligned(2, datas[57 + i], l, yv, 0);
                yv = yv - (k * 1f);
                cb.ShowTextAligned(0, "24.   Total volumen de negocio venta de gasolina", xa, yv - 3, 0);
                cb.ShowTextAligned(2, "..................................................................................................", x + 485, yv - 3, 0);
                cb.ShowTextAligned(0, "$________________", xa + 400, yv - 3, 0);
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[58 + i], 1), l, yv, 0);
                yv = yv - (k * 1f);
                cb.ShowTextAligned(0, "25.  Más: Venta de otros productos y servicios", xa, yv - 3, 0);
                cb.ShowTextAligned(2, "..................................................................................................", x + 485, yv - 3, 0);
                cb.ShowTextAligned(0, "$________________", xa + 400, yv - 3, 0);
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[59 + i], 1), l, yv, 0);
                yv = yv - (k * 1f);
                cb.ShowTextAligned(0, "26.  Total Ingreso Bruto Ajustdo", xa, yv - 3, 0);
                cb.ShowTextAligned(2, "..............................................................................................................", x + 485, yv - 3, 0);
                cb.ShowTextAligned(0, "$________________", xa + 400, yv - 3, 0);
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[60 + i], 1), l, yv, 0);
                yv = yv - (k * 1f);
                // xfijo = pwp − 100, the column B underline start.
                xfijo = xa + 400;
                cb.ShowTextAligned(0, "\t\t\t\t\t\t\t\t\t(Traslade al Encasillado 6 línea 27 E,Columna A ,Página 3)", xa, yv - 3, 0);
                yv = yv - (k * 2f);
                xa = xa - 30;
                cb.SetFontAndSize(arial, 11f);
                cb.ShowTextAligned(0, "Determinación de la Patente a pagar", xa, yv, 0);
                cb.SetFontAndSize(arial, 7.5f);
                cb.EndText();

                // Heading bar from l − 161 to l + 19, 15 points high.
                cb.Rectangle(l - 161, yv - 12, 180f, 15);

                cb.Fill();
                cb.Stroke();

                cb.BeginText();
                cb.SetColorFill(Color.WHITE);
                cb.ShowTextAligned(0, "A\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\tB", l - 100, yv - 7, 0);
                cb.SetColorFill(Color.BLACK);
                yv = yv - (k * 1.5f);
                cb.ShowTextAligned(0, "27.  Volumen de Negocios Año de Contabilidad Inmediatamente Anterior al Actual", xa, yv - 3, 0);
                // k = 16.1 for box 6.
                k = k + 2.5f;
                yv = yv - (k * 1f);
                cb.ShowTextAligned(0, "\t\t\t\t\t\tA. Encasillado 2, Línea 3, Página 2", xa, yv - 3, 0);
                cb.ShowTextAligned(2, ".........................................................................", x + 390, yv - 3, 0);
                // Moves between columns A and B, 90 points apart, exactly as on page three of the
                // full return.
                xfijo = xfijo - 90; l = l - 90;
                cb.ShowTextAligned(0, "$________________", xfijo, yv - 3, 0);
                // 27A in column A, ending at pwp − 127.
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[61 + i], 1), l, yv, 0);
                yv = yv - (k * 1f);
                cb.ShowTextAligned(0, "\t\t\t\t\t\tB. Encasillado 2, Línea 4, Página 2", xa, yv - 3, 0);
                xfijo = xfijo + 90; l = l + 90;
                cb.ShowTextAligned(2, ".........................................................................", x + 390, yv - 3, 0);
                cb.ShowTextAligned(0, "\t\t________________", xfijo, yv - 3, 0);
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[62 + i], 1), l, yv, 0);
                yv = yv - (k * 1f);
                cb.ShowTextAligned(0, "\t\t\t\t\t\tC. Encasillado 3, Línea 19, Página 2", xa, yv - 3, 0);
                cb.ShowTextAligned(2, ".........................................................................", x + 390, yv - 3, 0);
                cb.ShowTextAligned(0, "\t\t________________", xfijo, yv - 3, 0);
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[63 + i], 1), l, yv, 0);
                yv = yv - (k * 1f);
                cb.ShowTextAligned(0, "\t\t\t\t\t\tD. Encasillado 4, Línea 22, Página 2", xa, yv - 3, 0);
                cb.ShowTextAligned(0, "\t\t________________", xfijo, yv - 3, 0);
                cb.ShowTextAligned(2, ".........................................................................", x + 390, yv - 3, 0);
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[64 + i], 1), l, yv, 0);
                yv = yv - (k * 1f);
                cb.ShowTextAligned(0, "\t\t\t\t\t\tE. Encasillado 5, Línea 26, Página 3", xa, yv - 3, 0);
                xfijo = xfijo - 90; l = l - 90;
                cb.ShowTextAligned(0, "\t\t________________", xfijo, yv - 3, 0);
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[65 + i], 1), l, yv, 0);
                cb.ShowTextAligned(2, ".........................................................................", x + 390, yv - 3, 0);
                yv = yv - (k * 1f);
                cb.ShowTextAligned(0, "28.  Suma de todas las categorias de Volumen de Negocios Año de Contabilidad", xa, yv - 3, 0);
                yv = yv - (k * 1f);
                cb.ShowTextAligned(0, "\t\t\t\t\t\tinmediatamente Anterior al Actual", xa, yv - 3, 0);
                // Item 28 shows offset 66 in column A and offset 67 in column B.
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[66 + i], 1), l, yv, 0);
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[67 + i], 1), l + 90, yv, 0);
                cb.ShowTextAligned(0, "\t\t________________", xfijo, yv - 3, 0);
                cb.ShowTextAligned(0, "\t\t________________", xfijo + 90, yv - 3, 0);
                cb.ShowTextAligned(2, ".........................................................................", x + 390, yv - 3, 0);
                yv = yv - (k * 1f);
                cb.ShowTextAligned(0, "29.  Tasa Contributiva Municipal de Patente Fijado por la Asamblea Municipal", xa, yv - 3, 0);
                cb.ShowTextAligned(2, datas[68 + i], l, yv, 0);
                cb.ShowTextAligned(2, datas[69 + i], l + 90, yv, 0);
                cb.ShowTextAligned(0, "\t\t________________", xfijo, yv - 3, 0);
                cb.ShowTextAligned(0, "\t\t________________", xfijo + 90, yv - 3, 0);
                cb.ShowTextAligned(2, ".........................................................................", x + 390, yv - 3, 0);
                yv = yv - (k * 1f);
                cb.ShowTextAligned(0, "30.  Patente a Pagar(Multiplique la partida 28 por la partida 29,", xa, yv - 3, 0);
                yv = yv - (k * 1f);
                cb.ShowTextAligned(0, "\t\t\t\t\ten las columnas A y B anote los Productos aquí)", xa, yv - 3, 0);
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[70 + i], 5), l, yv, 0);
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[71 + i], 5), l + 90, yv, 0);
                cb.ShowTextAligned(0, "\t\t________________", xfijo, yv - 3, 0);
                cb.ShowTextAligned(0, "\t\t________________", xfijo + 90, yv - 3, 0);
                cb.ShowTextAligned(2, ".........................................................................", x + 390, yv - 3, 0);
                // Items 31 to 35 use column B only.
                l = l + 90;
                xfijo = xfijo + 90;
                yv = yv - (k * 1f);
                cb.ShowTextAligned(0, "31.  Total A Pagar sin Penalidad o Descuento (Suma la partida 30 en las columnas A y B,", xa, yv - 3, 0);
                yv = yv - (k * 1f);
                cb.ShowTextAligned(0, "\t\t\t\t\tY anote el resultado aquí)", xa, yv - 3, 0);
                cb.ShowTextAligned(0, "$________________", xfijo, yv - 3, 0);
                cb.ShowTextAligned(2, "...................................................................................................................................................", x + 480, yv - 3, 0);
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[72 + i], 5), l, yv, 0);
                yv = yv - (k * 1f);
                cb.ShowTextAligned(0, "\t\t________________", xfijo, yv - 3, 0);
                cb.ShowTextAligned(0, "32.  Penalidad(Anote aquí la penalidad por radicación tardía, si aplica, ver instrucciones)", xa, yv - 3, 0);
                cb.ShowTextAligned(2, ".........................................................................", x + 480, yv - 3, 0);
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[73 + i], 5), l, yv, 0);
                yv = yv - (k * 1f);
                cb.ShowTextAligned(0, "\t\t________________", xfijo, yv - 3, 0);
                cb.ShowTextAligned(0, "33.  Descuento (Anote aquí el Descuento por Pago anticipado si aplica, ver instrucciones)", xa, yv - 3, 0);
                cb.ShowTextAligned(2, ".........................................................................", x + 480, yv - 3, 0);
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[74 + i], 5), l, yv, 0);


                yv = yv - (k * 1f);
                double fkr = 0;
                // fkr first holds the credit and later the total.
                fkr = ccc.tranformacadeadouble(datas[75 + i]);
                cb.ShowTextAligned(0, "\t\t________________", xfijo, yv - 3, 0);
                cb.ShowTextAligned(0, "34.  Crédito por contribuciones Similares a las  patente pagadas fuera de Puerto Rico", xa, yv - 3, 0);
                cb.ShowTextAligned(2, "................................................................", x + 480, yv - 3, 0);
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(fkr.ToString(), 5), l, yv, 0);
                yv = yv - (k * 1f);
                fkr = ccc.tranformacadeadouble(datas[76 + i]);
                cb.ShowTextAligned(0, "35.  Total A Pagar(Sume La Partida 31 y La Partida 32 O Reste la Partida 33", xa, yv - 3, 0);
                yv = yv - (k * 1f);
                cb.ShowTextAligned(0, "\t\t\t\t\t\tSegún sea el caso. Reste la Partida 34 si aplica y anote el resultado aquí)Traslade el encasillado 1,", xa, yv - 3, 0);
                yv = yv - (k * 1f);
                cb.ShowTextAligned(0, "\t\t\t\t\t\tLínea Total A Pagar, Pagina 1", xa, yv - 3, 0);
                cb.ShowTextAligned(0, "$________________", xfijo, yv - 3, 0);
                cb.ShowTextAligned(2, "...............................................................................................................................", x + 480, yv - 3, 0);
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(fkr.ToString(), 5), l, yv, 0);
                // 40.25 points down to the band.
                yv = yv - (k * 2.5f);
                cb.EndText();
                // Black band from yv + 10, 580 × 20.
                cb.Rectangle(x, yv + 10, 580, 20);
                cb.Fill();
                cb.SetColorFill(Color.WHITE);
                yv = yv + 22.5f;
                cb.BeginText();
                cb.ShowTextAligned(0, "Si es una casa u oficina principal, anote aquí los municipios y el volumen de negocios en cada uno  ", x + 120, yv, 0);
                yv = yv - (k * .5f);
                cb.ShowTextAligned(0, "\t\t\t\t\t\tde ellos donde ésta opere o mantenga oficina, almacenes, plantas de manufactura, ect.", x + 120, yv, 0);
                cb.SetColorFill(Color.BLACK);
                yv = yv - (k * 1.5f);
                k = k - 3;
                // l = pwp − 587 and xa = pwp − 507, the table's starting positions.
                l = l - 550; xa = l;
                xa = xa + 80;
                cb.ShowTextAligned(0, "\t\t\t\t\t\t\tMunicipios   ", xa, yv, 0);
                cb.ShowTextAligned(0, "\t\t\t\t\tVol. de Negocios", xa + 105, yv, 0);
                cb.ShowTextAligned(0, "\t\t\t\t\t\t\tMunicipios   ", xa + 220, yv, 0);
                cb.ShowTextAligned(0, "\t\t\t\t\tVol. de Negocios", xa + 335, yv, 0);
                yv = yv - (k * .6f);
                cb.ShowTextAligned(0, "\t\tServicios Prestados", xa + 105, yv, 0);
                cb.ShowTextAligned(0, "\t\tServicios Prestados", xa + 335, yv, 0);
                yv = yv - (k * 1.7f);
                k = k - 2;
                l = l + 80;
                // xfijo = pwp − 507 and l = pwp − 437. Table values end 70 points right of their
                // underlines.
                xfijo = l; l = l + 70;
                cb.ShowTextAligned(2, datas[77 + i], l, yv, 0);
                cb.ShowTextAligned(0, "\t\t________________", xfijo, yv - 3, 0);
                // Here the first volume value of the municipality table goes through the
                // formatter. The other table values are printed as given.
                cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[78 + i], 5), l + 105, yv, 0);
                cb.ShowTextAligned(0, "$________________", xfijo + 105, yv - 3, 0);
                cb.ShowTextAligned(2, datas[79 + i], l + 220, yv, 0);
                cb.ShowTextAligned(0, "\t\t________________", xfijo + 220, yv - 3, 0);
                cb.ShowTextAligned(2, datas[80 + i], l + 335, yv, 0);
                cb.ShowTextAligned(0, "$________________", xfijo + 335, yv - 3, 0);
                yv = yv - (k * 1.5f);
                cb.ShowTextAligned(2, datas[81 + i], l, yv, 0);
                cb.ShowTextAligned(0, "\t\t________________", xfijo, yv - 3, 0);
                cb.ShowTextAligned(0, "$________________", xfijo + 335, yv - 3, 0);
                cb.ShowTextAligned(0, "\t\t________________", xfijo + 220, yv - 3, 0);
                cb.ShowTextAligned(0, "$________________", xfijo + 105, yv - 3, 0);
                cb.ShowTextAligned(2, datas[82 + i], l + 105, yv, 0);
                cb.ShowTextAligned(2, datas[83 + i], l + 220, yv, 0);
                cb.ShowTextAligned(2, datas[84 + i], l + 335, yv, 0);
                yv = yv - (k * 1.5f);
                cb.ShowTextAligned(2, datas[85 + i], l, yv, 0);
                cb.ShowTextAligned(0, "\t\t________________", xfijo, yv - 3, 0);
                cb.ShowTextAligned(0, "$________________", xfijo + 335, yv - 3, 0);
                cb.ShowTextAligned(0, "\t\t________________", xfijo + 220, yv - 3, 0);
                cb.ShowTextAligned(0, "$________________", xfijo + 105, yv - 3, 0);
                cb.ShowTextAligned(2, datas[86 + i], l + 105, yv, 0);
                cb.ShowTextAligned(2, datas[87 + i], l + 220, yv, 0);
                cb.ShowTextAligned(2, datas[88 + i], l + 335, yv, 0);
                yv = yv - (k * 1.5f);
                cb.ShowTextAligned(2, datas[89 + i], l, yv, 0);
                cb.ShowTextAligned(0, "\t\t________________", xfijo, yv - 3, 0);
                cb.ShowTextAligned(0, "$________________", xfijo + 335, yv - 3, 0);
                cb.ShowTextAligned(0, "\t\t________________", xfijo + 220, yv - 3, 0);
                cb.ShowTextAligned(0, "$________________", xfijo + 105, yv - 3, 0);
                cb.ShowTextAligned(2, datas[90 + i], l + 105, yv, 0);
                cb.ShowTextAligned(2, datas[91 + i], l + 220, yv, 0);
                cb.ShowTextAligned(2, datas[92 + i], l + 335, yv, 0);
                yv = yv - (k * 1.5f);
                cb.ShowTextAligned(2, datas[93 + i], l, yv, 0);
                cb.ShowTextAligned(0, "\t\t________________", xfijo, yv - 3, 0);
                cb.ShowTextAligned(0, "$________________", xfijo + 335, yv - 3, 0);
                cb.ShowTextAligned(0, "\t\t________________", xfijo + 220, yv - 3, 0);
                cb.ShowTextAligned(0, "$________________", xfijo + 105, yv - 3, 0);
                cb.ShowTextAligned(2, datas[94 + i], l + 105, yv, 0);
                cb.ShowTextAligned(2, datas[95 + i], l + 220, yv, 0);
                cb.ShowTextAligned(2, datas[96 + i], l + 335, yv, 0);

                // 35.52 points down to the closing band.
                yv = yv - (k * 3.2f);
                cb.EndText();
                // x becomes pwp − 597, the left edge of the closing black band.
                x = xfijo - 90;
                // A 580 × 20 band that starts at 15 on a 612-wide page.
                cb.Rectangle(x, yv, 580, 20);
                cb.Fill();
                cb.SetColorFill(Color.WHITE);
                cb.BeginText();
                cb.SetFontAndSize(arial, 11f);
                cb.ShowTextAligned(0, "Vea instrucciones en Página 4 antes de completar esta declaración.", x + 110, yv + 3, 0);
                cb.SetColorFill(Color.BLACK);
                cb.SetFontAndSize(arial, 6);
                // Footer 45 points above the bottom edge.
                cb.ShowTextAligned(2, ccc.Company, pwp - 250, hp - hp + 45, 0);
                cb.EndText();
                // Reads the instance flag, which this method never sets. Only the caller or an
                // earlier student run can suppress VOID here.
                if (datasalidasyactivado == false)
                {
                    cb.SetFontAndSize(arial, 170);
                    cb.BeginText();
                    cb.ShowTextAligned(2, "VOID", pwp - 20, hp - 352, 0);
                    cb.EndText();
                }


                //Termino la pagina trecera del original
                document.Close();


                // The single page was written and the file closed.
                return true;
            }
            catch (Exception)
            {

                // Unlike the other methods, the exception is dropped here and only false reaches
                // the caller.
                return false;
            }
        }

        /// <summary>
        /// Writes the extension request, two pages per "#####RTF" record, into PatntepRO.pdf. A
        /// null datas prints one blank request. Returns false after passing any exception's message
        /// to c.trampa.
        /// </summary>
        public bool Patente1Proroga(string[] datas, string[] heding, int tIp)
        {
            // One try for the whole call, as in Patente1. The date parsing further down has its
            // own inner try.
            try
            {
                // Liera el PDF en blanco. 
                System.Reflection.Assembly assem =
                 System.Reflection.Assembly.GetExecutingAssembly();

                //To specify a resource in an embedded namespace must be: "namespace.resource"
                string nombrec = "GarveMex.PDFENBLANCO.pdf";
                if (tIp == 1)
                {

                    nombrec = "GarveMex.PDFENBLANCO.pdf";
                }

                // Same embedded template as the return.
                iTextSharp.text.pdf.PdfReader finl = new iTextSharp.text.pdf.PdfReader(assem.GetManifestResourceStream(nombrec));

                int n = finl.NumberOfPages;

                iTextSharp.text.Rectangle re = finl.GetPageSize(1);

                float pwp = re.Width;
                float hp = re.Height;

                float l = pwp;
                float m = hp;
                automlib.Cautom ccc = new automlib.Cautom();
                float X = l, Y = m, x = l, y = m, xfijo = l;
                float k = 12.1f;

                float yv = hp, xa = l;
                // Each call replaces the previous PatntepRO.pdf.
                pdf_generado = Direcion_Generar_pdf + "PatntepRO.pdf";
                // The margins have no effect, because every position is an absolute page
                // coordinate.
                Document document = new Document(re, 50, 50, 50, 50);

                // Throws for an unusable path, and the catch reports the message.
                PdfWriter writer = PdfWriter.GetInstance(document, new FileStream(pdf_generado, FileMode.Create));
                document.Open();
                PdfContentByte cb = writer.DirectContent;

                // Bold Helvetica with CP1252 is needed for the accented Spanish text. Courier is
                // used only for the watermark.
                BaseFont arial = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, false);
                BaseFont bf = BaseFont.CreateFont(BaseFont.COURIER, BaseFont.CP1250, BaseFont.NOT_EMBEDDED);

                // With no input, a blank record of 155 empty strings is built with the marker in
                // slot 0. The loop then prints one empty extension form. On this blank record the
                // date split at the top of page one finds no '/', so the message box below is
                // shown once.
                if (datas == null)
                {
                    datas = new string[155];
                    datas[0] = "#####RTF";
                    // Slots 1 to 154 get empty strings, so every read at offsets up to 75 finds a
                    // string rather than null.
                    for (int i = 1; i < datas.Length; i++)
                    {
                        datas[i] = "";
                    }
                }

                // Scans every element. The blank record built above has its only marker at slot 0.
                for (int i = 0; i < datas.Length; i++)
                {
                    // A record here starts at the literal "#####RTF". Its fields sit at i + 1 up
                    // to i + 75. These offsets differ from those of the full return, so the same
                    // record array cannot be reused between the two forms.
                    if ("#####RTF" == datas[i])
                    {

                        // Every record starts on a new page. The first record's call creates the
                        // document's first page.
                        document.NewPage();
                        // The template is imported again for each record. Each page set still
                        // begins with NewPage, so the background goes on the new page.
                        PdfImportedPage page = writer.GetImportedPage(finl, 1);
                        cb.AddTemplate(page, 0, 0);
                        // 8.5-point text for the first title line.
                        cb.SetFontAndSize(arial, 8.5f);
                        // The reset is needed because the previous record's page two left m, x, y
                        // and k at other values, including k = 17 and later values.
                        l = pwp; m = hp; x = l; y = m; k = 12.1f; yv = hp; xa = l;
                        cb.BeginText();
                        // l = pwp − 582, and m and y become hp − 48.4: the same frame origin as
                        // the return.
                        l = l - 582;
                        m = m - (k * 4);
                        y = y - (k * 4);
                        cb.EndText();

                        // 550 × 720 frame whose top is at y + 20, as on page one of the return.
                        cb.Rectangle(l, y - 700, 550, 720);
                        // The frame is stroked at 2 points before the width drops to 1 for the
                        // inner boxes.
                        cb.SetLineWidth(2f);
                        cb.Stroke();

                        // 20-point band at the frame's top edge.
                        cb.Rectangle(l, y, 550, 20);
                        cb.SetLineWidth(1f);
                        cb.Stroke();

                        // The rows down to the address rows repeat the return's page-one grid
                        // exactly.
                        cb.Rectangle(l, y = y - 70, 450, 70);
                        cb.Rectangle(l + 450, y, 100, 70);

                        cb.Rectangle(l, y = y - 30, 275, 30);
                        cb.Rectangle(l + 275, y, 48, 30);
                        cb.Rectangle(l + 275 + 48, y, 128, 30);
                        cb.Rectangle(l + 275 + 48 + 128, y, 98, 30);

                        cb.Rectangle(l, y = y - 30, 275, 30);
                        cb.Rectangle(l + 275, y, 100, 30);
                        cb.Rectangle(l + 275 + 100, y, 175, 30);

                        cb.Rectangle(l, y = y - 30, 428, 30);
                        cb.Rectangle(l + 428, y, 56, 30);
                        cb.Rectangle(l + 428 + 56, y, 66, 30);

                        cb.Rectangle(l, y = y - 30, 137.5f, 30);
                        cb.Rectangle(l + 137.5f, y, 137.5f, 30);
                        cb.Rectangle(l + 275, y, 75, 30);
                        cb.Rectangle(l + 275 + 75, y, 60, 30);
                        cb.Rectangle(l + 275 + 135, y, 140, 30);

                        cb.Rectangle(l, y = y - 30, 275, 30);
                        cb.Rectangle(l + 275, y, 135, 30);
                        cb.Rectangle(l + 275 + 60 + 75, y, 140, 30);

                        cb.Rectangle(l, y = y - 30, 410, 30);
                        cb.Rectangle(l + 410, y, 70, 30);
                        cb.Rectangle(l + 410 + 70, y, 70, 30);

                        cb.Rectangle(l, y = y - 30, 410, 30);
                        cb.Rectangle(l + 410, y, 70, 30);
                        cb.Rectangle(l + 410 + 70, y, 70, 30);

                        cb.Rectangle(l, y = y - 30, 410, 30);
                        cb.Rectangle(l + 410, y, 70, 30);
                        cb.Rectangle(l + 410 + 70, y, 70, 30);

                        // The TENTATIVA box is 120 points high instead of the 90 used on the
                        // return. The extra 78-point gap below keeps the seal box at the same
                        // place as on the return.
                        cb.Rectangle(l, y = y - 120, 40, 120);
                        cb.Rectangle(l + 40, y, 395, 120);
                        cb.Rectangle(l + 395 + 40, y, 115, 120);
                        y = y - 78;
                        cb.Rectangle(l + 40, y = y - 165, 75, 75);
                        cb.Rectangle(l, y = y - 15, 550, .5f);

                        // A single Stroke paints every box queued since the last one.
                        cb.Stroke();

                        cb.BeginText();

                        // The first title line is 7.26 points above the box origin.
                        m = m + k * .6f;


                        cb.ShowTextAligned(0, "Estado Libre Asociado de Puerto Rico", l + 2, m, 0);

                        cb.SetFontAndSize(arial, 7.5f);
                        // The form code differs from the return's but is placed the same way,
                        // ending at l + 548.
                        cb.ShowTextAligned(2, "OCAM PA03 ENE 92", l + 548, m, 0);


                        m = m - (k * 2);

                        cb.SetFontAndSize(arial, 14.5f);
                        // Title of the extension request, in 14.5-point text.
                        cb.ShowTextAligned(0, "SOLICITUD DE PRORROGA DE DECLARACION", l + 3, m, 0);

                        cb.SetFontAndSize(arial, 7.5f);
                        cb.ShowTextAligned(0, "Municipio de:", l + 470, m, 0);
                        // The municipality is at offset 35 in an extension record, not 98 as in a
                        // return record.
                        cb.ShowTextAligned(0, datas[35 + i], l + 475, m - 25, 0);


                        m = m - (k * 2.5f);
                        // A blank year at offset 1 prints blank here, since the Ano fallback is
                        // applied only in Patente1.
                        cb.ShowTextAligned(0, "PARA EL AÑO NATURAL " + datas[1 + i] + " U OTRO AÑO CONTRIBUTIVO DESDE ______20____HASTA_______20___                                                ________________", l + 3, m, 0);
                       
                        // Baseline two points above the period line, for the date parts.
                        yv = m + 2;
                        // xa = pwp − 324, which is 288 on a 612-wide page.
                        xa = xa - 324;
                        // Six-point text for the date parts.
                        cb.SetFontAndSize(arial, 6);
                        try
                        {
                            // The start and end dates at offsets 30 and 31 must read as three
                            // '/'-separated parts, the third at least four characters long. A
                            // value shaped mm/dd/yyyy prints "mm/dd" and then characters three and
                            // four of the year.
                            string[] gyf = datas[i + 30].ToString().Split('/');
                            // Month and day print at xa. An input with fewer than two parts throws
                            // here and goes to the inner catch.
                            cb.ShowTextAligned(0, gyf[0] + "/" + gyf[1], xa, yv, 0);
                            // Substring(2, 2) throws when the third part is shorter than four
                            // characters. For a four-character part abcd it keeps "cd".
                            string ab = gyf[2].Substring(2, 2);

                            // The two year characters print 30 points right of the month and day.
                            cb.ShowTextAligned(0, ab, xa + 30, yv, 0);
                            // The end date starts 76 points further on, at pwp − 248.
                            xa = xa + 76;

                            gyf = datas[i + 31].ToString().Split('/');
                            cb.ShowTextAligned(0, gyf[0] + "/" + gyf[1], xa, yv, 0);
                            // Its year characters go 33 points after that, at pwp − 215.
                            xa = xa + 33;
                            ab = gyf[2].Substring(2, 2);
                            cb.ShowTextAligned(0, ab, xa, yv, 0);
                        }
                        catch
                        {
                            // Any date that cannot be split or cut lands here. The message is
                            // shown and drawing goes on with the rest of the page, so the period
                            // fields are simply left empty. Nothing from the failing part is
                            // written, because each text string is built before it is drawn.
                            System.Windows.Forms.MessageBox.Show("Favor de volver a la prorroga antes de imprimir.");
                        }

                        // The font returns to size 9 whether or not the dates failed.
                        cb.SetFontAndSize(arial, 9);
                        m = m - (k * 1.7f);
                        cb.ShowTextAligned(0, "Favor de completar la siguiente información:", l + 3, m, 0);

                        m = m - (k * 1f);
                        cb.SetFontAndSize(arial, 8);
                        cb.ShowTextAligned(0, "Tipo de patente:                                                                                                Año Fiscal   Número de Teléfono del Negocio  Seguro Social Patronal    ", l + 3, m, 0);
                        // Offsets 2, 6 and 5 go under the same headings as in a return record.
                        cb.ShowTextAligned(0, datas[2 + i], l + 280, m - 10, 0);
                        cb.ShowTextAligned(0, datas[6 + i], l + 350, m - 10, 0);
                        cb.ShowTextAligned(0, datas[5 + i], l + 462, m - 10, 0);

                        m = m - (k * 1.2f);
                        cb.SetFontAndSize(arial, 9);
                        cb.ShowTextAligned(0, "Normal", l + 3, m, 0);
                        // The option row moves l forward in the same way as on the return.
                        l = l + 35;
                        // Normal, exempt and trade flags are at offsets 51 to 53 in this record.
                        if (datas[51 + i] == "1")
                        {
                            cb.ShowTextAligned(0, "X", l, m, 0);
                        }
                        l = l + 25;

                        cb.ShowTextAligned(0, "Exenta", l, m, 0);
                        l = l + 35;
                        if (datas[52 + i] == "1")
                        {
                            cb.ShowTextAligned(0, "X", l, m, 0);
                        }
                        l = l + 25;
                        cb.ShowTextAligned(0, "Oficio", l, m, 0);
                        l = l + 35;
                        if (datas[53 + i] == "1")
                        {
                            cb.ShowTextAligned(0, "X", l, m, 0);
                        }
                        l = l + 25;
                        cb.ShowTextAligned(0, "___________________", l, m, 0);

                        // l goes back to pwp − 582.
                        l = pwp; l = l - 582;

                        m = m - (k * 1.2f);

                        cb.SetFontAndSize(arial, 7);
                        cb.ShowTextAligned(0, "Nombre del Negocio, Industria, Oficina de Servicio o Individuo                                 Num Identificación municipal   Seg. Soc. del Dueño o Representante y/o Reg. Inc.", l + 5, m, 0);
                        cb.ShowTextAligned(0, datas[3 + i], l + 5, m - 10, 0);
                        cb.ShowTextAligned(0, datas[4 + i], l + 280, m - 10, 0);
                        // Offsets 3, 4 and 15 are placed as in a return record.
                        cb.ShowTextAligned(0, datas[15 + i], l + 380, m - 10, 0);


                        m = m - (k * 2.6f);
                        cb.ShowTextAligned(0, "Dirección Física del Negocio                                                                                                                                                                          Zona Postal       ¿Nueva Dirección?", l + 5, m, 0);
                        // Physical address and zip come from offsets 7 and 8.
                        cb.ShowTextAligned(0, datas[7 + i], l + 2, m - 10, 0);
                        cb.ShowTextAligned(0, datas[8 + i], l + 428 + 2, m - 10, 0);
                        cb.ShowTextAligned(0, "SI", l + 428 + 56 + 4, m - 10, 0);
                        // On this form the new-address answer is marked only for the postal
                        // address. The physical, residential and main-office rows print SI and NO
                        // with no X.
                        cb.ShowTextAligned(0, "NO", l + 428 + 56 + 30, m - 10, 0);
                        
                        m = m - (k * 2.6f);
                        cb.ShowTextAligned(0, "Clase de Industria, Negocio o Servicio     Tipo de Negocio                                         Núm. de Empleados       Nómina Anual      Fecha en que se estableció el Negocio", l + 5, m, 0);
                        // The business class comes from offset 32 in this record, where a return
                        // record uses 97.
                        cb.ShowTextAligned(0, datas[32 + i], l + 5, m - 10, 0);
                        cb.ShowTextAligned(0, datas[11 + i], l + 280, m - 10, 0);
                        cb.ShowTextAligned(0, datas[12 + i], l + 370, m - 10, 0);
                        // Offset 9 at l + 440, in the start-date cell.
                        cb.ShowTextAligned(0, datas[9 + i], l + 440, m - 10, 0);
                        cb.ShowTextAligned(0, "Indiv.      Soc.      Corp.", l + 140, m - 10, 0);
                        
                        // Individual, partnership and corporation flags are at offsets 41 to 43,
                        // each tested separately.
                        if (datas[41 + i] == "1")
                        {
                            // The X marks sit at l + 160, l + 190 and l + 230, as on the return.
                            cb.ShowTextAligned(0, "X", l + 160, m - 10, 0);
                        }
                        if (datas[42 + i] == "1")
                        {
                            cb.ShowTextAligned(0, "X", l + 190, m - 10, 0);
                        }
                        if (datas[43 + i] == "1")
                        {
                            cb.ShowTextAligned(0, "X", l + 230, m - 10, 0);
                        }

                        m = m - (k * 2.2f);
                        cb.ShowTextAligned(0, "Nombre del Dueño o Representante", l + 5, m, 0);
                        // Owner name and position come from offsets 13 and 14, as on the return.
                        cb.ShowTextAligned(0, datas[13 + i], l + 5, m - 10, 0);
                        cb.ShowTextAligned(0, "Posición del Dueño o Representante", l + 280, m, 0);
                        cb.ShowTextAligned(0, datas[14 + i], l + 280, m - 10, 0);
                        cb.ShowTextAligned(0, "¿Radicó usted Declaración de", l + 412, m, 0);
                        cb.ShowTextAligned(0, "Volumen de Negocios", l + 412, m = m - 8, 0);
                        // m now stands 16 points lower, as on the return.
                        cb.ShowTextAligned(0, "en el año pasado?    SI       NO", l + 412, m = m - 8, 0);
                        // A single flag at 45 answers the prior-filing question: "1" marks SI and
                        // anything else marks NO.
                        if (datas[45 + i] == "1")
                        {
                            cb.ShowTextAligned(0, "X", l + 490, m, 0);
                            cb.ShowTextAligned(0, "X", l + 490, m, 0);
                        }
                        else
                        {
                            cb.ShowTextAligned(0, "X", l + 525, m, 0);
                            cb.ShowTextAligned(0, "X", l + 525, m, 0);
                        }


                        m = m - (k * 1.3f);
                        cb.ShowTextAligned(0, "Dirección Postal del Negocio                                                                                                                                                                          Zona Postal       ¿Nueva Dirección?", l + 5, m, 0);
                        // Postal address and zip come from offsets 16 and 17.
                        cb.ShowTextAligned(0, datas[16 + i], l + 2, m - 10, 0);
                        cb.ShowTextAligned(0, datas[17 + i], l + 428 + 2, m - 10, 0);
                        cb.ShowTextAligned(0, "SI", l + 428 + 56 + 4, m - 10, 0);
                        cb.ShowTextAligned(0, "NO", l + 428 + 56 + 30, m - 10, 0);
                        // Offset 48 marks the postal answer: "1" puts the X at l + 498, and
                        // anything else puts it at l + 528.
                        if (datas[48 + i] == "1")
                        {
                            cb.ShowTextAligned(0, "X", l + 428 + 56 + 14, m - 10, 0);
                            cb.ShowTextAligned(0, "X", l + 428 + 56 + 14, m - 10, 0);
                        }
                        else
                        {
                            cb.ShowTextAligned(0, "X", l + 428 + 56 + 44, m - 10, 0);
                            cb.ShowTextAligned(0, "X", l + 428 + 56 + 44, m - 10, 0);
                        }
                        m = m - (k * 2.4f);
                        cb.ShowTextAligned(0, "Dirección Residencial del Dueño o Representante                                                                                                                                     Zona Postal       ¿Nueva Dirección?", l + 5, m, 0);
                        // Residential address and zip come from offsets 18 and 19.
                        cb.ShowTextAligned(0, datas[18 + i], l + 2, m - 10, 0);
                        cb.ShowTextAligned(0, datas[19 + i], l + 428 + 2, m - 10, 0);
                        cb.ShowTextAligned(0, "SI", l + 428 + 56 + 4, m - 10, 0);
                        cb.ShowTextAligned(0, "NO", l + 428 + 56 + 30, m - 10, 0);
                        m = m - (k * 2.4f);
                        cb.ShowTextAligned(0, "Dirección Postal de la Oficina Principal del Negocio, Industria u Oficina de Servicio                                                                             Zona Postal       ¿Nueva Dirección?", l + 5, m, 0);
                        // Main-office address and zip come from offsets 20 and 21.
                        cb.ShowTextAligned(0, datas[20 + i], l + 2, m - 10, 0);
                        cb.ShowTextAligned(0, datas[21 + i], l + 428 + 2, m - 10, 0);
                        cb.ShowTextAligned(0, "SI", l + 428 + 56 + 4, m - 10, 0);
                        cb.ShowTextAligned(0, "NO", l + 428 + 56 + 30, m - 10, 0);
                        cb.SetFontAndSize(arial, 9);
                        // 105 points down, as on the return, to the foot of the TENTATIVA box.
                        m = m - 105;
                        // The rotated label reads upward from m at l + 20.
                        cb.ShowTextAligned(0, "TENTATIVA", l + 20, m, 90);
                        cb.SetFontAndSize(arial, 7);

                        // 12.1-point spacing for the tentative lines, wider than the return's
                        // 11.1.
                        float kp = 12.1f;
                        double vpd = 0;
                        // Climbs back 70 points from the rotated TENTATIVA label to start the
                        // tentative calculation lines, 12.1 points apart.
                        m = m + 70;
                        // Heading of the tentative calculation at l + 45, inside the caption cell.
                        cb.ShowTextAligned(0, "Determinacion de la Patente a Pagar(Declaracion Tentativa) ", l + 45, m, 0);
                        m = m - kp;
                        cb.ShowTextAligned(0, "1. Volumen de Negocios Año de Contabilidad inmediatamente Anterior al actual...............................", l + 50, m, 0);
                        cb.ShowTextAligned(0, "_______________________", l + 450, m, 0);
                        // Only this amount is converted to a number first. The patent and the
                        // following amounts go to the formatter as text.
                        vpd = ccc.tranformacadeadouble(datas[61 + i]);
                        // The formatter receives 5, as for the return's totals.
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(vpd.ToString(), 5), l + 540, m + 2, 0);
                        m = m - kp;
                        cb.ShowTextAligned(0, "2. Tipo de Patente Fijado por la Asamblea Municipal.......................................................", l + 50, m, 0);
                        cb.ShowTextAligned(0, "_______________________", l + 450, m, 0);
                        // The municipal rate at offset 62 prints as given.
                        cb.ShowTextAligned(2, datas[62 + i], l + 540, m + 2, 0);
                        m = m - kp;
                        cb.ShowTextAligned(0, "3. Patente a Pagar (Multiplique la partida 1 por la partida 2 y anote el producto aqui).................................................", l + 50, m, 0);
                        cb.ShowTextAligned(0, "_______________________", l + 450, m, 0);
                        // The patent amount from offset 63 goes through the formatter with
                        // argument 5.
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[63 + i], 5), l + 540, m + 2, 0);
                        m = m - kp;
                        // Two note lines at l + 55, 12.1 points apart, with no value.
                        cb.ShowTextAligned(0, "(De ser necesario, incluya con esta solicitud una Declaracion Sobre Volumen de Negocio marcando claramente,", l + 55, m, 0);
                        m = m - kp;
                        cb.ShowTextAligned(0, "en el Encasillado 1 de la pagina1, Declaracion Tentativa.)", l + 55, m, 0);
                        m = m - kp;
                        cb.ShowTextAligned(0, "4. Descuento (Anote qui el descuento por pago anticipado, si aplica. Ver instrucciones).................................................", l + 50, m, 0);
                        cb.ShowTextAligned(0, "_______________________", l + 450, m, 0);
                        // Offset 67 holds the discount. The value at offset 64 appears on page two
                        // instead.
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[67 + i], 5), l + 540, m + 2, 0);
                        m = m - kp;
                        cb.ShowTextAligned(0, "5. Crédito por Contribuciones Similares a la Patente Pagada fuera de Puerto Rico .....", l + 50, m, 0);
                        cb.ShowTextAligned(0, "_______________________", l + 450, m, 0);
                        // The credit comes from offset 68.
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[68 + i], 5), l + 540, m + 2, 0);
                        
                        m = m - kp;
                        cb.ShowTextAligned(0, "6. Total a Pagar (Reste la partida3 de la partida 4 y/o 5, si aplica y anote el resultado aqui)..........................................", l + 50, m, 0);
                        cb.ShowTextAligned(0, "_______________________", l + 450, m, 0);
                        // The total from offset 69 ends the tentative block.
                        cb.ShowTextAligned(2, ccc.FormatNumeroComayCent(datas[69 + i], 5), l + 540, m + 2, 0);
                        
                        // 60.5 points down to the oath heading.
                        m = m - (k * 5f);
                        cb.SetFontAndSize(arial, 14);
                        cb.ShowTextAligned(0, "Juramento", l + 225, m, 0);
                        cb.SetFontAndSize(arial, 7);
                        // 36.3 points down to the signature line.
                        m = m - (k * 3);
                        cb.ShowTextAligned(0, "Firma del Contribuyente o su Agente Autorizado: __________________________________________", l + 10, m, 0);
                        cb.ShowTextAligned(0, "Aff. # _____________", l + 445, m, 0);
                       
                        // The oath lines are 21.78 points apart here and carry no values, unlike
                        // the return's.
                        m = m - (k * 1.8f);
                        cb.ShowTextAligned(0, "Jurado y suscrito ante mi por __________________________________________________ , ______________________________________________ .", l + 10, m, 0);
                        cb.ShowTextAligned(0, "(nombre)", l + 180, m - 8, 0);
                        m = m - (k * 1.8f);
                        cb.ShowTextAligned(0, "mayor de edad y vecino de ________________________________________________ , Puerto Rico a quien conozco personalmente o identifico", l + 10, m, 0);
                        
                        m = m - (k * 1.8f);
                        cb.ShowTextAligned(0, "mediante formas alternas confiables hoy ________ de ________ de ________ en la ciudad de _____________________________________________ , Puerto Rico.", l + 10, m, 0);
                       
                        // 16.94 points down to the seal caption's reference line.
                        m = m - (k * 1.4f);
                        cb.ShowTextAligned(0, "Sello Notarial", l + 55, m - 37, 0);
                        m = m - (k * 2);
                        // m drops 24.2 and then 37 to the official's signature underlines.
                        cb.ShowTextAligned(0, "______________________________________", l + 200, m = m - 37, 0);
                        cb.ShowTextAligned(0, "Firma del Oficial que Administra", l + 210 + 9, m - 8, 0);
                        cb.ShowTextAligned(0, "el Juramento", l + 215 + 9, m - 18, 0);


                        // Right-hand underline at l + 395 for the official's title, left blank on
                        // this form.
                        cb.ShowTextAligned(0, "______________________________________", l + 395, m, 0);
                        cb.ShowTextAligned(0, "Título del Oficial que Administra", l + 410 + 4, m - 8, 0);
                        cb.ShowTextAligned(0, "el Juramento", l + 415 + 4, m - 18, 0);

                        // The footer ends 37 points below the signature lines. The company line
                        // stays fixed 30 points above the bottom edge.
                        cb.ShowTextAligned(0, "Vea instrucciones al dorso antes de completar esta solisitud.", l + 151, m = m - 37, 0);
                        cb.SetFontAndSize(arial, 6);
                        cb.ShowTextAligned(2, ccc.Company, pwp - 250, hp - hp + 30, 0);
                        // Ends page one's text block before the watermark opens its own.
                        cb.EndText();
                      
                        // A student copy sets the activated flag, so the VOID size change at the
                        // end of page two is skipped. The flag stays set on the instance after the
                        // call.
                        if (Vercionestudiantyl)
                        {
                            // Sets the shared flag before page two, so the VOID check on page two
                            // sees true.
                            datasalidasyactivado = true;
                            cb.SetFontAndSize(bf, 17f);
                            cb.BeginText();
                            cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", pwp - 420, hp - 52, 90);
                            cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", pwp - 220, hp - 52, 90);
                            cb.EndText();
                        }
                        //Termino la pagina primera del original
                        //Comienza la segunda
                        document.NewPage();
                        // A separate import for page two. Both variables refer to template page
                        // one.
                        PdfImportedPage page2 = writer.GetImportedPage(finl, 1);
                        cb.AddTemplate(page2, 0, 0);

                        // Page two is laid out from fixed left positions, x = 20 and l = 20, and
                        // not from the page width as on page one.
                        m = hp;
                        y = hp;
                        // k = 17 is page two's base step.
                        k = 17f;
                        xa = pwp;
                        yv = hp;
                        // x = 20, so the frame and the bands start 20 points from the left
                        // whatever the page width.
                        x = 20f;
                        // The gray band is 400 points below y = hp − 40. The fill color must be
                        // set before Fill and set back to black afterwards, or the text would be
                        // drawn gray.
                        y = y - 40;
                        // The band spans hp − 440 to hp − 420.
                        cb.Rectangle(x, y - 400, 550, 20);
                        cb.SetLineWidth(1f);
                        // LIGHT_GRAY applies only to this band, because black is restored right
                        // after the Fill.
                        cb.SetColorFill(Color.LIGHT_GRAY);
                        cb.Fill();
                        cb.Stroke();
                        // Black again for all later text on the page.
                        cb.SetColorFill(Color.BLACK);

                        cb.SetLineWidth(2f);
                        // y drops to hp − 740. With a height of 710 the outer frame's top sits at
                        // hp − 30. The official-use boxes below are placed upward from this bottom
                        // edge.
                        cb.Rectangle(x, y = y - 700, 550, 710);
                        cb.Stroke();

                        cb.SetLineWidth(1f);
                        // Bottom-left 40 × 100 box for the rotated USO OFICIAL label, from hp −
                        // 740 to hp − 640.
                        cb.Rectangle(x, y, 40, 100);
                        // Two 510-wide rows, 25 high each, at the top of the official area, from
                        // hp − 690 to hp − 640.
                        cb.Rectangle(x + 40, y + 75, 510, 25);
                        cb.Rectangle(x + 40, y + 50, 510, 25);
                        // A 130 × 25 cell and a 130 × 100 column on the left of the official area.
                        // The labels at l + 44 fall inside them.
                        cb.Rectangle(x + 40, y + 25, 130, 25);
                        cb.Rectangle(x + 40, y, 130, 100);
                       
                        
                        // Strokes the official-use boxes at width 1.
                        cb.Stroke();
                        cb.BeginText();
                        // Title row at hp − 72. l + 275 is the horizontal middle of the 550-wide
                        // frame starting at x = 20.
                        m = m - 72;
                        // l = 20 ties the page-two text to the frame's left edge.
                        l = 20;
                        cb.SetFontAndSize(arial, 14.5f);
                        // The value 1 is passed with the centre x of the frame, so the title sits
                        // centred over it.
                        cb.ShowTextAligned(1, "Razón para la Solicitud de prórroga", l + 275, m, 0);
                        cb.SetFontAndSize(arial, 7.5f);
                        // The page label is right aligned at 568, two points inside the frame's
                        // right edge at 570.
                        cb.ShowTextAligned(2, "Pagina 2", l + 548, m + 10, 0);

                        // 17-point steps for the period lines.
                        m = m - k * 1f;
                        cb.ShowTextAligned(0, "Periodo de tiempo solicitado:", l + 2, m, 0);
                        m = m - k * 1f;
                        // Static text at l + 150. The requested end date goes on its blank.
                        cb.ShowTextAligned(0, "Desde el 15 de abril hasta________________________________________________", l + 150, m, 0);
                        // The requested end date from offset 64 is printed 5 points above the
                        // blank after "hasta".
                        cb.ShowTextAligned(0, datas[64 + i], l + 255, m + 5, 0);
                        m = m - k * 1f;
                        // The reason prompt spans two lines at l + 2.
                        cb.ShowTextAligned(0, "Razón por la cual solicita esta prórroga para radicar la declaración sobre volumen de negocios: (De necesitar mas espacio usa una hoja de papel", l + 2, m, 0);
                        m = m - k * 1f;
                        cb.ShowTextAligned(0, " separada e incluya con esta solicitud).", l + 2, m, 0);

                        // The step becomes 25 points for the eight reason lines. Each value is
                        // printed 5 points above its underline.
                        k = k + 8f;
                        m = m - k * 1f;
                        // One underline string is reused for all eight reason lines.
                        string gh = "___________________________________________________________________________________________________________________________";
                        cb.ShowTextAligned(0, gh, l + 4, m, 0);
                        // The eight reason lines come from offsets 59, 60 and 70 to 75, not from
                        // one unbroken range.
                        cb.ShowTextAligned(0, datas[59 + i], l + 9, m + 5, 0);
                        m = m - k * 1f;
                        cb.ShowTextAligned(0, gh, l + 4, m, 0);
                        cb.ShowTextAligned(0, datas[60 + i], l + 9, m + 5, 0);
                        m = m - k * 1f;
                        cb.ShowTextAligned(0, gh, l + 4, m, 0);
                        cb.ShowTextAligned(0, datas[70 + i], l + 9, m + 5, 0);
                        m = m - k * 1f;
                        cb.ShowTextAligned(0, gh, l + 4, m, 0);
                        cb.ShowTextAligned(0, datas[71 + i], l + 9, m + 5, 0);
                        m = m - k * 1f;
                        cb.ShowTextAligned(0, gh, l + 4, m, 0);
                        cb.ShowTextAligned(0, datas[72 + i], l + 9, m + 5, 0);
                        m = m - k * 1f;
                        cb.ShowTextAligned(0, gh, l + 4, m, 0);
                        cb.ShowTextAligned(0, datas[73 + i], l + 9, m + 5, 0);
                        m = m - k * 1f;
                        cb.ShowTextAligned(0, gh, l + 4, m, 0);
                        cb.ShowTextAligned(0, datas[74 + i], l + 9, m + 5, 0);
                        m = m - k * 1f;
                        cb.ShowTextAligned(0, gh, l + 4, m, 0);
                        cb.ShowTextAligned(0, datas[75 + i], l + 9, m + 5, 0);
                        m = m - k * 1f;
                        // Two 25-point steps, 50 in all, leave room above the signature.
                        m = m - k * 1f;
                        // The signature line is drawn 10 points above its caption, and both are
                        // anchored at x 420.
                        cb.ShowTextAligned(1, "______________________________________________________", l + 400, m + 10, 0);
                        // The caption is centred at l + 400 under its underline.
                        cb.ShowTextAligned(1, "Firma del contribuyente o su representante autorizado", l + 400, m, 0);
                        m = m - k * 1f;

                        // 20 points down to the instructions heading.
                        m = m - k * .8f;
                        cb.SetFontAndSize(arial, 12.5f);
                        // Centred at l + 275 = 295, the middle of the frame, which runs from 20 to
                        // 570.
                        cb.ShowTextAligned(1, "Instrucciones Generales", l + 275, m, 0);
                        cb.SetFontAndSize(arial, 7);
                        m = m - k * .8f;
                        // The instructions use k = 23. Wrapped lines of one item are 0.4 × 23 =
                        // 9.2 points apart and items are 23 points apart.
                        k = k - 2;
                        cb.ShowTextAligned(0, "1. Esta sujeta a pago de patente toda persona (Individuo ,fideicomiso,sucesión,sociedad corporación etc.) dedicada con fines de lucro a la prestación de", l + 4, m, 0);
                        m = m - k * .4f;
                        cb.ShowTextAligned(0, "cualquier servicio a la venta de cualquier bien a cualquier negocio financiero o a cualquier industria o negocio en los municipios del Estado libre Asociado", l + 4, m, 0);
                        m = m - k * .4f;
                        cb.ShowTextAligned(0, "de Puerto Rico, excepto lo que en otro sentido dispone la ley.", l + 4, m, 0);
                        // A 23-point gap starts each new instruction item.
                        m = m - k * 1f;
                        cb.ShowTextAligned(0, "2.Toda persona  sujeta a pago de patente o su agente autorizado deberá rendir en o antes del quince(15) de abril de cada año una Declaración sobre", l + 4, m, 0);
                        m = m - k * .4f;
                        cb.ShowTextAligned(0, "volumen de Negocio  o en su defecto solicitara una prórroga mediante el uso de este formulario.", l + 4, m, 0);
                        m = m - k * 1f;
                        cb.ShowTextAligned(0, "3.La  solicitud de prórroga y Declaración Tentativa deberá ser jurada ante cualquier funcionario de la oficina del director de finanzas u otra persona", l + 4, m, 0);
                        m = m - k * .4f;
                        cb.ShowTextAligned(0, "autorizada a tomar juramento en el Estado libre Asociado de Puerto Rico", l + 4, m, 0);
                        m = m - k * 1f;
                        cb.ShowTextAligned(0, "4.El periodo de tiempo  máximo de prórroga son seis(6) meses.", l + 4, m, 0);
                        m = m - k * 1f;
                        // Item 5 is in capitals and wraps over five lines, 9.2 points apart.
                        cb.ShowTextAligned(0, "5. LA SOLICITUD DE PRORROGA Y DECLARACION TENTATIVA NO EXTIENDE LA FECHA DE PAGO DE LA PATENTE", l + 4, m, 0);
                        m = m - k * .4f;
                        cb.ShowTextAligned(0, "MUNICIPAL LOS CONTRIBUYENTES QUE SE ACOJAN AL DESCUENTO DEL 5% POR PAGO TOTALDE LA PATENTE EN O", l + 4, m, 0);
                        m = m - k * .4f;
                        cb.ShowTextAligned(0, "ANTES DEL 15 DE ABRIL NO TENDRAN DERECHO AL  MISMO DE SURGIR DIFERENCIAS ENTRE ESTA PRORROGA Y LA", l + 4, m, 0);
                        m = m - k * .4f;
                        cb.ShowTextAligned(0, "DECLARACION SOBRE VOLUMEN DE NEGOCIOS, ADEMAS DE ESTAR SUJETO A LAS  OTRAS PENALIDADES, RECARGOS E", l + 4, m, 0);
                        m = m - k * .4f;
                        cb.ShowTextAligned(0, "INTERESES DISPUESTAS POR LA LEY.", l + 4, m, 0);

                        // 27.6 points down to the official-use labels.
                        m = m - k * 1.2f;
                        // The official-use labels start at l + 44, just right of the 40-wide
                        // rotated-label box.
                        cb.ShowTextAligned(0, "Tiempo de prórroga Concedido:", l + 44, m, 0);
                        // x 192, just right of the 130-wide cells that end at 190.
                        cb.ShowTextAligned(0, "Razón por la cual se denegó la Prórroga:", l + 172, m, 0);
                        // 25.3-point steps between the official-use labels.
                        m = m - k * 1.1f;
                        cb.ShowTextAligned(0, "Fecha de vencimiento de la Prórroga:", l + 44, m, 0);
                        m = m - k * 1.1f;
                        cb.ShowTextAligned(0, "Numero  de Contribuyente:", l + 44, m, 0);
                        m = m - k * 1.1f;
                        cb.ShowTextAligned(0, "Nombre Corto:", l + 44, m, 0);

                        // 9.2 points down to the official signature caption.
                        m = m - k * .4f;
                        // The underline is drawn 9 points above its caption, and both are anchored
                        // at l + 400.
                        cb.ShowTextAligned(1, "Firma de recaudador Oficial o su Agente Autorizado           Fecha", l + 400, m, 0);
                        cb.ShowTextAligned(1, "__________________________________________________________________", l + 400, m + 9, 0);


                        // 10-point text for the rotated official-use label.
                        cb.SetFontAndSize(arial, 10);
                        // The official-use labels are rotated 90 degrees at x 30 and 45, inside
                        // the 40-wide box on the left.
                        cb.ShowTextAligned(0, "USO OFICIAL", l + 10, m + 6, 90);
                        // The second word is 15 points right of the first.
                        cb.ShowTextAligned(0, "SOLAMENTE", l + 25, m + 6, 90);
                        // This watermark is drawn inside the text block opened for page two, so it
                        // needs no BeginText or EndText of its own.
                        if (Vercionestudiantyl)
                        {
                            // Sets the shared flag again, though page one of the same record
                            // already set it.
                            datasalidasyactivado = true;
                            cb.SetFontAndSize(bf, 17f);
                            cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", pwp - 420, hp - 52, 90);
                            cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", pwp - 220, hp - 52, 90);
                        }
                        if (datasalidasyactivado == false) { cb.SetFontAndSize(arial, 140); }
                        // Closes the text block opened for page two, the watermark text included.
                        cb.EndText();
                        //Termino la pagina segunda del original
                       

                    }

                }
                // All records end up in one file. Each record adds exactly two pages.
                document.Close();
               
                // Each record has added exactly two pages before Close.
                return true;
            }
            catch (Exception e)
            {
              

                // Only the message text is passed on, and false tells the caller nothing was
                // completed.
                c.trampa(1, e.Message);
                // False means the file at pdf_generado may be missing or incomplete.
                return false;
            }
        }
    }
}
