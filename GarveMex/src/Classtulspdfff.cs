/*
 * Fills a three-page PDF form template embedded in the assembly by importing its pages and
 * stamping text and check marks over them at fixed coordinates with iTextSharp; it can also merge
 * PDF files and count a file's pages. Callers first set the output folder and the student-license
 * flag through properties. They then call caudalrelic with four arrays: header fields, a table
 * read in rows of five, marker-led records, and flags choosing which template pages to emit. Pages
 * two and three repeat onto as many output pages as their data needs, each with its own column
 * totals. caudalrelic stores the output path in pdf_generado and may switch datasalidasyactivado
 * to true, which stays set on the instance. Both PDF builders report failures by passing the
 * exception message to Cautom.trampa with code 1 and returning false instead of throwing.
 */
using System;
using System.IO;
using System.Reflection;

using automlib;
using iTextSharp.text;
using iTextSharp.text.pdf;

namespace GarveMex
{
    /// <summary>
    /// Holds the settings and output state for the PDF routines below. caudalrelic reads
    /// Direcion_Generar_pdf and Vercionestudiantyl, and writes pdf_generado and
    /// datasalidasyactivado. The two text properties wrap their stored values, while the remaining
    /// properties return exactly what was stored.
    /// </summary>
    public  class Classtulspdfff
    {
        private string servr = "";
        private string clien = "";
        private string direciongenerarpdf = "";
        private string[] servrx = new string[10];
        /// <summary>
        /// Backs datasalidasyactivado. caudalrelic sets it to true whenever the student-license
        /// stamp is drawn, and nothing in this class sets it back, so after one such run the VOID
        /// stamp on page two is skipped for every later call on the same instance.
        /// </summary>
        private bool valbool = false;
        /// <summary>
        /// Backs Vercionestudiantyl; when true, caudalrelic stamps two rotated LICENCIA ESTUDIANTIL
        /// lines on every page it emits.
        /// </summary>
        private bool valff = false;
        private Clasedata dt = new Clasedata();
        private Cautom aut = new Cautom();
        /// <summary>
        /// valbool81 and valbool82 hold the raw values assigned through Eileconfirmacionnum and
        /// EFFechaHoradeRadicacion; their getters wrap them in fixed text, so reading one of those
        /// properties back never returns exactly what was assigned.
        /// </summary>
        private string valbool81;
        private string valbool82;
        private string pdfgenerado;
        private string[] servrxx = new string[10];
        private string[] servrxxe = new string[10];
        private string[] dchani = new string[100];

        public Classtulspdfff()
        {
        }
        public string Servidor
        {
            get { return servr; }
            set { servr = value; }
        }
        public bool datasalidasyactivado
        {
            get { return valbool; }
            set { valbool = value; }
        }
        public bool Vercionestudiantyl
        {
            get { return valff; }
            set { valff = value; }
        }
        public string Eileconfirmacionnum
        {
            // Example: after assigning "123" the getter returns "NUMERO DE CONFIRMACION 123"; if
            // nothing was assigned, the null concatenates as an empty string and only the prefix
            // comes back.
            get { return "NUMERO DE CONFIRMACION "+valbool81; }
            set { valbool81 = value; }
        }
        public string EFFechaHoradeRadicacion
        {
            // Same wrapping: assigning X makes the getter return "submission date:X FIRMADA
            // ELECTRONICAMENTE".
            get { return "submission date:" + valbool82 +" FIRMADA ELECTRONICAMENTE"; }
            set { valbool82 = value; }
        }

        public string Clientid
        {
            get { return clien; }
            set { clien = value; }
        }
        /// <summary>
        /// caudalrelic assigns the full output path here before the file is created, so after a
        /// failed run it still names the path that was attempted.
        /// </summary>
        public string pdf_generado
        {
            get { return pdfgenerado; }
            set { pdfgenerado = value; }
        }
        /// <summary>
        /// caudalrelic appends "CaudalCorta.pdf" to this value by plain string concatenation, so it
        /// must end with a directory separator to place the file inside that folder; an empty value
        /// yields a path relative to the working directory.
        /// </summary>
        public string Direcion_Generar_pdf
        {
            get { return direciongenerarpdf; }
            set { direciongenerarpdf = value; }
        }
        /// <summary>
        /// The array properties hand out and accept the array reference itself, so changes a caller
        /// makes to a returned array are seen through the property as well.
        /// </summary>
        public string[] Datacc
        {
            get { return servrx; }
            set { servrx = value; }
        }
        public string[] DataD
        {
            get { return servrxx; }
            set { servrxx = value; }
        }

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




        /// <summary>
        /// Builds CaudalCorta.pdf from the embedded template and returns true on success. id[1],
        /// id[2] and id[3] select template pages one, two and three, so id needs at least four
        /// entries. datas is read up to index 50, and its entries 5 and 13 are rewritten in place
        /// with separators removed, so the caller's array keeps the cleaned values. Any exception,
        /// such as an index beyond these arrays or a null entry that gets cleaned, is caught,
        /// handed to Cautom.trampa with code 1, and turned into false.
        /// </summary>
        public bool caudalrelic(string[] datas, string[] datas2, string[] datas3, bool[] id)
        {
            try
            {
                Assembly asm = Assembly.GetExecutingAssembly();
                int pageno = 1;
                // The template is read as a manifest resource, so it must be compiled into this
                // assembly under exactly this name. Pages two and three are imported by number, so
                // those sections need a template with at least three pages.
                string acc = "GarveMex.caudalpdf.SC20280020A.pdf";
                PdfReader inputPdf = new PdfReader(asm.GetManifestResourceStream(acc));//Creamos el lector del PDF que será de entrada
                int numberOfPages = inputPdf.NumberOfPages; //Obtenemos el número de páginas que tiene el PDF.

                // The template's first-page size sizes every output page. The 50-point margins do
                // not affect the direct-content drawing below, which places everything at absolute
                // coordinates.
                Rectangle page70x144 = inputPdf.GetPageSize(pageno);
                float pageWidth = page70x144.Width;
                float pageHeight = page70x144.Height;
                float newWidth = pageWidth;
                float newHeight = pageHeight;
                // This local hides the aut field for the rest of the method, so every aut call
                // below goes to this fresh Cautom instance.
                Cautom aut = new Cautom();

                // posleft and dsaoc are x positions, and postoption and towordlen are y positions
                // measured up from the bottom edge in PDF user space, so subtracting from
                // postoption moves down the page. linefhead is the base line step and posfrigth
                // the gap between single-character boxes.
                float posleft = newWidth;
                float postoption = newHeight;
                float linefhead = 12.1f;
                float towordlen = postoption;
                float dsaoc = newWidth;

                float posfrigth = 18.2f;
                pdf_generado = Direcion_Generar_pdf + "CaudalCorta.pdf";
                Document documento = new Document(page70x144, 50, 50, 50, 50);
                // FileMode.Create truncates an existing file of the same name, so each call
                // overwrites the previous output.
                PdfWriter writer = PdfWriter.GetInstance(documento, new System.IO.FileStream(pdf_generado, System.IO.FileMode.Create));
                documento.Open();

                //load template
                PdfContentByte cb = writer.DirectContent;
                // Helvetica-Bold carries all field text and Courier only the student-license
                // stamp; both are standard fonts created with embedding turned off.
                BaseFont bf_b = BaseFont.CreateFont("Helvetica-Bold", "Cp1252", false);
                BaseFont bf_c = BaseFont.CreateFont("Courier", "Cp1250", false);

                // pos holds column offsets; pages two and three write their own widths into its
                // first six entries before drawing any table row.
                float[] pos = { 170, 80, 145, 67, 67, 67, 67, 67, 67 };
                float acm = 0;

                // Page one: the header fields from datas, then a footer block taken from a stored
                // record, all at fixed positions over template page one.
                if (id[1])
                {
                    acm = 0;
                    posleft = newWidth;
                    postoption = newHeight;
                    linefhead = 12.1f;
                    towordlen = 0;
                    dsaoc = 0;

                    posfrigth = 18.2f;
                   
                    documento.NewPage();
                    
                    PdfImportedPage page1 = writer.GetImportedPage(inputPdf, pageno); //Obtenemos la primera página del PDF de entrada
                    // The template is drawn first at the origin and the text afterwards, so the
                    // stamped text lies on top of the form artwork.
                    cb.AddTemplate(page1, 0, 0); //la colocamos en la posición indicada
               
                    //Linea[3][4][5]......
                    postoption -= 91;
                    // The first field sits 91 points below the top edge at x 31, and each
                    // following line steps down linefhead × 2.4 = 29.04 points unless a different
                    // factor is used.
                    posleft = 31;
                    cb.BeginText();
                    cb.SetFontAndSize(bf_b, 9.0f);
                    cb.ShowTextAligned(0, datas[1], posleft, postoption, 0);
                    postoption -= linefhead * 2.4f;
                    cb.ShowTextAligned(0, datas[2] + " " + datas[4] + " " + datas[3], posleft, postoption, 0);//--- name 
                    //LINECANTIDAD#
                    dsaoc = 283; //-angular
                    towordlen = postoption;
                    int ds = 5;
                    // Backslash, slash, hyphen, period and comma are removed so that only the
                    // remaining characters fill the boxes drawn below.
                    datas[ds] = datas[ds].Replace("\\", "");
                    datas[ds] = datas[ds].Replace("/", "");
                    datas[ds] = datas[ds].Replace("-", "");
                    datas[ds] = datas[ds].Replace(".", "");
                    datas[ds] = datas[ds].Replace(",", "");
                    cb.SetFontAndSize(bf_b, 10.0f);
                    // The last nine characters are drawn one per box, right-aligned to the final
                    // box: the k-th character from the end lands at x = 283 + (9 − k) × 18.2, so
                    // the last one is at 428.6. For example, "12.345-6" becomes "123456"; the
                    // tests for more than 8, 7 and 6 characters fail, leaving three empty boxes,
                    // "1" lands at 337.6 and "6" at 428.6. Characters before the last nine are
                    // never drawn.
                    if (datas[ds].Length > 8) cb.ShowTextAligned(0, datas[ds].Substring(datas[ds].Length - 9, 1), dsaoc, towordlen, 0);
                    dsaoc += posfrigth;
                    if (datas[ds].Length > 7) cb.ShowTextAligned(0, datas[ds].Substring(datas[ds].Length - 8, 1), dsaoc, towordlen, 0);
                    dsaoc += posfrigth;
                    if (datas[ds].Length > 6) cb.ShowTextAligned(0, datas[ds].Substring(datas[ds].Length - 7, 1), dsaoc, towordlen, 0);
                    dsaoc += posfrigth;
                    if (datas[ds].Length > 5) cb.ShowTextAligned(0, datas[ds].Substring(datas[ds].Length - 6, 1), dsaoc, towordlen, 0);
                    dsaoc += posfrigth;
                    if (datas[ds].Length > 4) cb.ShowTextAligned(0, datas[ds].Substring(datas[ds].Length - 5, 1), dsaoc, towordlen, 0);
                    dsaoc += posfrigth;
                    if (datas[ds].Length > 3) cb.ShowTextAligned(0, datas[ds].Substring(datas[ds].Length - 4, 1), dsaoc, towordlen, 0);
                    dsaoc += posfrigth;
                    if (datas[ds].Length > 2) cb.ShowTextAligned(0, datas[ds].Substring(datas[ds].Length - 3, 1), dsaoc, towordlen, 0);
                    dsaoc += posfrigth;
                    if (datas[ds].Length > 1) cb.ShowTextAligned(0, datas[ds].Substring(datas[ds].Length - 2, 1), dsaoc, towordlen, 0);
                    dsaoc += posfrigth;
                    if (datas[ds].Length > 0) cb.ShowTextAligned(0, datas[ds].Substring(datas[ds].Length - 1, 1), dsaoc, towordlen, 0);

                    cb.SetFontAndSize(bf_b, 8.0f);
                    postoption -= linefhead * 2.4f;
                    cb.ShowTextAligned(0, datas[25] + " " + datas[6], posleft, postoption, 0);//ADRESS
                    postoption -= linefhead * 2.4f;
                    cb.ShowTextAligned(0, datas[26] + "/" + datas[27] + "/" + datas[28] + " " + datas[7], posleft, postoption, 0);//CITY FHCALENDAR
                    postoption -= linefhead * 2.4f;
                    cb.ShowTextAligned(0, datas[8], posleft, postoption, 0);
                    postoption -= linefhead * 2.4f;
                    cb.ShowTextAligned(0, datas[9], posleft, postoption, 0);
                    postoption -= linefhead * 2.4f;
                    cb.ShowTextAligned(0, datas[10], posleft, postoption, 0);
                    postoption -= linefhead * 2.4f;
                    cb.ShowTextAligned(0, datas[11], posleft, postoption, 0);
                    // This step is 2.3 lines (27.83 points) instead of 2.4, so datas[12] and the
                    // second box row sit slightly higher than the regular spacing would put them.
                    postoption -= linefhead * 2.3f;
                    cb.ShowTextAligned(0, datas[12], posleft, postoption, 0);
                    //LINECANTIDAD#2
                    dsaoc = 283; //-angular
                    towordlen = postoption;
                    int d_s = 13;
                    // The second box row uses datas[13] with the same right-aligned rule from x
                    // 283.
                    datas[d_s] = datas[d_s].Replace("\\", "");
                    datas[d_s] = datas[d_s].Replace("/", "");
                    datas[d_s] = datas[d_s].Replace("-", "");
                    datas[d_s] = datas[d_s].Replace(".", "");
                    datas[d_s] = datas[d_s].Replace(",", "");
                    cb.SetFontAndSize(bf_b, 10.0f);
                    // The gap after the fourth box here is posfrigth − 3 = 15.2, so the last five
                    // boxes sit 3 points further left than in the first row and the last character
                    // lands at 425.6.
                    if (datas[d_s].Length > 8) cb.ShowTextAligned(0, datas[d_s].Substring(datas[d_s].Length - 9, 1), dsaoc, towordlen, 0);
                    dsaoc += posfrigth;
                    if (datas[d_s].Length > 7) cb.ShowTextAligned(0, datas[d_s].Substring(datas[d_s].Length - 8, 1), dsaoc, towordlen, 0);
                    dsaoc += posfrigth;
                    if (datas[d_s].Length > 6) cb.ShowTextAligned(0, datas[d_s].Substring(datas[d_s].Length - 7, 1), dsaoc, towordlen, 0);
                    dsaoc += posfrigth;
                    if (datas[d_s].Length > 5) cb.ShowTextAligned(0, datas[d_s].Substring(datas[d_s].Length - 6, 1), dsaoc, towordlen, 0);
                    dsaoc += posfrigth - 3;
                    if (datas[d_s].Length > 4) cb.ShowTextAligned(0, datas[d_s].Substring(datas[d_s].Length - 5, 1), dsaoc, towordlen, 0);
                    dsaoc += posfrigth;
                    if (datas[d_s].Length > 3) cb.ShowTextAligned(0, datas[d_s].Substring(datas[d_s].Length - 4, 1), dsaoc, towordlen, 0);
                    dsaoc += posfrigth;
                    if (datas[d_s].Length > 2) cb.ShowTextAligned(0, datas[d_s].Substring(datas[d_s].Length - 3, 1), dsaoc, towordlen, 0);
                    dsaoc += posfrigth;
                    if (datas[d_s].Length > 1) cb.ShowTextAligned(0, datas[d_s].Substring(datas[d_s].Length - 2, 1), dsaoc, towordlen, 0);
                    dsaoc += posfrigth;
                    if (datas[d_s].Length > 0) cb.ShowTextAligned(0, datas[d_s].Substring(datas[d_s].Length - 1, 1), dsaoc, towordlen, 0);
                    cb.SetFontAndSize(bf_b, 7.0f);
                    postoption -= linefhead * 1.0f;
                    // datas[14] is indented 30 points. The next line is only 0.9 steps lower and
                    // carries datas[24], datas[15] and datas[16] side by side at offsets 0, 240
                    // and 320.
                    cb.ShowTextAligned(0, datas[14], posleft+30, postoption, 0);
                    postoption -= linefhead * 0.9f;
                    cb.ShowTextAligned(0, datas[24], posleft, postoption, 0);
                    cb.SetFontAndSize(bf_b, 8.0f);
                    cb.ShowTextAligned(0, datas[15], posleft + 240, postoption, 0);
                    cb.ShowTextAligned(0, datas[16], posleft + 320, postoption, 0);
                    postoption -= linefhead * 1.9f;

                    // This mark uses absolute coordinates (480, 694) instead of the running
                    // cursor, so it stays put if the lines above are moved.
                    if (datas[50] == "1")
                    {
                        float posy = 694f;
                        float posx = 480f;
                        cb.ShowTextAligned(0, "X", posx, posy, 0);
                    }


                    
                    {   float zx1 = posleft + 514;
                        float zx2 = posleft + 541;
                    // Each of datas[41] to datas[46] picks one box of a pair on its own line.
                    // Exactly "1" marks x = 31 + 514 = 545; any other value, including null or
                    // empty, marks x = 572, so one box of every pair is always crossed.
                    if (datas[41] == "1")
                    {
                        cb.ShowTextAligned(0, "X", zx1, postoption, 0);
                    }
                    else
                    {
                        cb.ShowTextAligned(0, "X", zx2, postoption, 0);
                    } }
                    postoption -= linefhead * 1.7f;
                    {   float zx1 = posleft + 514;
                        float zx2 = posleft + 541;
                    if (datas[42] == "1")
                    {
                        cb.ShowTextAligned(0, "X", zx1, postoption, 0);
                    }
                    else
                    {
                        cb.ShowTextAligned(0, "X", zx2, postoption, 0);
                    } }
                    postoption -= linefhead * 3.4f;
                    {   float zx1 = posleft + 514;
                        float zx2 = posleft + 541;
                    if (datas[43] == "1")
                    {
                        cb.ShowTextAligned(0, "X", zx1, postoption, 0);
                    }
                    else
                    {
                        cb.ShowTextAligned(0, "X", zx2, postoption, 0);
                    } }
                    postoption -= linefhead * 1.7f;
                    {   float zx1 = posleft + 514;
                        float zx2 = posleft + 541;
                    if (datas[44] == "1")
                    {
                        cb.ShowTextAligned(0, "X", zx1, postoption, 0);
                    }
                    else
                    {
                        cb.ShowTextAligned(0, "X", zx2, postoption, 0);
                    } }
                    // datas[17] and datas[18] are drawn 12 points below the datas[44] pair's line,
                    // before the cursor moves on to the next pair.
                    cb.ShowTextAligned(0, datas[17], posleft + 43, postoption - 12, 0);
                    cb.ShowTextAligned(0, datas[18], posleft + 230, postoption - 12, 0);
                    postoption -= linefhead * 2.95f;
                    {   float zx1 = posleft + 514;
                        float zx2 = posleft + 541;
                    if (datas[45] == "1")
                    {
                        cb.ShowTextAligned(0, "X", zx1, postoption, 0);
                    }
                    else
                    {
                        cb.ShowTextAligned(0, "X", zx2, postoption, 0);
                    } }
                    postoption -= linefhead * 2.2f;
                    {   float zx1 = posleft + 514;
                        float zx2 = posleft + 541;
                    if (datas[46] == "1")
                    {
                        cb.ShowTextAligned(0, "X", zx1, postoption, 0);
                    }
                    else
                    {
                        cb.ShowTextAligned(0, "X", zx2, postoption, 0);
                    } }
                    postoption -= linefhead * 1.2f;
                    cb.ShowTextAligned(0, datas[19], posleft + 280, postoption, 0);
                    postoption -= linefhead * 1.5f;
                    // datas[47], datas[48] and datas[49] are independent boxes 100 points apart,
                    // so any combination, including none, can be marked.
                    if (datas[47] == "1") cb.ShowTextAligned(0, "X", posleft + 234, postoption, 0);
                    if (datas[48] == "1") cb.ShowTextAligned(0, "X", posleft + 334, postoption, 0);
                    if (datas[49] == "1") cb.ShowTextAligned(0, "X", posleft + 434, postoption, 0);
                    cb.ShowTextAligned(0, datas[20], posleft + 215, postoption - 18, 0);
                    cb.ShowTextAligned(0, datas[21], posleft + 382, postoption - 18, 0);
                    postoption -= linefhead * 3.5f;
                    cb.SetFontAndSize(bf_b, 9.0f);
                    cb.ShowTextAligned(0, datas[22], posleft + 5, postoption, 0);
                    cb.ShowTextAligned(0, datas[23], posleft + 5, postoption - 9, 0);
                    // A gap of 7.8 steps (94.38 points) leads to the last header block, whose
                    // three fields each use their own x and vertical offset.
                    postoption -= linefhead * 7.8f;
                    cb.ShowTextAligned(0, datas[29], posleft + 125, postoption, 0);
                    cb.ShowTextAligned(0, datas[30], posleft + 5, postoption - 11, 0);
                    cb.ShowTextAligned(0, datas[31], posleft + 435, postoption - 8, 0);

                    

                    // d1 is the fallback record: 100 entries of two spaces, so the indexing and
                    // Replace calls below still work when no stored record is returned, and its
                    // boxes then receive spaces that print nothing visible.
                    string[] d1 = new string[100];
                    for (int data =0; data < d1.Length; data++)
                    d1[data] = "  ";

                    // The footer comes from the record returned by aut.BinRecordLectorI for
                    // dt.SetupyConfig, not from the method arguments. That record must have at
                    // least 22 entries, since index 21 is read, and non-null values at indices 12
                    // and 8, which are cleaned.
                    string[] daasa = aut.BinRecordLectorI(dt.SetupyConfig, "");
                    // The footer starts at a fixed y of 60 points above the bottom edge, however
                    // far the header cursor has moved.
                    postoption = 60;
                    if(daasa == null) daasa = d1;
                    posleft = 221;
                    // Box spacing shrinks to 18.2 − 7 = 11.2, so daasa[12] fills seven
                    // right-aligned boxes from x 221 to 288.2; a five-character value leaves the
                    // first two boxes empty.
                    posfrigth -= 7;
                    int d_aa = 12;
                    daasa[d_aa] = daasa[d_aa].Replace("\\", "");
                    daasa[d_aa] = daasa[d_aa].Replace("/", "");
                    daasa[d_aa] = daasa[d_aa].Replace("-", "");
                    daasa[d_aa] = daasa[d_aa].Replace(".", "");
                    daasa[d_aa] = daasa[d_aa].Replace(",", "");
                    if (daasa[d_aa].Length > 6) cb.ShowTextAligned(0, daasa[d_aa].Substring(daasa[d_aa].Length - 7, 1), posleft, postoption, 0);
                    posleft += posfrigth;
                    if (daasa[d_aa].Length > 5) cb.ShowTextAligned(0, daasa[d_aa].Substring(daasa[d_aa].Length - 6, 1), posleft, postoption, 0);
                    posleft += posfrigth;
                    if (daasa[d_aa].Length > 4) cb.ShowTextAligned(0, daasa[d_aa].Substring(daasa[d_aa].Length - 5, 1), posleft, postoption, 0);
                    posleft += posfrigth;
                    if (daasa[d_aa].Length > 3) cb.ShowTextAligned(0, daasa[d_aa].Substring(daasa[d_aa].Length - 4, 1), posleft, postoption, 0);
                    posleft += posfrigth;
                    if (daasa[d_aa].Length > 2) cb.ShowTextAligned(0, daasa[d_aa].Substring(daasa[d_aa].Length - 3, 1), posleft, postoption, 0);
                    posleft += posfrigth;
                    if (daasa[d_aa].Length > 1) cb.ShowTextAligned(0, daasa[d_aa].Substring(daasa[d_aa].Length - 2, 1), posleft, postoption, 0);
                    posleft += posfrigth;
                    if (daasa[d_aa].Length > 0) cb.ShowTextAligned(0, daasa[d_aa].Substring(daasa[d_aa].Length - 1, 1), posleft, postoption, 0);
                    // From the last box at 288.2 the cursor jumps 130 to 418.2, where "XX" is
                    // drawn only when daasa[16] is exactly "1".
                    posleft += 130;

                    if (daasa[16] == "1") //operador sra= 16
                        cb.ShowTextAligned(0, "XX", posleft, postoption, 0);

                    posleft += 50;
                    // daasa[8] starts at 468.2 with spacing 11.2 + 2.3 = 13.5, so its nine boxes
                    // end at 576.2. posleft stays there, which is why daasa[3] on the next line
                    // lands at 576.2 − 250 = 326.2.
                    posfrigth += 2.3f;
                    int d_aas =8; //-->correspondiente a el numero de identificacion de quien recibe
                    daasa[d_aas] = daasa[d_aas].Replace("\\", "");
                    daasa[d_aas] = daasa[d_aas].Replace("/", "");
                    daasa[d_aas] = daasa[d_aas].Replace("-", "");
                    daasa[d_aas] = daasa[d_aas].Replace(".", "");
                    daasa[d_aas] = daasa[d_aas].Replace(",", "");
                    if (daasa[d_aas].Length > 8) cb.ShowTextAligned(0, daasa[d_aas].Substring(daasa[d_aas].Length - 9, 1), posleft, postoption, 0);
                    posleft += posfrigth;
                    if (daasa[d_aas].Length > 7) cb.ShowTextAligned(0, daasa[d_aas].Substring(daasa[d_aas].Length - 8, 1), posleft, postoption, 0);
                    posleft += posfrigth;
                    if (daasa[d_aas].Length > 6) cb.ShowTextAligned(0, daasa[d_aas].Substring(daasa[d_aas].Length - 7, 1), posleft, postoption, 0);
                    posleft += posfrigth;
                    if (daasa[d_aas].Length > 5) cb.ShowTextAligned(0, daasa[d_aas].Substring(daasa[d_aas].Length - 6, 1), posleft, postoption, 0);
                    posleft += posfrigth;
                    if (daasa[d_aas].Length > 4) cb.ShowTextAligned(0, daasa[d_aas].Substring(daasa[d_aas].Length - 5, 1), posleft, postoption, 0);
                    posleft += posfrigth;
                    if (daasa[d_aas].Length > 3) cb.ShowTextAligned(0, daasa[d_aas].Substring(daasa[d_aas].Length - 4, 1), posleft, postoption, 0);
                    posleft += posfrigth;
                    if (daasa[d_aas].Length > 2) cb.ShowTextAligned(0, daasa[d_aas].Substring(daasa[d_aas].Length - 3, 1), posleft, postoption, 0);
                    posleft += posfrigth;
                    if (daasa[d_aas].Length > 1) cb.ShowTextAligned(0, daasa[d_aas].Substring(daasa[d_aas].Length - 2, 1), posleft, postoption, 0);
                    posleft += posfrigth;
                    if (daasa[d_aas].Length > 0) cb.ShowTextAligned(0, daasa[d_aas].Substring(daasa[d_aas].Length - 1, 1), posleft, postoption, 0);
                    postoption -= linefhead * 1.9f;
                    // The four name parts are joined with single spaces and drawn at the fixed x
                    // of 50, independent of the box cursor.
                    cb.ShowTextAligned(0, daasa[1] + " " + daasa[2] + " " + daasa[6] + " " + daasa[7], 50, postoption, 0);//nombre de quien recibe
                    cb.ShowTextAligned(0, daasa[3], posleft - 250, postoption, 0);
                    postoption -= linefhead * 1.2f;
                    // The last footer line resets x to 40 and draws four fields joined by two
                    // spaces at x 65, then two more at x 510.
                    posleft = 40;
                    string campo4 = daasa[4];
                    cb.ShowTextAligned(0, campo4 + "  " + daasa[10] + "  " + daasa[11] + "  " + daasa[13], posleft + 25, postoption, 0);
                    cb.ShowTextAligned(0, daasa[14] + "  " + daasa[21], posleft + 470, postoption, 0);

                    // The student-license stamp sets datasalidasyactivado as a side effect. It
                    // draws two right-aligned lines rotated 90 degrees in 17-point Courier,
                    // anchored 52 points below the top edge at x = width − 420 and x = width −
                    // 220.
                    if (Vercionestudiantyl)
                    {
                        datasalidasyactivado = true;
                        cb.SetFontAndSize(bf_c, 17f);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", (newWidth - 420), (newHeight - 52), 90);
                        cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", (newWidth - 220), (newHeight - 52), 90);
                    }
                    if (!datasalidasyactivado)
                        cb.SetFontAndSize(bf_b, 170);

                    // This closes the text block opened with BeginText at the start of page one;
                    // pages two and three open their own blocks.
                    cb.EndText();
                }



                // Page two: datas2 is read as consecutive rows of five cells, and the do-while
                // emits one copy of template page two for every 38 rows, each copy with its own
                // column totals.
                if (id[2])
                {
                    // newposy counts rows consumed across all pages of this section; each page
                    // starts at index newposy × 5, so it resumes right after the row that ended
                    // the previous page.
                    int newposx = 0;
                    int newposy = 0;
                    bool jandry = false;
                    int canitdad1 = 5;
                    do
                    {
                        jandry = false;
                        acm = 0;
                        posleft = newWidth;
                        postoption = newHeight;
                        linefhead = 12.1f;
                        posfrigth = 18.2f;
                        documento.NewPage();
                        // Template page two is imported again for every continuation page, so each
                        // copy carries the full form background and repeats the header.
                        PdfImportedPage page1 = writer.GetImportedPage(inputPdf, 2); //Obtenemos la segunda página del PDF de entrada
                        cb.AddTemplate(page1, 0, 0); //la colocamos en la posición indicada
                        cb.SetFontAndSize(bf_b, 8.5f);
                        cb.BeginText();
                        // The name goes 7.8 lines (94.38 points) below the top edge, and the
                        // datas[5] boxes start at x 425 with 18.2-point spacing, using the same
                        // right-aligned rule as page one.
                        postoption -= linefhead * 7.8f;
                        posleft = 50;
                        cb.ShowTextAligned(0, datas[2] + " " + datas[4] + " " + datas[3], posleft, postoption, 0);//--- name 
                        //LINECANTIDAD#2
                        dsaoc = 425; //-angular
                        towordlen = postoption;
                        int d_s = 5;
                        // On the second and later copies datas[5] has already been cleaned, so
                        // these Replace calls leave it unchanged.
                        datas[d_s] = datas[d_s].Replace("\\", "");
                        datas[d_s] = datas[d_s].Replace("/", "");
                        datas[d_s] = datas[d_s].Replace("-", "");
                        datas[d_s] = datas[d_s].Replace(".", "");
                        datas[d_s] = datas[d_s].Replace(",", "");
                        cb.SetFontAndSize(bf_b, 10.0f);
                        if (datas[d_s].Length > 8) cb.ShowTextAligned(0, datas[d_s].Substring(datas[d_s].Length - 9, 1), dsaoc, towordlen, 0);
                        dsaoc += posfrigth;
                        if (datas[d_s].Length > 7) cb.ShowTextAligned(0, datas[d_s].Substring(datas[d_s].Length - 8, 1), dsaoc, towordlen, 0);
                        dsaoc += posfrigth;
                        if (datas[d_s].Length > 6) cb.ShowTextAligned(0, datas[d_s].Substring(datas[d_s].Length - 7, 1), dsaoc, towordlen, 0);
                        dsaoc += posfrigth;
                        if (datas[d_s].Length > 5) cb.ShowTextAligned(0, datas[d_s].Substring(datas[d_s].Length - 6, 1), dsaoc, towordlen, 0);
                        dsaoc += posfrigth;
                        if (datas[d_s].Length > 4) cb.ShowTextAligned(0, datas[d_s].Substring(datas[d_s].Length - 5, 1), dsaoc, towordlen, 0);
                        dsaoc += posfrigth;
                        if (datas[d_s].Length > 3) cb.ShowTextAligned(0, datas[d_s].Substring(datas[d_s].Length - 4, 1), dsaoc, towordlen, 0);
                        dsaoc += posfrigth;
                        if (datas[d_s].Length > 2) cb.ShowTextAligned(0, datas[d_s].Substring(datas[d_s].Length - 3, 1), dsaoc, towordlen, 0);
                        dsaoc += posfrigth;
                        if (datas[d_s].Length > 1) cb.ShowTextAligned(0, datas[d_s].Substring(datas[d_s].Length - 2, 1), dsaoc, towordlen, 0);
                        dsaoc += posfrigth;
                        if (datas[d_s].Length > 0) cb.ShowTextAligned(0, datas[d_s].Substring(datas[d_s].Length - 1, 1), dsaoc, towordlen, 0);
                        cb.SetFontAndSize(bf_b, 8.0f);
                        postoption -= linefhead * 1.2f;
         
                        // The first table row sits 94.38 + 14.52 + 67 = 175.9 points below the top
                        // edge, and each row after that steps down 14.52 points.
                        postoption -= 67;
                        // Column x positions accumulate from 28: cells start at 28, 63 and 398,
                        // and the two numeric cells are right-aligned at 512 and 587. The totals
                        // reuse 587 − pos[3] = 512 and 587, so they line up under those columns.
                        pos[0] = 35;
                        pos[1] = 335;
                        pos[2] = 114;
                        pos[3] = 75;
                        pos[4] = 80;
                        pos[5] = 80;
                        double ad = 0;
                        double pll = 0;
                        newposx = 0;
                        acm = 28;
                        int newq = (newposy * canitdad1);
                        while(newq < datas2.Length)
                        {
                            newposx += 1;
                            newposy++;
                              
                            // A row is drawn only when all five of its cells exist in the array; a
                            // trailing group of fewer than five entries is counted in newposy but
                            // never drawn. Null cells are skipped, and a null numeric cell adds
                            // nothing to the totals.
                            if ((datas2.Length >= (newq+5)))
                            {
                                
                                posleft = acm;
                                if (datas2[newq] != null) cb.ShowTextAligned(0, datas2[newq], posleft, postoption, 0);
                                posleft += pos[0];
                                if (datas2[newq + 1] != null) cb.ShowTextAligned(0, datas2[newq + 1], posleft, postoption, 0);
                                posleft += pos[1];
                                if (datas2[newq + 2] != null) cb.ShowTextAligned(0, datas2[newq + 2], posleft, postoption, 0);
                                posleft += pos[2];
                                // The fourth and fifth cells are right-aligned and added to ad and
                                // pll through aut.tranformacadeadouble. Both sums restart at zero
                                // on each page, so every page totals only its own rows.
                                if (datas2[newq + 3] != null) { cb.ShowTextAligned(2, datas2[newq + 3], posleft, postoption, 0); ad += aut.tranformacadeadouble(datas2[newq + 3]); }
                                posleft += pos[3];
                                if (datas2[newq + 4] != null) { cb.ShowTextAligned(2, datas2[newq + 4], posleft, postoption, 0); pll += aut.tranformacadeadouble(datas2[newq + 4]); }
                                // newposx counts the rows on this page, so the break comes after
                                // the 38th row. newposy has already been advanced for that row, so
                                // it is not repeated on the next page.
                                if (newposx > 37) break;
                                postoption -= linefhead * 1.2f;
                            }
                            newq += canitdad1;

                        }
                        postoption = 40;
                        // Page totals are printed 40 points above the bottom edge, formatted by
                        // aut.FormatNumeroComayCent with argument 5.
                        cb.ShowTextAligned(2, aut.FormatNumeroComayCent( ad.ToString(),5), ((587) - pos[3]), postoption, 0);
                        cb.ShowTextAligned(2, aut.FormatNumeroComayCent( pll.ToString(),5), (587), postoption, 0);
                        // Another page follows while fewer than datas2.Length / 5 rows (integer
                        // division) have been consumed. For example, 200 entries are 40 rows: the
                        // first page draws rows 0 to 37, newposy is 38 < 40, so a second page
                        // draws rows 38 and 39 and then the loop stops. An empty datas2 still
                        // yields one page with zero totals.
                        if (newposy < (datas2.Length / canitdad1)) jandry = true;
                        cb.EndText();
           
                      if (Vercionestudiantyl)
                      {

                          datasalidasyactivado=true;
                          cb.SetFontAndSize(bf_c, 17f);
                          cb.BeginText();
                          cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", (newWidth - 420), (newHeight - 52), 90);
                          cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", (newWidth - 220), (newHeight - 52), 90);
                          cb.EndText();
                      }
                      // Without a student license, and only while the flag is still false, a
                      // 170-point VOID is drawn right-aligned 20 points from the right edge and
                      // 352 points below the top.
                      if (!datasalidasyactivado)
                      {
                          cb.SetFontAndSize(bf_b, 170.0f);
                          cb.BeginText();
                          cb.ShowTextAligned(2, "VOID", (newWidth - 20), (newHeight - 352), 0);
                          cb.EndText();
                      }

                    } while (jandry);
                }


                // Page three: each record in datas3 begins with an entry equal to dt.DSP and is
                // followed by five fields; each output page shows at most 31 records.
                if (id[3])//tercera
                {
                    int newposx = 0;
                    int newposyx = 0;
                    int aks = 0;
                    int newposz = 0;
                    bool jandry = false;
                    int localp = 30;
                    int yupiii = 1;
                    int merxx = 0;
                    // This first pass counts the markers into aks, and that count is what ends the
                    // page loop below.
                    for (int adh = 0; adh < datas3.Length; adh++)
                    {
                        if (datas3[adh] == dt.DSP)
                        {
                            aks += 1;
                            merxx++;
                            if (merxx > localp) { merxx = 0; yupiii += 1; }
                        }
                    }
                    do
                    {
                        jandry = false;
                        acm = 0;
                        posleft = newWidth;
                        postoption = newHeight;
                        linefhead = 12.1f;
                        posfrigth = 18.2f;
                        documento.NewPage();
                        PdfImportedPage page1 = writer.GetImportedPage(inputPdf, 3); //Obtenemos la tercera página del PDF de entrada
                        cb.AddTemplate(page1, 0, 0); //la colocamos en la posición indicada
                        cb.SetFontAndSize(bf_b, 8.5f);
                        cb.BeginText();
                        postoption -= linefhead * 7.8f;
                        posleft = 50;
                        cb.ShowTextAligned(0, datas[2] + " " + datas[4] + " " + datas[3], posleft, postoption, 0);//--- name 
                        //LINECANTIDAD#2
                        posfrigth -= 0.28f;
                        // Box spacing here is 18.2 − 0.28 = 17.92, starting at x 429, so the last
                        // datas[5] character lands at 429 + 8 × 17.92 = 572.36.
                        dsaoc = 429; //-angular
                        towordlen = postoption;
                        int d_s = 5;
                        datas[d_s] = datas[d_s].Replace("\\", "");
                        datas[d_s] = datas[d_s].Replace("/", "");
                        datas[d_s] = datas[d_s].Replace("-", "");
                        datas[d_s] = datas[d_s].Replace(".", "");
                        datas[d_s] = datas[d_s].Replace(",", "");
                        cb.SetFontAndSize(bf_b, 10.0f);
                        if (datas[d_s].Length > 8) cb.ShowTextAligned(0, datas[d_s].Substring(datas[d_s].Length - 9, 1), dsaoc, towordlen, 0);
                        dsaoc += posfrigth;
                        if (datas[d_s].Length > 7) cb.ShowTextAligned(0, datas[d_s].Substring(datas[d_s].Length - 8, 1), dsaoc, towordlen, 0);
                        dsaoc += posfrigth;
                        if (datas[d_s].Length > 6) cb.ShowTextAligned(0, datas[d_s].Substring(datas[d_s].Length - 7, 1), dsaoc, towordlen, 0);
                        dsaoc += posfrigth;
                        if (datas[d_s].Length > 5) cb.ShowTextAligned(0, datas[d_s].Substring(datas[d_s].Length - 6, 1), dsaoc, towordlen, 0);
                        dsaoc += posfrigth;
                        if (datas[d_s].Length > 4) cb.ShowTextAligned(0, datas[d_s].Substring(datas[d_s].Length - 5, 1), dsaoc, towordlen, 0);
                        dsaoc += posfrigth;
                        if (datas[d_s].Length > 3) cb.ShowTextAligned(0, datas[d_s].Substring(datas[d_s].Length - 4, 1), dsaoc, towordlen, 0);
                        dsaoc += posfrigth;
                        if (datas[d_s].Length > 2) cb.ShowTextAligned(0, datas[d_s].Substring(datas[d_s].Length - 3, 1), dsaoc, towordlen, 0);
                        dsaoc += posfrigth;
                        if (datas[d_s].Length > 1) cb.ShowTextAligned(0, datas[d_s].Substring(datas[d_s].Length - 2, 1), dsaoc, towordlen, 0);
                        dsaoc += posfrigth;
                        if (datas[d_s].Length > 0) cb.ShowTextAligned(0, datas[d_s].Substring(datas[d_s].Length - 1, 1), dsaoc, towordlen, 0);
                        cb.SetFontAndSize(bf_b, 8.0f);
                        postoption -= linefhead * 1.2f;
                        // Rows begin 175.9 points below the top edge, as on page two, and step
                        // down 14.52 points.
                        postoption -= 67;
                        // Columns start at 25, 60 and 346. The numeric cells are right-aligned at
                        // 346 + 136 + 3 = 485 and 485 + 100 + 3 = 588, and the totals go at 586 −
                        // 100 = 486 and 587.
                        pos[0] = 35;
                        pos[1] = 286;
                        pos[2] = 136;
                        pos[3] = 100;
                        pos[4] = 80;
                        pos[5] = 80;
                        double ad = 0;
                        double pll = 0;
                        newposx = 0;
                        acm = 28;

                        acm = 25;
                        // The scan restarts at newposyx, which after each page points just past
                        // the last drawn marker. A marker's fields are read at f + 1 to f + 5, so
                        // a marker among the last five entries raises an index error and the
                        // method returns false.
                        for (int f = newposyx; f < datas3.Length; f++)
                        {
                            if (datas3[f] == dt.DSP)
                            {
                                posleft = acm;
                                cb.ShowTextAligned(0, datas3[f + 1], posleft, postoption, 0);
                                posleft += pos[0];
                                cb.ShowTextAligned(0, datas3[f + 2], posleft, postoption, 0);
                                posleft += pos[1];
                                cb.ShowTextAligned(0, datas3[f + 3], posleft, postoption, 0);
                                posleft += pos[2] + 3;
                                {
                                    cb.ShowTextAligned(2, datas3[f + 4], posleft, postoption, 0);
                                    ad += aut.tranformacadeadouble(datas3[f + 4]);
                                }
                                posleft += pos[3] + 3;
                                {
                                    cb.ShowTextAligned(2, datas3[f + 5], posleft, postoption, 0);
                                    pll += aut.tranformacadeadouble(datas3[f + 5]);
                                }
                                // newposx counts records on this page and newposz counts them
                                // across all pages; newposyx takes each drawn marker's index so
                                // the next page can resume after it.
                                newposx++;
                                newposz++;
                                newposyx = f;
                                // The break comes after the 31st record on a page, because newposx
                                // must exceed localp (30).
                                if (newposx > localp) break;
                                postoption -= linefhead * 1.2f;
                            }
                        }
                        // Page totals go 60 points above the bottom edge and cover only this
                        // page's records.
                        postoption = 60;
                        cb.ShowTextAligned(2, aut.FormatNumeroComayCent(ad.ToString(),5), ((586) - pos[3]), postoption, 0);
                        cb.ShowTextAligned(2, aut.FormatNumeroComayCent(pll.ToString(), 5), (587), postoption, 0);
                        // Moving one past the last drawn marker keeps the next page from drawing
                        // it again. For example, 40 markers give a page of 31 records and then a
                        // page of 9, after which newposz equals aks and the loop stops; no markers
                        // still yields one page with zero totals.
                        newposyx += 1;
                        if (newposz < aks) jandry = true;
                        cb.EndText();
                        
                        if (Vercionestudiantyl)
                        {
                            datasalidasyactivado = true;
                            cb.SetFontAndSize(bf_c, 17.0f);
                            cb.BeginText();
                            cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", (newWidth - 420), (newHeight - 52), 90);
                            cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", (newWidth - 220), (newHeight - 52), 90);
                            cb.EndText();
                        }
                        if (!datasalidasyactivado)
                        {
                            cb.SetFontAndSize(bf_b, 170.0f);
                            cb.BeginText();
                            cb.EndText();
                        }
                    } while (jandry);
                }
                // Close finishes the file and releases the output stream; it is reached only when
                // every selected section has succeeded.
                documento.Close();
                return true;
            }
            catch (Exception e)
            {

                // A new Cautom receives code 1 and the exception message; the caller only sees
                // false.
                new Cautom().trampa(1, e.Message);
                return false;
            }
        }



        /// <summary>
        /// Copies every page of each file in sourceFiles, in array order, into destinationFile,
        /// creating or overwriting it, and returns true. An empty array or a source that cannot be
        /// read raises an exception that is caught, passed to Cautom.trampa with code 1, and turned
        /// into false.
        /// </summary>
        public bool Combinaarchibos(string destinationFile, string[] sourceFiles)
        {
            try
            {
                // The first reader is opened before the loop so that its first page can size the
                // document before Open; f then indexes the file being copied.
                int f = 0;
                // we create a reader for a certain document
                PdfReader reader = new PdfReader(sourceFiles[f]);
                // we retrieve the total number of pages
                int n = reader.NumberOfPages;
                // step 1: creation of a document-object
                Document document = new Document(reader.GetPageSizeWithRotation(1));

                // step 2: we create a writer that listens to the document
                PdfWriter writer = PdfWriter.GetInstance(document, new System.IO.FileStream(destinationFile, System.IO.FileMode.Create));
                // step 3: we open the document
                document.Open();
                PdfContentByte cb = writer.DirectContent;

                // reader and n always refer to sourceFiles[f]; they are replaced at the end of
                // each pass.
                while (f < sourceFiles.Length)
                {
                    PdfImportedPage page;
                    int rotation;
                    // iText numbers pages from 1, so pagina is incremented before use and runs
                    // from 1 to n.
                    int pagina = 0;

                    while (pagina < n)
                    {
                        pagina++;
                        // SetPageSize applies to the page begun by the following NewPage, so it
                        // must come first. Each output page then takes its source page's displayed
                        // size, with width and height swapped for pages rotated 90 or 270 degrees.
                        document.SetPageSize(reader.GetPageSizeWithRotation(pagina));
                        document.NewPage();

                        page = writer.GetImportedPage(reader, pagina);
                        rotation = reader.GetPageRotation(pagina);
                        if (rotation == 90 || rotation == 270)
                        {
                            // The matrix (0, −1, 1, 0, 0, H) maps a source point (x, y) to (y, H −
                            // x), where H is the rotated height. Example: a 612 × 792 page with
                            // rotation 90 gives a 792 × 612 output page, and the source origin
                            // lands at (0, 612), the top-left corner.
                            cb.AddTemplate(page, 0, -1f, 1f, 0, 0, reader.GetPageSizeWithRotation(pagina).Height);
                        }
                        else
                        {
                            // Unrotated pages are placed with the identity matrix at the origin.
                            cb.AddTemplate(page, 1f, 0, 0, 1f, 0, 0);
                        }
                    }
                    f++;
                    // The next reader is opened only while files remain, and n is refreshed so
                    // that the inner loop copies that file's page count.
                    if (f < sourceFiles.Length)
                    {
                        reader = new PdfReader(sourceFiles[f]);
                        // We retrieve the total number of pages
                        n = reader.NumberOfPages;
                    }
                }
                // step 5: we close the document
                document.Close();
                return true;
            }
            catch (Exception e)
            {

                String mensaje = e.Message;
                new Cautom().trampa(1, mensaje);
                return false;
            }


        }


        public int CountPageNo(string strFileName)
        {
           // Opens the file and returns its page count. Unlike the other public methods there is
           // no catch here, so a missing or invalid file raises an exception to the caller.
           PdfReader reader = new PdfReader(strFileName);
            return reader.NumberOfPages;
        }
    }
}
