/*
 * Lets the user tick which pages and schedules of the return to produce, then turns each ticked
 * choice into stored records for the current client and writes PDFs from them. button8_Click reads
 * the return's header record and passes it to imprimFiduciarios. That method fills a
 * ClassFIDUCIARIOS object with one record set per ticked schedule and generates the main PDF.
 * button8_Click then, if the extra-lines box is ticked, does the same with ClassFormalargNew.
 * Every read goes through the shared Cautom instance, whose encripta flag is set before each read.
 * The blank-forms box (checkBox59) and the chosen output folder steer both stages, and each
 * successful PDF is opened in the reader to preview or print.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

using automlib;

using System.Diagnostics;

namespace GarveMex

{
    public class Printfidecomisos : Form
    {
        private bool valff92;
        private string valbool821w;
        private bool valbool;
        private bool valff;
        private int valbool80;
        private string valbool81;
        private string valbool82;
        public bool Vercioprofecinal;
        private string[] dataspublica;

        private int tipoprog;

        private int tipoplanilla;

        private int vall;

        /// <summary>
        /// Set only in button8_Click, after the user picks a folder; once true it stays true while
        /// the form lives, so later runs keep writing to the last folder chosen.
        /// </summary>
        private bool valboojl80;
        private bool aDirectorio;
        private int lenguaje;
        private System.ComponentModel.IContainer components;
        private CheckBox checkBox229;
        private CheckBox checkBox228;
        private CheckBox checkBox227;
        private CheckBox checkBox226;
        private CheckBox checkBox225;
        private CheckBox checkBox182;
        private CheckBox checkBox222;
        private CheckBox checkBox221;
        private CheckBox checkBox113;
        private CheckBox checkBox59;
        private CheckBox checkBox58;
        private RadioButton radioButton2;
        private RadioButton radioButton1;
        private Button button8;
        private CheckBox checkBox24;
        private System.Drawing.Printing.PrintDocument printDocument1;
        private FolderBrowserDialog folderBrowserDialog1;
        private CheckBox checkBox1;
        private CheckBox checkBox2;
        private CheckBox checkBox3;
        private CheckBox checkBox4;
        private CheckBox checkBox5;
        private CheckBox checkBox6;
        private CheckBox checkBox20;
        private CheckBox checkBox112;
        private CheckBox checkBox111;
        private CheckBox checkBox110;
        private CheckBox checkBox40;
        private CheckBox checkBox39;
        private CheckBox checkBox7;
        private CheckBox checkBox30;
        private CheckBox checkBox28;
        private LinkLabel linkLabel12;
        private LinkLabel linkLabel11;
        private Label label8;
        private CheckBox checkBox8;
        private CheckBox checkBox9;
        private CheckBox checkBox10;

        public bool Borrador
        {
            get
            {
                return this.valff92;
            }
            set
            {
                this.valff92 = value;
            }
        }
        public string Vercionedicion
        {
            get
            {
                return this.valbool821w;
            }
            set
            {
                this.valbool821w = value;
            }
        }

        public bool datasalidasyactivado
        {
            get
            {
                return this.valbool;
            }
            set
            {
                this.valbool = value;
            }
        }

        public bool Vercionestudiantyl
        {
            get
            {
                return this.valff;
            }
            set
            {
                this.valff = value;
            }
        }

        public int EfileConfirmado
        {
            get
            {
                return this.valbool80;
            }
            set
            {
                this.valbool80 = value;
            }
        }
        public string Eileconfirmacionnum
        {
            get
            {
                return this.valbool81;
            }
            set
            {
                this.valbool81 = value;
            }
        }

        public string EFFechaHoradeRadicacion
        {
            get
            {
                return this.valbool82;
            }
            set
            {
                this.valbool82 = value;
            }
        }

        /// <summary>
        /// The client key that starts every record name read here; each read joins it, sometimes
        /// with a digit or letter, to a Clasedata key name.
        /// </summary>
        public string Clientid
        { 
            get
            {
                return this.clien;
            }
            set
            {
                this.clien = value;
            }
        }

        /// <summary>
        /// Passed with every record read and copied onto both PDF generators.
        /// </summary>
        public string Servidor
        {
            get
            {
                return this.servr;
            }
            set
            {
                this.servr = value;
            }
        }


        /// <summary>
        /// 1_siesIndividual, 2_Corp,3_otra
        /// </summary>
        public int syesIndi_1_siesCorp_2_otra_3
        {
            get
            {
                return this.tipoprog;
            }
            set
            {
                this.tipoprog = value;
            }
        }

        public int TipoPlanilla
        {
            get
            {
                return this.tipoplanilla;
            }
            set
            {
                this.tipoplanilla = value;
            }
        }
        public int TipodeEstadoSituacion
        {
            get
            {
                return this.vall;
            }
            set
            {
                this.vall = value;
            }
        }

        /// <summary>
        /// Copied onto both generators before they build their PDFs.
        /// </summary>
        public string Ano
        {
            get
            {
                return this.ano;
            }
            set
            {
                this.ano = value;
            }
        }

        public bool Verciongratis
        {
            get
            {
                return this.valboojl80;
            }
            set
            {
                this.valboojl80 = value;
            }
        }
        public string Topesegurososial
        {
            get
            {
                return this.sessrvr;
            }
            set
            {
                this.sessrvr = value;
            }
        }

        /// <summary>
        /// The one record reader used by both stages; its encripta flag carries over between calls,
        /// so each read sets it first.
        /// </summary>
        private Cautom c = new Cautom();
        /// <summary>
        /// Supplies the key names (AnejoK, AnejoFp2 and so on) that are joined to the client key to
        /// name each record.
        /// </summary>
        private Clasedata dt = new Clasedata();

        private string planillaaimprimirse= "";

       private string nombre = "";

        private string clien = "";

       public string nombrearchivoaguardar = "";

        private string temporal = "";

        private string servr = "";
        private string ano = "";
        private string sessrvr = "";

        /// <summary>
        /// Output folder picked by the user, always stored with a trailing backslash; it replaces
        /// c.DirecionDataI only while aDirectorio is true.
        /// </summary>
        private string adondevaElPDF = "";


   

     public Printfidecomisos()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Runs the whole print job for the ticked boxes: it may ask for an output folder, reads
        /// the header record, builds the main PDF through imprimFiduciarios, then builds the
        /// extra-lines PDF, with a wait window open from start to end.
        /// </summary>
        private void button8_Click(object sender, System.EventArgs e)
        {
            // Lets pending window messages run before the wait window appears, so the dialog's
            // last repaint is not held up by the work that follows.
            Application.DoEvents();
            // Closed by fd.parar() at the end of this handler; imprimFiduciarios catches its own
            // exceptions, so the close still runs when the main PDF fails.
            FormFavorEsperer fd = new FormFavorEsperer();
            fd.MdiParent = MdiParent;
            fd.Show();


            // The ShowDialog result is not checked; only a non-empty SelectedPath switches output
            // to the chosen folder.
            if (checkBox113.Checked)
            {
                folderBrowserDialog1.Description = "Favor de escoger le Folder para exportar los PDF's";
                folderBrowserDialog1.ShowDialog(this);
                if (folderBrowserDialog1.SelectedPath != "")
                {
                    aDirectorio = true;
                    adondevaElPDF = folderBrowserDialog1.SelectedPath;
                    adondevaElPDF = adondevaElPDF + "\\";
                }
            }
            // Forces lenguaje to 0 and unticks checkBox58, so the two language boxes are not both
            // on; both boxes are created hidden.
            if (checkBox24.Checked)
            {
                lenguaje = 0;
                checkBox58.Checked = false;
            }

            c.encripta = false;

            // The new 20-item array is replaced straight away by the record read, so its size has
            // no effect.
            string[] DatosEntrada = new string[20];

            // The header record is the only read in this handler done with encripta on, and the
            // flag is turned off again right after.
            c.encripta = true;
            DatosEntrada = c.BinRecordLectorI(this.clien + dt.Intro, this.Servidor);
            c.encripta = false;
            // Filler record of 270 entries, each four spaces, used for blank forms and for records
            // that could not be read.
            string[] nada = new string[270];
            for (int i = 0; i < nada.Length; i++)
            {
                nada[i] = "    ";
            }

            // Blank-forms mode is checked before the null test, so the header always ends up as
            // filler when the box is ticked, whatever the read returned.
            if (checkBox59.Checked)
            {
                DatosEntrada = nada;
            }

            if (DatosEntrada == null)
            {
                DatosEntrada = nada;
            }

            // The main return and all ticked schedules are produced first, so their PDF opens
            // before any extra-lines PDF.
            this.imprimFiduciarios(DatosEntrada);

            ClassFormalargNew f = new ClassFormalargNew();

            // Only anejos[0] is ever set here, and only when the extra-lines box is ticked.
            bool[] anejos = new bool[6];
            bool anejot18 = false;

            if (checkBox20.Checked)
            {
                anejot18 = true;
                anejos[0] = true;
            }
            // Builds a separate PDF of the extra lines for schedules D and F. The F parts are read
            // under keys with digit prefixes "1" to "5" before AnejoFp2, and the D parts under
            // AnejoDcb and AnejoDp3.
            if (anejot18)
            {

              
                f.Fdatas2 = c.BinRecordLectorI(this.clien + dt.AnejoFp2, this.Servidor);
                f.Fdatas2x = c.BinRecordLectorI(this.clien + "1" + dt.AnejoFp2, this.Servidor);

                f.FFdatalistvieu1 = c.BinRecordLectorI(this.clien + "2" + dt.AnejoFp2, this.Servidor);
                f.Ffdatalistview2 = c.BinRecordLectorI(this.clien + "3" + dt.AnejoFp2, this.Servidor);
                f.Ffdatalistview3 = c.BinRecordLectorI(this.clien + "4" + dt.AnejoFp2, this.Servidor);
                f.Fdatas6 = c.BinRecordLectorI(this.clien + "5" + dt.AnejoFp2, this.Servidor);
                f.Ddatasi = c.BinRecordLectorI(this.clien + dt.AnejoDcb, this.Servidor);
                f.Ddatasii = c.BinRecordLectorI(this.clien + dt.AnejoDp3, this.Servidor);

               


                // Only these four records are swapped for filler when missing; the three list-view
                // records and Fdatas6 are passed on as read.
                if (f.Fdatas2 == null)
                {
                    f.Fdatas2 = nada;
                }

                if (f.Fdatas2x == null)
                {
                    f.Fdatas2x = nada;
                }

                if (f.Ddatasi == null)
                {
                    f.Ddatasi = nada;
                }
                if (f.Ddatasii == null)
                {
                    f.Ddatasii = nada;
                }
              

                  
                
                // In blank mode Ddatasiii is set as well, although it is not read above.
                if (checkBox59.Checked)
                {
                    f.Fdatas2 = nada;
                    f.Fdatas2x = nada;
                    f.Ddatasi = nada;
                    f.Ddatasii = nada;
                    f.Ddatasiii = nada;
                    f.FFdatalistvieu1 = nada;
                    f.Ffdatalistview2 = nada;
                    f.Ffdatalistview3 = nada;

                }

                // Fixed settings for this generator: UsarCO off, estadopersonalfinalano "1", and
                // basio following the blank-forms box.
                f.especialista = this.Vercioprofecinal;

                f.UsarCO = false;
                f.estadopersonalfinalano = "1";
                f.basio = checkBox59.Checked;


             


                f.Ano = this.Ano;

                f.Verciongratis = this.Verciongratis;

                f.Vercionestudiantyl = this.Vercionestudiantyl;

                f.datasalidasyactivado = this.datasalidasyactivado;


                // The default output folder comes from the reader; a folder picked earlier in this
                // handler, or in any earlier run, replaces it.
                f.Direcion_Generar_pdf = c.DirecionDataI;

                if (aDirectorio)
                {
                    f.Direcion_Generar_pdf = adondevaElPDF;
                }

                string parms = "";

                f.Servidor = this.Servidor;

                // The reader is launched only when Lineaextrad_Individuo_f returns true; on false
                // nothing is shown. With PREVIEW selected the file path alone is passed; otherwise
                // " /p " is put in front, so "C:\out\x.pdf" becomes " /p C:\out\x.pdf" and the
                // file goes to the printer instead.
                if (f.Lineaextrad_Individuo_f(DatosEntrada, anejos))
                {
                    string prog = "AcroRd32.exe";
                    if (radioButton1.Checked)
                    {
                        parms = f.pdf_generado;
                    }
                    else
                    {
                        parms = " /p " + f.pdf_generado;
                    }

                    lasador_de_programas silauncher = new lasador_de_programas(prog, parms, true, "");

                    silauncher.Launch();
                }
            }

            // Closes the wait window opened at the start of the handler.
            fd.parar();
        }

        private void Printfidecomisos_Load(object sender, System.EventArgs e)
        {
        }


        /// <summary>
        /// Fills one ClassFIDUCIARIOS object from the ticked boxes, using heding as the return's
        /// header record. auxx4 turns true as soon as any page or schedule is ticked; when it is
        /// still false at the end, no PDF is made. Each schedule block reads its own records, falls
        /// back to filler when a record is missing, and sets the matching CKBAnejo flag.
        /// </summary>
        private void imprimFiduciarios(string[] heding)
        {
            try
            { 
                bool auxx42 = false;
                bool auxx4 =false;


                // Indexes 1 and 2 carry the choice of page 1 and page 2 of the return; the other
                // indexes stay false.
                bool[] anejos = new bool[40];

                if (checkBox221.Checked) 
                {
                    auxx4  = true;
                    anejos[1] = true;
                }
                if (checkBox222.Checked)
                {
                    auxx4 = true;
                    anejos[2] = true;
                }

                // A larger filler than the header's, with 570 four-space entries. The fallbacks
                // that write into it, such as Kdatas[0] = dt.DSP, take a copy of it.
                string[] nada = new string[570];
                for (int i = 0; i < nada.Length; i++)
                {
                    nada[i] = "    ";
                }

                ClassFormalargNew F = new ClassFormalargNew();

                F.Clientid = this.Clientid;

                if (checkBox182.Checked)
                {
                    F.CKBAnejoA2 = true;
                    auxx4 = true;
                    // The A2 record is passed on even when the read returns null; only blank-forms
                    // mode swaps it for filler.
                    string[] anejoA2 = c.BinRecordLectorI(this.clien + dt.AnejoA2, this.Servidor);
                    F.Anejoa2 = anejoA2;
                    if (checkBox59.Checked)
                    {
                        F.Anejoa2 = nada;
                    }
                }


                if (checkBox225.Checked)
                {
                    c.encripta = false;
                    F.Bdatas = c.BinRecordLectorI(this.clien + dt.AnejoB, this.Servidor);
                    F.Bdatas1 = c.BinRecordLectorI(this.clien + dt.AnejoBcb, this.Servidor); ;
                    F.CKBAnejoB = true;
                    auxx4 = true;
                    if (checkBox59.Checked)
                    {
                        F.Bdatas = nada;
                        F.Bdatas1 = nada;
                    }
                }

                // Any of the five depreciation boxes turns on schedule E; each box then fills its
                // own slot in the name list below.
                if (checkBox111.Checked)
                    auxx42 =true; 
                if (checkBox40.Checked)
                    auxx42 = true;
                if (checkBox110.Checked)
                     auxx42 = true;
                if (checkBox112.Checked)
                     auxx42 = true;
                if (checkBox9.Checked)
                     auxx42 = true;

                if (auxx42)
                {
                    auxx4 = true;
                    // Names of the E records to print: slot 0 is K, 1 is L, 2 is M, 3 is N and 4
                    // is J; "1" marks a slot with no record. For example, ticking the K and L
                    // boxes gives [AnejoEk, AnejoEl, "1", "1", "1", "1", "1"].
                    string[] auxanejosE = new string[7];
                    auxanejosE[0] = "1";
                    auxanejosE[1] = "1";
                    auxanejosE[2] = "1";
                    auxanejosE[3] = "1";
                    auxanejosE[4] = "1";
                    auxanejosE[5] = "1";
                    auxanejosE[6] = "1";

                    if (checkBox111.Checked)
                        auxanejosE[0] = dt.AnejoEk;   
                    if (checkBox40.Checked)
                        auxanejosE[1] = dt.AnejoEl; 
                    if (checkBox110.Checked)
                        auxanejosE[2] = dt.AnejoEm; 
                    if (checkBox112.Checked)
                        auxanejosE[3] = dt.AnejoEn; 
                    if (checkBox9.Checked)
                        auxanejosE[4] = dt.AnejoEj; 


                    // Blank mode sets slot 5 to "2" and resets slots 0 to 4 to "1", so that one
                    // blank E page prints; with K and L ticked the list becomes [ "1", "1", "1",
                    // "1", "1", "2", "1" ].
                    if (checkBox59.Checked)
                    {
                        auxanejosE[5] = "2";

                        auxanejosE[0] = "1";
                        auxanejosE[1] = "1";
                        auxanejosE[2] = "1";
                        auxanejosE[3] = "1";
                        auxanejosE[4] = "1";
                    }

                    F.arraytemporero = nada;
                    F.Enombres = auxanejosE;

                    F.CKBAnejoE = true;
                    c.encripta = false;
                    // Edatas1 is read after the name list is set and is not swapped for filler,
                    // not even in blank mode.
                    F.Edatas1 = c.BinRecordLectorI(this.clien + dt.AnejoE1, this.Servidor);
                }



                if (checkBox226.Checked)
                {
                   
                    F.Cdatas = c.BinRecordLectorI(this.clien + dt.AnejoC, this.Servidor); ;
                    F.CKBAnejoC = true;
                    auxx4 = true;


                    if (checkBox59.Checked)
                    {
                        F.Cdatas = nada;
                    }
                }

                // Reads four D records: the main one, AnejoDcb, AnejoDp3, and AnejoDp3 with a "1"
                // prefix. All four become filler in blank mode, but none is checked for null.
                if (checkBox227.Checked)
                {
                    auxx4 = true;
                    c.encripta = false;
                    F.Ddatas = c.BinRecordLectorI(this.clien + dt.AnejoD, this.Servidor); ;

                    F.Ddatasi = c.BinRecordLectorI(this.clien + dt.AnejoDcb, this.Servidor);

                    F.Ddatasii = c.BinRecordLectorI(this.clien + dt.AnejoDp3, this.Servidor);

                    F.DdatasiiD = c.BinRecordLectorI(this.clien + "1"+ dt.AnejoDp3, this.Servidor);

                    F.CKBAnejoDp = true;


                    F.CKBAnejoD = true;


                    if (checkBox59.Checked)
                    {
                        F.Ddatas = nada;
                        F.Ddatasi = nada;
                        F.Ddatasii = nada;

                        F.DdatasiiD = nada;
                    }



                }

                // The same box, checkBox228, turns on all three F flags; the three blocks differ
                // only in which flag they set.
                bool auxInf = false;
                if (checkBox228.Checked)
                {
                    auxInf = true;
                    F.CKBAnejoF = true;
                    auxx4 = true;
                }


                if (checkBox228.Checked)
                {
                    auxInf = true;
                    F.CKBAnejoF2 = true;
                    auxx42 = true;
                }

                if (checkBox228.Checked)
                {
                    auxInf = true;
                    F.CKBAnejoF3 = true;
                    auxx42 = true;
                }

                // The F records use a letter "F" prefix before AnejoF and digit prefixes "2" to
                // "5" before AnejoFp2. Any of the five that is missing becomes filler.
                if (auxInf)
                {
                    auxx4 = true;

                    F.FFdatas = c.BinRecordLectorI(this.clien + "F" +dt.AnejoF, this.Servidor);
                    F.FFdatalistvieu1 = c.BinRecordLectorI(this.clien + "2" +dt.AnejoFp2, this.Servidor);
                    F.Ffdatalistview2 = c.BinRecordLectorI(this.clien + "3" + dt.AnejoFp2, this.Servidor);
                    F.Ffdatalistview3 = c.BinRecordLectorI(this.clien + "4" + dt.AnejoFp2, this.Servidor);
                    F.Fdatas6 = c.BinRecordLectorI(this.clien + "5" + dt.AnejoFp2, this.Servidor);

                    if (F.FFdatas == null)
                    {
                        F.FFdatas = nada;
                    }

                    if (F.FFdatalistvieu1 == null)
                    {
                        F.FFdatalistvieu1 = nada;
                    }

                    if (F.Ffdatalistview2 == null)
                    {
                        F.Ffdatalistview2 = nada;
                    }

                    if (F.Ffdatalistview3 == null)
                    {
                        F.Ffdatalistview3 = nada;
                    }
                    if (F.Fdatas6 == null)
                    {
                        F.Fdatas6 = nada;
                    }
                    if (checkBox59.Checked)
                    {
                        F.FFdatas = nada;
                        F.FFdatalistvieu1 = nada;
                        F.Ffdatalistview2 = nada;
                        F.Ffdatalistview3 = nada;
                        F.Fdatas6 = nada;

                    }
                    // Blank mode also fills Fdatas, Fdatas2 and Fdatas2x, which are not read in
                    // this block.
                    if (checkBox59.Checked)
                
                        {
                        F.Fdatas = nada;
                        F.Fdatas2 = nada;
                        F.Fdatas2x = nada;
                    }
                }


                // The K, L, M, N, J and X blocks share one pattern: a missing record or blank mode
                // gives filler with its first entry set to dt.DSP.
                if (checkBox1.Checked)
                {
                  
                    c.encripta = false;
                    F.Kdatas = c.BinRecordLectorI(this.clien + dt.AnejoK, this.Servidor);
                    if (F.Kdatas == null || checkBox59.Checked)
                    {
                        F.Kdatas = (string[])nada.Clone();

                        F.Kdatas[0] = dt.DSP;
                    }
                    F.CKBAnejoK = true;
                    auxx4 = true;

                }

                if (checkBox2.Checked)
                {                    
                    c.encripta = false;
                    F.Ldatas = c.BinRecordLectorI(this.clien + dt.AnejoL, this.Servidor);
                    if (F.Ldatas == null || checkBox59.Checked)
                    {
                        F.Ldatas = (string[])nada.Clone();

                        F.Ldatas[0] = dt.DSP;
                    }
                    F.CKBAnejoL = true;
                    auxx4 = true;
                }

                if (checkBox3.Checked)
                {
                    
                    c.encripta = false;
                    F.Mdatas = c.BinRecordLectorI(this.clien + dt.AnejoM, this.Servidor);
                    if (F.Mdatas == null || checkBox59.Checked)
                    {
                        F.Mdatas = (string[])nada.Clone();

                        F.Mdatas[0] = dt.DSP;
                    }

                    F.CKBAnejoM = true;
                    auxx4 = true;
                }
                if (checkBox4.Checked)
                {
                    c.encripta = false;
                    F.Ndatas = c.BinRecordLectorI(this.clien + dt.AnejoN, this.Servidor);
                    if (F.Ndatas == null || checkBox59.Checked)
                    {
                        F.Ndatas = (string[])nada.Clone();

                        F.Ndatas[0] = dt.DSP;
                    }

                    F.CKBAnejoN = true;
                    auxx4 = true;
                }
                if (checkBox5.Checked)
                {
                    c.encripta = false;
                    F.CKBAnejoO = true;
                    auxx4 = true;


                    F.Odatas = c.BinRecordLectorI(this.clien + dt.AnejoO, this.Servidor);
                    if (F.Odatas == null || checkBox59.Checked)
                    {
                        F.Odatas = nada;
                    }
                }

               

                // Each R record that is null becomes filler on its own, and in blank mode both R
                // records become filler.
                if (checkBox6.Checked)
                {
                    c.encripta = false;
                    F.R1datas = c.BinRecordLectorI(this.clien + "1" + dt.AnejoR, this.Servidor);
				    F.Rdatas = c.BinRecordLectorI(this.clien + dt.AnejoR, this.Servidor);
    				F.CKBAnejoR = true;
					auxx4 = true;
                    if (F.Rdatas == null || checkBox59.Checked)
                    {
                        F.Rdatas = nada;
                    }
                    if (F.R1datas == null || checkBox59.Checked)
                    {
                        F.R1datas = nada;
                    }

				}

                if (checkBox7.Checked)
                {
                    auxx4 = true;
                    F.CKBAnejoIE = true;
                    c.encripta = false;
		    		F.IEdatas = c.BinRecordLectorI(this.clien +dt.AnejoIE, this.Servidor);
                    if (checkBox59.Checked || F.IEdatas == null)
                    {
                        F.IEdatas = nada;
                    }
                }

                // The W2data record is read with encripta on and Inf7C with it off, so the order
                // of the flag changes matters here.
                if (checkBox229.Checked)
                {
                    c.encripta = true;
                    F.Hdatas = c.BinRecordLectorI(this.clien + dt.W2data, this.Servidor);

                    c.encripta = false;
                    F.HdatasinF = c.BinRecordLectorI(this.clien + dt.Inf7C, this.Servidor);

                    c.encripta = false;
                    F.CKBAnejoH = true;
                    auxx4 = true;
                    // HdatasinF gets its own copy of the filler, so entry 51 is first set to ""
                    // and then to "1"; in the end entry 0 holds dt.DSP and entry 51 holds "1".
                    if (checkBox59.Checked || F.HdatasinF == null)
                    {
                        F.HdatasinF = (string[])nada.Clone();
                        F.HdatasinF[51] = "";
                        F.HdatasinF[0] =dt.DSP;
                        F.HdatasinF[51] = "1";

                    }
                }

                // checkBox30 and checkBox28 are created hidden, so the W and V blocks run only if
                // those boxes are ticked some other way.
                if (checkBox30.Checked)
                {
                    F.CKBAnejoW = true;
                    auxx4 = true;


                    c.encripta = false;
                    F.Wdatas = c.BinRecordLectorI(this.clien +dt .AnejoW, this.Servidor);
                    F.Wdatas2 = c.BinRecordLectorI(this.clien + "1" + dt.AnejoW, this.Servidor);

                    if (checkBox59.Checked || F.Wdatas == null)
                    {
                        F.Wdatas = nada;

                    }
                    if (checkBox59.Checked || F.Wdatas2 == null)
                    {
                        F.Wdatas2 = nada;

                    }

                }

                if (checkBox28.Checked)
                {
                    c.encripta = false;
                    F.Vdatas = c.BinRecordLectorI(this.clien + dt.AnejoV, this.Servidor);
                    F.CKBAnejoV = true;
                    auxx4 = true;
                    if (checkBox59.Checked || F.Vdatas == null)
                    {
                        F.Vdatas = nada;
                    }
                }
                if (checkBox8.Checked)
                {
                 
                   
                    F.CKBAnejoJ = true;
                    auxx4 = true;

                    c.encripta = false;

                    F.Jdatas = c.BinRecordLectorI(this.clien + dt.AnejoJ, this.Servidor);
                    if (F.Jdatas == null || checkBox59.Checked)
                    {
                        F.Jdatas = (string[])nada.Clone();

                        F.Jdatas[0] = dt.DSP;
                    }
                }

                if (checkBox10.Checked)
                {
                   

                    F.CKBAnejoX = true;
                    auxx4 = true;

                    c.encripta = false;
                    F.AnejoX = c.BinRecordLectorI(this.clien + dt.AnejoX, this.Servidor);
                    if (F.AnejoX == null || checkBox59.Checked)
                    {
                        F.AnejoX = (string[])nada.Clone();

                        F.AnejoX[0] = dt.DSP;
                    }
                }


                // The general record read under dt.incent is fetched only when something was
                // ticked, then becomes filler if missing or in blank mode. Run details, output
                // folder and e-file fields are copied onto F just before generation.
                if (auxx4)
                {

                    c.encripta = false;
                    F.datas = c.BinRecordLectorI(this.clien + dt.incent, this.Servidor); ;
                    if (F.datas == null || checkBox59.Checked)
                    {
                        F.datas = nada;
                    }

                    if (checkBox59.Checked)
                    {
                        F.basio = true;
                    }


                    F.Ano = this.Ano;
                    F.datasalidasyactivado = this.datasalidasyactivado;

                    F.Direcion_Generar_pdf = c.DirecionDataI;

                    F.Vercionestudiantyl = this.Vercionestudiantyl;

                    F.EFFechaHoradeRadicacion = this.EFFechaHoradeRadicacion;

                    F.Eileconfirmacionnum = this.Eileconfirmacionnum;

            

                    F.Servidor = this.Servidor;

                    if (aDirectorio)
                    {
                        F.Direcion_Generar_pdf = adondevaElPDF;
                    }

                    string parms = "";

                    // A false result from Fiduciarios shows a message saying the reader may still
                    // have this PDF open; on true the reader is launched in the same
                    // preview-or-print way as in button8_Click.
                    if (F.Fiduciarios(heding, anejos))
                    {
                        string prog = "AcroRd32.exe";
                        if (radioButton1.Checked)
                        {
                            parms = F.pdf_generado;
                        }
                        else
                        {
                            parms = " /p " + F.pdf_generado;
                        }

                        lasador_de_programas silauncher = new lasador_de_programas(prog, parms, true, "");

                        silauncher.Launch();
                    }
                    else
                    {
                        MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + F.pdf_generado + " abierto, \n verificar y intentar de nuevo.??");
                    }
                }

                // Both pages of the return are unticked after every run, even a failed one, so a
                // repeat run prints only the schedules unless the pages are ticked again.
                checkBox221.Checked = false;
                checkBox222.Checked = false;
            }
            catch (Exception ex)
            {
                c.trampa(1, ex.Message);
            }



        }


        private void checkBox7_CheckedChanged(object sender, System.EventArgs e)
        {

        }

        /// <summary>
        /// Opens the download page in whatever handles web links on the machine.
        /// </summary>
        private void linkLabel11_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            Process.Start("https://get.adobe.com/reader/");
        }

        /// <summary>
        /// Opens a file-server listing for an older reader release through the shell's handler for
        /// that kind of link.
        /// </summary>
        private void linkLabel12_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            Process.Start("ftp://ftp.adobe.com/pub/adobe/reader/win/9.x/9.5.0/en_US/");
        }

        /// <summary>
        /// Frees the designer components container, which the designer code in this class never
        /// sets, along with the form's own resources.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds the layout and wires only these events: button8's Click, checkBox7's
        /// CheckedChanged, both link labels, and the form's Load. PREVIEW starts selected, so
        /// output opens on screen unless PRINT is chosen. The two language boxes and the W and V
        /// boxes are created hidden.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Printfidecomisos));
            this.checkBox229 = new CheckBox();
            this.checkBox228 = new CheckBox();
            this.checkBox227 = new CheckBox();
            this.checkBox226 = new CheckBox();
            this.checkBox225 = new CheckBox();
            this.checkBox182 = new CheckBox();
            this.checkBox222 = new CheckBox();
            this.checkBox221 = new CheckBox();
            this.checkBox113 = new CheckBox();
            this.checkBox59 = new CheckBox();
            this.checkBox58 = new CheckBox();
            this.radioButton2 = new RadioButton();
            this.radioButton1 = new RadioButton();
            this.button8 = new Button();
            this.checkBox24 = new CheckBox();
            this.printDocument1 = new System.Drawing.Printing.PrintDocument();
            this.folderBrowserDialog1 = new FolderBrowserDialog();
            this.checkBox1 = new CheckBox();
            this.checkBox2 = new CheckBox();
            this.checkBox3 = new CheckBox();
            this.checkBox4 = new CheckBox();
            this.checkBox5 = new CheckBox();
            this.checkBox6 = new CheckBox();
            this.checkBox20 = new CheckBox();
            this.checkBox112 = new CheckBox();
            this.checkBox111 = new CheckBox();
            this.checkBox110 = new CheckBox();
            this.checkBox40 = new CheckBox();
            this.checkBox39 = new CheckBox();
            this.checkBox7 = new CheckBox();
            this.checkBox30 = new CheckBox();
            this.checkBox28 = new CheckBox();
            this.linkLabel12 = new LinkLabel();
            this.linkLabel11 = new LinkLabel();
            this.label8 = new Label();
            this.checkBox8 = new CheckBox();
            this.checkBox9 = new CheckBox();
            this.checkBox10 = new CheckBox();
            this.SuspendLayout();
            // 
            // checkBox229
            // 
            this.checkBox229.AutoSize = true;
            this.checkBox229.BackColor = Color.Black;
            this.checkBox229.Font = new Font("Arial", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.checkBox229.ForeColor = Color.Tan;
            this.checkBox229.Location = new Point(3, 320);
            this.checkBox229.Name = "checkBox229";
            this.checkBox229.Size = new Size(270, 18);
            this.checkBox229.TabIndex = 225;
            this.checkBox229.Text = "ANEJO H INGRESO ANUALIDADES O PENSIONES";
            this.checkBox229.UseVisualStyleBackColor = false;
            // 
            // checkBox228
            // 
            this.checkBox228.AutoSize = true;
            this.checkBox228.BackColor = Color.Black;
            this.checkBox228.Font = new Font("Arial", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.checkBox228.ForeColor = Color.Tan;
            this.checkBox228.Location = new Point(3, 301);
            this.checkBox228.Name = "checkBox228";
            this.checkBox228.Size = new Size(190, 18);
            this.checkBox228.TabIndex = 224;
            this.checkBox228.Text = "ANEJO F y FF OTROS INGRESOS";
            this.checkBox228.UseVisualStyleBackColor = false;
            // 
            // checkBox227
            // 
            this.checkBox227.AutoSize = true;
            this.checkBox227.BackColor = Color.Black;
            this.checkBox227.Font = new Font("Arial", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.checkBox227.ForeColor = Color.Tan;
            this.checkBox227.Location = new Point(3, 172);
            this.checkBox227.Name = "checkBox227";
            this.checkBox227.Size = new Size(262, 18);
            this.checkBox227.TabIndex = 223;
            this.checkBox227.Text = "ANEJO D GANANC Y PERD ACTIVOS CAPITAL";
            this.checkBox227.UseVisualStyleBackColor = false;
            // 
            // checkBox226
            // 
            this.checkBox226.AutoSize = true;
            this.checkBox226.BackColor = Color.Black;
            this.checkBox226.Font = new Font("Arial", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.checkBox226.ForeColor = Color.Tan;
            this.checkBox226.Location = new Point(3, 151);
            this.checkBox226.Name = "checkBox226";
            this.checkBox226.Size = new Size(294, 18);
            this.checkBox226.TabIndex = 222;
            this.checkBox226.Text = "ANEJO C CRED. CONTRIB. PAGADAS OTROS PAISES";
            this.checkBox226.UseVisualStyleBackColor = false;
            // 
            // checkBox225
            // 
            this.checkBox225.AutoSize = true;
            this.checkBox225.BackColor = Color.Black;
            this.checkBox225.Font = new Font("Arial", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.checkBox225.ForeColor = Color.Tan;
            this.checkBox225.Location = new Point(3, 136);
            this.checkBox225.Name = "checkBox225";
            this.checkBox225.Size = new Size(259, 18);
            this.checkBox225.TabIndex = 221;
            this.checkBox225.Text = "ANEJO B RECOBRO CRED, PAGOS Y RETENC. ";
            this.checkBox225.UseVisualStyleBackColor = false;
            // 
            // checkBox182
            // 
            this.checkBox182.AutoSize = true;
            this.checkBox182.BackColor = Color.Black;
            this.checkBox182.Font = new Font("Arial", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.checkBox182.ForeColor = Color.Tan;
            this.checkBox182.Location = new Point(3, 119);
            this.checkBox182.Name = "checkBox182";
            this.checkBox182.Size = new Size(211, 18);
            this.checkBox182.TabIndex = 220;
            this.checkBox182.Text = "ANEJO A2 TASAS PREFERENCIALES";
            this.checkBox182.UseVisualStyleBackColor = false;
            // 
            // checkBox222
            // 
            this.checkBox222.AutoSize = true;
            this.checkBox222.BackColor = Color.Black;
            this.checkBox222.Font = new Font("Arial", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.checkBox222.ForeColor = Color.Tan;
            this.checkBox222.Location = new Point(3, 92);
            this.checkBox222.Name = "checkBox222";
            this.checkBox222.Size = new Size(526, 18);
            this.checkBox222.TabIndex = 219;
            this.checkBox222.Text = "PLANILLA DE CONTRIB SOBRE INGRESOS DE FIDUCIARIOS (SUCESIONES Y FIDEICOMISOS) PAG 2";
            this.checkBox222.UseVisualStyleBackColor = false;
            // 
            // checkBox221
            // 
            this.checkBox221.AutoSize = true;
            this.checkBox221.BackColor = Color.Black;
            this.checkBox221.Font = new Font("Arial", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.checkBox221.ForeColor = Color.Tan;
            this.checkBox221.Location = new Point(3, 68);
            this.checkBox221.Name = "checkBox221";
            this.checkBox221.Size = new Size(526, 18);
            this.checkBox221.TabIndex = 218;
            this.checkBox221.Text = "PLANILLA DE CONTRIB SOBRE INGRESOS DE FIDUCIARIOS (SUCESIONES Y FIDEICOMISOS) PAG 1";
            this.checkBox221.UseVisualStyleBackColor = false;
            // 
            // checkBox113
            // 
            this.checkBox113.AutoSize = true;
            this.checkBox113.Font = new Font("Microsoft Sans Serif", 9F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.checkBox113.Location = new Point(198, 12);
            this.checkBox113.Name = "checkBox113";
            this.checkBox113.Size = new Size(156, 19);
            this.checkBox113.TabIndex = 232;
            this.checkBox113.Text = "SAVE / DIRECTORIO";
            // 
            // checkBox59
            // 
            this.checkBox59.AutoSize = true;
            this.checkBox59.Font = new Font("Microsoft Sans Serif", 9F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.checkBox59.Location = new Point(198, 34);
            this.checkBox59.Name = "checkBox59";
            this.checkBox59.Size = new Size(164, 19);
            this.checkBox59.TabIndex = 231;
            this.checkBox59.Text = "FORMAS EN BLANCO";
            // 
            // checkBox58
            // 
            this.checkBox58.AutoSize = true;
            this.checkBox58.Font = new Font("Microsoft Sans Serif", 9F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.checkBox58.Location = new Point(17, 34);
            this.checkBox58.Name = "checkBox58";
            this.checkBox58.Size = new Size(76, 19);
            this.checkBox58.TabIndex = 230;
            this.checkBox58.Text = "INGLES";
            this.checkBox58.Visible = false;
            // 
            // radioButton2
            // 
            this.radioButton2.AutoSize = true;
            this.radioButton2.Font = new Font("Microsoft Sans Serif", 9F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.radioButton2.Location = new Point(105, 34);
            this.radioButton2.Name = "radioButton2";
            this.radioButton2.Size = new Size(70, 19);
            this.radioButton2.TabIndex = 229;
            this.radioButton2.Text = "PRINT ";
            // 
            // radioButton1
            // 
            this.radioButton1.AutoSize = true;
            this.radioButton1.Checked = true;
            this.radioButton1.Font = new Font("Microsoft Sans Serif", 9F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.radioButton1.Location = new Point(105, 12);
            this.radioButton1.Name = "radioButton1";
            this.radioButton1.Size = new Size(86, 19);
            this.radioButton1.TabIndex = 228;
            this.radioButton1.TabStop = true;
            this.radioButton1.Text = "PREVIEW";
            // 
            // button8
            // 
            this.button8.BackColor = Color.PeachPuff;
            this.button8.FlatStyle = FlatStyle.Flat;
            this.button8.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.button8.ForeColor = SystemColors.ControlText;
            this.button8.Image = ((Image)(resources.GetObject("button8.Image")));
            this.button8.ImageAlign = ContentAlignment.MiddleRight;
            this.button8.Location = new Point(444, 12);
            this.button8.Name = "button8";
            this.button8.Size = new Size(153, 43);
            this.button8.TabIndex = 227;
            this.button8.Text = "IMPRIMIR LOS FORMULARIOS";
            this.button8.TextAlign = ContentAlignment.MiddleLeft;
            this.button8.UseVisualStyleBackColor = false;
            this.button8.Click += new EventHandler(this.button8_Click);
            // 
            // checkBox24
            // 
            this.checkBox24.AutoSize = true;
            this.checkBox24.Font = new Font("Microsoft Sans Serif", 9F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.checkBox24.Location = new Point(17, 12);
            this.checkBox24.Name = "checkBox24";
            this.checkBox24.Size = new Size(89, 19);
            this.checkBox24.TabIndex = 226;
            this.checkBox24.Text = "ESPAÑOL";
            this.checkBox24.Visible = false;
            // 
            // checkBox1
            // 
            this.checkBox1.AutoSize = true;
            this.checkBox1.BackColor = Color.Black;
            this.checkBox1.Font = new Font("Arial", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.checkBox1.ForeColor = Color.Tan;
            this.checkBox1.Location = new Point(312, 169);
            this.checkBox1.Name = "checkBox1";
            this.checkBox1.Size = new Size(241, 18);
            this.checkBox1.TabIndex = 233;
            this.checkBox1.Text = "ANEJO K INGRESO INDUSTRIA O NEGOCIO";
            this.checkBox1.UseVisualStyleBackColor = false;
            // 
            // checkBox2
            // 
            this.checkBox2.AutoSize = true;
            this.checkBox2.BackColor = Color.Black;
            this.checkBox2.Font = new Font("Arial", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.checkBox2.ForeColor = Color.Tan;
            this.checkBox2.Location = new Point(312, 188);
            this.checkBox2.Name = "checkBox2";
            this.checkBox2.Size = new Size(215, 18);
            this.checkBox2.TabIndex = 234;
            this.checkBox2.Text = "ANEJO L INGRESO DE AGRICULTURA";
            this.checkBox2.UseVisualStyleBackColor = false;
            // 
            // checkBox3
            // 
            this.checkBox3.AutoSize = true;
            this.checkBox3.BackColor = Color.Black;
            this.checkBox3.Font = new Font("Arial", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.checkBox3.ForeColor = Color.Tan;
            this.checkBox3.Location = new Point(312, 210);
            this.checkBox3.Name = "checkBox3";
            this.checkBox3.Size = new Size(247, 18);
            this.checkBox3.TabIndex = 235;
            this.checkBox3.Text = "ANEJO M INGRESO PROFES Y COMISIONES";
            this.checkBox3.UseVisualStyleBackColor = false;
            // 
            // checkBox4
            // 
            this.checkBox4.AutoSize = true;
            this.checkBox4.BackColor = Color.Black;
            this.checkBox4.Font = new Font("Arial", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.checkBox4.ForeColor = Color.Tan;
            this.checkBox4.Location = new Point(312, 232);
            this.checkBox4.Name = "checkBox4";
            this.checkBox4.Size = new Size(192, 18);
            this.checkBox4.TabIndex = 236;
            this.checkBox4.Text = "ANEJO N INGRESO DE ALQUILER";
            this.checkBox4.UseVisualStyleBackColor = false;
            // 
            // checkBox5
            // 
            this.checkBox5.AutoSize = true;
            this.checkBox5.BackColor = Color.Black;
            this.checkBox5.Font = new Font("Arial", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.checkBox5.ForeColor = Color.Tan;
            this.checkBox5.Location = new Point(3, 339);
            this.checkBox5.Name = "checkBox5";
            this.checkBox5.Size = new Size(251, 18);
            this.checkBox5.TabIndex = 237;
            this.checkBox5.Text = "ANEJO O CONTRIBUCION BASICA ALTERNA";
            this.checkBox5.UseVisualStyleBackColor = false;
            // 
            // checkBox6
            // 
            this.checkBox6.AutoSize = true;
            this.checkBox6.BackColor = Color.Black;
            this.checkBox6.Font = new Font("Arial", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.checkBox6.ForeColor = Color.Tan;
            this.checkBox6.Location = new Point(3, 357);
            this.checkBox6.Name = "checkBox6";
            this.checkBox6.Size = new Size(183, 18);
            this.checkBox6.TabIndex = 238;
            this.checkBox6.Text = "ANEJO R SOCIEDAD ESPECIAL";
            this.checkBox6.UseVisualStyleBackColor = false;
            // 
            // checkBox20
            // 
            this.checkBox20.AutoSize = true;
            this.checkBox20.BackColor = Color.Black;
            this.checkBox20.Font = new Font("Arial", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.checkBox20.ForeColor = Color.Tan;
            this.checkBox20.Location = new Point(3, 190);
            this.checkBox20.Name = "checkBox20";
            this.checkBox20.Size = new Size(224, 18);
            this.checkBox20.TabIndex = 239;
            this.checkBox20.Text = "LINEAS EXTRAS EN LOS ANEJOS D Y F";
            this.checkBox20.UseVisualStyleBackColor = false;
            // 
            // checkBox112
            // 
            this.checkBox112.AutoSize = true;
            this.checkBox112.BackColor = Color.Black;
            this.checkBox112.Font = new Font("Arial", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.checkBox112.ForeColor = Color.Tan;
            this.checkBox112.Location = new Point(3, 263);
            this.checkBox112.Name = "checkBox112";
            this.checkBox112.Size = new Size(230, 18);
            this.checkBox112.TabIndex = 243;
            this.checkBox112.Text = "ANEJO E DEPRECIACION (DEL ANEJO N)";
            this.checkBox112.UseVisualStyleBackColor = false;
            // 
            // checkBox111
            // 
            this.checkBox111.AutoSize = true;
            this.checkBox111.BackColor = Color.Black;
            this.checkBox111.Font = new Font("Arial", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.checkBox111.ForeColor = Color.Tan;
            this.checkBox111.Location = new Point(3, 211);
            this.checkBox111.Name = "checkBox111";
            this.checkBox111.Size = new Size(230, 18);
            this.checkBox111.TabIndex = 242;
            this.checkBox111.Text = "ANEJO E DEPRECIACION (DEL ANEJO K)";
            this.checkBox111.UseVisualStyleBackColor = false;
            // 
            // checkBox110
            // 
            this.checkBox110.AutoSize = true;
            this.checkBox110.BackColor = Color.Black;
            this.checkBox110.Font = new Font("Arial", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.checkBox110.ForeColor = Color.Tan;
            this.checkBox110.Location = new Point(3, 246);
            this.checkBox110.Name = "checkBox110";
            this.checkBox110.Size = new Size(233, 18);
            this.checkBox110.TabIndex = 241;
            this.checkBox110.Text = "ANEJO E DEPRECIACION (DEL ANEJO M)";
            this.checkBox110.UseVisualStyleBackColor = false;
            // 
            // checkBox40
            // 
            this.checkBox40.AutoSize = true;
            this.checkBox40.BackColor = Color.Black;
            this.checkBox40.Font = new Font("Arial", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.checkBox40.ForeColor = Color.Tan;
            this.checkBox40.Location = new Point(3, 228);
            this.checkBox40.Name = "checkBox40";
            this.checkBox40.Size = new Size(230, 18);
            this.checkBox40.TabIndex = 240;
            this.checkBox40.Text = "ANEJO E DEPRECIACION (DEL ANEJO L)";
            this.checkBox40.UseVisualStyleBackColor = false;
            // 
            // checkBox39
            // 
            this.checkBox39.AutoSize = true;
            this.checkBox39.BackColor = Color.Black;
            this.checkBox39.Font = new Font("Arial", 9F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.checkBox39.ForeColor = Color.LawnGreen;
            this.checkBox39.Location = new Point(352, 362);
            this.checkBox39.Name = "checkBox39";
            this.checkBox39.Size = new Size(152, 19);
            this.checkBox39.TabIndex = 244;
            this.checkBox39.Text = "ANEJOS DE DETALLES";
            this.checkBox39.UseVisualStyleBackColor = false;
            // 
            // checkBox7
            // 
            this.checkBox7.AutoSize = true;
            this.checkBox7.BackColor = Color.Black;
            this.checkBox7.Font = new Font("Arial", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.checkBox7.ForeColor = Color.Tan;
            this.checkBox7.Location = new Point(338, 115);
            this.checkBox7.Name = "checkBox7";
            this.checkBox7.Size = new Size(73, 18);
            this.checkBox7.TabIndex = 245;
            this.checkBox7.Text = "ANEJO IE";
            this.checkBox7.UseVisualStyleBackColor = false;
            this.checkBox7.CheckedChanged += new EventHandler(this.checkBox7_CheckedChanged);
            // 
            // checkBox30
            // 
            this.checkBox30.AutoSize = true;
            this.checkBox30.BackColor = Color.Black;
            this.checkBox30.Font = new Font("Arial", 9F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.checkBox30.ForeColor = Color.LawnGreen;
            this.checkBox30.Location = new Point(387, 306);
            this.checkBox30.Name = "checkBox30";
            this.checkBox30.Size = new Size(80, 19);
            this.checkBox30.TabIndex = 247;
            this.checkBox30.Text = "ANEJO W";
            this.checkBox30.UseVisualStyleBackColor = false;
            this.checkBox30.Visible = false;
            // 
            // checkBox28
            // 
            this.checkBox28.AutoSize = true;
            this.checkBox28.BackColor = Color.Black;
            this.checkBox28.Font = new Font("Arial", 9F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.checkBox28.ForeColor = Color.LawnGreen;
            this.checkBox28.Location = new Point(387, 329);
            this.checkBox28.Name = "checkBox28";
            this.checkBox28.Size = new Size(76, 19);
            this.checkBox28.TabIndex = 246;
            this.checkBox28.Text = "ANEJO V";
            this.checkBox28.UseVisualStyleBackColor = false;
            this.checkBox28.Visible = false;
            // 
            // linkLabel12
            // 
            this.linkLabel12.ActiveLinkColor = Color.Crimson;
            this.linkLabel12.AutoSize = true;
            this.linkLabel12.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.linkLabel12.ForeColor = Color.Firebrick;
            this.linkLabel12.LinkColor = Color.Crimson;
            this.linkLabel12.Location = new Point(387, 436);
            this.linkLabel12.Name = "linkLabel12";
            this.linkLabel12.Size = new Size(245, 13);
            this.linkLabel12.TabIndex = 1635;
            this.linkLabel12.TabStop = true;
            this.linkLabel12.Text = "ADOBE READER 9.5 (VERSION LIVIANA)";
            this.linkLabel12.VisitedLinkColor = Color.DarkRed;
            this.linkLabel12.LinkClicked += new LinkLabelLinkClickedEventHandler(this.linkLabel12_LinkClicked);
            // 
            // linkLabel11
            // 
            this.linkLabel11.ActiveLinkColor = Color.Crimson;
            this.linkLabel11.AutoSize = true;
            this.linkLabel11.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.linkLabel11.ForeColor = Color.Firebrick;
            this.linkLabel11.LinkColor = Color.Crimson;
            this.linkLabel11.Location = new Point(9, 436);
            this.linkLabel11.Name = "linkLabel11";
            this.linkLabel11.Size = new Size(267, 13);
            this.linkLabel11.TabIndex = 1634;
            this.linkLabel11.TabStop = true;
            this.linkLabel11.Text = "ADOBE READER (VERSION MAS RECIENTE)";
            this.linkLabel11.VisitedLinkColor = Color.DarkRed;
            this.linkLabel11.LinkClicked += new LinkLabelLinkClickedEventHandler(this.linkLabel11_LinkClicked);
            // 
            // label8
            // 
            this.label8.BackColor = Color.Black;
            this.label8.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.label8.ForeColor = Color.LightPink;
            this.label8.Location = new Point(9, 376);
            this.label8.Name = "label8";
            this.label8.Size = new Size(623, 51);
            this.label8.TabIndex = 1633;
            this.label8.Text = resources.GetString("label8.Text");
            this.label8.TextAlign = ContentAlignment.MiddleCenter;
            // 
            // checkBox8
            // 
            this.checkBox8.AutoSize = true;
            this.checkBox8.BackColor = Color.Black;
            this.checkBox8.Font = new Font("Arial", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.checkBox8.ForeColor = Color.Tan;
            this.checkBox8.Location = new Point(312, 263);
            this.checkBox8.Name = "checkBox8";
            this.checkBox8.Size = new Size(122, 18);
            this.checkBox8.TabIndex = 1636;
            this.checkBox8.Text = "ANEJO J INGRESO ";
            this.checkBox8.UseVisualStyleBackColor = false;
            // 
            // checkBox9
            // 
            this.checkBox9.AutoSize = true;
            this.checkBox9.BackColor = Color.Black;
            this.checkBox9.Font = new Font("Arial", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.checkBox9.ForeColor = Color.Tan;
            this.checkBox9.Location = new Point(3, 282);
            this.checkBox9.Name = "checkBox9";
            this.checkBox9.Size = new Size(229, 18);
            this.checkBox9.TabIndex = 1637;
            this.checkBox9.Text = "ANEJO E DEPRECIACION (DEL ANEJO J)";
            this.checkBox9.UseVisualStyleBackColor = false;
            // 
            // checkBox10
            // 
            this.checkBox10.AutoSize = true;
            this.checkBox10.BackColor = Color.Black;
            this.checkBox10.Font = new Font("Arial", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.checkBox10.ForeColor = Color.Tan;
            this.checkBox10.Location = new Point(456, 115);
            this.checkBox10.Name = "checkBox10";
            this.checkBox10.Size = new Size(71, 18);
            this.checkBox10.TabIndex = 1638;
            this.checkBox10.Text = "ANEJO X";
            this.checkBox10.UseVisualStyleBackColor = false;
            // 
            // Printfidecomisos
            // 
            this.AutoScaleDimensions = new SizeF(6F, 13F);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.ClientSize = new Size(634, 462);
            this.Controls.Add(this.checkBox10);
            this.Controls.Add(this.checkBox9);
            this.Controls.Add(this.checkBox8);
            this.Controls.Add(this.linkLabel12);
            this.Controls.Add(this.linkLabel11);
            this.Controls.Add(this.label8);
            this.Controls.Add(this.checkBox30);
            this.Controls.Add(this.checkBox28);
            this.Controls.Add(this.checkBox7);
            this.Controls.Add(this.checkBox39);
            this.Controls.Add(this.checkBox112);
            this.Controls.Add(this.checkBox111);
            this.Controls.Add(this.checkBox110);
            this.Controls.Add(this.checkBox40);
            this.Controls.Add(this.checkBox20);
            this.Controls.Add(this.checkBox6);
            this.Controls.Add(this.checkBox5);
            this.Controls.Add(this.checkBox4);
            this.Controls.Add(this.checkBox3);
            this.Controls.Add(this.checkBox2);
            this.Controls.Add(this.checkBox1);
            this.Controls.Add(this.checkBox113);
            this.Controls.Add(this.checkBox59);
            this.Controls.Add(this.checkBox58);
            this.Controls.Add(this.radioButton2);
            this.Controls.Add(this.radioButton1);
            this.Controls.Add(this.button8);
            this.Controls.Add(this.checkBox24);
            this.Controls.Add(this.checkBox229);
            this.Controls.Add(this.checkBox228);
            this.Controls.Add(this.checkBox227);
            this.Controls.Add(this.checkBox226);
            this.Controls.Add(this.checkBox225);
            this.Controls.Add(this.checkBox182);
            this.Controls.Add(this.checkBox222);
            this.Controls.Add(this.checkBox221);
            this.Icon = ((Icon)(resources.GetObject("$this.Icon")));
            this.Name = "Printfidecomisos";
            this.Text = "PLANILLA DE CONTRIBUCION SOBRE INGRESOS DE FIDUCIARIOS (SUCESIONES Y FIDEICOMISOS) 380";
            this.Load += new EventHandler(this.Printfidecomisos_Load);
            this.ResumeLayout(false);
            this.PerformLayout();
        }

    }
}
