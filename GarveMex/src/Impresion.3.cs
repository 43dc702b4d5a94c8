/*
 * Builds a form where the user ticks printable government forms and annexes, then turns each
 * ticked group into a PDF and opens it in an external viewer for preview or printing. The caller
 * sets Clientid, Servidor, TipoPlanilla and Ano before showing the form, because every record key
 * is Clientid plus a dt suffix and every read passes Servidor. On load, the entity boxes set
 * TipodeEstadoSituacion and the tab pages are rearranged. The language boxes set lenguaje, and the
 * save box can pick an output folder that later clicks reuse. button8_Click then walks the groups
 * in a fixed order, each with its own generator object, error message and box reset.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Text;
using System.Windows.Forms;
using automlib;
using System.Collections;
using System.Drawing.Printing;

namespace GarveMex
{
    public class Impresion : System.Windows.Forms.Form
    {
        private automlib.Cautom c = new automlib.Cautom();
        private automlib.Clasedata dt = new automlib.Clasedata();
        /// <summary>
        /// Chooses the branch in printDocument1_PrintPage. Only "listasadicionales" and
        /// "listasadicionalesc" draw anything, so with the empty default a print pass draws
        /// nothing.
        /// </summary>
        private string planillaaimprimirse = "";
        private string nombre = "";
        private string clien = "";
        /// <summary>
        /// Passed as the file-name argument to Class_lista.imprimir when a page is printed.
        /// </summary>
        public string nombrearchivoaguardar = "";
        /// <summary>
        /// Passed through c.tranformacadeainte before it reaches Class_lista.imprimir as the third
        /// argument.
        /// </summary>
        private string temporal = "";
        private string servr = "";
        private bool valff92 = false;
        private bool valbool = false;
        private bool valff = false;
        private string valbool81;
        private string valbool82;
        private string ano = "";
        private string[] dataspublica;
        private string sessrvr = "";
        private int tipoprog = 0;
        /// <summary>
        /// Read through TipoPlanilla in most places but directly in button1_Click, so both
        /// spellings must stay in step.
        /// </summary>
        private int tipoplanilla = 0;
        //1 es corp 2 ese otra.
        private int vall = 0;
        private bool valboojl80 = false;
        private System.Collections.SortedList arraasosiativo = new System.Collections.SortedList();
        /// <summary>
        /// Becomes true once a folder has been picked and is never reset, so later clicks keep
        /// writing to adondevaElPDF even after the save box is unticked.
        /// </summary>
        private bool aDirectorio = false;
        /// <summary>
        /// The picked folder with a backslash appended, so generators can join a file name
        /// directly; picking C:\Temp stores C:\Temp\.
        /// </summary>
        private string adondevaElPDF = "";
        /// <summary>
        /// 0 for the ESPAÑOL box and 1 for the INGLES box. Every generator call that takes a
        /// language receives this value.
        /// </summary>
        private int lenguaje = 0;
        private Button button8;
        private CheckBox checkBox24;
        private Button button1;
        private CheckBox checkBox30;
        private PrintDocument printDocument1;
        private TabControl tabControl1;
        private TabPage tabPage3;
        private TabPage tabPage4;
        private RadioButton radioButton1;
        private RadioButton radioButton2;
        private CheckBox checkBox58;
        private CheckBox checkBox59;
        private CheckBox checkBox49;
        private CheckBox checkBox54;
        private CheckBox checkBox55;
        private TabPage tabPage7;
        private CheckBox checkBox69;
        private CheckBox checkBox57;
        private TabPage tabPage8;
        private CheckBox checkBox104;
        private CheckBox checkBox103;
        private CheckBox checkBox102;
        private CheckBox checkBox101;
        private CheckBox checkBox100;
        private CheckBox checkBox99;
        private CheckBox checkBox98;
        private CheckBox checkBox97;
        private CheckBox checkBox96;
        private CheckBox checkBox95;
        private CheckBox checkBox94;
        private CheckBox checkBox93;
        private CheckBox checkBox92;
        private CheckBox checkBox109;
        private CheckBox checkBox108;
        private CheckBox checkBox107;
        private CheckBox checkBox106;
        private CheckBox checkBox105;
        private CheckBox checkBox113;
        private FolderBrowserDialog folderBrowserDialog1;
        private CheckBox checkBox88;
        private CheckBox checkBox79;
        private CheckBox checkBox83;
        private CheckBox checkBox84;
        private CheckBox checkBox85;
        private CheckBox checkBox87;
        private CheckBox checkBox134;
        private CheckBox checkBox139;
        private CheckBox checkBox138;
        private CheckBox checkBox77;
        private TabPage tabPage10;
        private CheckBox checkBox91;
        private CheckBox checkBox90;
        private CheckBox checkBox78;
        private CheckBox checkBox114;
        private CheckBox checkBox89;
        private CheckBox checkBox75;
        private CheckBox checkBox76;
        private CheckBox checkBox86;
        private CheckBox checkBox82;
        private CheckBox checkBox46;
        private CheckBox checkBox146;
        private CheckBox checkBox140;
        private CheckBox checkBox141;
        private CheckBox checkBox142;
        private CheckBox checkBox143;
        private CheckBox checkBox144;
        private Label label9;
        private Label label10;
        private CheckBox checkBox147;
        private CheckBox checkBox148;
        private CheckBox checkBox149;
        private CheckBox checkBox150;
        private CheckBox checkBox151;
        private CheckBox checkBox152;
        private CheckBox checkBox153;
        private CheckBox checkBox154;
        private CheckBox checkBox155;
        private CheckBox checkBox156;
        private CheckBox checkBox157;
        private CheckBox checkBox158;
        private CheckBox checkBox159;
        private CheckBox checkBox160;
        private CheckBox checkBox161;
        private CheckBox checkBox172;
        private CheckBox checkBox187;
        private CheckBox checkBox186;
        private CheckBox checkBox185;
        private CheckBox checkBox184;
        private Label label8;
        private Label label2;
        private Label label1;
        private Label label12;
        public CheckBox checkBox16;
        private CheckBox checkBox1;
        private CheckBox checkBox6;
        private CheckBox checkBox7;
        private CheckBox checkBox8;
        private CheckBox checkBox9;
        private CheckBox checkBox10;
        private CheckBox checkBox11;
        private CheckBox checkBox12;
        private LinkLabel linkLabel5;
        private CheckBox checkBox13;
        private CheckBox checkBox18;
        private Label label3;
        private Label label4;
        private LinkLabel linkLabel12;
        private LinkLabel linkLabel11;
        private CheckBox checkBox2;
        private System.ComponentModel.Container components;

        /// <summary>
        /// Not read by any code in this form; the value only lives for outside callers.
        /// </summary>
        public bool Borrador { get { return valff92; } set { valff92 = value; } }
        /// <summary>
        /// Copied onto every generator object before it builds its PDF.
        /// </summary>
        public bool datasalidasyactivado { get { return valbool; } set { valbool = value; } }
        /// <summary>
        /// Copied onto every generator object alongside datasalidasyactivado.
        /// </summary>
        public bool Vercionestudiantyl { get { return valff; } set { valff = value; } }
        public string Eileconfirmacionnum { get { return valbool81; } set { valbool81 = value; } }
        public string EFFechaHoradeRadicacion { get { return valbool82; } set { valbool82 = value; } }
        public string Clientid { get { return clien; } set { clien = value; } }
        public string Servidor { get { return servr; } set { servr = value; } }
        public int syesIndi_1_siesCorp_2_otra_3 { get { return tipoprog; } set { tipoprog = value; } }
        /// <summary>
        /// button8_Click also handles 3 as a third branch. Any other value skips every
        /// TipoPlanilla-dependent read, leaving the arrays that were allocated in their place.
        /// </summary>
        public int TipoPlanilla { get { return tipoplanilla; } set { tipoplanilla = value; } }//1 es el ECA 2 es prepa3.
        /// <summary>
        /// Changed by the entity boxes and by the report branches in button8_Click, so its value
        /// after a click can differ from the one set before it.
        /// </summary>
        public int TipodeEstadoSituacion { get { return vall; } set { vall = value; } }
        /// <summary>
        /// Handed to every generator as its Ano property and to Classanejo3patente.imprimir as an
        /// argument.
        /// </summary>
        public string Ano { get { return ano; } set { ano = value; } }
        public bool Verciongratis { get { return valboojl80; } set { valboojl80 = value; } }
        public string Topesegurososial { get { return sessrvr; } set { sessrvr = value; } }



        public Impresion()//Este programa graba en el directorio que queda selecionado en C.DirecionData y DirecionDataI en la utilidad c.
        {
            // Creates the controls and wires every event handler used below; nothing else in the
            // form works until this has run.
            InitializeComponent();
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // Only the designer container is released here; the form's own controls are disposed
            // by base.Dispose.
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }



        #region Windows Form Designer generated code
        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>


        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Impresion));
            this.button8 = new System.Windows.Forms.Button();
            this.button1 = new System.Windows.Forms.Button();
            this.checkBox24 = new System.Windows.Forms.CheckBox();
            this.checkBox30 = new System.Windows.Forms.CheckBox();
            this.printDocument1 = new System.Drawing.Printing.PrintDocument();
            this.tabControl1 = new System.Windows.Forms.TabControl();
            this.tabPage3 = new System.Windows.Forms.TabPage();
            this.checkBox16 = new System.Windows.Forms.CheckBox();
            this.label1 = new System.Windows.Forms.Label();
            this.checkBox57 = new System.Windows.Forms.CheckBox();
            this.checkBox55 = new System.Windows.Forms.CheckBox();
            this.checkBox54 = new System.Windows.Forms.CheckBox();
            this.tabPage4 = new System.Windows.Forms.TabPage();
            this.label2 = new System.Windows.Forms.Label();
            this.checkBox138 = new System.Windows.Forms.CheckBox();
            this.checkBox77 = new System.Windows.Forms.CheckBox();
            this.checkBox139 = new System.Windows.Forms.CheckBox();
            this.checkBox134 = new System.Windows.Forms.CheckBox();
            this.checkBox49 = new System.Windows.Forms.CheckBox();
            this.tabPage7 = new System.Windows.Forms.TabPage();
            this.checkBox8 = new System.Windows.Forms.CheckBox();
            this.checkBox7 = new System.Windows.Forms.CheckBox();
            this.label12 = new System.Windows.Forms.Label();
            this.checkBox82 = new System.Windows.Forms.CheckBox();
            this.checkBox146 = new System.Windows.Forms.CheckBox();
            this.checkBox46 = new System.Windows.Forms.CheckBox();
            this.checkBox88 = new System.Windows.Forms.CheckBox();
            this.checkBox76 = new System.Windows.Forms.CheckBox();
            this.checkBox79 = new System.Windows.Forms.CheckBox();
            this.checkBox83 = new System.Windows.Forms.CheckBox();
            this.checkBox84 = new System.Windows.Forms.CheckBox();
            this.checkBox85 = new System.Windows.Forms.CheckBox();
            this.checkBox87 = new System.Windows.Forms.CheckBox();
            this.checkBox69 = new System.Windows.Forms.CheckBox();
            this.tabPage8 = new System.Windows.Forms.TabPage();
            this.checkBox2 = new System.Windows.Forms.CheckBox();
            this.checkBox18 = new System.Windows.Forms.CheckBox();
            this.checkBox13 = new System.Windows.Forms.CheckBox();
            this.linkLabel5 = new System.Windows.Forms.LinkLabel();
            this.checkBox12 = new System.Windows.Forms.CheckBox();
            this.checkBox11 = new System.Windows.Forms.CheckBox();
            this.checkBox10 = new System.Windows.Forms.CheckBox();
            this.checkBox6 = new System.Windows.Forms.CheckBox();
            this.checkBox1 = new System.Windows.Forms.CheckBox();
            this.label8 = new System.Windows.Forms.Label();
            this.checkBox187 = new System.Windows.Forms.CheckBox();
            this.checkBox186 = new System.Windows.Forms.CheckBox();
            this.checkBox185 = new System.Windows.Forms.CheckBox();
            this.checkBox184 = new System.Windows.Forms.CheckBox();
            this.checkBox172 = new System.Windows.Forms.CheckBox();
            this.checkBox109 = new System.Windows.Forms.CheckBox();
            this.checkBox108 = new System.Windows.Forms.CheckBox();
            this.checkBox107 = new System.Windows.Forms.CheckBox();
            this.checkBox106 = new System.Windows.Forms.CheckBox();
            this.checkBox105 = new System.Windows.Forms.CheckBox();
            this.checkBox104 = new System.Windows.Forms.CheckBox();
            this.checkBox103 = new System.Windows.Forms.CheckBox();
            this.checkBox102 = new System.Windows.Forms.CheckBox();
            this.checkBox101 = new System.Windows.Forms.CheckBox();
            this.checkBox100 = new System.Windows.Forms.CheckBox();
            this.checkBox99 = new System.Windows.Forms.CheckBox();
            this.checkBox98 = new System.Windows.Forms.CheckBox();
            this.checkBox97 = new System.Windows.Forms.CheckBox();
            this.checkBox96 = new System.Windows.Forms.CheckBox();
            this.checkBox95 = new System.Windows.Forms.CheckBox();
            this.checkBox94 = new System.Windows.Forms.CheckBox();
            this.checkBox93 = new System.Windows.Forms.CheckBox();
            this.checkBox92 = new System.Windows.Forms.CheckBox();
            this.tabPage10 = new System.Windows.Forms.TabPage();
            this.label3 = new System.Windows.Forms.Label();
            this.label9 = new System.Windows.Forms.Label();
            this.checkBox143 = new System.Windows.Forms.CheckBox();
            this.checkBox144 = new System.Windows.Forms.CheckBox();
            this.checkBox140 = new System.Windows.Forms.CheckBox();
            this.checkBox141 = new System.Windows.Forms.CheckBox();
            this.checkBox142 = new System.Windows.Forms.CheckBox();
            this.checkBox114 = new System.Windows.Forms.CheckBox();
            this.checkBox89 = new System.Windows.Forms.CheckBox();
            this.checkBox75 = new System.Windows.Forms.CheckBox();
            this.checkBox86 = new System.Windows.Forms.CheckBox();
            this.checkBox91 = new System.Windows.Forms.CheckBox();
            this.checkBox90 = new System.Windows.Forms.CheckBox();
            this.checkBox78 = new System.Windows.Forms.CheckBox();
            this.radioButton1 = new System.Windows.Forms.RadioButton();
            this.radioButton2 = new System.Windows.Forms.RadioButton();
            this.checkBox58 = new System.Windows.Forms.CheckBox();
            this.checkBox59 = new System.Windows.Forms.CheckBox();
            this.checkBox113 = new System.Windows.Forms.CheckBox();
            this.folderBrowserDialog1 = new System.Windows.Forms.FolderBrowserDialog();
            this.label10 = new System.Windows.Forms.Label();
            this.checkBox147 = new System.Windows.Forms.CheckBox();
            this.checkBox148 = new System.Windows.Forms.CheckBox();
            this.checkBox149 = new System.Windows.Forms.CheckBox();
            this.checkBox150 = new System.Windows.Forms.CheckBox();
            this.checkBox151 = new System.Windows.Forms.CheckBox();
            this.checkBox152 = new System.Windows.Forms.CheckBox();
            this.checkBox153 = new System.Windows.Forms.CheckBox();
            this.checkBox154 = new System.Windows.Forms.CheckBox();
            this.checkBox155 = new System.Windows.Forms.CheckBox();
            this.checkBox156 = new System.Windows.Forms.CheckBox();
            this.checkBox157 = new System.Windows.Forms.CheckBox();
            this.checkBox158 = new System.Windows.Forms.CheckBox();
            this.checkBox159 = new System.Windows.Forms.CheckBox();
            this.checkBox160 = new System.Windows.Forms.CheckBox();
            this.checkBox161 = new System.Windows.Forms.CheckBox();
            this.checkBox9 = new System.Windows.Forms.CheckBox();
            this.label4 = new System.Windows.Forms.Label();
            this.linkLabel12 = new System.Windows.Forms.LinkLabel();
            this.linkLabel11 = new System.Windows.Forms.LinkLabel();
            this.tabControl1.SuspendLayout();
            this.tabPage3.SuspendLayout();
            this.tabPage4.SuspendLayout();
            this.tabPage7.SuspendLayout();
            this.tabPage8.SuspendLayout();
            this.tabPage10.SuspendLayout();
            this.SuspendLayout();
            // 
            // button8
            // 
            this.button8.BackColor = System.Drawing.Color.PeachPuff;
            this.button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.button8.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.button8.ForeColor = System.Drawing.SystemColors.ControlText;
            this.button8.Image = ((System.Drawing.Image)(resources.GetObject("button8.Image")));
            this.button8.ImageAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.button8.Location = new System.Drawing.Point(540, 9);
            this.button8.Name = "button8";
            this.button8.Size = new System.Drawing.Size(130, 43);
            this.button8.TabIndex = 110;
            this.button8.Text = "IMPRIMIR LOS FORMULARIOS";
            this.button8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.button8.UseVisualStyleBackColor = false;
            this.button8.Click += new System.EventHandler(this.button8_Click);
            // 
            // button1
            // 
            this.button1.BackColor = System.Drawing.Color.PaleGoldenrod;
            this.button1.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.button1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.button1.ForeColor = System.Drawing.Color.Black;
            this.button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.button1.Location = new System.Drawing.Point(451, 9);
            this.button1.Name = "button1";
            this.button1.Size = new System.Drawing.Size(84, 43);
            this.button1.TabIndex = 4;
            this.button1.Text = "POWER OF ATTORNEY";
            this.button1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.button1.UseVisualStyleBackColor = false;
            this.button1.Click += new System.EventHandler(this.button1_Click);
            // 
            // checkBox24
            // 
            this.checkBox24.AutoSize = true;
            this.checkBox24.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox24.Location = new System.Drawing.Point(8, 4);
            this.checkBox24.Name = "checkBox24";
            this.checkBox24.Size = new System.Drawing.Size(76, 17);
            this.checkBox24.TabIndex = 107;
            this.checkBox24.Text = "ESPAÑOL";
            this.checkBox24.CheckedChanged += new System.EventHandler(this.checkBox24_CheckedChanged);
            // 
            // checkBox30
            // 
            this.checkBox30.AutoSize = true;
            this.checkBox30.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox30.Location = new System.Drawing.Point(334, 5);
            this.checkBox30.Name = "checkBox30";
            this.checkBox30.Size = new System.Drawing.Size(100, 17);
            this.checkBox30.TabIndex = 49;
            this.checkBox30.Text = "AUTO SELECT";
            this.checkBox30.CheckStateChanged += new System.EventHandler(this.checkBox30_CheckStateChanged);
            this.checkBox30.CheckedChanged += new System.EventHandler(this.checkBox30_CheckedChanged);
            // 
            // printDocument1
            // 
            this.printDocument1.PrintPage += new System.Drawing.Printing.PrintPageEventHandler(this.printDocument1_PrintPage);
            // 
            // tabControl1
            // 
            this.tabControl1.Controls.Add(this.tabPage3);
            this.tabControl1.Controls.Add(this.tabPage4);
            this.tabControl1.Controls.Add(this.tabPage7);
            this.tabControl1.Controls.Add(this.tabPage8);
            this.tabControl1.Controls.Add(this.tabPage10);
            this.tabControl1.HotTrack = true;
            this.tabControl1.Location = new System.Drawing.Point(5, 56);
            this.tabControl1.Name = "tabControl1";
            this.tabControl1.SelectedIndex = 0;
            this.tabControl1.Size = new System.Drawing.Size(677, 380);
            this.tabControl1.TabIndex = 113;
            this.tabControl1.SelectedIndexChanged += new System.EventHandler(this.tabControl1_SelectedIndexChanged);
            // 
            // tabPage3
            // 
            this.tabPage3.BackColor = System.Drawing.Color.Silver;
            this.tabPage3.Controls.Add(this.checkBox16);
            this.tabPage3.Controls.Add(this.label1);
            this.tabPage3.Controls.Add(this.checkBox57);
            this.tabPage3.Controls.Add(this.checkBox55);
            this.tabPage3.Controls.Add(this.checkBox54);
            this.tabPage3.Location = new System.Drawing.Point(4, 22);
            this.tabPage3.Name = "tabPage3";
            this.tabPage3.Size = new System.Drawing.Size(669, 340);
            this.tabPage3.TabIndex = 2;
            this.tabPage3.Text = "FORMULARIOS";
            this.tabPage3.UseVisualStyleBackColor = true;
            this.tabPage3.Click += new System.EventHandler(this.tabPage3_Click);
            // 
            // checkBox16
            // 
            this.checkBox16.AutoSize = true;
            this.checkBox16.BackColor = System.Drawing.Color.Black;
            this.checkBox16.Font = new System.Drawing.Font("Arial", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox16.ForeColor = System.Drawing.Color.Chartreuse;
            this.checkBox16.Location = new System.Drawing.Point(13, 15);
            this.checkBox16.Name = "checkBox16";
            this.checkBox16.Size = new System.Drawing.Size(574, 20);
            this.checkBox16.TabIndex = 192;
            this.checkBox16.Text = "PLANILLA DE CREDITO PARA MAYORES DE 65 Y PENSIONADOS DE BAJOS RECURSOS";
            this.checkBox16.UseVisualStyleBackColor = false;
            this.checkBox16.Visible = false;
            // 
            // label1
            // 
            this.label1.BackColor = System.Drawing.Color.Transparent;
            this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.ForeColor = System.Drawing.Color.DarkRed;
            this.label1.Location = new System.Drawing.Point(10, 150);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(581, 79);
            this.label1.TabIndex = 181;
            this.label1.Text = resources.GetString("label1.Text");
            this.label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // checkBox57
            // 
            this.checkBox57.AutoSize = true;
            this.checkBox57.BackColor = System.Drawing.Color.Black;
            this.checkBox57.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox57.ForeColor = System.Drawing.Color.Ivory;
            this.checkBox57.Location = new System.Drawing.Point(13, 105);
            this.checkBox57.Name = "checkBox57";
            this.checkBox57.Size = new System.Drawing.Size(247, 19);
            this.checkBox57.TabIndex = 127;
            this.checkBox57.Text = "PRORROGA MODELO SC2644 PAGINA 2";
            this.checkBox57.UseVisualStyleBackColor = false;
            // 
            // checkBox55
            // 
            this.checkBox55.AutoSize = true;
            this.checkBox55.BackColor = System.Drawing.Color.Black;
            this.checkBox55.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox55.ForeColor = System.Drawing.Color.LawnGreen;
            this.checkBox55.Location = new System.Drawing.Point(13, 41);
            this.checkBox55.Name = "checkBox55";
            this.checkBox55.Size = new System.Drawing.Size(258, 19);
            this.checkBox55.TabIndex = 126;
            this.checkBox55.Text = "DECLARACION ESTIMADA MODELO 480-E";
            this.checkBox55.UseVisualStyleBackColor = false;
            // 
            // checkBox54
            // 
            this.checkBox54.AutoSize = true;
            this.checkBox54.BackColor = System.Drawing.Color.Black;
            this.checkBox54.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox54.ForeColor = System.Drawing.Color.Ivory;
            this.checkBox54.Location = new System.Drawing.Point(13, 76);
            this.checkBox54.Name = "checkBox54";
            this.checkBox54.Size = new System.Drawing.Size(247, 19);
            this.checkBox54.TabIndex = 125;
            this.checkBox54.Text = "PRORROGA MODELO SC2644 PAGINA 1";
            this.checkBox54.UseVisualStyleBackColor = false;
            // 
            // tabPage4
            // 
            this.tabPage4.BackColor = System.Drawing.Color.Silver;
            this.tabPage4.Controls.Add(this.label2);
            this.tabPage4.Controls.Add(this.checkBox138);
            this.tabPage4.Controls.Add(this.checkBox77);
            this.tabPage4.Controls.Add(this.checkBox139);
            this.tabPage4.Controls.Add(this.checkBox134);
            this.tabPage4.Controls.Add(this.checkBox49);
            this.tabPage4.Location = new System.Drawing.Point(4, 22);
            this.tabPage4.Name = "tabPage4";
            this.tabPage4.Size = new System.Drawing.Size(669, 340);
            this.tabPage4.TabIndex = 3;
            this.tabPage4.Text = "PATENTE";
            this.tabPage4.UseVisualStyleBackColor = true;
            // 
            // label2
            // 
            this.label2.BackColor = System.Drawing.Color.Transparent;
            this.label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label2.ForeColor = System.Drawing.Color.DarkRed;
            this.label2.Location = new System.Drawing.Point(3, 163);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(581, 79);
            this.label2.TabIndex = 182;
            this.label2.Text = resources.GetString("label2.Text");
            this.label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // checkBox138
            // 
            this.checkBox138.AutoSize = true;
            this.checkBox138.BackColor = System.Drawing.Color.Black;
            this.checkBox138.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox138.ForeColor = System.Drawing.Color.LightCoral;
            this.checkBox138.Location = new System.Drawing.Point(6, 31);
            this.checkBox138.Name = "checkBox138";
            this.checkBox138.Size = new System.Drawing.Size(472, 19);
            this.checkBox138.TabIndex = 170;
            this.checkBox138.Text = "PATENTE MUNICIPAL - DECLARACION SOBRE VOLUMEN DE NEGOCIOS PAGINA 2";
            this.checkBox138.UseVisualStyleBackColor = false;
            // 
            // checkBox77
            // 
            this.checkBox77.AutoSize = true;
            this.checkBox77.BackColor = System.Drawing.Color.Black;
            this.checkBox77.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox77.ForeColor = System.Drawing.Color.LightCoral;
            this.checkBox77.Location = new System.Drawing.Point(6, 56);
            this.checkBox77.Name = "checkBox77";
            this.checkBox77.Size = new System.Drawing.Size(472, 19);
            this.checkBox77.TabIndex = 168;
            this.checkBox77.Text = "PATENTE MUNICIPAL - DECLARACION SOBRE VOLUMEN DE NEGOCIOS PAGINA 3";
            this.checkBox77.UseVisualStyleBackColor = false;
            // 
            // checkBox139
            // 
            this.checkBox139.AutoSize = true;
            this.checkBox139.BackColor = System.Drawing.Color.Black;
            this.checkBox139.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox139.ForeColor = System.Drawing.Color.LightCoral;
            this.checkBox139.Location = new System.Drawing.Point(6, 6);
            this.checkBox139.Name = "checkBox139";
            this.checkBox139.Size = new System.Drawing.Size(472, 19);
            this.checkBox139.TabIndex = 166;
            this.checkBox139.Text = "PATENTE MUNICIPAL - DECLARACION SOBRE VOLUMEN DE NEGOCIOS PAGINA 1";
            this.checkBox139.UseVisualStyleBackColor = false;
            // 
            // checkBox134
            // 
            this.checkBox134.AutoSize = true;
            this.checkBox134.BackColor = System.Drawing.Color.Black;
            this.checkBox134.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox134.ForeColor = System.Drawing.Color.LightCoral;
            this.checkBox134.Location = new System.Drawing.Point(6, 97);
            this.checkBox134.Name = "checkBox134";
            this.checkBox134.Size = new System.Drawing.Size(504, 19);
            this.checkBox134.TabIndex = 165;
            this.checkBox134.Text = "PRORROGA DE PATENTE MUNICIPAL - DECLARACION SOBRE VOLUMEN DE NEGOCIOS";
            this.checkBox134.UseVisualStyleBackColor = false;
            // 
            // checkBox49
            // 
            this.checkBox49.AutoSize = true;
            this.checkBox49.BackColor = System.Drawing.Color.Black;
            this.checkBox49.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox49.ForeColor = System.Drawing.Color.LightCoral;
            this.checkBox49.Location = new System.Drawing.Point(6, 122);
            this.checkBox49.Name = "checkBox49";
            this.checkBox49.Size = new System.Drawing.Size(203, 19);
            this.checkBox49.TabIndex = 69;
            this.checkBox49.Text = "ANEJO DE NEGOCIOS EXENTOS";
            this.checkBox49.UseVisualStyleBackColor = false;
            // 
            // tabPage7
            // 
            this.tabPage7.BackColor = System.Drawing.Color.Silver;
            this.tabPage7.Controls.Add(this.checkBox8);
            this.tabPage7.Controls.Add(this.checkBox7);
            this.tabPage7.Controls.Add(this.label12);
            this.tabPage7.Controls.Add(this.checkBox82);
            this.tabPage7.Controls.Add(this.checkBox146);
            this.tabPage7.Controls.Add(this.checkBox46);
            this.tabPage7.Controls.Add(this.checkBox88);
            this.tabPage7.Controls.Add(this.checkBox76);
            this.tabPage7.Controls.Add(this.checkBox79);
            this.tabPage7.Controls.Add(this.checkBox83);
            this.tabPage7.Controls.Add(this.checkBox84);
            this.tabPage7.Controls.Add(this.checkBox85);
            this.tabPage7.Controls.Add(this.checkBox87);
            this.tabPage7.Controls.Add(this.checkBox69);
            this.tabPage7.Location = new System.Drawing.Point(4, 22);
            this.tabPage7.Name = "tabPage7";
            this.tabPage7.Size = new System.Drawing.Size(669, 340);
            this.tabPage7.TabIndex = 6;
            this.tabPage7.Text = "OTROS";
            this.tabPage7.UseVisualStyleBackColor = true;
            this.tabPage7.Click += new System.EventHandler(this.tabPage7_Click);
            // 
            // checkBox8
            // 
            this.checkBox8.AutoSize = true;
            this.checkBox8.BackColor = System.Drawing.Color.Black;
            this.checkBox8.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox8.ForeColor = System.Drawing.Color.LavenderBlush;
            this.checkBox8.Location = new System.Drawing.Point(12, 42);
            this.checkBox8.Name = "checkBox8";
            this.checkBox8.Size = new System.Drawing.Size(252, 19);
            this.checkBox8.TabIndex = 1407;
            this.checkBox8.Text = "ANEJO 480.2(S, SE, CI) SUPLEMENTARIA";
            this.checkBox8.UseVisualStyleBackColor = false;
            // 
            // checkBox7
            // 
            this.checkBox7.AutoSize = true;
            this.checkBox7.BackColor = System.Drawing.Color.Black;
            this.checkBox7.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox7.ForeColor = System.Drawing.Color.LavenderBlush;
            this.checkBox7.Location = new System.Drawing.Point(12, 123);
            this.checkBox7.Name = "checkBox7";
            this.checkBox7.Size = new System.Drawing.Size(205, 19);
            this.checkBox7.TabIndex = 183;
            this.checkBox7.Text = "PRORROGA MODELO SC2644.1 ";
            this.checkBox7.UseVisualStyleBackColor = false;
            // 
            // label12
            // 
            this.label12.BackColor = System.Drawing.Color.Transparent;
            this.label12.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label12.ForeColor = System.Drawing.Color.DarkRed;
            this.label12.Location = new System.Drawing.Point(9, 238);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(579, 75);
            this.label12.TabIndex = 182;
            this.label12.Text = resources.GetString("label12.Text");
            this.label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // checkBox82
            // 
            this.checkBox82.AutoSize = true;
            this.checkBox82.BackColor = System.Drawing.Color.Black;
            this.checkBox82.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox82.ForeColor = System.Drawing.Color.Pink;
            this.checkBox82.Location = new System.Drawing.Point(292, 123);
            this.checkBox82.Name = "checkBox82";
            this.checkBox82.Size = new System.Drawing.Size(197, 19);
            this.checkBox82.TabIndex = 168;
            this.checkBox82.Text = "ANEJO R SOCIEDAD ESPECIAL";
            this.checkBox82.UseVisualStyleBackColor = false;
            this.checkBox82.Visible = false;
            // 
            // checkBox146
            // 
            this.checkBox146.AutoSize = true;
            this.checkBox146.BackColor = System.Drawing.Color.Black;
            this.checkBox146.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox146.ForeColor = System.Drawing.Color.Pink;
            this.checkBox146.Location = new System.Drawing.Point(292, 96);
            this.checkBox146.Name = "checkBox146";
            this.checkBox146.Size = new System.Drawing.Size(78, 19);
            this.checkBox146.TabIndex = 166;
            this.checkBox146.Text = "ANEJO IE";
            this.checkBox146.UseVisualStyleBackColor = false;
            this.checkBox146.Visible = false;
            this.checkBox146.CheckedChanged += new System.EventHandler(this.checkBox146_CheckedChanged);
            // 
            // checkBox46
            // 
            this.checkBox46.AutoSize = true;
            this.checkBox46.BackColor = System.Drawing.Color.Black;
            this.checkBox46.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox46.ForeColor = System.Drawing.Color.Pink;
            this.checkBox46.Location = new System.Drawing.Point(292, 69);
            this.checkBox46.Name = "checkBox46";
            this.checkBox46.Size = new System.Drawing.Size(332, 19);
            this.checkBox46.TabIndex = 165;
            this.checkBox46.Text = "ANEJO F DEDUC APORT PLANES PENSIONES PAGINA 2";
            this.checkBox46.UseVisualStyleBackColor = false;
            this.checkBox46.Visible = false;
            // 
            // checkBox88
            // 
            this.checkBox88.AutoSize = true;
            this.checkBox88.BackColor = System.Drawing.Color.Black;
            this.checkBox88.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox88.ForeColor = System.Drawing.Color.LavenderBlush;
            this.checkBox88.Location = new System.Drawing.Point(12, 96);
            this.checkBox88.Name = "checkBox88";
            this.checkBox88.Size = new System.Drawing.Size(247, 19);
            this.checkBox88.TabIndex = 141;
            this.checkBox88.Text = "PRORROGA MODELO SC2644 PAGINA 2";
            this.checkBox88.UseVisualStyleBackColor = false;
            // 
            // checkBox76
            // 
            this.checkBox76.AutoSize = true;
            this.checkBox76.BackColor = System.Drawing.Color.Black;
            this.checkBox76.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox76.ForeColor = System.Drawing.Color.LavenderBlush;
            this.checkBox76.Location = new System.Drawing.Point(292, 205);
            this.checkBox76.Name = "checkBox76";
            this.checkBox76.Size = new System.Drawing.Size(152, 19);
            this.checkBox76.TabIndex = 139;
            this.checkBox76.Text = "ANEJOS DE DETALLES";
            this.checkBox76.UseVisualStyleBackColor = false;
            this.checkBox76.Visible = false;
            // 
            // checkBox79
            // 
            this.checkBox79.AutoSize = true;
            this.checkBox79.BackColor = System.Drawing.Color.Black;
            this.checkBox79.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox79.ForeColor = System.Drawing.Color.LavenderBlush;
            this.checkBox79.Location = new System.Drawing.Point(12, 15);
            this.checkBox79.Name = "checkBox79";
            this.checkBox79.Size = new System.Drawing.Size(258, 19);
            this.checkBox79.TabIndex = 131;
            this.checkBox79.Text = "DECLARACION ESTIMADA MODELO 480-E";
            this.checkBox79.UseVisualStyleBackColor = false;
            // 
            // checkBox83
            // 
            this.checkBox83.AutoSize = true;
            this.checkBox83.BackColor = System.Drawing.Color.Black;
            this.checkBox83.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox83.ForeColor = System.Drawing.Color.Pink;
            this.checkBox83.Location = new System.Drawing.Point(292, 150);
            this.checkBox83.Name = "checkBox83";
            this.checkBox83.Size = new System.Drawing.Size(312, 19);
            this.checkBox83.TabIndex = 130;
            this.checkBox83.Text = "ANEJO S BENEFICIO TRIBUTABLE DE AGRICULTURA";
            this.checkBox83.UseVisualStyleBackColor = false;
            this.checkBox83.Visible = false;
            // 
            // checkBox84
            // 
            this.checkBox84.AutoSize = true;
            this.checkBox84.BackColor = System.Drawing.Color.Black;
            this.checkBox84.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox84.ForeColor = System.Drawing.Color.Pink;
            this.checkBox84.Location = new System.Drawing.Point(292, 177);
            this.checkBox84.Name = "checkBox84";
            this.checkBox84.Size = new System.Drawing.Size(327, 19);
            this.checkBox84.TabIndex = 127;
            this.checkBox84.Text = "ANEJO T ADICION A CONT. POR FALTA PAGO PAGINA 1";
            this.checkBox84.UseVisualStyleBackColor = false;
            this.checkBox84.Visible = false;
            // 
            // checkBox85
            // 
            this.checkBox85.AutoSize = true;
            this.checkBox85.BackColor = System.Drawing.Color.Black;
            this.checkBox85.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox85.ForeColor = System.Drawing.Color.Pink;
            this.checkBox85.Location = new System.Drawing.Point(292, 42);
            this.checkBox85.Name = "checkBox85";
            this.checkBox85.Size = new System.Drawing.Size(332, 19);
            this.checkBox85.TabIndex = 128;
            this.checkBox85.Text = "ANEJO F DEDUC APORT PLANES PENSIONES PAGINA 1";
            this.checkBox85.UseVisualStyleBackColor = false;
            this.checkBox85.Visible = false;
            // 
            // checkBox87
            // 
            this.checkBox87.AutoSize = true;
            this.checkBox87.BackColor = System.Drawing.Color.Black;
            this.checkBox87.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox87.ForeColor = System.Drawing.Color.LavenderBlush;
            this.checkBox87.Location = new System.Drawing.Point(12, 69);
            this.checkBox87.Name = "checkBox87";
            this.checkBox87.Size = new System.Drawing.Size(247, 19);
            this.checkBox87.TabIndex = 133;
            this.checkBox87.Text = "PRORROGA MODELO SC2644 PAGINA 1";
            this.checkBox87.UseVisualStyleBackColor = false;
            // 
            // checkBox69
            // 
            this.checkBox69.AutoSize = true;
            this.checkBox69.BackColor = System.Drawing.Color.Black;
            this.checkBox69.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox69.ForeColor = System.Drawing.Color.Pink;
            this.checkBox69.Location = new System.Drawing.Point(292, 15);
            this.checkBox69.Name = "checkBox69";
            this.checkBox69.Size = new System.Drawing.Size(163, 19);
            this.checkBox69.TabIndex = 133;
            this.checkBox69.Text = "ANEJO E DEPRECIACION";
            this.checkBox69.UseVisualStyleBackColor = false;
            this.checkBox69.Visible = false;
            // 
            // tabPage8
            // 
            this.tabPage8.BackColor = System.Drawing.Color.Silver;
            this.tabPage8.Controls.Add(this.checkBox2);
            this.tabPage8.Controls.Add(this.checkBox18);
            this.tabPage8.Controls.Add(this.checkBox13);
            this.tabPage8.Controls.Add(this.linkLabel5);
            this.tabPage8.Controls.Add(this.checkBox12);
            this.tabPage8.Controls.Add(this.checkBox11);
            this.tabPage8.Controls.Add(this.checkBox10);
            this.tabPage8.Controls.Add(this.checkBox6);
            this.tabPage8.Controls.Add(this.checkBox1);
            this.tabPage8.Controls.Add(this.label8);
            this.tabPage8.Controls.Add(this.checkBox187);
            this.tabPage8.Controls.Add(this.checkBox186);
            this.tabPage8.Controls.Add(this.checkBox185);
            this.tabPage8.Controls.Add(this.checkBox184);
            this.tabPage8.Controls.Add(this.checkBox172);
            this.tabPage8.Controls.Add(this.checkBox109);
            this.tabPage8.Controls.Add(this.checkBox108);
            this.tabPage8.Controls.Add(this.checkBox107);
            this.tabPage8.Controls.Add(this.checkBox106);
            this.tabPage8.Controls.Add(this.checkBox105);
            this.tabPage8.Controls.Add(this.checkBox104);
            this.tabPage8.Controls.Add(this.checkBox103);
            this.tabPage8.Controls.Add(this.checkBox102);
            this.tabPage8.Controls.Add(this.checkBox101);
            this.tabPage8.Controls.Add(this.checkBox100);
            this.tabPage8.Controls.Add(this.checkBox99);
            this.tabPage8.Controls.Add(this.checkBox98);
            this.tabPage8.Controls.Add(this.checkBox97);
            this.tabPage8.Controls.Add(this.checkBox96);
            this.tabPage8.Controls.Add(this.checkBox95);
            this.tabPage8.Controls.Add(this.checkBox94);
            this.tabPage8.Controls.Add(this.checkBox93);
            this.tabPage8.Controls.Add(this.checkBox92);
            this.tabPage8.Location = new System.Drawing.Point(4, 22);
            this.tabPage8.Name = "tabPage8";
            this.tabPage8.Size = new System.Drawing.Size(669, 354);
            this.tabPage8.TabIndex = 7;
            this.tabPage8.Text = "CRIM";
            this.tabPage8.UseVisualStyleBackColor = true;
            // 
            // checkBox2
            // 
            this.checkBox2.AutoSize = true;
            this.checkBox2.BackColor = System.Drawing.Color.Black;
            this.checkBox2.Font = new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox2.ForeColor = System.Drawing.Color.Orange;
            this.checkBox2.Location = new System.Drawing.Point(144, 310);
            this.checkBox2.Name = "checkBox2";
            this.checkBox2.Size = new System.Drawing.Size(170, 18);
            this.checkBox2.TabIndex = 454;
            this.checkBox2.Text = "HOJA TRABAJO RESIDUAL  ";
            this.checkBox2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.checkBox2.UseVisualStyleBackColor = false;
            // 
            // checkBox18
            // 
            this.checkBox18.AutoSize = true;
            this.checkBox18.BackColor = System.Drawing.Color.Black;
            this.checkBox18.Font = new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox18.ForeColor = System.Drawing.Color.Orange;
            this.checkBox18.Location = new System.Drawing.Point(6, 173);
            this.checkBox18.Name = "checkBox18";
            this.checkBox18.Size = new System.Drawing.Size(232, 18);
            this.checkBox18.TabIndex = 453;
            this.checkBox18.Text = "MODELO AS-31-PRORROGA ADICIONAL";
            this.checkBox18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.checkBox18.UseVisualStyleBackColor = false;
            // 
            // checkBox13
            // 
            this.checkBox13.AutoSize = true;
            this.checkBox13.BackColor = System.Drawing.Color.Black;
            this.checkBox13.Font = new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox13.ForeColor = System.Drawing.Color.Orange;
            this.checkBox13.Location = new System.Drawing.Point(351, 305);
            this.checkBox13.Name = "checkBox13";
            this.checkBox13.Size = new System.Drawing.Size(249, 18);
            this.checkBox13.TabIndex = 452;
            this.checkBox13.Text = "MODELO AS-29-6 ADICIÓN CONTRIBUCIÓN ";
            this.checkBox13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.checkBox13.UseVisualStyleBackColor = false;
            // 
            // linkLabel5
            // 
            this.linkLabel5.AutoSize = true;
            this.linkLabel5.BackColor = System.Drawing.Color.Transparent;
            this.linkLabel5.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.linkLabel5.Location = new System.Drawing.Point(428, 332);
            this.linkLabel5.Name = "linkLabel5";
            this.linkLabel5.Size = new System.Drawing.Size(107, 15);
            this.linkLabel5.TabIndex = 451;
            this.linkLabel5.TabStop = true;
            this.linkLabel5.Text = "RADICAR ONLINE";
            this.linkLabel5.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.linkLabel5_LinkClicked);
            // 
            // checkBox12
            // 
            this.checkBox12.AutoSize = true;
            this.checkBox12.BackColor = System.Drawing.Color.Black;
            this.checkBox12.Font = new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox12.ForeColor = System.Drawing.Color.Orange;
            this.checkBox12.Location = new System.Drawing.Point(6, 288);
            this.checkBox12.Name = "checkBox12";
            this.checkBox12.Size = new System.Drawing.Size(168, 18);
            this.checkBox12.TabIndex = 175;
            this.checkBox12.Text = "MODELO AS-29-5 DECRETO";
            this.checkBox12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.checkBox12.UseVisualStyleBackColor = false;
            // 
            // checkBox11
            // 
            this.checkBox11.AutoSize = true;
            this.checkBox11.BackColor = System.Drawing.Color.Black;
            this.checkBox11.Font = new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox11.ForeColor = System.Drawing.Color.Orange;
            this.checkBox11.Location = new System.Drawing.Point(351, 281);
            this.checkBox11.Name = "checkBox11";
            this.checkBox11.Size = new System.Drawing.Size(299, 18);
            this.checkBox11.TabIndex = 174;
            this.checkBox11.Text = "MODELO AS-29.3 INVENT PAG 2 NEGOCIOS EXENTOS";
            this.checkBox11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.checkBox11.UseVisualStyleBackColor = false;
            // 
            // checkBox10
            // 
            this.checkBox10.AutoSize = true;
            this.checkBox10.BackColor = System.Drawing.Color.Black;
            this.checkBox10.Font = new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox10.ForeColor = System.Drawing.Color.Orange;
            this.checkBox10.Location = new System.Drawing.Point(351, 262);
            this.checkBox10.Name = "checkBox10";
            this.checkBox10.Size = new System.Drawing.Size(299, 18);
            this.checkBox10.TabIndex = 173;
            this.checkBox10.Text = "MODELO AS-29.3 INVENT PAG 1 NEGOCIOS EXENTOS";
            this.checkBox10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.checkBox10.UseVisualStyleBackColor = false;
            // 
            // checkBox6
            // 
            this.checkBox6.AutoSize = true;
            this.checkBox6.BackColor = System.Drawing.Color.Black;
            this.checkBox6.Font = new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox6.ForeColor = System.Drawing.Color.Orange;
            this.checkBox6.Location = new System.Drawing.Point(170, 265);
            this.checkBox6.Name = "checkBox6";
            this.checkBox6.Size = new System.Drawing.Size(166, 18);
            this.checkBox6.TabIndex = 172;
            this.checkBox6.Text = "MODELO BC-85-ESTIMADA";
            this.checkBox6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.checkBox6.UseVisualStyleBackColor = false;
            // 
            // checkBox1
            // 
            this.checkBox1.AutoSize = true;
            this.checkBox1.BackColor = System.Drawing.Color.Black;
            this.checkBox1.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox1.ForeColor = System.Drawing.Color.Orange;
            this.checkBox1.Location = new System.Drawing.Point(6, 263);
            this.checkBox1.Name = "checkBox1";
            this.checkBox1.Size = new System.Drawing.Size(155, 19);
            this.checkBox1.TabIndex = 170;
            this.checkBox1.Text = "MODELO AS 64 PODER";
            this.checkBox1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.checkBox1.UseVisualStyleBackColor = false;
            // 
            // label8
            // 
            this.label8.AutoSize = true;
            this.label8.BackColor = System.Drawing.Color.Transparent;
            this.label8.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label8.ForeColor = System.Drawing.Color.Red;
            this.label8.Location = new System.Drawing.Point(9, 334);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(320, 13);
            this.label8.TabIndex = 169;
            this.label8.Text = "AL IMPRIMIR DEBE SELECCIONAR: \"PAGE SCALING = NONE\"";
            // 
            // checkBox187
            // 
            this.checkBox187.AutoSize = true;
            this.checkBox187.BackColor = System.Drawing.Color.Black;
            this.checkBox187.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox187.ForeColor = System.Drawing.Color.Orange;
            this.checkBox187.Location = new System.Drawing.Point(351, 150);
            this.checkBox187.Name = "checkBox187";
            this.checkBox187.Size = new System.Drawing.Size(308, 19);
            this.checkBox187.TabIndex = 168;
            this.checkBox187.Text = "MODELO AS-29.1 DESGLOSE MUNICIPAL PAGINA 8";
            this.checkBox187.UseVisualStyleBackColor = false;
            // 
            // checkBox186
            // 
            this.checkBox186.AutoSize = true;
            this.checkBox186.BackColor = System.Drawing.Color.Black;
            this.checkBox186.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox186.ForeColor = System.Drawing.Color.Orange;
            this.checkBox186.Location = new System.Drawing.Point(351, 129);
            this.checkBox186.Name = "checkBox186";
            this.checkBox186.Size = new System.Drawing.Size(308, 19);
            this.checkBox186.TabIndex = 167;
            this.checkBox186.Text = "MODELO AS-29.1 DESGLOSE MUNICIPAL PAGINA 7";
            this.checkBox186.UseVisualStyleBackColor = false;
            // 
            // checkBox185
            // 
            this.checkBox185.AutoSize = true;
            this.checkBox185.BackColor = System.Drawing.Color.Black;
            this.checkBox185.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox185.ForeColor = System.Drawing.Color.Orange;
            this.checkBox185.Location = new System.Drawing.Point(351, 108);
            this.checkBox185.Name = "checkBox185";
            this.checkBox185.Size = new System.Drawing.Size(308, 19);
            this.checkBox185.TabIndex = 166;
            this.checkBox185.Text = "MODELO AS-29.1 DESGLOSE MUNICIPAL PAGINA 6";
            this.checkBox185.UseVisualStyleBackColor = false;
            // 
            // checkBox184
            // 
            this.checkBox184.AutoSize = true;
            this.checkBox184.BackColor = System.Drawing.Color.Black;
            this.checkBox184.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox184.ForeColor = System.Drawing.Color.Orange;
            this.checkBox184.Location = new System.Drawing.Point(351, 87);
            this.checkBox184.Name = "checkBox184";
            this.checkBox184.Size = new System.Drawing.Size(308, 19);
            this.checkBox184.TabIndex = 165;
            this.checkBox184.Text = "MODELO AS-29.1 DESGLOSE MUNICIPAL PAGINA 5";
            this.checkBox184.UseVisualStyleBackColor = false;
            // 
            // checkBox172
            // 
            this.checkBox172.AutoSize = true;
            this.checkBox172.BackColor = System.Drawing.Color.Black;
            this.checkBox172.Font = new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox172.ForeColor = System.Drawing.Color.Orange;
            this.checkBox172.Location = new System.Drawing.Point(6, 238);
            this.checkBox172.Name = "checkBox172";
            this.checkBox172.Size = new System.Drawing.Size(241, 18);
            this.checkBox172.TabIndex = 164;
            this.checkBox172.Text = "MODELO BC-47 COMPROBANTE DE PAGO";
            this.checkBox172.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.checkBox172.UseVisualStyleBackColor = false;
            // 
            // checkBox109
            // 
            this.checkBox109.AutoSize = true;
            this.checkBox109.BackColor = System.Drawing.Color.Black;
            this.checkBox109.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox109.ForeColor = System.Drawing.Color.Orange;
            this.checkBox109.Location = new System.Drawing.Point(6, 215);
            this.checkBox109.Name = "checkBox109";
            this.checkBox109.Size = new System.Drawing.Size(319, 19);
            this.checkBox109.TabIndex = 162;
            this.checkBox109.Text = "MODELO AS-29.4 VALORACION MUNICIPIO PAGINA 2";
            this.checkBox109.UseVisualStyleBackColor = false;
            // 
            // checkBox108
            // 
            this.checkBox108.AutoSize = true;
            this.checkBox108.BackColor = System.Drawing.Color.Black;
            this.checkBox108.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox108.ForeColor = System.Drawing.Color.Orange;
            this.checkBox108.Location = new System.Drawing.Point(6, 196);
            this.checkBox108.Name = "checkBox108";
            this.checkBox108.Size = new System.Drawing.Size(319, 19);
            this.checkBox108.TabIndex = 161;
            this.checkBox108.Text = "MODELO AS-29.4 VALORACION MUNICIPIO PAGINA 1";
            this.checkBox108.UseVisualStyleBackColor = false;
            // 
            // checkBox107
            // 
            this.checkBox107.AutoSize = true;
            this.checkBox107.BackColor = System.Drawing.Color.Black;
            this.checkBox107.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox107.ForeColor = System.Drawing.Color.Orange;
            this.checkBox107.Location = new System.Drawing.Point(351, 240);
            this.checkBox107.Name = "checkBox107";
            this.checkBox107.Size = new System.Drawing.Size(257, 19);
            this.checkBox107.TabIndex = 160;
            this.checkBox107.Text = "MODELO AS-29.3 INVENTARIOS PAGINA 2";
            this.checkBox107.UseVisualStyleBackColor = false;
            // 
            // checkBox106
            // 
            this.checkBox106.AutoSize = true;
            this.checkBox106.BackColor = System.Drawing.Color.Black;
            this.checkBox106.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox106.ForeColor = System.Drawing.Color.Orange;
            this.checkBox106.Location = new System.Drawing.Point(351, 220);
            this.checkBox106.Name = "checkBox106";
            this.checkBox106.Size = new System.Drawing.Size(257, 19);
            this.checkBox106.TabIndex = 159;
            this.checkBox106.Text = "MODELO AS-29.3 INVENTARIOS PAGINA 1";
            this.checkBox106.UseVisualStyleBackColor = false;
            // 
            // checkBox105
            // 
            this.checkBox105.AutoSize = true;
            this.checkBox105.BackColor = System.Drawing.Color.Black;
            this.checkBox105.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox105.ForeColor = System.Drawing.Color.Orange;
            this.checkBox105.Location = new System.Drawing.Point(351, 66);
            this.checkBox105.Name = "checkBox105";
            this.checkBox105.Size = new System.Drawing.Size(308, 19);
            this.checkBox105.TabIndex = 158;
            this.checkBox105.Text = "MODELO AS-29.1 DESGLOSE MUNICIPAL PAGINA 4";
            this.checkBox105.UseVisualStyleBackColor = false;
            // 
            // checkBox104
            // 
            this.checkBox104.AutoSize = true;
            this.checkBox104.BackColor = System.Drawing.Color.Black;
            this.checkBox104.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox104.ForeColor = System.Drawing.Color.Orange;
            this.checkBox104.Location = new System.Drawing.Point(351, 45);
            this.checkBox104.Name = "checkBox104";
            this.checkBox104.Size = new System.Drawing.Size(308, 19);
            this.checkBox104.TabIndex = 157;
            this.checkBox104.Text = "MODELO AS-29.1 DESGLOSE MUNICIPAL PAGINA 3";
            this.checkBox104.UseVisualStyleBackColor = false;
            // 
            // checkBox103
            // 
            this.checkBox103.AutoSize = true;
            this.checkBox103.BackColor = System.Drawing.Color.Black;
            this.checkBox103.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox103.ForeColor = System.Drawing.Color.Orange;
            this.checkBox103.Location = new System.Drawing.Point(351, 24);
            this.checkBox103.Name = "checkBox103";
            this.checkBox103.Size = new System.Drawing.Size(308, 19);
            this.checkBox103.TabIndex = 156;
            this.checkBox103.Text = "MODELO AS-29.1 DESGLOSE MUNICIPAL PAGINA 2";
            this.checkBox103.UseVisualStyleBackColor = false;
            // 
            // checkBox102
            // 
            this.checkBox102.AutoSize = true;
            this.checkBox102.BackColor = System.Drawing.Color.Black;
            this.checkBox102.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox102.ForeColor = System.Drawing.Color.Orange;
            this.checkBox102.Location = new System.Drawing.Point(351, 3);
            this.checkBox102.Name = "checkBox102";
            this.checkBox102.Size = new System.Drawing.Size(308, 19);
            this.checkBox102.TabIndex = 155;
            this.checkBox102.Text = "MODELO AS-29.1 DESGLOSE MUNICIPAL PAGINA 1";
            this.checkBox102.UseVisualStyleBackColor = false;
            // 
            // checkBox101
            // 
            this.checkBox101.AutoSize = true;
            this.checkBox101.BackColor = System.Drawing.Color.Black;
            this.checkBox101.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox101.ForeColor = System.Drawing.Color.Orange;
            this.checkBox101.Location = new System.Drawing.Point(351, 196);
            this.checkBox101.Name = "checkBox101";
            this.checkBox101.Size = new System.Drawing.Size(292, 19);
            this.checkBox101.TabIndex = 154;
            this.checkBox101.Text = "MODELO AS-29.2 ESTADO SITUACION PAGINA 2";
            this.checkBox101.UseVisualStyleBackColor = false;
            // 
            // checkBox100
            // 
            this.checkBox100.AutoSize = true;
            this.checkBox100.BackColor = System.Drawing.Color.Black;
            this.checkBox100.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox100.ForeColor = System.Drawing.Color.Orange;
            this.checkBox100.Location = new System.Drawing.Point(351, 175);
            this.checkBox100.Name = "checkBox100";
            this.checkBox100.Size = new System.Drawing.Size(292, 19);
            this.checkBox100.TabIndex = 153;
            this.checkBox100.Text = "MODELO AS-29.2 ESTADO SITUACION PAGINA 1";
            this.checkBox100.UseVisualStyleBackColor = false;
            // 
            // checkBox99
            // 
            this.checkBox99.AutoSize = true;
            this.checkBox99.BackColor = System.Drawing.Color.Black;
            this.checkBox99.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox99.ForeColor = System.Drawing.Color.Orange;
            this.checkBox99.Location = new System.Drawing.Point(6, 151);
            this.checkBox99.Name = "checkBox99";
            this.checkBox99.Size = new System.Drawing.Size(323, 19);
            this.checkBox99.TabIndex = 152;
            this.checkBox99.Text = "MODELO AS-30 PRORROGA PROP MUEBLE PAGINA 3";
            this.checkBox99.UseVisualStyleBackColor = false;
            // 
            // checkBox98
            // 
            this.checkBox98.AutoSize = true;
            this.checkBox98.BackColor = System.Drawing.Color.Black;
            this.checkBox98.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox98.ForeColor = System.Drawing.Color.Orange;
            this.checkBox98.Location = new System.Drawing.Point(6, 132);
            this.checkBox98.Name = "checkBox98";
            this.checkBox98.Size = new System.Drawing.Size(323, 19);
            this.checkBox98.TabIndex = 151;
            this.checkBox98.Text = "MODELO AS-30 PRORROGA PROP MUEBLE PAGINA 2";
            this.checkBox98.UseVisualStyleBackColor = false;
            // 
            // checkBox97
            // 
            this.checkBox97.AutoSize = true;
            this.checkBox97.BackColor = System.Drawing.Color.Black;
            this.checkBox97.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox97.ForeColor = System.Drawing.Color.Orange;
            this.checkBox97.Location = new System.Drawing.Point(6, 113);
            this.checkBox97.Name = "checkBox97";
            this.checkBox97.Size = new System.Drawing.Size(323, 19);
            this.checkBox97.TabIndex = 150;
            this.checkBox97.Text = "MODELO AS-30 PRORROGA PROP MUEBLE PAGINA 1";
            this.checkBox97.UseVisualStyleBackColor = false;
            // 
            // checkBox96
            // 
            this.checkBox96.AutoSize = true;
            this.checkBox96.BackColor = System.Drawing.Color.Black;
            this.checkBox96.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox96.ForeColor = System.Drawing.Color.Orange;
            this.checkBox96.Location = new System.Drawing.Point(6, 90);
            this.checkBox96.Name = "checkBox96";
            this.checkBox96.Size = new System.Drawing.Size(313, 19);
            this.checkBox96.TabIndex = 149;
            this.checkBox96.Text = "MODELO AS-29 PLANILLA PROP MUEBLE PAGINA 5";
            this.checkBox96.UseVisualStyleBackColor = false;
            // 
            // checkBox95
            // 
            this.checkBox95.AutoSize = true;
            this.checkBox95.BackColor = System.Drawing.Color.Black;
            this.checkBox95.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox95.ForeColor = System.Drawing.Color.Orange;
            this.checkBox95.Location = new System.Drawing.Point(6, 69);
            this.checkBox95.Name = "checkBox95";
            this.checkBox95.Size = new System.Drawing.Size(313, 19);
            this.checkBox95.TabIndex = 148;
            this.checkBox95.Text = "MODELO AS-29 PLANILLA PROP MUEBLE PAGINA 4";
            this.checkBox95.UseVisualStyleBackColor = false;
            // 
            // checkBox94
            // 
            this.checkBox94.AutoSize = true;
            this.checkBox94.BackColor = System.Drawing.Color.Black;
            this.checkBox94.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox94.ForeColor = System.Drawing.Color.Orange;
            this.checkBox94.Location = new System.Drawing.Point(6, 48);
            this.checkBox94.Name = "checkBox94";
            this.checkBox94.Size = new System.Drawing.Size(313, 19);
            this.checkBox94.TabIndex = 147;
            this.checkBox94.Text = "MODELO AS-29 PLANILLA PROP MUEBLE PAGINA 3";
            this.checkBox94.UseVisualStyleBackColor = false;
            // 
            // checkBox93
            // 
            this.checkBox93.AutoSize = true;
            this.checkBox93.BackColor = System.Drawing.Color.Black;
            this.checkBox93.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox93.ForeColor = System.Drawing.Color.Orange;
            this.checkBox93.Location = new System.Drawing.Point(6, 27);
            this.checkBox93.Name = "checkBox93";
            this.checkBox93.Size = new System.Drawing.Size(313, 19);
            this.checkBox93.TabIndex = 146;
            this.checkBox93.Text = "MODELO AS-29 PLANILLA PROP MUEBLE PAGINA 2";
            this.checkBox93.UseVisualStyleBackColor = false;
            // 
            // checkBox92
            // 
            this.checkBox92.AutoSize = true;
            this.checkBox92.BackColor = System.Drawing.Color.Black;
            this.checkBox92.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox92.ForeColor = System.Drawing.Color.Orange;
            this.checkBox92.Location = new System.Drawing.Point(6, 6);
            this.checkBox92.Name = "checkBox92";
            this.checkBox92.Size = new System.Drawing.Size(313, 19);
            this.checkBox92.TabIndex = 145;
            this.checkBox92.Text = "MODELO AS-29 PLANILLA PROP MUEBLE PAGINA 1";
            this.checkBox92.UseVisualStyleBackColor = false;
            // 
            // tabPage10
            // 
            this.tabPage10.BackColor = System.Drawing.Color.Silver;
            this.tabPage10.Controls.Add(this.label3);
            this.tabPage10.Controls.Add(this.label9);
            this.tabPage10.Controls.Add(this.checkBox143);
            this.tabPage10.Controls.Add(this.checkBox144);
            this.tabPage10.Controls.Add(this.checkBox140);
            this.tabPage10.Controls.Add(this.checkBox141);
            this.tabPage10.Controls.Add(this.checkBox142);
            this.tabPage10.Controls.Add(this.checkBox114);
            this.tabPage10.Controls.Add(this.checkBox89);
            this.tabPage10.Controls.Add(this.checkBox75);
            this.tabPage10.Controls.Add(this.checkBox86);
            this.tabPage10.Controls.Add(this.checkBox91);
            this.tabPage10.Controls.Add(this.checkBox90);
            this.tabPage10.Controls.Add(this.checkBox78);
            this.tabPage10.Location = new System.Drawing.Point(4, 22);
            this.tabPage10.Name = "tabPage10";
            this.tabPage10.Size = new System.Drawing.Size(669, 340);
            this.tabPage10.TabIndex = 9;
            this.tabPage10.Text = "ESTADO";
            this.tabPage10.UseVisualStyleBackColor = true;
            this.tabPage10.Click += new System.EventHandler(this.tabPage10_Click);
            // 
            // label3
            // 
            this.label3.BackColor = System.Drawing.Color.Transparent;
            this.label3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label3.ForeColor = System.Drawing.Color.DarkRed;
            this.label3.Location = new System.Drawing.Point(20, 264);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(579, 66);
            this.label3.TabIndex = 183;
            this.label3.Text = resources.GetString("label3.Text");
            this.label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // label9
            // 
            this.label9.AutoSize = true;
            this.label9.BackColor = System.Drawing.Color.Black;
            this.label9.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label9.ForeColor = System.Drawing.Color.LightSkyBlue;
            this.label9.Location = new System.Drawing.Point(8, 10);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(200, 13);
            this.label9.TabIndex = 175;
            this.label9.Text = "ESCOJA ESTADO DE SITUACION";
            // 
            // checkBox143
            // 
            this.checkBox143.AutoSize = true;
            this.checkBox143.BackColor = System.Drawing.Color.Black;
            this.checkBox143.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox143.ForeColor = System.Drawing.Color.LightSkyBlue;
            this.checkBox143.Location = new System.Drawing.Point(23, 63);
            this.checkBox143.Name = "checkBox143";
            this.checkBox143.Size = new System.Drawing.Size(154, 17);
            this.checkBox143.TabIndex = 174;
            this.checkBox143.Text = "ENTIDAD CONDUCTO";
            this.checkBox143.UseVisualStyleBackColor = false;
            this.checkBox143.CheckedChanged += new System.EventHandler(this.checkBox143_CheckedChanged);
            // 
            // checkBox144
            // 
            this.checkBox144.AutoSize = true;
            this.checkBox144.BackColor = System.Drawing.Color.Black;
            this.checkBox144.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox144.ForeColor = System.Drawing.Color.LightSkyBlue;
            this.checkBox144.Location = new System.Drawing.Point(23, 38);
            this.checkBox144.Name = "checkBox144";
            this.checkBox144.Size = new System.Drawing.Size(116, 17);
            this.checkBox144.TabIndex = 173;
            this.checkBox144.Text = "CORPORACION";
            this.checkBox144.UseVisualStyleBackColor = false;
            this.checkBox144.CheckedChanged += new System.EventHandler(this.checkBox144_CheckedChanged);
            // 
            // checkBox140
            // 
            this.checkBox140.AutoSize = true;
            this.checkBox140.BackColor = System.Drawing.Color.Black;
            this.checkBox140.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox140.ForeColor = System.Drawing.Color.LightSkyBlue;
            this.checkBox140.Location = new System.Drawing.Point(203, 63);
            this.checkBox140.Name = "checkBox140";
            this.checkBox140.Size = new System.Drawing.Size(154, 17);
            this.checkBox140.TabIndex = 172;
            this.checkBox140.Text = "SIN FINES DE LUCRO";
            this.checkBox140.UseVisualStyleBackColor = false;
            this.checkBox140.CheckedChanged += new System.EventHandler(this.checkBox140_CheckedChanged);
            // 
            // checkBox141
            // 
            this.checkBox141.AutoSize = true;
            this.checkBox141.BackColor = System.Drawing.Color.Black;
            this.checkBox141.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox141.ForeColor = System.Drawing.Color.White;
            this.checkBox141.Location = new System.Drawing.Point(381, 107);
            this.checkBox141.Name = "checkBox141";
            this.checkBox141.Size = new System.Drawing.Size(95, 17);
            this.checkBox141.TabIndex = 171;
            this.checkBox141.Text = "SOC. ESPE.";
            this.checkBox141.UseVisualStyleBackColor = false;
            this.checkBox141.Visible = false;
            this.checkBox141.CheckedChanged += new System.EventHandler(this.checkBox141_CheckedChanged);
            // 
            // checkBox142
            // 
            this.checkBox142.AutoSize = true;
            this.checkBox142.BackColor = System.Drawing.Color.Black;
            this.checkBox142.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox142.ForeColor = System.Drawing.Color.WhiteSmoke;
            this.checkBox142.Location = new System.Drawing.Point(381, 132);
            this.checkBox142.Name = "checkBox142";
            this.checkBox142.Size = new System.Drawing.Size(141, 17);
            this.checkBox142.TabIndex = 170;
            this.checkBox142.Text = "CORP. INDIVIDUOS";
            this.checkBox142.UseVisualStyleBackColor = false;
            this.checkBox142.Visible = false;
            this.checkBox142.CheckedChanged += new System.EventHandler(this.checkBox142_CheckedChanged);
            // 
            // checkBox114
            // 
            this.checkBox114.AutoSize = true;
            this.checkBox114.BackColor = System.Drawing.Color.Black;
            this.checkBox114.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox114.ForeColor = System.Drawing.Color.LightSkyBlue;
            this.checkBox114.Location = new System.Drawing.Point(203, 38);
            this.checkBox114.Name = "checkBox114";
            this.checkBox114.Size = new System.Drawing.Size(159, 17);
            this.checkBox114.TabIndex = 169;
            this.checkBox114.Text = "CON FINES DE LUCRO";
            this.checkBox114.UseVisualStyleBackColor = false;
            this.checkBox114.CheckedChanged += new System.EventHandler(this.checkBox114_CheckedChanged);
            // 
            // checkBox89
            // 
            this.checkBox89.AutoSize = true;
            this.checkBox89.BackColor = System.Drawing.Color.Black;
            this.checkBox89.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox89.ForeColor = System.Drawing.Color.LightSkyBlue;
            this.checkBox89.Location = new System.Drawing.Point(393, 38);
            this.checkBox89.Name = "checkBox89";
            this.checkBox89.Size = new System.Drawing.Size(72, 17);
            this.checkBox89.TabIndex = 168;
            this.checkBox89.Text = "vacante";
            this.checkBox89.UseVisualStyleBackColor = false;
            this.checkBox89.Visible = false;
            // 
            // checkBox75
            // 
            this.checkBox75.AutoSize = true;
            this.checkBox75.BackColor = System.Drawing.Color.Black;
            this.checkBox75.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox75.ForeColor = System.Drawing.Color.LightSkyBlue;
            this.checkBox75.Location = new System.Drawing.Point(11, 107);
            this.checkBox75.Name = "checkBox75";
            this.checkBox75.Size = new System.Drawing.Size(262, 17);
            this.checkBox75.TabIndex = 167;
            this.checkBox75.Text = "INFORME ANUAL DE CORPORACIONES ";
            this.checkBox75.UseVisualStyleBackColor = false;
            // 
            // checkBox86
            // 
            this.checkBox86.AutoSize = true;
            this.checkBox86.BackColor = System.Drawing.Color.Black;
            this.checkBox86.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox86.ForeColor = System.Drawing.Color.LightSkyBlue;
            this.checkBox86.Location = new System.Drawing.Point(11, 172);
            this.checkBox86.Name = "checkBox86";
            this.checkBox86.Size = new System.Drawing.Size(302, 17);
            this.checkBox86.TabIndex = 166;
            this.checkBox86.Text = "CERTIFICADO DE INCORPORACION ACCIONES";
            this.checkBox86.UseVisualStyleBackColor = false;
            // 
            // checkBox91
            // 
            this.checkBox91.AutoSize = true;
            this.checkBox91.BackColor = System.Drawing.Color.Black;
            this.checkBox91.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox91.ForeColor = System.Drawing.Color.LightSkyBlue;
            this.checkBox91.Location = new System.Drawing.Point(11, 228);
            this.checkBox91.Name = "checkBox91";
            this.checkBox91.Size = new System.Drawing.Size(405, 17);
            this.checkBox91.TabIndex = 147;
            this.checkBox91.Text = "SOLICITUD CERTIFICADO DE CUMPLIMIENTO(GOODSTANDING)";
            this.checkBox91.UseVisualStyleBackColor = false;
            // 
            // checkBox90
            // 
            this.checkBox90.AutoSize = true;
            this.checkBox90.BackColor = System.Drawing.Color.Black;
            this.checkBox90.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox90.ForeColor = System.Drawing.Color.LightSkyBlue;
            this.checkBox90.Location = new System.Drawing.Point(11, 200);
            this.checkBox90.Name = "checkBox90";
            this.checkBox90.Size = new System.Drawing.Size(202, 17);
            this.checkBox90.TabIndex = 146;
            this.checkBox90.Text = "INFORME ANUAL DE BANCOS";
            this.checkBox90.UseVisualStyleBackColor = false;
            // 
            // checkBox78
            // 
            this.checkBox78.AutoSize = true;
            this.checkBox78.BackColor = System.Drawing.Color.Black;
            this.checkBox78.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox78.ForeColor = System.Drawing.Color.LightSkyBlue;
            this.checkBox78.Location = new System.Drawing.Point(11, 132);
            this.checkBox78.Name = "checkBox78";
            this.checkBox78.Size = new System.Drawing.Size(227, 17);
            this.checkBox78.TabIndex = 145;
            this.checkBox78.Text = "INF. DE CORP.  PROFESIONALES ";
            this.checkBox78.UseVisualStyleBackColor = false;
            // 
            // radioButton1
            // 
            this.radioButton1.AutoSize = true;
            this.radioButton1.Checked = true;
            this.radioButton1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioButton1.Location = new System.Drawing.Point(99, 4);
            this.radioButton1.Name = "radioButton1";
            this.radioButton1.Size = new System.Drawing.Size(82, 17);
            this.radioButton1.TabIndex = 114;
            this.radioButton1.TabStop = true;
            this.radioButton1.Text = "PREVIEW";
            // 
            // radioButton2
            // 
            this.radioButton2.AutoSize = true;
            this.radioButton2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioButton2.Location = new System.Drawing.Point(99, 29);
            this.radioButton2.Name = "radioButton2";
            this.radioButton2.Size = new System.Drawing.Size(67, 17);
            this.radioButton2.TabIndex = 115;
            this.radioButton2.Text = "PRINT ";
            // 
            // checkBox58
            // 
            this.checkBox58.AutoSize = true;
            this.checkBox58.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox58.Location = new System.Drawing.Point(8, 30);
            this.checkBox58.Name = "checkBox58";
            this.checkBox58.Size = new System.Drawing.Size(65, 17);
            this.checkBox58.TabIndex = 116;
            this.checkBox58.Text = "INGLES";
            this.checkBox58.CheckedChanged += new System.EventHandler(this.checkBox58_CheckedChanged);
            // 
            // checkBox59
            // 
            this.checkBox59.AutoSize = true;
            this.checkBox59.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox59.Location = new System.Drawing.Point(190, 30);
            this.checkBox59.Name = "checkBox59";
            this.checkBox59.Size = new System.Drawing.Size(135, 17);
            this.checkBox59.TabIndex = 117;
            this.checkBox59.Text = "FORMAS EN BLANCO";   
            
            // 
            // checkBox113
            // 
            this.checkBox113.AutoSize = true;
            this.checkBox113.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox113.Location = new System.Drawing.Point(190, 5);
            this.checkBox113.Name = "checkBox113";
            this.checkBox113.Size = new System.Drawing.Size(132, 17);
            this.checkBox113.TabIndex = 118;
            this.checkBox113.Text = "SAVE / DIRECTORIO";            
            // 
            // folderBrowserDialog1
            // 
            this.folderBrowserDialog1.HelpRequest += new System.EventHandler(this.folderBrowserDialog1_HelpRequest);
            // 
            // label10
            // 
            this.label10.ForeColor = System.Drawing.Color.Brown;
            this.label10.Location = new System.Drawing.Point(16, 264);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(440, 24);
            this.label10.TabIndex = 164;
            this.label10.Text = "Recuerde que el gobierno solo recibe formas impresas de impresoras láser / Si usam" +
                "os la función de Preview solo seleccionar un archivo a las ves.";
            this.label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // checkBox147
            // 
            this.checkBox147.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox147.Location = new System.Drawing.Point(288, 176);
            this.checkBox147.Name = "checkBox147";
            this.checkBox147.Size = new System.Drawing.Size(128, 20);
            this.checkBox147.TabIndex = 116;
            this.checkBox147.Text = "Anejo B 2parte";
            // 
            // checkBox148
            // 
            this.checkBox148.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox148.Location = new System.Drawing.Point(8, 48);
            this.checkBox148.Name = "checkBox148";
            this.checkBox148.Size = new System.Drawing.Size(118, 20);
            this.checkBox148.TabIndex = 31;
            this.checkBox148.Text = "Forma Corta P2";
            // 
            // checkBox149
            // 
            this.checkBox149.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox149.Location = new System.Drawing.Point(8, 80);
            this.checkBox149.Name = "checkBox149";
            this.checkBox149.Size = new System.Drawing.Size(122, 20);
            this.checkBox149.TabIndex = 32;
            this.checkBox149.Text = "Forma Corta P3";
            // 
            // checkBox150
            // 
            this.checkBox150.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox150.Location = new System.Drawing.Point(8, 112);
            this.checkBox150.Name = "checkBox150";
            this.checkBox150.Size = new System.Drawing.Size(104, 20);
            this.checkBox150.TabIndex = 33;
            this.checkBox150.Text = "Anejo A1 Corta";
            // 
            // checkBox151
            // 
            this.checkBox151.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox151.Location = new System.Drawing.Point(8, 176);
            this.checkBox151.Name = "checkBox151";
            this.checkBox151.Size = new System.Drawing.Size(100, 20);
            this.checkBox151.TabIndex = 34;
            this.checkBox151.Text = "Anejo H Corta";
            // 
            // checkBox152
            // 
            this.checkBox152.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox152.Location = new System.Drawing.Point(8, 208);
            this.checkBox152.Name = "checkBox152";
            this.checkBox152.Size = new System.Drawing.Size(100, 20);
            this.checkBox152.TabIndex = 35;
            this.checkBox152.Text = "Anejo I Corta";
            // 
            // checkBox153
            // 
            this.checkBox153.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox153.Location = new System.Drawing.Point(8, 144);
            this.checkBox153.Name = "checkBox153";
            this.checkBox153.Size = new System.Drawing.Size(120, 20);
            this.checkBox153.TabIndex = 111;
            this.checkBox153.Text = "Anejo CH Corta";
            // 
            // checkBox154
            // 
            this.checkBox154.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox154.Location = new System.Drawing.Point(132, 16);
            this.checkBox154.Name = "checkBox154";
            this.checkBox154.Size = new System.Drawing.Size(112, 20);
            this.checkBox154.TabIndex = 112;
            this.checkBox154.Text = "Anejo I P2 Corta";
            // 
            // checkBox155
            // 
            this.checkBox155.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox155.Location = new System.Drawing.Point(8, 16);
            this.checkBox155.Name = "checkBox155";
            this.checkBox155.Size = new System.Drawing.Size(100, 20);
            this.checkBox155.TabIndex = 30;
            this.checkBox155.Text = "Forma Corta";
            // 
            // checkBox156
            // 
            this.checkBox156.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox156.Location = new System.Drawing.Point(288, 208);
            this.checkBox156.Name = "checkBox156";
            this.checkBox156.Size = new System.Drawing.Size(128, 20);
            this.checkBox156.TabIndex = 50;
            this.checkBox156.Text = "Anejo CH";
            // 
            // checkBox157
            // 
            this.checkBox157.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox157.Location = new System.Drawing.Point(288, 144);
            this.checkBox157.Name = "checkBox157";
            this.checkBox157.Size = new System.Drawing.Size(128, 20);
            this.checkBox157.TabIndex = 48;
            this.checkBox157.Text = "Anejo B";
            // 
            // checkBox158
            // 
            this.checkBox158.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox158.Location = new System.Drawing.Point(288, 112);
            this.checkBox158.Name = "checkBox158";
            this.checkBox158.Size = new System.Drawing.Size(128, 20);
            this.checkBox158.TabIndex = 47;
            this.checkBox158.Text = "Anejo A1";
            // 
            // checkBox159
            // 
            this.checkBox159.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox159.Location = new System.Drawing.Point(288, 80);
            this.checkBox159.Name = "checkBox159";
            this.checkBox159.Size = new System.Drawing.Size(128, 20);
            this.checkBox159.TabIndex = 46;
            this.checkBox159.Text = "Anejo A";
            // 
            // checkBox160
            // 
            this.checkBox160.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox160.Location = new System.Drawing.Point(288, 16);
            this.checkBox160.Name = "checkBox160";
            this.checkBox160.Size = new System.Drawing.Size(128, 20);
            this.checkBox160.TabIndex = 36;
            this.checkBox160.Text = "Planilla";
            // 
            // checkBox161
            // 
            this.checkBox161.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox161.Location = new System.Drawing.Point(288, 48);
            this.checkBox161.Name = "checkBox161";
            this.checkBox161.Size = new System.Drawing.Size(128, 20);
            this.checkBox161.TabIndex = 37;
            this.checkBox161.Text = "Forma";
            // 
            // checkBox9
            // 
            this.checkBox9.AutoSize = true;
            this.checkBox9.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox9.ForeColor = System.Drawing.Color.DarkBlue;
            this.checkBox9.Location = new System.Drawing.Point(334, 30);
            this.checkBox9.Name = "checkBox9";
            this.checkBox9.Size = new System.Drawing.Size(109, 17);
            this.checkBox9.TabIndex = 1410;
            this.checkBox9.Text = "INCLUIR CEROS";
            // 
            // label4
            // 
            this.label4.BackColor = System.Drawing.Color.Black;
            this.label4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label4.ForeColor = System.Drawing.Color.LightPink;
            this.label4.Location = new System.Drawing.Point(11, 445);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(662, 51);
            this.label4.TabIndex = 1632;
            this.label4.Text = resources.GetString("label4.Text");
            this.label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // linkLabel12
            // 
            this.linkLabel12.ActiveLinkColor = System.Drawing.Color.Crimson;
            this.linkLabel12.AutoSize = true;
            this.linkLabel12.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.linkLabel12.ForeColor = System.Drawing.Color.Firebrick;
            this.linkLabel12.LinkColor = System.Drawing.Color.Crimson;
            this.linkLabel12.Location = new System.Drawing.Point(410, 502);
            this.linkLabel12.Name = "linkLabel12";
            this.linkLabel12.Size = new System.Drawing.Size(245, 13);
            this.linkLabel12.TabIndex = 1636;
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
            this.linkLabel11.Location = new System.Drawing.Point(32, 502);
            this.linkLabel11.Name = "linkLabel11";
            this.linkLabel11.Size = new System.Drawing.Size(267, 13);
            this.linkLabel11.TabIndex = 1635;
            this.linkLabel11.TabStop = true;
            this.linkLabel11.Text = "ADOBE READER (VERSION MAS RECIENTE)";
            this.linkLabel11.VisitedLinkColor = System.Drawing.Color.DarkRed;
            this.linkLabel11.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.linkLabel11_LinkClicked);
            // 
            // Impresion
            // 
            this.AcceptButton = this.button8;
            this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
            this.BackColor = System.Drawing.Color.WhiteSmoke;
            this.CancelButton = this.button1;
            this.ClientSize = new System.Drawing.Size(684, 519);
            this.Controls.Add(this.linkLabel12);
            this.Controls.Add(this.linkLabel11);
            this.Controls.Add(this.label4);
            this.Controls.Add(this.checkBox9);
            this.Controls.Add(this.checkBox113);
            this.Controls.Add(this.checkBox59);
            this.Controls.Add(this.checkBox58);
            this.Controls.Add(this.radioButton2);
            this.Controls.Add(this.radioButton1);
            this.Controls.Add(this.tabControl1);
            this.Controls.Add(this.button8);
            this.Controls.Add(this.checkBox24);
            this.Controls.Add(this.checkBox30);
            this.Controls.Add(this.button1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.KeyPreview = true;
            this.Name = "Impresion";
            this.Text = "Reproducción";
            this.TransparencyKey = System.Drawing.Color.Silver;
            this.Load += new System.EventHandler(this.Impresion_Load);
            this.KeyDown += new System.Windows.Forms.KeyEventHandler(this.Impresion_KeyDown);
            this.tabControl1.ResumeLayout(false);
            this.tabPage3.ResumeLayout(false);
            this.tabPage3.PerformLayout();
            this.tabPage4.ResumeLayout(false);
            this.tabPage4.PerformLayout();
            this.tabPage7.ResumeLayout(false);
            this.tabPage7.PerformLayout();
            this.tabPage8.ResumeLayout(false);
            this.tabPage8.PerformLayout();
            this.tabPage10.ResumeLayout(false);
            this.tabPage10.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        /// <summary>
        /// Runs every ticked group in a fixed order: prórroga, annex 48.1, the Prepa-only corporate
        /// annexes and estimated return, the state reports, the CRIM set, the patent extension, the
        /// exempt-business annex and the patent. Each group reads its own records, falls back to
        /// the blank array, sets the output folder and calls its generator. On success it launches
        /// the viewer; on failure it shows the open-file message. Most groups untick their boxes so
        /// a second click does not repeat them.
        /// </summary>
        private void button8_Click(object sender, System.EventArgs e)
        {
            try
            {
                // Lets pending paint messages run so the form redraws before the long, blocking
                // generation work starts.
                Application.DoEvents();
                    // The wait form shares this form's MDI parent so it appears beside it; parar
                    // at the end of the try closes it.
                    FormFavorEsperer esperenuevoinforme = new FormFavorEsperer();
                  esperenuevoinforme.MdiParent = this.MdiParent;
                  esperenuevoinforme.Show();
              
                // Picking a folder here changes the destination for every generator in this click
                // and in later clicks, because aDirectorio is never reset.
                if (checkBox113.Checked)
                {
                    folderBrowserDialog1.Description = "Favor de escoger le Folder para exportar los PDF's";
                    folderBrowserDialog1.ShowDialog(this);
                    if (folderBrowserDialog1.SelectedPath != "")
                    {
                        aDirectorio = true;
                        adondevaElPDF = folderBrowserDialog1.SelectedPath;
                        adondevaElPDF += "\\";
                    }
                }

                // Repeats the checkBox24 handler's rule at click time, so ESPAÑOL wins when both
                // language boxes are ticked.
                if (checkBox24.Checked)
                {
                    lenguaje = 0;
                    checkBox58.Checked = false;
                }
                
                // For a TipoPlanilla other than 1, 2 or 3 this stays twenty null entries. It is
                // not null, so the fallbacks below only replace it when blank forms are chosen.
                String[] proroga = new String[20];
                if (TipoPlanilla == 1)//ECA
                {
                    // c.encripta is raised only around the ECA read and dropped right after, so
                    // the later reads in this click run with it false.
                    c.encripta = true;
                    proroga = c.BinRecordLectorI(Clientid + dt.Intro, Servidor);
                    c.encripta = false;
                }
                if (TipoPlanilla == 2)//Prepa
                {
                        proroga = c.BinRecordLector(Clientid + dt.Intro, Servidor);
                }
                if (TipoPlanilla == 3)//DACO
                {
                    proroga = c.BinRecordLectorI(Clientid + dt.Intro, Servidor);//DACO
                }

                String[] ipien = new String[270];
                for (int Iph = 0; Iph < ipien.Length; Iph++) { ipien[Iph] = "    "; }
                // Blank forms win over real data: with checkBox59 ticked the client's record is
                // replaced even when it was read.
                if (checkBox59.Checked) { proroga = ipien; }
                if (proroga == null) { proroga = ipien; }
                // One corporate generator serves both the annex group and the estimated return
                // below, so data set on it by the first group is still present when Estimada runs.
                Classpdfcorpo epa200 = new Classpdfcorpo();
                epa200.Ano = Ano;
                String[] dspagina200 = new String[100];
                String[] dsAnejo200 = new String[100];
                String[] dsAnejo400 = new String[100];

                // The form has two copies of each prórroga page box, one pair on the FORMULARIOS
                // tab and one on OTROS; either copy asks for the page.
                bool ddspdfreport = false;
                if (checkBox57.Checked || checkBox88.Checked) { ddspdfreport = true; }//PRORROGA PAGINA 2
                if (checkBox54.Checked || checkBox87.Checked) { ddspdfreport = true; }//PRORROGA PAGINA 1

                if (ddspdfreport)
                {
                    // The page flags tell proroga_pdf which pages to include. For example, ticking
                    // only checkBox87 gives page 1 true and page 2 false.
                    bool kpbooll230 = false;
                    bool kpbooll231 = false;
                    if (checkBox54.Checked || checkBox87.Checked) { kpbooll230 = true; }//PRORROGA PAGINA 1
                    if (checkBox57.Checked || checkBox88.Checked) { kpbooll231 = true; }//PRORROGA PAGINA 2

                    Classprorogapdf classproroga = new Classprorogapdf();
                    dsAnejo200 = c.BinRecordLectorI(Clientid + dt.AneProroga, Servidor);
                    if (checkBox59.Checked) { dsAnejo200 = ipien; }
                    if (dsAnejo200 == null) { dsAnejo200 = ipien; }

                    classproroga.Vercionestudiantyl = Vercionestudiantyl;
                    classproroga.datasalidasyactivado = datasalidasyactivado;
                    String dssadasd;
                    if (aDirectorio) { classproroga.Direcion_Generar_pdf = adondevaElPDF; }
                    string kkkkkk = "";
                    // Returns false when the PDF could not be written, which the message below
                    // attributes to the file being open in the viewer.
                    if (classproroga.proroga_pdf(dsAnejo200, proroga, TipoPlanilla,kpbooll230,kpbooll231))
                    {
                        dssadasd = "AcroRd32.exe";
                        // Preview passes the bare file path; print prefixes " /p ". A generated
                        // X.pdf becomes "X.pdf" or " /p X.pdf" as the viewer's argument.
                        if (radioButton1.Checked) { kkkkkk = classproroga.pdf_generado; } else { kkkkkk = " /p " + classproroga.pdf_generado; }
                        automlib.lasador_de_programas r232epa = new automlib.lasador_de_programas(dssadasd, kkkkkk, true, "");
                        r232epa.Launch();
                    }
                    else
                    { MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + classproroga.pdf_generado + " abierto, \n verificar y intentar de nuevo.??"); }
                    checkBox54.Checked = false; checkBox87.Checked = false;

                }
                //ACA PARA ANEJO 48.1
                if (checkBox7.Checked)
                {
                  // Same steps as the prórroga group, but the record key inserts "1" between
                  // Clientid and dt.AneProroga and proroga_pdf1 builds the single-page form.
                  Classprorogapdf classproroga = new Classprorogapdf();
                    dsAnejo200 = c.BinRecordLectorI(Clientid + "1" + dt.AneProroga, Servidor);
                    if (checkBox59.Checked) { dsAnejo200 = ipien; }
                    if (dsAnejo200 == null) { dsAnejo200 = ipien; }

                    classproroga.Vercionestudiantyl = Vercionestudiantyl;
                    classproroga.datasalidasyactivado = datasalidasyactivado;
                    String dssadasd;
                    if (aDirectorio) { classproroga.Direcion_Generar_pdf = adondevaElPDF; }
                    string kkkkkk = "";
                    if (classproroga.proroga_pdf1(dsAnejo200, proroga, TipoPlanilla))
                    {
                        dssadasd = "AcroRd32.exe";
                        if (radioButton1.Checked) { kkkkkk = classproroga.pdf_generado; } else { kkkkkk = " /p " + classproroga.pdf_generado; }
                        automlib.lasador_de_programas r232epa = new automlib.lasador_de_programas(dssadasd, kkkkkk, true, "");
                        r232epa.Launch();
                    }
                    else
                    { MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + classproroga.pdf_generado + " abierto, \n verificar y intentar de nuevo.??"); }
                   checkBox7.Checked = false;

                }


                // Everything in this block runs only when TipoPlanilla is 2; for ECA or DACO these
                // boxes are read but ignored.
                if (TipoPlanilla == 2)//Solo para prepa
                {
                    // Set by any ticked annex below, so FomaCorpPagina1 runs once for all of them
                    // rather than once per annex.
                    bool nnnnn = false;
                    // Annex F pages 1 and 2 read the same record into DataBF; only the CKBOF or
                    // CKBOF2 flag tells the generator which page to draw.
                    if (checkBox85.Checked)
                    { checkBox85.Checked = false; epa200.DataBF = c.BinRecordLector(Clientid + dt.AnejoFCorp, Servidor); nnnnn = true; epa200.CKBOF = true; if (checkBox59.Checked) { epa200.DataBF = ipien; } if (epa200.DataBF == null) { epa200.DataBF = ipien; } }
                    if (checkBox46.Checked)
                    { checkBox46.Checked = false; epa200.DataBF = c.BinRecordLector(Clientid + dt.AnejoFCorp, Servidor); nnnnn = true; epa200.CKBOF2 = true; if (checkBox59.Checked) { epa200.DataBF = ipien; } if (epa200.DataBF == null) { epa200.DataBF = ipien; } }
                    if (checkBox83.Checked)
                    { checkBox83.Checked = false; epa200.DataBS = c.BinRecordLector(Clientid + dt.AnejoSCorp, Servidor); nnnnn = true; epa200.CKBOS = true; if (checkBox59.Checked) { epa200.DataBS = ipien; } if (epa200.DataBS == null) { epa200.DataBS = ipien; } }
                    if (checkBox84.Checked)
                    { checkBox84.Checked = false; epa200.DataBT = c.BinRecordLector(Clientid + dt.AnejoTCorp, Servidor); nnnnn = true; epa200.CKBOT = true; if (checkBox59.Checked) { epa200.DataBT = ipien; } if (epa200.DataBT == null) { epa200.DataBT = ipien; } }
                    if (checkBox146.Checked)
                    { checkBox146.Checked = false; epa200.DataIE = c.BinRecordLector(Clientid + dt.AnejoIE, Servidor); nnnnn = true; epa200.CKBOT2 = true; if (checkBox59.Checked) { epa200.DataIE = ipien; } if (epa200.DataIE == null) { epa200.DataIE = ipien; } }
                    // The conduit annex sets its flag and data like the others, but its box is not
                    // unticked here.
                    if (checkBox8.Checked) { nnnnn = true; epa200.CKBOCONDUCTO = true; epa200.DataCoNDU = c.BinRecordLector(Clientid + dt.DataCoNDU, Servidor); if (checkBox59.Checked) { epa200.DataCoNDU = ipien; } if (epa200.DataCoNDU == null) { epa200.DataCoNDU = ipien; } }
                    //ACA PARA ANEJO R
                    if (checkBox82.Checked)
                    {
                        checkBox82.Checked = false; nnnnn = true; epa200.CKBOR = true;
                        epa200.datasR = c.BinRecordLector(Clientid + dt.AnejoR, Servidor);
                        // The fallback writes dt.DSP into slot 0 of the shared ipien, so later
                        // branches that fall back to ipien see it too. R is rendered by the
                        // FomaCorpPagina1 call below.
                        if (checkBox59.Checked) { epa200.datasR = ipien; epa200.datasR[0] = dt.DSP; }
                        if (epa200.datasR == null) { epa200.datasR = ipien; epa200.datasR[0] = dt.DSP; }
                    }
                    // Skipped when no annex was ticked, so no empty PDF is produced.
                    if (nnnnn)
                    {
                        epa200.Vercionestudiantyl = Vercionestudiantyl;
                        epa200.datasalidasyactivado = datasalidasyactivado;
                        // Defaults to c.DirecionData and is only replaced by the user's folder
                        // when aDirectorio is true.
                        epa200.Direcion_Generar_pdf = c.DirecionData;
                        string lkpm = "";
                        if (aDirectorio) { 
                            epa200.Direcion_Generar_pdf = adondevaElPDF; 
                        }
                        string kkkkkk = "";
                        if (epa200.FomaCorpPagina1(proroga, lenguaje, checkBox9.Checked))
                        {
                            lkpm = "AcroRd32.exe";
                            if (radioButton1.Checked) { kkkkkk = epa200.pdf_generado; } else { kkkkkk = " /p " + epa200.pdf_generado; }
                            automlib.lasador_de_programas r232 = new automlib.lasador_de_programas(lkpm, kkkkkk, true, "");
                            r232.Launch();
                        }
                        else
                        { MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + epa200.pdf_generado + " abierto, \n verificar y intentar de nuevo.??"); }
                    }
                    //ACA PARA ANEJO ESTIMADO 480-E
                    if (checkBox55.Checked || checkBox79.Checked)//PARA ESTIMADA
                    {
                        // checkBox79 is still checked at this point and its state is passed to
                        // Estimada as an argument; it is only cleared after the call.
                        checkBox55.Checked = false; dsAnejo200 = c.BinRecordLector(Clientid + dt.Aemmendada, Servidor);
                        if (checkBox59.Checked) { dsAnejo200 = ipien; }
                        if (dsAnejo200 == null) { dsAnejo200 = ipien; }
                        epa200.datasalidasyactivado = datasalidasyactivado;
                        String fggggs = "";
                        // The estimated return defaults to c.DirecionDataI, not c.DirecionData
                        // like the annex call above.
                        epa200.Direcion_Generar_pdf = c.DirecionDataI;
                        epa200.Vercionestudiantyl = Vercionestudiantyl;
                        if (aDirectorio) { epa200.Direcion_Generar_pdf = adondevaElPDF; }
                        string kkkkkk = "";
                        if (epa200.Estimada(dsAnejo200, proroga, checkBox79.Checked, lenguaje))
                        {
                            fggggs = "AcroRd32.exe";
                            if (radioButton1.Checked) { kkkkkk = epa200.pdf_generado; } else { kkkkkk = " /p " + epa200.pdf_generado; }
                            automlib.lasador_de_programas r233 = new automlib.lasador_de_programas(fggggs, kkkkkk, true, "");
                            r233.Launch();
                        }
                        else
                        { MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + epa200.pdf_generado + " abierto, \n verificar y intentar de nuevo.??"); }
                        checkBox79.Checked = false;
                    }
                }

                //ACA COMIENZA AHORA CON Certificado de Incorporacion
                if (checkBox75.Checked)
                {
                    // Four report branches below each build a fresh Class_DE, so no data leaks
                    // between them; they share only dsAnejo200, dspagina200 and ipien.
                    Class_DE declaracion_estimada = new Class_DE();
                    declaracion_estimada.Clientid = Clientid;
                    declaracion_estimada.datasalidasyactivado = datasalidasyactivado;
                    declaracion_estimada.Vercionestudiantyl = Vercionestudiantyl;
                    declaracion_estimada.Ano = Ano;
                    declaracion_estimada.datas2 = c.BinRecordLector(Clientid + dt.DepartamentoEstado2, Servidor);

                    // Copied before the entity boxes below change the form's value, so this object
                    // keeps the type that was current on entry.
                    declaracion_estimada.TipodeEstadoSituacion = TipodeEstadoSituacion;
                    checkBox75.Checked = false;
                    declaracion_estimada.datas = c.BinRecordLector(Clientid + dt.DepartamentoEstado, Servidor);
                    if (declaracion_estimada.datas == null) { declaracion_estimada.datas = ipien; }
                    if (declaracion_estimada.datas2 == null) { declaracion_estimada.datas2 = ipien; }
                    declaracion_estimada.datasFinance = c.BinRecordLector(Clientid + dt.FormaCorp1, Servidor);
                    // These two overrides run in order, so with both ENTIDAD CONDUCTO and SIN
                    // FINES DE LUCRO ticked the type ends at 4 and datasFinance holds the
                    // infoExentaorga record.
                    if (checkBox143.Checked)
                    { TipodeEstadoSituacion = 2; declaracion_estimada.datasFinance = c.BinRecordLector(Clientid + dt.FormaCond, Servidor); }
                    if (checkBox140.Checked)
                    { TipodeEstadoSituacion = 4; declaracion_estimada.datasFinance = c.BinRecordLector(Clientid + dt.infoExentaorga, Servidor); }
                    if (declaracion_estimada.datasFinance == null) { declaracion_estimada.datasFinance = ipien; }
                    // Runs after the null fallbacks, so blank mode replaces all three arrays
                    // whether or not they were read.
                    if (checkBox59.Checked)
                    { declaracion_estimada.datasFinance = ipien; declaracion_estimada.datas = ipien; declaracion_estimada.datas2 = ipien; }
                    string Montosqsado = "";
                    declaracion_estimada.Direcion_Generar_pdf = c.DirecionData;
                    if (aDirectorio) { 
                        declaracion_estimada.Direcion_Generar_pdf = adondevaElPDF; 
                    }
                    string kkkkkk = "";
                    // The CON FINES DE LUCRO box is passed straight in; its handler also ticks
                    // this report's box.
                    if (declaracion_estimada.Departametoestado1pdf(lenguaje,checkBox114.Checked,proroga))
                    {
                        Montosqsado = "AcroRd32.exe";
                        if (radioButton1.Checked) { kkkkkk = declaracion_estimada.pdf_generado; } else { kkkkkk = " /p " + declaracion_estimada.pdf_generado; }
                        automlib.lasador_de_programas r234 = new automlib.lasador_de_programas(Montosqsado, kkkkkk, true, "");
                        r234.Launch();
                    }
                    else
                    { MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + declaracion_estimada.pdf_generado + " abierto, \n verificar y intentar de nuevo.??"); }
                }
                // Reads the state record and FormaCorp3; unlike the annual report branch, FORMAS
                // EN BLANCO does not blank them here.
                if (checkBox86.Checked)//Certificadadopara acciones de incorporacion.
                {
                    Class_DE declaracion_estimada = new Class_DE();
                    declaracion_estimada.Clientid = Clientid;
                    declaracion_estimada.datasalidasyactivado = datasalidasyactivado;
                    declaracion_estimada.Vercionestudiantyl = Vercionestudiantyl;
                    declaracion_estimada.Ano = Ano;
                    checkBox86.Checked = false;
                    dsAnejo200 = c.BinRecordLector(Clientid + dt.DepartamentoEstado, Servidor);
                    dspagina200 = c.BinRecordLector(Clientid + dt.FormaCorp3, Servidor);
                    declaracion_estimada.TipodeEstadoSituacion = TipodeEstadoSituacion;
                    if (dsAnejo200 == null) { dsAnejo200 = ipien; }
                    if (dspagina200 == null) { dspagina200 = ipien; }
                    string Montosqsado = "";
                    declaracion_estimada.Direcion_Generar_pdf = c.DirecionData;
                    if (aDirectorio) { declaracion_estimada.Direcion_Generar_pdf = adondevaElPDF; }
                    string kkkkkk = "";
                    if (declaracion_estimada.DepartametoestadoAccionesdfPro(dsAnejo200, dspagina200, lenguaje))
                    {
                        Montosqsado = "AcroRd32.exe";
                        if (radioButton1.Checked) { kkkkkk = declaracion_estimada.pdf_generado; } else { kkkkkk = " /p " + declaracion_estimada.pdf_generado; }
                        automlib.lasador_de_programas r234 = new automlib.lasador_de_programas(Montosqsado, kkkkkk, true, "");
                        r234.Launch();
                    }
                    else
                    { MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + declaracion_estimada.pdf_generado + " abierto, \n verificar y intentar de nuevo.??"); }

                }

                if (checkBox78.Checked)//Informe de corporaciones profesionales.
                {
                    Class_DE declaracion_estimada = new Class_DE();
                    declaracion_estimada.Clientid = Clientid;
                    declaracion_estimada.TipodeEstadoSituacion = TipodeEstadoSituacion;
                    declaracion_estimada.datasalidasyactivado = datasalidasyactivado;
                    declaracion_estimada.Vercionestudiantyl = Vercionestudiantyl;
                    checkBox78.Checked = false;
                    declaracion_estimada.Ano = Ano;
                    declaracion_estimada.datas = c.BinRecordLector(Clientid + dt.DepartamentoEstado, Servidor);
                    declaracion_estimada.datasFinance = c.BinRecordLector(Clientid + dt.FormaCorp1, Servidor);
                    // Resets the form-level type to 1 before the entity boxes may raise it to 2 or
                    // 4, so this report overwrites any earlier choice for the rest of the session.
                    TipodeEstadoSituacion = 1;//Corporaciones profesionales
                    if (checkBox143.Checked)
                    {
                        TipodeEstadoSituacion = 2; declaracion_estimada.datasFinance = c.BinRecordLector(Clientid + dt.FormaSoci1, Servidor);
                    }
                    if (checkBox140.Checked)
                    {
                        TipodeEstadoSituacion = 4; declaracion_estimada.datasFinance = c.BinRecordLector(Clientid + dt.infoExentaorga, Servidor);
                    }
                    if (declaracion_estimada.datasFinance == null) { declaracion_estimada.datasFinance = ipien; }
                    if (checkBox59.Checked) { declaracion_estimada.datasFinance = ipien; declaracion_estimada.datas = ipien; declaracion_estimada.datas2 = ipien; }

                    string Montosqsado = "";
                    declaracion_estimada.Direcion_Generar_pdf = c.DirecionData;
                    if (aDirectorio) { declaracion_estimada.Direcion_Generar_pdf = adondevaElPDF; }
                    string kkkkkk = "";
                    if (declaracion_estimada.Departametoestado1pdfProf(lenguaje,proroga))
                    {
                        Montosqsado = "AcroRd32.exe";
                        if (radioButton1.Checked) { kkkkkk = declaracion_estimada.pdf_generado; } else { kkkkkk = " /p " + declaracion_estimada.pdf_generado; }
                        automlib.lasador_de_programas r234 = new automlib.lasador_de_programas(Montosqsado, kkkkkk, true, "");
                        r234.Launch();
                    }
                    else
                    { MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + declaracion_estimada.pdf_generado + " abierto, \n verificar y intentar de nuevo.??"); }

                }

                // The bank report gets the blank ipien as its finance data in every case; only
                // dsAnejo200 and proroga carry client values into the call.
                if (checkBox90.Checked)//Informe anual de Bancos
                {
                    Class_DE declaracion_estimada = new Class_DE();
                    declaracion_estimada.Clientid = Clientid;
                    declaracion_estimada.TipodeEstadoSituacion = TipodeEstadoSituacion;
                    declaracion_estimada.Vercionestudiantyl = Vercionestudiantyl;
                    declaracion_estimada.datasalidasyactivado = datasalidasyactivado;
                    declaracion_estimada.Ano = Ano;
                    checkBox90.Checked = false;
                    dsAnejo200 = c.BinRecordLector(Clientid + dt.DepartamentoEstado, Servidor);
                    dspagina200 = c.BinRecordLector(Clientid + dt.FormaCorp1, Servidor);
                    if (checkBox59.Checked)
                    { dsAnejo200 = ipien; dspagina200 = ipien; }
                    declaracion_estimada.datasFinance = ipien;
                    if (dsAnejo200 == null) { dsAnejo200 = ipien; }
                    if (dspagina200 == null) { dspagina200 = ipien; }
                    string Montosqsado = "";
                    declaracion_estimada.Direcion_Generar_pdf = c.DirecionData;
                    if (aDirectorio) { declaracion_estimada.Direcion_Generar_pdf = adondevaElPDF; }
                    string kkkkkk = "";
                    if (declaracion_estimada.Departametoestadobancos(dsAnejo200, proroga,lenguaje))
                    {
                        Montosqsado = "AcroRd32.exe";
                        if (radioButton1.Checked) { kkkkkk = declaracion_estimada.pdf_generado; } else { kkkkkk = " /p " + declaracion_estimada.pdf_generado; }
                        automlib.lasador_de_programas r234 = new automlib.lasador_de_programas(Montosqsado, kkkkkk, true, "");
                        r234.Launch();
                    }
                    else
                    { MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + declaracion_estimada.pdf_generado + " abierto, \n verificar y intentar de nuevo.??"); }

                }
                // Needs only the state record; a null read becomes the blank array so the
                // certificate can still be produced empty.
                if (checkBox91.Checked)//SOLICTUD CERTIFICADO DE GOODSTANDING O CUMPLIMIENTO
                {
                    Class_DE declaracion_estimada = new Class_DE();
                    declaracion_estimada.Clientid = Clientid;
                    declaracion_estimada.TipodeEstadoSituacion = TipodeEstadoSituacion;
                    declaracion_estimada.Vercionestudiantyl = Vercionestudiantyl;
                    declaracion_estimada.Ano = Ano;
                    declaracion_estimada.datasalidasyactivado = datasalidasyactivado;
                    dsAnejo200 = c.BinRecordLector(Clientid + dt.DepartamentoEstado, Servidor);
                    if (dsAnejo200 == null) { dsAnejo200 = ipien; }
                    checkBox91.Checked = false;
                    string Montosqsado = "";
                    declaracion_estimada.Direcion_Generar_pdf = c.DirecionData;
                    if (aDirectorio) { declaracion_estimada.Direcion_Generar_pdf = adondevaElPDF; }
                    string kkkkkk = "";
                    if (declaracion_estimada.DepartametoestadoCertificadocumply(dsAnejo200))
                    {
                        Montosqsado = "AcroRd32.exe";
                        if (radioButton1.Checked) { kkkkkk = declaracion_estimada.pdf_generado; } else { kkkkkk = " /p " + declaracion_estimada.pdf_generado; }
                        automlib.lasador_de_programas r234 = new automlib.lasador_de_programas(Montosqsado, kkkkkk, true, "");
                        r234.Launch();
                    }
                    else
                    { MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + declaracion_estimada.pdf_generado + " abierto, \n verificar y intentar de nuevo.??"); }
                }
                // Collects every ticked CRIM box into one flag array so FomaCorpUltima builds all
                // chosen pages into a single PDF.
                bool erffasdf = false;
                // Slots 1 to 27 are used and slot 0 is not. Some pairs share a slot:
                // checkBox100/101 use 11, checkBox106/107 use 12, checkBox108/109 use 9 and
                // checkBox10/11 use 25. Ticking checkBox92 and checkBox100 sets slots 1 and 11.
                bool[] VVVVvv = new bool[40];
                if (checkBox92.Checked) { VVVVvv[1] = true; erffasdf = true; }
                if (checkBox93.Checked) { erffasdf = true; VVVVvv[2] = true; }
                if (checkBox94.Checked) { VVVVvv[3] = true; erffasdf = true; }
                if (checkBox95.Checked) { VVVVvv[4] = true; erffasdf = true; }
                if (checkBox96.Checked) { erffasdf = true; VVVVvv[5] = true; }
                if (checkBox97.Checked) { erffasdf = true; VVVVvv[6] = true; }
                if (checkBox98.Checked) { VVVVvv[7] = true; erffasdf = true; }
                if (checkBox99.Checked) { erffasdf = true; VVVVvv[8] = true; }
                if (checkBox100.Checked) { erffasdf = true; VVVVvv[11] = true; }
                if (checkBox101.Checked) { VVVVvv[11] = true; erffasdf = true; }
                if (checkBox102.Checked) { VVVVvv[13] = true; erffasdf = true; }
                if (checkBox103.Checked) { VVVVvv[14] = true; erffasdf = true; }
                if (checkBox104.Checked) { VVVVvv[15] = true; erffasdf = true; }
                if (checkBox105.Checked) { VVVVvv[16] = true; erffasdf = true; }
                if (checkBox184.Checked) { VVVVvv[17] = true; erffasdf = true; }
                if (checkBox185.Checked) { VVVVvv[18] = true; erffasdf = true; }
                if (checkBox186.Checked) { VVVVvv[19] = true; erffasdf = true; }
                if (checkBox187.Checked) { VVVVvv[20] = true; erffasdf = true; }
                if (checkBox106.Checked) { VVVVvv[12] = true; erffasdf = true; }
                if (checkBox107.Checked) { VVVVvv[12] = true; erffasdf = true; }
                if (checkBox108.Checked || checkBox109.Checked) { erffasdf = true; VVVVvv[9] = true; }
                if (checkBox172.Checked) { erffasdf = true; VVVVvv[10] = true; }
                if (checkBox1.Checked) { erffasdf = true; VVVVvv[21] = true; }
                if (checkBox6.Checked) { erffasdf = true; VVVVvv[22] = true; }
                if (checkBox12.Checked) { erffasdf = true; VVVVvv[23] = true; }
                if (checkBox13.Checked) { erffasdf = true; VVVVvv[24] = true; }
                if (checkBox10.Checked) { VVVVvv[25] = true; erffasdf = true; }
                if (checkBox11.Checked) { VVVVvv[25] = true; erffasdf = true; }
                if (checkBox18.Checked) { VVVVvv[26] = true; erffasdf = true; }
                if (checkBox2.Checked) { erffasdf = true; VVVVvv[27] = true; }
                // Entered when at least one CRIM box is ticked; erffasdf is set together with each
                // slot above.
                if (erffasdf)
                {
                    ClassCrimnuevopdf1 crimnuevo = new ClassCrimnuevopdf1();
                    dsAnejo200 = c.BinRecordLector(Clientid + dt.FormaCrim, Servidor);
                    crimnuevo.DataTopr = dsAnejo200;
                    crimnuevo.Idck = VVVVvv;
                    crimnuevo.Ano = Ano;
                    // Blank mode is passed as a flag here instead of swapping arrays, so the
                    // generator still receives the real record in DataTopr.
                    if (checkBox59.Checked) { crimnuevo.BAsiootrue = true; }
                    crimnuevo.Servidor = Servidor;
                    crimnuevo.datasalidasyactivado = datasalidasyactivado;
                    crimnuevo.Vercionestudiantyl = Vercionestudiantyl;
                    crimnuevo.TipoPlanilla = TipoPlanilla;
                    string dfgsfg = "";
                    crimnuevo.Direcion_Generar_pdf = c.DirecionData;
                    if (aDirectorio) { crimnuevo.Direcion_Generar_pdf = adondevaElPDF; }
                    string kkkkkk = "";
                    if (crimnuevo.FomaCrimUltima(proroga, lenguaje, Clientid))
                    {
                        dfgsfg = "AcroRd32.exe";
                        if (radioButton1.Checked) { kkkkkk = crimnuevo.pdf_generado; } else { kkkkkk = " /p " + crimnuevo.pdf_generado; }
                        automlib.lasador_de_programas r234 = new automlib.lasador_de_programas(dfgsfg, kkkkkk, true, "");
                        r234.Launch();
                        // The CRIM boxes are unticked only after a successful build, so a failed
                        // attempt keeps the selection for a retry. Boxes not listed here keep
                        // their ticks either way.
                        checkBox92.Checked = false;
                        checkBox93.Checked = false; checkBox94.Checked = false; checkBox95.Checked = false; checkBox96.Checked = false; checkBox97.Checked = false;
                        checkBox98.Checked = false; checkBox99.Checked = false; checkBox100.Checked = false; checkBox101.Checked = false; checkBox102.Checked = false;
                        checkBox103.Checked = false; checkBox104.Checked = false; checkBox105.Checked = false; checkBox106.Checked = false; checkBox107.Checked = false;
                        checkBox108.Checked = false; checkBox109.Checked = false;
                        checkBox172.Checked = false; checkBox185.Checked = false; checkBox186.Checked = false; checkBox187.Checked = false;
                    }
                    else
                    { MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + crimnuevo.pdf_generado + " abierto, \n verificar y intentar de nuevo.??"); }

                }
                
                //PATENTE
                if (checkBox134.Checked)
                {
                    // The patent extension uses the same Classpatentepdf type as the patent group
                    // further down, but calls Patente1Proroga on its own instance.
                    Classpatentepdf declaracion_estimada = new Classpatentepdf();
                    checkBox134.Checked = false;
                    declaracion_estimada.TipoPlanilla = TipoPlanilla;
                    string[] dSpagina200 = c.BinRecordLector(Clientid + dt.PRorogaPatente, Servidor);
                    // The fallback writes this literal marker into slot 0 of the shared ipien, so
                    // later groups that fall back to ipien see it too.
                    if (checkBox59.Checked) { dSpagina200 = ipien; dSpagina200[0] = "#####RTF"; }
                    if (dSpagina200 == null) { dSpagina200 = ipien; dSpagina200[0] = "#####RTF"; }
                    declaracion_estimada.datasalidasyactivado = datasalidasyactivado;
                    declaracion_estimada.Vercionestudiantyl = Vercionestudiantyl;
                    string Montosqsado = "";
                    declaracion_estimada.Direcion_Generar_pdf = c.DirecionData;
                    declaracion_estimada.Ano = Ano;
                    if (aDirectorio) { declaracion_estimada.Direcion_Generar_pdf = adondevaElPDF; }
                    string kkkkkk = "";
                    if (declaracion_estimada.Patente1Proroga(dSpagina200, proroga, lenguaje))
                    {
                        Montosqsado = "AcroRd32.exe";
                        if (radioButton1.Checked) { kkkkkk = declaracion_estimada.pdf_generado; } else { kkkkkk = " /p " + declaracion_estimada.pdf_generado; }
                        automlib.lasador_de_programas r234 = new automlib.lasador_de_programas(Montosqsado, kkkkkk, true, "");
                        r234.Launch();
                    }
                    else
                    { MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + declaracion_estimada.pdf_generado + " abierto, \n verificar y intentar de nuevo.??"); }
                }

                // The exempt-business annex can hold several entries in one record. The loop below
                // builds one PDF, and launches one viewer, for each slot whose value equals
                // dt.DSP.
                if (checkBox49.Checked)//anejo de negocios exentos
                {
                    Classanejo3patente declaracion_estimada = new Classanejo3patente();
                    checkBox49.Checked = false;
                    declaracion_estimada.Clientid = Clientid;
                    declaracion_estimada.Servidor = Servidor;
                    String[] Algo200N = c.BinRecordLector(Clientid + dt.FormaPatenteAnejo3, Servidor);
                    // The fallback puts dt.DSP in slot 0 so the loop below finds at least one
                    // match and produces one blank annex.
                    if (Algo200N == null) { Algo200N = ipien; Algo200N[0] = dt.DSP; }
                    if (checkBox59.Checked) { Algo200N = ipien; Algo200N[0] = dt.DSP; }
                    declaracion_estimada.TipoPlanilla = TipoPlanilla;
                    declaracion_estimada.Vercionestudiantyl = Vercionestudiantyl;
                    declaracion_estimada.datasalidasyactivado = datasalidasyactivado;
                    string Montosqsado = "";
                    declaracion_estimada.Direcion_Generar_pdf = c.DirecionData;
                    if (aDirectorio) { declaracion_estimada.Direcion_Generar_pdf = adondevaElPDF; }
                    // For example, if slots 0 and 40 both equal dt.DSP, imprimir runs twice with
                    // indexes 0 and 40, and two viewers open.
                    for (int iopApar = 0; iopApar < Algo200N.Length; iopApar++)
                    {
                        if (Algo200N[iopApar] != null && dt.DSP == Algo200N[iopApar])
                        {
                            string kkkkkk = "";
                            if (declaracion_estimada.imprimir(Algo200N, proroga, iopApar, Ano))
                            {
                                Montosqsado = "AcroRd32.exe";
                                if (radioButton1.Checked) { kkkkkk = declaracion_estimada.pdf_generado; } else { kkkkkk = " /p " + declaracion_estimada.pdf_generado; }
                                automlib.lasador_de_programas r234 = new automlib.lasador_de_programas(Montosqsado, kkkkkk, true, "");
                                r234.Launch();
                            }
                            else
                            { MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + declaracion_estimada.pdf_generado + " abierto, \n verificar y intentar de nuevo.??"); }
                        }
                    }
                }

                /*ACA PRINCIPIA LA PARTE DE LA PATENTE*/

                bool copi = false;

                if (checkBox139.Checked) { copi = true; }
                if (checkBox138.Checked) { copi = true; }
                if (checkBox77.Checked) { copi = true; }

                // The three patent page boxes share one Patente1 call, so ticking any of them
                // builds the whole patent document once.
                if (copi)
                {
                    //Aqui se genera en PDF cuando se selecciona la patente con el Volumen de Negocio.
                    Classpatentepdf p1 = new Classpatentepdf();
                    p1.TipoPlanilla = TipoPlanilla;
                    // Stays ten null entries when TipoPlanilla is neither 1 nor 2. The length
                    // check below then replaces it, since 10 is less than 15.
                    String[] dSpagina200 = new String[10];
                    if (TipoPlanilla == 1)
                    {
                        dSpagina200 = c.BinRecordLectorI(Clientid + dt.FormaPatente, Servidor);
                    }
                    if (TipoPlanilla == 2)
                    {
                        dSpagina200 = c.BinRecordLector(Clientid + dt.FormaPatente, Servidor);
                    }
                    if (checkBox59.Checked) { dSpagina200 = ipien; dSpagina200[0] = dt.DSP; }
                    // Records shorter than 15 entries are treated like missing ones; a 12-entry
                    // read is replaced by ipien with dt.DSP in slot 0.
                    if (dSpagina200 == null || dSpagina200.Length<15) { dSpagina200 = ipien; dSpagina200[0] = dt.DSP; }
                    p1.Ano = Ano;
                    p1.Vercionestudiantyl = Vercionestudiantyl;
                    p1.datasalidasyactivado = datasalidasyactivado;
                    string Montosqsado = "";
                    // The patent defaults to c.DirecionDataI, like the estimated return.
                    p1.Direcion_Generar_pdf = c.DirecionDataI;
               
                    if (aDirectorio) { p1.Direcion_Generar_pdf = adondevaElPDF; }
                    string kkkkkk = "";
                    if (p1.Patente1(dSpagina200, proroga, lenguaje))
                    {
                        Montosqsado = "AcroRd32.exe";
                        if (radioButton1.Checked) { kkkkkk = p1.pdf_generado; } else { kkkkkk = " /p " + p1.pdf_generado; }
                        automlib.lasador_de_programas r234 = new automlib.lasador_de_programas(Montosqsado, kkkkkk, true, "");
                        r234.Launch();
                    }
                    else
                    { MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + p1.pdf_generado + " abierto, \n verificar y intentar de nuevo.??"); }
                    checkBox139.Checked = false; checkBox138.Checked = false; checkBox77.Checked = false;
                }

                // Only reached when no exception escapes the groups above; the catch blocks below
                // do not call parar.
                esperenuevoinforme.parar();
            }
            catch (ObjectDisposedException)
            {
                // The first catch covers ObjectDisposedException with a fixed text; any other
                // exception has its message passed to c.trampa.
                c.trampa(1, "fallayamadaaprinter");
            }
            catch (Exception exi03)
            {
                c.trampa(1, exi03.Message + "fallorutina al empesar setup");
            }
        }

        /// <summary>
        /// Builds the same header record as button8_Click, then hands drawing to Class_lista on the
        /// page's Graphics. The two branches differ only in Planillaindividuo being set to true.
        /// </summary>
        private void printDocument1_PrintPage(object sender, System.Drawing.Printing.PrintPageEventArgs e)
        {
            try
            {
                String[] proroga = new String[50];
                if (TipoPlanilla == 1)//ECA
                {
                    // c.encripta is raised only for ECA and lowered after both reads, so the rest
                    // of the method runs with it false.
                    c.encripta = true;
                    proroga = c.BinRecordLectorI(Clientid + dt.Intro, Servidor);
                }
                if (TipoPlanilla == 2)//Prepa
                {
                    proroga = c.BinRecordLector(Clientid + dt.Intro, Servidor);
                }
                c.encripta = false;
                // This blank array has 200 entries of five spaces, a different width from the one
                // in button8_Click.
                String[] ipien = new String[200];
                for (int Iph = 0; Iph < ipien.Length; Iph++) { ipien[Iph] = "     "; }
                if (checkBox59.Checked) { proroga = ipien; }
                if (proroga == null) { proroga = ipien; }
                if (planillaaimprimirse == "listasadicionales")
                {
                    automlib.Class_lista claseardescributimp = new automlib.Class_lista();
                    claseardescributimp.TipoPlanilla = this.TipoPlanilla;
                    claseardescributimp.clienteauasarse = this.Clientid;
                    claseardescributimp.Planillaindividuo = true;
                    claseardescributimp.datasalidasyactivado = this.datasalidasyactivado;
                    claseardescributimp.imprimir(e.Graphics, nombrearchivoaguardar, c.tranformacadeainte(temporal), proroga);
                }
                if (planillaaimprimirse == "listasadicionalesc")
                {
                    automlib.Class_lista claseardescributimp = new automlib.Class_lista();
                    claseardescributimp.TipoPlanilla = this.TipoPlanilla;
                    claseardescributimp.clienteauasarse = this.Clientid;
                    claseardescributimp.datasalidasyactivado = this.datasalidasyactivado;
                    claseardescributimp.imprimir(e.Graphics, nombrearchivoaguardar, c.tranformacadeainte(temporal), proroga);
                }

            }
            catch (ObjectDisposedException)
            {
                c.trampa(1, "No imprimirán sin  data");
            }
            catch (Exception)
            {
                c.trampa(1, "fallorutina al empesar setup");
            }
        }

        /// <summary>
        /// Sets the entity type from the designer's box states, then rebuilds the tab strip.
        /// </summary>
        private void Impresion_Load(object sender, System.EventArgs e)
        {
            try
            {
                setingTipodeEstadoSituacion();
                checkBox139.Visible = true;//al comenzar la impresion.
                // The pages are re-added without tabPage3, so FORMULARIOS is not shown and OTROS
                // becomes the first page.
                tabControl1.TabPages.Clear();
                tabControl1.TabPages.Add(this.tabPage7);
                tabControl1.TabPages.Add(this.tabPage4);
                tabControl1.TabPages.Add(this.tabPage8);
                tabControl1.TabPages.Add(this.tabPage10);
                // tabPage3 is no longer in the collection, so SelectedIndex = 0 below is what
                // actually selects a page: the OTROS tab.
                tabControl1.SelectedTab = this.tabPage3;


                // Hides the INGLES box, so lenguaje stays 0 unless code elsewhere ticks it.
                checkBox58.Visible = false;
                tabControl1.SelectedIndex = 0;


            }
            catch (Exception exic)
            {
                c.trampa(1, exic.Message + "fallorutina al empesar setup");
            }

        }

         /// <summary>
         /// Builds the power of attorney. Unlike the groups in button8_Click, it launches the
         /// viewer even when generation returns false, then shows a short notice.
         /// </summary>
         private void button1_Click(object sender, System.EventArgs e)
        {
            // Same folder choice as in button8_Click; the choice persists for later clicks of
            // either button.
            if (checkBox113.Checked)
            {
                folderBrowserDialog1.Description = "Favor de escoger le Folder para exportar los PDF's";
                folderBrowserDialog1.ShowDialog(this);
                if (folderBrowserDialog1.SelectedPath != "")
                {
                    aDirectorio = true;
                    adondevaElPDF = folderBrowserDialog1.SelectedPath;
                    adondevaElPDF += "\\";
                }
            }

              String[] proroga = new String[100];
            if (TipoPlanilla == 1)//ECA
            {
                c.encripta = true;
                proroga = c.BinRecordLectorI(Clientid + dt.Intro, Servidor);
            }
            if (TipoPlanilla == 2)//Prepa
            {
                proroga = c.BinRecordLector(Clientid + dt.Intro, Servidor);
            }
            if (TipoPlanilla == 3)//DACO
            {
                proroga = c.BinRecordLectorI(Clientid + dt.Intro, Servidor);
            }

            // Lowered before the dt.PawerA read, so that record is read with c.encripta false for
            // every TipoPlanilla.
            c.encripta = false;
            String[] dSpagina200 = c.BinRecordLectorI(Clientid + dt.PawerA, Servidor);


            String[] ipien = new String[200];
            for (int Iph = 0; Iph < ipien.Length; Iph++) { ipien[Iph] = "    "; }
            if (checkBox59.Checked) { proroga = ipien;dSpagina200=ipien; }
            if (proroga == null) { proroga = ipien; }
            if (dSpagina200 == null) { dSpagina200 = ipien; }

            Classprorogapdf epzzp200 = new Classprorogapdf();
            // Overwritten by the if/else below, which picks the user's folder or c.DirecionDataI.
            epzzp200.Direcion_Generar_pdf = adondevaElPDF;
            epzzp200.Servidor = this.Servidor;
            if (aDirectorio)
            {
                epzzp200.Direcion_Generar_pdf = adondevaElPDF;
            }
            else
            {
                epzzp200.Direcion_Generar_pdf = c.DirecionDataI;
            }
            epzzp200.TipoPlanilla = tipoplanilla;
            epzzp200.datasalidasyactivado = datasalidasyactivado;
            bool finnn = false;
            // The INGLES box selects the federal variant, pawerAternyFederal; otherwise
            // pawerAterny builds the default form.
            if (checkBox58.Checked)
            {
              finnn =  epzzp200.pawerAternyFederal(proroga, dSpagina200);
            }
            else
            {
                finnn = epzzp200.pawerAterny(proroga, dSpagina200);
            }
            string kkkknnnkkk = "";
            {
                
                string dffdd = "AcroRd32.exe";
                // Same preview/print rule as button8_Click: a bare path for preview, " /p " plus
                // the path for printing.
                if (radioButton1.Checked) { kkkknnnkkk = epzzp200.pdf_generado; } else { kkkknnnkkk = " /p " + epzzp200.pdf_generado; }
                automlib.lasador_de_programas dsfdf32 = new automlib.lasador_de_programas(dffdd, kkkknnnkkk, true, "");
                dsfdf32.Launch();
                
                if (finnn == false) 
                {
                   MessageBox.Show("pdf abierto");
                }
            }
        }

        private void checkBox4_CheckedChanged(object sender, EventArgs e)
        {

        }

        private void checkBox21_CheckedChanged(object sender, EventArgs e)
        {

        }

        private void label1_Click(object sender, EventArgs e)
        {

        }

        private void tabControl1_SelectedIndexChanged(object sender, EventArgs e)
        {

        }

        private void tabPage1_Click(object sender, EventArgs e)
        {

        }

        /// <summary>
        /// Only ticking matters: unticking ESPAÑOL leaves lenguaje unchanged and does not tick
        /// INGLES. Ticking it drops INGLES, whose own handler then does nothing because it is now
        /// unchecked.
        /// </summary>
        private void checkBox24_CheckedChanged(object sender, EventArgs e)
        {
            if (checkBox24.Checked)
            {
                lenguaje = 0;
                checkBox58.Checked = false;
            }
        }

        /// <summary>
        /// Mirror of the ESPAÑOL handler. Ticking INGLES sets lenguaje to 1, and the language stays
        /// 1 until ESPAÑOL is ticked again.
        /// </summary>
        private void checkBox58_CheckedChanged(object sender, EventArgs e)
        {
            if (checkBox58.Checked)
            {
                lenguaje = 1;
                checkBox24.Checked = false;
            }
        }

        private void radioButton4_CheckedChanged(object sender, EventArgs e)
        {

        }
       
        /// <summary>
        /// Ticks the boxes whose record key makes c.chekeaexitefile or c.chekeaexitefileI return
        /// true. It only ever sets Checked to true and never clears a box the user ticked.
        /// </summary>
        private void PReselectFormas() {
            try
            {
                // The same AnejoFCorp key ticks both F page boxes, and the same AneProroga key
                // ticks all four prórroga page boxes across the two tabs.
                if (c.chekeaexitefile(Clientid + dt.AnejoFCorp, Servidor)) { checkBox46.Checked = true; }
                if (c.chekeaexitefileI(Clientid + dt.AneProroga, Servidor)) { checkBox54.Checked = true; }
                if (c.chekeaexitefileI(Clientid + dt.Aemmendada, Servidor)) { checkBox55.Checked = true; }
                if (c.chekeaexitefileI(Clientid + dt.AneProroga, Servidor)) { checkBox57.Checked = true; }


                if (c.chekeaexitefile(Clientid + dt.AnejoR, Servidor)) { checkBox82.Checked = true; }
                if (c.chekeaexitefile(Clientid + dt.AnejoSCorp, Servidor)) { checkBox83.Checked = true; }
                if (c.chekeaexitefile(Clientid + dt.AnejoTCorp, Servidor)) { checkBox84.Checked = true; }
                if (c.chekeaexitefile(Clientid + dt.AnejoFCorp, Servidor)) { checkBox85.Checked = true; }

                if (c.chekeaexitefile(Clientid + dt.Aemmendada, Servidor)) { checkBox79.Checked = true; }
                if (c.chekeaexitefile(Clientid + dt.AneProroga, Servidor)) { checkBox87.Checked = true; }
                if (c.chekeaexitefile(Clientid + dt.AneProroga, Servidor)) { checkBox88.Checked = true; }



                // The patent keys are checked through both chekeaexitefile and chekeaexitefileI,
                // so a record found by either call ticks all three patent page boxes.
                if (c.chekeaexitefile(Clientid + dt.FormaPatente, Servidor)) { checkBox139.Checked = true; }
                if (c.chekeaexitefile(Clientid + dt.FormaPatente, Servidor)) { checkBox138.Checked = true; }
                if (c.chekeaexitefile(Clientid + dt.FormaPatente, Servidor)) { checkBox77.Checked = true; }

                if (c.chekeaexitefileI(Clientid + dt.FormaPatente, Servidor)) { checkBox139.Checked = true; }
                if (c.chekeaexitefileI(Clientid + dt.FormaPatente, Servidor)) { checkBox138.Checked = true; }
                if (c.chekeaexitefileI(Clientid + dt.FormaPatente, Servidor)) { checkBox77.Checked = true; }
            }
            catch (Exception wer) 
            {
                // One failing check ends the pass, so any boxes after it are left as they were.
                c.trampa(1, wer.Message);
            
            }

        
        }

        private void checkBox30_CheckStateChanged(object sender, EventArgs e)
        {
            // checkBox30 wires both CheckStateChanged and CheckedChanged to a PReselectFormas
            // call, so one tick runs it twice; the second pass finds every box already set.
            if (checkBox30.Checked) { PReselectFormas(); }
        }
        /// <summary>
        /// Later checks win: with CORPORACION and SIN FINES DE LUCRO both ticked the result is 4,
        /// not 1. Value 3 is never produced here, and checkBox142 has no mapping, so with only it
        /// ticked the type is 0.
        /// </summary>
        private void setingTipodeEstadoSituacion()
        {
            try
            {
                TipodeEstadoSituacion = 0; 
                if (checkBox144.Checked) { TipodeEstadoSituacion = 1; }//corporacion
                if (checkBox143.Checked) { TipodeEstadoSituacion = 2; }//entidad conducto
                if (checkBox140.Checked) { TipodeEstadoSituacion = 4; }//1 Corporacion 2--Entidadconducto--3 Emp. Indiv = 4 Sin Fines de Lucro 5 Corp Indivi
                if (checkBox141.Checked) { TipodeEstadoSituacion = 5; }
            }
            catch { }

        }

        /// <summary>
        /// The handler runs on both check and uncheck, recalculating the type; only on check does
        /// it clear the other entity boxes.
        /// </summary>
        private void checkBox144_CheckedChanged(object sender, EventArgs e)
        {
            setingTipodeEstadoSituacion();
            if (checkBox144.Checked) { checkBox143.Checked = false; checkBox142.Checked =false; checkBox141.Checked =false; checkBox140.Checked =false; }
        }

        private void checkBox143_CheckedChanged(object sender, EventArgs e)
        {
            // Unticking the other boxes fires their handlers; each recalculates the type but
            // clears nothing, because its own box is now unchecked.
            setingTipodeEstadoSituacion();
            // Keeps the entity boxes mutually exclusive, so after this handler only ENTIDAD
            // CONDUCTO can drive the type.
            if (checkBox143.Checked) { checkBox142.Checked = false; checkBox141.Checked = false; checkBox140.Checked = false; checkBox144.Checked = false; }
        }

        private void checkBox142_CheckedChanged(object sender, EventArgs e)
        {
            setingTipodeEstadoSituacion();
            // checkBox142 takes part in the exclusivity but has no type of its own, so ticking it
            // leaves the type at 0.
            if (checkBox142.Checked) { checkBox143.Checked = false; checkBox141.Checked = false; checkBox140.Checked = false; checkBox144.Checked = false; }
        }

        private void checkBox140_CheckedChanged(object sender, EventArgs e)
        {
            setingTipodeEstadoSituacion();
           // After this handler, SIN FINES DE LUCRO alone sets the type, which becomes 4.
           if (checkBox140.Checked) { checkBox143.Checked = false; checkBox142.Checked = false; checkBox141.Checked = false; checkBox144.Checked = false; }
        }

        private void checkBox141_CheckedChanged(object sender, EventArgs e)
        {
            setingTipodeEstadoSituacion();
            // Ticking SOC. ESPE. sets the type to 5 once the other boxes are cleared.
            if (checkBox141.Checked) { checkBox143.Checked = false; checkBox142.Checked = false; checkBox140.Checked = false; checkBox144.Checked = false; }
        }

        private void checkBox30_CheckedChanged(object sender, EventArgs e)
        {
            if (checkBox30.Checked) { PReselectFormas(); }
        }

        private void Impresion_KeyDown(object sender, KeyEventArgs e)
        {
            try
            { 
                // KeyPreview is on, so Escape closes the form even when a checkbox or tab has
                // focus.
                if (e.KeyCode == Keys.Escape) { this.Close(); }
            }
            catch (Exception eer) 
            {
                this.c.trampa(1, eer.Message);
            }
        }

        private void tabPage10_Click(object sender, EventArgs e)
        {

        }

        private void checkBox188_CheckedChanged(object sender, EventArgs e)
        {

        }

        private void checkBox114_CheckedChanged(object sender, EventArgs e)
        {
            // Ticking or unticking CON FINES DE LUCRO always ticks the annual report box, because
            // that report is where the box's value is passed.
            checkBox75.Checked = true;
        }

        private void tabPage2_Click(object sender, EventArgs e)
        {

        }

        private void tabPage3_Click(object sender, EventArgs e)
        {

        }

        private void tabPage5_Click(object sender, EventArgs e)
        {

        }

        private void checkBox182_CheckedChanged(object sender, EventArgs e)
        {

        }

        private void checkBox137_CheckedChanged(object sender, EventArgs e)
        {

        }

        private void checkBox146_CheckedChanged(object sender, EventArgs e)
        {

        }

        private void folderBrowserDialog1_HelpRequest(object sender, EventArgs e)
        {

        }

        private void linkLabel5_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            try
            {
                // The address is opened through the shell's default handler; a failure goes to
                // c.trampa with its message, not to the user.
                System.Diagnostics.Process.Start("http://www.crimpr.net");
            }
            catch (Exception uhed) {
                
                c.trampa(1,uhed.Message+ "Error al empesar manual");
            
            }

        }

        private void tabPage7_Click(object sender, EventArgs e)
        {

        }

        private void linkLabel11_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            // Opens the address through the shell's default handler. No exception is caught here.
            System.Diagnostics.Process.Start("https://get.adobe.com/reader/");
        }

        private void linkLabel12_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            // Opens this download location the same way as linkLabel11.
            System.Diagnostics.Process.Start("ftp://ftp.adobe.com/pub/adobe/reader/win/9.x/9.5.0/en_US/");

        }

    }
}
