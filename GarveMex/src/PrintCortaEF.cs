/*
 * Prints the short-form return and its schedules. When the form loads, and when asked, it reads
 * the client's saved schedule records and pre-checks the pages whose data call for them. The print
 * button then turns every checked box into PDF output. The client id, server, filing status and
 * edition flags must be set through the public properties before the form loads, because
 * PrintCortaEF_Load and PReselectFormas read them at once. button8_Click reads the main return
 * record once, fills a single shared Classformacortapdf1 with each chosen schedule's record and
 * asks it for PDFs. Filing receipts go through ClassPdfConfirmacEfile instead, and each finished
 * PDF is handed to Acrobat Reader for preview or printing.
 */
namespace GarveMex
{
    using automlib;
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Windows.Forms;

    /// <summary>
    /// A fixed-size form whose checkbox states are the only record of what to print. Each selection
    /// is cleared as button8_Click processes it, so a second click prints only what the user checks
    /// again.
    /// </summary>
    public class PrintCortaEF : Form
    {
        private Cautom c = new Cautom();
        /// <summary>
        /// The shown code never assigns this, so it stays null and Dispose skips it unless
        /// something else fills it.
        /// </summary>
        private IContainer components;
        private Clasedata dt = new Clasedata();
        public CheckBox checkBox10;
        public CheckBox checkBox11;
        public CheckBox checkBox12;
        public CheckBox checkBox13;
        public CheckBox checkBox14;
        public CheckBox checkBox15;
        public CheckBox checkBox16;
        public CheckBox checkBox17;
        /// <summary>
        /// The short-form e-filing receipt. It is printed only when EfileConfirmado is 1 and sits
        /// outside the page-generation batch.
        /// </summary>
        public CheckBox checkBox182;
        private CheckBox checkBox18;
        private CheckBox checkBox3;
        private CheckBox checkBox4;
        /// <summary>
        /// AUTO SELECT. Checking it reruns PReselectFormas, and PrintCortaEF_Load runs the same
        /// preselection whenever this box is visible.
        /// </summary>
        public CheckBox checkBox5;
        public CheckBox checkBox6;
        public CheckBox checkBox7;
        public CheckBox checkBox8;
        public CheckBox checkBox9;
        private CheckBox checkBox1;
        private CheckBox checkBox2;
        private string planillaaimprimirse = "";
        private string nombre = "";
        public string nombrearchivoaguardar = "";
        private Label label1;
        private RadioButton radioButton1;
        private RadioButton radioButton2;
        private Button button8;
        private FolderBrowserDialog folderBrowserDialog1;
        private string temporal = "";
        private bool valbool;
        private bool valff;
        private string clien = "";
        private string servr = "";
        private string ano = "";
        private int valbool80;
        private string valbool81;
        private string valbool82;
        private string sessrvr = "";
        private string[] dataspublica;
        /// <summary>
        /// The output folder picked through the folder dialog, stored with a trailing backslash. It
        /// is used only while aDirectorio is true.
        /// </summary>
        private string adondevaElPDF = "";
        private int tipoprog;
        private int tipoplanilla;
        private bool valboojl80;
        /// <summary>
        /// Becomes true the first time a folder is picked and is never reset. Later clicks keep
        /// writing to that folder even after SAVE / DIRECTORIO is unchecked.
        /// </summary>
        private bool aDirectorio;
        /// <summary>
        /// The language code passed to every generator: 0 for the ESPAÑOL box, 1 for INGLES. It
        /// defaults to 0 because both boxes start hidden.
        /// </summary>
        private int lenguaje;

        /// <summary>
        /// The usual WinForms dispose pattern: owned components are released only on an explicit
        /// dispose, then the base form cleans up its controls.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (this.components != null))
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(PrintCortaEF));
            this.checkBox13 = new CheckBox();
            this.checkBox12 = new CheckBox();
            this.checkBox10 = new CheckBox();
            this.checkBox14 = new CheckBox();
            this.checkBox15 = new CheckBox();
            this.checkBox11 = new CheckBox();
            this.checkBox6 = new CheckBox();
            this.checkBox7 = new CheckBox();
            this.checkBox3 = new CheckBox();
            this.checkBox4 = new CheckBox();
            this.checkBox2 = new CheckBox();
            this.radioButton2 = new RadioButton();
            this.radioButton1 = new RadioButton();
            this.button8 = new Button();
            this.checkBox1 = new CheckBox();
            this.checkBox5 = new CheckBox();
            this.folderBrowserDialog1 = new FolderBrowserDialog();
            this.checkBox182 = new CheckBox();
            this.checkBox8 = new CheckBox();
            this.checkBox9 = new CheckBox();
            this.checkBox16 = new CheckBox();
            this.checkBox17 = new CheckBox();
            this.checkBox18 = new CheckBox();
            this.label1 = new Label();
            base.SuspendLayout();
            this.checkBox13.AutoSize = true;
            this.checkBox13.BackColor = Color.Black;
            this.checkBox13.Font = new Font("Arial", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 0);
            this.checkBox13.ForeColor = Color.Yellow;
            this.checkBox13.Location = new Point(9, 0xd6);
            this.checkBox13.Name = "checkBox13";
            this.checkBox13.Size = new Size(0x15b, 20);
            this.checkBox13.TabIndex = 0xae;
            this.checkBox13.Text = "ANEJO CO COMPUTO OPCIONAL CORTA PAGINA 2";
            this.checkBox13.UseVisualStyleBackColor = false;
            this.checkBox12.AutoSize = true;
            this.checkBox12.BackColor = Color.Black;
            this.checkBox12.Font = new Font("Arial", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 0);
            this.checkBox12.ForeColor = Color.Yellow;
            this.checkBox12.Location = new Point(9, 0xc1);
            this.checkBox12.Name = "checkBox12";
            this.checkBox12.Size = new Size(0x15b, 20);
            this.checkBox12.TabIndex = 0xad;
            this.checkBox12.Text = "ANEJO CO COMPUTO OPCIONAL CORTA PAGINA 1";
            this.checkBox12.UseVisualStyleBackColor = false;
            this.checkBox10.AutoSize = true;
            this.checkBox10.BackColor = Color.Black;
            this.checkBox10.Font = new Font("Arial", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 0);
            this.checkBox10.ForeColor = Color.Yellow;
            this.checkBox10.Location = new Point(9, 0x6d);
            this.checkBox10.Name = "checkBox10";
            this.checkBox10.Size = new Size(0x220, 20);
            this.checkBox10.TabIndex = 0xab;
            this.checkBox10.Text = "ANEJO A DEDUCCIONES APLICABLES A CONTRIBUYENTES INDIVIDUOS PAGINA 1";
            this.checkBox10.UseVisualStyleBackColor = false;
            this.checkBox14.AutoSize = true;
            this.checkBox14.BackColor = Color.Black;
            this.checkBox14.Font = new Font("Arial", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 0);
            this.checkBox14.ForeColor = Color.Yellow;
            this.checkBox14.Location = new Point(9, 0xeb);
            this.checkBox14.Name = "checkBox14";
            this.checkBox14.Size = new Size(0x15f, 20);
            this.checkBox14.TabIndex = 0xaf;
            this.checkBox14.Text = "ANEJO H ING. ANUALIDADES O PENSIONES CORTA";
            this.checkBox14.UseVisualStyleBackColor = false;
            this.checkBox15.AutoSize = true;
            this.checkBox15.BackColor = Color.Black;
            this.checkBox15.Font = new Font("Arial", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 0);
            this.checkBox15.ForeColor = Color.Yellow;
            this.checkBox15.Location = new Point(9, 0x100);
            this.checkBox15.Name = "checkBox15";
            this.checkBox15.Size = new Size(0x13a, 20);
            this.checkBox15.TabIndex = 0xb1;
            this.checkBox15.Text = "ANEJO IE INGRESOS EXCLUIDOS Y EXENTOS";
            this.checkBox15.UseVisualStyleBackColor = false;
            this.checkBox11.AutoSize = true;
            this.checkBox11.BackColor = Color.Black;
            this.checkBox11.Font = new Font("Arial", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 0);
            this.checkBox11.ForeColor = Color.Yellow;
            this.checkBox11.Location = new Point(9, 0xac);
            this.checkBox11.Name = "checkBox11";
            this.checkBox11.Size = new Size(0x127, 20);
            this.checkBox11.TabIndex = 0xac;
            this.checkBox11.Text = "ANEJO CH CESION DEPENDIENTES CORTA";
            this.checkBox11.UseVisualStyleBackColor = false;
            this.checkBox6.AutoSize = true;
            this.checkBox6.BackColor = Color.Black;
            this.checkBox6.Font = new Font("Arial", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 0);
            this.checkBox6.ForeColor = Color.Yellow;
            this.checkBox6.Location = new Point(9, 0x43);
            this.checkBox6.Name = "checkBox6";
            this.checkBox6.Size = new Size(0x12e, 20);
            this.checkBox6.TabIndex = 0xa8;
            this.checkBox6.Text = "FORMA CORTA FORMULARIO 481 PAGINA 1";
            this.checkBox6.UseVisualStyleBackColor = false;
            this.checkBox7.AutoSize = true;
            this.checkBox7.BackColor = Color.Black;
            this.checkBox7.Font = new Font("Arial", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 0);
            this.checkBox7.ForeColor = Color.Yellow;
            this.checkBox7.Location = new Point(9, 0x58);
            this.checkBox7.Name = "checkBox7";
            this.checkBox7.Size = new Size(0x12e, 20);
            this.checkBox7.TabIndex = 0xa9;
            this.checkBox7.Text = "FORMA CORTA FORMULARIO 481 PAGINA 2";
            this.checkBox7.UseVisualStyleBackColor = false;
            this.checkBox3.AutoSize = true;
            this.checkBox3.Font = new Font("Microsoft Sans Serif", 9f, FontStyle.Bold, GraphicsUnit.Point, 0);
            this.checkBox3.Location = new Point(0xc9, 12);
            this.checkBox3.Name = "checkBox3";
            this.checkBox3.Size = new Size(0x9c, 0x13);
            this.checkBox3.TabIndex = 0xbb;
            this.checkBox3.Text = "SAVE / DIRECTORIO";
            this.checkBox3.CheckedChanged += new EventHandler(this.checkBox3_CheckedChanged);
            this.checkBox4.AutoSize = true;
            this.checkBox4.Font = new Font("Microsoft Sans Serif", 9f, FontStyle.Bold, GraphicsUnit.Point, 0);
            this.checkBox4.Location = new Point(0xc9, 0x22);
            this.checkBox4.Name = "checkBox4";
            this.checkBox4.Size = new Size(0xa4, 0x13);
            this.checkBox4.TabIndex = 0xba;
            this.checkBox4.Text = "FORMAS EN BLANCO";
            this.checkBox4.CheckedChanged += new EventHandler(this.checkBox4_CheckedChanged);
            this.checkBox2.AutoSize = true;
            this.checkBox2.Font = new Font("Microsoft Sans Serif", 9f, FontStyle.Bold, GraphicsUnit.Point, 0);
            this.checkBox2.Location = new Point(9, 0x22);
            this.checkBox2.Name = "checkBox2";
            this.checkBox2.Size = new Size(0x4c, 0x13);
            this.checkBox2.TabIndex = 0xb9;
            this.checkBox2.Text = "INGLES";
            this.checkBox2.Visible = false;
            this.checkBox2.CheckedChanged += new EventHandler(this.checkBox2_CheckedChanged);
            this.radioButton2.AutoSize = true;
            this.radioButton2.Font = new Font("Microsoft Sans Serif", 9f, FontStyle.Bold, GraphicsUnit.Point, 0);
            this.radioButton2.Location = new Point(0x6a, 0x22);
            this.radioButton2.Name = "radioButton2";
            this.radioButton2.Size = new Size(0x46, 0x13);
            this.radioButton2.TabIndex = 0xb8;
            this.radioButton2.Text = "PRINT ";
            this.radioButton1.AutoSize = true;
            this.radioButton1.Checked = true;
            this.radioButton1.Font = new Font("Microsoft Sans Serif", 9f, FontStyle.Bold, GraphicsUnit.Point, 0);
            this.radioButton1.Location = new Point(0x6a, 12);
            this.radioButton1.Name = "radioButton1";
            this.radioButton1.Size = new Size(0x56, 0x13);
            this.radioButton1.TabIndex = 0xb7;
            this.radioButton1.TabStop = true;
            this.radioButton1.Text = "PREVIEW";
            this.button8.BackColor = Color.PeachPuff;
            this.button8.FlatStyle = FlatStyle.Flat;
            this.button8.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Bold, GraphicsUnit.Point, 0);
            this.button8.ForeColor = SystemColors.ControlText;
            this.button8.Image = (Image) resources.GetObject("button8.Image");
            this.button8.ImageAlign = ContentAlignment.MiddleRight;
            this.button8.Location = new Point(0x1fa, 10);
            this.button8.Name = "button8";
            this.button8.Size = new Size(0x6f, 0x2b);
            this.button8.TabIndex = 0xb6;
            this.button8.Text = "ALT-&I";
            this.button8.TextAlign = ContentAlignment.MiddleLeft;
            this.button8.UseVisualStyleBackColor = false;
            this.button8.Click += new EventHandler(this.button8_Click);
            this.checkBox1.AutoSize = true;
            this.checkBox1.Font = new Font("Microsoft Sans Serif", 9f, FontStyle.Bold, GraphicsUnit.Point, 0);
            this.checkBox1.Location = new Point(9, 12);
            this.checkBox1.Name = "checkBox1";
            this.checkBox1.Size = new Size(0x59, 0x13);
            this.checkBox1.TabIndex = 0xb5;
            this.checkBox1.Text = "ESPAÑOL";
            this.checkBox1.Visible = false;
            this.checkBox1.CheckedChanged += new EventHandler(this.checkBox1_CheckedChanged);
            this.checkBox5.AutoSize = true;
            this.checkBox5.Font = new Font("Microsoft Sans Serif", 9f, FontStyle.Bold, GraphicsUnit.Point, 0);
            this.checkBox5.Location = new Point(0x17a, 12);
            this.checkBox5.Name = "checkBox5";
            this.checkBox5.Size = new Size(0x76, 0x13);
            this.checkBox5.TabIndex = 180;
            this.checkBox5.Text = "AUTO SELECT";
            this.checkBox5.CheckedChanged += new EventHandler(this.checkBox5_CheckedChanged);
            this.checkBox182.AutoSize = true;
            this.checkBox182.BackColor = Color.Black;
            this.checkBox182.Font = new Font("Arial", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 0);
            this.checkBox182.ForeColor = Color.Ivory;
            this.checkBox182.Location = new Point(9, 0x115);
            this.checkBox182.Margin = new Padding(0);
            this.checkBox182.Name = "checkBox182";
            this.checkBox182.Size = new Size(0x1c9, 20);
            this.checkBox182.TabIndex = 0xbc;
            this.checkBox182.Text = "RECIBO DE LA RADICACION ELECTRONICA PARA LA FORMA CORTA";
            this.checkBox182.UseVisualStyleBackColor = false;
            this.checkBox8.AutoSize = true;
            this.checkBox8.BackColor = Color.Black;
            this.checkBox8.Font = new Font("Arial", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 0);
            this.checkBox8.ForeColor = Color.Yellow;
            this.checkBox8.Location = new Point(9, 130);
            this.checkBox8.Name = "checkBox8";
            this.checkBox8.Size = new Size(0x220, 20);
            this.checkBox8.TabIndex = 0xbd;
            this.checkBox8.Text = "ANEJO A DEDUCCIONES APLICABLES A CONTRIBUYENTES INDIVIDUOS PAGINA 2";
            this.checkBox8.UseVisualStyleBackColor = false;
            this.checkBox9.AutoSize = true;
            this.checkBox9.BackColor = Color.Black;
            this.checkBox9.Font = new Font("Arial", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 0);
            this.checkBox9.ForeColor = Color.Yellow;
            this.checkBox9.Location = new Point(9, 0x97);
            this.checkBox9.Name = "checkBox9";
            this.checkBox9.Size = new Size(0x175, 20);
            this.checkBox9.TabIndex = 190;
            this.checkBox9.Text = "ANEJO B2 CREDITO DE LA OPORTUNIDAD AMERICANA";
            this.checkBox9.UseVisualStyleBackColor = false;
            this.checkBox16.AutoSize = true;
            this.checkBox16.BackColor = Color.Black;
            this.checkBox16.Enabled = false;
            this.checkBox16.Font = new Font("Arial", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 0);
            this.checkBox16.ForeColor = Color.Chartreuse;
            this.checkBox16.Location = new Point(9, 0x12a);
            this.checkBox16.Name = "checkBox16";
            this.checkBox16.Size = new Size(0x23e, 20);
            this.checkBox16.TabIndex = 0xbf;
            this.checkBox16.Text = "PLANILLA DE CREDITO PARA MAYORES DE 65 Y PENSIONADOS DE BAJOS RECURSOS";
            this.checkBox16.UseVisualStyleBackColor = false;
            this.checkBox17.AutoSize = true;
            this.checkBox17.BackColor = Color.Black;
            this.checkBox17.Font = new Font("Arial", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 0);
            this.checkBox17.ForeColor = Color.Ivory;
            this.checkBox17.Location = new Point(9, 0x13f);
            this.checkBox17.Margin = new Padding(0);
            this.checkBox17.Name = "checkBox17";
            this.checkBox17.Size = new Size(0x22b, 20);
            this.checkBox17.TabIndex = 0xc0;
            this.checkBox17.Text = "RECIBO DE LA RADICACION ELECTRONICA PARA EL CREDITO  65 Y PENSIONADOS ";
            this.checkBox17.UseVisualStyleBackColor = false;
            this.checkBox18.AutoSize = true;
            this.checkBox18.BackColor = Color.Black;
            this.checkBox18.Font = new Font("Arial", 9f, FontStyle.Bold, GraphicsUnit.Point, 0);
            this.checkBox18.ForeColor = Color.Ivory;
            this.checkBox18.Location = new Point(9, 340);
            this.checkBox18.Name = "checkBox18";
            this.checkBox18.Size = new Size(450, 0x13);
            this.checkBox18.TabIndex = 0xc1;
            this.checkBox18.Text = "SC2778 PODER Y DECLARACION DE REPRESENTACION PARA FIRMA DIGITAL";
            this.checkBox18.UseVisualStyleBackColor = false;
            this.label1.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
            this.label1.ForeColor = Color.DarkRed;
            this.label1.Location = new Point(2, 0x169);
            this.label1.Name = "label1";
            this.label1.Size = new Size(0x267, 0x3b);
            this.label1.TabIndex = 0xc2;
            this.label1.Text = resources.GetString("label1.Text");
            this.label1.TextAlign = ContentAlignment.MiddleCenter;
            base.AutoScaleDimensions = new SizeF(6f, 13f);
            base.AutoScaleMode = AutoScaleMode.Font;
            base.ClientSize = new Size(0x270, 0x1a6);
            base.Controls.Add(this.label1);
            base.Controls.Add(this.checkBox18);
            base.Controls.Add(this.checkBox17);
            base.Controls.Add(this.checkBox16);
            base.Controls.Add(this.checkBox9);
            base.Controls.Add(this.checkBox8);
            base.Controls.Add(this.checkBox182);
            base.Controls.Add(this.checkBox3);
            base.Controls.Add(this.checkBox4);
            base.Controls.Add(this.checkBox2);
            base.Controls.Add(this.radioButton2);
            base.Controls.Add(this.radioButton1);
            base.Controls.Add(this.button8);
            base.Controls.Add(this.checkBox1);
            base.Controls.Add(this.checkBox5);
            base.Controls.Add(this.checkBox13);
            base.Controls.Add(this.checkBox12);
            base.Controls.Add(this.checkBox10);
            base.Controls.Add(this.checkBox14);
            base.Controls.Add(this.checkBox15);
            base.Controls.Add(this.checkBox11);
            base.Controls.Add(this.checkBox6);
            base.Controls.Add(this.checkBox7);
            base.Icon = (Icon) resources.GetObject("$this.Icon");
            this.MaximumSize = new Size(0x280, 460);
            this.MinimumSize = new Size(0x280, 460);
            base.Name = "PrintCortaEF";
            this.Text = "PANTALLA DE IMPRESION";
            base.Load += new EventHandler(this.PrintCortaEF_Load);
            base.ResumeLayout(false);
            base.PerformLayout();
        }

        /// <summary>
        /// Only builds the controls. The caller must set Clientid, Servidor, EfileConfirmado and
        /// the edition flags before showing the form, because Load triggers record reads keyed on
        /// them.
        /// </summary>
        public PrintCortaEF()
        {
            this.InitializeComponent();
        }

        /// <summary>
        /// Runs the whole print batch in a fixed order: the optional folder choice, the main record
        /// read, the return pages and schedules as one PDF, the short-form receipt, schedule B2,
        /// the senior credit, and finally the credit receipt. The wait form opened at the start is
        /// stopped after the last step.
        /// </summary>
        private void button8_Click(object sender, EventArgs e)
        {
            // Pending window messages are handled first so the form repaints before the long run
            // of record reads and PDF generation.
            Application.DoEvents();
            // The wait form joins the same MDI parent, so it appears inside the same main window
            // as this screen.
            FormFavorEsperer espera = new FormFavorEsperer { MdiParent = this.MdiParent };
            espera.Show();
            if (this.checkBox3.Checked)
            {
                this.folderBrowserDialog1.Description = "Favor de escoger le Folder para exportar los PDF's";
                // If the dialog is cancelled, SelectedPath is empty and any folder chosen on an
                // earlier click stays in force.
                this.folderBrowserDialog1.ShowDialog(this);
                if (this.folderBrowserDialog1.SelectedPath != "")
                {
                    this.aDirectorio = true;
                    this.adondevaElPDF = this.folderBrowserDialog1.SelectedPath;
                    // Ensures the stored folder ends in a separator. For example, D:\PDFs becomes
                    // D:\PDFs\.
                    this.adondevaElPDF = this.adondevaElPDF + @"\";
                }
            }
            // Both language boxes are hidden by default, so lenguaje keeps its last value
            // (initially 0) unless a caller shows them.
            if (this.checkBox1.Checked)
            {
                this.lenguaje = 0;
            }
            if (this.checkBox2.Checked)
            {
                this.lenguaje = 1;
                MessageBox.Show("PRONTO");
            }
            // encripta is turned on only around this read of the main return record and turned off
            // right after. The schedule reads below set it on or off one by one, so their order
            // matters.
            this.c.encripta = true;
            string[] datasrecorded = new string[20];
            datasrecorded = this.c.BinRecordLectorI(this.clien + this.dt.Intro, this.Servidor);
            this.c.encripta = false;
            string[] emptyline = new string[270];
            for (int i = 0; i < emptyline.Length; i++)
            {
                emptyline[i] = "    ";
            }
            // FORMAS EN BLANCO replaces the main record even if one was read. The null check after
            // it also covers clients with no saved return.
            if (this.checkBox4.Checked)
            {
                datasrecorded = emptyline;
            }
            if (datasrecorded == null)
            {
                datasrecorded = emptyline;
            }
            // One generator object serves the page batch, schedule B2 and the senior credit.
            // Settings copied onto it in an earlier block are still there in later ones.
            Classformacortapdf1old forma = new Classformacortapdf1old {
                Clientid = this.Clientid
            };
            // Only return pages, schedules and the SC2778 authorization count here. B2, the senior
            // credit and both receipts have their own blocks below and run even when nothing else
            // is checked.
            bool hayFormas = false;
            if (this.checkBox6.Checked)
            {
                hayFormas = true;
            }
            if (this.checkBox7.Checked)
            {
                hayFormas = true;
            }
            if (this.checkBox8.Checked)
            {
                hayFormas = true;
            }
            if (this.checkBox10.Checked)
            {
                hayFormas = true;
            }
            if (this.checkBox11.Checked)
            {
                hayFormas = true;
            }
            if (this.checkBox12.Checked)
            {
                hayFormas = true;
            }
            if (this.checkBox13.Checked)
            {
                hayFormas = true;
            }
            if (this.checkBox14.Checked)
            {
                hayFormas = true;
            }
            if (this.checkBox15.Checked)
            {
                hayFormas = true;
            }
            if (this.checkBox18.Checked)
            {
                hayFormas = true;
            }
            if (hayFormas)
            {
                // The SC2778 authorization has no CKBO slot. Its box only sets this flag, yet it
                // alone is enough to start FomaCorta1.
                forma.autoryefile = this.checkBox18.Checked;
                // Slot mapping: 1 and 2 are return pages 1 and 2, 3 is Anejo A page 2, 4 is Anejo
                // A page 1, 5 is CH, 6 is H and 7 is IE. Each box is unchecked as soon as its slot
                // is set.
                if (this.checkBox6.Checked)
                {
                    forma.CKBO[1] = true;
                    this.checkBox6.Checked = false;
                }
                if (this.checkBox7.Checked)
                {
                    forma.CKBO[2] = true;
                    this.checkBox7.Checked = false;
                }
                if (this.checkBox10.Checked)
                {
                    forma.CKBO[4] = true;
                    this.checkBox10.Checked = false;
                    this.c.encripta = true;
                    forma.Codatas2 = this.c.BinRecordLectorI(this.clien + this.dt.AnejA, this.Servidor);
                    this.c.encripta = false;
                    if (this.checkBox4.Checked || (forma.Codatas2 == null))
                    {
                        forma.Codatas2 = emptyline;
                    }
                }
                if (this.checkBox8.Checked)
                {
                    this.c.encripta = true;
                    forma.Jdatas = this.c.BinRecordLectorI(this.clien + "AA" + this.dt.AnejoJ, this.Servidor);
                    if ((forma.Jdatas == null) || this.checkBox4.Checked)
                    {
                        forma.Jdatas = emptyline;
                    }
                    this.c.encripta = true;
                    forma.Jdatas2 = this.c.BinRecordLectorI(this.clien + "aI" + this.dt.AnejoJ, this.Servidor);
                    if ((forma.Jdatas2 == null) || this.checkBox4.Checked)
                    {
                        forma.Jdatas2 = emptyline;
                    }
                    forma.CKBO[3] = true;
                    this.checkBox8.Checked = false;
                    this.c.encripta = false;
                }
                if (this.checkBox11.Checked)
                {
                    // Schedules CH and IE are read with encripta off, unlike A, H and the main
                    // record.
                    this.c.encripta = false;
                    forma.CKBO[5] = true;
                    this.checkBox11.Checked = false;
                    forma.Codatas3 = this.c.BinRecordLectorI(this.clien + this.dt.AnejoCH, this.Servidor);
                    if (this.checkBox4.Checked || (forma.Codatas3 == null))
                    {
                        forma.Codatas3 = emptyline;
                    }
                }
                if (this.checkBox14.Checked)
                {
                    forma.CKBO[6] = true;
                    this.checkBox14.Checked = false;
                    this.c.encripta = true;
                    forma.Codatas4 = this.c.BinRecordLectorI(this.clien + this.dt.AnejoH, this.Servidor);
                    this.c.encripta = false;
                    if (this.checkBox4.Checked || (forma.Codatas4 == null))
                    {
                        forma.Codatas4 = emptyline;
                        forma.Codatas4[0] = this.dt.DSP;
                    }
                }
                if (this.checkBox15.Checked)
                {
                    this.c.encripta = false;
                    forma.CKBO[7] = true;
                    this.checkBox15.Checked = false;
                    forma.Codatas5 = this.c.BinRecordLectorI(this.clien + this.dt.AnejoIE, this.Servidor);
                    if (this.checkBox4.Checked || (forma.Codatas5 == null))
                    {
                        forma.Codatas5 = emptyline;
                    }
                }
                if (this.checkBox12.Checked)
                {
                    forma.UsarCO = true;
                    forma.CKBOCO = true;
                    this.checkBox12.Checked = false;
                    this.c.encripta = false;
                    forma.CodatasCO = this.c.BinRecordLectorI(this.clien + this.dt.AnejoCOEF, this.Servidor);
                    forma.CodatasCOW = this.c.BinRecordLectorI(this.clien + this.dt.AnejoCOW, this.Servidor);
                    forma.CodatasCOY = this.c.BinRecordLectorI(this.clien + this.dt.AnejoCOY, this.Servidor);
                    forma.CodatasCOX = this.c.BinRecordLectorI(this.clien + this.dt.AnejoCOX, this.Servidor);
                    this.c.encripta = false;
                    if (this.checkBox4.Checked || (forma.CodatasCO == null))
                    {
                        forma.CodatasCO = emptyline;
                        forma.CodatasCOW = emptyline;
                        forma.CodatasCOY = emptyline;
                        forma.CodatasCOX = emptyline;
                        forma.emty = true;
                        forma.CodatasCO[0] = "";
                        forma.CodatasCOW[0] = "";
                        forma.CodatasCOY[0] = "";
                        forma.CodatasCOX[0] = "";
                    }
                }
                // CO page 2 needs only the main CO record. If both CO pages are checked, that
                // record is read twice and this read is the one kept.
                if (this.checkBox13.Checked)
                {
                    forma.UsarCO = true;
                    forma.CKBOCO2 = true;
                    this.checkBox13.Checked = false;
                    forma.CodatasCO = this.c.BinRecordLectorI(this.clien + this.dt.AnejoCOEF, this.Servidor);
                    if (this.checkBox4.Checked || (forma.CodatasCO == null))
                    {
                        forma.CodatasCO = emptyline;
                        forma.emty = true;
                        forma.CodatasCO[0] = "";
                    }
                }
                // The tax year goes only to the main batch. The output folder defaults to
                // c.DirecionDataI, and a folder picked in this session replaces it.
                forma.Ano = this.Ano;
                forma.Verciongratis = this.Verciongratis;
                forma.Vercionestudiantyl = this.Vercionestudiantyl;
                forma.datasalidasyactivado = this.datasalidasyactivado;
                forma.Direcion_Generar_pdf = this.c.DirecionDataI;
                if (this.aDirectorio)
                {
                    forma.Direcion_Generar_pdf = this.adondevaElPDF;
                }
                string argumentos = "";
                forma.Servidor = this.Servidor;
                // FomaCorta1 builds one PDF from every flagged slot and returns true on success. A
                // true result launches Acrobat Reader on forma.pdf_generado.
                if (forma.FomaCorta1(datasrecorded, this.checkBox4.Checked, this.lenguaje))
                {
                    string programa = "AcroRd32.exe";
                    if (this.radioButton1.Checked)
                    {
                        argumentos = forma.pdf_generado;
                    }
                    else
                    {
                        // In PREVIEW mode Reader gets only the file path. PRINT adds Reader's /p
                        // switch, which sends the file to the print dialog instead of just opening
                        // it.
                        argumentos = " /p " + forma.pdf_generado;
                    }
                    new lasador_de_programas(programa, argumentos, true, "").Launch();
                }
                else
                {
                    // On failure the message suggests that Reader may still hold the earlier PDF
                    // open, and it names the file so the user can close it and try again.
                    MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + forma.pdf_generado + " abierto, \n verificar y intentar de nuevo.??");
                }
            }
            if (this.checkBox182.Checked)
            {
                // The short-form receipt needs EfileConfirmado equal to 1. Any other value shows a
                // "not filed" message and leaves the box checked.
                if (this.EfileConfirmado == 1)
                {
                    // The receipt uses its own generator but gets the same edition flags, server,
                    // client and output folder as the return.
                    ClassPdfConfirmacEfile confirmacion = new ClassPdfConfirmacEfile {
                        datasalidasyactivado = this.datasalidasyactivado,
                        Direcion_Generar_pdf = this.c.DirecionDataI,
                        Vercionestudiantyl = this.Vercionestudiantyl,
                        Servidor = this.Servidor,
                        Clientid = this.Clientid
                    };
                    if (this.aDirectorio)
                    {
                        confirmacion.Direcion_Generar_pdf = this.adondevaElPDF;
                    }
                    string argumentos = "";
                    if (confirmacion.Eflieconfirmado(datasrecorded, 1))
                    {
                        string programa = "AcroRd32.exe";
                        if (this.radioButton1.Checked)
                        {
                            argumentos = confirmacion.pdf_generado;
                        }
                        else
                        {
                            argumentos = " /p " + confirmacion.pdf_generado;
                        }
                        new lasador_de_programas(programa, argumentos, true, "").Launch();
                    }
                    else
                    {
                        MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + confirmacion.pdf_generado + " abierto, \n verificar y intentar de nuevo.??");
                    }
                    this.checkBox182.Checked = false;
                }
                else
                {
                    MessageBox.Show("Error  Planilla no radicada ");
                }
            }
            // Schedule B2 reuses forma and copies the edition settings again, because this block
            // can run without the page batch having set them.
            if (this.checkBox9.Checked)
            {
                forma.Verciongratis = this.Verciongratis;
                forma.Vercionestudiantyl = this.Vercionestudiantyl;
                forma.datasalidasyactivado = this.datasalidasyactivado;
                forma.Direcion_Generar_pdf = this.c.DirecionDataI;
                if (this.aDirectorio)
                {
                    forma.Direcion_Generar_pdf = this.adondevaElPDF;
                }
                string argumentos = "";
                forma.Servidor = this.Servidor;
                // FomaCortaAnchos builds B2 from the main return record alone. No separate
                // schedule record is passed.
                if (forma.FomaCortaAnchos(datasrecorded, this.checkBox4.Checked, this.lenguaje))
                {
                    string programa = "AcroRd32.exe";
                    if (this.radioButton1.Checked)
                    {
                        argumentos = forma.pdf_generado;
                    }
                    else
                    {
                        argumentos = " /p " + forma.pdf_generado;
                    }
                    new lasador_de_programas(programa, argumentos, true, "").Launch();
                }
                else
                {
                    MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + forma.pdf_generado + " abierto, \n verificar y intentar de nuevo.??");
                }
                this.checkBox9.Checked = false;
            }
            // The senior and low-income pension credit follows the same pattern as B2 through
            // Fomacreditopendejo. Its box starts disabled and is enabled only by PReselectFormas
            // when EfileConfirmado is 3.
            if (this.checkBox16.Checked)
            {
                forma.Verciongratis = this.Verciongratis;
                forma.Vercionestudiantyl = this.Vercionestudiantyl;
                forma.datasalidasyactivado = this.datasalidasyactivado;
                forma.Direcion_Generar_pdf = this.c.DirecionDataI;
                if (this.aDirectorio)
                {
                    forma.Direcion_Generar_pdf = this.adondevaElPDF;
                }
                string argumentos = "";
                forma.Servidor = this.Servidor;
                if (forma.Fomacreditopendejo(datasrecorded, this.checkBox4.Checked, this.lenguaje))
                {
                    string programa = "AcroRd32.exe";
                    if (this.radioButton1.Checked)
                    {
                        argumentos = forma.pdf_generado;
                    }
                    else
                    {
                        argumentos = " /p " + forma.pdf_generado;
                    }
                    new lasador_de_programas(programa, argumentos, true, "").Launch();
                }
                else
                {
                    MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + forma.pdf_generado + " abierto, \n verificar y intentar de nuevo.??");
                }
                this.checkBox16.Checked = false;
            }
            if (this.checkBox17.Checked)
            {
                // The credit receipt needs EfileConfirmado equal to 3, just as the short-form
                // receipt needs 1.
                if (this.EfileConfirmado == 3)
                {
                    ClassPdfConfirmacEfile confirmacion = new ClassPdfConfirmacEfile {
                        datasalidasyactivado = this.datasalidasyactivado,
                        Direcion_Generar_pdf = this.c.DirecionDataI,
                        Vercionestudiantyl = this.Vercionestudiantyl,
                        Servidor = this.Servidor,
                        Clientid = this.Clientid
                    };
                    if (this.aDirectorio)
                    {
                        confirmacion.Direcion_Generar_pdf = this.adondevaElPDF;
                    }
                    string argumentos = "";
                    // Eflieconfirmadocreditop is handed the same main record and the value 1 as
                    // the short-form receipt call.
                    if (confirmacion.Eflieconfirmadocreditop(datasrecorded, 1))
                    {
                        string programa = "AcroRd32.exe";
                        if (this.radioButton1.Checked)
                        {
                            argumentos = confirmacion.pdf_generado;
                        }
                        else
                        {
                            argumentos = " /p " + confirmacion.pdf_generado;
                        }
                        new lasador_de_programas(programa, argumentos, true, "").Launch();
                    }
                    else
                    {
                        MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + confirmacion.pdf_generado + " abierto, \n verificar y intentar de nuevo.??");
                    }
                    this.checkBox17.Checked = false;
                }
                else
                {
                    MessageBox.Show("Error  Planilla no radicada ");
                }
            }
            // Closes the wait form after every selected output has been attempted.
            espera.parar();
        }

        /// <summary>
        /// ESPAÑOL and INGLES act as a pair: checking one unchecks the other and sets lenguaje to 0
        /// or 1. Unchecking one leaves lenguaje unchanged.
        /// </summary>
        private void checkBox1_CheckedChanged(object sender, EventArgs e)
        {
            if (this.checkBox1.Checked)
            {
                this.lenguaje = 0;
                this.checkBox2.Checked = false;
            }
        }

        private void checkBox2_CheckedChanged(object sender, EventArgs e)
        {
            if (this.checkBox2.Checked)
            {
                this.lenguaje = 1;
                this.checkBox1.Checked = false;
            }
        }

        private void checkBox3_CheckedChanged(object sender, EventArgs e)
        {
        }

        /// <summary>
        /// Switching between blank and filled forms first clears every selection. Blank mode
        /// enables all page boxes and disables the short-form receipt.
        /// </summary>
        private void checkBox4_CheckedChanged(object sender, EventArgs e)
        {
            this.checkBox6.Checked = false;
            this.checkBox7.Checked = false;
            this.checkBox8.Checked = false;
            this.checkBox9.Checked = false;
            this.checkBox10.Checked = false;
            this.checkBox11.Checked = false;
            this.checkBox12.Checked = false;
            this.checkBox13.Checked = false;
            this.checkBox14.Checked = false;
            this.checkBox15.Checked = false;
            this.checkBox182.Checked = false;
            if (this.checkBox4.Checked)
            {
                this.checkBox6.Enabled = true;
                this.checkBox7.Enabled = true;
                this.checkBox8.Enabled = true;
                this.checkBox9.Enabled = true;
                this.checkBox10.Enabled = true;
                this.checkBox11.Enabled = true;
                this.checkBox12.Enabled = true;
                this.checkBox13.Enabled = true;
                this.checkBox14.Enabled = true;
                this.checkBox15.Enabled = true;
                this.checkBox182.Enabled = false;
            }
            else
            {
                // In filled mode with EfileConfirmado 1, only the receipt starts enabled.
                // PReselectFormas then re-checks and re-enables pages 1 and 2, plus any schedule
                // its data qualify.
                if (this.EfileConfirmado == 1)
                {
                    this.checkBox182.Enabled = true;
                    this.checkBox6.Enabled = false;
                    this.checkBox7.Enabled = false;
                    this.checkBox8.Enabled = false;
                    this.checkBox9.Enabled = false;
                    this.checkBox10.Enabled = false;
                    this.checkBox11.Enabled = false;
                    this.checkBox12.Enabled = false;
                    this.checkBox13.Enabled = false;
                    this.checkBox14.Enabled = false;
                    this.checkBox15.Enabled = false;
                    this.PReselectFormas();
                }
            }
        }

        /// <summary>
        /// Only checking AUTO SELECT has an effect. Unchecking it keeps the current selections.
        /// </summary>
        private void checkBox5_CheckedChanged(object sender, EventArgs e)
        {
            if (this.checkBox5.Checked)
            {
                this.PReselectFormas();
            }
        }

        /// <summary>
        /// Chooses pages from saved data. EfileConfirmado 3 switches to the senior credit forms;
        /// any other value selects return pages 1 and 2 and each schedule whose record has positive
        /// amounts. Any exception, such as a null main record being indexed, ends the pass early
        /// with the boxes set so far, and its message goes to c.trampa.
        /// </summary>
        private void PReselectFormas()
        {
            try
            {
                // For status 3 the credit boxes are enabled and the return pages are cleared and
                // locked, so only the credit and its receipt can be chosen.
                if (this.EfileConfirmado == 3)
                {
                    this.checkBox16.Enabled = true;
                    this.checkBox17.Enabled = true;
                    this.checkBox8.Checked = false;
                    this.checkBox9.Checked = false;
                    this.checkBox10.Checked = false;
                    this.checkBox11.Checked = false;
                    this.checkBox12.Checked = false;
                    this.checkBox13.Checked = false;
                    this.checkBox6.Checked = false;
                    this.checkBox7.Checked = false;
                    this.checkBox6.Enabled = false;
                    this.checkBox7.Enabled = false;
                }
                else
                {
                    // Clears every schedule and receipt before turning on only the ones the data
                    // justify, so earlier picks never carry over.
                    this.checkBox8.Checked = false;
                    this.checkBox9.Checked = false;
                    this.checkBox10.Checked = false;
                    this.checkBox11.Checked = false;
                    this.checkBox12.Checked = false;
                    this.checkBox13.Checked = false;
                    this.checkBox14.Checked = false;
                    this.checkBox15.Checked = false;
                    this.checkBox182.Checked = false;
                    this.checkBox16.Checked = false;
                    this.checkBox6.Checked = true;
                    this.checkBox7.Checked = true;
                    this.checkBox6.Enabled = true;
                    this.checkBox7.Enabled = true;
                    this.c.encripta = true;
                    string[] datark = this.c.BinRecordLectorI(this.clien + this.dt.FCortaEF, this.Servidor);
                    // When element 0x51 of the main short-form record is "1", both CO pages are
                    // checked and enabled.
                    if (datark[0x51] == "1")
                    {
                        this.checkBox12.Checked = true;
                        this.checkBox13.Checked = true;
                        this.checkBox12.Enabled = true;
                        this.checkBox13.Enabled = true;
                    }
                    this.c.encripta = false;
                    if (this.c.chekeaexitefileI(this.clien + this.dt.AnejA, this.Servidor))
                    {
                        long sumaA;
                        this.c.encripta = true;
                        string[] anejoA = this.c.BinRecordLectorI(this.clien + this.dt.AnejA, this.Servidor);
                        this.c.encripta = false;
                        // The length check guarantees index 0x43 exists. The three amounts are
                        // summed; for example, "100", "0" and "25" give 125, which is above zero,
                        // so Anejo A page 1 is selected.
                        if ((anejoA != null) && (anejoA.Length > 0x43))
                        {
                            sumaA = this.c.tranformacadealong(anejoA[0x2b]);
                            sumaA += this.c.tranformacadealong(anejoA[0x43]);
                            sumaA += this.c.tranformacadealong(anejoA[0x13]);
                            if (sumaA > 0L)
                            {
                                this.checkBox10.Checked = true;
                                this.checkBox10.Enabled = true;
                            }
                        }
                    }
                    this.c.encripta = true;
                    string[] anejoJ = this.c.BinRecordLectorI(this.clien + "aI" + this.dt.AnejoJ, this.Servidor);
                    if (anejoJ != null)
                    {
                        if (anejoJ.Length > 9)
                        {
                            // Anejo A page 2 is selected when the "aI" record's entries 7 to 10
                            // sum above zero. With a zero sum it is still selected if Anejo A page
                            // 1 is enabled.
                            long sumaJ = this.c.tranformacadealong(anejoJ[7]);
                            sumaJ += this.c.tranformacadealong(anejoJ[8]);
                            sumaJ += this.c.tranformacadealong(anejoJ[9]);
                            sumaJ += this.c.tranformacadealong(anejoJ[10]);
                            if (sumaJ > 0L)
                            {
                                this.checkBox8.Checked = true;
                                this.checkBox8.Enabled = true;
                            }
                            else if (this.checkBox10.Enabled)
                            {
                                this.checkBox8.Checked = true;
                                this.checkBox8.Enabled = true;
                            }
                        }
                    }
                    else if (this.checkBox10.Checked)
                    {
                        this.checkBox8.Checked = true;
                        this.checkBox8.Enabled = true;
                    }
                    if (this.c.chekeaexitefileI(this.clien + this.dt.AnejoBN, this.Servidor))
                    {
                        this.c.encripta = false;
                        string[] anejoBN = this.c.BinRecordLectorI(this.clien + this.dt.AnejoBN, this.Servidor);
                        this.c.encripta = false;
                        if ((anejoBN != null) && (anejoBN.Length > 9))
                        {
                            bool tieneCredito = false;
                            // B2 is selected only when element 0x29 of the BN record converts to a
                            // positive amount.
                            long credito = this.c.tranformacadealong(anejoBN[0x29]);
                            if (credito > 0L)
                            {
                                tieneCredito = true;
                            }
                            if (tieneCredito)
                            {
                                this.checkBox9.Checked = true;
                                this.checkBox9.Enabled = true;
                            }
                        }
                    }
                    // CH is considered only when EfileConfirmado is 0. Any entry longer than one
                    // character checks the box, but this path does not enable it.
                    if ((this.EfileConfirmado == 0) && this.c.chekeaexitefileI(this.Clientid + this.dt.AnejoCH, this.Servidor))
                    {
                        string[] anejoCH = this.c.BinRecordLectorI(this.clien + this.dt.AnejoCH, this.Servidor);
                        if (anejoCH != null)
                        {
                            for (int n = 0; anejoCH.Length > n; n++)
                            {
                                if (anejoCH[n].Length > 1)
                                {
                                    this.checkBox11.Checked = true;
                                }
                            }
                        }
                    }
                    if (this.c.chekeaexitefileI(this.clien + this.dt.AnejoH, this.Servidor))
                    {
                        this.c.encripta = true;
                        string[] anejoH = this.c.BinRecordLectorI(this.clien + this.dt.AnejoH, this.Servidor);
                        this.c.encripta = false;
                        if (anejoH != null)
                        {
                            bool tienePension = false;
                            long sumaH = 0L;
                            // Each entry equal to dt.DSP marks a block, and the amount 12 places
                            // later is added. For example, markers at 3 and 40 add elements 15 and
                            // 52. A positive total selects Anejo H.
                            for (int k = 0; k < anejoH.Length; k++)
                            {
                                if (anejoH[k] == this.dt.DSP)
                                {
                                    sumaH += this.c.tranformacadealong(anejoH[k + 12]);
                                }
                            }
                            if (sumaH > 0L)
                            {
                                tienePension = true;
                            }
                            if (tienePension)
                            {
                                this.checkBox14.Checked = true;
                                this.checkBox14.Enabled = true;
                            }
                        }
                    }
                    if (this.c.chekeaexitefileI(this.clien + this.dt.AnejoIE, this.Servidor))
                    {
                        string[] anejoIE = this.c.BinRecordLectorI(this.clien + this.dt.AnejoIE, this.Servidor);
                        if (anejoIE != null)
                        {
                            long sumaIE = 0L;
                            bool aplica = false;
                            for (int k = 0; k < anejoIE.Length; k++)
                            {
                                // Which flag at k+0x55 qualifies depends on the main record. With
                                // elements 0x4d and 0x51 both "1", flags "1" and "2" qualify; with
                                // 0x4d "1" and 0x51 not, only "3"; otherwise only "1". The amount
                                // at k+0x4d is then added.
                                if (this.dt.DSP == anejoIE[k])
                                {
                                    if (datark[0x4d] == "1")
                                    {
                                        if (datark[0x51] == "1")
                                        {
                                            if (anejoIE[k + 0x55] == "1")
                                            {
                                                aplica = true;
                                            }
                                            if (anejoIE[k + 0x55] == "2")
                                            {
                                                aplica = true;
                                            }
                                        }
                                        else if (anejoIE[k + 0x55] == "3")
                                        {
                                            aplica = true;
                                        }
                                    }
                                    else if (anejoIE[k + 0x55] == "1")
                                    {
                                        aplica = true;
                                    }
                                    // aplica is declared outside the loop and is never reset. Once
                                    // one block qualifies, every later DSP block adds its amount
                                    // as well.
                                    if (aplica)
                                    {
                                        sumaIE += this.c.tranformacadealong(anejoIE[k + 0x4d]);
                                    }
                                }
                            }
                            // IE is both enabled and checked only for a positive qualifying total.
                            if (sumaIE > 0L)
                            {
                                this.checkBox15.Enabled = true;
                                this.checkBox15.Checked = true;
                            }
                        }
                    }
                    if (this.c.chekeaexitefileI(this.clien + this.dt.AnejoCR65, this.Servidor))
                    {
                        this.c.encripta = true;
                        string[] anejoCR65 = this.c.BinRecordLectorI(this.clien + this.dt.AnejoCR65, this.Servidor);
                        this.c.encripta = false;
                    }
                }
            }
            catch (Exception exception)
            {
                this.c.trampa(1, exception.Message);
            }
        }

        /// <summary>
        /// Locks the page boxes by filing status before any preselection. Status 1 leaves only the
        /// short-form receipt usable and status 3 leaves only the credit pair, which
        /// PReselectFormas then enables.
        /// </summary>
        private void PrintCortaEF_Load(object sender, EventArgs e)
        {
            if (this.EfileConfirmado == 1)
            {
                this.checkBox6.Enabled = false;
                this.checkBox7.Enabled = false;
                this.checkBox8.Enabled = false;
                this.checkBox9.Enabled = false;
                this.checkBox10.Enabled = false;
                this.checkBox11.Enabled = false;
                this.checkBox12.Enabled = false;
                this.checkBox13.Enabled = false;
                this.checkBox14.Enabled = false;
                this.checkBox15.Enabled = false;
                this.checkBox16.Enabled = false;
                this.checkBox17.Enabled = false;
            }
            if (this.EfileConfirmado == 3)
            {
                this.checkBox6.Enabled = false;
                this.checkBox7.Enabled = false;
                this.checkBox8.Enabled = false;
                this.checkBox9.Enabled = false;
                this.checkBox10.Enabled = false;
                this.checkBox11.Enabled = false;
                this.checkBox12.Enabled = false;
                this.checkBox13.Enabled = false;
                this.checkBox14.Enabled = false;
                this.checkBox15.Enabled = false;
                this.checkBox182.Enabled = false;
            }
            // AUTO SELECT keeps its default visibility here, so preselection runs on every load
            // unless a caller hides that box first.
            if (this.checkBox5.Visible)
            {
                this.PReselectFormas();
            }
        }

        /// <summary>
        /// Tax year, stored in ano and copied into the generator for the main page batch only.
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

        /// <summary>
        /// Client id, which starts every record key; for example, the Anejo A key is this value
        /// followed by dt.AnejA.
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

        /// <summary>
        /// Filing status, read at load and at print time. 1 allows the short-form receipt, 3
        /// switches to the senior credit forms and its receipt, and 0 is the only value that lets
        /// CH be preselected.
        /// </summary>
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

        /// <summary>
        /// Passed with every record read and copied into each generator and receipt object.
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
    }
}
