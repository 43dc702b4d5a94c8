/*
 * A Windows Forms dialog that lets the user pick which tax schedules to render, pre-checks the
 * ones that have stored data, then builds PDFs and opens them in an external reader. On load,
 * PReselectFormas builds a record key for each schedule from the client id, an optional literal
 * and a dt suffix, and reads it with c.BinRecordLector against Servidor. It checks the matching
 * box when the returned values pass a threshold. button8_Click reads the output options (folder,
 * language, preview or print, blank forms) and fills a ClassCONDUTOpdf1 instance with one array
 * and one CKB flag per checked box. It then calls Conductoynewcorp once and launches the reader on
 * the result; an earlier branch can produce a separate PDF through Clasxtras. Clientid and
 * Servidor have to be set before the form loads, because the preselection keys and lookups read
 * them.
 */
using System;
using System.Drawing;
using System.Diagnostics;
using System.Drawing.Printing;
using automlib;

namespace GarveMex
{
    public class ImpresionConducto : System.Windows.Forms.Form
    {
        /// <summary>
        /// Backing field for datasalidasyactivado; its value is only handed on to the Clasxtras and
        /// ClassCONDUTOpdf1 instances in button8_Click.
        /// </summary>
        private bool valbool;
        public bool datasalidasyactivado
        {
            get { return valbool; }
            set { valbool = value; }
        }
        private bool valff;
        /// <summary>
        /// Backing field for Vercionestudiantyl, copied unchanged onto both PDF builders in
        /// button8_Click.
        /// </summary>
        public bool Vercionestudiantyl
        {
            get { return valff; }
            set { valff = value; }
        }
        private int valbool80;
        /// <summary>
        /// In PReselectFormas only the value 3 is tested. With 3, a box whose schedule has data is
        /// also enabled; with any other value it is only checked, and keeps the enabled state the
        /// designer gave it.
        /// </summary>
        public int EfileConfirmado
        {
            get { return valbool80; }
            set { valbool80 = value; }
        }
        private string valbool81;
        public string Eileconfirmacionnum
        {
            get { return valbool81; }
            set { valbool81 = value; }
        }
        private string valbool82;
        public string EFFechaHoradeRadicacion
        {
            get { return valbool82; }
            set { valbool82 = value; }
        }
        /// <summary>
        /// Shares the clien field, so Clientid and clien are the same prefix. Keys built with
        /// either name, such as clien + dt.AnejoB or Clientid + "W" + dt.incent, change together
        /// when this is set.
        /// </summary>
        public string Clientid
        {
            get { return clien; }
            set { clien = value; }
        }
        
        /// <summary>
        /// Passed as the second argument to every BinRecordLector call in this form, so it must be
        /// set before the form loads for the preselection to read anything.
        /// </summary>
        public string Servidor
        {
            get { return servr; }
            set { servr = value; }
        }

        public int syesIndi_1_siesCorp_2_otra_3
        {
            get { return tipoprog; }
            set { tipoprog = value; }
        }
        /// <summary>
        /// Only the value 2 makes button8_Click read datasplanilla from clien + dt.Intro. Any other
        /// value leaves it as a fresh 20-element array of nulls, and that array is passed on unless
        /// blank forms (checkBox59) is checked.
        /// </summary>
        public int TipoPlanilla
        {
            get { return tipoplanilla; }
            set { tipoplanilla = value; }
        }

        public int TipodeEstadoSituacion
        {

            get { return vall; }
            set { vall = value; }
        }
        /// <summary>
        /// Copied to n_pdf.Ano just before the schedule arrays are gathered; no other code here
        /// reads it.
        /// </summary>
        public string Ano
        {
            get { return ano; }
            set { ano = value; }
        }

        public bool Verciongratis
        {
            get { return valboojl80; }
            set { valboojl80 = value; }
        }
        private string[] dataspublica;
       
        private int tipoprog;
        private int tipoplanilla;
        private int vall;
        private bool valboojl80;

        public string Topesegurososial
        {
            get { return sessrvr; }
            set { sessrvr = value; }
        }

    

        private automlib.Cautom c = new automlib.Cautom();
        private automlib.Clasedata dt = new automlib.Clasedata();
        /// <summary>
        /// checkBox113 is labelled SAVE / DIRECTORIO. When it is checked, button8_Click opens
        /// folderBrowserDialog1 before generating.
        /// </summary>
        private System.Windows.Forms.CheckBox checkBox113;
        /// <summary>
        /// checkBox59 is labelled FORMAS EN BLANCO. When it is checked, each schedule array is
        /// swapped for the four-space filler array, and most selection boxes stay checked after
        /// printing instead of clearing themselves.
        /// </summary>
        private System.Windows.Forms.CheckBox checkBox59;
        /// <summary>
        /// checkBox58 is labelled INGLES and sets lenguaje to 1. The Load handler hides it, so it
        /// only takes effect if code elsewhere checks it.
        /// </summary>
        private System.Windows.Forms.CheckBox checkBox58;
        private System.Windows.Forms.RadioButton radioButton2;
        /// <summary>
        /// radioButton1 (PREVIEW) starts checked. When radioButton2 (PRINT) is chosen instead, " /p
        /// " is put in front of the PDF path given to the reader.
        /// </summary>
        private System.Windows.Forms.RadioButton radioButton1;
        private System.Windows.Forms.Button button8;
        /// <summary>
        /// checkBox24 (ESPAÑOL) is tested before checkBox58, and it unchecks checkBox58. If both
        /// are checked, lenguaje ends at 0.
        /// </summary>
        private System.Windows.Forms.CheckBox checkBox24;
        /// <summary>
        /// checkBox30 (AUTO SELECT) reruns PReselectFormas each time it becomes checked.
        /// </summary>
        private System.Windows.Forms.CheckBox checkBox30;
        private System.Windows.Forms.CheckBox checkBox61;
        private System.Windows.Forms.CheckBox checkBox62;
        private System.Windows.Forms.CheckBox checkBox63;
        private System.Windows.Forms.CheckBox checkBox68;
        private System.Windows.Forms.CheckBox checkBox60;
        private System.Windows.Forms.CheckBox checkBox70;
        private System.Windows.Forms.CheckBox checkBox71;
        private System.Windows.Forms.CheckBox checkBox72;
        private System.Windows.Forms.CheckBox checkBox73;
        private System.Windows.Forms.CheckBox checkBox74;
        private System.Windows.Forms.CheckBox checkBox82;
        private System.Windows.Forms.CheckBox checkBox146;
        private System.Windows.Forms.CheckBox checkBox46;
        private System.Windows.Forms.CheckBox checkBox76;
        private System.Windows.Forms.CheckBox checkBox80;
        private System.Windows.Forms.CheckBox checkBox81;
        private System.Windows.Forms.CheckBox checkBox85;
        private System.Windows.Forms.CheckBox checkBox69;
        private System.Windows.Forms.FolderBrowserDialog folderBrowserDialog1;
        private System.Drawing.Printing.PrintDocument printDocument1;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.CheckBox checkBox1;
        private System.Windows.Forms.CheckBox checkBox2;
        /// <summary>
        /// checkBox4 (INCLUIR CEROS) is read only as the third argument to Conductoynewcorp.
        /// </summary>
        private System.Windows.Forms.CheckBox checkBox4;
        /// <summary>
        /// checkBox5 (DESMARCAR) clears every checkbox on the form when it is checked; see
        /// checkBox5_CheckedChanged.
        /// </summary>
        private System.Windows.Forms.CheckBox checkBox5;
        private System.Windows.Forms.CheckBox checkBox3;
        private System.Windows.Forms.CheckBox checkBox6;
        private System.Windows.Forms.CheckBox checkBox7;
        private System.Windows.Forms.CheckBox checkBox8;
        private System.Windows.Forms.CheckBox checkBox9;
        private System.Windows.Forms.CheckBox checkBox10;
        private System.Windows.Forms.CheckBox checkBox11;
        private System.Windows.Forms.LinkLabel linkLabel12;
        private System.Windows.Forms.LinkLabel linkLabel11;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.PictureBox pictureBox1;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Button button3;
        private System.Windows.Forms.CheckBox checkBox12;
        private System.Windows.Forms.CheckBox checkBox13;
        private System.Windows.Forms.CheckBox checkBox14;
        private System.Windows.Forms.CheckBox checkBox25;
        string planillaaimprimirse = "";
        string nombre = "";
        /// <summary>
        /// Client id used as the first part of every record key; exposed through Clientid.
        /// </summary>
        string clien = "";
        public string nombrearchivoaguardar="";
        string temporal = "";
        
        string servr = "";
        string ano = "";
        string sessrvr = "";
        /// <summary>
        /// The chosen output folder with a trailing backslash appended. It is used in place of the
        /// default directories only while aDirectorio is true.
        /// </summary>
        string adondevaElPDF = "";
        /// <summary>
        /// Only builds the controls and wires their events. The data-driven preselection happens in
        /// the Load handler, so properties set between construction and showing the form are seen
        /// by it.
        /// </summary>
        public ImpresionConducto()
        {
            InitializeComponent();
        }
        /// <summary>
        /// Wired to this.Load in InitializeComponent despite its name. It hides the English option
        /// and then runs the preselection, so the boxes reflect stored data when the form first
        /// appears.
        /// </summary>
        void ImpresionSociedades_Load(object sender, System.EventArgs e)
        {
            checkBox58.Visible = false;

            PReselectFormas();
        }

        /// <summary>
        /// Force-checks and enables eight boxes (61, 62, 63, 68, 3, 6, 12, 76), then runs one block
        /// per schedule: read the array for its key, set vale if any element's tranformacadealong
        /// value passes the threshold, then check the box and enable it only when EfileConfirmado
        /// is 3. It never unchecks anything, so rerunning it through AUTO SELECT can only add
        /// checks. An exception stops the remaining blocks, and the boxes set so far keep their
        /// state.
        /// </summary>
        void PReselectFormas()
        {

            try
            {
                // These eight boxes are checked whatever data is stored. button8_Click reads 61,
                // 62, 63, 3, 6, 12 and 76 to add pages, while 68 is reset there without being
                // read.
                checkBox61.Checked = true;
                checkBox61.Enabled = true;
                checkBox62.Checked = true;
                checkBox62.Enabled = true;
                checkBox63.Checked = true;
                checkBox63.Enabled = true;
                checkBox68.Checked = true;
                checkBox68.Enabled = true;
                checkBox3.Checked = true;
                checkBox3.Enabled = true;
                checkBox6.Checked = true;
                checkBox6.Enabled = true;
                checkBox12.Checked = true;
                checkBox12.Enabled = true;
                checkBox76.Checked = true;
                checkBox76.Enabled = true;

                // A single "has data" flag is shared by all the blocks. Each block resets it to
                // false at its end, otherwise a hit in one schedule would also check the next
                // schedule's box.
                bool vale = false;
                // A null result skips the block and leaves checkBox80 as it was. The same key is
                // read again in button8_Click as n_pdf.DataBD.
                string[] dataSeleccionadas = c.BinRecordLector(clien + dt.AnejoDDucto, Servidor);
                if (dataSeleccionadas != null)
                {

                    for (int j = 0; j < dataSeleccionadas.Length; j++)
                    {

                        // One element above 0 is enough; the loop does not stop early, so the
                        // whole array is converted every time.
                        if (c.tranformacadealong(dataSeleccionadas[j]) > 0)
                            vale = true;
                    }
                    if (vale)
                    {
                        // Without braces only the Enabled line depends on EfileConfirmado; the
                        // Checked line below runs whenever vale is true.
                        if (EfileConfirmado == 3)
                            checkBox80.Enabled = true;
                        checkBox80.Checked = true;
                    }
                    vale = false;
                }
                // The literal "c" between id and suffix picks this record. button8_Click reads it
                // together with the "1c", "2c" and "3c" variants when checkBox60 is checked.
                dataSeleccionadas = c.BinRecordLector(clien + "c" + dt.AnejoG, Servidor);
                if (dataSeleccionadas != null)
                {

                    for (int j = 0; j < dataSeleccionadas.Length; j++)
                    {

                        if (c.tranformacadealong(dataSeleccionadas[j]) > 0)
                            vale = true;
                    }
                    if (vale)
                    {
                        checkBox60.Checked = true;
                    }
                    if (vale && EfileConfirmado == 3)
                        checkBox60.Enabled = true;
                    vale = false;
                }

                dataSeleccionadas = c.BinRecordLector(clien + "c" + dt.AnejoR, Servidor);
                if (dataSeleccionadas != null)
                {

                    for (int j = 0; j < dataSeleccionadas.Length; j++)
                    {

                        if (c.tranformacadealong(dataSeleccionadas[j]) > 0)
                            vale = true;
                    }
                    if (vale)
                    {
                        checkBox82.Checked = true;
                    }
                    if (vale && EfileConfirmado == 3)
                        checkBox82.Enabled = true;
                    vale = false;
                }
                // From here several blocks also require more than 190 elements. For example, a
                // 150-element array is ignored entirely, and its box stays as the designer or an
                // earlier run left it.
                dataSeleccionadas = c.BinRecordLector(Clientid + "C" + dt.AnejA, Servidor);

                if ((dataSeleccionadas != null) && (dataSeleccionadas.Length > 190))
                {

                    for (int j = 0; j < dataSeleccionadas.Length; j++)
                    {

                        if (c.tranformacadealong(dataSeleccionadas[j]) > 0)
                            vale = true;
                    }
                    if (vale)
                    {
                        checkBox7.Checked = true;

                    }
                    if (vale && EfileConfirmado == 3)
                        checkBox7.Enabled = true;
                    vale = false;
                }

                dataSeleccionadas = c.BinRecordLector(Clientid + "V" + dt.incent, Servidor);

                if ((dataSeleccionadas != null) && (dataSeleccionadas.Length > 190))
                {

                    for (int j = 0; j < dataSeleccionadas.Length; j++)
                    {

                        if (c.tranformacadealong(dataSeleccionadas[j]) > 0)
                            vale = true;
                    }
                    if (vale)
                    {
                        checkBox70.Checked = true;

                    }
                    if (vale && EfileConfirmado == 3)
                        checkBox70.Enabled = true;
                    vale = false;
                }

                // checkBox71 is checked from the "CIC" record, but button8_Click reads no data for
                // it and only sets n_pdf.CKBOB1.
                dataSeleccionadas = c.BinRecordLector(Clientid + "CIC" + dt.incent, Servidor);

                if ((dataSeleccionadas != null) && (dataSeleccionadas.Length > 190))
                {

                    for (int j = 0; j < dataSeleccionadas.Length; j++)
                    {

                        if (c.tranformacadealong(dataSeleccionadas[j]) > 0)
                            vale = true;
                    }
                    if (vale)
                    {
                        checkBox71.Checked = true;

                    }
                    if (vale && EfileConfirmado == 3)
                        checkBox71.Enabled = true;
                    vale = false;
                }

                dataSeleccionadas = c.BinRecordLector(clien + "CD" + dt.AnejoX, Servidor);
                if (dataSeleccionadas != null)
                {

                    for (int j = 0; j < dataSeleccionadas.Length; j++)
                    {

                        if (c.tranformacadealong(dataSeleccionadas[j]) > 0)
                            vale = true;
                    }
                    if (vale)
                        checkBox14.Checked = true;

                    if (vale && EfileConfirmado == 3)
                        checkBox14.Enabled = true;
                    vale = false;

                }


                dataSeleccionadas = c.BinRecordLector(clien + dt.AnejoB, Servidor);

                if (dataSeleccionadas != null)
                {

                    for (int j = 0; j < dataSeleccionadas.Length; j++)
                    {

                        if (c.tranformacadealong(dataSeleccionadas[j]) > 0)
                            vale = true;
                    }
                    if (vale)
                        checkBox74.Checked = true;
                    if (vale && EfileConfirmado == 3)
                        checkBox74.Enabled = true;
                    vale = false;
                }
                // Like checkBox71, checkBox85 and checkBox11 lead only to a CKB flag in
                // button8_Click; none of these records is read there.
                dataSeleccionadas = c.BinRecordLector(Clientid + "ZC" + dt.incent, Servidor);

                if ((dataSeleccionadas != null) && (dataSeleccionadas.Length > 190))
                {

                    for (int j = 0; j < dataSeleccionadas.Length; j++)
                    {

                        if (c.tranformacadealong(dataSeleccionadas[j]) > 0)
                            vale = true;
                    }
                    if (vale)
                    {
                        checkBox11.Checked = true;

                    }
                    if (vale && EfileConfirmado == 3)
                        checkBox11.Enabled = true;
                    vale = false;
                }

                dataSeleccionadas = c.BinRecordLector(Clientid + "W" + dt.incent, Servidor);

                if ((dataSeleccionadas != null) && (dataSeleccionadas.Length > 190))
                {

                    for (int j = 0; j < dataSeleccionadas.Length; j++)
                    {

                        if (c.tranformacadealong(dataSeleccionadas[j]) > 0)
                            vale = true;
                    }
                    if (vale)
                    {
                        checkBox85.Checked = true;

                    }
                    if (vale && EfileConfirmado == 3)
                        checkBox85.Enabled = true;
                    vale = false;
                }
                // From this block on the threshold is greater than 1, so an element whose
                // converted value is exactly 1 no longer counts as data.
                dataSeleccionadas = c.BinRecordLector(Clientid + "2x" + dt.incent, Servidor);

                if ((dataSeleccionadas != null) && (dataSeleccionadas.Length > 190))
                {

                    for (int j = 0; j < dataSeleccionadas.Length; j++)
                    {

                        if (c.tranformacadealong(dataSeleccionadas[j]) > 1)
                            vale = true;
                    }
                    if (vale)
                        checkBox46.Checked = true;
                    if (vale && EfileConfirmado == 3)
                        checkBox46.Enabled = true;
                    vale = false;
                }



                dataSeleccionadas = c.BinRecordLector(Clientid + "y" + dt.FormaSoci3, Servidor);

                if ((dataSeleccionadas != null) && (dataSeleccionadas.Length > 190))
                {

                    for (int j = 0; j < dataSeleccionadas.Length; j++)
                    {

                        if (c.tranformacadealong(dataSeleccionadas[j]) > 1)
                            vale = true;
                    }
                    if (vale)
                        checkBox9.Checked = true;
                    if (vale && EfileConfirmado == 3)
                        checkBox9.Enabled = true;
                    vale = false;
                }

                // This record and the forma4806EC record below have no minimum length; any
                // non-null array is scanned.
                dataSeleccionadas = c.BinRecordLector(Clientid + "c" + dt.AnejoIE, Servidor);
                if (dataSeleccionadas != null)
                {

                    for (int j = 0; j < dataSeleccionadas.Length; j++)
                    {

                        if (c.tranformacadealong(dataSeleccionadas[j]) > 1)
                            vale = true;
                    }
                    if (vale)
                        checkBox146.Checked = true;
                    if (vale && EfileConfirmado == 3)
                        checkBox146.Enabled = true;
                    vale = false;
                }

                dataSeleccionadas = c.BinRecordLector(Clientid + dt.forma4806EC, Servidor);

                if (dataSeleccionadas != null)
                {

                    for (int j = 0; j < dataSeleccionadas.Length; j++)
                    {

                        if (c.tranformacadealong(dataSeleccionadas[j]) > 1)
                            vale = true;
                    }
                    if (vale)
                        checkBox81.Checked = true;

                    if (vale && EfileConfirmado == 3)
                        checkBox81.Enabled = true;
                    vale = false;

                }
                // Scans for elements equal to dt.DSP. For a match at index i it tests the elements
                // 11, 12, 17, 20, 27 and 46 positions later; for a match at 0 that means indexes
                // 11, 12, 17, 20, 27 and 46. Any non-zero value, negative ones included, checks
                // and enables checkBox13 whatever EfileConfirmado is.
                string[] DatasDeR = c.BinRecordLector(clien + dt.Forma6042, Servidor);
                if (DatasDeR != null)
                {
                    for (int i = 0; i < DatasDeR.Length; i++)
                    {
                        if (dt.DSP == DatasDeR[i])
                        {
                            bool vale1 = false;
                            if (c.tranformacadealong(DatasDeR[11 + i]) != 0)
                            {
                                vale1 = true;
                            }
                            if (c.tranformacadealong(DatasDeR[17 + i]) != 0)
                            {
                                vale1 = true;
                            }
                            if (c.tranformacadealong(DatasDeR[20 + i]) != 0)
                            {
                                vale1 = true;
                            }
                            if (c.tranformacadealong(DatasDeR[27 + i]) != 0)
                            {
                                vale1 = true;
                            }
                            if (c.tranformacadealong(DatasDeR[46 + i]) != 0)
                            {
                                vale1 = true;
                            }
                            if (c.tranformacadealong(DatasDeR[12 + i]) != 0)
                            {
                                vale1 = true;
                            }
                            if (vale1)
                            {
                                checkBox13.Enabled = true;
                                checkBox13.Checked = true;
                            }

                        }
                    }
                }
            }
            catch (Exception error)
            {
                // The message goes to c.trampa with code 1, and the dialog stays open with the
                // boxes checked so far.
                c.trampa(1, error.Message);
            }
        }
        /// <summary>
        /// Set once a folder is picked and never reset in this class. Later clicks keep using
        /// adondevaElPDF even after checkBox113 is unchecked.
        /// </summary>
        bool aDirectorio=false;
        /// <summary>
        /// Runs in a fixed order. It shows the wait form and resolves folder and language, prepares
        /// datasplanilla and the filler array, and optionally produces the separate 480.6 PDF
        /// through Clasxtras. It then fills n_pdf box by box and calls Conductoynewcorp once for
        /// the combined PDF. When blank forms is off, most boxes uncheck themselves as they are
        /// processed, so a second click without reselecting produces fewer schedules.
        /// </summary>
        private void button8_Click(object sender, System.EventArgs e)
        {
            try
            {
                // Lets pending window messages run before the long generation starts.
                System.Windows.Forms.Application.DoEvents();
                // The wait form joins this form's MDI parent and is stopped with parar at the end
                // of the normal path.
                automlib.FormFavorEsperer esperar = new automlib.FormFavorEsperer();
                esperar.MdiParent = this.MdiParent;
                esperar.Show();

                if (checkBox113.Checked)
                {

                    folderBrowserDialog1.Description = "Favor de escoger le Folder para exportar los PDF's";

                    // The dialog's result is not read; a usable choice is recognised only by a
                    // non-empty SelectedPath.
                    folderBrowserDialog1.ShowDialog(this);

                    if (folderBrowserDialog1.SelectedPath != "")
                    {
                        aDirectorio = true;
                        adondevaElPDF = folderBrowserDialog1.SelectedPath;
                        adondevaElPDF += "\\";
                    }
                }
                // Each click recomputes lenguaje only from these boxes. If neither is checked, the
                // value from the previous click, or the initial 0, is kept.
                if (checkBox24.Checked)
                {
                    lenguaje = 0;
                    checkBox58.Checked = false;
                }
                if (checkBox58.Checked)
                {
                    lenguaje = 1;
                    checkBox24.Checked = false;
                }

                c.encripta = false;
                // Starts as 20 nulls. It is replaced from the Intro record only when TipoPlanilla
                // is 2, and by the filler array when blank forms is checked or the read returned
                // null.
                string[] datasplanilla = new string[20];

                if (TipoPlanilla == 2)
                    datasplanilla = c.BinRecordLector(clien + dt.Intro, Servidor);
                c.encripta = false;
               
                // 570 elements of four spaces each. This one instance is assigned to every field
                // that needs filling, so the same array object ends up in several n_pdf fields.
                string[] auxnoimporta = new string[570];
                
                for (int j = 0; j < auxnoimporta.Length; j++)
                    auxnoimporta[j] = "    ";

                if (checkBox59.Checked)
                    datasplanilla = auxnoimporta;
                if (datasplanilla == null)
                    datasplanilla = auxnoimporta;

                
                
                // n_pdf only collects arrays and CKB flags here; nothing is rendered until
                // Conductoynewcorp is called near the end.
                ClassCONDUTOpdf1 n_pdf = new ClassCONDUTOpdf1();
                
                // Read on every click, with no filler substituted if the read returns null.
                n_pdf.Datasgener = c.BinRecordLector(clien + dt.Anejolistas, Servidor);
              
                n_pdf.Clientid = Clientid;
                n_pdf.Servidor = Servidor;
                n_pdf.Ano = Ano;
              
                string[] datasSociedadesCondiccionOO1 = new string[100];

                // For the details schedule, a missing record or blank mode gives the filler array
                // with element 0 set to dt.DSP, and DataDetalles is turned on either way.
                if (checkBox76.Checked)
                {
                    n_pdf.sta22 = c.BinRecordLector(Clientid + "Con" + dt.AnejDETA21, Servidor);
                  

                    if (checkBox59.Checked || (n_pdf.sta22) == null)
                    {
                        n_pdf.sta22 = auxnoimporta;
                        n_pdf.sta22[0] = dt.DSP;
                    }

                    n_pdf.DataDetalles = true;
                }

                bool valD = false;

             
                /// De aqui comiensa el paquete de pdf para SE sTA 480.6
                if (checkBox1.Checked || checkBox2.Checked)
                {
                    // This branch makes its own PDF and opens it before the combined PDF is built,
                    // so a click can open two documents.
                    Clasxtras pp = new Clasxtras();

                 

                    // Null or blank mode gives the filler array with dt.DSP written into element
                    // 0, the same rule as the details schedule.
                    datasSociedadesCondiccionOO1 = c.BinRecordLector(clien + dt.forma4806se, Servidor);
                    
                    if (checkBox59.Checked)
                    {
                        datasSociedadesCondiccionOO1 = auxnoimporta;
                        datasSociedadesCondiccionOO1[0] = dt.DSP;
                    }
                    if ((datasSociedadesCondiccionOO1) == null)
                    {
                        datasSociedadesCondiccionOO1 = auxnoimporta;
                        datasSociedadesCondiccionOO1[0] = dt.DSP;
                    }


                    pp.datasalidasyactivado = datasalidasyactivado;

                    pp.Vercionestudiantyl = Vercionestudiantyl;
                    // checkBox1 is cleared before generation, while checkBox2 keeps its state and
                    // decides below which of the two form methods runs.
                    checkBox1.Checked = false;
                    string paramentros = "";

                    // The default output directory here is c.DirecionDataI, while the combined PDF
                    // later defaults to c.DirecionData; a chosen folder overrides both.
                    pp.Direcion_Generar_pdf = c.DirecionDataI;
                    if (aDirectorio)
                    {
                        pp.Direcion_Generar_pdf = adondevaElPDF;
                    }

                    // A checked checkBox2 selects forma406s, otherwise forma406se runs; both
                    // receive the same data, planilla and language.
                    pp.S480Spelada = checkBox2.Checked;

                    if (pp.S480Spelada == true)
                    {
                        if (pp.forma406s(datasSociedadesCondiccionOO1, datasplanilla, lenguaje) == true)
                        {
                            // In preview mode the argument is the bare path. In print mode it
                            // becomes " /p " + path, so a path of out.pdf gives " /p out.pdf".
                            string name = @"AcroRd32.exe";
                            if (radioButton1.Checked == true)
                            {
                                paramentros = pp.pdf_generado;
                            }
                            else
                            {
                                paramentros = " /p " + pp.pdf_generado;

                            }
                            // The program name and arguments go to lasador_de_programas, and
                            // Launch starts the external process.
                            lasador_de_programas fgb = new lasador_de_programas(name, paramentros, true, "");
                            fgb.Launch();
                        }
                        else
                        {
                            // A false return shows this message, which names the generated file
                            // and suggests it may be open in the reader.
                            System.Windows.Forms.MessageBox.Show("Error:  Es posible que el acrobat reader\n tenga el anejo " + pp.pdf_generado + " abierto, \n verificar y intentar de nuevo.  \nAsegurese de no seleccionar paginas en blanco al imprimir.");
                        }
                    }
                    else
                    {
                        if (pp.forma406se(datasSociedadesCondiccionOO1, datasplanilla, lenguaje) == true)
                        {
                            string name = @"AcroRd32.exe";
                            if (radioButton1.Checked == true)
                            {
                                paramentros = pp.pdf_generado;
                            }
                            else
                            {
                                paramentros = " /p " + pp.pdf_generado;

                            }
                            lasador_de_programas fgb = new lasador_de_programas(name, paramentros, true, "");
                            fgb.Launch();
                        }
                        else
                        {
                            System.Windows.Forms.MessageBox.Show("Error:  Es posible que el acrobat reader\n tenga el anejo " + pp.pdf_generado + " abierto, \n verificar y intentar de nuevo.  \nAsegurese de no seleccionar paginas en blanco al imprimir.");
                        }
                    }

                }

                // checkBox81 also forces the D schedule block further down, because that block
                // tests checkBox80 or checkBox81.
                if (checkBox81.Checked)
                {
                    valD = true;
                    n_pdf.CKBEC4806 = true;

                    n_pdf.datasECCOMP = c.BinRecordLector(clien + dt.forma4806EC, Servidor);

                    if (checkBox59.Checked)
                        n_pdf.datasECCOMP = auxnoimporta;

                    if (n_pdf.datasECCOMP == null)
                        n_pdf.datasECCOMP = auxnoimporta;
                }

                // Page 1 is not optional. checkBox68 is cleared here without being read, and CKBO1
                // is set unconditionally below.
                checkBox68.Checked = false;


                // valD is already true at this point, so the Conductoynewcorp step at the end runs
                // on every click whatever else is selected.
                valD = true;

                n_pdf.CKBO1 = true;
                // datas and datas1 come from fixed keys. Each page block below rereads the same
                // two keys and only adds its CKBO flag, and only datas gets the filler fallback.
                n_pdf.datas = c.BinRecordLector(clien + dt.FormaCond, Servidor);
                n_pdf.datas1 = c.BinRecordLector(clien + "1" + dt.FormaCond, Servidor);

                if (checkBox59.Checked)
                    n_pdf.datas = auxnoimporta;

                if (n_pdf.datas == null)
                    n_pdf.datas = auxnoimporta;


                // Pages 2 to 6 clear their own box after being queued, unless blank mode is on.
                if (checkBox61.Checked)
                {
                    if (checkBox59.Checked == false)
                        checkBox61.Checked = false;
                    valD = true;

                    n_pdf.CKBO2 = true;

                    n_pdf.datas = c.BinRecordLector(clien + dt.FormaCond, Servidor);
                    n_pdf.datas1 = c.BinRecordLector(clien + "1" + dt.FormaCond, Servidor);

                    if (checkBox59.Checked)
                        n_pdf.datas = auxnoimporta;

                    if (n_pdf.datas == null)
                        n_pdf.datas = auxnoimporta;

                }

                if (checkBox62.Checked)
                {
                    if (checkBox59.Checked == false)
                        checkBox62.Checked = false;
                    valD = true;

                    n_pdf.CKBO3 = true;
                    n_pdf.datas = c.BinRecordLector(clien + dt.FormaCond, Servidor);
                    n_pdf.datas1 = c.BinRecordLector(clien + "1" + dt.FormaCond, Servidor);

                    if (checkBox59.Checked)
                        n_pdf.datas = auxnoimporta;

                    if (n_pdf.datas == null)
                        n_pdf.datas = auxnoimporta;

                }
                if (checkBox63.Checked)
                {
                    if (checkBox59.Checked == false)
                        checkBox63.Checked = false;
                    valD = true;

                    n_pdf.CKBO4 = true;
                    n_pdf.datas = c.BinRecordLector(clien + dt.FormaCond, Servidor);
                    n_pdf.datas1 = c.BinRecordLector(clien + "1" + dt.FormaCond, Servidor);

                    if (checkBox59.Checked)
                        n_pdf.datas = auxnoimporta;

                    if (n_pdf.datas == null)
                        n_pdf.datas = auxnoimporta;

                }
                if (checkBox3.Checked)
                {
                    if (checkBox59.Checked == false)
                        checkBox3.Checked = false;
                    valD = true;

                    n_pdf.CKBO5 = true;
                    n_pdf.datas = c.BinRecordLector(clien + dt.FormaCond, Servidor);
                    n_pdf.datas1 = c.BinRecordLector(clien + "1" + dt.FormaCond, Servidor);

                    if (checkBox59.Checked)
                        n_pdf.datas = auxnoimporta;

                    if (n_pdf.datas == null)
                        n_pdf.datas = auxnoimporta;

                }
                if (checkBox6.Checked)
                {
                    if (checkBox59.Checked == false)
                        checkBox6.Checked = false;
                    valD = true;

                    n_pdf.CKBO6 = true;
                    n_pdf.datas = c.BinRecordLector(clien + dt.FormaCond, Servidor);
                    n_pdf.datas1 = c.BinRecordLector(clien + "1" + dt.FormaCond, Servidor);

                    if (checkBox59.Checked)
                        n_pdf.datas = auxnoimporta;

                    if (n_pdf.datas == null)
                        n_pdf.datas = auxnoimporta;
                }
                // Unlike the other page boxes, checkBox12 is never cleared here, so page 7 stays
                // selected for the next click.
                if (checkBox12.Checked)
                {
                    valD = true;

                    n_pdf.CKBO7 = true;
                    n_pdf.datas = c.BinRecordLector(clien + dt.FormaCond, Servidor);
                    n_pdf.datas1 = c.BinRecordLector(clien + "1" + dt.FormaCond, Servidor);

                    if (checkBox59.Checked)
                        n_pdf.datas = auxnoimporta;

                    if (n_pdf.datas == null)
                        n_pdf.datas = auxnoimporta;

                }

                if (checkBox73.Checked)
                {
                    if (checkBox59.Checked == false)
                        checkBox73.Checked = false;

                    n_pdf.Ldatas = c.BinRecordLector(clien + dt.inforLcorp, Servidor);

                    valD = true;
                    n_pdf.CKBOL = true;

                    if (checkBox59.Checked)
                        n_pdf.Ldatas = auxnoimporta;

                    if (n_pdf.Ldatas == null)
                        n_pdf.Ldatas = auxnoimporta;


                }
                if (checkBox74.Checked)
                {
                    if (checkBox59.Checked == false)
                        checkBox74.Checked = false;

                    n_pdf.Bdatas = c.BinRecordLector(clien + dt.AnejoB, Servidor);
                   

                    valD = true;
                    n_pdf.CKBOB = true;

                    if (checkBox59.Checked)
                        n_pdf.Bdatas = auxnoimporta;

                    if (n_pdf.Bdatas == null)
                        n_pdf.Bdatas = auxnoimporta;


                }
                // No data is read for this box; only CKBOB1 tells the builder to include it.
                if (checkBox71.Checked)
                {

                    if (checkBox59.Checked == false)
                        checkBox71.Checked = false;

                    valD = true;
                    n_pdf.CKBOB1 = true;
                }
                if (checkBox70.Checked)
                {
                    if (checkBox59.Checked == false)
                        checkBox70.Checked = false;

                    n_pdf.datasV = c.BinRecordLector(clien + "V" + dt.incent, Servidor);

                    valD = true;
                    n_pdf.CKBOV = true;

                    if (checkBox59.Checked)
                        n_pdf.datasV = auxnoimporta;

                    if (n_pdf.datasV == null)
                        n_pdf.datasV = auxnoimporta;


                }
                // V1 uses the "IVI" literal in its key, while PReselectFormas never reads that
                // key, so checkBox72 is only checked by the user.
                if (checkBox72.Checked)
                {
                    if (checkBox59.Checked == false)
                        checkBox72.Checked = false;

                    n_pdf.datasV1 = c.BinRecordLector(clien + "IVI" + dt.incent, Servidor);

                    valD = true;
                    n_pdf.CKBOV1 = true;


                    if (checkBox59.Checked)
                        n_pdf.datasV1 = auxnoimporta;

                    if (n_pdf.datasV1 == null)
                        n_pdf.datasV1 = auxnoimporta;


                }
                // Entered for checkBox80 or checkBox81, but only checkBox80 is cleared. The main D
                // array and three detail arrays are read.
                if ((checkBox80.Checked) ||(checkBox81.Checked))
                {

                    if (checkBox59.Checked == false)
                        checkBox80.Checked = false;

                    n_pdf.DataBD = c.BinRecordLector(clien + dt.AnejoDDucto, Servidor);

                    n_pdf.datasD1 = c.BinRecordLector(clien + "Con" + dt.AnejDETA9, Servidor);
                    n_pdf.datasD2 = c.BinRecordLector(clien + "Con" + dt.AnejDETA10, Servidor);
                    n_pdf.datasD3 = c.BinRecordLector(clien + "Con" + dt.AnejDETA11, Servidor);

                    valD = true;

                    n_pdf.CKBOD = true;

                    // Blank mode replaces only DataBD; datasD1 to datasD3 get the filler array
                    // only when their reads return null.
                    if (checkBox59.Checked)
                        n_pdf.DataBD = auxnoimporta;

                    if (n_pdf.DataBD == null)
                        n_pdf.DataBD = auxnoimporta;

                    if (n_pdf.datasD1 == null)
                        n_pdf.datasD1 = auxnoimporta;

                    if (n_pdf.datasD2 == null)
                        n_pdf.datasD2 = auxnoimporta;

                    if (n_pdf.datasD3 == null)
                        n_pdf.datasD3 = auxnoimporta;



                }

                if (checkBox69.Checked)
                {
                    if (checkBox59.Checked == false)
                        checkBox69.Checked = false;

                    n_pdf.DataBE = c.BinRecordLector(clien + dt.AnejoECorp, Servidor);

                    valD = true;

                    n_pdf.CKBOE = true;

                    // A missing E record or blank mode gives the filler array with dt.DSP in
                    // element 0.
                    if (checkBox59.Checked || (n_pdf.DataBE == null))
                    {
                        n_pdf.DataBE = auxnoimporta;
                        n_pdf.DataBE[0] = dt.DSP;
                    }

                }

                // No data is read for W here; only CKBOW is set.
                if (checkBox85.Checked)
                {
                    if (checkBox59.Checked == false)
                        checkBox85.Checked = false;
                    valD = true;
                    n_pdf.CKBOW = true;
                }

                if (checkBox46.Checked)
                {
                    if (checkBox59.Checked == false)
                        checkBox46.Checked = false;

                    n_pdf.datasX = c.BinRecordLector(clien + "2x" + dt.incent, Servidor);

                    valD = true;

                    n_pdf.CKBOX = true;

                    if (checkBox59.Checked)
                        n_pdf.datasX = auxnoimporta;

                    if (n_pdf.datasX == null)
                        n_pdf.datasX = auxnoimporta;
                }
                // checkBox8 and checkBox9 below are not cleared after use, so they stay selected
                // across clicks.
                if (checkBox8.Checked)
                {
                    n_pdf.datasX1 = c.BinRecordLector(clien + "XC" + dt.incent, Servidor);

                    valD = true;

                    n_pdf.CKBOX1 = true;

                    if (checkBox59.Checked)
                        n_pdf.datasX1 = auxnoimporta;

                    if (n_pdf.datasX1 == null)
                        n_pdf.datasX1 = auxnoimporta;
                }

                if (checkBox9.Checked)
                {
                    n_pdf.datasY = c.BinRecordLector(clien + "y" + dt.FormaSoci3, Servidor);

                    valD = true;

                    n_pdf.CKBOY = true;

                    if (checkBox59.Checked)
                        n_pdf.datasY = auxnoimporta;

                    if (n_pdf.datasY == null)
                        n_pdf.datasY = auxnoimporta;

                }
                if (checkBox10.Checked)
                {
                    if (checkBox59.Checked == false)
                        checkBox10.Checked = false;

                    n_pdf.datasY1 = c.BinRecordLector(clien + "y1" + dt.FormaSoci3, Servidor);

                    valD = true;

                    n_pdf.CKBOY1 = true;

                    if (checkBox59.Checked)
                        n_pdf.datasY1 = auxnoimporta;

                    if (n_pdf.datasY1 == null)
                        n_pdf.datasY1 = auxnoimporta;


                }

                // Four G arrays are read from keys ending c, 1c, 2c and 3c plus dt.AnejoG.
                if (checkBox60.Checked)
                {
                    if (checkBox59.Checked == false)
                        checkBox60.Checked = false;

                    n_pdf.Gidatas = c.BinRecordLector(clien + "c" + dt.AnejoG, Servidor);
                    n_pdf.Gidatas1 = c.BinRecordLector(clien + "1c" + dt.AnejoG, Servidor);
                    n_pdf.Gidatas2 = c.BinRecordLector(clien + "2c" + dt.AnejoG, Servidor);
                    n_pdf.Gidatas3 = c.BinRecordLector(clien + "3c" + dt.AnejoG, Servidor);

                    valD = true;

                    n_pdf.CKBOGI = true;

                    // Blank mode sets basio early and fills all four arrays; basio is overwritten
                    // from checkBox59 again before generation.
                    if (checkBox59.Checked)
                    {
                        n_pdf.basio = true;
                        n_pdf.Gidatas = auxnoimporta;
                        n_pdf.Gidatas1 = auxnoimporta;
                        n_pdf.Gidatas2 = auxnoimporta;
                        n_pdf.Gidatas3 = auxnoimporta;
                    }

                    // Only a null Gidatas triggers the fallback for all four. If Gidatas exists
                    // but Gidatas2 is null, Gidatas2 is passed on as null.
                    if (n_pdf.Gidatas == null)
                    {
                        n_pdf.Gidatas = auxnoimporta;
                        n_pdf.Gidatas1 = auxnoimporta;
                        n_pdf.Gidatas2 = auxnoimporta;
                        n_pdf.Gidatas3 = auxnoimporta;
                    }
                }

                if (checkBox7.Checked)
                {
                    if (checkBox59.Checked == false)
                        checkBox7.Checked = false;

                    n_pdf.DataAA = c.BinRecordLector(clien + "C" + dt.AnejA, Servidor);
                    valD = true;

                    n_pdf.CKBOAA = true;

                    if (checkBox59.Checked)
                        n_pdf.DataAA = auxnoimporta;

                    if (n_pdf.DataAA == null)
                        n_pdf.DataAA = auxnoimporta;

                }

                if (checkBox82.Checked)
                {
                    n_pdf.CKBOR = true;
                    if (checkBox59.Checked == false)
                        checkBox82.Checked = false;

                    n_pdf.datasR = c.BinRecordLector(clien + "c" + dt.AnejoR, Servidor);
                    n_pdf.R1datas = c.BinRecordLector(clien + "c1" + dt.AnejoR, Servidor);


                    // The null checks come before the blank-mode check. A missing R1datas gets the
                    // filler without a DSP marker, while blank mode writes dt.DSP into element 0
                    // of both.
                    if (n_pdf.datasR == null)
                    {
                        n_pdf.datasR = auxnoimporta;
                        n_pdf.datasR[0] = dt.DSP;
                    }
                    if (n_pdf.R1datas == null)
                        n_pdf.R1datas = auxnoimporta;
                    if (checkBox59.Checked)
                    {
                        n_pdf.R1datas = auxnoimporta;
                        n_pdf.R1datas[0] = dt.DSP;
                    }
                    if (checkBox59.Checked)
                    {
                        n_pdf.datasR = auxnoimporta;
                        n_pdf.datasR[0] = dt.DSP;
                    }

                    valD = true;
                }

                if (checkBox146.Checked)
                {
                    if (checkBox59.Checked == false)
                        checkBox146.Checked = false;

                    n_pdf.DataIE = c.BinRecordLector(clien + "c" + dt.AnejoIE, Servidor);

                    valD = true;

                    n_pdf.CKBOIE = true;

                    if (checkBox59.Checked)
                        n_pdf.DataIE = auxnoimporta;

                    if (n_pdf.DataIE == null)
                        n_pdf.DataIE = auxnoimporta;

                }
                // Z, like W and CI, sets only a flag.
                if (checkBox11.Checked)
                {
                    if (checkBox59.Checked == false)
                        checkBox11.Checked = false;

                    valD = true;

                    n_pdf.CKBOZ = true;

                }


                // The 6042 record is reread here with the same key the preselection used; a null
                // read or blank mode gives the filler array with dt.DSP in element 0.
                if (checkBox13.Checked)
                {
                    c.encripta = false;
                    n_pdf.data6042 = c.BinRecordLector(Clientid + dt.Forma6042, Servidor);

                    n_pdf.CKB6042 = true;
                    valD = true;

                    if (checkBox59.Checked || (n_pdf.data6042 == null))
                    {
                        n_pdf.data6042 = auxnoimporta;
                        n_pdf.data6042[0] = dt.DSP;
                    }
                }

                if (checkBox14.Checked)
                {
                  
                    c.encripta = false;
                    n_pdf.BBdatas = c.BinRecordLector(Clientid + "CD" + dt.AnejoX, Servidor);

                    n_pdf.CKBOBB = true;
                    valD = true;

                    if (checkBox59.Checked || n_pdf.BBdatas == null)
                    {
                        n_pdf.BBdatas = auxnoimporta;
                        n_pdf.BBdatas[0] = dt.DSP;
                    }
                }


                // Read on every click with no checkbox involved. When the "1"-prefixed record
                // exists it forces valD, and its element 1 or 2 equal to "1" turns on CKBAnejoPCI.
                string[] DatasDeEntidadesconductoDsp1 = c.BinRecordLector(clien + "1" + dt.AnejoPCI, Servidor);
                if (DatasDeEntidadesconductoDsp1 != null)
                {
                    valD = true;
                    if (DatasDeEntidadesconductoDsp1[1] == "1")
                    {
                        n_pdf.CKBAnejoPCI = true;
                    }
                    if (DatasDeEntidadesconductoDsp1[2] == "1")
                    {
                        n_pdf.CKBAnejoPCI = true; 
                    }

                    n_pdf.AnejoPCI = DatasDeEntidadesconductoDsp1;
                    // The unprefixed record goes to AnejoPCI1 with no fallback; only AnejoPCI gets
                    // the filler in blank mode or when null.
                    n_pdf.AnejoPCI1 = c.BinRecordLector(clien + dt.AnejoPCI, Servidor);


                    if (checkBox59.Checked)
                        n_pdf.AnejoPCI = auxnoimporta;

                    if (n_pdf.AnejoPCI == null)
                        n_pdf.AnejoPCI = auxnoimporta;
                }




                // The 2909 schedule contributes only a flag; no record is read for it here.
                if (checkBox25.Checked)
                {
                    n_pdf.CKB2909 = true;
                    valD = true;
                }

               
                // The DDC data and flag are set on every click, outside any checkbox test.
                n_pdf.CKBODDC = true;
                n_pdf.DataBDDDC = c.BinRecordLector(clien + dt.AnejoDDCucto, Servidor);


                if (valD)
                {
                   
                    // This overwrites any basio value set earlier, so the final blank-mode flag
                    // always matches checkBox59 at this point.
                    n_pdf.basio = checkBox59.Checked;

                    n_pdf.Vercionestudiantyl = Vercionestudiantyl;
                    n_pdf.datasalidasyactivado = datasalidasyactivado;


                    // The combined PDF goes to c.DirecionData unless a folder was picked on this
                    // or an earlier click.
                    n_pdf.Direcion_Generar_pdf = c.DirecionData;
                    string paramentros = "";
                    if (aDirectorio)
                    {
                        n_pdf.Direcion_Generar_pdf = adondevaElPDF;
                    }
                    // Renders every flagged schedule in one call, with the planilla array, the
                    // language code and the INCLUIR CEROS choice.
                    if (n_pdf.Conductoynewcorp(datasplanilla, lenguaje,this.checkBox4.Checked) == true)   
                    {
                        string name = @"AcroRd32.exe";
                        if (radioButton1.Checked == true)
                        {
                            paramentros = n_pdf.pdf_generado;
                        }
                        else
                        {
                            paramentros = " /p " + n_pdf.pdf_generado;

                        }
                        lasador_de_programas fgb = new lasador_de_programas(name, paramentros, true, "");
                        fgb.Launch();
                    }
                    else
                    {
                        // A false return only shows this message naming the file; no flags are
                        // reset.
                        System.Windows.Forms.MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + n_pdf.pdf_generado + " abierto, \n verificar y intentar de nuevo.??");
                    }


                }

                // Stops the wait form once both possible PDFs have been handled.
                esperar.parar();

            }
            catch (System.ObjectDisposedException)
            {
                // Caught separately and reported with a fixed text rather than the exception
                // message.
                c.trampa(1, "fallayamadaaprinter");
            }
            catch (Exception error)
            {
                // Any other exception goes to c.trampa with its message plus a fixed suffix.
                c.trampa(1, error.Message + "fallorutina al empesar setup");
            }
        }

        /// <summary>
        /// 0 selects Spanish and 1 English as passed to the builders. As a field it keeps its value
        /// between clicks.
        /// </summary>
        int lenguaje = 0;
        /// <summary>
        /// Runs the preselection only when the box becomes checked; unchecking does nothing and
        /// leaves the current selections.
        /// </summary>
        private void checkBox30_CheckedChanged(object sender, System.EventArgs e)
        {
            if (checkBox30.Checked)
            {
                PReselectFormas();
            }
        }

        /// <summary>
        /// Clears every CheckBox placed directly on the form, including option boxes such as blank
        /// forms, folder, language, AUTO SELECT and itself. Clearing itself raises this handler
        /// again with Checked false, which does nothing.
        /// </summary>
        private void checkBox5_CheckedChanged(object sender, System.EventArgs e)
        {
            if (checkBox5.Checked)
            {
                foreach (System.Windows.Forms.Control controlss in this.Controls)
                {
                    System.Windows.Forms.CheckBox wrp = controlss as System.Windows.Forms.CheckBox;

                    if (wrp != null)
                        wrp.Checked = false;
                }
            }
        }

        private void checkBox68_CheckedChanged(object sender, EventArgs e)
        {

        }

        #region Windows Form Designer generated code
        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ImpresionConducto));
            this.checkBox113 = new System.Windows.Forms.CheckBox();
            this.checkBox59 = new System.Windows.Forms.CheckBox();
            this.checkBox58 = new System.Windows.Forms.CheckBox();
            this.radioButton2 = new System.Windows.Forms.RadioButton();
            this.radioButton1 = new System.Windows.Forms.RadioButton();
            this.button8 = new System.Windows.Forms.Button();
            this.checkBox24 = new System.Windows.Forms.CheckBox();
            this.checkBox30 = new System.Windows.Forms.CheckBox();
            this.checkBox61 = new System.Windows.Forms.CheckBox();
            this.checkBox62 = new System.Windows.Forms.CheckBox();
            this.checkBox63 = new System.Windows.Forms.CheckBox();
            this.checkBox68 = new System.Windows.Forms.CheckBox();
            this.checkBox60 = new System.Windows.Forms.CheckBox();
            this.checkBox70 = new System.Windows.Forms.CheckBox();
            this.checkBox71 = new System.Windows.Forms.CheckBox();
            this.checkBox72 = new System.Windows.Forms.CheckBox();
            this.checkBox73 = new System.Windows.Forms.CheckBox();
            this.checkBox74 = new System.Windows.Forms.CheckBox();
            this.checkBox82 = new System.Windows.Forms.CheckBox();
            this.checkBox146 = new System.Windows.Forms.CheckBox();
            this.checkBox46 = new System.Windows.Forms.CheckBox();
            this.checkBox76 = new System.Windows.Forms.CheckBox();
            this.checkBox80 = new System.Windows.Forms.CheckBox();
            this.checkBox81 = new System.Windows.Forms.CheckBox();
            this.checkBox85 = new System.Windows.Forms.CheckBox();
            this.checkBox69 = new System.Windows.Forms.CheckBox();
            this.folderBrowserDialog1 = new System.Windows.Forms.FolderBrowserDialog();
            this.printDocument1 = new System.Drawing.Printing.PrintDocument();
            this.label1 = new System.Windows.Forms.Label();
            this.checkBox1 = new System.Windows.Forms.CheckBox();
            this.checkBox2 = new System.Windows.Forms.CheckBox();
            this.checkBox4 = new System.Windows.Forms.CheckBox();
            this.checkBox5 = new System.Windows.Forms.CheckBox();
            this.checkBox3 = new System.Windows.Forms.CheckBox();
            this.checkBox6 = new System.Windows.Forms.CheckBox();
            this.checkBox7 = new System.Windows.Forms.CheckBox();
            this.checkBox8 = new System.Windows.Forms.CheckBox();
            this.checkBox9 = new System.Windows.Forms.CheckBox();
            this.checkBox10 = new System.Windows.Forms.CheckBox();
            this.checkBox11 = new System.Windows.Forms.CheckBox();
            this.linkLabel12 = new System.Windows.Forms.LinkLabel();
            this.linkLabel11 = new System.Windows.Forms.LinkLabel();
            this.label4 = new System.Windows.Forms.Label();
            this.pictureBox1 = new System.Windows.Forms.PictureBox();
            this.label2 = new System.Windows.Forms.Label();
            this.button3 = new System.Windows.Forms.Button();
            this.checkBox12 = new System.Windows.Forms.CheckBox();
            this.checkBox13 = new System.Windows.Forms.CheckBox();
            this.checkBox14 = new System.Windows.Forms.CheckBox();
            this.checkBox25 = new System.Windows.Forms.CheckBox();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).BeginInit();
            this.SuspendLayout();
            // 
            // checkBox113
            // 
            this.checkBox113.AutoSize = true;
            this.checkBox113.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox113.Location = new System.Drawing.Point(195, 208);
            this.checkBox113.Name = "checkBox113";
            this.checkBox113.Size = new System.Drawing.Size(132, 17);
            this.checkBox113.TabIndex = 127;
            this.checkBox113.Text = "SAVE / DIRECTORIO";
            // 
            // checkBox59
            // 
            this.checkBox59.AutoSize = true;
            this.checkBox59.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox59.Location = new System.Drawing.Point(195, 232);
            this.checkBox59.Name = "checkBox59";
            this.checkBox59.Size = new System.Drawing.Size(135, 17);
            this.checkBox59.TabIndex = 126;
            this.checkBox59.Text = "FORMAS EN BLANCO";
            // 
            // checkBox58
            // 
            this.checkBox58.AutoSize = true;
            this.checkBox58.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox58.Location = new System.Drawing.Point(23, 232);
            this.checkBox58.Name = "checkBox58";
            this.checkBox58.Size = new System.Drawing.Size(65, 17);
            this.checkBox58.TabIndex = 125;
            this.checkBox58.Text = "INGLES";
            // 
            // radioButton2
            // 
            this.radioButton2.AutoSize = true;
            this.radioButton2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioButton2.Location = new System.Drawing.Point(111, 232);
            this.radioButton2.Name = "radioButton2";
            this.radioButton2.Size = new System.Drawing.Size(61, 17);
            this.radioButton2.TabIndex = 124;
            this.radioButton2.Text = "PRINT ";
            // 
            // radioButton1
            // 
            this.radioButton1.AutoSize = true;
            this.radioButton1.Checked = true;
            this.radioButton1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioButton1.Location = new System.Drawing.Point(111, 208);
            this.radioButton1.Name = "radioButton1";
            this.radioButton1.Size = new System.Drawing.Size(75, 17);
            this.radioButton1.TabIndex = 123;
            this.radioButton1.TabStop = true;
            this.radioButton1.Text = "PREVIEW";
            // 
            // button8
            // 
            this.button8.BackColor = System.Drawing.Color.PeachPuff;
            this.button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.button8.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.button8.ForeColor = System.Drawing.SystemColors.ControlText;
            this.button8.Image = ((System.Drawing.Image)(resources.GetObject("button8.Image")));
            this.button8.ImageAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.button8.Location = new System.Drawing.Point(562, 207);
            this.button8.Name = "button8";
            this.button8.Size = new System.Drawing.Size(129, 43);
            this.button8.TabIndex = 122;
            this.button8.Text = "IMPRIMIR LOS FORMULARIOS";
            this.button8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.button8.UseVisualStyleBackColor = false;
            this.button8.Click += new System.EventHandler(this.button8_Click);
            // 
            // checkBox24
            // 
            this.checkBox24.AutoSize = true;
            this.checkBox24.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox24.Location = new System.Drawing.Point(23, 208);
            this.checkBox24.Name = "checkBox24";
            this.checkBox24.Size = new System.Drawing.Size(76, 17);
            this.checkBox24.TabIndex = 121;
            this.checkBox24.Text = "ESPAÑOL";
            // 
            // checkBox30
            // 
            this.checkBox30.AutoSize = true;
            this.checkBox30.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox30.Location = new System.Drawing.Point(341, 208);
            this.checkBox30.Name = "checkBox30";
            this.checkBox30.Size = new System.Drawing.Size(100, 17);
            this.checkBox30.TabIndex = 120;
            this.checkBox30.Text = "AUTO SELECT";
            this.checkBox30.CheckedChanged += new System.EventHandler(this.checkBox30_CheckedChanged);
            // 
            // checkBox61
            // 
            this.checkBox61.AutoSize = true;
            this.checkBox61.BackColor = System.Drawing.Color.Black;
            this.checkBox61.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox61.ForeColor = System.Drawing.Color.Fuchsia;
            this.checkBox61.Location = new System.Drawing.Point(8, 281);
            this.checkBox61.Name = "checkBox61";
            this.checkBox61.Size = new System.Drawing.Size(291, 17);
            this.checkBox61.TabIndex = 129;
            this.checkBox61.Text = "480.2(EC) ENTIDADES CONDUCTO PAGINA 2";
            this.checkBox61.UseVisualStyleBackColor = false;
            // 
            // checkBox62
            // 
            this.checkBox62.AutoSize = true;
            this.checkBox62.BackColor = System.Drawing.Color.Black;
            this.checkBox62.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox62.ForeColor = System.Drawing.Color.Fuchsia;
            this.checkBox62.Location = new System.Drawing.Point(8, 300);
            this.checkBox62.Name = "checkBox62";
            this.checkBox62.Size = new System.Drawing.Size(291, 17);
            this.checkBox62.TabIndex = 130;
            this.checkBox62.Text = "480.2(EC) ENTIDADES CONDUCTO PAGINA 3";
            this.checkBox62.UseVisualStyleBackColor = false;
            // 
            // checkBox63
            // 
            this.checkBox63.AutoSize = true;
            this.checkBox63.BackColor = System.Drawing.Color.Black;
            this.checkBox63.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox63.ForeColor = System.Drawing.Color.Fuchsia;
            this.checkBox63.Location = new System.Drawing.Point(8, 320);
            this.checkBox63.Name = "checkBox63";
            this.checkBox63.Size = new System.Drawing.Size(291, 17);
            this.checkBox63.TabIndex = 131;
            this.checkBox63.Text = "480.2(EC) ENTIDADES CONDUCTO PAGINA 4";
            this.checkBox63.UseVisualStyleBackColor = false;
            // 
            // checkBox68
            // 
            this.checkBox68.AutoSize = true;
            this.checkBox68.BackColor = System.Drawing.Color.Black;
            this.checkBox68.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox68.ForeColor = System.Drawing.Color.Fuchsia;
            this.checkBox68.Location = new System.Drawing.Point(8, 262);
            this.checkBox68.Name = "checkBox68";
            this.checkBox68.Size = new System.Drawing.Size(287, 17);
            this.checkBox68.TabIndex = 128;
            this.checkBox68.Text = "480.2(EC) ENTIDADES CONDUCTO PAGINA1";
            this.checkBox68.UseVisualStyleBackColor = false;
            this.checkBox68.CheckedChanged += new System.EventHandler(this.checkBox68_CheckedChanged);
            // 
            // checkBox60
            // 
            this.checkBox60.AutoSize = true;
            this.checkBox60.BackColor = System.Drawing.Color.Black;
            this.checkBox60.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox60.ForeColor = System.Drawing.Color.Pink;
            this.checkBox60.Location = new System.Drawing.Point(8, 488);
            this.checkBox60.Name = "checkBox60";
            this.checkBox60.Size = new System.Drawing.Size(87, 17);
            this.checkBox60.TabIndex = 142;
            this.checkBox60.Text = "ANEJO GI ";
            this.checkBox60.UseVisualStyleBackColor = false;
            // 
            // checkBox70
            // 
            this.checkBox70.AutoSize = true;
            this.checkBox70.BackColor = System.Drawing.Color.Black;
            this.checkBox70.Font = new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox70.ForeColor = System.Drawing.Color.Pink;
            this.checkBox70.Location = new System.Drawing.Point(399, 262);
            this.checkBox70.Name = "checkBox70";
            this.checkBox70.Size = new System.Drawing.Size(296, 18);
            this.checkBox70.TabIndex = 141;
            this.checkBox70.Text = "ANEJO V CONDUCTO ACOGIDOS A LA LEY 135-1997";
            this.checkBox70.UseVisualStyleBackColor = false;
            // 
            // checkBox71
            // 
            this.checkBox71.AutoSize = true;
            this.checkBox71.BackColor = System.Drawing.Color.Black;
            this.checkBox71.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox71.ForeColor = System.Drawing.Color.Pink;
            this.checkBox71.Location = new System.Drawing.Point(8, 469);
            this.checkBox71.Name = "checkBox71";
            this.checkBox71.Size = new System.Drawing.Size(121, 17);
            this.checkBox71.TabIndex = 140;
            this.checkBox71.Text = "Anejo CI Entidad";
            this.checkBox71.UseVisualStyleBackColor = false;
            // 
            // checkBox72
            // 
            this.checkBox72.AutoSize = true;
            this.checkBox72.BackColor = System.Drawing.Color.Black;
            this.checkBox72.Font = new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox72.ForeColor = System.Drawing.Color.Pink;
            this.checkBox72.Location = new System.Drawing.Point(399, 281);
            this.checkBox72.Name = "checkBox72";
            this.checkBox72.Size = new System.Drawing.Size(78, 18);
            this.checkBox72.TabIndex = 139;
            this.checkBox72.Text = "ANEJO V1";
            this.checkBox72.UseVisualStyleBackColor = false;
            // 
            // checkBox73
            // 
            this.checkBox73.AutoSize = true;
            this.checkBox73.BackColor = System.Drawing.Color.Black;
            this.checkBox73.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox73.ForeColor = System.Drawing.Color.Pink;
            this.checkBox73.Location = new System.Drawing.Point(8, 431);
            this.checkBox73.Name = "checkBox73";
            this.checkBox73.Size = new System.Drawing.Size(290, 17);
            this.checkBox73.TabIndex = 137;
            this.checkBox73.Text = "ANEJO L INGRESO PARCIALMENTE EXENTO";
            this.checkBox73.UseVisualStyleBackColor = false;
            // 
            // checkBox74
            // 
            this.checkBox74.AutoSize = true;
            this.checkBox74.BackColor = System.Drawing.Color.Black;
            this.checkBox74.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox74.ForeColor = System.Drawing.Color.Pink;
            this.checkBox74.Location = new System.Drawing.Point(8, 450);
            this.checkBox74.Name = "checkBox74";
            this.checkBox74.Size = new System.Drawing.Size(342, 17);
            this.checkBox74.TabIndex = 138;
            this.checkBox74.Text = "ANEJO B CRED CONTRIB, OTROS PAGOS Y RETENC ";
            this.checkBox74.UseVisualStyleBackColor = false;
            // 
            // checkBox82
            // 
            this.checkBox82.AutoSize = true;
            this.checkBox82.BackColor = System.Drawing.Color.Black;
            this.checkBox82.Font = new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox82.ForeColor = System.Drawing.Color.Pink;
            this.checkBox82.Location = new System.Drawing.Point(399, 347);
            this.checkBox82.Name = "checkBox82";
            this.checkBox82.Size = new System.Drawing.Size(183, 18);
            this.checkBox82.TabIndex = 178;
            this.checkBox82.Text = "ANEJO R SOCIEDAD ESPECIAL";
            this.checkBox82.UseVisualStyleBackColor = false;
            // 
            // checkBox146
            // 
            this.checkBox146.AutoSize = true;
            this.checkBox146.BackColor = System.Drawing.Color.Black;
            this.checkBox146.Font = new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox146.ForeColor = System.Drawing.Color.Pink;
            this.checkBox146.Location = new System.Drawing.Point(614, 299);
            this.checkBox146.Name = "checkBox146";
            this.checkBox146.Size = new System.Drawing.Size(73, 18);
            this.checkBox146.TabIndex = 177;
            this.checkBox146.Text = "ANEJO IE";
            this.checkBox146.UseVisualStyleBackColor = false;
            this.checkBox146.CheckedChanged += new System.EventHandler(this.checkBox146_CheckedChanged);
            // 
            // checkBox46
            // 
            this.checkBox46.AutoSize = true;
            this.checkBox46.BackColor = System.Drawing.Color.Black;
            this.checkBox46.Font = new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox46.ForeColor = System.Drawing.Color.Pink;
            this.checkBox46.Location = new System.Drawing.Point(399, 402);
            this.checkBox46.Name = "checkBox46";
            this.checkBox46.Size = new System.Drawing.Size(71, 18);
            this.checkBox46.TabIndex = 176;
            this.checkBox46.Text = "ANEJO X";
            this.checkBox46.UseVisualStyleBackColor = false;
            // 
            // checkBox76
            // 
            this.checkBox76.AutoSize = true;
            this.checkBox76.BackColor = System.Drawing.Color.Black;
            this.checkBox76.Font = new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox76.ForeColor = System.Drawing.Color.LavenderBlush;
            this.checkBox76.Location = new System.Drawing.Point(399, 459);
            this.checkBox76.Name = "checkBox76";
            this.checkBox76.Size = new System.Drawing.Size(141, 18);
            this.checkBox76.TabIndex = 175;
            this.checkBox76.Text = "ANEJOS DE DETALLES";
            this.checkBox76.UseVisualStyleBackColor = false;
            this.checkBox76.CheckedChanged += new System.EventHandler(this.checkBox76_CheckedChanged);
            // 
            // checkBox80
            // 
            this.checkBox80.AutoSize = true;
            this.checkBox80.BackColor = System.Drawing.Color.Black;
            this.checkBox80.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox80.ForeColor = System.Drawing.Color.Pink;
            this.checkBox80.Location = new System.Drawing.Point(8, 509);
            this.checkBox80.Name = "checkBox80";
            this.checkBox80.Size = new System.Drawing.Size(292, 17);
            this.checkBox80.TabIndex = 169;
            this.checkBox80.Text = "ANEJO D GAN Y PERD VENTAS PROPIEDAD ";
            this.checkBox80.UseVisualStyleBackColor = false;
            // 
            // checkBox81
            // 
            this.checkBox81.AutoSize = true;
            this.checkBox81.BackColor = System.Drawing.Color.Black;
            this.checkBox81.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox81.ForeColor = System.Drawing.Color.Pink;
            this.checkBox81.Location = new System.Drawing.Point(300, 534);
            this.checkBox81.Name = "checkBox81";
            this.checkBox81.Size = new System.Drawing.Size(141, 17);
            this.checkBox81.TabIndex = 170;
            this.checkBox81.Text = "Informativa 480.6EC";
            this.checkBox81.UseVisualStyleBackColor = false;
            // 
            // checkBox85
            // 
            this.checkBox85.AutoSize = true;
            this.checkBox85.BackColor = System.Drawing.Color.Black;
            this.checkBox85.Font = new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox85.ForeColor = System.Drawing.Color.Pink;
            this.checkBox85.Location = new System.Drawing.Point(399, 382);
            this.checkBox85.Name = "checkBox85";
            this.checkBox85.Size = new System.Drawing.Size(74, 18);
            this.checkBox85.TabIndex = 172;
            this.checkBox85.Text = "ANEJO W";
            this.checkBox85.UseVisualStyleBackColor = false;
            // 
            // checkBox69
            // 
            this.checkBox69.AutoSize = true;
            this.checkBox69.BackColor = System.Drawing.Color.Black;
            this.checkBox69.Font = new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox69.ForeColor = System.Drawing.Color.Pink;
            this.checkBox69.Location = new System.Drawing.Point(399, 300);
            this.checkBox69.Name = "checkBox69";
            this.checkBox69.Size = new System.Drawing.Size(172, 18);
            this.checkBox69.TabIndex = 174;
            this.checkBox69.Text = "ANEJO E  E1  DEPRECIACION";
            this.checkBox69.UseVisualStyleBackColor = false;
            this.checkBox69.CheckedChanged += new System.EventHandler(this.checkBox69_CheckedChanged);
            // 
            // label1
            // 
            this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.ForeColor = System.Drawing.Color.DarkRed;
            this.label1.Location = new System.Drawing.Point(5, 554);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(693, 75);
            this.label1.TabIndex = 181;
            this.label1.Text = "NOTA AL SIGUIENTE PARRAFO: SEGUN LO MANDA LA LEY EL ARTICULO 341 (B) (PARRAFO 2) " +
    "LAS CORPORACIONES DEBERAN INDICAR POR SEPARADO LOS INGRESOS REALIZADOS (Y UTILIZA" +
    "DOS) PARA SU EXPLOTACION, OTRAS CUENTAS DE INGRESO BRUTO";
            this.label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // checkBox1
            // 
            this.checkBox1.AutoSize = true;
            this.checkBox1.BackColor = System.Drawing.Color.Black;
            this.checkBox1.Font = new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox1.ForeColor = System.Drawing.Color.DeepPink;
            this.checkBox1.Location = new System.Drawing.Point(399, 485);
            this.checkBox1.Name = "checkBox1";
            this.checkBox1.Size = new System.Drawing.Size(288, 18);
            this.checkBox1.TabIndex = 182;
            this.checkBox1.Text = "480.6 SE DECLARACION INFORMATIVA SOC ESPEC";
            this.checkBox1.UseVisualStyleBackColor = false;
            this.checkBox1.Visible = false;
            // 
            // checkBox2
            // 
            this.checkBox2.AutoSize = true;
            this.checkBox2.BackColor = System.Drawing.Color.Black;
            this.checkBox2.Font = new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox2.ForeColor = System.Drawing.Color.DeepPink;
            this.checkBox2.Location = new System.Drawing.Point(399, 505);
            this.checkBox2.Name = "checkBox2";
            this.checkBox2.Size = new System.Drawing.Size(248, 18);
            this.checkBox2.TabIndex = 183;
            this.checkBox2.Text = "480.6 S DECLARACION INFORMATIVA SOC ";
            this.checkBox2.UseVisualStyleBackColor = false;
            this.checkBox2.Visible = false;
            // 
            // checkBox4
            // 
            this.checkBox4.AutoSize = true;
            this.checkBox4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox4.ForeColor = System.Drawing.Color.DarkBlue;
            this.checkBox4.Location = new System.Drawing.Point(341, 232);
            this.checkBox4.Name = "checkBox4";
            this.checkBox4.Size = new System.Drawing.Size(109, 17);
            this.checkBox4.TabIndex = 1408;
            this.checkBox4.Text = "INCLUIR CEROS";
            // 
            // checkBox5
            // 
            this.checkBox5.AutoSize = true;
            this.checkBox5.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox5.ForeColor = System.Drawing.Color.DarkBlue;
            this.checkBox5.Location = new System.Drawing.Point(457, 208);
            this.checkBox5.Name = "checkBox5";
            this.checkBox5.Size = new System.Drawing.Size(94, 17);
            this.checkBox5.TabIndex = 1412;
            this.checkBox5.Text = "DESMARCAR";
            this.checkBox5.CheckedChanged += new System.EventHandler(this.checkBox5_CheckedChanged);
            // 
            // checkBox3
            // 
            this.checkBox3.AutoSize = true;
            this.checkBox3.BackColor = System.Drawing.Color.Black;
            this.checkBox3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox3.ForeColor = System.Drawing.Color.Fuchsia;
            this.checkBox3.Location = new System.Drawing.Point(8, 339);
            this.checkBox3.Name = "checkBox3";
            this.checkBox3.Size = new System.Drawing.Size(291, 17);
            this.checkBox3.TabIndex = 1413;
            this.checkBox3.Text = "480.2(EC) ENTIDADES CONDUCTO PAGINA 5";
            this.checkBox3.UseVisualStyleBackColor = false;
            // 
            // checkBox6
            // 
            this.checkBox6.AutoSize = true;
            this.checkBox6.BackColor = System.Drawing.Color.Black;
            this.checkBox6.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox6.ForeColor = System.Drawing.Color.Fuchsia;
            this.checkBox6.Location = new System.Drawing.Point(8, 358);
            this.checkBox6.Name = "checkBox6";
            this.checkBox6.Size = new System.Drawing.Size(291, 17);
            this.checkBox6.TabIndex = 1414;
            this.checkBox6.Text = "480.2(EC) ENTIDADES CONDUCTO PAGINA 6";
            this.checkBox6.UseVisualStyleBackColor = false;
            // 
            // checkBox7
            // 
            this.checkBox7.AutoSize = true;
            this.checkBox7.BackColor = System.Drawing.Color.Black;
            this.checkBox7.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox7.ForeColor = System.Drawing.Color.Pink;
            this.checkBox7.Location = new System.Drawing.Point(8, 409);
            this.checkBox7.Name = "checkBox7";
            this.checkBox7.Size = new System.Drawing.Size(90, 17);
            this.checkBox7.TabIndex = 1415;
            this.checkBox7.Text = "ANEJO A A";
            this.checkBox7.UseVisualStyleBackColor = false;
            // 
            // checkBox8
            // 
            this.checkBox8.AutoSize = true;
            this.checkBox8.BackColor = System.Drawing.Color.Black;
            this.checkBox8.Font = new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox8.ForeColor = System.Drawing.Color.Pink;
            this.checkBox8.Location = new System.Drawing.Point(489, 402);
            this.checkBox8.Name = "checkBox8";
            this.checkBox8.Size = new System.Drawing.Size(77, 18);
            this.checkBox8.TabIndex = 1416;
            this.checkBox8.Text = "ANEJO X1";
            this.checkBox8.UseVisualStyleBackColor = false;
            // 
            // checkBox9
            // 
            this.checkBox9.AutoSize = true;
            this.checkBox9.BackColor = System.Drawing.Color.Black;
            this.checkBox9.Font = new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox9.ForeColor = System.Drawing.Color.Pink;
            this.checkBox9.Location = new System.Drawing.Point(399, 421);
            this.checkBox9.Name = "checkBox9";
            this.checkBox9.Size = new System.Drawing.Size(71, 18);
            this.checkBox9.TabIndex = 1417;
            this.checkBox9.Text = "ANEJO Y";
            this.checkBox9.UseVisualStyleBackColor = false;
            // 
            // checkBox10
            // 
            this.checkBox10.AutoSize = true;
            this.checkBox10.BackColor = System.Drawing.Color.Black;
            this.checkBox10.Font = new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox10.ForeColor = System.Drawing.Color.Pink;
            this.checkBox10.Location = new System.Drawing.Point(489, 421);
            this.checkBox10.Name = "checkBox10";
            this.checkBox10.Size = new System.Drawing.Size(77, 18);
            this.checkBox10.TabIndex = 1418;
            this.checkBox10.Text = "ANEJO Y1";
            this.checkBox10.UseVisualStyleBackColor = false;
            // 
            // checkBox11
            // 
            this.checkBox11.AutoSize = true;
            this.checkBox11.BackColor = System.Drawing.Color.Black;
            this.checkBox11.Font = new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox11.ForeColor = System.Drawing.Color.Pink;
            this.checkBox11.Location = new System.Drawing.Point(399, 440);
            this.checkBox11.Name = "checkBox11";
            this.checkBox11.Size = new System.Drawing.Size(71, 18);
            this.checkBox11.TabIndex = 1419;
            this.checkBox11.Text = "ANEJO Z";
            this.checkBox11.UseVisualStyleBackColor = false;
            // 
            // linkLabel12
            // 
            this.linkLabel12.ActiveLinkColor = System.Drawing.Color.Crimson;
            this.linkLabel12.AutoSize = true;
            this.linkLabel12.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.linkLabel12.ForeColor = System.Drawing.Color.Firebrick;
            this.linkLabel12.LinkColor = System.Drawing.Color.Crimson;
            this.linkLabel12.Location = new System.Drawing.Point(419, 692);
            this.linkLabel12.Name = "linkLabel12";
            this.linkLabel12.Size = new System.Drawing.Size(245, 13);
            this.linkLabel12.TabIndex = 1639;
            this.linkLabel12.TabStop = true;
            this.linkLabel12.Text = "ADOBE READER 9.5 (VERSION LIVIANA)";
            this.linkLabel12.VisitedLinkColor = System.Drawing.Color.DarkRed;
            this.linkLabel12.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.linkLabel12_LinkClicked);
            // 
            // linkLabel11
            // 
            this.linkLabel11.ActiveLinkColor = System.Drawing.Color.Crimson;
            this.linkLabel11.AutoSize = true;
            this.linkLabel11.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.linkLabel11.ForeColor = System.Drawing.Color.Firebrick;
            this.linkLabel11.LinkColor = System.Drawing.Color.Crimson;
            this.linkLabel11.Location = new System.Drawing.Point(41, 692);
            this.linkLabel11.Name = "linkLabel11";
            this.linkLabel11.Size = new System.Drawing.Size(267, 13);
            this.linkLabel11.TabIndex = 1638;
            this.linkLabel11.TabStop = true;
            this.linkLabel11.Text = "ADOBE READER (VERSION MAS RECIENTE)";
            this.linkLabel11.VisitedLinkColor = System.Drawing.Color.DarkRed;
            this.linkLabel11.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.linkLabel11_LinkClicked);
            // 
            // label4
            // 
            this.label4.BackColor = System.Drawing.Color.Black;
            this.label4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label4.ForeColor = System.Drawing.Color.LightPink;
            this.label4.Location = new System.Drawing.Point(20, 635);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(662, 51);
            this.label4.TabIndex = 1637;
            this.label4.Text = "Si usted tiene pobres gráficos o mal funcionamiento con el acrobadreader, usted p" +
    "uede descargar gratugitamente el mas reciente acrobadreader en los siguientes li" +
    "ncs";
            this.label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // pictureBox1
            // 
            this.pictureBox1.Image = global::GarveMex.Properties.Resources.wellavex_banner;
            this.pictureBox1.Location = new System.Drawing.Point(8, 12);
            this.pictureBox1.Name = "pictureBox1";
            this.pictureBox1.Size = new System.Drawing.Size(690, 80);
            this.pictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize;
            this.pictureBox1.TabIndex = 1647;
            this.pictureBox1.TabStop = false;
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(130, 104);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(443, 39);
            this.label2.TabIndex = 1650;
            this.label2.Text = "ESTA LISTO PARA LOS NUEVOS CAMBIOS DE LA REFORMA CONTRIBUTIVA?  TOME \r\nCONTROL DE " +
    "SU CONTABILIDAD CON NUESTRA NUEVA APLICACION ONLINE\r\nWELLAVEX.COM (EL LADO DU" +
    "LCE DE LA CONTABILIDAD)";
            this.label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // button3
            // 
            this.button3.BackColor = System.Drawing.Color.MediumSlateBlue;
            this.button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.button3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.button3.ForeColor = System.Drawing.Color.White;
            this.button3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.button3.Location = new System.Drawing.Point(216, 151);
            this.button3.Name = "button3";
            this.button3.Size = new System.Drawing.Size(276, 31);
            this.button3.TabIndex = 1649;
            this.button3.Text = "REGISTRESE GRATIS!";
            this.button3.UseVisualStyleBackColor = false;
            this.button3.Click += new System.EventHandler(this.button3_Click);
            // 
            // checkBox12
            // 
            this.checkBox12.AutoSize = true;
            this.checkBox12.BackColor = System.Drawing.Color.Black;
            this.checkBox12.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox12.ForeColor = System.Drawing.Color.Fuchsia;
            this.checkBox12.Location = new System.Drawing.Point(8, 383);
            this.checkBox12.Name = "checkBox12";
            this.checkBox12.Size = new System.Drawing.Size(291, 17);
            this.checkBox12.TabIndex = 1651;
            this.checkBox12.Text = "480.2(EC) ENTIDADES CONDUCTO PAGINA 7";
            this.checkBox12.UseVisualStyleBackColor = false;
            // 
            // checkBox13
            // 
            this.checkBox13.AutoSize = true;
            this.checkBox13.BackColor = System.Drawing.Color.Black;
            this.checkBox13.Font = new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox13.ForeColor = System.Drawing.Color.Pink;
            this.checkBox13.Location = new System.Drawing.Point(584, 382);
            this.checkBox13.Name = "checkBox13";
            this.checkBox13.Size = new System.Drawing.Size(116, 18);
            this.checkBox13.TabIndex = 1652;
            this.checkBox13.Text = "ANEJO 6042 corp";
            this.checkBox13.UseVisualStyleBackColor = false;
            // 
            // checkBox14
            // 
            this.checkBox14.AutoSize = true;
            this.checkBox14.BackColor = System.Drawing.Color.Black;
            this.checkBox14.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox14.ForeColor = System.Drawing.Color.Pink;
            this.checkBox14.Location = new System.Drawing.Point(195, 408);
            this.checkBox14.Name = "checkBox14";
            this.checkBox14.Size = new System.Drawing.Size(90, 17);
            this.checkBox14.TabIndex = 1653;
            this.checkBox14.Text = "ANEJO B B";
            this.checkBox14.UseVisualStyleBackColor = false;
            // 
            // checkBox25
            // 
            this.checkBox25.AutoSize = true;
            this.checkBox25.BackColor = System.Drawing.Color.Black;
            this.checkBox25.Font = new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox25.ForeColor = System.Drawing.Color.LavenderBlush;
            this.checkBox25.Location = new System.Drawing.Point(513, 534);
            this.checkBox25.Name = "checkBox25";
            this.checkBox25.Size = new System.Drawing.Size(88, 18);
            this.checkBox25.TabIndex = 1654;
            this.checkBox25.Text = "ANEJO 2909";
            this.checkBox25.UseVisualStyleBackColor = false;
            this.checkBox25.CheckedChanged += new System.EventHandler(this.checkBox25_CheckedChanged);
            // 
            // ImpresionConducto
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(704, 722);
            this.Controls.Add(this.checkBox25);
            this.Controls.Add(this.checkBox14);
            this.Controls.Add(this.checkBox13);
            this.Controls.Add(this.checkBox12);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.button3);
            this.Controls.Add(this.pictureBox1);
            this.Controls.Add(this.linkLabel12);
            this.Controls.Add(this.linkLabel11);
            this.Controls.Add(this.label4);
            this.Controls.Add(this.checkBox11);
            this.Controls.Add(this.checkBox10);
            this.Controls.Add(this.checkBox9);
            this.Controls.Add(this.checkBox8);
            this.Controls.Add(this.checkBox7);
            this.Controls.Add(this.checkBox6);
            this.Controls.Add(this.checkBox3);
            this.Controls.Add(this.checkBox5);
            this.Controls.Add(this.checkBox4);
            this.Controls.Add(this.checkBox2);
            this.Controls.Add(this.checkBox1);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.checkBox82);
            this.Controls.Add(this.checkBox146);
            this.Controls.Add(this.checkBox46);
            this.Controls.Add(this.checkBox76);
            this.Controls.Add(this.checkBox85);
            this.Controls.Add(this.checkBox69);
            this.Controls.Add(this.checkBox60);
            this.Controls.Add(this.checkBox70);
            this.Controls.Add(this.checkBox71);
            this.Controls.Add(this.checkBox72);
            this.Controls.Add(this.checkBox73);
            this.Controls.Add(this.checkBox74);
            this.Controls.Add(this.checkBox61);
            this.Controls.Add(this.checkBox62);
            this.Controls.Add(this.checkBox63);
            this.Controls.Add(this.checkBox68);
            this.Controls.Add(this.checkBox113);
            this.Controls.Add(this.checkBox59);
            this.Controls.Add(this.checkBox58);
            this.Controls.Add(this.radioButton2);
            this.Controls.Add(this.radioButton1);
            this.Controls.Add(this.button8);
            this.Controls.Add(this.checkBox24);
            this.Controls.Add(this.checkBox30);
            this.Controls.Add(this.checkBox80);
            this.Controls.Add(this.checkBox81);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "ImpresionConducto";
            this.Text = "`";
            this.Load += new System.EventHandler(this.ImpresionSociedades_Load);
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

		}
		#endregion

        /// <summary>
        /// Opens a fixed address through Process.Start, which hands it to the system's default
        /// handler.
        /// </summary>
        private void linkLabel12_LinkClicked(object sender, System.Windows.Forms.LinkLabelLinkClickedEventArgs e)
        {
            System.Diagnostics.Process.Start("ftp://ftp.adobe.com/pub/adobe/reader/win/9.x/9.5.0/en_US/");
        }

        /// <summary>
        /// Same mechanism as linkLabel12: a fixed address passed to Process.Start.
        /// </summary>
        private void linkLabel11_LinkClicked(object sender, System.Windows.Forms.LinkLabelLinkClickedEventArgs e)
        {
            System.Diagnostics.Process.Start("https://get.adobe.com/reader/");
            
        }

        /// <summary>
        /// Opens a fixed web address through Process.Start; nothing on the form changes.
        /// </summary>
        private void button3_Click(object sender, EventArgs e)
        {
            System.Diagnostics.Process.Start("https://www.wellavex.com/?utm_source=Tributa&utm_medium=Tributa&utm_campaign=Tributa" );
        }

      
        private void checkBox76_CheckedChanged(object sender, EventArgs e)
        {

        }

        private void checkBox146_CheckedChanged(object sender, EventArgs e)
        {

        }

        private void checkBox69_CheckedChanged(object sender, EventArgs e)
        {

        }

        private void checkBox25_CheckedChanged(object sender, EventArgs e)
        {

        }

     
    }
}
