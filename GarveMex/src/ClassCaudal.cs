/*
 * Fills embedded PDF form templates with return data and writes the result to a file under
 * Direcion_Generar_pdf, with one public method per template: caudalrelicLarga, caudalrelic,
 * caudalrelicLargaB and caudalrelic18. Each method opens its template from the assembly's
 * resources. For every true entry of the bool array id it places the matching template page and
 * writes text over it at fixed positions, and schedule pages repeat in a do-while loop until every
 * row or record is drawn, with per-page totals at the bottom. Page 1 takes datas plus a record
 * read through BinRecordLectorI, and schedules come from flat string arrays, either five entries
 * per row or records that begin at an element equal to dt.DSP. Shared instance state is the output
 * folder, the client and server names, the arrays Datacc, DataD and DataE, and two flags:
 * Vercionestudiantyl adds LICENCIA ESTUDIANTIL lines and sets datasalidasyactivado, and
 * datasalidasyactivado left false brings BORRADOR or VOID text on some pages.
 */
using System;

using System.Reflection;
using System.IO;
using System.IO.Compression;
using iTextSharp.text;
using iTextSharp.text.pdf;
using System.Windows.Forms;

namespace GarveMex
{
    /// <summary>
    /// Set Direcion_Generar_pdf, Clientid, Servidor, the schedule arrays and the two flags before
    /// calling a fill method, then read pdf_generado for the path written. No fill method ever
    /// writes false to datasalidasyactivado, so once a student-licence call has set it, every later
    /// call on the same instance also leaves out the BORRADOR and VOID marks.
    /// </summary>
    public class ClassCaudal
    {
        #region variables
        /// <summary>
        /// Server name passed as the second argument of BinRecordLectorI when caudalrelicLargaB
        /// reads its page 2 and page 3 records; the page 1 settings reads in every method pass an
        /// empty string there instead.
        /// </summary>
        private string servr = "";    
        /// <summary>
        /// Backing field of datasalidasyactivado. While it is false, the dt.DSP schedule of
        /// caudalrelicLarga (id[5]) and the Datacc, DataD and DataE pages of caudalrelicLargaB get
        /// three BORRADOR lines, and the schedule of caudalrelic (id[2]) gets a large VOID.
        /// </summary>
        bool valbool = false;
        /// <summary>
        /// Backing field of Vercionestudiantyl; when true, every page a method draws gets two
        /// LICENCIA ESTUDIANTIL lines, and valbool is forced to true on the same pass.
        /// </summary>
        bool valff = false;
        /// <summary>
        /// Raw value behind Eileconfirmacionnum; the getter adds a prefix, so what is stored and
        /// what is returned are different strings.
        /// </summary>
        string valbool81 = "";
        string valbool82 = "";
        string c856ulmp10lclpmax = "";
        /// <summary>
        /// Client id placed in front of the record names that caudalrelicLargaB reads, as clien +
        /// "b" + dt.Caudal2 for page 2 and clien + "c1" + dt.Caudal3 for the page 3 table.
        /// </summary>
        string clien = "";
        /// <summary>
        /// Written by each fill method to the full output path before the file is created, so after
        /// a call it holds that path even when the method later failed and returned false.
        /// </summary>
        string pdfgenerado;
        /// <summary>
        /// Output folder. It is joined to the file name by plain concatenation, so it must end with
        /// its own separator: "salida\" gives salida\Caudala.pdf, while "salida" gives
        /// salidaCaudala.pdf in the parent folder.
        /// </summary>
        string direciongenerarpdf = "";
        
        /// <summary>
        /// Backing array of Datacc. The default holds ten null entries; caudalrelicLargaB reads it
        /// only when id[7] is set.
        /// </summary>
        string[] servrx = new string[10];
        automlib.Clasedata dt = new automlib.Clasedata();
        /// <summary>
        /// Field instance used only for the page 3 record read in caudalrelicLargaB (this.aut).
        /// Every fill method declares a local aut of the same type, which hides this field
        /// everywhere else.
        /// </summary>
        automlib.Cautom aut = new automlib.Cautom();
        /// <summary>
        /// Backing arrays of DataD and DataE, read by caudalrelicLargaB for id[8] and id[9].
        /// </summary>
        string[] servrxx = new string[10];
        string[] servrxxe = new string[10];
        string[] dchani = new string[100];
        #endregion
        public ClassCaudal() { }

        #region definecionepropiedade
        public string Servidor
        {
            get { return servr; }
            set { servr = value; }
        }
        /// <summary>
        /// Public, so a caller can mark the copy as final before filling and suppress the BORRADOR
        /// and VOID text. The fill methods themselves only ever assign true to it, and only when
        /// Vercionestudiantyl is set.
        /// </summary>
        public bool datasalidasyactivado
        {

            get { return valbool; }
            set { valbool = value; }
        }
        /// <summary>
        /// When true, each fill method writes LICENCIA ESTUDIANTIL twice on every page it draws and
        /// sets datasalidasyactivado. The draft marks are therefore never combined with the student
        /// lines.
        /// </summary>
        public bool Vercionestudiantyl
        {

            get { return valff; }
            set { valff = value; }
        }
        /// <summary>
        /// A read returns the stored number behind "NUMERO DE CONFIRMACION ". Assigning a read
        /// value back stores the prefix as well, and the next read then shows the prefix twice.
        /// </summary>
        public string Eileconfirmacionnum
        {
            get { return "NUMERO DE CONFIRMACION " + valbool81; }
            set { valbool81 = value; }
        }
        /// <summary>
        /// A read wraps the stored value between "submission date:" and " FIRMADA
        /// ELECTRONICAMENTE"; storing abc returns "submission date:abc FIRMADA ELECTRONICAMENTE".
        /// As with the confirmation number, writing a read value back nests the wrapping.
        /// </summary>
        public string EFFechaHoradeRadicacion
        {
            get { return "submission date:" + valbool82 + " FIRMADA ELECTRONICAMENTE"; }
            set { valbool82 = value; }
        }
        
        public string EmailPrep
        {
            get { return c856ulmp10lclpmax; }
            set { c856ulmp10lclpmax = value; }
        }
        public string Clientid
        {
            get { return clien; }
            set { clien = value; }
        }
        /// <summary>
        /// Full path of the last file a fill method started to write; caudalrelicLarga and
        /// caudalrelicLargaB both produce the same name, Caudala.pdf.
        /// </summary>
        public string pdf_generado
        {
            get { return pdfgenerado; }
            set { pdfgenerado = value; }
        }
        public string Direcion_Generar_pdf
        {
            get { return direciongenerarpdf; }
            set { direciongenerarpdf = value; }
        }
        
        /// <summary>
        /// Records for the id[7] pages of caudalrelicLargaB. Each record is an element equal to
        /// dt.DSP followed by six fields; the fifth and sixth fields are added into the page
        /// totals.
        /// </summary>
        public string[] Datacc
        {
            get { return servrx; }
            set { servrx = value; }
        }
        /// <summary>
        /// Records for the id[8] pages of caudalrelicLargaB: an element equal to dt.DSP followed by
        /// five fields, with the fourth and fifth added into the page totals.
        /// </summary>
        public string[] DataD
        {
            get { return servrxx; }
            set { servrxx = value; }
        }
        /// <summary>
        /// Records for the id[9] pages of caudalrelicLargaB: an element equal to dt.DSP followed by
        /// four fields. No totals are drawn, and the fourth field is written at font size 5.
        /// </summary>
        public string[] DataE
        {
            get { return servrxxe; }
            set { servrxxe = value; }
        }
        
        public string[] Datasi
        {
            get { return dchani; }
            set { dchani = value; }
        }
        #endregion
        #region caudallarga
        /// <summary>
        /// Fills the SC202800 template into Caudala.pdf. id[1] draws page 1 from datas and the
        /// settings record, id[2] draws page 2 from datas2, and id[3] draws the five-per-row
        /// schedule datas3 on template page 3. id[4] and id[5] draw the dt.DSP records of datas4
        /// and datas5 on template pages 5 and 6. id[0] is never read, but id needs at least six
        /// entries; datas must reach index 50. datas[5] and datas[13] are rewritten in the caller's
        /// array with their separators removed.
        /// </summary>
        public bool caudalrelicLarga(string[] datas, string[] datas2, string[] datas3, string[] datas4, string[] datas5, bool[] id)
        {
            try
            {
                string[] arr1 = new string[100];
                Assembly assem = Assembly.GetExecutingAssembly();
                // Page 1 of the template supplies the single page size used for every output page,
                // and also the page 1 background.
                int pageNumber = 1;
                string resourceName = "GarveMex.caudalpdf.SC202800.pdf";
                PdfReader reader = new PdfReader(assem.GetManifestResourceStream(resourceName));
                int NumerodePaginas = reader.NumberOfPages;
                Rectangle psize = reader.GetPageSize(pageNumber);


                float width = psize.Width;
                float height = psize.Height;
                float Ancho = 0;
                float Largo = 0;
                Ancho = width;
                Largo = height;
                automlib.Cautom aut = new automlib.Cautom();
                

                // posVertsdsd and oop are the running drawing positions, tam the base row step and
                // medi the spacing between digit boxes. Each page block resets them, because the
                // block before it leaves them changed.
                float posVertsdsd = Ancho;
                float oop = Largo;
                float tam = 12.1f;
                float posver = Largo;
                float posHori = Ancho;
                int Codigo = 0;
                float medi = 18.2f;
                
                // FileMode.Create replaces any earlier Caudala.pdf in the folder, including one
                // written by caudalrelicLargaB, which uses the same name.
                pdf_generado = Direcion_Generar_pdf + "Caudala.pdf";
                Document document = new Document(psize, 50, 50, 50, 50);
                PdfWriter writer = PdfWriter.GetInstance(document, new FileStream(pdf_generado, FileMode.Create));
                document.Open();
                PdfContentByte planilla = writer.DirectContent;
                // Helvetica-Bold carries all form text and the draft marks; Courier is used only
                // for the student-licence lines.
                BaseFont bf = BaseFont.CreateFont("Helvetica-Bold", BaseFont.CP1252, false);
                BaseFont cor = BaseFont.CreateFont("Courier", BaseFont.CP1250, false);
                // Column offsets used by the schedules. Each schedule block assigns the entries it
                // draws with before its rows, and page 2 reuses entries 0 and 1 as two fixed
                // column positions.
                float[] widths = new float[] { 170f, 80f, 145f, 67f, 67f, 67f, 67f, 67f, 67f, 50f };
                // Starting position of each schedule row, set again inside every block.
                float Va = 0;
                // Page 1: taxpayer header, digit boxes, yes/no pairs and the settings record, all
                // inside one text block that ends only after the watermark step.
                if (id[1] == true)
                {
                    
                    posVertsdsd = Ancho;
                    oop = Largo;
                    tam = 12.1f;
                    posver = 0;
                    posHori = 0;
                    medi = 18.2f;
                    // Every page follows the same order: NewPage, then the template page drawn at
                    // 0,0, then the text. The text written afterwards therefore sits over the
                    // form.
                    document.NewPage();
                    PdfImportedPage page = writer.GetImportedPage(reader, pageNumber);
                    planilla.AddTemplate(page, 0, 0);
                    // The first line sits 85 units below the page top (Largo). Every later line is
                    // placed by subtracting multiples of tam (12.1); for example the next step is
                    // 2.4 × 12.1 = 29.04.
                    oop -= 85;
                    posVertsdsd = 31;
                    planilla.BeginText();
                    planilla.SetFontAndSize(bf, 9);
                    planilla.ShowTextAligned(0, datas[1], posVertsdsd, oop, 0);
                    oop -= tam * 2.4f;
                    // The name is built from datas[2], datas[4] and datas[3], in that order,
                    // joined by single spaces.
                    planilla.ShowTextAligned(0, datas[2] + " " + datas[4] + " " + datas[3], posVertsdsd, oop, 0);
                    // medi becomes 19.2 for the two nine-box values on this page. The settings
                    // boxes near the bottom derive their spacing from this value too.
                    medi += 1;
                    posHori = 283f;
                    posver = oop;
                    Codigo = 5;
                    // The five Replace calls strip backslash, slash, hyphen, dot and comma, and
                    // nothing else, so spaces or letters still take a box. The cleaned value is
                    // stored back into the caller's datas array, and stripping again on later
                    // pages changes nothing.
                    datas[Codigo] = datas[Codigo].Replace(@"\", "");
                    datas[Codigo] = datas[Codigo].Replace(@"/", "");
                    datas[Codigo] = datas[Codigo].Replace(@"-", "");
                    datas[Codigo] = datas[Codigo].Replace(@".", "");
                    datas[Codigo] = datas[Codigo].Replace(@",", "");
                    planilla.SetFontAndSize(bf, 10);
                    // The nine boxes fill from the right: each test asks whether the value reaches
                    // that box counting back from its last character. With "12345" the first four
                    // tests fail, "1" lands in the fifth box at 283 + 4 × 19.2 = 359.8 and "5" in
                    // the ninth at 436.6. A value longer than nine characters shows only its last
                    // nine.
                    if (datas[Codigo].Length > 8)
                    {
                        planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 9, 1), posHori, posver, 0);
                    }
                    posHori += medi;
                    if (datas[Codigo].Length > 7)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 8, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 6)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 7, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 5)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 6, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 4)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 5, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 3)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 4, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 2)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 3, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 1)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 2, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 0)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 1, 1), posHori, posver, 0); }

                    // Address lines use font size 8 with the usual 2.4 × tam step.
                    planilla.SetFontAndSize(bf, 8);
                    oop -= tam * 2.4f;
                    // datas[25] is written just before datas[6] on one line. On the next line
                    // datas[26], datas[27] and datas[28] are joined with slashes, ahead of
                    // datas[7].
                    planilla.ShowTextAligned(0, datas[25] + " " + datas[6], posVertsdsd, oop, 0);
                    oop -= tam * 2.4f;
                    planilla.ShowTextAligned(0, datas[26] + "/" + datas[27] + "/" + datas[28] + " " + datas[7], posVertsdsd, oop, 0);
                    oop -= tam * 2.4f;
                    planilla.ShowTextAligned(0, datas[8], posVertsdsd, oop, 0);
                    oop -= tam * 2.4f;
                    planilla.ShowTextAligned(0, datas[9], posVertsdsd, oop, 0);
                    oop -= tam * 2.4f;
                    planilla.ShowTextAligned(0, datas[10], posVertsdsd, oop, 0);
                    // This step is 2.7 × tam = 32.67 instead of 29.04, leaving a wider gap above
                    // datas[11].
                    oop -= tam * 2.7f;
                    planilla.ShowTextAligned(0, datas[11], posVertsdsd, oop, 0);
                    oop -= tam * 2.4f;
                    planilla.ShowTextAligned(0, datas[12], posVertsdsd, oop, 0);
                    posHori = 283f;
                    posver = oop;
                    // Second nine-box value, datas[13], on the same line as datas[12] and starting
                    // again at 283.
                    Codigo = 13;
                    datas[Codigo] = datas[Codigo].Replace(@"\", "");
                    datas[Codigo] = datas[Codigo].Replace(@"/", "");
                    datas[Codigo] = datas[Codigo].Replace(@"-", "");
                    datas[Codigo] = datas[Codigo].Replace(@".", "");
                    datas[Codigo] = datas[Codigo].Replace(@",", "");
                    planilla.SetFontAndSize(bf, 10);
                    if (datas[Codigo].Length > 8)
                    {
                        planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 9, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 7)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 8, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 6)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 7, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 5)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 6, 1), posHori, posver, 0); }
                    // medi − 3 pulls the fifth box 3 units back, so the boxes run 283, 302.2,
                    // 321.4, 340.6, 356.8, 376, 395.2, 414.4 and 433.6.
                    posHori += medi - 3;
                    if (datas[Codigo].Length > 4)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 5, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 3)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 4, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 2)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 3, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 1)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 2, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 0)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 1, 1), posHori, posver, 0); }
                    // datas[14] goes 30 units in at size 7, 1.3 × tam lower. datas[24] follows
                    // only 0.7 × tam = 8.47 below it, on the line that also carries datas[15] and
                    // datas[16].
                    planilla.SetFontAndSize(bf, 7);
                    oop -= tam * 1.3f;
                    planilla.ShowTextAligned(0, datas[14], posVertsdsd + 30, oop, 0);
                    oop -= tam * 0.7f;
                    planilla.ShowTextAligned(0, datas[24], posVertsdsd, oop, 0);

                    planilla.SetFontAndSize(bf, 8);
                    planilla.ShowTextAligned(0, datas[15], posVertsdsd + 240, oop, 0);
                    planilla.ShowTextAligned(0, datas[16], posVertsdsd + 320, oop, 0);
                     oop -= tam * 1.9f;
                     // posVertsdsd moves to 34, so the answer pair below sits at 34 + 512 = 546
                     // and 34 + 539 = 573.
                     posVertsdsd += 3f;
                     // datas[50] equal to "1" marks a fixed spot at 480, 694 that does not follow
                     // oop; any other value leaves that spot empty.
                     if (datas[50] == "1")
                     {

                         float posxfe = 704 - 10;
                         float posyfef = 480;
                         planilla.ShowTextAligned(0, "X", posyfef, posxfe, 0);
                     }
                     float vhje = posVertsdsd + 512;
                     float vhje2 = posVertsdsd + 539;
                     // datas[41] to datas[46] each mark exactly one box of the pair. "1" puts the
                     // X at vhje; any other value, including null or an empty string, puts it at
                     // vhje2, so a pair is never left blank.
                     if (datas[41] == "1")
                     {
                         planilla.ShowTextAligned(0, "X", vhje, oop, 0);
                     }
                     else
                     {
                         planilla.ShowTextAligned(0, "X", vhje2, oop, 0);
                     }
                     oop -= tam * 1.7f;
                     if (datas[42] == "1")
                     {
                         planilla.ShowTextAligned(0, "X", vhje, oop, 0);
                     }
                     else
                     {
                         planilla.ShowTextAligned(0, "X", vhje2, oop, 0);
                     }
                     // A gap of 3.4 × tam = 41.14 separates the second pair from the third.
                     oop -= tam * 3.4f;
                     if (datas[43] == "1")
                     {
                         planilla.ShowTextAligned(0, "X", vhje, oop, 0);
                     }
                     else
                     {
                         planilla.ShowTextAligned(0, "X", vhje2, oop, 0);
                     }
                     oop -= tam * 1.7f;
                     if (datas[44] == "1")
                     {
                         planilla.ShowTextAligned(0, "X", vhje, oop, 0);
                     }
                     else
                     {
                         planilla.ShowTextAligned(0, "X", vhje2, oop, 0);
                     }
                     // datas[17] and datas[18] go 12 units below the fourth pair's line, at 77 and
                     // 254.
                     planilla.ShowTextAligned(0, datas[17], posVertsdsd + 43, oop - 12, 0);
                     planilla.ShowTextAligned(0, datas[18], posVertsdsd + 220, oop - 12, 0);
                     oop -= tam * 2.9f;
                     if (datas[45] == "1")
                     {
                         planilla.ShowTextAligned(0, "X", vhje, oop, 0);
                     }
                     else
                     {
                         planilla.ShowTextAligned(0, "X", vhje2, oop, 0);
                     }
                     oop -= tam * 2.3f;
                     if (datas[46] == "1")
                     {
                         planilla.ShowTextAligned(0, "X", vhje, oop, 0);
                     }
                     else
                     {
                         planilla.ShowTextAligned(0, "X", vhje2, oop, 0);
                     }
                     planilla.ShowTextAligned(0, datas[19], posVertsdsd + 270, oop - 12, 0);
                     oop -= tam * 2.8f;
                     // Unlike the pairs, datas[47], datas[48] and datas[49] are tested separately,
                     // so none, one or several of the boxes at 260, 360 and 466 can be marked.
                     if (datas[47] == "1")
                     {
                         planilla.ShowTextAligned(0, "X", posVertsdsd + 226, oop, 0);
                     }
                     if (datas[48] == "1")
                     {
                         planilla.ShowTextAligned(0, "X", posVertsdsd + 326, oop, 0);
                     }
                     if (datas[49] == "1")
                     {
                         planilla.ShowTextAligned(0, "X", posVertsdsd + 432, oop, 0);
                     }
                    // datas[20] and datas[21] sit 16 units below the check row, at 219 and 396.
                    planilla.ShowTextAligned(0, datas[20], posVertsdsd + 185, oop - 16, 0);
                    planilla.ShowTextAligned(0, datas[21], posVertsdsd + 362, oop - 16, 0);
                     oop -= tam * 3.5f;
                    planilla.SetFontAndSize(bf, 9);
                    planilla.ShowTextAligned(0, datas[22], posVertsdsd + 5, oop, 0);
                    planilla.ShowTextAligned(0, datas[23], posVertsdsd + 5, oop - 9, 0);
                     // A gap of 7.3 × tam = 88.33 comes before datas[29] to datas[31]; datas[30]
                     // is drawn 12 units lower and datas[31] 7 lower.
                     oop -= tam * 7.3f;
                    planilla.ShowTextAligned(0, datas[29], posVertsdsd + 130, oop, 0);
                    planilla.ShowTextAligned(0, datas[30], posVertsdsd + 5, oop - 12, 0);
                    planilla.ShowTextAligned(0, datas[31], posVertsdsd + 430, oop - 7, 0);
                     string[] darmal = new string[100];
                     for (int x = 0; x < darmal.Length; x++)
                         darmal[x] = "  ";
                     // The settings record comes from BinRecordLectorI with dt.SetupyConfig and an
                     // empty second argument. When that call returns null, the blank darmal takes
                     // its place, so darmal has to reach index 21, and its entries 8 and 12 are stripped
                     // in place like datas[5].
                     string[] settin = aut.BinRecordLectorI(dt.SetupyConfig, "");
                     // oop jumps to the absolute value 66 instead of continuing from the lines
                     // above, so this part of the page stays in place however the upper part was
                     // spaced.
                     oop = 66;

                     if (settin == null)
                         settin = darmal;
                     posVertsdsd = 221;
                     // medi = 19.2 − 7.5 = 11.7 for the seven boxes of settin[12], which run 221,
                     // 232.7 and so on up to 291.2.
                     medi -= 7.5f;
                     Codigo = 12;
                     settin[Codigo] = settin[Codigo].Replace(@"\", "");
                     settin[Codigo] = settin[Codigo].Replace(@"/", "");
                     settin[Codigo] = settin[Codigo].Replace(@"-", "");
                     settin[Codigo] = settin[Codigo].Replace(@".", "");
                     settin[Codigo] = settin[Codigo].Replace(@",", "");
                     // Only seven boxes here, so a cleaned settin[12] longer than seven characters
                     // shows its last seven.
                     if (settin[Codigo].Length > 6)
                     {
                         planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 7, 1), posVertsdsd, oop, 0); }
                     posVertsdsd += medi;
                     if (settin[Codigo].Length > 5)
                     { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 6, 1), posVertsdsd, oop, 0); }
                     posVertsdsd += medi;
                     if (settin[Codigo].Length > 4)
                     { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 5, 1), posVertsdsd, oop, 0); }
                     posVertsdsd += medi;
                     if (settin[Codigo].Length > 3)
                     { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 4, 1), posVertsdsd, oop, 0); }
                     posVertsdsd += medi;
                     if (settin[Codigo].Length > 2)
                     { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 3, 1), posVertsdsd, oop, 0); }
                     posVertsdsd += medi;
                     if (settin[Codigo].Length > 1)
                     { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 2, 1), posVertsdsd, oop, 0); }
                     posVertsdsd += medi;
                     if (settin[Codigo].Length > 0)
                     { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 1, 1), posVertsdsd, oop, 0); }
                     // Adding 128 gives 419.2; when settin[16] is "1", an X goes 10 units before
                     // that, at 409.2.
                     posVertsdsd += 128;
                     if(settin[16] == "1")
                         planilla.ShowTextAligned(0, "X", posVertsdsd -10, oop, 0);
                     // Adding 50 gives 469.2, and medi rises to 13.4, so the nine boxes of
                     // settin[8] run from 469.2 to 576.4.
                     posVertsdsd += 50;
                     medi += 1.7f;
                     Codigo = 8;
                     settin[Codigo] = settin[Codigo].Replace(@"\", "");
                     settin[Codigo] = settin[Codigo].Replace(@"/", "");
                     settin[Codigo] = settin[Codigo].Replace(@"-", "");
                     settin[Codigo] = settin[Codigo].Replace(@".", "");
                     settin[Codigo] = settin[Codigo].Replace(@",", "");
                     if (settin[Codigo].Length > 8)
                     { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 9, 1), posVertsdsd, oop, 0); }
                     posVertsdsd += medi;
                     if (settin[Codigo].Length > 7)
                     { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 8, 1), posVertsdsd, oop, 0); }
                     posVertsdsd += medi;
                     if (settin[Codigo].Length > 6)
                     { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 7, 1), posVertsdsd, oop, 0); }
                     posVertsdsd += medi;
                     if (settin[Codigo].Length > 5)
                     { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 6, 1), posVertsdsd, oop, 0); }
                     posVertsdsd += medi;
                     if (settin[Codigo].Length > 4)
                     { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 5, 1), posVertsdsd, oop, 0); }
                     posVertsdsd += medi;
                     if (settin[Codigo].Length > 3)
                     { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 4, 1), posVertsdsd, oop, 0); }
                     posVertsdsd += medi;
                     if (settin[Codigo].Length > 2)
                     { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 3, 1), posVertsdsd, oop, 0); }
                     posVertsdsd += medi;
                     if (settin[Codigo].Length > 1)
                     { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 2, 1), posVertsdsd, oop, 0); }
                     posVertsdsd += medi;
                     if (settin[Codigo].Length > 0)
                     { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 1, 1), posVertsdsd, oop, 0); }
                     oop -= tam * 2.2f;
                     // settin[1], settin[2], settin[6] and settin[7], joined by spaces, start at
                     // the fixed 50. settin[3] is placed at posVertsdsd − 250 = 576.4 − 250 =
                     // 326.4, so its position follows the last box of settin[8].
                     planilla.ShowTextAligned(0, settin[1] + " " + settin[2] + " " + settin[6] + " " + settin[7], 50, oop, 0);
                     planilla.ShowTextAligned(0, settin[3], posVertsdsd - 250, oop, 0);
                     oop -= tam * 1.2f;
                     posVertsdsd = 40;
                     // settin[4], settin[10], settin[11] and settin[13] share one line, joined by
                     // two spaces each; settin[14] and settin[21] go at 510 on the same line.
                     string horatransmision = settin[4];

                     planilla.ShowTextAligned(0, horatransmision + "  " + settin[10] + "  " + settin[11] + "  " + settin[13], posVertsdsd + 25, oop, 0);
                     planilla.ShowTextAligned(0, settin[14] + "  " + settin[21], posVertsdsd + 470, oop, 0);

                     // Inside the page 1 text block, two LICENCIA ESTUDIANTIL lines are drawn at
                     // Ancho − 420 and Ancho − 220, both at Largo − 52, with 90 as the last
                     // argument where the form text passes 0. Setting datasalidasyactivado here
                     // also removes the draft marks from every later page of this call and of
                     // later calls.
                     if (this.Vercionestudiantyl){
                         this.datasalidasyactivado = true;
                         planilla.SetFontAndSize(cor, 17);
                                 planilla.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", Ancho - 420, Largo - 52, 90);
                     planilla.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", Ancho - 220, Largo - 52, 90);}
                     // When the flag is still false, only the font size changes to 170 before
                     // EndText; nothing is drawn with it.
                     if (this.datasalidasyactivado == false)
                     {planilla.SetFontAndSize(bf, 170);}
                     planilla.EndText();
                }
                // Page 2: single figures from datas2[1] to datas2[51] on fixed lines, placed at
                // one of two column positions.
                if (id[2] == true)
                {
                    
                    posVertsdsd = Ancho;
                    oop = Largo;
                    tam = 12.1f;
                    medi = 18.2f;
                    document.NewPage();
                    PdfImportedPage page = writer.GetImportedPage(reader, 2);
                    planilla.AddTemplate(page, 0, 0);
                    planilla.SetFontAndSize(bf, 8.5f);
                    planilla.BeginText();
                    
                                        
                    // The first line is at Largo − 29.04. It repeats the name and adds datas[5],
                    // which is already stripped if page 1 ran in the same call.
                    oop -= tam * 2.4f;
                    posVertsdsd = 150;
                    planilla.ShowTextAligned(0, datas[2] + " " + datas[4] + " " + datas[3] + " " + datas[5], posVertsdsd, oop, 0);
                    // After a 3.5 × 12.1 = 42.35 gap, tam becomes 13.1 for the first six figures.
                    // Further down, tam −= 0.81 brings it to 12.29 for the lines after that.
                    oop -= tam *3.5f;
                    tam += 1;
                    // widths[0] = 500 and widths[1] = 590 serve as the two column positions, each
                    // call passing 2 first. The column is fixed per line: datas2[2] and datas2[3]
                    // go at 500, while datas2[1] and datas2[4] to datas2[6] go at 590.
                    widths[0] = 500;
                    widths[1] = 590;
                    planilla.ShowTextAligned(2, datas2[1], widths[1], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, datas2[2], widths[0], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, datas2[3], widths[0], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, datas2[4], widths[1], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, datas2[5], widths[1], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, datas2[6], widths[1], oop, 0);
                    oop -= tam * 1.7f;
                    tam -= 0.81f;
                    planilla.ShowTextAligned(2, datas2[7], widths[0], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, datas2[8], widths[0], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, datas2[9], widths[0], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, datas2[10], widths[1], oop, 0);
                    oop -= tam * 1.5f;
                    planilla.ShowTextAligned(2, datas2[11], widths[1], oop, 0);
                    // From datas2[12] to datas2[47], lines carry two entries each, even indices at
                    // 500 and odd ones at 590. The groups are separated by gaps of 7, 7.2 and 6.2
                    // × tam.
                    oop -= tam * 7f;
                    planilla.ShowTextAligned(2, datas2[12], widths[0], oop, 0);
                    planilla.ShowTextAligned(2, datas2[13], widths[1], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, datas2[14], widths[0], oop, 0);
                    planilla.ShowTextAligned(2, datas2[15], widths[1], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, datas2[16], widths[0], oop, 0);
                    planilla.ShowTextAligned(2, datas2[17], widths[1], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, datas2[18], widths[0], oop, 0);
                    planilla.ShowTextAligned(2, datas2[19], widths[1], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, datas2[20], widths[0], oop, 0);
                    planilla.ShowTextAligned(2, datas2[21], widths[1], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, datas2[22], widths[0], oop, 0);
                    planilla.ShowTextAligned(2, datas2[23], widths[1], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, datas2[24], widths[0], oop, 0);
                    planilla.ShowTextAligned(2, datas2[25], widths[1], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, datas2[26], widths[0], oop, 0);
                    planilla.ShowTextAligned(2, datas2[27], widths[1], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, datas2[28], widths[0], oop, 0);
                    planilla.ShowTextAligned(2, datas2[29], widths[1], oop, 0);
                    oop -= tam * 1.5f;
                    planilla.ShowTextAligned(2, datas2[30], widths[0], oop, 0);
                    planilla.ShowTextAligned(2, datas2[31], widths[1], oop, 0);
                    oop -= tam * 7.2f;
                    planilla.ShowTextAligned(2, datas2[32], widths[0], oop, 0);
                    planilla.ShowTextAligned(2, datas2[33], widths[1], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, datas2[34], widths[0], oop, 0);
                    planilla.ShowTextAligned(2, datas2[35], widths[1], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, datas2[36], widths[0], oop, 0);
                    planilla.ShowTextAligned(2, datas2[37], widths[1], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, datas2[38], widths[0], oop, 0);
                    planilla.ShowTextAligned(2, datas2[39], widths[1], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, datas2[40], widths[0], oop, 0);
                    planilla.ShowTextAligned(2, datas2[41], widths[1], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, datas2[42], widths[0], oop, 0);
                    planilla.ShowTextAligned(2, datas2[43], widths[1], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, datas2[44], widths[0], oop, 0);
                    planilla.ShowTextAligned(2, datas2[45], widths[1], oop, 0);
                    oop -= tam * 1.5f;
                    planilla.ShowTextAligned(2, datas2[46], widths[0], oop, 0);
                    planilla.ShowTextAligned(2, datas2[47], widths[1], oop, 0);
                    // datas2[48] to datas2[51] close the page as single figures at 590, with a 2 ×
                    // tam gap before the last one.
                    oop -= tam * 6.2f;
                    planilla.ShowTextAligned(2, datas2[48], widths[1], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, datas2[49], widths[1], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, datas2[50], widths[1], oop, 0);
                    oop -= tam * 2f;
                    planilla.ShowTextAligned(2, datas2[51], widths[1], oop, 0);
                    // The form text block is closed before the watermark, which opens its own text
                    // block.
                    planilla.EndText();
                    if (this.Vercionestudiantyl)
                    {
                        this.datasalidasyactivado = true;
                        planilla.SetFontAndSize(cor, 17);
                        planilla.BeginText();
                        planilla.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", Ancho - 420, Largo - 52, 90);
                        planilla.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", Ancho - 220, Largo - 52, 90);
                        planilla.EndText();
                    }
                    // Only a font change inside an empty text block; this page gets no draft text.
                    if (this.datasalidasyactivado == false)
                    {
                        planilla.SetFontAndSize(bf, 170);
                        planilla.BeginText();
                        planilla.EndText();
                    }
                }

                #region segunda
                // The schedule on template page 3 takes datas3 five entries per row: row r uses
                // datas3[5r] to datas3[5r + 4], and the fourth and fifth entries are summed per
                // page. d counts the rows on the current page and d2 the rows drawn overall, so
                // every new page starts at row d2.
                if (id[3] == true)
                {
                    int d = 0;
                    int d2 = 0;
                    bool wwsw = false;

                int cantidad = 5;
                do
                {
                     wwsw = false;
                    
                    posVertsdsd = Ancho;
                    oop = Largo;
                    tam = 12.1f;
                    medi = 18.2f;
                    document.NewPage();
                    PdfImportedPage page = writer.GetImportedPage(reader, 3);
                    planilla.AddTemplate(page, 0, 0);
                    planilla.SetFontAndSize(bf, 8.5f);
                    planilla.BeginText();
                    
                    
                    // The header line sits 11.5 × 12.1 = 139.15 below the top.
                    oop -= tam * 11.5f;
                    
                    posVertsdsd = 50;
                    planilla.ShowTextAligned(0, datas[2] + " " + datas[4] + " " + datas[3], posVertsdsd, oop, 0);
                    // medi becomes 18.7, which spaces the nine boxes of datas[5] from 425 to
                    // 574.6.
                    medi += 0.4f;
                    posHori = 425f;
                    posver = oop;
                    Codigo = 5;
                    datas[Codigo] = datas[Codigo].Replace(@"\", "");
                    datas[Codigo] = datas[Codigo].Replace(@"/", "");
                    datas[Codigo] = datas[Codigo].Replace(@"-", "");
                    datas[Codigo] = datas[Codigo].Replace(@".", "");
                    datas[Codigo] = datas[Codigo].Replace(@",", "");
                    planilla.SetFontAndSize(bf, 10);
                    if (datas[Codigo].Length > 8)
                    {
                        planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 9, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 7)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 8, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 6)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 7, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 5)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 6, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 4)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 5, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 3)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 4, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 2)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 3, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 1)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 2, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 0)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 1, 1), posHori, posver, 0); }
                    planilla.SetFontAndSize(bf, 8);
                    // Rows begin 24.2 + 67 = 91.2 below the header line and step down by 1.2 × tam
                    // = 14.52.
                    oop -= tam * 2f;
                    oop -= 67;
                    widths[0] = 37;
                    widths[1] = 340;
                    widths[2] = 109;
                    widths[3] = 75;
                    widths[4] = 80;
                    widths[5] = 80;
                   // Totals restart at zero on every page, so the bottom line shows the sum of
                   // that page's rows only.
                   double tota33 = 0;
                  double tota77 = 0;
                   tota33.ToString("###,###,###,###.##");
                  d = 0;
                   Va = 28;
                    // mier3 is the array index of the next row's first entry; with d2 = 34 it is
                    // 170, the start of row 34.
                    int mier3 =d2 * cantidad;
                    while (mier3 < datas3.Length)
                    {
                        d++;
                        // A group whose start lies too close to the array end is skipped without
                        // drawing, but d still counts it.
                        if (datas3.Length >= mier3 + 5)
                        {
                            posVertsdsd = Va;
                            // A null entry is neither drawn nor, for the two amount columns, added
                            // to the totals.
                            if (datas3[mier3] != null)
                            {planilla.ShowTextAligned(0, datas3[mier3], posVertsdsd, oop, 0); }
                            posVertsdsd += widths[0];
                            if (datas3[mier3 + 1] != null)
                            { planilla.ShowTextAligned(0, datas3[mier3 + 1], posVertsdsd, oop, 0); }
                            posVertsdsd += widths[1];
                            if (datas3[mier3 + 2] != null)
                            { planilla.ShowTextAligned(0, datas3[mier3 + 2], posVertsdsd, oop, 0); }
                            posVertsdsd += widths[2];
                            // The fourth and fifth entries are drawn with 2 at 28 + 37 + 340 + 109
                            // = 514 and at 589. Their values pass through tranformacadeadouble
                            // into the page totals.
                            if (datas3[mier3 + 3] != null)
                            { planilla.ShowTextAligned(2, datas3[mier3 + 3], posVertsdsd, oop, 0);
                            tota33 += aut.tranformacadeadouble(datas3[mier3 + 3]);}
                            posVertsdsd += widths[3];
                            if (datas3[mier3 + 4] != null)
                            {planilla.ShowTextAligned(2, datas3[mier3 + 4], posVertsdsd, oop, 0);
                            tota77 += aut.tranformacadeadouble(datas3[mier3 + 4]);}
                            d2++;
 
                            // After the 34th row of a page (d = 34) the loop stops before moving
                            // oop, so a page holds at most 34 rows. Example with 40 rows (200
                            // entries): page one draws rows 0 to 33 and leaves d2 = 34; since 34 <
                            // 200 / 5 = 40, page two draws rows 34 to 39.
                            if (d > 33)
                            {
                                break;
                            }
                            oop -= tam * 1.2f;
                        }
                       mier3 += cantidad;
                    }
                    // The totals print at the fixed height 40: the fourth-column sum at 588 − 75 =
                    // 513 and the fifth at 588, both through FormatNumeroComayCent with 5.
                    oop = 40;
                    planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(tota33.ToString(), 5), 588 - widths[3], oop, 0);
                    planilla.ShowTextAligned(2, aut.FormatNumeroComayCent (tota77.ToString (),5), 588, oop, 0);
                    // Integer division means a trailing group of fewer than five entries does not
                    // count as a row, so it never forces another page.
                    if (d2 < datas3.Length / cantidad)
                    { wwsw = true ; }
                    planilla.EndText();
                    if (this.Vercionestudiantyl)
                    {
                        this.datasalidasyactivado = true;
                        planilla.SetFontAndSize(cor, 17);
                        planilla.BeginText();
                        planilla.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", Ancho - 420, Largo - 52, 90);
                        planilla.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", Ancho - 220, Largo - 52, 90);
                        planilla.EndText();
                    }
                    if (this.datasalidasyactivado == false)
                    {
                        planilla.SetFontAndSize(bf, 170);
                        planilla.BeginText();
                        planilla.EndText();}
                } while (wwsw);
                
                }
                #endregion
                #region corta
                // The schedule on template page 5 reads the dt.DSP records of datas4: each record
                // is a marker element followed by its fields at fs + 1 to fs + 5. The first pass
                // only counts markers into contdteee; the do-while then draws up to 31 records per
                // page until counttotalLugar, the number drawn so far, reaches that count.
                if (id[4] == true)
                {
                    int d = 0;
                    int d2 = 0;
                    bool wwsw = false;
                    int conS = 0;
                    int counttotalLugar = 0;
                    int contdteee = 0;
                    int cantidad = 30;
                    int conpag = 1;
                    int ths = 0;
                    // ths counts markers since its last reset, and conpag grows by one each time
                    // ths passes 30. With 40 markers the 31st raises conpag to 2 and resets ths,
                    // which ends at 9.
                    for (int gdfe = 0; gdfe < datas4.Length; gdfe++)
                    {
                        if (datas4[gdfe] == dt.DSP)
                        {
                            contdteee++;
                            ths++;
                            if (ths > cantidad)
                            {
                                ths = 0;
                                conpag++;
                            }
                        }
                    }
                    do
                    {
                        wwsw = false;
                        posVertsdsd = Ancho;
                        oop = Largo;
                        tam = 12.1f;
                        medi = 18.2f;
                        document.NewPage();
                        PdfImportedPage page = writer.GetImportedPage(reader, 5);
                        planilla.AddTemplate(page, 0, 0);
                        planilla.SetFontAndSize(bf, 8.5f);
                        planilla.BeginText();
                        
                        // Same header layout as the page 3 schedule: name at Largo − 139.15 and
                        // nine boxes from 425 spaced 18.7.
                        oop -= tam * 11.5f;
                        
                        posVertsdsd = 50;
                        planilla.ShowTextAligned(0, datas[2] + " " + datas[4] + " " + datas[3], posVertsdsd, oop, 0);
                        medi += 0.4f;
                        posHori = 425f;
                        posver = oop;
                        Codigo = 5;
                        datas[Codigo] = datas[Codigo].Replace(@"\", "");
                        datas[Codigo] = datas[Codigo].Replace(@"/", "");
                        datas[Codigo] = datas[Codigo].Replace(@"-", "");
                        datas[Codigo] = datas[Codigo].Replace(@".", "");
                        datas[Codigo] = datas[Codigo].Replace(@",", "");
                        planilla.SetFontAndSize(bf, 10);
                        if (datas[Codigo].Length > 8)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 9, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 7)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 8, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 6)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 7, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 5)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 6, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 4)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 5, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 3)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 4, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 2)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 3, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 1)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 2, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 0)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 1, 1), posHori, posver, 0); }
                        planilla.SetFontAndSize(bf, 8);
                        // This schedule starts 36.3 + 67 = 103.3 below the header line, one tam
                        // lower than the page 3 schedule.
                        oop -= tam * 3f;
                        oop -= 67;

                        widths[0] = 37;
                        widths[1] = 345;
                        widths[2] = 106;
                        widths[3] = 75;
                        widths[4] = 80;
                        widths[5] = 80;
                        // Page totals start from zero for every page.
                        double tota3 = 0;
                        double tota7 = 0;
                        tota3.ToString("###,###,###,###.##");
                       d = 0;
                        Va = 28;
                        d = 0;
                        // The later assignment is the one that holds, so rows start at 25.
                        Va = 25;
                        // The scan starts at conS. After a page, conS points one past the last
                        // marker drawn, so each page picks up at the next record.
                        for (int fs = conS; fs < datas4.Length; fs++)
                        {
                            if (datas4[fs] == dt.DSP)
                            {
                                posVertsdsd = Va;
                                if (datas4[fs] != null)
                                {
                                    planilla.ShowTextAligned(0, datas4[fs + 1], posVertsdsd, oop, 0);
                                }
                                // The five columns fall at 25, 62, 407, 513 and 588; the last two
                                // are drawn with 2.
                                posVertsdsd += widths[0];
                                if (datas4[fs + 1] != null)
                                { planilla.ShowTextAligned(0, datas4[fs + 2], posVertsdsd, oop, 0); }
                                posVertsdsd += widths[1];
                                if (datas4[fs + 2] != null)
                                { planilla.ShowTextAligned(0, datas4[fs + 3], posVertsdsd, oop, 0); }
                                posVertsdsd += widths[2];
                                if (datas4[fs + 3] != null)
                                {
                                    planilla.ShowTextAligned(2, datas4[fs + 4], posVertsdsd, oop, 0);
                                    tota3 += aut.tranformacadeadouble(datas4[fs + 4]);}
                                posVertsdsd += widths[3];
                                if (datas4[fs + 4] != null)
                                {
                                    planilla.ShowTextAligned(2, datas4[fs + 5], posVertsdsd, oop, 0);
                                    tota7 += aut.tranformacadeadouble(datas4[fs + 5]);}

                                d2++;

                                if (d > 33)
                                {break;}
                                oop -= tam * 1.2f;

                                // d and counttotalLugar advance only after a record is drawn, and
                                // the page ends once d passes 30, so a page holds 31 records. With
                                // 40 records, page one draws 31 and conS ends on the 31st marker;
                                // page two, starting one past it, draws the last 9.
                                d++;
                                counttotalLugar++;
                                conS = fs;


                                if (d > cantidad)
                                {break;}
                            }
                        }
                        // Page totals are drawn at height 40, at 590 − 75 = 515 and at 590.
                        oop = 40;
                       
                        planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(tota3.ToString(), 5), 590f - widths[3], oop, 0);
                        planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(tota7.ToString(), 5), 590 , oop, 0);
                       // The next scan must begin after the last drawn marker, not on it, or that
                       // record would be drawn again.
                       conS++;
                        // Another page follows while fewer records have been drawn than were
                        // counted. With no markers at all the do-while still runs once, giving one
                        // page with zero totals.
                        if (counttotalLugar < contdteee)
                        { wwsw = true; }
                        planilla.EndText();
                        if (this.Vercionestudiantyl)
                        {
                            this.datasalidasyactivado = true;
                        planilla.SetFontAndSize(cor, 17);
                        planilla.BeginText();
                        planilla.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", Ancho - 420, Largo - 52, 90);
                        planilla.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", Ancho - 220, Largo - 52, 90);
                        planilla.EndText();
                    }
                        if (this.datasalidasyactivado == false)
                        { planilla.SetFontAndSize(bf, 170);
                        planilla.BeginText();
                        planilla.EndText();}
                    } while (wwsw);
                }
                #endregion
                #region largb
                // Same record format for datas5, on template page 6, plus a page number line and
                // the BORRADOR text. Here counttotalLugar holds the count from the first pass and
                // contdteee counts records drawn, the reverse of the id[4] block.
                if (id[5] == true)
                {
                    int mas_pag = 1;
                    int conS = 0;
                    int counttotalLugar = 0;
                    int d = 0;
                    int contdteee = 0;
                    bool wwsw = false;
                    int cantidad = 30;
                    int conpag = 1;
                    int ths = 0;
                    for (int gdbbbb = 0; gdbbbb < datas5.Length; gdbbbb++)
                    {
                        if (datas5[gdbbbb] == dt.DSP)
                        {
                            counttotalLugar++;
                            ths++;
                            if (ths > cantidad)
                            {
                                ths = 0;
                                conpag++;
                            }
                        }
                    }
                    do
                    {
                        wwsw = false;
                        posVertsdsd = Ancho;
                        oop = Largo;
                        tam = 12.1f;
                        medi = 18.2f;
                        // The page size is restated before every page of this schedule.
                        document.SetPageSize(psize);
                        document.NewPage();
                        int cuetaNmrs = 6;
                        PdfImportedPage page = writer.GetImportedPage(reader, cuetaNmrs);
                        planilla.AddTemplate(page, 0, 0);
                        planilla.SetFontAndSize(bf, 8.5f);
                        planilla.BeginText();
                        // mas_pag (this page's number within the schedule) and conpag (the count
                        // from the first pass) go on one line at 357, 690, separated by twelve tab
                        // characters; mas_pag then advances for the next page.
                        planilla.ShowTextAligned(0, mas_pag.ToString() + "\t\t\t\t\t\t\t\t\t\t\t\t" + conpag.ToString(), 357, 690, 0);
                        mas_pag++;
                        // oop is set to the absolute 652 here instead of being derived from Largo.
                        oop = 652;
                        posVertsdsd = 50;
                        planilla.ShowTextAligned(0, datas[2] + " " + datas[4] + " " + datas[3], posVertsdsd, oop, 0);
                        medi += 0.4f;
                        posHori = 425f;
                        posver = oop;
                        Codigo = 5;
                        datas[Codigo] = datas[Codigo].Replace(@"\", "");
                        datas[Codigo] = datas[Codigo].Replace(@"/", "");
                        datas[Codigo] = datas[Codigo].Replace(@"-", "");
                        datas[Codigo] = datas[Codigo].Replace(@".", "");
                        datas[Codigo] = datas[Codigo].Replace(@",", "");
                        planilla.SetFontAndSize(bf, 10);
                        if (datas[Codigo].Length > 8)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 9, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 7)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 8, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 6)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 7, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 5)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 6, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 4)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 5, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 3)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 4, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 2)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 3, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 1)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 2, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 0)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 1, 1), posHori, posver, 0); }
                        planilla.SetFontAndSize(bf, 8);
                        oop -= tam * 3f;
                        oop -= 67;
                        // The columns fall at 25, 62, 410, 511.3 and 588.3.
                        widths[0] = 37;
                        widths[1] = 348;
                        widths[2] = 101.3f;
                        widths[3] = 77;
                        double tota3 = 0;
                        double tota7 = 0;
                        d = 0;
                        Va = 25;
                        
                        // Unlike the id[4] block there are no null tests, so every record needs
                        // five fields after its marker. An index past the array end raises an
                        // exception, and the whole method then ends with false.
                        for (int fs = conS; fs < datas5.Length; fs++)
                        {
                            if (datas5[fs] == dt.DSP)
                            {
                                posVertsdsd = Va;
                                planilla.ShowTextAligned(0, datas5[fs + 1], posVertsdsd, oop, 0);
                                posVertsdsd += widths[0];
                                planilla.ShowTextAligned(0, datas5[fs + 2], posVertsdsd, oop, 0);
                                posVertsdsd += widths[1];
                                planilla.ShowTextAligned(0, datas5[fs + 3], posVertsdsd, oop, 0);
                                posVertsdsd += widths[2];
                                planilla.ShowTextAligned(2, datas5[fs + 4], posVertsdsd, oop, 0);
                                posVertsdsd += widths[3];
                                planilla.ShowTextAligned(2, datas5[fs + 5], posVertsdsd, oop, 0);
                                posVertsdsd += widths[4];
                                // The page totals take the two fields drawn with 2, the fourth and
                                // the fifth.
                                tota3 += aut.tranformacadeadouble(datas5[fs + 4]);
                                tota7 += aut.tranformacadeadouble(datas5[fs + 5]);
                                d++;
                                contdteee++;
                                conS = fs;
                                // When d passes 30 the page ends, so at most 31 records per page;
                                // conS keeps the index of the last marker drawn.
                                if (d > cantidad)
                                {
                                    break;
                                }
                                oop -= tam * 1.2f;
                            }
                        }
                        oop = 40;
                        // The second assignment is the one that holds, so the totals sit at height
                        // 45, at 511.5 and 589.
                        oop = 45;
                        planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(tota3.ToString(), 5), 511.5f, oop, 0);
                        planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(tota7.ToString(), 5), 589, oop, 0);
                        conS++;
                        // Another page follows while contdteee has not reached the marker count
                        // from the first pass.
                        if (contdteee < counttotalLugar)
                        { wwsw = true; }
                        
                        planilla.EndText();
                        if (this.Vercionestudiantyl)
                        {
                            this.datasalidasyactivado = true;
                            planilla.SetFontAndSize(cor, 17);
                            planilla.BeginText();
                            planilla.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", Ancho - 420, Largo - 52, 90);
                            planilla.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", Ancho - 220, Largo - 52, 90);
                            planilla.EndText();
                        }
                        // While datasalidasyactivado is false, three BORRADOR lines at font 15 are
                        // drawn with 2 at 500, at the heights Largo − 652, Largo − 400 and Largo −
                        // 200.
                        if (this.datasalidasyactivado == false)
                        {
                            planilla.BeginText();
                            planilla.SetFontAndSize(bf, 15);
                            planilla.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, Largo - 652, 0);
                            planilla.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, Largo - 400, 0);
                            planilla.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, Largo - 200, 0);
                            planilla.EndText();}
                    } while (wwsw);
                }
                #endregion
                // Close is reached only when every selected block finished without an exception.
                document.Close();
                return true;
            }
            catch (Exception eFFF)
            {
                
                // Any exception, for example an index past the end of a data array or a null
                // field, ends the method here: its message goes to trampa with 1 and the caller
                // gets false.
                new automlib.Cautom().trampa(1, eFFF.Message);
                return false;
            }
        }
        #endregion
        #region relic
        /// <summary>
        /// Fills the SC20280020A template into CaudalCorta.pdf. id[1] draws page 1 from datas and
        /// the settings record, id[2] the five-per-row schedule datas2 on template page 2 (up to 38
        /// rows a page), and id[3] the dt.DSP records of datas3 on template page 3. id needs at
        /// least four entries; id[0] is never read.
        /// </summary>
        public bool caudalrelic(string[] datas, string[] datas2, string[] datas3, bool[] id)
        {
            try
            {
                Assembly assem = Assembly.GetExecutingAssembly();
                int pageNumber = 1;
                string resourceName = "GarveMex.caudalpdf.SC20280020A.pdf";
                PdfReader reader = new PdfReader(assem.GetManifestResourceStream(resourceName));
                int NumerodePaginas = reader.NumberOfPages;
                Rectangle psize = reader.GetPageSize(pageNumber);
                float width = psize.Width;
                float height = psize.Height;
                float Ancho = 0;
                float Largo = 0;

                Ancho = width;
                Largo = height;
                automlib.Cautom aut = new automlib.Cautom();
                
                float posVert = Ancho;
                float oop = Largo;
                float tam = 12.1f;
                float posver = Largo;
                float posHori = Ancho;
                int Codigo = 0;
                float medi = 18.2f;
                // CaudalCorta.pdf is opened with FileMode.Create, so an earlier copy in the same
                // folder is replaced.
                pdf_generado = Direcion_Generar_pdf + "CaudalCorta.pdf";
                Document document = new Document(psize, 50, 50, 50, 50);
                PdfWriter writer = PdfWriter.GetInstance(document, new FileStream(pdf_generado, FileMode.Create));
                document.Open();
                PdfContentByte planilla = writer.DirectContent;
                BaseFont bf = BaseFont.CreateFont("Helvetica-Bold", BaseFont.CP1252, false);
                BaseFont cor = BaseFont.CreateFont("Courier", BaseFont.CP1250, false);
                // Column offsets start as in caudalrelicLarga, without the tenth entry; each
                // schedule block below sets its own before drawing.
                float[] widths = new float[] { 170f, 80f, 145f, 67f, 67f, 67f, 67f, 67f, 67f };
                float Va = 0;
                if (id[1] == true)
                {
                    posVert = Ancho;
                    oop = Largo;
                    tam = 12.1f;
                    posver = 0;
                    posHori = 0;
                    medi = 18.2f;
                    document.NewPage();
                    PdfImportedPage page = writer.GetImportedPage(reader, pageNumber);
                    planilla.AddTemplate(page, 0, 0);
                    // The first line is 91 below the top, 6 units lower than the 85 used by
                    // caudalrelicLarga.
                    oop -= 91;
                    posVert = 31;
                    planilla.BeginText();
                    planilla.SetFontAndSize(bf, 9);
                    planilla.ShowTextAligned(0, datas[1], posVert, oop, 0);
                    oop -= tam * 2.4f;
                    planilla.ShowTextAligned(0, datas[2] + " " + datas[4] + " " + datas[3], posVert, oop, 0);
                    posHori = 283f;
                    posver = oop;
                    Codigo = 5;
                    datas[Codigo] = datas[Codigo].Replace(@"\", "");
                    datas[Codigo] = datas[Codigo].Replace(@"/", "");
                    datas[Codigo] = datas[Codigo].Replace(@"-", "");
                    datas[Codigo] = datas[Codigo].Replace(@".", "");
                    datas[Codigo] = datas[Codigo].Replace(@",", "");
                    planilla.SetFontAndSize(bf, 10);
                    // medi stays 18.2 here, so the nine boxes of datas[5] run from 283 to 283 + 8
                    // × 18.2 = 428.6.
                    if (datas[Codigo].Length > 8)
                    {
                        planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 9, 1), posHori, posver, 0);
                    }
                    posHori += medi;
                    if (datas[Codigo].Length > 7)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 8, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 6)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 7, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 5)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 6, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 4)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 5, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 3)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 4, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 2)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 3, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 1)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 2, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 0)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 1, 1), posHori, posver, 0); }

                    planilla.SetFontAndSize(bf, 8);
                    oop -= tam * 2.4f;
                    planilla.ShowTextAligned(0, datas[25] + " " + datas[6], posVert, oop, 0);
                    oop -= tam * 2.4f;
                    planilla.ShowTextAligned(0, datas[26] + "/" + datas[27] + "/" + datas[28] + " " + datas[7], posVert, oop, 0);
                    oop -= tam * 2.4f;
                    planilla.ShowTextAligned(0, datas[8], posVert, oop, 0);
                    oop -= tam * 2.4f;
                    planilla.ShowTextAligned(0, datas[9], posVert, oop, 0);
                    oop -= tam * 2.4f;
                    planilla.ShowTextAligned(0, datas[10], posVert, oop, 0);
                    // Every address line uses 2.4 × tam, except a final 2.3 × tam step before
                    // datas[12].
                    oop -= tam * 2.4f;
                    planilla.ShowTextAligned(0, datas[11], posVert, oop, 0);
                    oop -= tam * 2.3f;
                    planilla.ShowTextAligned(0, datas[12], posVert, oop, 0);
                    posHori = 283f;
                    posver = oop;
                    Codigo = 13;
                    datas[Codigo] = datas[Codigo].Replace(@"\", "");
                    datas[Codigo] = datas[Codigo].Replace(@"/", "");
                    datas[Codigo] = datas[Codigo].Replace(@"-", "");
                    datas[Codigo] = datas[Codigo].Replace(@".", "");
                    datas[Codigo] = datas[Codigo].Replace(@",", "");
                    planilla.SetFontAndSize(bf, 10);
                    if (datas[Codigo].Length > 8)
                    {
                        planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 9, 1), posHori, posver, 0);
                    }
                    posHori += medi;
                    if (datas[Codigo].Length > 7)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 8, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 6)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 7, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 5)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 6, 1), posHori, posver, 0); }
                    // The shortened fifth step gives boxes at 283, 301.2, 319.4, 337.6, 352.8,
                    // 371, 389.2, 407.4 and 425.6.
                    posHori += medi - 3;
                    if (datas[Codigo].Length > 4)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 5, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 3)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 4, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 2)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 3, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 1)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 2, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 0)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 1, 1), posHori, posver, 0); }
                    planilla.SetFontAndSize(bf, 7);
                    // datas[14] goes 1 × tam lower and datas[24] a further 0.9 × tam, slightly
                    // wider spacing than in caudalrelicLarga.
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(0, datas[14], posVert + 30, oop, 0);
                    oop -= tam * 0.9f;
                    planilla.ShowTextAligned(0, datas[24], posVert, oop, 0);

                    planilla.SetFontAndSize(bf, 8);
                    planilla.ShowTextAligned(0, datas[15], posVert + 240, oop, 0);
                    planilla.ShowTextAligned(0, datas[16], posVert + 320, oop, 0);
                    oop -= tam * 1.9f;
                    // The datas[50] mark uses the fixed spot 480, 694, with no offset arithmetic.
                    if (datas[50] == "1")
                    {
                        float posxfe = 694;
                        float posyfef = 480;
                        planilla.ShowTextAligned(0, "X", posyfef, posxfe, 0);
                    }
                    // No extra 3-unit shift here, so the answer pair sits at 31 + 514 = 545 and 31
                    // + 541 = 572.
                    float po = posVert + 514;
                    float po2 = posVert + 541;
                    if (datas[41] == "1")
                    {
                        planilla.ShowTextAligned(0, "X", po, oop, 0);
                    }
                    else
                    {
                        planilla.ShowTextAligned(0, "X", po2, oop, 0);
                    }
                    oop -= tam * 1.7f;
                    if (datas[42] == "1")
                    {
                        planilla.ShowTextAligned(0, "X", po, oop, 0);
                    }
                    else
                    {
                        planilla.ShowTextAligned(0, "X", po2, oop, 0);
                    }
                    oop -= tam * 3.4f;
                    if (datas[43] == "1")
                    {
                        planilla.ShowTextAligned(0, "X", po, oop, 0);
                    }
                    else
                    {
                        planilla.ShowTextAligned(0, "X", po2, oop, 0);
                    }
                    oop -= tam * 1.7f;
                    if (datas[44] == "1")
                    {
                        planilla.ShowTextAligned(0, "X", po, oop, 0);
                    }
                    else
                    {
                        planilla.ShowTextAligned(0, "X", po2, oop, 0);
                    }
                    planilla.ShowTextAligned(0, datas[17], posVert + 43, oop - 12, 0);
                    // datas[18] sits 10 units further than in caudalrelicLarga, at 261.
                    planilla.ShowTextAligned(0, datas[18], posVert + 230, oop - 12, 0);
                    oop -= tam * 2.95f;
                    if (datas[45] == "1")
                    {
                        planilla.ShowTextAligned(0, "X", po, oop, 0);
                    }
                    else
                    {
                        planilla.ShowTextAligned(0, "X", po2, oop, 0);
                    }
                    oop -= tam * 2.2f;
                    if (datas[46] == "1")
                    {
                        planilla.ShowTextAligned(0, "X", po, oop, 0);
                    }
                    else
                    {
                        planilla.ShowTextAligned(0, "X", po2, oop, 0);
                    }
                    // datas[19] gets a line of its own 1.2 × tam lower; the three independent
                    // marks follow 1.5 × tam below it.
                    oop -= tam * 1.2f;
                    planilla.ShowTextAligned(0, datas[19], posVert + 280, oop, 0);
                    oop -= tam * 1.5f;
                    // The marks at 265, 365 and 465 are independent, so any combination of
                    // datas[47], datas[48] and datas[49] can show.
                    if (datas[47] == "1")
                    {
                        planilla.ShowTextAligned(0, "X", posVert + 234, oop, 0);
                    }
                    if (datas[48] == "1")
                    {
                        planilla.ShowTextAligned(0, "X", posVert + 334, oop, 0);
                    }
                    if (datas[49] == "1")
                    {
                        planilla.ShowTextAligned(0, "X", posVert + 434, oop, 0);
                    }
                    // datas[20] and datas[21] go 18 units below the mark row, at 246 and 413.
                    planilla.ShowTextAligned(0, datas[20], posVert + 215, oop - 18, 0);
                    planilla.ShowTextAligned(0, datas[21], posVert + 382, oop - 18, 0);
                    oop -= tam * 3.5f;
                    planilla.SetFontAndSize(bf, 9);
                    planilla.ShowTextAligned(0, datas[22], posVert + 5, oop, 0);
                    planilla.ShowTextAligned(0, datas[23], posVert + 5, oop - 9, 0);
                    // A gap of 7.8 × tam = 94.38 before datas[29] to datas[31].
                    oop -= tam * 7.8f;
                    planilla.ShowTextAligned(0, datas[29], posVert + 125, oop, 0);
                    planilla.ShowTextAligned(0, datas[30], posVert + 5, oop - 11, 0);
                    planilla.ShowTextAligned(0, datas[31], posVert + 435, oop - 8, 0);
                    // Fallback for a null settings record: 100 entries of two spaces, so every
                    // settin index used below exists. After stripping, settin[12] and settin[8]
                    // stay two characters long and fill only their last two boxes, with blanks.
                    string[] darmal = new string[100];
                    for (int x = 0; x < darmal.Length; x++)
                        darmal[x] = "  ";
                    string[] settin = aut.BinRecordLectorI(dt.SetupyConfig, "");
                    // The settings part is anchored at the absolute 60.
                    oop = 60;

                    if (settin == null)
                        settin = darmal;
                    posVert = 221;
                    // medi = 18.2 − 7 = 11.2, so the seven boxes of settin[12] run from 221 to
                    // 288.2.
                    medi -= 7;
                    Codigo = 12;
                    settin[Codigo] = settin[Codigo].Replace(@"\", "");
                    settin[Codigo] = settin[Codigo].Replace(@"/", "");
                    settin[Codigo] = settin[Codigo].Replace(@"-", "");
                    settin[Codigo] = settin[Codigo].Replace(@".", "");
                    settin[Codigo] = settin[Codigo].Replace(@",", "");
                    if (settin[Codigo].Length > 6)
                    { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 7, 1), posVert, oop, 0); }
                    posVert += medi;
                    if (settin[Codigo].Length > 5)
                    { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 6, 1), posVert, oop, 0); }
                    posVert += medi;
                    if (settin[Codigo].Length > 4)
                    { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 5, 1), posVert, oop, 0); }
                    posVert += medi;
                    if (settin[Codigo].Length > 3)
                    { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 4, 1), posVert, oop, 0); }
                    posVert += medi;
                    if (settin[Codigo].Length > 2)
                    { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 3, 1), posVert, oop, 0); }
                    posVert += medi;
                    if (settin[Codigo].Length > 1)
                    { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 2, 1), posVert, oop, 0); }
                    posVert += medi;
                    if (settin[Codigo].Length > 0)
                    { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 1, 1), posVert, oop, 0); }

                    // Adding 130 gives 418.2; when settin[16] is "1", "XX" is drawn exactly there,
                    // with no further offset.
                    posVert += 130;
                    if (settin[16] == "1")
                        planilla.ShowTextAligned(0, "XX", posVert, oop, 0);
                    posVert += 50;
                    // medi becomes 13.5 and posVert 468.2, so the nine boxes of settin[8] end at
                    // 576.2 and settin[3] lands at 576.2 − 250 = 326.2.
                    medi += 2.3f;
                    Codigo = 8;
                    settin[Codigo] = settin[Codigo].Replace(@"\", "");
                    settin[Codigo] = settin[Codigo].Replace(@"/", "");
                    settin[Codigo] = settin[Codigo].Replace(@"-", "");
                    settin[Codigo] = settin[Codigo].Replace(@".", "");
                    settin[Codigo] = settin[Codigo].Replace(@",", "");
                    if (settin[Codigo].Length > 8)
                    { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 9, 1), posVert, oop, 0); }
                    posVert += medi;
                    if (settin[Codigo].Length > 7)
                    { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 8, 1), posVert, oop, 0); }
                    posVert += medi;
                    if (settin[Codigo].Length > 6)
                    { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 7, 1), posVert, oop, 0); }
                    posVert += medi;
                    if (settin[Codigo].Length > 5)
                    { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 6, 1), posVert, oop, 0); }
                    posVert += medi;
                    if (settin[Codigo].Length > 4)
                    { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 5, 1), posVert, oop, 0); }
                    posVert += medi;
                    if (settin[Codigo].Length > 3)
                    { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 4, 1), posVert, oop, 0); }
                    posVert += medi;
                    if (settin[Codigo].Length > 2)
                    { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 3, 1), posVert, oop, 0); }
                    posVert += medi;
                    if (settin[Codigo].Length > 1)
                    { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 2, 1), posVert, oop, 0); }
                    posVert += medi;
                    if (settin[Codigo].Length > 0)
                    { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 1, 1), posVert, oop, 0); }
                    oop -= tam * 1.9f;
                    planilla.ShowTextAligned(0, settin[1] + " " + settin[2] + " " + settin[6] + " " + settin[7], 50, oop, 0);
                    planilla.ShowTextAligned(0, settin[3], posVert - 250, oop, 0);
                    oop -= tam * 1.2f;
                    posVert = 40;
                    string horatransmision = settin[4];
                    planilla.ShowTextAligned(0, horatransmision + "  " + settin[10] + "  " + settin[11] + "  " + settin[13], posVert + 25, oop, 0);
                    planilla.ShowTextAligned(0, settin[14] + "  " + settin[21], posVert + 470, oop, 0);

                    // As on the other first pages, the student lines go into the same text block
                    // as the form text, before EndText.
                    if (this.Vercionestudiantyl)
                    {
                        this.datasalidasyactivado = true;
                        planilla.SetFontAndSize(cor, 17);
                        planilla.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", Ancho - 420, Largo - 52 , 90);
                        planilla.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", Ancho - 220, Largo - 52, 90);
                       
                    }
                    if (this.datasalidasyactivado == false)
                    { planilla.SetFontAndSize(bf, 170); }
                    planilla.EndText();
                }
                // Five-per-row schedule from datas2 on template page 2. d2 advances for every
                // group examined, drawn or not, and it decides both where the next page starts and
                // whether another page is needed.
                if (id[2] == true)
                {
                    int d = 0;
                    int d2 = 0;
                    bool wwsw = false;
                    int cantidad = 5;
                    do
                    {
                        wwsw = false;
                        posVert = Ancho;
                        oop = Largo;
                        tam = 12.1f;
                        medi = 18.2f;
                        document.NewPage();
                        PdfImportedPage page = writer.GetImportedPage(reader, 2);
                        planilla.AddTemplate(page, 0, 0);
                        planilla.SetFontAndSize(bf, 8.5f);
                        planilla.BeginText();
                        // The header line is 7.8 × 12.1 = 94.38 below the top; the nine boxes of
                        // datas[5] run from 425 to 570.6.
                        oop -= tam * 7.8f;

                        posVert = 50;
                        planilla.ShowTextAligned(0, datas[2] + " " + datas[4] + " " + datas[3], posVert, oop, 0);
                        posHori = 425f;
                        posver = oop;
                        Codigo = 5;
                        datas[Codigo] = datas[Codigo].Replace(@"\", "");
                        datas[Codigo] = datas[Codigo].Replace(@"/", "");
                        datas[Codigo] = datas[Codigo].Replace(@"-", "");
                        datas[Codigo] = datas[Codigo].Replace(@".", "");
                        datas[Codigo] = datas[Codigo].Replace(@",", "");
                        planilla.SetFontAndSize(bf, 10);
                        if (datas[Codigo].Length > 8)
                        {
                            planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 9, 1), posHori, posver, 0);
                        }
                        posHori += medi;
                        if (datas[Codigo].Length > 7)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 8, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 6)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 7, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 5)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 6, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 4)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 5, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 3)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 4, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 2)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 3, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 1)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 2, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 0)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 1, 1), posHori, posver, 0); }
                        planilla.SetFontAndSize(bf, 8);
                        // Rows begin 14.52 + 67 = 81.52 below the header line.
                        oop -= tam * 1.2f;
                        oop -= 67;
                        // The columns fall at 28, 63, 398, 512 and 587; the last two are drawn
                        // with 2 and summed.
                        widths[0] = 35;
                        widths[1] = 335f;
                        widths[2] = 114;
                        widths[3] = 75;
                        widths[4] = 80;
                        widths[5] = 80;
                        double tota3 = 0;
                        double tota7 = 0;

                        d = 0;
                        Va = 28;
                        int mier3 = d2 * cantidad;
                        while (mier3 < datas2.Length)
                        {

                            d++;
                            d2++;
                            if (datas2.Length >= mier3 + 5)
                            {
                                posVert = Va;
                                if (datas2[mier3] != null)
                                { planilla.ShowTextAligned(0, datas2[mier3], posVert, oop, 0); }
                                posVert += widths[0];
                                if (datas2[mier3 + 1] != null)
                                { planilla.ShowTextAligned(0, datas2[mier3 + 1], posVert, oop, 0); }
                                posVert += widths[1];
                                if (datas2[mier3 + 2] != null)
                                { planilla.ShowTextAligned(0, datas2[mier3 + 2], posVert, oop, 0); }
                                posVert += widths[2];
                                if (datas2[mier3 + 3] != null)
                                {
                                    planilla.ShowTextAligned(2, datas2[mier3 + 3], posVert, oop, 0);
                                    tota3 += aut.tranformacadeadouble(datas2[mier3 + 3]);
                                }
                                posVert += widths[3];
                                if (datas2[mier3 + 4] != null)
                                {
                                    planilla.ShowTextAligned(2, datas2[mier3 + 4], posVert, oop, 0);
                                    tota7 += aut.tranformacadeadouble(datas2[mier3 + 4]);
                                }
                                // A page ends after its 38th group (d = 38). With 50 rows, page
                                // one ends with d2 = 38; since 38 < 250 / 5 = 50, page two starts
                                // at mier3 = 190 and draws rows 38 to 49.
                                if (d > 37)
                                {
                                    break;
                                }
                                oop -= tam * 1.2f;
                            }
                            mier3 += cantidad;
                        }
                        oop = 40;
                        // The page totals go at 587 − 75 = 512 and 587, in line with the two
                        // amount columns, at height 40.
                        planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(tota3.ToString(), 5), 587 - widths[3], oop, 0);
                        planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(tota7.ToString(), 5), 587, oop, 0);
                        // Integer division: the comparison counts only complete groups of five
                        // entries.
                        if (d2 < datas2.Length / cantidad)
                        { wwsw = true; }
                        planilla.EndText();
                        if (this.Vercionestudiantyl)
                        {
                            this.datasalidasyactivado = true;
                            planilla.SetFontAndSize(cor, 17);
                            planilla.BeginText();
                            planilla.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", Ancho - 420, Largo - 52, 90);
                            planilla.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", Ancho - 220, Largo - 52, 90);
                            planilla.EndText();
                        }
                        // While datasalidasyactivado is false, VOID is drawn at font 170 with 2,
                        // at Ancho − 20, Largo − 352.
                        if (this.datasalidasyactivado == false)
                        {
                            planilla.SetFontAndSize(bf, 170);
                            planilla.BeginText();
                            planilla.ShowTextAligned(2, "VOID", Ancho - 20, Largo - 352, 0);
                            planilla.EndText();
                        }
                    } while (wwsw);
                    
                }
                // The dt.DSP records of datas3 on template page 3. Here d2 is both where the scan
                // starts and, during a page, the index of the last marker drawn; the d2++ after
                // the page moves the next scan one past it.
                if (id[3] == true)
                {
                    int d = 0;
                    int d2 = 0;
                    int counttotalLugar = 0;
                    int contdteee = 0;
                    bool wwsw = false;
                    int cantidad = 30;
                    int conpag = 1;
                    int ths = 0;
                    // counttotalLugar receives the total number of markers; conpag is computed in
                    // the same way as in the other marker schedules.
                    for (int gdf = 0; gdf < datas3.Length; gdf++)
                    {
                        if (datas3[gdf] == dt.DSP)
                        {
                            counttotalLugar++;
                            ths++;
                            if (ths > cantidad)
                            {
                                ths = 0;
                                conpag++;
                            }
                        }
                    }
                    do
                    {

                        wwsw = false;
                        posVert = Ancho;
                        oop = Largo;
                        tam = 12.1f;
                        medi = 18.2f;
                        document.NewPage();
                        PdfImportedPage page = writer.GetImportedPage(reader, 3);
                        planilla.AddTemplate(page, 0, 0);
                        planilla.SetFontAndSize(bf, 8.5f);
                        planilla.BeginText();
                        
                        oop -= tam * 7.8f;

                        posVert = 50;
                        planilla.ShowTextAligned(0, datas[2] + " " + datas[4] + " " + datas[3], posVert, oop, 0);
                        // medi = 18.2 − 0.28 = 17.92 with the first box at 429, so the nine boxes
                        // end at 429 + 8 × 17.92 = 572.36.
                        medi -= 0.28f;
                        posHori = 429f;
                        posver = oop;
                        Codigo = 5;
                        datas[Codigo] = datas[Codigo].Replace(@"\", "");
                        datas[Codigo] = datas[Codigo].Replace(@"/", "");
                        datas[Codigo] = datas[Codigo].Replace(@"-", "");
                        datas[Codigo] = datas[Codigo].Replace(@".", "");
                        datas[Codigo] = datas[Codigo].Replace(@",", "");
                        planilla.SetFontAndSize(bf, 10);
                        if (datas[Codigo].Length > 8)
                        {
                            planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 9, 1), posHori, posver, 0);
                        }
                        posHori += medi;
                        if (datas[Codigo].Length > 7)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 8, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 6)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 7, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 5)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 6, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 4)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 5, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 3)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 4, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 2)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 3, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 1)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 2, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 0)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 1, 1), posHori, posver, 0); }
                        planilla.SetFontAndSize(bf, 8);
                        oop -= tam * 1.2f;
                        oop -= 67;
                        // The columns fall at 25, 60, 346, 485 and 588, counting the two extra
                        // 3-unit steps before the amount columns.
                        widths[0] = 35;
                        widths[1] = 286;
                        widths[2] = 136;
                        widths[3] = 100;
                        widths[4] = 80;
                        widths[5] = 80;
                        double tota3 = 0;
                        double tota7 = 0;
                        tota3.ToString("###,###,###,###.##");
                        Va = 28;
                        d = 0;

                        Va = 25;
                        for (int fs = d2; fs < datas3.Length; fs++)
                        {
                            if (datas3[fs] == dt.DSP)
                            {
                                posVert = Va;

                                planilla.ShowTextAligned(0, datas3[fs + 1], posVert, oop, 0);
                                posVert += widths[0];

                                planilla.ShowTextAligned(0, datas3[fs + 2], posVert, oop, 0);
                                posVert += widths[1];

                                planilla.ShowTextAligned(0, datas3[fs + 3], posVert, oop, 0);
                                posVert += widths[2] + 3;

                                planilla.ShowTextAligned(2, datas3[fs + 4], posVert, oop, 0);
                                tota3 += aut.tranformacadeadouble(datas3[fs + 4]);
                                posVert += widths[3] + 3;

                                planilla.ShowTextAligned(2, datas3[fs + 5], posVert, oop, 0);
                                tota7 += aut.tranformacadeadouble(datas3[fs + 5]);

                                
                                d++;
                                contdteee++;
                                d2 = fs;
                                // After 31 records (d = 31) the page ends; contdteee keeps the
                                // running count across pages.
                                if (d > cantidad)
                                {
                                    break;
                                }
                                oop -= tam * 1.2f;
                            }
                        }
                        // Page totals at height 60, at 586 − 100 = 486 and 587.
                        oop = 60;
                        planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(tota3.ToString(), 5), 586 - widths[3], oop, 0);
                        planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(tota7.ToString(), 5), 587, oop, 0);
                        d2++;
                        // Another page follows while fewer records have been drawn than the first
                        // pass counted.
                        if (contdteee < counttotalLugar)
                        { wwsw = true; }
                        planilla.EndText();
                        if (this.Vercionestudiantyl)
                        {
                            this.datasalidasyactivado = true;
                            planilla.SetFontAndSize(cor, 17);
                            planilla.BeginText();
                            planilla.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", Ancho - 420, Largo - 52, 90);
                            planilla.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", Ancho - 220, Largo - 52, 90);
                            planilla.EndText();
                        }
                        if (this.datasalidasyactivado == false)
                        {
                            planilla.SetFontAndSize(bf, 170);
                            planilla.BeginText();
                            planilla.EndText();
                        }
                    } while (wwsw);
                }
                document.Close();
                return true;
            }
            catch (Exception eFFFFddsf)
            {
            
                // Any failure ends the method with false after its message is passed to trampa
                // with 1; CaudalCorta.pdf is not closed on that path.
                new automlib.Cautom().trampa(1, eFFFFddsf.Message);
                return false;
            }


        }
        

        #endregion
        #region corta



        /// <summary>
        /// Fills the SC_2800_B template into Caudala.pdf, the same name caudalrelicLarga writes.
        /// id[1] to id[9] select pages, so id needs ten entries. The blocks run in the order 1, 2,
        /// 3, 4, 6, 5, 7, 8, 9, so id[6] pages come before id[5] pages. Page 2 and the page 3 table
        /// are read through BinRecordLectorI using Clientid and Servidor; datas3 supplies the page
        /// 3 totals, datas5 feeds both id[6] and id[5], and Datacc, DataD and DataE feed id[7] to
        /// id[9].
        /// </summary>
        public bool caudalrelicLargaB(string[] datas, string[] datas2, string[] datas3, string[] datas4, string[] datas5, bool[] id)
        {
            try
            {
                Assembly assem = Assembly.GetExecutingAssembly();
                // Replaced by the BinRecordLectorI result before use, in the page 3 block.
                string[] arr1 = new string[100];
                int pageNumber = 1;
                string resourceName = "GarveMex.caudalpdf.SC_2800_B.pdf";
                PdfReader reader = new PdfReader(assem.GetManifestResourceStream(resourceName));
                // Size of template page 3, used only for the page 3 table and its continuation
                // pages. Every block after it sets psize again before its own NewPage.
                Rectangle ps2c = reader.GetPageSize(3);
                Rectangle psize = reader.GetPageSize(pageNumber);
                float width = psize.Width;
                float height = psize.Height;
                float Ancho = 0;
                float Largo = 0;
                Ancho = width;
                Largo = height;
                automlib.Cautom aut = new automlib.Cautom();
                
                float posVertsdsd = Ancho;
                float oop = Largo;
                float tam = 12.1f;
                float posver = Largo;
                float posHori = Ancho;
                int Codigo = 0;
                float medi = 18.2f;
                pdf_generado = Direcion_Generar_pdf + "Caudala.pdf";
                Document document = new Document(psize, 50, 50, 50, 50);
                PdfWriter writer = PdfWriter.GetInstance(document, new FileStream(pdf_generado, FileMode.Create));
                document.Open();
                PdfContentByte planilla = writer.DirectContent;
                BaseFont bf = BaseFont.CreateFont("Helvetica-Bold", BaseFont.CP1252, false);
                BaseFont cor = BaseFont.CreateFont("Courier", BaseFont.CP1250, false);
                float[] widths = new float[] { 170f, 80f, 145f, 67f, 67f, 67f, 67f, 67f, 67f, 50f };
                float Va = 0;
                
                // The page size is set to psize before the first page is drawn.
                document.SetPageSize(psize);
                // Asking for the page 3 table also forces page 1 by writing true into the caller's
                // id array, so the caller sees id[1] changed after the call.
                if (id[3] == true)
                {
                    id[1] = true;
                }
                    
                if (id[1] == true)
                {
                   
                    
                    posVertsdsd = Ancho;
                    oop = Largo;
                    tam = 12.1f;
                    posver = 0;
                    posHori = 0;
                    medi = 18.2f;
                    document.NewPage();
                    PdfImportedPage page = writer.GetImportedPage(reader, pageNumber);
                    planilla.AddTemplate(page, 0, 0);
                    oop -= 85;
                    posVertsdsd = 31;
                    planilla.BeginText();
                    planilla.SetFontAndSize(bf, 9);
                    planilla.ShowTextAligned(0, datas[1], posVertsdsd, oop, 0);
                    oop -= tam * 2.4f;
                    planilla.ShowTextAligned(0, datas[2] + " " + datas[4] + " " + datas[3], posVertsdsd, oop, 0);
                    // As in caudalrelicLarga, medi 19.2 spaces the nine boxes of datas[5] from 283
                    // to 436.6.
                    medi += 1;
                    posHori = 283f;
                    posver = oop;
                    Codigo = 5;
                    datas[Codigo] = datas[Codigo].Replace(@"\", "");
                    datas[Codigo] = datas[Codigo].Replace(@"/", "");
                    datas[Codigo] = datas[Codigo].Replace(@"-", "");
                    datas[Codigo] = datas[Codigo].Replace(@".", "");
                    datas[Codigo] = datas[Codigo].Replace(@",", "");
                    planilla.SetFontAndSize(bf, 10);
                    if (datas[Codigo].Length > 8)
                    {
                        planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 9, 1), posHori, posver, 0);
                    }
                    posHori += medi;
                    if (datas[Codigo].Length > 7)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 8, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 6)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 7, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 5)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 6, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 4)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 5, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 3)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 4, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 2)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 3, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 1)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 2, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 0)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 1, 1), posHori, posver, 0); }

                    planilla.SetFontAndSize(bf, 8);
                    oop -= tam * 2.4f;
                    planilla.ShowTextAligned(0, datas[25] + " " + datas[6], posVertsdsd, oop, 0);
                    oop -= tam * 2.4f;
                    planilla.ShowTextAligned(0, datas[26] + "/" + datas[27] + "/" + datas[28] + " " + datas[7], posVertsdsd, oop, 0);
                    oop -= tam * 2.4f;
                    planilla.ShowTextAligned(0, datas[8], posVertsdsd, oop, 0);
                    oop -= tam * 2.4f;
                    planilla.ShowTextAligned(0, datas[9], posVertsdsd, oop, 0);
                    oop -= tam * 2.4f;
                    planilla.ShowTextAligned(0, datas[10], posVertsdsd, oop, 0);
                    oop -= tam * 2.7f;
                    planilla.ShowTextAligned(0, datas[11], posVertsdsd, oop, 0);
                    oop -= tam * 2.4f;
                    planilla.ShowTextAligned(0, datas[12], posVertsdsd, oop, 0);
                    posHori = 283f;
                    posver = oop;
                    Codigo = 13;
                    datas[Codigo] = datas[Codigo].Replace(@"\", "");
                    datas[Codigo] = datas[Codigo].Replace(@"/", "");
                    datas[Codigo] = datas[Codigo].Replace(@"-", "");
                    datas[Codigo] = datas[Codigo].Replace(@".", "");
                    datas[Codigo] = datas[Codigo].Replace(@",", "");
                    planilla.SetFontAndSize(bf, 10);
                    if (datas[Codigo].Length > 8)
                    {
                        planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 9, 1), posHori, posver, 0);
                    }
                    posHori += medi;
                    if (datas[Codigo].Length > 7)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 8, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 6)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 7, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 5)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 6, 1), posHori, posver, 0); }
                    // The shortened fifth step gives the same nine positions as in
                    // caudalrelicLarga, 283 through 433.6.
                    posHori += medi - 3;
                    if (datas[Codigo].Length > 4)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 5, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 3)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 4, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 2)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 3, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 1)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 2, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 0)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 1, 1), posHori, posver, 0); }
                    planilla.SetFontAndSize(bf, 7);
                    oop -= tam * 1.3f;
                    planilla.ShowTextAligned(0, datas[14], posVertsdsd + 30, oop, 0);
                    oop -= tam * 0.7f;
                    planilla.ShowTextAligned(0, datas[24], posVertsdsd, oop, 0);

                    planilla.SetFontAndSize(bf, 8);
                    planilla.ShowTextAligned(0, datas[15], posVertsdsd + 240, oop, 0);
                    planilla.ShowTextAligned(0, datas[16], posVertsdsd + 320, oop, 0);
                    oop -= tam * 1.9f;
                    posVertsdsd += 3f;
                    if (datas[50] == "1")
                    {

                        // The datas[50] mark is at 480, 694, the same spot caudalrelic uses.
                        float posxfe = 694;
                        float posyfef = 480;
                        planilla.ShowTextAligned(0, "X", posyfef, posxfe, 0);
                    }
                    float vhje = posVertsdsd + 512;
                    float vhje2 = posVertsdsd + 539;
                    if (datas[41] == "1")
                    {
                        planilla.ShowTextAligned(0, "X", vhje, oop, 0);
                    }
                    else
                    {
                        planilla.ShowTextAligned(0, "X", vhje2, oop, 0);
                    }
                    oop -= tam * 1.7f;
                    if (datas[42] == "1")
                    {
                        planilla.ShowTextAligned(0, "X", vhje, oop, 0);
                    }
                    else
                    {
                        planilla.ShowTextAligned(0, "X", vhje2, oop, 0);
                    }
                    oop -= tam * 3.4f;
                    // Fixed corrections of +5, +2, +15 and +10 move the following lines up.
                    // Because oop is cumulative, each correction carries through to every later
                    // line on the page.
                    oop += 5;
                    if (datas[43] == "1")
                    {
                        planilla.ShowTextAligned(0, "X", vhje, oop, 0);
                    }
                    else
                    {
                        planilla.ShowTextAligned(0, "X", vhje2, oop, 0);
                    }
                    oop -= tam * 1.7f;
                    oop += 2;
                    if (datas[44] == "1")
                    {
                        planilla.ShowTextAligned(0, "X", vhje, oop, 0);
                    }
                    else
                    {
                        planilla.ShowTextAligned(0, "X", vhje2, oop, 0);
                    }
                    // datas[17] and datas[18] sit 2 units above the fourth pair's line, at 259 and
                    // 429, not 12 below it as in caudalrelicLarga.
                    planilla.ShowTextAligned(0, datas[17], posVertsdsd + 225, oop + 2, 0);
                    planilla.ShowTextAligned(0, datas[18], posVertsdsd + 395, oop + 2 , 0);
                    oop += 15;
                    oop -= tam * 2.9f;
                    if (datas[45] == "1")
                    {
                        planilla.ShowTextAligned(0, "X", vhje, oop, 0);
                    }
                    else
                    {
                        planilla.ShowTextAligned(0, "X", vhje2, oop, 0);
                    }
                    oop -= tam * 2.3f;
                    oop += 10;
                    if (datas[46] == "1")
                    {
                        planilla.ShowTextAligned(0, "X", vhje, oop, 0);
                    }
                    else
                    {
                        planilla.ShowTextAligned(0, "X", vhje2, oop, 0);
                    }
                    oop -= tam * 1.5f;
                    // datas[51], datas[52] and datas[53] are independent marks. datas[29] to
                    // datas[32] share the 344 to 454 area on the same and following lines.
                    if (datas[51] == "1")
                    {
                        planilla.ShowTextAligned(0, "X", posVertsdsd + 225, oop, 0);
                    }
                    if (datas[52] == "1")
                    {
                        planilla.ShowTextAligned(0, "X", posVertsdsd + 275, oop, 0);
                    }
                    planilla.ShowTextAligned(0, datas[29], posVertsdsd + 310F + 0.5f, oop, 0);
                    planilla.ShowTextAligned(0, datas[30], posVertsdsd + 420, oop, 0);
                    oop -= tam * 0.9f;
                    if (datas[53] == "1")
                    {
                        planilla.ShowTextAligned(0, "X", posVertsdsd + 227, oop, 0);
                    }
                    planilla.ShowTextAligned(0, datas[31], posVertsdsd + 310, oop, 0);
                    oop -= tam * 0.71f;
                    planilla.ShowTextAligned(0, datas[32], posVertsdsd + 310, oop, 0);
                    oop -= tam * 0.4f; 
                   
                    
                    
                    // datas[19] is drawn 12 below the current line after small steps of 0.71 and
                    // 0.4 × tam.
                    planilla.ShowTextAligned(0, datas[19], posVertsdsd + 270, oop-12, 0);
                    oop -= tam * 2.8f;
                    if (datas[47] == "1")
                    {
                        planilla.ShowTextAligned(0, "X", posVertsdsd + 226, oop, 0);
                    }
                    if (datas[48] == "1")
                    {
                        planilla.ShowTextAligned(0, "X", posVertsdsd + 326, oop, 0);
                    }
                    if (datas[49] == "1")
                    {
                        // The third independent mark sits at 409 here rather than the 466 of
                        // caudalrelicLarga.
                        planilla.ShowTextAligned(0, "X", posVertsdsd +  375, oop, 0);
                    }
                    planilla.ShowTextAligned(0, datas[20], posVertsdsd + 185, oop - 16, 0);
                    planilla.ShowTextAligned(0, datas[21], posVertsdsd + 362, oop - 16, 0);
                    oop -= tam * 3.5f;
                    planilla.SetFontAndSize(bf, 9);
                    // oop moves back up one tam after the 3.5 step, so the net drop is 2.5 × tam =
                    // 30.25.
                    oop += tam * 1f;
                    planilla.ShowTextAligned(0, datas[22], posVertsdsd + 150, oop, 0);
                    planilla.ShowTextAligned(0, datas[23], posVertsdsd + 5, oop - 9, 0);
                    oop -= tam * 7.4f;
                    // datas[33] to datas[35] take the places that datas[29] to datas[31] have in
                    // caudalrelicLarga; datas[34] is 14 units lower and datas[35] 8 lower.
                    planilla.ShowTextAligned(0, datas[33], posVertsdsd + 125, oop, 0);
                    planilla.ShowTextAligned(0, datas[34], posVertsdsd + 5, oop - 14, 0);
                    planilla.ShowTextAligned(0, datas[35], posVertsdsd + 435, oop - 8, 0);
                    string[] darmal = new string[100];
                    for (int x = 0; x < darmal.Length; x++)
                        darmal[x] = "  ";
                    string[] settin = aut.BinRecordLectorI(dt.SetupyConfig, "");
                    oop = 66;

                    // datas3 is also the source of the page 3 totals. With a null settings record,
                    // the blank darmal is drawn here instead, so datas3[12] is never stripped and never
                    // later shows in the totals row without separators.
                    if (settin == null)
                        settin = darmal;
                    posVertsdsd = 221;
                    // medi = 19.2 − 7.5 = 11.7 and then 13.4, the same box positions as in
                    // caudalrelicLarga.
                    medi -= 7.5f;
                    Codigo = 12;
                    settin[Codigo] = settin[Codigo].Replace(@"\", "");
                    settin[Codigo] = settin[Codigo].Replace(@"/", "");
                    settin[Codigo] = settin[Codigo].Replace(@"-", "");
                    settin[Codigo] = settin[Codigo].Replace(@".", "");
                    settin[Codigo] = settin[Codigo].Replace(@",", "");
                    if (settin[Codigo].Length > 6)
                    { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 7, 1), posVertsdsd, oop, 0); }
                    posVertsdsd += medi;
                    if (settin[Codigo].Length > 5)
                    { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 6, 1), posVertsdsd, oop, 0); }
                    posVertsdsd += medi;
                    if (settin[Codigo].Length > 4)
                    { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 5, 1), posVertsdsd, oop, 0); }
                    posVertsdsd += medi;
                    if (settin[Codigo].Length > 3)
                    { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 4, 1), posVertsdsd, oop, 0); }
                    posVertsdsd += medi;
                    if (settin[Codigo].Length > 2)
                    { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 3, 1), posVertsdsd, oop, 0); }
                    posVertsdsd += medi;
                    if (settin[Codigo].Length > 1)
                    { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 2, 1), posVertsdsd, oop, 0); }
                    posVertsdsd += medi;
                    if (settin[Codigo].Length > 0)
                    { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 1, 1), posVertsdsd, oop, 0); }
                    posVertsdsd += 128;
                    if (settin[16] == "1")
                        planilla.ShowTextAligned(0, "X", posVertsdsd - 10, oop, 0);
                    posVertsdsd += 50;
                    medi += 1.7f;
                    Codigo = 8;
                    settin[Codigo] = settin[Codigo].Replace(@"\", "");
                    settin[Codigo] = settin[Codigo].Replace(@"/", "");
                    settin[Codigo] = settin[Codigo].Replace(@"-", "");
                    settin[Codigo] = settin[Codigo].Replace(@".", "");
                    settin[Codigo] = settin[Codigo].Replace(@",", "");
                    if (settin[Codigo].Length > 8)
                    { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 9, 1), posVertsdsd, oop, 0); }
                    posVertsdsd += medi;
                    if (settin[Codigo].Length > 7)
                    { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 8, 1), posVertsdsd, oop, 0); }
                    posVertsdsd += medi;
                    if (settin[Codigo].Length > 6)
                    { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 7, 1), posVertsdsd, oop, 0); }
                    posVertsdsd += medi;
                    if (settin[Codigo].Length > 5)
                    { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 6, 1), posVertsdsd, oop, 0); }
                    posVertsdsd += medi;
                    if (settin[Codigo].Length > 4)
                    { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 5, 1), posVertsdsd, oop, 0); }
                    posVertsdsd += medi;
                    if (settin[Codigo].Length > 3)
                    { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 4, 1), posVertsdsd, oop, 0); }
                    posVertsdsd += medi;
                    if (settin[Codigo].Length > 2)
                    { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 3, 1), posVertsdsd, oop, 0); }
                    posVertsdsd += medi;
                    if (settin[Codigo].Length > 1)
                    { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 2, 1), posVertsdsd, oop, 0); }
                    posVertsdsd += medi;
                    if (settin[Codigo].Length > 0)
                    { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 1, 1), posVertsdsd, oop, 0); }
                    oop -= tam * 2.2f;
                    planilla.ShowTextAligned(0, settin[1] + " " + settin[2] + " " + settin[6] + " " + settin[7], 50, oop, 0);
                    planilla.ShowTextAligned(0, settin[3], posVertsdsd - 250, oop, 0);
                    oop -= tam * 1.2f;
                    posVertsdsd = 40;
                    string horatransmision = settin[4];

                    planilla.ShowTextAligned(0, horatransmision + "  " + settin[10] + "  " + settin[11] + "  " + settin[13], posVertsdsd + 25, oop, 0);
                    planilla.ShowTextAligned(0, settin[14] + "  " + settin[21], posVertsdsd + 470, oop, 0);

                    if (this.Vercionestudiantyl)
                    {
                        this.datasalidasyactivado = true;
                        planilla.SetFontAndSize(cor, 17);
                        planilla.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", Ancho - 420, Largo - 52, 90);
                        planilla.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", Ancho - 220, Largo - 52, 90);

                    }
                    if (this.datasalidasyactivado == false)
                    { planilla.SetFontAndSize(bf, 170); }
                    planilla.EndText();
                }
                // Page 2 figures come from the record named Clientid + "b" + dt.Caudal2 on
                // Servidor, not from datas2. A null result is replaced by 100 entries of four
                // spaces, so every index up to 22 exists.
                if (id[2] == true)
                {
                    posVertsdsd = Ancho;
                    oop = Largo;
                    tam = 12.1f;
                    medi = 18.2f;
                    document.NewPage();
                    PdfImportedPage page = writer.GetImportedPage(reader, 2);
                    planilla.AddTemplate(page, 0, 0);
                    string[] daddy = aut.BinRecordLectorI(clien + "b" + dt.Caudal2, Servidor);
                    if (daddy == null)
                    {
                        daddy = new string[100];
                        for (int x22 = 0; x22 < daddy.Length; x22++)
                            daddy[x22] = "    ";
                    }
                    planilla.SetFontAndSize(bf, 8.5f);
                    planilla.BeginText();


                    posVertsdsd = 150;
                    // The name line is drawn while oop still equals Largo, before oop moves to
                    // 724; datas[5] is included and is already stripped if page 1 ran.
                    planilla.ShowTextAligned(0, datas[2] + " " + datas[4] + " " + datas[3] + " " + datas[5], posVertsdsd, oop, 0);
                    // Figure lines start at 770 − 46 = 724 and step by tam = 12.1 − 0.1 = 12.0.
                    oop = 770 -46;
                    tam -= 0.1f;
                    widths[0] = 500;
                    widths[1] = 590;
                    // Each of daddy[1] to daddy[22] goes through FormatNumeroComayCent with 5 and
                    // is drawn at 590, except daddy[16] to daddy[18] at 500. The larger gaps come
                    // after daddy[10] (1.5 × tam) and daddy[11] (3.5 × tam).
                    planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(daddy[1], 5), widths[1], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(daddy[2], 5), widths[1], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(daddy[3], 5), widths[1], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(daddy[4], 5), widths[1], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(daddy[5], 5), widths[1], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(daddy[6], 5), widths[1], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(daddy[7], 5), widths[1], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(daddy[8], 5), widths[1], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(daddy[9], 5), widths[1], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(daddy[10], 5), widths[1], oop, 0);
                    oop -= tam * 1.5f;
                    planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(daddy[11], 5), widths[1], oop, 0);
                    oop -= tam * 3.5f;
                    planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(daddy[12], 5), widths[1], oop, 0);
           oop -= tam * 1f;
                    planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(daddy[13], 5), widths[1], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(daddy[14], 5), widths[1], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(daddy[15], 5), widths[1], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(daddy[16], 5), widths[0], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(daddy[17], 5), widths[0], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(daddy[18], 5), widths[0], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(daddy[19], 5), widths[1], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(daddy[20], 5), widths[1], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(daddy[21], 5), widths[1], oop, 0);
                    oop -= tam * 1f;
                    planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(daddy[22], 5), widths[1], oop, 0);
        
                    planilla.EndText();
                    if (this.Vercionestudiantyl)
                    {
                        this.datasalidasyactivado = true;
                        planilla.SetFontAndSize(cor, 17);
                        planilla.BeginText();
                        planilla.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", Ancho - 420, Largo - 52, 90);
                        planilla.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", Ancho - 220, Largo - 52, 90);
                        planilla.EndText();
                    }
                    if (this.datasalidasyactivado == false)
                    {
                        planilla.SetFontAndSize(bf, 170);
                        planilla.BeginText();
                        planilla.EndText();


                    }
                } //fin pag 2
                if (id[3] == true)
                {
                    // This read uses the field aut, not the local one. A null record skips the
                    // whole page 3 block, including its continuation pages.
                    arr1 = this.aut.BinRecordLectorI(clien + "c1" + dt.Caudal3, Servidor);
                    
                    if (arr1 != null)
                    {

                        // These starting values are overwritten before use, except tam = 27, which
                        // is the row step of this table.
                        posVertsdsd = 792;
                        oop = 612;
                        tam = 27f;
                        medi = 0f;

                        // The page size switches to that of template page 3 before NewPage; the
                        // later blocks switch back.
                        document.SetPageSize(ps2c);
                        int nextpag = 3;
                        document.NewPage();
                        PdfImportedPage page = writer.GetImportedPage(reader, nextpag);
                        planilla.AddTemplate(page, 0, 0);

                        planilla.SetFontAndSize(bf, 8.5f);
                        planilla.BeginText();

                        // The name goes at 495, and the nine boxes of datas[5] start at 626.5,
                        // spaced 16.5, ending at 758.5.
                        oop = 495;
                        posVertsdsd = 50;
                        planilla.ShowTextAligned(0, datas[2] + " " + datas[4] + " " + datas[3], posVertsdsd, oop, 0);
                        medi = 16.5f;
                        posHori = 626.5f;
                        posver = oop;
                        Codigo = 5;
                        datas[Codigo] = datas[Codigo].Replace(@"\", "");
                        datas[Codigo] = datas[Codigo].Replace(@"/", "");
                        datas[Codigo] = datas[Codigo].Replace(@"-", "");
                        datas[Codigo] = datas[Codigo].Replace(@".", "");
                        datas[Codigo] = datas[Codigo].Replace(@",", "");
                        planilla.SetFontAndSize(bf, 10);
                        if (datas[Codigo].Length > 8)
                        {
                            planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 9, 1), posHori, posver, 0);
                        }
                        posHori += medi;
                        if (datas[Codigo].Length > 7)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 8, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 6)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 7, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 5)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 6, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 4)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 5, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 3)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 4, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 2)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 3, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 1)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 2, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 0)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 1, 1), posHori, posver, 0); }
                        planilla.SetFontAndSize(bf, 8);
                        posVertsdsd = 20;
                        // Table rows start at 400 and step down by 27.
                        oop = 400;
                        // Ten columns from 20: 90, 160 (the third field drawn at 160 + 52 = 212),
                        // 237, 357, 437, 517, 597, 677 and 757, for arr1[d + 1] to arr1[d + 10].
                        widths[0] = 70;
                        widths[1] = 70;
                        widths[2] = 77;
                        widths[3] = 120;
                        widths[4] = 80;
                        widths[5] = 80;
                        widths[6] = 80;
                        widths[7] = 80;
                        widths[8] = 80;
                           
                        float tot1 = posVertsdsd;
                        int contDatos = 0;
                        long tot3 = 0;
                        int contanb = 0;
                        // The pre-pass counts every marker in arr1 into contanb and, from the 12th
                        // marker on, adds arr1[yty + 7] through tranformacadealong into tot3.
                        for (int yty = 0; yty < arr1.Length; yty++)
                        {
                            if (arr1[yty] == dt.DSP)
                            {
                                contanb++;
                                if (contanb > 11)
                                {
                                    tot3 += aut.tranformacadealong(arr1[yty + 7]);
                                }
                            }
                        }
                        bool oioii = false;
                       
                        // oioii turns true with 12 or more markers; it decides whether
                        // continuation pages follow the first one.
                        if (contanb > 11)
                            oioii = true;
                        
                        // contanb3 starts at the marker total and drops by one for every record
                        // drawn; the continuation loop stops when it reaches zero.
                        int contanb3 = contanb;

                        contanb = 0;
                        for (int d = 0; d < arr1.Length; d++)
                        {
                            // The first page takes the first 11 records. The contanb < 11 test
                            // stops drawing once 11 markers are counted, and contDatos ends on the
                            // index of the 11th marker.
                            if (contanb < 11)
                                if (arr1[d] == dt.DSP)
                                {
                                    contanb++;
                                    contDatos = d;
                                    contanb3--;
                                    posVertsdsd = tot1;
                                    planilla.ShowTextAligned(0, arr1[d + 1], posVertsdsd, oop, 0);
                                    posVertsdsd += widths[0];
                                    planilla.ShowTextAligned(0, arr1[d + 2], posVertsdsd, oop, 0);
                                    posVertsdsd += widths[1];
                                    planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(arr1[d + 3], 5), posVertsdsd + 52, oop, 0);
                                    posVertsdsd += widths[2];
                                    planilla.ShowTextAligned(0, aut.FormatNumeroComayCent(arr1[d + 4], 5), posVertsdsd, oop, 0);
                                    posVertsdsd += widths[3];
                                    planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(arr1[d + 5], 5), posVertsdsd, oop, 0);
                                    posVertsdsd += widths[4];
                                    planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(arr1[d + 6], 5), posVertsdsd, oop, 0);
                                    posVertsdsd += widths[5];
                                    planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(arr1[d + 7], 5), posVertsdsd, oop, 0);
                                    posVertsdsd += widths[6];
                                    planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(arr1[d + 8], 5), posVertsdsd, oop, 0);
                                    posVertsdsd += widths[7];
                                    planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(arr1[d + 9], 5), posVertsdsd, oop, 0);
                                    posVertsdsd += widths[8];
                                    planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(arr1[d + 10], 5), posVertsdsd, oop, 0);
                                    posVertsdsd = tot1;
                                    oop -= tam;
                                }
                        }
                        // The three bottom lines come from datas3[11] to datas3[27], not from the
                        // rows drawn. The first two lines, at 100 and 73, hold six values at 217,
                        // 277, 357, 437, 517 and 597; the third, at 46, holds five values and
                        // leaves the 277 position empty.
                        posVertsdsd = 217;
                        oop = 100;
                       
                        planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(datas3[11], 5),  posVertsdsd, oop, 0);
                        posVertsdsd += 60;
                        planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(datas3[12], 5),  posVertsdsd, oop, 0);
                        posVertsdsd += 80;
                        planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(datas3[13], 5),  posVertsdsd, oop, 0);
                        posVertsdsd += 80;
                        planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(datas3[14], 5),  posVertsdsd, oop, 0);
                        posVertsdsd += 80;
                        planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(datas3[15], 5),  posVertsdsd, oop, 0);
                        posVertsdsd += 80;
                        planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(datas3[16], 5),  posVertsdsd, oop, 0);
                        oop -= tam;
                        posVertsdsd = 217;
                        planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(datas3[17], 5), posVertsdsd, oop, 0);
                        posVertsdsd += 60;
                        planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(datas3[18], 5),  posVertsdsd, oop, 0);
                        posVertsdsd += 80;
                        planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(datas3[19], 5),  posVertsdsd, oop, 0);
                        posVertsdsd += 80;
                        planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(datas3[20], 5),posVertsdsd, oop, 0);
                        posVertsdsd += 80;
                        planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(datas3[21], 5),  posVertsdsd, oop, 0);
                        posVertsdsd += 80;
                        planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(datas3[22], 5), posVertsdsd, oop, 0);
                        oop -= tam;
                        posVertsdsd = 217;
                        planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(datas3[23], 5), posVertsdsd, oop, 0);
                        posVertsdsd += 60;
                        posVertsdsd += 80;
                        planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(datas3[24], 5), posVertsdsd, oop, 0);
                        posVertsdsd += 80;
                        planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(datas3[25], 5), posVertsdsd, oop, 0);
                        posVertsdsd += 80;
                        planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(datas3[26], 5), posVertsdsd, oop, 0);
                        posVertsdsd += 80;
                        planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(datas3[27], 5), posVertsdsd, oop, 0);
                        planilla.EndText();
                        if (this.Vercionestudiantyl)
                        {
                            this.datasalidasyactivado = true;
                            planilla.SetFontAndSize(cor, 17);
                            planilla.BeginText();
                            planilla.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", Ancho - 420, Largo - 52, 90);
                            planilla.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", Ancho - 220, Largo - 52, 90);
                            planilla.EndText();
                        }
                        if (this.datasalidasyactivado == false)
                        {
                            planilla.SetFontAndSize(bf, 170);
                            planilla.BeginText();
                            planilla.EndText();
                        }


                        // Continuation pages use template page 4 and draw up to 13 records each,
                        // starting after contDatos. Unlike the first page, their bottom line sums
                        // the rows drawn on that page.
                        if (oioii == true)
                        {
                            // Moves the scan one past the 11th marker so that record is not drawn
                            // twice.
                            contDatos++;
                            bool wwsw = true;
                            do
                            {
                                posVertsdsd = 792;
                                oop = 612;
                                tam = 27f;
                                medi = 0f;
                                document.SetPageSize(ps2c);

                                document.NewPage();
                                PdfImportedPage page_2 = writer.GetImportedPage(reader, nextpag + 1);
                                planilla.AddTemplate(page_2, 0, 0);

                                planilla.SetFontAndSize(bf, 8.5f);
                                planilla.BeginText();

                                oop = 495;
                                posVertsdsd = 50;
                                planilla.ShowTextAligned(0, datas[2] + " " + datas[4] + " " + datas[3], posVertsdsd, oop, 0);
                                medi = 16.5f;
                                posHori = 626.5f;
                                posver = oop;
                                Codigo = 5;
                                datas[Codigo] = datas[Codigo].Replace(@"\", "");
                                datas[Codigo] = datas[Codigo].Replace(@"/", "");
                                datas[Codigo] = datas[Codigo].Replace(@"-", "");
                                datas[Codigo] = datas[Codigo].Replace(@".", "");
                                datas[Codigo] = datas[Codigo].Replace(@",", "");
                                planilla.SetFontAndSize(bf, 10);
                                if (datas[Codigo].Length > 8)
                                {
                                    planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 9, 1), posHori, posver, 0);
                                }
                                posHori += medi;
                                if (datas[Codigo].Length > 7)
                                { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 8, 1), posHori, posver, 0); }
                                posHori += medi;
                                if (datas[Codigo].Length > 6)
                                { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 7, 1), posHori, posver, 0); }
                                posHori += medi;
                                if (datas[Codigo].Length > 5)
                                { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 6, 1), posHori, posver, 0); }
                                posHori += medi;
                                if (datas[Codigo].Length > 4)
                                { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 5, 1), posHori, posver, 0); }
                                posHori += medi;
                                if (datas[Codigo].Length > 3)
                                { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 4, 1), posHori, posver, 0); }
                                posHori += medi;
                                if (datas[Codigo].Length > 2)
                                { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 3, 1), posHori, posver, 0); }
                                posHori += medi;
                                if (datas[Codigo].Length > 1)
                                { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 2, 1), posHori, posver, 0); }
                                posHori += medi;
                                if (datas[Codigo].Length > 0)
                                { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 1, 1), posHori, posver, 0); }
                                planilla.SetFontAndSize(bf, 8);
                                posVertsdsd = 20;
                                oop = 400;
                                widths[0] = 70;
                                widths[1] = 70;
                                widths[2] = 77;
                                widths[3] = 120;
                                widths[4] = 80;
                                widths[5] = 80;
                                widths[6] = 80;
                                widths[7] = 80;
                                widths[8] = 80;

                                tot1 = posVertsdsd;
                                contanb = 0;

                                // rty and rtu are page sums that restart with every continuation
                                // page.
                                long[] rty = new long[10];
                                double rtu = 0;

                                // contanb counts the markers seen on this page: markers 1 to 13
                                // are drawn, and the 14th only stops the loop, leaving contDatos
                                // on the 13th. With 30 records: 11 on the first page, then 13,
                                // then the remaining 6, when contanb3 reaches 0.
                                for (int e = contDatos; e < arr1.Length; e++)
                                {
                                    if (arr1[e] == dt.DSP)
                                    {
                                        contanb++;
                                        if (contanb < 14)
                                        {
                                            contanb3--;
                                            contDatos = e;
                                            planilla.ShowTextAligned(0, arr1[e + 1], posVertsdsd, oop, 0);
                                            posVertsdsd += widths[0];
                                            planilla.ShowTextAligned(0, arr1[e + 2], posVertsdsd, oop, 0);
                                            posVertsdsd += widths[1];

                                            planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(arr1[e + 3], 5), posVertsdsd + 52, oop, 0);
                                            // Columns 3, 5, 6, 7 and 8 are summed as integers
                                            // through tranformacadealong into rty[1] and rty[3] to
                                            // rty[6]; column 4 is summed as a double into rtu.
                                            // Columns 9 and 10 are drawn but not summed.
                                            rty[1] += aut.tranformacadealong(arr1[e + 3]);
                                            posVertsdsd += widths[2];
                                            planilla.ShowTextAligned(0, aut.FormatNumeroComayCent(arr1[e + 4], 5), posVertsdsd, oop, 0);
                                            rtu += aut.tranformacadeadouble(arr1[e + 4]);
                                            posVertsdsd += widths[3];
                                            planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(arr1[e + 5], 5), posVertsdsd, oop, 0);
                                            rty[3] += aut.tranformacadealong(arr1[e + 5]);
                                            posVertsdsd += widths[4];
                                            planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(arr1[e + 6], 5), posVertsdsd, oop, 0);
                                            rty[4] += aut.tranformacadealong(arr1[e + 6]);
                                            posVertsdsd += widths[5];
                                            planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(arr1[e + 7], 5), posVertsdsd, oop, 0);
                                            rty[5] += aut.tranformacadealong(arr1[e + 7]);
                                            posVertsdsd += widths[6];
                                            planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(arr1[e + 8], 5), posVertsdsd, oop, 0);
                                            rty[6] += aut.tranformacadealong(arr1[e + 8]);
                                            posVertsdsd += widths[7];
                                            planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(arr1[e + 9], 5), posVertsdsd, oop, 0);
                                            posVertsdsd += widths[8];
                                            planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(arr1[e + 10], 5), posVertsdsd, oop, 0);
                                            posVertsdsd = tot1;
                                            oop -= tam;

                                        }
                                        if (contanb == 14)
                                            break;
                                    }
                                }


                                // The continuation totals go at height 50, at the same six
                                // positions as the first page's totals. rtu is formatted with 2
                                // where the others pass 5.
                                posVertsdsd = 217;
                                oop = 50;

                                planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(rty [1].ToString(), 5), posVertsdsd, oop, 0);
                                posVertsdsd += 60;
                                planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(rtu.ToString(), 2), posVertsdsd, oop, 0);
                                posVertsdsd += 80;
                                planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(rty[3].ToString(), 5), posVertsdsd, oop, 0);
                                posVertsdsd += 80;
                                planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(rty[4].ToString(), 5), posVertsdsd, oop, 0);
                                posVertsdsd += 80;
                                planilla.ShowTextAligned(2, aut.FormatNumeroComayCent (rty[5].ToString (),5), posVertsdsd, oop, 0);
                                posVertsdsd += 80;
                                planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(rty[6].ToString(), 5), posVertsdsd, oop, 0);

                                // After the increment, the next page's scan starts right after the
                                // 13th record drawn, which is where it meets the 14th marker.
                                contDatos++;
                                planilla.EndText();
                                if (contanb3 <= 0)
                                    wwsw = false;
                                   
                            } while (wwsw);

                        }

                    }
                }
                // The five-per-row schedule from datas4 on template page 5, at most 34 rows a
                // page, as in the page 3 schedule of caudalrelicLarga.
                if (id[4] == true)
                {
                    int d = 0;
                    int d2 = 0;
                    bool wwsw = false;
                    int cantidad = 5;
                    do
                    {
                        wwsw = false;
                        posVertsdsd = Ancho;
                        oop = Largo;
                        tam = 12.1f;
                        medi = 18.2f;
                        // Setting psize again matters after the page 3 block, which left the size
                        // at ps2c.
                        document.SetPageSize(psize);
                        document.NewPage();
                        PdfImportedPage page = writer.GetImportedPage(reader, 5);
                        planilla.AddTemplate(page, 0, 0);
                        planilla.SetFontAndSize(bf, 8.5f);
                        planilla.BeginText();
                        
                        oop -= tam * 11.5f;
                        
                        posVertsdsd = 50;
                        planilla.ShowTextAligned(0, datas[2] + " " + datas[4] + " " + datas[3], posVertsdsd, oop, 0);
                        medi += 0.4f;
                        posHori = 425f;
                        posver = oop;
                        Codigo = 5;
                        datas[Codigo] = datas[Codigo].Replace(@"\", "");
                        datas[Codigo] = datas[Codigo].Replace(@"/", "");
                        datas[Codigo] = datas[Codigo].Replace(@"-", "");
                        datas[Codigo] = datas[Codigo].Replace(@".", "");
                        datas[Codigo] = datas[Codigo].Replace(@",", "");
                        planilla.SetFontAndSize(bf, 10);
                        if (datas[Codigo].Length > 8)
                        {
                            planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 9, 1), posHori, posver, 0);
                        }
                        posHori += medi;
                        if (datas[Codigo].Length > 7)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 8, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 6)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 7, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 5)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 6, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 4)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 5, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 3)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 4, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 2)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 3, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 1)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 2, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 0)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 1, 1), posHori, posver, 0); }
                        planilla.SetFontAndSize(bf, 8);
                        oop -= tam * 3f;
                        oop -= 67;
                        // The columns fall at 28, 65, 410, 516 and 591; the page totals sit at 515
                        // and 590.
                        widths[0] = 37;
                        widths[1] = 345;
                        widths[2] = 106;
                        widths[3] = 75;
                        widths[4] = 80;
                        widths[5] = 80;
                        double tota3 = 0;
                        double tota7 = 0;
                        tota3.ToString("###,###,###,###.##");
                        d = 0;
                        Va = 28;
                        int mier3 = d2 * cantidad;
                        while (mier3 < datas4.Length)
                        {
                            d++;
                            if (datas4.Length >= mier3 + 5)
                            {
                                posVertsdsd = Va;
                                if (datas4[mier3] != null)
                                { planilla.ShowTextAligned(0, datas4[mier3], posVertsdsd, oop, 0); }
                                posVertsdsd += widths[0];
                                if (datas4[mier3 + 1] != null)
                                { planilla.ShowTextAligned(0, datas4[mier3 + 1], posVertsdsd, oop, 0); }
                                posVertsdsd += widths[1];
                                if (datas4[mier3 + 2] != null)
                                { planilla.ShowTextAligned(0, datas4[mier3 + 2], posVertsdsd, oop, 0); }
                                posVertsdsd += widths[2];
                                if (datas4[mier3 + 3] != null)
                                {
                                    planilla.ShowTextAligned(2, datas4[mier3 + 3], posVertsdsd, oop, 0);
                                    tota3 += aut.tranformacadeadouble(datas4[mier3 + 3]);
                                }
                                posVertsdsd += widths[3];
                                if (datas4[mier3 + 4] != null)
                                {
                                    planilla.ShowTextAligned(2, datas4[mier3 + 4], posVertsdsd, oop, 0);
                                    tota7 += aut.tranformacadeadouble(datas4[mier3 + 4]);
                                }
                                d2++;
                                if (d > 33)
                                {
                                    break;
                                }
                                oop -= tam * 1.2f;
                            }
                            mier3 += cantidad;
                        }
                        oop = 40;
                        planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(tota3.ToString(), 5), 590 - widths[3], oop, 0);
                        planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(tota7.ToString(), 5), 590, oop, 0);
                        // Another page is needed while d2, the rows drawn so far, is below the
                        // number of complete groups of five in datas4.
                        if (d2 < datas4.Length / cantidad)
                        { wwsw = true; }
                        planilla.EndText();
                        if (this.Vercionestudiantyl)
                        {
                            this.datasalidasyactivado = true;
                            planilla.SetFontAndSize(cor, 17);
                            planilla.BeginText();
                            planilla.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", Ancho - 420, Largo - 52, 90);
                            planilla.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", Ancho - 220, Largo - 52, 90);
                            planilla.EndText();
                        }
                        if (this.datasalidasyactivado == false)
                        {
                            planilla.SetFontAndSize(bf, 170);
                            planilla.BeginText();
                            planilla.EndText();
                        }
                    } while (wwsw);
                }
                // Runs only when datas5 is present; records are dt.DSP markers followed by seven
                // fields. The first pass adds fields 6 and 7 of every record into totalconm and
                // totalconm1, so the first page can show the grand totals next to its own.
                if (id[6] == true && datas5 != null)
                {
                    int mas_pag = 1;
                    bool signalsaller = true;
                    double totalconm = 0;
                    double totalconm1 = 0;
                    int d = 0;
                    int counttotalLugar = 0;
                    int d2 = 0;
                    int contdteee = 0;
                    bool wwsw = false;
                    int cantidad = 30;
                    int conpag = 1;
                    int ths = 0;
                    for (int kk = 0; kk < datas5.Length; kk++)
                    {
                        if (datas5[kk] == dt.DSP)
                        {
                            counttotalLugar++;
                            totalconm += aut.tranformacadeadouble(datas5[kk + 6]);
                            totalconm1 += aut.tranformacadeadouble(datas5[kk + 7]);
                            ths++;
                            if (ths > cantidad)
                            {
                                ths = 0;
                                conpag++;
                            }
                        }
                    }
                    do
                    {
                        wwsw = false;
                        posVertsdsd = Ancho;
                        oop = Largo;
                        tam = 12.1f;
                        medi = 18.2f;
                        document.SetPageSize(psize);
                        document.NewPage();
                        // The first page of this schedule uses template page 5 and every later
                        // page uses template page 6.
                        int cuetaNmrs = 5;
                        if (signalsaller == false)
                            cuetaNmrs = 6;
                        PdfImportedPage page = writer.GetImportedPage(reader, cuetaNmrs);
                        planilla.AddTemplate(page, 0, 0);
                        planilla.SetFontAndSize(bf, 8.5f);
                        planilla.BeginText();
                        // Page number and page count go at 350, 702, joined by twelve tabs.
                        planilla.ShowTextAligned(0, mas_pag.ToString() + "\t\t\t\t\t\t\t\t\t\t\t\t" + conpag.ToString(), 350, 702, 0);
                        mas_pag++;
                        oop = 652;
                        posVertsdsd = 50;
                        planilla.ShowTextAligned(0, datas[2] + " " + datas[4] + " " + datas[3], posVertsdsd, oop, 0);
                        medi += 0.4f;
                        posHori = 425f;
                        posver = oop;
                        Codigo = 5;
                        datas[Codigo] = datas[Codigo].Replace(@"\", "");
                        datas[Codigo] = datas[Codigo].Replace(@"/", "");
                        datas[Codigo] = datas[Codigo].Replace(@"-", "");
                        datas[Codigo] = datas[Codigo].Replace(@".", "");
                        datas[Codigo] = datas[Codigo].Replace(@",", "");
                        planilla.SetFontAndSize(bf, 10);
                        if (datas[Codigo].Length > 8)
                        {
                            planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 9, 1), posHori, posver, 0);
                        }
                        posHori += medi;
                        if (datas[Codigo].Length > 7)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 8, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 6)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 7, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 5)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 6, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 4)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 5, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 3)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 4, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 2)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 3, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 1)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 2, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 0)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 1, 1), posHori, posver, 0); }
                        planilla.SetFontAndSize(bf, 8);
                        oop -= tam * 3f;
                        oop -= 67;
                        // The columns fall at 28, 65, 273, 376, 421, 520 and 590. On later pages
                        // widths[4] becomes 98, moving the last two to 519 and 589.
                        widths[0] = 37;
                        widths[1] = 208;
                        widths[2] = 103;
                        widths[3] = 45;
                        widths[4] = 99;
                        widths[5] = 70;
                        double tota3 = 0;
                        double tota7 = 0;
                        if (signalsaller == false)
                            widths[4] = 98 ;
                        
                        d2 = 0;
                        Va = 28;
                        // The scan starts at d, which after a page points one past the last marker
                        // drawn.
                        for (int fs = d; fs < datas5.Length; fs++)
                        {
                            if (datas5[fs] == dt.DSP)
                            {
                                posVertsdsd = Va;
                                
                                planilla.ShowTextAligned(0, datas5[fs + 1], posVertsdsd, oop, 0);
                                posVertsdsd += widths[0];
                                
                                planilla.ShowTextAligned(0, datas5[fs + 2], posVertsdsd, oop, 0);
                                posVertsdsd += widths[1];
                                
                                // The third field is written at size 5, and the size returns to 8
                                // for the rest of the row.
                                planilla.SetFontAndSize(bf, 5);

                                planilla.ShowTextAligned(0, datas5[fs + 3], posVertsdsd, oop, 0);
                                planilla.SetFontAndSize(bf, 8);
                                posVertsdsd += widths[2];
                                
                                planilla.ShowTextAligned(2, datas5[fs + 4], posVertsdsd, oop, 0);
                                posVertsdsd += widths[3];
                                
                                planilla.ShowTextAligned(2, datas5[fs + 5], posVertsdsd, oop, 0);
                                posVertsdsd += widths[4];
                                
                                planilla.ShowTextAligned(2, datas5[fs + 6], posVertsdsd, oop, 0);
                                posVertsdsd += widths[5];

                                planilla.ShowTextAligned(2, datas5[fs + 7], posVertsdsd, oop, 0);
                                tota3 += aut.tranformacadeadouble(datas5[fs + 6]);
                                tota7 += aut.tranformacadeadouble(datas5[fs + 7]);
                                d2++;
                                contdteee++;
                                d = fs;
                                // d2 counts records on this page; once it passes 30 the page ends,
                                // so a page holds 31 records.
                                if (d2 > cantidad)
                                {
                                    break;
                                }
                                oop -= tam * 1.2f;
                            }
                        }
                        oop = 40;
                        d++;
                        // The first page shows three lines: the page sums at 70, the part of the
                        // grand totals not on this page at 53 (printed only when positive), and
                        // the grand totals at 31. With a grand total of 1000 and 700 on the page,
                        // 300 appears in between; when everything fits on one page the middle line
                        // stays blank.
                        if (signalsaller == true)
                        {
                            double tyhh = 0;
                            double yyki = 0;
                            tyhh = totalconm;
                            tyhh -= tota3;
                            yyki = totalconm1;
                            yyki -= tota7;
                            oop = 70;
                            planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(tota3.ToString(), 5), 520, oop, 0);
                            planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(tota7.ToString(), 5), 590, oop, 0);
                            oop -= 17;
                            if (tyhh > 0)
                            {
                                planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(tyhh.ToString(), 5), 520, oop, 0);
                            }
                            if (yyki > 0)
                            {
                                planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(yyki.ToString(), 5), 590, oop, 0);
                            }
                            oop -= 22;
                            planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(totalconm.ToString(), 5), 520, oop, 0);
                            planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(totalconm1.ToString(), 5), 590, oop, 0);
                        }
                        else
                        {
                            // Later pages show only their own page sums, at height 45.
                            oop = 45;
                            planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(tota3.ToString(), 5), 519, oop, 0);
                            planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(tota7.ToString(), 5), 589, oop, 0);
                        }
                        
                        if (contdteee < counttotalLugar)
                        { wwsw = true; }
                        planilla.EndText();
                        if (this.Vercionestudiantyl)
                        {
                            this.datasalidasyactivado = true;
                            planilla.SetFontAndSize(cor, 17);
                            planilla.BeginText();
                            planilla.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", Ancho - 420, Largo - 52, 90);
                            planilla.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", Ancho - 220, Largo - 52, 90);
                            planilla.EndText();
                        }
                        if (this.datasalidasyactivado == false)
                        {
                            planilla.SetFontAndSize(bf, 170);
                            planilla.BeginText();
                            planilla.EndText();


                        }
                        // From here on every page uses template page 6 and the single totals line.
                        signalsaller = false;
                    } while (wwsw);
                }

                // The five-per-row schedule from datas5 on template page 6. It runs after the
                // id[6] block and reads the same datas5 array again, this time in groups of five.
                if (id[5] == true)
                {
                    int d = 0;
                    int d2 = 0;
                    bool wwsw = false;
                    int cantidad = 5;
                    do
                    {
                        wwsw = false;
                        posVertsdsd = Ancho;
                        oop = Largo;
                        tam = 12.1f;
                        medi = 18.2f;
                        document.SetPageSize(psize);
                        document.NewPage();
                        PdfImportedPage page = writer.GetImportedPage(reader, 6);
                        planilla.AddTemplate(page, 0, 0);
                        planilla.SetFontAndSize(bf, 8.5f);
                        planilla.BeginText();
                      
                        oop -= tam * 11.5f ;
                      
                        posVertsdsd = 50;
                        planilla.ShowTextAligned(0, datas[2] + " " + datas[4] + " " + datas[3], posVertsdsd, oop, 0);
                        medi += 0.4f;
                        posHori = 425f;
                        posver = oop;
                        Codigo = 5;
                        datas[Codigo] = datas[Codigo].Replace(@"\", "");
                        datas[Codigo] = datas[Codigo].Replace(@"/", "");
                        datas[Codigo] = datas[Codigo].Replace(@"-", "");
                        datas[Codigo] = datas[Codigo].Replace(@".", "");
                        datas[Codigo] = datas[Codigo].Replace(@",", "");
                        planilla.SetFontAndSize(bf, 10);
                        if (datas[Codigo].Length > 8)
                        {
                            planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 9, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 7)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 8, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 6)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 7, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 5)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 6, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 4)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 5, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 3)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 4, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 2)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 3, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 1)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 2, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 0)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 1, 1), posHori, posver, 0); }
                        planilla.SetFontAndSize(bf, 8);
                        oop -= tam * 3f;
                        oop -= 67;
                        // The columns fall at 28, 65, 408, 511 and 588; the totals go at 586 − 77
                        // = 509 and 587.
                        widths[0] = 37;
                        widths[1] = 343;
                        widths[2] = 103;
                        widths[3] = 77;
                        widths[4] = 80;
                        widths[5] = 80;
                        double tota3 = 0;
                        double tota7 = 0;
                        tota3.ToString("###,###,###,###.##");
                        d = 0;
                        Va = 28;
                        int mier3 = d2 * cantidad;
                        while (mier3 < datas5.Length)
                        {

                            d++;
                            if (datas5.Length >= mier3 + 5)
                            {
                                posVertsdsd = Va;
                                if (datas5[mier3] != null)
                                { 
                                    planilla.ShowTextAligned(0, datas5[mier3], posVertsdsd, oop, 0); }
                                posVertsdsd += widths[0];
                                if (datas5[mier3 + 1] != null)
                                { planilla.ShowTextAligned(0, datas5[mier3 + 1], posVertsdsd, oop, 0); }
                                posVertsdsd += widths[1];
                                if (datas5[mier3 + 2] != null)
                                { planilla.ShowTextAligned(0, datas5[mier3 + 2], posVertsdsd, oop, 0); }
                                posVertsdsd += widths[2];
                                if (datas5[mier3 + 3] != null)
                                {
                                    planilla.ShowTextAligned(2, datas5[mier3 + 3], posVertsdsd, oop, 0);
                                    tota3 += aut.tranformacadeadouble(datas5[mier3 + 3]);
                                }
                                posVertsdsd += widths[3];
                                if (datas5[mier3 + 4] != null)
                                {
                                    planilla.ShowTextAligned(2, datas5[mier3 + 4], posVertsdsd, oop, 0);
                                    tota7 += aut.tranformacadeadouble(datas5[mier3 + 4]);
                                }
                                d2++;
                                // A page ends after its 33rd row (d = 33). With 40 rows, page one
                                // draws rows 0 to 32 and page two rows 33 to 39.
                                if (d > 32)
                                {
                                    break;
                                }
                                oop -= tam * 1.2f;
                            }
                            mier3 += cantidad;
                        }
                        oop = 40;
                        planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(tota3.ToString(), 5), 586 - widths[3], oop, 0);
                        planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(tota7.ToString(), 5), 587, oop, 0);
                        if (d2 < datas5.Length / cantidad)
                        { wwsw = true; }
                        planilla.EndText();
                        if (this.Vercionestudiantyl)
                        {
                            this.datasalidasyactivado = true;
                            planilla.SetFontAndSize(cor, 17);
                            planilla.BeginText();
                            planilla.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", Ancho - 420, Largo - 52, 90);
                            planilla.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", Ancho - 220, Largo - 52, 90);
                            planilla.EndText();
                        }
                        if (this.datasalidasyactivado == false)
                        {
                            planilla.SetFontAndSize(bf, 170);
                            planilla.BeginText();
                            planilla.EndText();
                        }
                    } while (wwsw);
                }


                #region datasaaa
                // The Datacc records on template page 7, with page numbering, 31 records a page
                // and BORRADOR while datasalidasyactivado is false.
                if (id[7] == true)
                {
                    int mas_pag = 1;
                    int d = 0;
                    int counttotalLugar = 0;
                    int d2 = 0;
                    int contdteee = 0;
                    bool wwsw = false;
                    int cantidad = 30;
                    int conpag = 1;
                    int ths = 0;
                    // counttotalLugar receives the number of markers in Datacc, and conpag the
                    // page count printed in the header.
                    for (int kk = 0; kk < Datacc.Length; kk++)
                    {
                        if (Datacc[kk] == dt.DSP)
                        {
                            counttotalLugar++;
                            ths++;
                            if (ths > cantidad)
                            {
                                ths = 0;
                                conpag++;
                            }
                        }
                    }
                    do
                    {
                        wwsw = false;
                        posVertsdsd = Ancho;
                        oop = Largo;
                        tam = 12.1f;
                        medi = 18.2f;
                        document.SetPageSize(psize);
                        document.NewPage();
                        int cuetaNmrs = 7;
                        PdfImportedPage page = writer.GetImportedPage(reader, cuetaNmrs);
                        planilla.AddTemplate(page, 0, 0);
                        planilla.SetFontAndSize(bf, 8.5f);
                        planilla.BeginText();
                        // The page line goes 12 units higher than in the other numbered schedules,
                        // at 357, 702.
                        planilla.ShowTextAligned(0, mas_pag.ToString() + "\t\t\t\t\t\t\t\t\t\t\t\t" + conpag.ToString(), 357, 690 + 12, 0);
                        mas_pag++;
                        oop = 652;
                        posVertsdsd = 50;
                        planilla.ShowTextAligned(0, datas[2] + " " + datas[4] + " " + datas[3], posVertsdsd, oop, 0);
                        medi += 0.4f;
                        posHori = 425f;
                        posver = oop;
                        Codigo = 5;
                        datas[Codigo] = datas[Codigo].Replace(@"\", "");
                        datas[Codigo] = datas[Codigo].Replace(@"/", "");
                        datas[Codigo] = datas[Codigo].Replace(@"-", "");
                        datas[Codigo] = datas[Codigo].Replace(@".", "");
                        datas[Codigo] = datas[Codigo].Replace(@",", "");
                        planilla.SetFontAndSize(bf, 10);
                        if (datas[Codigo].Length > 8)
                        {
                            planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 9, 1), posHori, posver, 0);
                        }
                        posHori += medi;
                        if (datas[Codigo].Length > 7)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 8, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 6)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 7, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 5)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 6, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 4)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 5, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 3)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 4, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 2)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 3, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 1)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 2, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 0)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 1, 1), posHori, posver, 0); }
                        planilla.SetFontAndSize(bf, 8);
                        oop -= tam * 3f;
                        oop -= 67;
                        // The six fields fall at 25, 62, 370, 440, 518 and 590; the fifth and
                        // sixth are summed.
                        widths[0] = 37;
                        widths[1] = 308;
                        widths[2] = 70;
                        widths[3] = 78;
                        widths[4] = 72;
                        double tota3 = 0;
                        double tota7 = 0;

                        
                        d2 = 0;
                       Va = 25;
                        // The scan starts at d, which after a page points one past the last marker
                        // drawn.
                        for (int fs = d; fs < Datacc.Length; fs++)
                        {
                            if (Datacc[fs] == dt.DSP  )
                            {
                                posVertsdsd = Va;

                                    planilla.ShowTextAligned(0, Datacc[fs + 1], posVertsdsd, oop, 0);
                                
                                posVertsdsd += widths[0];

                                    planilla.ShowTextAligned(0, Datacc[fs + 2], posVertsdsd, oop, 0);
                                
                                posVertsdsd += widths[1];

                                    planilla.ShowTextAligned(0, Datacc[fs + 3], posVertsdsd, oop, 0);
                                
                                posVertsdsd += widths[2];

                                    planilla.ShowTextAligned(2, Datacc[fs + 4], posVertsdsd, oop, 0);
                                
                                posVertsdsd += widths[3];

                                    planilla.ShowTextAligned(2, Datacc[fs + 5], posVertsdsd, oop, 0);
                                
                                posVertsdsd += widths[4];

                                    planilla.ShowTextAligned(2, Datacc[fs + 6], posVertsdsd, oop, 0);
                              
                                tota3 += aut.tranformacadeadouble(Datacc[fs+5]);
                                tota7 += aut.tranformacadeadouble(Datacc[fs + 6]);
                                d2++;
                                contdteee++;
                                d = fs;

                                // At most 31 records a page; d keeps the index of the last marker
                                // drawn.
                                if (d2 > cantidad)
                                {
                                    break;
                                }
                                oop -= tam * 1.2f;
                            }
                        }
                        oop = 40;
                        d++;
                        
                        // The totals go at height 35, at 519 and 590.
                        oop = 35;
                        planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(tota3.ToString(), 5), 519  , oop, 0);
                        planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(tota7.ToString(), 5), 590, oop, 0);
                        if (contdteee < counttotalLugar)
                        { wwsw = true; }
                        planilla.EndText();
                        if (this.Vercionestudiantyl)
                        {
                            this.datasalidasyactivado = true;
                            planilla.SetFontAndSize(cor, 17);
                            planilla.BeginText();
                            planilla.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", Ancho - 420, Largo - 52, 90);
                            planilla.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", Ancho - 220, Largo - 52, 90);
                            planilla.EndText();
                        }
                        if (this.datasalidasyactivado == false)
                        {
                            planilla.BeginText();
                            planilla.SetFontAndSize(bf, 15);
                            planilla.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, Largo - 652, 0);
                            planilla.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, Largo - 400, 0);
                            planilla.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, Largo - 200, 0);
                            planilla.EndText();
                        }
                    } while (wwsw);
                }
                // The DataD records on template page 8: five fields per record, page numbering, 31
                // records a page and BORRADOR while the flag is false.
                if (id[8] == true)
                {
                    int mas_pag = 1;
                    int d = 0;
                    int counttotalLugar = 0;
                    int d2 = 0;
                    int contdteee = 0;

                    bool wwsw = false;
                    int cantidad = 30;
                    int conpag = 1;
                    int ths = 0;
                    for (int kk = 0; kk < DataD.Length; kk++)
                    {
                        if (DataD[kk] == dt.DSP)
                        {
                            counttotalLugar++;
                            ths++;
                            if (ths > cantidad)
                            {
                                ths = 0;
                                conpag++;
                            }
                        }
                    }
                    do
                    {
                        wwsw = false;
                        posVertsdsd = Ancho;
                        oop = Largo;
                        tam = 12.1f;
                        medi = 18.2f;
                        document.SetPageSize(psize);
                        document.NewPage();
                        int cuetaNmrs = 8;
                        PdfImportedPage page = writer.GetImportedPage(reader, cuetaNmrs);
                        planilla.AddTemplate(page, 0, 0);
                        planilla.SetFontAndSize(bf, 8.5f);
                        planilla.BeginText();
                        planilla.ShowTextAligned(0, mas_pag.ToString() + "\t\t\t\t\t\t\t\t\t\t\t\t" + conpag.ToString(), 357, 690, 0);
                        mas_pag++;
                        oop = 652;
                        posVertsdsd = 50;
                        planilla.ShowTextAligned(0, datas[2] + " " + datas[4] + " " + datas[3], posVertsdsd, oop, 0);
                        medi += 0.4f;
                        posHori = 425f;
                        posver = oop;
                        Codigo = 5;
                        datas[Codigo] = datas[Codigo].Replace(@"\", "");
                        datas[Codigo] = datas[Codigo].Replace(@"/", "");
                        datas[Codigo] = datas[Codigo].Replace(@"-", "");
                        datas[Codigo] = datas[Codigo].Replace(@".", "");
                        datas[Codigo] = datas[Codigo].Replace(@",", "");
                        planilla.SetFontAndSize(bf, 10);
                        if (datas[Codigo].Length > 8)
                        {
                            planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 9, 1), posHori, posver, 0);
                        }
                        posHori += medi;
                        if (datas[Codigo].Length > 7)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 8, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 6)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 7, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 5)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 6, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 4)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 5, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 3)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 4, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 2)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 3, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 1)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 2, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 0)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 1, 1), posHori, posver, 0); }
                        planilla.SetFontAndSize(bf, 8);
                        oop -= tam * 3f;
                        oop -= 67;
                        // The columns fall at 25, 62, 410, 511.3 and 588.3; the fourth and fifth
                        // fields are summed and their totals go at 511.5 and 589, at height 45.
                        widths[0] = 37;
                        widths[1] = 348;
                        widths[2] = 101.3f;
                        widths[3] = 77;
                        double tota3 = 0;
                        double tota7 = 0;
                        
                        d2 = 0;
                        Va = 25;
                        // Each page continues from d, one past the last marker of the previous
                        // page.
                        for (int fs = d; fs < DataD.Length; fs++)
                        {
                            if (DataD[fs] == dt.DSP)
                            {
                                posVertsdsd = Va;

                                planilla.ShowTextAligned(0, DataD[fs + 1], posVertsdsd, oop, 0);

                                posVertsdsd += widths[0];

                                planilla.ShowTextAligned(0, DataD[fs + 2], posVertsdsd, oop, 0);

                                posVertsdsd += widths[1];

                                planilla.ShowTextAligned(0, DataD[fs + 3], posVertsdsd, oop, 0);

                                posVertsdsd += widths[2];

                                planilla.ShowTextAligned(2, DataD[fs + 4], posVertsdsd, oop, 0);

                                posVertsdsd += widths[3];

                                planilla.ShowTextAligned(2, DataD[fs + 5], posVertsdsd, oop, 0);

                                posVertsdsd += widths[4];

                                tota3 += aut.tranformacadeadouble(DataD[fs + 4]);
                                tota7 += aut.tranformacadeadouble(DataD[fs + 5]);
                                d2++;
                                contdteee++;
                                d = fs;

                                if (d2 > cantidad)
                                {
                                    break;
                                }
                                oop -= tam * 1.2f;
                            }
                        }
                        oop = 40;
                        d++;

                        oop = 45;
                        planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(tota3.ToString(), 5), 511.5f, oop, 0);
                        planilla.ShowTextAligned(2, aut.FormatNumeroComayCent(tota7.ToString(), 5), 589, oop, 0);
                        // Another page follows while fewer DataD records have been drawn than the
                        // first pass counted.
                        if (contdteee < counttotalLugar)
                        { wwsw = true; }
                        planilla.EndText();
                        if (this.Vercionestudiantyl)
                        {
                            this.datasalidasyactivado = true;
                            planilla.SetFontAndSize(cor, 17);
                            planilla.BeginText();
                            planilla.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", Ancho - 420, Largo - 52, 90);
                            planilla.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", Ancho - 220, Largo - 52, 90);
                            planilla.EndText();
                        }
                        if (this.datasalidasyactivado == false)
                        {
                            planilla.BeginText();
                            planilla.SetFontAndSize(bf, 15);
                            planilla.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, Largo - 652, 0);
                            planilla.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, Largo - 400, 0);
                            planilla.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, Largo - 200, 0);
                            planilla.EndText();
                        }
                    } while (wwsw);
                }

                // The DataE records on template page 9: four fields per record, no totals line, 31
                // records a page.
                if (id[9] == true)
                {
                    int mas_pag = 1;
                    int d = 0;
                    int counttotalLugar = 0;
                    int d2 = 0;
                    int contdteee = 0;
                    bool wwsw = false;
                    int cantidad = 30;
                    int conpag = 1;
                    int ths = 0;
                    for (int kk = 0; kk < DataE.Length; kk++)
                    {
                        if (DataE[kk] == dt.DSP)
                        {
                            counttotalLugar++;
                            ths++;
                            if (ths > cantidad)
                            {
                                ths = 0;
                                conpag++;
                            }
                        }
                    }
                    do
                    {
                        wwsw = false;
                        posVertsdsd = Ancho;
                        oop = Largo;
                        tam = 12.1f;
                        medi = 18.2f;
                        document.SetPageSize(psize);
                        document.NewPage();
                        int cuetaNmrs = 9;
                        PdfImportedPage page = writer.GetImportedPage(reader, cuetaNmrs);
                        planilla.AddTemplate(page, 0, 0);
                        planilla.SetFontAndSize(bf, 8.5f);
                        planilla.BeginText();
                        planilla.ShowTextAligned(0, mas_pag.ToString() + "\t\t\t\t\t\t\t\t\t\t\t\t" + conpag.ToString(), 357, 690, 0);
                        mas_pag++;
                        oop = 652;
                        posVertsdsd = 50;
                        planilla.ShowTextAligned(0, datas[2] + " " + datas[4] + " " + datas[3], posVertsdsd, oop, 0);
                        medi += 0.4f;
                        posHori = 425f;
                        posver = oop;
                        Codigo = 5;
                        datas[Codigo] = datas[Codigo].Replace(@"\", "");
                        datas[Codigo] = datas[Codigo].Replace(@"/", "");
                        datas[Codigo] = datas[Codigo].Replace(@"-", "");
                        datas[Codigo] = datas[Codigo].Replace(@".", "");
                        datas[Codigo] = datas[Codigo].Replace(@",", "");
                        planilla.SetFontAndSize(bf, 10);
                        if (datas[Codigo].Length > 8)
                        {
                            planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 9, 1), posHori, posver, 0);
                        }
                        posHori += medi;
                        if (datas[Codigo].Length > 7)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 8, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 6)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 7, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 5)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 6, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 4)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 5, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 3)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 4, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 2)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 3, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 1)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 2, 1), posHori, posver, 0); }
                        posHori += medi;
                        if (datas[Codigo].Length > 0)
                        { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 1, 1), posHori, posver, 0); }
                        planilla.SetFontAndSize(bf, 8);
                        oop -= tam * 3f;
                        oop -= 67;
                        // The four fields fall at 25, 62, 362 and 587; the last is drawn with 2 at
                        // size 5.
                        widths[0] = 37;
                        widths[1] = 300;
                        widths[2] = 225;

                        d2 = 0;
                        Va = 25;
                        for (int fs = d; fs < DataE.Length; fs++)
                        {
                            if (DataE[fs] == dt.DSP)
                            {
                                posVertsdsd = Va;

                                planilla.ShowTextAligned(0, DataE[fs + 1], posVertsdsd, oop, 0);

                                posVertsdsd += widths[0];

                                planilla.ShowTextAligned(0, DataE[fs + 2], posVertsdsd, oop, 0);

                                posVertsdsd += widths[1];

                                planilla.ShowTextAligned(0, DataE[fs + 3], posVertsdsd, oop, 0);

                                posVertsdsd += widths[2];

                                planilla.SetFontAndSize(bf, 5);
                                planilla.ShowTextAligned(2, DataE[fs + 4], posVertsdsd, oop, 0);
                                planilla.SetFontAndSize(bf, 8);
                                d2++;
                                contdteee++;
                                d = fs;

                                if (d2 > cantidad)
                                {
                                    break;
                                }
                                oop -= tam * 1.2f;
                            }
                        }
                        oop = 40;
                        d++;
                        
                        // The same continuation rule as the other marker schedules: repeat while
                        // fewer records have been drawn than were counted.
                        if (contdteee < counttotalLugar)
                        { wwsw = true; }
                        planilla.EndText();
                        if (this.Vercionestudiantyl)
                        {
                            this.datasalidasyactivado = true;
                            planilla.SetFontAndSize(cor, 17);
                            planilla.BeginText();
                            planilla.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", Ancho - 420, Largo - 52, 90);
                            planilla.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", Ancho - 220, Largo - 52, 90);
                            planilla.EndText();
                        }
                        if (this.datasalidasyactivado == false)
                        {
                            planilla.BeginText();
                            planilla.SetFontAndSize(bf, 15);
                            planilla.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, Largo - 652, 0);
                            planilla.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, Largo - 400, 0);
                            planilla.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, Largo - 200, 0);
                            planilla.EndText();
                        }
                    } while (wwsw);
                }
                #endregion
                // The document is closed once, after every selected block has run.
                document.Close();
                return true;
            }
            catch (Exception eFFFFd)
            {

                // Any failure ends the method with false after trampa receives the message; a page
                // already drawn stays in the unclosed Caudala.pdf.
                new automlib.Cautom().trampa(1, eFFFFd.Message);
                return false;
            }
        }
        #endregion

        #region gastoscaudalrelic18
        /// <summary>
        /// Fills the sc_2800_c18 template into Caudal18.pdf. id[1] draws page 1, and id[2] draws
        /// the variable-height schedule of datas2 on template page 2, where long entries wrap over
        /// several lines and a new page starts once a row ends below 100. id needs at least three
        /// entries.
        /// </summary>
        public bool caudalrelic18(string[] datas, string[] datas2, bool[] id)
        {
            try
            {
                Assembly assem = Assembly.GetExecutingAssembly();
                int pageNumber = 1;
                string resourceName = "GarveMex.caudalpdf.sc_2800_c18.pdf";

                PdfReader reader = new PdfReader(assem.GetManifestResourceStream(resourceName));
                int NumerodePaginas = reader.NumberOfPages;
                Rectangle psize = reader.GetPageSize(pageNumber);


                float width = psize.Width;
                float height = psize.Height;
                float Ancho = 0;
                float Largo = 0;
                Ancho = width;
                Largo = height;
                automlib.Cautom aut = new automlib.Cautom();
                
                float posVert = Ancho;
                float oop = Largo;
                float tam = 12.1f;
                float posver = Largo;
                float posHori = Ancho;
                int Codigo = 0;
                float medi = 18.2f;
                pdf_generado = Direcion_Generar_pdf + "Caudal18.pdf";
                Document document = new Document(psize, 50, 50, 50, 50);
                PdfWriter writer = PdfWriter.GetInstance(document, new FileStream(pdf_generado, FileMode.Create));
                document.Open();
                PdfContentByte planilla = writer.DirectContent;
                BaseFont bf = BaseFont.CreateFont("Helvetica-Bold", BaseFont.CP1252, false);
                BaseFont cor = BaseFont.CreateFont("Courier", BaseFont.CP1250, false);
                float[] widths = new float[] { 170f, 80f, 145f, 67f, 67f, 67f, 67f, 67f, 67f };
                float Va = 0;
                if (id[1] == true)
                {
                    posVert = Ancho;
                    oop = Largo;
                    tam = 12.1f;
                    posver = 0;
                    posHori = 0;
                    // medi starts at 17, so the nine boxes of datas[5] run from 283 to 283 + 8 ×
                    // 17 = 419.
                    medi = 17f;
                    document.NewPage();
                    PdfImportedPage page = writer.GetImportedPage(reader, pageNumber);
                    planilla.AddTemplate(page, 0, 0);
                    oop -= 91;
                    posVert = 31;
                    planilla.BeginText();
                    planilla.SetFontAndSize(bf, 9);
                    planilla.ShowTextAligned(0, datas[1], posVert, oop, 0);
                    oop -= tam * 2.4f;
                    planilla.ShowTextAligned(0, datas[2] + " " + datas[4] + " " + datas[3], posVert, oop, 0);
                    posHori = 283f;
                    posver = oop;
                    Codigo = 5;
                    datas[Codigo] = datas[Codigo].Replace(@"\", "");
                    datas[Codigo] = datas[Codigo].Replace(@"/", "");
                    datas[Codigo] = datas[Codigo].Replace(@"-", "");
                    datas[Codigo] = datas[Codigo].Replace(@".", "");
                    datas[Codigo] = datas[Codigo].Replace(@",", "");
                    planilla.SetFontAndSize(bf, 10);
                    if (datas[Codigo].Length > 8)
                    {
                        planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 9, 1), posHori, posver, 0);
                    }
                    posHori += medi;
                    if (datas[Codigo].Length > 7)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 8, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 6)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 7, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 5)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 6, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 4)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 5, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 3)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 4, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 2)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 3, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 1)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 2, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 0)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 1, 1), posHori, posver, 0); }

                    planilla.SetFontAndSize(bf, 8);
                    // This layout puts datas[25] beside datas[6] at 286, and the slash-joined
                    // datas[26] to datas[28] beside datas[7].
                    oop -= tam * 1.9f;
                    planilla.ShowTextAligned(0, datas[6], posVert, oop, 0);
                    planilla.ShowTextAligned(0, datas[25], posVert + 255, oop, 0);
                    oop -= tam * 2f;
                    planilla.ShowTextAligned(0, datas[7], posVert, oop, 0);
                    planilla.ShowTextAligned(0, datas[26] + "/" + datas[27] + "/" + datas[28], posVert + 255, oop, 0);
                    oop -= tam * 1.92f;
                    planilla.ShowTextAligned(0, datas[8], posVert, oop, 0);
                    oop -= tam * 2.4f;
                    planilla.ShowTextAligned(0, datas[11], posVert, oop, 0);
                    oop -= tam * 2.5f;
                    // medi 17.8 with the first box at 435 gives 435, 452.8, 470.6, 488.4, 503.2
                    // (the shortened fifth step), 521, 538.8, 556.6 and 574.4.
                    medi = 17.8f;
                    planilla.ShowTextAligned(0, datas[12], posVert, oop, 0);
                    posHori = 435f;
                    posver = oop;
                    Codigo = 13;
                    datas[Codigo] = datas[Codigo].Replace(@"\", "");
                    datas[Codigo] = datas[Codigo].Replace(@"/", "");
                    datas[Codigo] = datas[Codigo].Replace(@"-", "");
                    datas[Codigo] = datas[Codigo].Replace(@".", "");
                    datas[Codigo] = datas[Codigo].Replace(@",", "");
                    planilla.SetFontAndSize(bf, 10);
                    if (datas[Codigo].Length > 8)
                    {
                        planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 9, 1), posHori, posver, 0);
                    }
                    posHori += medi;
                    if (datas[Codigo].Length > 7)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 8, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 6)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 7, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 5)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 6, 1), posHori, posver, 0); }
                    posHori += medi - 3;
                    if (datas[Codigo].Length > 4)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 5, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 3)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 4, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 2)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 3, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 1)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 2, 1), posHori, posver, 0); }
                    posHori += medi;
                    if (datas[Codigo].Length > 0)
                    { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 1, 1), posHori, posver, 0); }
                    planilla.SetFontAndSize(bf, 8);
                    oop -= tam * 2.6f;
                    planilla.ShowTextAligned(0, datas[14], posVert, oop, 0);
                    oop -= tam * 0.9f;
                    planilla.ShowTextAligned(0, datas[24], posVert, oop, 0);

                    planilla.ShowTextAligned(0, datas[15], posVert + 400, oop, 0);
                    planilla.ShowTextAligned(0, datas[16], posVert + 490, oop, 0);
                    // The datas[50] mark sits at the fixed 473, 702.
                    if (datas[50] == "1")
                    {
                        float posxfe = 702;
                        float posyfef = 473;
                        planilla.ShowTextAligned(0, "X", posyfef, posxfe, 0);
                    }
                    // vhje starts at 45 for the three independent marks datas[51] to datas[53],
                    // which sit 29 units below the datas[24] line and then on two more lines.
                    float vhje = posVert;
                    float vhje2 = posVert + 541;
                    vhje += 14;
                    oop -= 29;
                    if (datas[51] == "1")
                    {
                        planilla.ShowTextAligned(0, "X", vhje, oop, 0);
                    }
                    oop -= tam * 1f;
                    if (datas[52] == "1")
                    {
                        planilla.ShowTextAligned(0, "X", vhje, oop, 0);
                    }
                    oop -= tam * 1.1f;
                    // When datas[53] is "1", datas[32] is written on the same line at 310.
                    if (datas[53] == "1")
                    {
                        planilla.ShowTextAligned(0, "X", vhje, oop, 0);
                        planilla.ShowTextAligned(0, datas[32], posVert + 279, oop, 0);
                    }
                    oop -= tam * 3.2f;
                    // vhje and vhje2 return to 545 and 572 for the answer pairs below.
                    vhje = posVert + 514;
                    vhje2 = posVert + 541;
                    if (datas[41] == "1")
                    {
                        planilla.ShowTextAligned(0, "X", vhje, oop, 0);
                    }
                    else
                    {
                        planilla.ShowTextAligned(0, "X", vhje2, oop, 0);
                    }
                    oop -= tam * 1.3f;
                    if (datas[42] == "1")
                    {
                        planilla.ShowTextAligned(0, "X", vhje, oop, 0);
                    }
                    else
                    {
                        planilla.ShowTextAligned(0, "X", vhje2, oop, 0);
                    }
                    oop -= tam * 2.5f;
                    if (datas[43] == "1")
                    {
                        planilla.ShowTextAligned(0, "X", vhje, oop, 0);
                    }
                    else
                    {
                        planilla.ShowTextAligned(0, "X", vhje2, oop, 0);
                    }
                    oop -= tam * 1.5f;
                    if (datas[44] == "1")
                    {
                        planilla.ShowTextAligned(0, "X", vhje, oop, 0);
                    }
                    else
                    {
                        planilla.ShowTextAligned(0, "X", vhje2, oop, 0);
                    }
                    planilla.ShowTextAligned(0, datas[17], posVert + 230, oop, 0);
                    planilla.ShowTextAligned(0, datas[18], posVert + 390, oop, 0);
                    oop -= tam * 1.1f;
                    // Here datas[46] is a single independent mark at 259, not an answer pair as in
                    // the other methods; datas[55] and datas[56] are further independent marks.
                    if (datas[46] == "1")
                    {
                        planilla.ShowTextAligned(0, "X", posVert + 228, oop, 0);
                    }
                    if (datas[55] == "1")
                    {
                        planilla.ShowTextAligned(0, "X", posVert + 277, oop, 0);
                    }
                    planilla.ShowTextAligned(0, datas[33], posVert + 320, oop, 0);
                    planilla.ShowTextAligned(0, datas[34], posVert + 422, oop, 0);
                    oop -= tam * 1.3f;
                    if (datas[56] == "1")
                    {
                        planilla.ShowTextAligned(0, "X", posVert + 230, oop, 0);
                    }
                    planilla.ShowTextAligned(0, datas[35], posVert + 320, oop, 0);
                    oop -= tam * 1.1f;
                    planilla.ShowTextAligned(0, datas[36], posVert + 300, oop, 0);
                    oop -= tam * 1.2f;
                    planilla.ShowTextAligned(0, datas[19], posVert + 280, oop, 0);
                    oop -= tam * 1.4f;
                    if (datas[47] == "1")
                    {
                        planilla.ShowTextAligned(0, "X", posVert + 228, oop, 0);
                    }
                    if (datas[48] == "1")
                    {
                        planilla.ShowTextAligned(0, "X", posVert + 328, oop, 0);
                    }
                    // When datas[49] is "1", datas[37] is written right after the mark, at 423.
                    if (datas[49] == "1")
                    {
                        planilla.ShowTextAligned(0, "X", posVert + 378, oop, 0);
                        planilla.ShowTextAligned(0, datas[37], posVert + 392, oop, 0);
                    }
                    oop -= tam * 1.3f;
                    planilla.ShowTextAligned(0, datas[20], posVert + 215, oop, 0);
                    planilla.ShowTextAligned(0, datas[21], posVert + 417, oop, 0);
                    oop -= tam * 1.5f;
                    // datas[45] is the last answer pair on this page, drawn after datas[20] and
                    // datas[21].
                    if (datas[45] == "1")
                    {
                        planilla.ShowTextAligned(0, "X", vhje, oop, 0);
                    }
                    else
                    {
                        planilla.ShowTextAligned(0, "X", vhje2, oop, 0);
                    }
                    oop -= tam * 2.3f;
                    planilla.SetFontAndSize(bf, 9);
                    planilla.ShowTextAligned(0, datas[22], posVert + 5, oop, 0);
                    planilla.ShowTextAligned(0, datas[23], posVert + 5, oop - 10, 0);
                    oop -= tam * 6.7f;
                    planilla.ShowTextAligned(0, datas[29], posVert + 125, oop, 0);
                    planilla.ShowTextAligned(0, datas[30], posVert + 5, oop - 11, 0);
                    planilla.ShowTextAligned(0, datas[31], posVert + 435, oop, 0);
                    // Fallback of 100 two-space entries, used when the settings record is null.
                    string[] darmal = new string[100];
                    for (int x = 0; x < darmal.Length; x++)
                        darmal[x] = "  ";
                    string[] settin = aut.BinRecordLectorI(dt.SetupyConfig, "");
                    oop = 77;

                    if (settin == null)
                        settin = darmal;
                    posVert = 330;
                    // medi = 17.8 − 4 = 13.8 with the first box at 330, so the seven boxes of
                    // settin[12] run to 412.8.
                    medi -= 4;
                    Codigo = 12;
                    settin[Codigo] = settin[Codigo].Replace(@"\", "");
                    settin[Codigo] = settin[Codigo].Replace(@"/", "");
                    settin[Codigo] = settin[Codigo].Replace(@"-", "");
                    settin[Codigo] = settin[Codigo].Replace(@".", "");
                    settin[Codigo] = settin[Codigo].Replace(@",", "");
                    if (settin[Codigo].Length > 6)
                    { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 7, 1), posVert, oop, 0); }
                    posVert += medi;
                    if (settin[Codigo].Length > 5)
                    { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 6, 1), posVert, oop, 0); }
                    posVert += medi;
                    if (settin[Codigo].Length > 4)
                    { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 5, 1), posVert, oop, 0); }
                    posVert += medi;
                    if (settin[Codigo].Length > 3)
                    { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 4, 1), posVert, oop, 0); }
                    posVert += medi;
                    if (settin[Codigo].Length > 2)
                    { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 3, 1), posVert, oop, 0); }
                    posVert += medi;
                    if (settin[Codigo].Length > 1)
                    { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 2, 1), posVert, oop, 0); }
                    posVert += medi;
                    if (settin[Codigo].Length > 0)
                    { planilla.ShowTextAligned(0, settin[Codigo].Substring(settin[Codigo].Length - 1, 1), posVert, oop, 0); }

                    // Adding 145 gives 557.8, where "XX" is drawn with no settin[16] test.
                    posVert += 145;
                    planilla.ShowTextAligned(0, "XX", posVert, oop, 0);
                    // settin[3] sits at the fixed 320, not relative to the last box as in the
                    // other methods.
                    oop -= tam * 1.9f;planilla.ShowTextAligned(0, settin[1] + " " + settin[2] + " " + settin[6] + " " + settin[7], 50, oop, 0);
                    planilla.ShowTextAligned(0, settin[3], 320, oop, 0);
                    oop -= tam * 1.4f;
                    posVert = 40;
                    string horatransmision = settin[4];

                    planilla.ShowTextAligned(0, horatransmision + "  " + settin[10] + "  " + settin[11] + "  " + settin[13], posVert + 25, oop, 0);
                    planilla.ShowTextAligned(0, settin[14] + "  " + settin[21], posVert + 470, oop, 0);

                    if (this.Vercionestudiantyl)
                    {
                        this.datasalidasyactivado = true;
                        planilla.SetFontAndSize(cor, 17);
                        planilla.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", Ancho - 420, Largo - 52, 90);
                        planilla.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", Ancho - 220, Largo - 52, 90);
                    }
                    if (this.datasalidasyactivado == false)
                    { planilla.SetFontAndSize(bf, 170); }
                    planilla.EndText();
                }
                // nse carries the need for another page: it is cleared at the start of each page
                // and set when a row ends below 100, and d2 holds the index where the next page's
                // scan begins. When datas2 is null nothing is drawn and the loop runs once.
                if (id[2] == true)
                {
                    bool nse = false;
                    int d2 = 0;
                    do
                    {
                        if (datas2 != null)
                        {
                            // These starting values are replaced below; tam = 9 is the line height
                            // of this schedule.
                            posVert = 612;
                            oop = 792;
                            tam = 9f;
                            medi = 0f;
                            document.NewPage();
                            PdfImportedPage page = writer.GetImportedPage(reader, 2);
                            planilla.AddTemplate(page, 0, 0);
                            planilla.SetFontAndSize(bf, 8.5f);
                            planilla.BeginText();




                            // The name goes at 640, and the nine boxes of datas[5] start at 253,
                            // spaced 17.9, ending at 396.2.
                            oop = 640;
                            posVert = 50;

                            planilla.ShowTextAligned(0, datas[2] + " " + datas[4] + " " + datas[3], posVert, oop, 0);
                            medi = 17.9f;
                            posHori = 253f;
                            posver = oop;
                            Codigo = 5;
                            datas[Codigo] = datas[Codigo].Replace(@"\", "");
                            datas[Codigo] = datas[Codigo].Replace(@"/", "");
                            datas[Codigo] = datas[Codigo].Replace(@"-", "");
                            datas[Codigo] = datas[Codigo].Replace(@".", "");
                            datas[Codigo] = datas[Codigo].Replace(@",", "");
                            planilla.SetFontAndSize(bf, 10);
                            if (datas[Codigo].Length > 8)
                            {
                                planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 9, 1), posHori, posver, 0);
                            }
                            posHori += medi;
                            if (datas[Codigo].Length > 7)
                            { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 8, 1), posHori, posver, 0); }
                            posHori += medi;
                            if (datas[Codigo].Length > 6)
                            { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 7, 1), posHori, posver, 0); }
                            posHori += medi;
                            if (datas[Codigo].Length > 5)
                            { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 6, 1), posHori, posver, 0); }
                            posHori += medi;
                            if (datas[Codigo].Length > 4)
                            { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 5, 1), posHori, posver, 0); }
                            posHori += medi;
                            if (datas[Codigo].Length > 3)
                            { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 4, 1), posHori, posver, 0); }
                            posHori += medi;
                            if (datas[Codigo].Length > 2)
                            { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 3, 1), posHori, posver, 0); }
                            posHori += medi;
                            if (datas[Codigo].Length > 1)
                            { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 2, 1), posHori, posver, 0); }
                            posHori += medi;
                            if (datas[Codigo].Length > 0)
                            { planilla.ShowTextAligned(0, datas[Codigo].Substring(datas[Codigo].Length - 1, 1), posHori, posver, 0); }
                            planilla.SetFontAndSize(bf, 8);
                            posVert = 25;

                            // Rows start at 9 × 60 = 540.
                            oop = tam * 60f;
                            // Columns for datas2[i + 1] to datas2[i + 9] fall at 25, 55, 105, 285,
                            // 335 (340 less 5), 405, 460, 485 and 525.
                            widths[0] = 30;
                            widths[1] = 50;
                            widths[2] = 180;
                            widths[3] = 55;
                            widths[4] = 65;
                            widths[5] = 55;
                            widths[6] = 25;
                            widths[7] = 40;
                            widths[8] = 60;
                            Va = posVert;
                            bool wwsw = false;
                            nse = false;
                            for (int i = d2; i < datas2.Length; i++)
                            {
                                if (datas2[i] == dt.DSP)
                                {
                                    // isempy stays true only when every field of the record is
                                    // empty; an empty record then takes no vertical space.
                                    bool isempy = true;
                                    posVert = Va;
                                    planilla.ShowTextAligned(0, datas2[i + 1], posVert, oop, 0);
                                    posVert += widths[0];
                                    planilla.ShowTextAligned(0, datas2[i + 2], posVert, oop, 0);
                                    posVert += widths[1];
                                    // posga2 keeps the row's top line so the later columns can
                                    // return to it; posga records how far a wrapped description
                                    // went down.
                                    float posga = 0;
                                    float posga2 = oop;
                                    string complabel = datas2[i + 3];
                                    // A description longer than 20 characters is passed to Wrap
                                    // with 42, and each piece it returns is drawn on its own line,
                                    // one tam lower each time. Shorter descriptions are drawn once
                                    // on the row line.
                                    if (datas2[i + 3].Length > 20)
                                    {
                                        foreach (string sub in new automlib.Classtudu().Wrap(datas2[i + 3], 42))
                                        {
                                            complabel = sub;
                                            planilla.ShowTextAligned(0, complabel, posVert, oop, 0);
                                            oop -= tam;
                                            isempy = false;
                                            posga = oop;
                                        }
                                    }
                                    else
                                    {
                                        planilla.ShowTextAligned(0, complabel, posVert, oop, 0);
                                      
                                    }
                                    if (complabel.Length > 0)
                                    {
                                        isempy = false;
                                    }
                                    // Back to the row's top line for the remaining columns.
                                    oop = posga2;
                                    posVert += widths[2];
                                    complabel = datas2[i + 4];
                                    // A value longer than 10 characters shows its first 10 on the
                                    // row and the rest one tam lower; a 14-character value puts 4
                                    // characters on the second line.
                                    if (complabel.Length > 10)
                                    {
                                        planilla.ShowTextAligned(0, complabel.Substring(0, 10), posVert, oop, 0);
                                       
                                        planilla.ShowTextAligned(0, complabel.Substring(10), posVert, oop - tam, 0);
                                    }
                                    else
                                    {
                                        planilla.ShowTextAligned(0, complabel, posVert, oop, 0);
                                    }
                                    if (complabel.Length > 0)
                                    {
                                        isempy = false;
                                    }
                                    posVert += widths[3];
                                    complabel = datas2[i + 5];
                                    // The same split at 15 characters for the next field, drawn 5
                                    // units before its column.
                                    if (complabel.Length > 15)
                                    {
                                        planilla.ShowTextAligned(0, complabel.Substring(0, 15), posVert - 5, oop, 0);
                                        planilla.ShowTextAligned(0, complabel.Substring(15), posVert - 5, oop - tam, 0);
                                    }
                                    else
                                    {
                                        planilla.ShowTextAligned(0, complabel, posVert - 5, oop, 0);
                                   
                                    }
                                    if (complabel.Length > 0)
                                    {
                                        isempy = false;
                                    }
                                    posVert += widths[4];
                                    planilla.ShowTextAligned(0, datas2[i + 6], posVert, oop, 0);
                                    if (datas2[i + 6].Length > 0)
                                    {
                                        isempy = false;
                                    }
                                    posVert += widths[5];
                                    planilla.ShowTextAligned(0, datas2[i + 7], posVert, oop, 0);
                                    if (datas2[i + 7].Length > 0)
                                    {
                                        isempy = false;
                                    }
                                    posVert += widths[6];
                                    planilla.ShowTextAligned(0, datas2[i + 8], posVert, oop, 0);
                                    if (datas2[i + 8].Length > 0)
                                    {
                                        isempy = false;
                                    }
                                    posVert += widths[7];
                                    planilla.ShowTextAligned(0, datas2[i + 9], posVert, oop, 0);
                                    if (datas2[i + 9].Length > 0)
                                    {
                                        isempy = false;
                                    }
                                    posVert = Va;
                                    // A record with any content moves the next row down one tam.
                                    if (isempy == false)
                                    {
                                        oop -= tam;
                                    }

                                 
                                    // posga is set only by wrapped descriptions; it then sits one
                                    // tam under the last wrapped line, below oop after the single
                                    // step, so the next row starts there. At tam 9 from 540, with
                                    // a description Wrap returns in two pieces: lines at 540 and
                                    // 531, posga 522, oop 531 after the row, next row at 522.
                                    if (posga != 0 && posga < oop)
                                        oop = posga;

                                }
                                // After each record the row end is checked. Below 100, d2 is set
                                // one past this marker and the page closes, so the next page
                                // starts with the following record. From 540 in steps of 9, the
                                // 49th single-line row is drawn at 108 and leaves oop at 99, which
                                // ends the page.
                                if (datas2[i] == dt.DSP)
                                {
                                    if (oop < 100)
                                    {
                                        nse = true;

                                        d2 = i;
                                        d2++;
                                        wwsw = true;
                                        break;
                                    }
                                    else
                                        nse = false;
                                }
                                // Leaves the scan as soon as a page break was decided, so no
                                // further record is drawn on this page.
                                if (wwsw)
                                    break;
                            }
                            planilla.EndText();
                            if (this.Vercionestudiantyl)
                            {
                                this.datasalidasyactivado = true;
                                planilla.SetFontAndSize(cor, 17);
                                planilla.BeginText();
                                planilla.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", Ancho - 420, Largo - 52, 90);
                                planilla.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", Ancho - 220, Largo - 52, 90);
                                planilla.EndText();
                            }
                            if (this.datasalidasyactivado == false)
                            {
                                planilla.SetFontAndSize(bf, 170);
                                planilla.BeginText();
                                planilla.EndText();
                            }

                        }
                    } while (nse);
                }

                // The document is closed only after page 2 has run out of records.
                document.Close();
                return true;
            }
            catch (Exception erf)
            {
                // Any failure ends the method with false after trampa receives the message;
                // Caudal18.pdf is left as far as it was written.
                new automlib.Cautom().trampa(1, erf.Message);
                return false;
            }


        }
        #endregion
    }
}
