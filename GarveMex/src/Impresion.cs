/*
 * Handles the print button of the Impresion form. For each group of ticked check boxes it reads
 * the client's saved records through c.BinRecordLectorI and hands them to a matching PDF generator
 * object. It then starts AcroRd32.exe with the produced file, either to open it or, with /p, to
 * print it. The blocks run one after another in a fixed order on the UI thread and share state:
 * the intros record read once at the top, the 270-slot blank array used as fallback, the chosen
 * output folder, lenguaje, form fields such as TipodeEstadoSituacion, and check boxes that one
 * block clears before a later block reads them. checkBox59 switches every block to blank forms,
 * each block unticks its own boxes when done, and any exception ends the run and goes to c.trampa.
 */
namespace GarveMex
{
	using System;
	using System.Windows.Forms;
	using System.ComponentModel;
	using System.Web;
	using automlib;
	using tributalib;

	public partial class Impresion : System.Windows.Forms.Form
	{

        /// <summary>
        /// Runs entirely inside the click event with no background thread. Every read, every
        /// generator call and every reader launch happens in sequence, so a later block starts only
        /// after the earlier block's generator has returned and its reader process has been
        /// started. Blocks are independent objects, but they read and write the same form fields
        /// and check boxes, so moving a block changes what later blocks see.
        /// </summary>
        private void button8_Click(object sender, EventArgs e)
        {
            // A single try covers every block, so an exception thrown in one block skips every
            // block after it. PDFs already produced and reader processes already launched by
            // earlier blocks are left as they are, and check boxes already cleared stay cleared.
            try {
                // Lets pending window messages run, such as the repaint after the button press,
                // before the long synchronous work begins and holds the message loop until the
                // method returns.
                Application.DoEvents();
                FormFavorEsperer espera = new FormFavorEsperer();
                // The waiting form becomes an MDI child of the same parent as this form, so it
                // appears inside the same main window; it is closed through parar near the end of
                // the try block.
                espera.MdiParent = this.MdiParent;
                espera.Show();
                // checkBox113 asks for an export folder. When the dialog leaves SelectedPath empty
                // nothing changes here, and each generator keeps the output path it is given
                // further down.
                if (checkBox113.Checked == true)
                {
                    folderBrowserDialog1.Description = "Favor de escoger le Folder para exportar los PDF's";
                    // The dialog's return value is not checked; only SelectedPath decides whether
                    // a folder counts as chosen.
                    folderBrowserDialog1.ShowDialog(this);
                    if (folderBrowserDialog1.SelectedPath != "")
                    {
                        // aDirectorio and adondevaElPDF are fields of the form. Nothing in this
                        // method sets aDirectorio back to false, so once a folder has been picked
                        // it keeps being applied to every generator on later clicks as well.
                        aDirectorio = true;
                        adondevaElPDF = folderBrowserDialog1.SelectedPath;
                        // Ends the folder path with a backslash, so the string is ready to have a
                        // file name appended directly. Example: a selected folder D:\Salida
                        // becomes D:\Salida\ here.
                        adondevaElPDF += "\\";
                    }
                }
                // checkBox24 forces lenguaje to 0 for every generator below that takes it. It also
                // unticks checkBox58, whose state is later passed on as the guardaoborra flag and
                // as the last argument of the dependants sheets, so with checkBox24 ticked that
                // flag is always false for this run.
                if (checkBox24.Checked == true)
                {
                    lenguaje = 0;
                    checkBox58.Checked = false;
                }
                //llamada nueva a los intros==============================================
                string[] intros = new string[20];
                // c.encripta is state on c that every BinRecordLectorI call sees. It is switched
                // on only for the intros read and off right after, so every later read in this
                // method runs with it off. Several blocks set it to false again before their own
                // reads, which keeps those reads in that mode whatever ran before them.
                c.encripta = true;
                // Record keys are the client id in clien joined to a record name from dt. intros
                // is read once here and passed unchanged to nearly every generator below. A null
                // return means the record could not be read, and the blank array then stands in
                // for it.
                intros = c.BinRecordLectorI((clien + dt.Intro), Servidor);
                c.encripta = false;
                //ahora arrelgamos o generamos un intro nuevo con blancos
                string[] dataenblanco = new string[270];
                // dataenblanco, created just above, is the fallback for every missing record and
                // the content of every form in blank mode. All fallbacks below assign this one
                // array by reference rather than a copy, so a slot written through any of them,
                // such as slot 0 set to dt.DSP, is then seen through every other variable holding
                // this array in the rest of the run. The loop fills all 270 slots with four
                // spaces, so any index from 0 to 269 reads a string and never null.
                for (int borro = 0; borro < dataenblanco.Length; borro++)
                {
                    dataenblanco[borro] = "    ";//agregando 4 blancos a cada case
                }
                // checkBox59 is the blank-forms switch: here it discards the intros just read, so
                // even the client header fields print empty. The null check after it gives the
                // same result when the intros record cannot be read.
                if (checkBox59.Checked == true)
                {
                    intros = dataenblanco;
                }
                if (intros == null)
                {
                    intros = dataenblanco;
                }
                //===================================================================
                //inicio de los pdf's
                //===================================================================
                string[] dataTo = new string[100];
                // dataTo and dataTo1040 are shared locals reused by many blocks below. Each block
                // assigns them again by a read before use, so the 100-slot arrays created here are
                // replaced at the first read.
                string[] dataTo1040 = new string[100];
                bool conyuge115 = checkBox115.Checked;
                // execu opens the first 1040 block when any of its five boxes is ticked.
                // checkBox115 on its own also opens it; then no Pajinas page is marked, but the
                // records, the percentage and the spouse flag are still prepared and Foma1040PR is
                // still called.
                bool execu = false;//primera hojas 1040
                if (checkBox21.Checked == true){execu = true;}
                if (checkBox36.Checked == true){execu = true;}
                if (checkBox115.Checked == true){execu = true;}
                if (checkBox47.Checked == true){execu = true;}
                if (checkBox48.Checked == true){execu = true;}
                if (execu == true)
                {
                    //comienzo del codigo para la forma normal
                    Clas1040PR Formapdf1040ParcialPR = new Clas1040PR();
                    // Clas1040PR takes most of its inputs through fields set before Foma1040PR is
                    // called. dataS is the main record and dcb the companion record whose slots 5
                    // and 6 are compared with "1" below; both are always read whatever page boxes
                    // are ticked.
                    string[] dataS = c.BinRecordLectorI((clien + dt.Forma1040), Servidor);
                    string[] dcb = c.BinRecordLectorI((clien + dt.Forma1040cb), Servidor);
                    //hojas nuevas
                    string[] dataS2 = dataenblanco;
                    string[] dataS3 = dataenblanco;
                    string[] dataS4 = dataenblanco;
                    if (checkBox21.Checked == true)
                    {
                        // Pajinas marks which page numbers to output, using indexes 1 to 4 for
                        // checkBox21, checkBox36, checkBox47 and checkBox48 in that order.
                        Formapdf1040ParcialPR.Pajinas[1] = true;
                    }
                    if (checkBox36.Checked == true)
                    {
                        Formapdf1040ParcialPR.Pajinas[2] = true;
                        dataS2 = c.BinRecordLectorI((clien + dt.Forma10402), Servidor);
                        // With checkBox115 ticked the C variant of the page 2 record replaces the
                        // plain one read just above. The same rule applies to pages 3 and 4 below.
                        if (checkBox115.Checked == true)
                        {
                            dataS2 = c.BinRecordLectorI((clien + dt.Forma10402C), Servidor);

                        }
                    }
                    if (checkBox47.Checked == true)
                    {
                        Formapdf1040ParcialPR.Pajinas[3] = true;
                        dataS3 = c.BinRecordLectorI((clien + dt.Forma10403), Servidor);
                        if (checkBox115.Checked == true)
                        {
                            dataS3 = c.BinRecordLectorI((clien + dt.Forma10403C), Servidor);
                        }
                    }
                    if (checkBox48.Checked == true)
                    {
                        Formapdf1040ParcialPR.Pajinas[4] = true;
                        dataS4 = c.BinRecordLectorI((clien + dt.Forma10404), Servidor);
                        if (checkBox115.Checked == true)
                        {
                            dataS4 = c.BinRecordLectorI((clien + dt.Forma10404C), Servidor);
                        }
                    }
                    // A partial percentage is used only when both records were read and dcb slot 6
                    // is exactly "1"; otherwise porciento is 100. The check runs before the null
                    // fallbacks, so a missing dcb or dataS always gives 100.
                    if (dcb != null && dataS != null && dcb[6] == "1")
                    {
                        //calculo para el porcentage de pagar en la parte de liquidacion
                        Formapdf1040ParcialPR.porciento = c.tranformacadeainte(dataS[29]);
                        // porciento takes what c.tranformacadeainte returns for slot 29 of the
                        // main record, or for slot 35 when checkBox115 is ticked. In that branch
                        // pages 2 to 4 are read again from the plain keys, replacing any C
                        // variants read above, whether or not their page boxes were ticked. Trace:
                        // checkBox115 and checkBox36 ticked with dcb slot 6 "1" reads dataS2 from
                        // Forma10402C first, then again from Forma10402, and the second read is
                        // what Foma1040PR gets.
                        if (checkBox115.Checked == true)
                        {
                            Formapdf1040ParcialPR.porciento = c.tranformacadeainte(dataS[35]);
                            dataS2 = c.BinRecordLectorI((clien + dt.Forma10402), Servidor);
                            dataS3 = c.BinRecordLectorI((clien + dt.Forma10403), Servidor);
                            dataS4 = c.BinRecordLectorI((clien + dt.Forma10404), Servidor);
                        }
                    }
                    else
                    {
                        // 100 is also the result when dcb slot 6 holds anything other than "1",
                        // including the four-space blank string.
                        Formapdf1040ParcialPR.porciento = 100;
                    }
                    // conyugeSy is set to true only when dcb slot 5 is "1" and checkBox115 is
                    // ticked; in every other case it keeps the value the new object starts with.
                    if (dcb != null && dcb[5] == "1")
                    {
                        if (checkBox115.Checked == true)
                        {
                            Formapdf1040ParcialPR.conyugeSy = true;
                        }
                    }
                    //comienzo de pasar los elementos al objeto pdf
                    if (checkBox59.Checked == true)
                    {
                        // Blank mode runs after every read and after the percentage step, so
                        // porciento still comes from the real record while all page contents are
                        // blank. dcb is blanked too, but its slots 5 and 6 were already compared
                        // above.
                        dataS = dataenblanco;
                        dcb = dataenblanco;
                        dataS2 = dataenblanco;
                        dataS3 = dataenblanco;
                        dataS4 = dataenblanco;
                    }
                    // Null fallbacks run after blank mode, so every array handed to Foma1040PR is
                    // non-null and has at least the slots of whatever record was read.
                    if (dataS == null)
                    {
                        dataS = dataenblanco;
                    }
                    if (dcb == null)
                    {
                        dcb = dataenblanco;
                    }
                    if (dataS2 == null)
                    {
                        dataS2 = dataenblanco;
                    }
                    if (dataS3 == null)
                    {
                        dataS3 = dataenblanco;
                    }
                    if (dataS4 == null)
                    {
                        dataS4 = dataenblanco;
                    }
                    // c.encripta is set off on both sides of the dataslis read, so that read runs
                    // in the same mode regardless of what earlier code left on c. dataslis comes
                    // from the Forma1040DP record and gets the blank array when it cannot be read.
                    c.encripta = false;
                    Formapdf1040ParcialPR.dataslis = c.BinRecordLectorI((clien + dt.Forma1040DP), Servidor);
                    c.encripta = false;
                    if (Formapdf1040ParcialPR.dataslis == null)
                    {
                        Formapdf1040ParcialPR.dataslis = dataenblanco;
                    }
                    // The five page boxes are cleared before generation, so they are unticked even
                    // when Foma1040PR fails and a retry needs them ticked again.
                    checkBox21.Checked = false;
                    checkBox36.Checked = false;
                    checkBox115.Checked = false;
                    checkBox47.Checked = false;
                    checkBox48.Checked = false;
                    // Captured here rather than at the top because checkBox58 may already have
                    // been unticked by checkBox24 earlier in this method.
                    bool guardaoborra = checkBox58.Checked;
                    // Topesegurososial, Vercionestudiantyl and datasalidasyactivado are form
                    // fields copied onto the generator; of all the blocks only this first one
                    // passes Topesegurososial.
                    Formapdf1040ParcialPR.Topesegurososial = Topesegurososial;
                    Formapdf1040ParcialPR.Vercionestudiantyl = Vercionestudiantyl;
                    Formapdf1040ParcialPR.datasalidasyactivado = datasalidasyactivado;
                    // Output goes to c.DirecionDataI unless an export folder was chosen, in which
                    // case the next lines replace it with adondevaElPDF.
                    Formapdf1040ParcialPR.Direcion_Generar_pdf = c.DirecionDataI;
                    if (aDirectorio == true)
                    {
                        Formapdf1040ParcialPR.Direcion_Generar_pdf = adondevaElPDF;
                    }
                    string Accion = "";
                    // The generator gets the client id in clien and Servidor, the same values used
                    // for the reads here.
                    Formapdf1040ParcialPR.Clientid = clien;
                    Formapdf1040ParcialPR.Servidor = Servidor;
                    string[] dataPX = c.BinRecordLectorI((clien + dt.For1040hojatrab), Servidor);
                    // Foma1040PR returns true when the PDF was produced; pdf_generado then holds
                    // the file path used to build the reader arguments. The literal 1 and
                    // guardaoborra are passed through as they are.
                    if (Formapdf1040ParcialPR.Foma1040PR(dataS, dcb, intros, 1, dataPX,guardaoborra) == true)
                    {

                        // Reader launch: with radioButton1 ticked the arguments are only the file
                        // path, which opens the PDF; otherwise they are /p followed by the path,
                        // which asks Acrobat Reader to print it. Every later block repeats this
                        // pattern with its own generator and a new launcher object.
                        string pro = "AcroRd32.exe";
                        if (radioButton1.Checked == true)
                        {
                            Accion = Formapdf1040ParcialPR.pdf_generado;
                        }
                        else
                        {
                            Accion = " /p " + Formapdf1040ParcialPR.pdf_generado;
                        }
                        automlib.lasador_de_programas process = new automlib.lasador_de_programas(pro, Accion, true, "");
                        process.Launch();
                    }
                    else
                    {

                        // A false return is reported as a likely lock on the file by the reader,
                        // naming pdf_generado; the run then goes on to the next block without
                        // retrying.
                        MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + Formapdf1040ParcialPR.pdf_generado + " abierto, \n verificar y intentar de nuevo.??");
                    }
                }

                //===========================================================
                //comienzo de hoja de creditos de dependientes
                //===========================================================
                if (checkBox118.Checked == true)
                {

                    // The dependants credit sheet uses its own Clas1040PR. Direcion_Generar_pdf is
                    // set only when an export folder was chosen; otherwise the object's own
                    // starting value is used.
                    Clas1040PR dependienteshoja = new Clas1040PR();
                    dependienteshoja.Vercionestudiantyl = Vercionestudiantyl;
                    dependienteshoja.datasalidasyactivado = datasalidasyactivado;
                    if (aDirectorio == true)
                    {
                        dependienteshoja.Direcion_Generar_pdf = adondevaElPDF;
                    }
                    string Accion = "";
                    // Reads the same work-sheet record that the first block passed as dataPX, here
                    // with blank-mode and null fallbacks before use.
                    string[] dataP10 = c.BinRecordLectorI((clien + dt.For1040hojatrab), Servidor);
                    if (checkBox59.Checked == true)
                    {
                        dataP10 = dataenblanco;
                    }
                    if (dataP10 == null)
                    {
                        dataP10 = dataenblanco;
                    }

                    // The third argument is whatever c.tranformacadeainte returns for the text
                    // "100", the fourth is always true, and checkBox58 is read live, so it is
                    // false if checkBox24 unticked it at the top.
                    if (dependienteshoja.Foma1040P4Hojacreditodep(dataP10, intros, c.tranformacadeainte("100"), true, checkBox58.Checked) == true)
                    {
                        string pro = "AcroRd32.exe";
                        if (radioButton1.Checked == true)
                        {
                            Accion = dependienteshoja.pdf_generado;
                        }
                        else
                        {
                            Accion = " /p " + dependienteshoja.pdf_generado;
                        }
                        automlib.lasador_de_programas process = new automlib.lasador_de_programas(pro, Accion, true, "");
                        process.Launch();
                    }
                    else
                    {
                        MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + dependienteshoja.pdf_generado + " abierto, \n verificar y intentar de nuevo.??");
                    }
                    //===============================
                    checkBox118.Checked = false;
                }
                if (checkBox34.Checked == true)
                {
                    
                    // Same setup as the sheet above, calling the US method of Clas1040PR. Ticking
                    // both checkBox118 and checkBox34 produces two separate PDFs from the same
                    // record.
                    Clas1040PR dependienteshoja = new Clas1040PR();
                    dependienteshoja.Vercionestudiantyl = Vercionestudiantyl;
                    dependienteshoja.datasalidasyactivado = datasalidasyactivado;
                    if (aDirectorio == true)
                    {
                        dependienteshoja.Direcion_Generar_pdf = adondevaElPDF;
                    }
                    string Accion = "";
                    string[] dataP10 = c.BinRecordLectorI((clien + dt.For1040hojatrab), Servidor);
                    if (checkBox59.Checked == true)
                    {
                        dataP10 = dataenblanco;
                    }
                    if (dataP10 == null)
                    {
                        dataP10 = dataenblanco;
                    }
                    
                    if (dependienteshoja.Foma1040P4HojacreditodepUS(dataP10, intros, c.tranformacadeainte("100"), true, checkBox58.Checked) == true)
                    {
                        string pro = "AcroRd32.exe";
                        if (radioButton1.Checked == true)
                        {
                            Accion = dependienteshoja.pdf_generado;
                        }
                        else
                        {
                            Accion = " /p " + dependienteshoja.pdf_generado;
                        }
                        automlib.lasador_de_programas process = new automlib.lasador_de_programas(pro, Accion, true, "");
                        process.Launch();
                    }
                    else
                    {
                        MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + dependienteshoja.pdf_generado + " abierto, \n verificar y intentar de nuevo.??");
                    }
                    //===============================
                    checkBox34.Checked = false;
                }
                //===========================================================
                bool ejecuta1040Regular = false;
                // Any of these thirteen boxes opens the regular 1040 block; inside it, each box
                // selects its own entry of hojas and the data that goes with it.
                if (checkBox117.Checked == true) { ejecuta1040Regular = true; }
                if (checkBox166.Checked == true) { ejecuta1040Regular = true; }
                if (checkBox167.Checked == true) { ejecuta1040Regular = true; }
                if (checkBox173.Checked == true) { ejecuta1040Regular = true; }
                if (checkBox116.Checked == true) { ejecuta1040Regular = true; }
                if (checkBox168.Checked == true) { ejecuta1040Regular = true; }
                if (checkBox169.Checked == true) { ejecuta1040Regular = true; }
                if (checkBox223.Checked == true) { ejecuta1040Regular = true; }
                if (checkBox189.Checked == true) { ejecuta1040Regular = true; }
                if (checkBox20.Checked == true) { ejecuta1040Regular = true; }
                if (checkBox19.Checked == true) { ejecuta1040Regular = true; }
                if (checkBox22.Checked  == true) { ejecuta1040Regular = true; }
                if (checkBox37.Checked == true) { ejecuta1040Regular = true; }
                if (ejecuta1040Regular == true)
                {
                    Class1040regu formapdfregulardcinco = new Class1040regu();
                    // hojas is the page map handed to c1040regu: 26 entries, index 0 unused.
                    // Indexes set here: 1 checkBox166, 2 checkBox167, 3 checkBox117, 4
                    // checkBox173, 5 checkBox116, 6 checkBox168, 7 checkBox169, 8 checkBox223, 9
                    // checkBox189, 10 checkBox19, 11 checkBox22, 12 checkBox20, 13 checkBox27, 14
                    // checkBox35, 15 checkBox28, 16 checkBox29, 17 checkBox31, 18 checkBox32, 19
                    // checkBox33, 20 checkBox37. Entries never set stay false.
                    bool[] hojas = new bool[26];
                    if (checkBox166.Checked == true) { hojas[1] = true; } else { hojas[1] = false; }
                    if (checkBox167.Checked == true) { hojas[2] = true; } else { hojas[2] = false; }
                    //====================================
                    formapdfregulardcinco.Datas = c.BinRecordLectorI(clien + "B" + dt.AnejDETA7, Servidor);
                    // Datas is always read, from the key with B inserted between client id and
                    // record name, and falls back to the blank array when missing.
                    if (formapdfregulardcinco.Datas == null)
                    {
                        formapdfregulardcinco.Datas = dataenblanco;
                    }
                    if (checkBox117.Checked == true)
                    {
                        formapdfregulardcinco.AnejoC = c.BinRecordLectorI(clien + dt.Forma1040AneC, Servidor);
                        if (formapdfregulardcinco.AnejoC == null)
                        {
                            formapdfregulardcinco.AnejoC = dataenblanco;
                            // When the schedule C record is missing, slot 0 of the shared blank
                            // array is set to dt.DSP. From here on every variable holding
                            // dataenblanco, intros included when it was blanked, reads dt.DSP in
                            // slot 0.
                            formapdfregulardcinco.AnejoC[0] = dt.DSP;
                        }
                        hojas[3] = true;
                    }
                    else
                    {
                        hojas[3] = false;
                    }
                    if (checkBox173.Checked == true)
                    {
                        // The 1116 record in blank mode is replaced and marked with dt.DSP in slot
                        // 0, the same result as a missing record.
                        formapdfregulardcinco.Anejo116 = c.BinRecordLectorI(clien + dt.Forma1116, Servidor);
                        if (checkBox59.Checked == true)
                        {
                            formapdfregulardcinco.Anejo116 = dataenblanco;
                            formapdfregulardcinco.Anejo116[0] = dt.DSP;
                        }
                        if (formapdfregulardcinco.Anejo116 == null)
                        {
                            formapdfregulardcinco.Anejo116 = dataenblanco;
                            formapdfregulardcinco.Anejo116[0] = dt.DSP;
                        }
                        // Each schedule box is unticked as soon as its data is gathered, before
                        // c1040regu runs, so it stays cleared even if generation fails.
                        checkBox173.Checked = false;
                        hojas[4] = true;
                    }
                    if (checkBox116.Checked == true)
                    {
                        formapdfregulardcinco.Anejo8812 = c.BinRecordLectorI(clien + dt.Forma8812, Servidor);
                        if (checkBox59.Checked == true)
                        {
                            formapdfregulardcinco.Anejo8812 = dataenblanco;
                        }
                        if (formapdfregulardcinco.Anejo8812 == null)
                        {
                            formapdfregulardcinco.Anejo8812 = dataenblanco;
                        }
                        checkBox116.Checked = false;
                        hojas[5] = true;
                    }
                    // Schedules A and B are read together when either box is ticked; hojas 6 and 7
                    // tell the generator which of the two to output.
                    if (checkBox168.Checked == true || checkBox169.Checked == true)
                    {
                        if (checkBox168.Checked == true) { hojas[6] = true; } else { hojas[6] = false; }
                        if (checkBox169.Checked == true) { hojas[7] = true; } else { hojas[7] = false; }
                        formapdfregulardcinco.AnejoA = c.BinRecordLectorI(clien + dt.Forma1040aA, Servidor);
                        formapdfregulardcinco.AnejoB = c.BinRecordLectorI(clien + dt.Forma1040aB, Servidor);
                        if (checkBox59.Checked == true)
                        {
                            formapdfregulardcinco.AnejoA = dataenblanco;
                            formapdfregulardcinco.AnejoB = dataenblanco;
                        }
                        if (formapdfregulardcinco.AnejoA == null)
                        {
                            formapdfregulardcinco.AnejoA = dataenblanco;
                        }
                        if (formapdfregulardcinco.AnejoB == null)
                        {
                            formapdfregulardcinco.AnejoB = dataenblanco;
                        }
                    }
                    if (checkBox223.Checked == true)
                    {
                        hojas[8] = true;
                        // The AnejoALTERNA page is filled from the Forma6251 record, with blank
                        // and null fallbacks.
                        formapdfregulardcinco.AnejoALTERNA = c.BinRecordLectorI(clien + dt.Forma6251, Servidor);
                        if (checkBox59.Checked == true)
                        {
                            formapdfregulardcinco.AnejoALTERNA = dataenblanco;
                            formapdfregulardcinco.AnejoALTERNA = dataenblanco;
                        }
                        if (formapdfregulardcinco.AnejoALTERNA == null)
                        {
                            formapdfregulardcinco.AnejoALTERNA = dataenblanco;
                        }
                        checkBox223.Checked = false;
                    }
                    if (checkBox189.Checked == true)
                    {
                        // conyugeSy here takes the state checkBox115 had before the first 1040
                        // block cleared it.
                        formapdfregulardcinco.conyugeSy = conyuge115;
                        hojas[9] = true;
                        formapdfregulardcinco.AnejoSE = c.BinRecordLectorI(clien + dt.FormaSE, Servidor);
                        if (checkBox59.Checked == true)
                        {
                            formapdfregulardcinco.AnejoSE = dataenblanco;
                            formapdfregulardcinco.AnejoSE = dataenblanco;
                        }
                        if (formapdfregulardcinco.AnejoSE == null)
                        {
                            formapdfregulardcinco.AnejoSE = dataenblanco;
                        }
                        checkBox189.Checked = false;
                    }
                    if (checkBox19.Checked == true)
                    {
                        c.encripta = false;
                        hojas[10] = true;
                        formapdfregulardcinco.Anejo67 = c.BinRecordLectorI(clien + dt.Forma8867, Servidor);
                        if (checkBox59.Checked == true)
                        {
                            formapdfregulardcinco.Anejo67 = dataenblanco;
                            formapdfregulardcinco.Anejo67 = dataenblanco;
                        }
                        if (formapdfregulardcinco.Anejo67 == null)
                        {
                            formapdfregulardcinco.Anejo67 = dataenblanco;
                        }
                        checkBox19.Checked = false;
                    }
                    if (checkBox22.Checked == true)
                    {
                        // Inverter is set from checkBox171 here, in the 1040v block and again
                        // after the schedules are gathered, so its final value is checkBox171 in
                        // every case.
                        formapdfregulardcinco.Inverter = checkBox171.Checked;
                        c.encripta = false;
                        hojas[11] = true;
                        // The extension page of this block reads the key with f inserted between
                        // client id and record name, a different record from the ones the
                        // extension blocks further down read.
                        formapdfregulardcinco.Anejo4868 = c.BinRecordLectorI(clien + "f" + dt.AneProroga, Servidor);
                        if (checkBox59.Checked == true)
                        {
                            formapdfregulardcinco.Anejo4868 = dataenblanco;
                            formapdfregulardcinco.Anejo4868 = dataenblanco;
                        }
                        if (formapdfregulardcinco.Anejo4868 == null)
                        {
                            formapdfregulardcinco.Anejo4868 = dataenblanco;
                        }
                        checkBox22.Checked = false;
                    }
                    if (checkBox20.Checked == true)
                    {
                        formapdfregulardcinco.Inverter = checkBox171.Checked;
                        c.encripta = false;
                        hojas[12] = true;
                        // The Anejovvvv page comes from the Forma1040v record.
                        formapdfregulardcinco.Anejovvvv = c.BinRecordLectorI(clien + dt.Forma1040v, Servidor);
                        if (checkBox59.Checked == true)
                        {
                            formapdfregulardcinco.Anejovvvv = dataenblanco;
                            formapdfregulardcinco.Anejovvvv = dataenblanco;
                        }
                        if (formapdfregulardcinco.Anejovvvv == null)
                        {
                            formapdfregulardcinco.Anejovvvv = dataenblanco;
                        }
                        checkBox20.Checked = false;
                    }
                    if (checkBox27.Checked == true)
                    {
                        c.encripta = false;
                        hojas[13] = true;
                        // Schedule 1 copies: the first uses the plain Forma10401 key and the
                        // following ones insert 2 to 6 between client id and record name. Each
                        // copy fills its own field and sets hojas 13, 15, 16, 17, 18 or 19.
                        formapdfregulardcinco.Anejouno = c.BinRecordLectorI(clien + dt.Forma10401, Servidor);
                        if (checkBox59.Checked == true)
                        {
                            formapdfregulardcinco.Anejouno = dataenblanco;
                            formapdfregulardcinco.Anejouno = dataenblanco;
                        }
                        if (formapdfregulardcinco.Anejouno == null)
                        {
                            formapdfregulardcinco.Anejouno = dataenblanco;
                        }
                    }
                    if (checkBox28.Checked == true)
                    {
                        c.encripta = false;
                        hojas[15] = true;
                        formapdfregulardcinco.Anejodos = c.BinRecordLectorI(clien + "2" + dt.Forma10401, Servidor);
                        if (checkBox59.Checked == true)
                        {
                            formapdfregulardcinco.Anejodos = dataenblanco;
                            formapdfregulardcinco.Anejodos = dataenblanco;
                        }
                        if (formapdfregulardcinco.Anejodos == null)
                        {
                            formapdfregulardcinco.Anejodos = dataenblanco;
                        }
                    }
                    if (checkBox29.Checked == true)
                    {
                        c.encripta = false;
                        hojas[16] = true;
                        formapdfregulardcinco.Anejotres = c.BinRecordLectorI(clien + "3" + dt.Forma10401, Servidor);
                        if (checkBox59.Checked == true)
                        {
                            formapdfregulardcinco.Anejotres = dataenblanco;
                            formapdfregulardcinco.Anejotres = dataenblanco;
                        }
                        if (formapdfregulardcinco.Anejotres == null)
                        {
                            formapdfregulardcinco.Anejotres = dataenblanco;
                        }
                    }
                    if (checkBox31.Checked == true)
                    {
                        c.encripta = false;
                        hojas[17] = true;
                        formapdfregulardcinco.Anejocuatro = c.BinRecordLectorI(clien + "4" + dt.Forma10401, Servidor);
                        if (checkBox59.Checked == true)
                        {
                            formapdfregulardcinco.Anejocuatro = dataenblanco;
                            formapdfregulardcinco.Anejocuatro = dataenblanco;
                        }
                        if (formapdfregulardcinco.Anejocuatro == null)
                        {
                            formapdfregulardcinco.Anejocuatro = dataenblanco;
                        }
                    }
                    if (checkBox32.Checked == true)
                    {
                        c.encripta = false;
                        hojas[18] = true;
                        formapdfregulardcinco.Anejocinco = c.BinRecordLectorI(clien + "5" + dt.Forma10401, Servidor);
                        if (checkBox59.Checked == true)
                        {
                            formapdfregulardcinco.Anejocinco = dataenblanco;
                            formapdfregulardcinco.Anejocinco = dataenblanco;
                        }
                        if (formapdfregulardcinco.Anejocinco == null)
                        {
                            formapdfregulardcinco.Anejocinco = dataenblanco;
                        }
                    }
                    if (checkBox33.Checked == true)
                    {
                        c.encripta = false;
                        hojas[19] = true;
                        formapdfregulardcinco.Anejoseis = c.BinRecordLectorI(clien + "6" + dt.Forma10401, Servidor);
                        if (checkBox59.Checked == true)
                        {
                            formapdfregulardcinco.Anejoseis = dataenblanco;
                            formapdfregulardcinco.Anejoseis = dataenblanco;
                        }
                        if (formapdfregulardcinco.Anejoseis == null)
                        {
                            formapdfregulardcinco.Anejoseis = dataenblanco;
                        }
                    }
                    c.encripta = false;
                    // dataslis for the regular block is read from the same Forma1040DP record as
                    // in the first 1040 block, with the same fallback.
                    formapdfregulardcinco.dataslis = c.BinRecordLectorI(clien + dt.Forma1040DP, Servidor);
                    c.encripta = false;
                    if (formapdfregulardcinco.dataslis == null)
                    {
                        formapdfregulardcinco.dataslis = dataenblanco;
                    }
                    formapdfregulardcinco.Inverter = checkBox171.Checked;
                    if (checkBox35.Checked == true)
                    {
                        c.encripta = false;
                        hojas[14] = true;
                        // The 8863 page needs two records, the plain key and the one with 1
                        // inserted. If the first is missing both become blank; if only the second
                        // is missing, only it falls back.
                        formapdfregulardcinco.Anejo8863 = c.BinRecordLectorI(clien + dt.Forma8863, Servidor);
                        formapdfregulardcinco.Anejo8863P = c.BinRecordLectorI(clien + "1" + dt.Forma8863, Servidor);
                        if (checkBox59.Checked == true)
                        {
                            formapdfregulardcinco.Anejo8863P = dataenblanco;
                            formapdfregulardcinco.Anejo8863 = dataenblanco;
                        }
                        if (formapdfregulardcinco.Anejo8863 == null)
                        {
                            formapdfregulardcinco.Anejo8863 = dataenblanco;
                            formapdfregulardcinco.Anejo8863P = dataenblanco;
                        }
                        if (formapdfregulardcinco.Anejo8863P == null)
                        {
                            formapdfregulardcinco.Anejo8863P = dataenblanco;
                        }
                        checkBox20.Checked = false;
                    }
                    if (checkBox37.Checked == true)
                    {
                        formapdfregulardcinco.Anejo8879 = c.BinRecordLectorI(clien + dt.Forma8879, Servidor);
                        if (checkBox59.Checked == true)
                        {
                            formapdfregulardcinco.Anejo8879 = dataenblanco;
                            // In blank mode the 8879 record also gets dt.DSP in slot 0, the same
                            // marker used when the record is missing.
                            formapdfregulardcinco.Anejo8879[0] = dt.DSP;
                        }
                        if (formapdfregulardcinco.Anejo8879 == null)
                        {
                            formapdfregulardcinco.Anejo8879 = dataenblanco;
                            formapdfregulardcinco.Anejo8879[0] = dt.DSP;
                        }
                        checkBox37.Checked = false;
                        hojas[20] = true;
                    }
                   
                    // dataPT and dataPT2 are the main and companion regular 1040 records, passed
                    // as the first two arguments of c1040regu.
                    string[] dataPT = c.BinRecordLectorI((clien + dt.Forma1040R), Servidor);
                    string[] dataPT2 = c.BinRecordLectorI((clien + dt.Forma1040Rc), Servidor);
                    // Servidor is set on the generator alongside the client id in clien, which is
                    // passed as the last argument of c1040regu.
                    formapdfregulardcinco.Servidor = Servidor;
                    if (checkBox59.Checked == true)
                    {
                        dataPT = dataenblanco;
                    }
                    if (dataPT == null)
                    {
                        dataPT = dataenblanco;
                    }
                    if (dataPT2== null)
                    {
                        dataPT2 = dataenblanco;
                    }
                    formapdfregulardcinco.datasalidasyactivado = datasalidasyactivado;
                    formapdfregulardcinco.Direcion_Generar_pdf = c.DirecionDataI;
                    formapdfregulardcinco.Vercionestudiantyl = Vercionestudiantyl;
                    if (aDirectorio == true)
                    {
                        formapdfregulardcinco.Direcion_Generar_pdf = adondevaElPDF;
                    }
                    string Accion = "";
                    // formatosincero comes from checkBox9. c1040regu receives the two records,
                    // intros, lenguaje, the page map and clien.
                    formapdfregulardcinco.formatosincero = checkBox9.Checked;
                    if (formapdfregulardcinco.c1040regu(dataPT, dataPT2, intros, lenguaje, hojas, clien) == true)
                    {
                        string pro = "AcroRd32.exe";
                        if (radioButton1.Checked == true)
                        {
                            Accion = formapdfregulardcinco.pdf_generado;
                        }
                        else
                        {
                            Accion = " /p " + formapdfregulardcinco.pdf_generado;
                        }
                        automlib.lasador_de_programas process = new automlib.lasador_de_programas(pro, Accion, true, "");
                        process.Launch();

                    }
                    else
                    {
                        MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + formapdfregulardcinco.pdf_generado + " abierto, \n verificar y intentar de nuevo.??");
                    }
                    // These three boxes are the ones not cleared inside the block; they are
                    // unticked after generation whatever its result.
                    checkBox117.Checked = false;
                    checkBox166.Checked = false;
                    checkBox167.Checked = false;

                }
                //aqui comienza la forma de estimadas americanas==============================
                if (checkBox170.Checked == true)
                {
                    // Federal estimated payments use a new Class1040regu only for ESTimadaFed,
                    // which takes the Aemmendada record, intros, checkBox171 and lenguaje.
                    Class1040regu formapdfregulardcinco = new Class1040regu();
                    // The box is unticked before reading, so a failure still leaves it cleared.
                    checkBox170.Checked = false;
                    dataTo = c.BinRecordLectorI((clien + dt.Aemmendada), Servidor);
                    if (checkBox59.Checked == true)
                    {
                        dataTo = dataenblanco;
                    }
                    if (dataTo == null)
                    {
                        dataTo = dataenblanco;
                    }
                    formapdfregulardcinco.Vercionestudiantyl = Vercionestudiantyl;
                    formapdfregulardcinco.datasalidasyactivado = datasalidasyactivado;
                    string Accion = "";
                    formapdfregulardcinco.Direcion_Generar_pdf = c.DirecionDataI;
                    if (aDirectorio == true)
                    {
                        formapdfregulardcinco.Direcion_Generar_pdf = adondevaElPDF;
                    }
                    if (formapdfregulardcinco.ESTimadaFed(dataTo, intros, checkBox171.Checked, lenguaje) == true)
                    {
                        string pro = "AcroRd32.exe";
                        if (radioButton1.Checked == true)
                        {
                            Accion = formapdfregulardcinco.pdf_generado;
                        }
                        else
                        {
                            Accion = " /p " + formapdfregulardcinco.pdf_generado;
                        }
                        automlib.lasador_de_programas process;
                        process = new automlib.lasador_de_programas(pro, Accion, true, "");
                        process.Launch();

                    }
                    else
                    {
                        MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + formapdfregulardcinco.pdf_generado + " abierto, \n verificar y intentar de nuevo.??");
                    }
                    // checkBox171 is cleared only here, after the regular block and this one have
                    // both read it; moving this line earlier would turn Inverter and the
                    // ESTimadaFed flag false.
                    checkBox171.Checked = false;

                }
                // prev opens the extension block when any of four boxes is ticked: 54 and 87
                // request the Spanish copy, 57 and 88 the English one. vSpanish and vEnglish can
                // both be true in one call.
                bool prev = false;

                //aqui comeinza el bloque de la prorrroga
                //============================================================
                if (checkBox57.Checked == true || checkBox88.Checked == true) { prev = true; }
                if (checkBox54.Checked == true || checkBox87.Checked == true) { prev = true; }
                if (prev == true)
                {
                    bool vSpanish = false;
                    bool vEnglish = false;
                    if (checkBox54.Checked == true || checkBox87.Checked == true) { vSpanish = true; }
                    if (checkBox57.Checked == true || checkBox88.Checked == true) { vEnglish = true; }
                    // Classprorogapdf gets Direcion_Generar_pdf only when an export folder was
                    // chosen; otherwise the object's own starting value is used.
                    Classprorogapdf formaproroga = new Classprorogapdf();
                    // Uses the plain AneProroga record; the block for checkBox7 reads the key with
                    // 1 inserted.
                    dataTo = c.BinRecordLectorI((clien + dt.AneProroga), Servidor);
                    if (checkBox59.Checked == true)
                    {
                        dataTo = dataenblanco;
                    }
                    if (dataTo == null)
                    {
                        dataTo = dataenblanco;
                    }
                    formaproroga.Vercionestudiantyl = Vercionestudiantyl;
                    formaproroga.datasalidasyactivado = datasalidasyactivado;
                    string Accion = "";
                    if (aDirectorio == true)
                    {
                        formaproroga.Direcion_Generar_pdf = adondevaElPDF;
                    }
                    // TipoPlanilla is a form field passed through unchanged, together with the two
                    // language flags.
                    if (formaproroga.proroga_pdf(dataTo, intros, TipoPlanilla, vSpanish, vEnglish) == true)
                    {
                        string pro = "AcroRd32.exe";
                        if (radioButton1.Checked == true)
                        {
                            Accion = formaproroga.pdf_generado;
                        }
                        else
                        {
                            Accion = " /p " + formaproroga.pdf_generado;
                        }
                        automlib.lasador_de_programas process = new automlib.lasador_de_programas(pro, Accion, true, "");
                        process.Launch();
                    }
                    else
                    {
                        MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + formaproroga.pdf_generado + " abierto, \n verificar y intentar de nuevo.??");
                    }
                    checkBox54.Checked = false;
                    checkBox87.Checked = false;
                }
                //=====================================================
                if (checkBox7.Checked == true)
                {
                    //===========================================================================
                    Classprorogapdf formaproroga = new Classprorogapdf();
                    // The second extension form reads the key with 1 inserted and calls
                    // proroga_pdf1, which takes the same inputs without language flags.
                    dataTo = c.BinRecordLectorI((clien + "1" + dt.AneProroga), Servidor);
                    if (checkBox59.Checked == true)
                    {
                        dataTo = dataenblanco;
                    }
                    if (dataTo == null)
                    {
                        dataTo = dataenblanco;
                    }
                    formaproroga.Vercionestudiantyl = Vercionestudiantyl;
                    formaproroga.datasalidasyactivado = datasalidasyactivado;
                    string Accion = "";
                    if (aDirectorio == true)
                    {
                        formaproroga.Direcion_Generar_pdf = adondevaElPDF;
                    }
                    if (formaproroga.proroga_pdf1(dataTo, intros, TipoPlanilla) == true)
                    {

                        string pro = "AcroRd32.exe";
                        if (radioButton1.Checked == true)
                        {
                            Accion = formaproroga.pdf_generado;
                        }
                        else
                        {
                            Accion = " /p " + formaproroga.pdf_generado;
                        }
                        automlib.lasador_de_programas process = new automlib.lasador_de_programas(pro, Accion, true, "");
                        process.Launch();
                    }
                    else
                    {

                        MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + formaproroga.pdf_generado + " abierto, \n verificar y intentar de nuevo.??");
                    }
                    //===========================================================================
                    checkBox7.Checked = false;

                }

                //Extensiones Estimadas

                if (checkBox55.Checked == true || checkBox79.Checked == true)
                {
                    //===========================================================================
                    ClassFormalargNew forextesnsiones = new ClassFormalargNew();
                    // Estimated payment extension: checkBox55 is cleared at once, while checkBox79
                    // is cleared only after generation because it is still needed as the third
                    // argument of Estimada.
                    checkBox55.Checked = false;
                    dataTo = c.BinRecordLectorI((clien + dt.Aemmendada), Servidor);
                    if (checkBox79.Checked == true)
                    {
                        // This read uses the same key as the line above, so dataTo is the same
                        // record whether or not checkBox79 is ticked; the box changes only the
                        // flag passed to Estimada.
                        dataTo = c.BinRecordLectorI((clien + dt.Aemmendada), Servidor);
                    }
                    if (checkBox59.Checked == true)
                    {
                        dataTo = dataenblanco;
                    }
                    if (dataTo == null)
                    {
                        dataTo = dataenblanco;
                    }
                    forextesnsiones.datasalidasyactivado = datasalidasyactivado;
                    string Accion = "";
                    // Output path, student flag and datasalidasyactivado are set the same way as
                    // in the other blocks, before the export folder override.
                    forextesnsiones.Direcion_Generar_pdf = c.DirecionDataI;
                    forextesnsiones.Vercionestudiantyl = Vercionestudiantyl;
                    if (aDirectorio == true)
                    {
                        forextesnsiones.Direcion_Generar_pdf = adondevaElPDF;
                    }
                    if (forextesnsiones.Estimada(dataTo, intros, checkBox79.Checked, lenguaje) == true)
                    {
                        string pro = "AcroRd32.exe";
                        if (radioButton1.Checked == true)
                        {
                            Accion = forextesnsiones.pdf_generado;
                        }
                        else
                        {
                            Accion = " /p " + forextesnsiones.pdf_generado;
                        }
                        automlib.lasador_de_programas process = new automlib.lasador_de_programas(pro, Accion, true, "");
                        process.Launch();
                    }
                    else
                    {
                        MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + forextesnsiones.pdf_generado + " abierto, \n verificar y intentar de nuevo.??");
                    }
                    //===========================================================================
                    checkBox79.Checked = false;

                }     
                //comiezan corporaciones ETAt financiero
                if (checkBox75.Checked == true)
                {
                    Class_DE formato2 = new Class_DE();
                    //===========================================================================
                    formato2.Clientid = Clientid;
                    // Class_DE receives client id, flags, Ano and the state records through
                    // fields; the generator method then takes only a few arguments.
                    formato2.datasalidasyactivado = datasalidasyactivado;
                    formato2.Vercionestudiantyl = Vercionestudiantyl;
                    formato2.Ano = Ano;
                    formato2.datas2 = c.BinRecordLectorI((clien + dt.DepartamentoEstado2), Servidor);
                    // formato2 receives TipodeEstadoSituacion before checkBox143 and checkBox140
                    // change the field, so the new value reaches only blocks that run later.
                    // Trace: field at 1 and checkBox143 ticked give this call 1, then the field
                    // becomes 2 and the checkBox86 block below passes 2.
                    formato2.TipodeEstadoSituacion = TipodeEstadoSituacion;
                    checkBox75.Checked = false;
                    formato2.datas = c.BinRecordLectorI((clien + dt.DepartamentoEstado), Servidor);
                    if (formato2.datas == null)
                    {
                        formato2.datas = dataenblanco;
                    }
                    if (formato2.datas2 == null)
                    {
                        formato2.datas2 = dataenblanco;
                    }
                    // datasFinance defaults to the FormaCorp1 record; checkBox143 switches it to
                    // FormaSoci1 and checkBox140 to informCurp2. When both are ticked, the later
                    // 140 read wins and the field ends at 4.
                    formato2.datasFinance = c.BinRecordLectorI((clien + dt.FormaCorp1), Servidor);
                    if (checkBox143.Checked == true)
                    {
                        TipodeEstadoSituacion = 2;
                        formato2.datasFinance = c.BinRecordLectorI((clien + dt.FormaSoci1), Servidor);
                    }
                    //nuevo del depatamento de estado
                    if (checkBox140.Checked == true)
                    {
                        TipodeEstadoSituacion = 4;
                        formato2.datasFinance = c.BinRecordLectorI((clien + dt.informCurp2), Servidor);
                    }
                    if (formato2.datasFinance == null)
                    {
                        formato2.datasFinance = dataenblanco;
                    }
                    // Blank mode runs after the null fallbacks here, replacing all three records
                    // at once.
                    if (checkBox59.Checked == true)
                    {
                        formato2.datasFinance = dataenblanco;
                        formato2.datas = dataenblanco;
                        formato2.datas2 = dataenblanco;
                    }
                    string Accion = "";
                    formato2.Direcion_Generar_pdf = c.DirecionDataI;
                    if (aDirectorio == true)
                    {
                        formato2.Direcion_Generar_pdf = adondevaElPDF;
                    }
                    // Departametoestado1pdf reads its data from the fields set above; only
                    // lenguaje, checkBox114 and intros are passed as arguments.
                    if (formato2.Departametoestado1pdf(lenguaje, checkBox114.Checked, intros) == true)
                    {
                        string pro = "AcroRd32.exe";
                        if (radioButton1.Checked == true)
                        {
                            Accion = formato2.pdf_generado;
                        }
                        else
                        {
                            Accion = " /p " + formato2.pdf_generado;
                        }
                        automlib.lasador_de_programas process = new automlib.lasador_de_programas(pro, Accion, true, "");
                        process.Launch();
                    }
                    else
                    {
                        MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + formato2.pdf_generado + " abierto, \n verificar y intentar de nuevo.??");
                    }
                    //===========================================================================
                }
                //======================================================
                //========================================================
                 //======================================================
                if (checkBox86.Checked == true)
                {
                    Class_DE formato2 = new Class_DE();
                    //===========================================================================
                    formato2.Clientid = Clientid;
                    formato2.datasalidasyactivado = datasalidasyactivado;
                    formato2.Vercionestudiantyl = Vercionestudiantyl;
                    formato2.Ano = Ano;
                    checkBox86.Checked = false;
                    dataTo = c.BinRecordLectorI((clien + dt.DepartamentoEstado), Servidor);
                    dataTo1040 = c.BinRecordLectorI((clien + dt.FormaCorp3), Servidor);
                    // The field value set by the block above, if it ran, is what this generator
                    // receives.
                    formato2.TipodeEstadoSituacion = TipodeEstadoSituacion;
                    
                    if (dataTo == null)
                    {
                        dataTo = dataenblanco;
                    }
                    if (dataTo1040 == null)
                    {
                        dataTo1040 = dataenblanco;
                    }
                    string Accion = "";
                    formato2.Direcion_Generar_pdf = c.DirecionDataI;
                    if (aDirectorio == true)
                    {
                        formato2.Direcion_Generar_pdf = adondevaElPDF;
                    }
                    // DepartametoestadoAccionesdfPro takes the state record and the FormaCorp3
                    // record directly, plus lenguaje.
                    if (formato2.DepartametoestadoAccionesdfPro(dataTo, dataTo1040, lenguaje) == true)
                    {
                        string pro = "AcroRd32.exe";
                        if (radioButton1.Checked == true)
                        {
                            Accion = formato2.pdf_generado;
                        }
                        else
                        {
                            Accion = " /p " + formato2.pdf_generado;
                        }
                        automlib.lasador_de_programas process = new automlib.lasador_de_programas(pro, Accion, true, "");
                        process.Launch();
                    }
                    else
                    {
                        MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + formato2.pdf_generado + " abierto, \n verificar y intentar de nuevo.??");
                    }
                    //===========================================================================
                }
                // aqui comneza los certificados de estado
                bool ydMan = checkBox89.Checked;
                //===========================================================================
              //========================================================
              //========================================================
                if (checkBox78.Checked == true)
                {
                    Class_DE formato2 = new Class_DE();
                    //===========================================================================
                    formato2.Clientid = Clientid;
                    formato2.datasalidasyactivado = datasalidasyactivado;
                    formato2.Vercionestudiantyl = Vercionestudiantyl;
                    // formato2 again takes the field before it is changed. After this block the
                    // field holds 1, or 2 with checkBox143, or 4 with checkBox140, whatever it
                    // held before.
                    formato2.TipodeEstadoSituacion = TipodeEstadoSituacion;
                    checkBox78.Checked = false;
                    formato2.Ano = Ano;
                    formato2.datas = c.BinRecordLectorI((clien + dt.DepartamentoEstado), Servidor);
                    formato2.datasFinance = c.BinRecordLectorI((clien + dt.FormaCorp1), Servidor);
                    TipodeEstadoSituacion = 1;
                    if (checkBox143.Checked == true)
                    {
                        TipodeEstadoSituacion = 2;
                        formato2.datasFinance = c.BinRecordLectorI((clien + dt.FormaSoci1), Servidor);
                    }
                    // inixio del neuvo 
                    if (checkBox140.Checked == true)
                    {
                        TipodeEstadoSituacion = 4;
                        formato2.datasFinance = c.BinRecordLectorI((clien + dt.informCurp2), Servidor);
                    }
                    if (formato2.datasFinance == null)
                    {
                        formato2.datasFinance = dataenblanco;
                    }
                    if (checkBox59.Checked == true)
                    {
                        formato2.datasFinance = dataenblanco;
                        formato2.datas = dataenblanco;
                        formato2.datas2 = dataenblanco;
                    }

                    string Accion = "";
                    formato2.Direcion_Generar_pdf = c.DirecionDataI;
                    if (aDirectorio == true)
                    {
                        formato2.Direcion_Generar_pdf = adondevaElPDF;
                    }
                    // Departametoestado1pdfProf is called with lenguaje and intros only; datas and
                    // datasFinance travel through the fields.
                    if (formato2.Departametoestado1pdfProf(lenguaje, intros) == true)
                    {
                        string pro = "AcroRd32.exe";
                        if (radioButton1.Checked == true)
                        {
                            Accion = formato2.pdf_generado;
                        }
                        else
                        {
                            Accion = " /p " + formato2.pdf_generado;
                        }
                        automlib.lasador_de_programas process = new automlib.lasador_de_programas(pro, Accion, true, "");
                        process.Launch();
                    }
                    else
                    {
                        MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + formato2.pdf_generado + " abierto, \n verificar y intentar de nuevo.??");
                    }
                    //===========================================================================
                }
                if (checkBox90.Checked == true)
                {
                    Class_DE formato2 = new Class_DE();
                    //===========================================================================
                    formato2.Clientid = Clientid;
                    // The blocks for checkBox90 and checkBox91 read the field after any change
                    // made by the blocks above.
                    formato2.TipodeEstadoSituacion = TipodeEstadoSituacion;
                    formato2.Vercionestudiantyl = Vercionestudiantyl;
                    formato2.datasalidasyactivado = datasalidasyactivado;
                    formato2.Ano = Ano;
                    checkBox90.Checked = false;
                    dataTo = c.BinRecordLectorI((clien + dt.DepartamentoEstado), Servidor);
                    dataTo1040 = c.BinRecordLectorI((clien + dt.FormaCorp1), Servidor);
                    if (checkBox59.Checked == true)
                    {
                        dataTo = dataenblanco;
                        dataTo1040 = dataenblanco;
                    }
                    // datasFinance is set to the blank array whatever was read above.
                    formato2.datasFinance = dataenblanco;
                    if (dataTo == null)
                    {
                        dataTo = dataenblanco;
                    }
                    if (dataTo1040 == null)
                    {
                        dataTo1040 = dataenblanco;
                    }
                    string Accion = "";
                    formato2.Direcion_Generar_pdf = c.DirecionDataI;
                    if (aDirectorio == true)
                    {
                        formato2.Direcion_Generar_pdf = adondevaElPDF;
                    }
                    // Departametoestadobancos gets the state record, intros and lenguaje.
                    if (formato2.Departametoestadobancos(dataTo, intros, lenguaje) == true)
                    {
                        string pro = "AcroRd32.exe";
                        if (radioButton1.Checked == true)
                        {
                            Accion = formato2.pdf_generado;
                        }
                        else
                        {
                            Accion = " /p " + formato2.pdf_generado;
                        }
                        automlib.lasador_de_programas process = new automlib.lasador_de_programas(pro, Accion, true, "");
                        process.Launch();
                    }
                    else
                    {
                        MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + formato2.pdf_generado + " abierto, \n verificar y intentar de nuevo.??");
                    }
                    //===========================================================================
                }
                if (checkBox91.Checked == true)
                {
                    Class_DE formato2 = new Class_DE();
                    //===========================================================================
                    formato2.Clientid = Clientid;
                    formato2.TipodeEstadoSituacion = TipodeEstadoSituacion;
                    formato2.Vercionestudiantyl = Vercionestudiantyl;
                    formato2.Ano = Ano;
                    formato2.datasalidasyactivado = datasalidasyactivado;
                    dataTo = c.BinRecordLectorI((clien + dt.DepartamentoEstado), Servidor);
                    if (dataTo == null)
                    {
                        dataTo = dataenblanco;
                    }
                    checkBox91.Checked = false;
                    string Accion = "";
                    formato2.Direcion_Generar_pdf = c.DirecionDataI;
                    if (aDirectorio == true)
                    {
                        formato2.Direcion_Generar_pdf = adondevaElPDF;
                    }
                    // DepartametoestadoCertificadocumply takes only the state record, without
                    // intros or lenguaje.
                    if (formato2.DepartametoestadoCertificadocumply(dataTo) == true)
                    {
                        string pro = "AcroRd32.exe";
                        if (radioButton1.Checked == true)
                        {
                            Accion = formato2.pdf_generado;
                        }
                        else
                        {
                            Accion = " /p " + formato2.pdf_generado;
                        }
                        automlib.lasador_de_programas process = new automlib.lasador_de_programas(pro, Accion, true, "");
                        process.Launch();
                    }
                    else
                    {
                        MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + formato2.pdf_generado + " abierto, \n verificar y intentar de nuevo.??");
                    }
                    //===========================================================================
                }
                //===========================================================
                //===========================================================
                //===========================================================
                //===========================================================
                //criminales
                //===========================================================
                //===========================================================
                //========================================================================
                bool vCriminal = false;
              
                // hojasCrim maps boxes to page indexes for ClassCrimnuevopdf1 through Idck: 40
                // entries, index 0 unused. vCriminal, declared just above, is raised by any of the
                // boxes.
                bool[] hojasCrim = new bool[40];

                if (checkBox92.Checked == true) { hojasCrim[1] = true; vCriminal = true; }
                if (checkBox93.Checked == true) { vCriminal = true; hojasCrim[2] = true; }
                if (checkBox94.Checked == true) { hojasCrim[3] = true; vCriminal = true; }
                if (checkBox95.Checked == true) { hojasCrim[4] = true; vCriminal = true; }
                if (checkBox96.Checked == true) { vCriminal = true; hojasCrim[5] = true; }
                if (checkBox97.Checked == true) { vCriminal = true; hojasCrim[6] = true; }
                if (checkBox98.Checked == true) { hojasCrim[7] = true; vCriminal = true; }
                if (checkBox99.Checked == true) { vCriminal = true; hojasCrim[8] = true; }
                //===========================
                if (checkBox100.Checked == true) { vCriminal = true; hojasCrim[11] = true; }
                if (checkBox101.Checked == true) { hojasCrim[11] = true; vCriminal = true; }
                if (checkBox102.Checked == true) { hojasCrim[13] = true; vCriminal = true; }
                if (checkBox103.Checked == true) { hojasCrim[14] = true; vCriminal = true; }
                if (checkBox104.Checked == true) { hojasCrim[15] = true; vCriminal = true; }
                if (checkBox105.Checked == true) { hojasCrim[16] = true; vCriminal = true; }
                if (checkBox184.Checked == true) { hojasCrim[17] = true; vCriminal = true; }
                if (checkBox185.Checked == true) { hojasCrim[18] = true; vCriminal = true; }
                if (checkBox186.Checked == true) { hojasCrim[19] = true; vCriminal = true; }
                if (checkBox187.Checked == true) { hojasCrim[20] = true; vCriminal = true; }

                //=========================== check de estos se cambian de horden ===00077

                if (checkBox106.Checked == true)
                { hojasCrim[12] = true; vCriminal = true; }//cambiado13-12 ta 
                if (checkBox107.Checked == true)
                { hojasCrim[12] = true; vCriminal = true; }//cankbio13-12

                
                // Boxes 108 and 109 select the same page 9, just as 10 and 11 select 25 and 106
                // and 107 select 12; ticking either box of a pair gives that page once.
                if (checkBox108.Checked == true || checkBox109.Checked == true) { vCriminal = true; hojasCrim[9] = true; }
                if (checkBox172.Checked == true) { vCriminal = true; hojasCrim[10] = true; }
                if (checkBox1.Checked  == true) { vCriminal = true; hojasCrim[21] = true; }
                if (checkBox6.Checked == true) { vCriminal = true; hojasCrim[22] = true; }
                if (checkBox12.Checked == true) { vCriminal = true; hojasCrim[23] = true; }
                if (checkBox13.Checked == true) { vCriminal = true; hojasCrim[24] = true; }
                if (checkBox10.Checked == true) { hojasCrim[25] = true; vCriminal = true; }
                if (checkBox11.Checked == true) { hojasCrim[25] = true; vCriminal = true; }
                if (checkBox18.Checked == true) { hojasCrim[26] = true; vCriminal = true; }
                if (checkBox23.Checked == true) { hojasCrim[27] = true; vCriminal = true; }

                //============================================================================
                if (vCriminal == true)
                {
                    ClassCrimnuevopdf1 formacrimi = new ClassCrimnuevopdf1();
                    // The criminal record is passed through DataTopr as read. Blank mode is
                    // signalled by setting BAsiootrue rather than by swapping in the blank array.
                    dataTo = c.BinRecordLectorI((clien + dt.FormaCrim), Servidor);
                    //OJO ES ASI como le voy a hacer llegar data parciales a los pfs binariao es como yo lo hago
                    formacrimi.DataTopr = dataTo;
                    // Idck is given the hojasCrim array itself, and Ano, Servidor and TipoPlanilla
                    // are set beside it.
                    formacrimi.Idck = hojasCrim;
                    formacrimi.Ano = Ano;
                    if (checkBox59.Checked == true)
                    {
                        formacrimi.BAsiootrue = true;
                    }
                    formacrimi.Servidor = Servidor;
                    formacrimi.datasalidasyactivado = datasalidasyactivado;
                    formacrimi.Vercionestudiantyl = Vercionestudiantyl;
                    formacrimi.TipoPlanilla = TipoPlanilla;
                    string Accion = "";
                    formacrimi.Direcion_Generar_pdf = c.DirecionDataI;
                    if (aDirectorio == true)
                    {
                        formacrimi.Direcion_Generar_pdf = adondevaElPDF;
                    }
                    // FomaCrimUltima receives intros, lenguaje and Clientid as arguments;
                    // everything else reaches it through the fields set above.
                    if (formacrimi.FomaCrimUltima(intros, lenguaje,Clientid) == true)
                    {


                        string pro = "AcroRd32.exe";
                        if (radioButton1.Checked == true)
                        {
                            Accion = formacrimi.pdf_generado;
                        }
                        else
                        {
                            Accion = " /p " + formacrimi.pdf_generado;
                        }
                        automlib.lasador_de_programas process = new automlib.lasador_de_programas(pro, Accion, true, "");
                        process.Launch();
                        //============================================================
                        //parte que me resetea lo check marktag
                        checkBox92.Checked = false;
                        // The criminal boxes are cleared only when generation succeeds, so after a
                        // failure the selection stays ticked for another try.
                        checkBox93.Checked = false;
                        checkBox94.Checked = false;
                        checkBox95.Checked = false;
                        checkBox96.Checked = false;
                        checkBox97.Checked = false;
                        checkBox98.Checked = false;
                        checkBox99.Checked = false;
                        //===========================
                        checkBox100.Checked = false;
                        checkBox101.Checked = false;
                        checkBox102.Checked = false;
                        checkBox103.Checked = false;
                        checkBox104.Checked = false;
                        checkBox105.Checked = false;
                        checkBox106.Checked = false;
                        checkBox107.Checked = false;
                        checkBox108.Checked = false;
                        checkBox109.Checked = false;
                        checkBox172.Checked = false;
                        checkBox185.Checked = false;
                        checkBox186.Checked = false;
                        checkBox187.Checked = false;
                        //==============================================================
                    }
                    else
                    {

                        MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + formacrimi.pdf_generado + " abierto, \n verificar y intentar de nuevo.??");
                    }

                }
                //============================================================================
                //==================================
                 //AQUI COMIENZO DE LA PATENTE
                //===================================
                if (checkBox134.Checked == true)
                {
                    // The patent extension reads the PRorogaPatente record and calls
                    // Patente1Proroga with it, intros and lenguaje.
                    Classpatentepdf patentenew = new Classpatentepdf();
                    checkBox134.Checked = false;
                    patentenew.TipoPlanilla = TipoPlanilla;
                    dataTo1040 = c.BinRecordLectorI((clien + dt.PRorogaPatente), Servidor);
                    if (checkBox59.Checked == true)
                    {
                        dataTo1040 = dataenblanco;
                    }
                    if (dataTo1040 == null)
                    {
                        dataTo1040 = dataenblanco;
                    }
                    patentenew.datasalidasyactivado = datasalidasyactivado;
                    patentenew.Vercionestudiantyl = Vercionestudiantyl;
                    string Accion = "";
                    patentenew.Direcion_Generar_pdf = c.DirecionDataI;
                    //PRorogaPatente
                    patentenew.Ano = Ano;
                    if (aDirectorio == true)
                    {
                        patentenew.Direcion_Generar_pdf = adondevaElPDF;
                    }
                    if (patentenew.Patente1Proroga(dataTo1040, intros, lenguaje) == true)
                    {
                        string pro = "AcroRd32.exe";
                        if (radioButton1.Checked == true)
                        {
                            Accion = patentenew.pdf_generado;
                        }
                        else
                        {
                            Accion = " /p " + patentenew.pdf_generado;
                        }
                        automlib.lasador_de_programas process = new automlib.lasador_de_programas(pro, Accion, true, "");
                        process.Launch();
                    }
                    else
                    {

                        MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + patentenew.pdf_generado + " abierto, \n verificar y intentar de nuevo.??");
                    }

                }
                //==================================
                //AQUI TERMINA LA PATENTE
                //===================================
                //aqui comeinza la patente ultima es el anejo 3
                //===================================
                if (checkBox49.Checked == true)
                {
                    Classanejo3patente patentenew = new Classanejo3patente();
                    checkBox49.Checked = false;
                    // Schedule 3 of the patent uses its own class, with Clientid and Servidor set
                    // on it.
                    patentenew.Clientid = Clientid;
                    patentenew.Servidor = Servidor;
                    string[] dataPB1 = c.BinRecordLectorI((clien + dt.FormaPatenteAnejo3), Servidor);
                    if (dataPB1 == null)
                    {
                        dataPB1 = dataenblanco;
                        // A missing schedule 3 record becomes the blank array with dt.DSP in slot
                        // 0, which the loop below treats as one schedule to print.
                        dataPB1[0] = dt.DSP;
                    }
                    if (checkBox59.Checked == true)
                    {
                        dataPB1 = dataenblanco;
                        dataPB1[0] = dt.DSP;
                    }
                    patentenew.TipoPlanilla = TipoPlanilla;
                    patentenew.Vercionestudiantyl = Vercionestudiantyl;
                    patentenew.datasalidasyactivado = datasalidasyactivado;
                    string Accion = "";
                    patentenew.Direcion_Generar_pdf = c.DirecionDataI;
                    if (aDirectorio == true)
                    {
                        patentenew.Direcion_Generar_pdf = adondevaElPDF;
                    }
                    // Each slot equal to dt.DSP starts one imprimir call with that index,
                    // producing and launching a separate PDF. Trace: slots 0 and 40 holding dt.DSP
                    // give two PDFs, one for index 0 and one for index 40; null slots are skipped.
                    // A blank or missing record has slot 0 marked, so it always yields a form for
                    // index 0.
                    for (int xpera = 0; xpera < dataPB1.Length; xpera++)
                    {
                        if (dataPB1[xpera] != null)
                        {
                            if (dt.DSP == dataPB1[xpera])
                            {
                                if (patentenew.imprimir(dataPB1, intros, xpera, Ano) == true)//OJO la patente con dos anejo 3 o mas
                                {
                                    string pro = "AcroRd32.exe";
                                    if (radioButton1.Checked == true)
                                    {
                                        Accion = patentenew.pdf_generado;
                                    }
                                    else
                                    {
                                        Accion = " /p " + patentenew.pdf_generado;
                                    }
                                    automlib.lasador_de_programas process = new automlib.lasador_de_programas(pro, Accion, true, "");
                                    process.Launch();
                                    //===========================================================================

                                }
                                else
                                {
                                    MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + patentenew.pdf_generado + " abierto, \n verificar y intentar de nuevo.??");
                                }
                            }
                        }
                    }
                }
                //===================================
                bool exetPatente = false;
                // Any of boxes 139, 138 and 77 runs the patent form once; none of them is passed
                // to Patente1, so they only decide whether it runs.
                if (checkBox139.Checked == true) { exetPatente = true; }
                if (checkBox138.Checked == true) { exetPatente = true; }
                if (checkBox77.Checked == true) { exetPatente = true; }
                if (exetPatente == true)
                {
                    Classpatentepdf patentenew = new Classpatentepdf();
                    patentenew.TipoPlanilla = TipoPlanilla;
                    // The 10-slot array is replaced straight away by the read below.
                    dataTo = new string[10];
                    dataTo = c.BinRecordLectorI((clien + dt.FormaPatente), Servidor);
                    if (checkBox59.Checked == true)
                    {
                        dataTo = dataenblanco;
                        dataTo[0] = dt.DSP;
                    }
                    if (dataTo == null || dataTo.Length < 15)//error nuevo siempre hay que dejar lo de largo de 15 por porque hay un caso que lo necesitar
                    {
                        // Example: a 12-slot record is dropped and replaced by the 270-slot blank
                        // array with dt.DSP in slot 0, the same result as a missing record.
                        dataTo = dataenblanco;
                        dataTo[0] = dt.DSP;
                    }
                    patentenew.Ano = Ano;
                    patentenew.Vercionestudiantyl = Vercionestudiantyl;
                    patentenew.datasalidasyactivado = datasalidasyactivado;
                    string Accion = "";
                    patentenew.Direcion_Generar_pdf = c.DirecionDataI;
                    if (aDirectorio == true)
                    {
                        patentenew.Direcion_Generar_pdf = adondevaElPDF;
                    }
                    if (patentenew.Patente1(dataTo, intros, lenguaje) == true)
                    {
                        string pro = "AcroRd32.exe";
                        if (radioButton1.Checked == true)
                        { 
                            Accion = patentenew.pdf_generado;
                        }
                        else
                        {
                            Accion = " /p " + patentenew.pdf_generado;
                        }
                        automlib.lasador_de_programas process = new automlib.lasador_de_programas(pro, Accion, true, "");
                        process.Launch();
                    }
                    else
                    {
                        MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo abierto, \n verificar y intentar de nuevo.??");
                    }
                    //===========================================================================
                    checkBox139.Checked = false;
                    checkBox138.Checked = false;
                    checkBox77.Checked = false;
                }
                //===========================================================================
                  //aqui comeinza la parte de los caudales================================================
               
                bool ejecutacaudal = false;
                // hojacaudal uses indexes 1 to 3 for boxes 178, 179 and 180. Boxes 179 and 180 are
                // cleared at once, while 178 is cleared only after generation.
                bool[] hojacaudal = new bool[5];
                if (checkBox178.Checked == true)
                {
                    ejecutacaudal = true;
                    hojacaudal[1] = true;
                }
                if (checkBox179.Checked == true)
                {
                    ejecutacaudal = true;
                    hojacaudal[2] = true;
                    checkBox179.Checked = false;
                }
                if (checkBox180.Checked == true)
                {
                    ejecutacaudal = true;
                    hojacaudal[3] = true;
                    checkBox180.Checked = false;
                }
                if (ejecutacaudal == true)
                {
                    ClassCaudal foCaudal = new ClassCaudal();
                    string[] datapaginaA = c.BinRecordLectorI((clien + dt.Caudal), Servidor);
                    // Page A comes from the Caudal record; blank mode and a missing record both
                    // give the 270-slot blank array.
                    if (datapaginaA == null || checkBox59.Checked == true)
                    {
                        datapaginaA = dataenblanco;
                    }
                    // Pages B and C default to blank. The Caudal3 record goes into datapaginaC and
                    // the Caudal4 record into datapaginaB, and caudalrelic receives them in that
                    // order, C before B.
                    string[] datapaginaB = dataenblanco;
                    string[] datapaginaC = dataenblanco;
                    if (hojacaudal[2] == true)
                    {
                        datapaginaC = c.BinRecordLectorI((clien + dt.Caudal3), Servidor);
                        if (datapaginaC == null || checkBox59.Checked == true)
                        {
                            // The replacement for a missing or blanked page has 10 slots with only
                            // 0 to 6 set to empty strings; slots 7 to 9 stay null.
                            datapaginaC = new string[10];
                            datapaginaC[0] = "";
                            datapaginaC[1] = "";
                            datapaginaC[2] = "";
                            datapaginaC[3] = "";
                            datapaginaC[4] = "";
                            datapaginaC[5] = "";
                            datapaginaC[6] = "";
                        }
                    }
                    if (hojacaudal[3] == true)
                    {
                        datapaginaB = c.BinRecordLectorI((clien + dt.Caudal4), Servidor);
                        if (datapaginaB == null || checkBox59.Checked == true)
                        {
                            datapaginaB = new string[10];
                            datapaginaB[0] = "";
                            datapaginaB[1] = "";
                            datapaginaB[2] = "";
                            datapaginaB[3] = "";
                            datapaginaB[4] = "";
                            datapaginaB[5] = "";
                            datapaginaB[6] = "";
                        }
                    }
                    foCaudal.datasalidasyactivado = datasalidasyactivado;
                    foCaudal.Direcion_Generar_pdf = c.DirecionDataI;
                    foCaudal.Vercionestudiantyl = Vercionestudiantyl;
                    // Filing date and confirmation number come from form fields and are copied
                    // onto every caudal generator.
                    foCaudal.EFFechaHoradeRadicacion = EFFechaHoradeRadicacion;//fecha de radicacion
                    foCaudal.Eileconfirmacionnum = Eileconfirmacionnum;
                    if (aDirectorio == true)
                    {
                        foCaudal.Direcion_Generar_pdf = adondevaElPDF;
                    }
                    string pro = "";
                    if (foCaudal.caudalrelic(datapaginaA, datapaginaC, datapaginaB, hojacaudal) == true)
                    {
                        // In the caudal blocks pro first holds the program name and is then
                        // overwritten with the reader arguments; the program name is passed to the
                        // launcher as a literal.
                        pro = "AcroRd32.exe";
                        if (radioButton1.Checked == true)
                        {
                            pro = foCaudal.pdf_generado;
                        }
                        else
                        {
                            pro = " /p " + foCaudal.pdf_generado;
                        }
                        automlib.lasador_de_programas process = new automlib.lasador_de_programas("AcroRd32.exe", pro, true, "");
                        process.Launch();
                    }
                    else
                    {
                        MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + foCaudal.pdf_generado + " abierto, \n verificar y intentar de nuevo.??");
                    }
                    checkBox178.Checked = false;
                }
                bool ejecutacaudalla = false;
                // hojacaudalla, 15 entries, uses indexes 1 to 5 for boxes 14, 15, 176, 177 and
                // 181.
                bool[] hojacaudalla = new bool[15];
                if (checkBox14.Checked == true)
                {
                    ejecutacaudalla = true;
                    hojacaudalla[1] = true;
                }
                if (checkBox15.Checked == true)
                {
                    ejecutacaudalla = true;
                    hojacaudalla[2] = true;
                    checkBox15.Checked = false;
                }
                if (checkBox176.Checked == true)
                {
                    ejecutacaudalla = true;
                    hojacaudalla[3] = true;
                    checkBox176.Checked = false;
                }
                if (checkBox177.Checked == true)
                {
                    ejecutacaudalla = true;
                    hojacaudalla[4] = true;
                    // Boxes 177 and 181 are cleared here, and the next caudal block reads them
                    // after this one, so when this block takes them the next block no longer sets
                    // its indexes 4 and 5 for them.
                    checkBox177.Checked = false;
                }
                if (checkBox181.Checked == true)
                {
                    ejecutacaudalla = true;
                    hojacaudalla[5] = true;
                    checkBox181.Checked = false;
                }
                if (ejecutacaudalla == true)
                {
                    ClassCaudal foCaudal = new ClassCaudal();
                    string[] datapaginaA = c.BinRecordLectorI((clien + dt.Caudal), Servidor);
                    if (datapaginaA == null || checkBox59.Checked == true)
                    {
                        datapaginaA = dataenblanco;
                    }
                    string[] datapaginaB = dataenblanco;
                    string[] datapaginaB1 = dataenblanco;
                    string[] datapaginaC = dataenblanco;
                    string[] datapaginaC5 = dataenblanco;
                    // Page B1 comes from the Caudal2 record and falls back to the full blank
                    // array, not the 10-slot one.
                    if (hojacaudalla[2] == true)
                    {
                        datapaginaB1 = c.BinRecordLectorI((clien + dt.Caudal2), Servidor);
                        if (datapaginaB1 == null || checkBox59.Checked==true)
                        {
                            datapaginaB1 = dataenblanco;
                        }
                    }
                    if (hojacaudalla[3] == true)
                    {
                        datapaginaB = c.BinRecordLectorI((clien + dt.Caudal3), Servidor);
                        if (datapaginaB == null || checkBox59.Checked == true)
                        {
                            datapaginaB = new string[10];
                            datapaginaB[0] = "";
                            datapaginaB[1] = "";
                            datapaginaB[2] = "";
                            datapaginaB[3] = "";
                            datapaginaB[4] = "";
                            datapaginaB[5] = "";
                            datapaginaB[6] = "";

                        }
                    }
                    if (hojacaudalla[4] == true)
                    {
                        datapaginaC5 = c.BinRecordLectorI((clien + dt.Caudal5), Servidor);
                        if (datapaginaC5 == null || checkBox59.Checked == true)
                        {
                            datapaginaC5 = new string[10];
                            datapaginaC5[0] = "";
                            datapaginaC5[1] = "";
                            datapaginaC5[2] = "";
                            datapaginaC5[3] = "";
                            datapaginaC5[4] = "";
                            datapaginaC5[5] = "";
                            datapaginaC5[6] = "";
                        }
                    }
                    if (hojacaudalla[5] == true)
                    {
                        datapaginaC = c.BinRecordLectorI((clien + dt.Caudal4), Servidor);
                        if (datapaginaC == null || checkBox59.Checked == true)
                        {
                            datapaginaC = new string[10];
                            datapaginaC[0] = "";
                            datapaginaC[1] = "";
                            datapaginaC[2] = "";
                            datapaginaC[3] = "";
                            datapaginaC[4] = "";
                            datapaginaC[5] = "";
                            datapaginaC[6] = "";
                        }
                    }
                    // This block, unlike the first caudal block, also sets Servidor and Clientid
                    // on the generator.
                    foCaudal.Servidor = Servidor;   
                    foCaudal.Clientid = Clientid;
                    foCaudal.datasalidasyactivado = datasalidasyactivado;
                    foCaudal.Direcion_Generar_pdf = c.DirecionDataI;
                    foCaudal.Vercionestudiantyl = Vercionestudiantyl;
                    foCaudal.EFFechaHoradeRadicacion = EFFechaHoradeRadicacion;//fecha de radicacion
                    foCaudal.Eileconfirmacionnum = Eileconfirmacionnum;
                    if (aDirectorio == true)
                    {
                        foCaudal.Direcion_Generar_pdf = adondevaElPDF;
                    }


                    string pro = "";
                    // caudalrelicLarga receives the pages in the order A, B1, B from Caudal3, C5
                    // from Caudal5, C from Caudal4, then the page map.
                    if (foCaudal.caudalrelicLarga(datapaginaA, datapaginaB1, datapaginaB, datapaginaC5, datapaginaC, hojacaudalla) == true)
                    {
                        pro = "AcroRd32.exe";
                        if (radioButton1.Checked == true)
                        {
                            pro = foCaudal.pdf_generado;
                        }
                        else
                        {
                            pro = " /p " + foCaudal.pdf_generado;
                        }
                        automlib.lasador_de_programas process = new automlib.lasador_de_programas("AcroRd32.exe", pro, true, "");
                        process.Launch();
                    }
                    else
                    {
                        MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + foCaudal.pdf_generado + " abierto, \n verificar y intentar de nuevo.??");
                    }
                    checkBox178.Checked = false;
                }
                bool ejecutacaudallaB = false;
                // hojacaudallaB uses indexes 1 to 9: 174 gives 1, 175 gives 2, 17 gives 3, 177
                // gives 4, 181 gives 5, 2 gives 6, 3 gives 7, 4 gives 8, 5 gives 9.
                bool[] hojacaudallaB = new bool[15];
                if (checkBox174.Checked == true)
                {
                    ejecutacaudallaB = true;
                    hojacaudallaB[1] = true;
                }
                if (checkBox175.Checked == true)
                {
                    ejecutacaudallaB = true;
                    hojacaudallaB[2] = true;
                    checkBox175.Checked = false;
                }
                if (checkBox177.Checked == true)
                {
                    ejecutacaudallaB = true;
                    hojacaudallaB[4] = true;
                    checkBox177.Checked = false;
                }

                if (checkBox181.Checked == true)
                {
                    ejecutacaudallaB = true;
                    hojacaudallaB[5] = true;
                    checkBox181.Checked = false;
                }
                if (checkBox2.Checked == true)
                {
                    ejecutacaudallaB = true;
                    hojacaudallaB[6] = true;
                    checkBox2.Checked = false;
                }
                if (checkBox3.Checked == true)
                {
                    ejecutacaudallaB = true;
                    hojacaudallaB[7] = true;
                    checkBox3.Checked = false;
                }
                if (checkBox4.Checked == true)
                {
                    ejecutacaudallaB = true;
                    hojacaudallaB[8] = true;
                    checkBox4.Checked = false;
                }
                if (checkBox5.Checked == true)
                {
                    ejecutacaudallaB = true;
                    hojacaudallaB[9] = true;
                    checkBox5.Checked = false;
                }
                if (checkBox17.Checked == true)
                {
                    ejecutacaudallaB = true;
                    hojacaudallaB[3] = true;
                    checkBox17.Checked = false;
                }
                if (ejecutacaudallaB == true)
                {
                    ClassCaudal foCaudal = new ClassCaudal();
                    string[] datapaginaA = c.BinRecordLectorI((clien + dt.Caudal), Servidor);
                    if (datapaginaA == null || checkBox59.Checked == true)
                    {
                        datapaginaA = dataenblanco;
                    }
                    string[] datapaginaB = dataenblanco;
                    string[] datapaginaB1 = dataenblanco;
                    string[] datapaginaC = dataenblanco;
                    string[] datapaginaC5 = dataenblanco;
                    if (hojacaudallaB[2] == true)
                    {
                        datapaginaB1 = c.BinRecordLectorI((clien + dt.Caudal2), Servidor);
                        if (datapaginaB1 == null || checkBox59.Checked == true)
                        {
                            datapaginaB1 = dataenblanco;
                        }
                    }
                    if (hojacaudallaB[3] == true)
                    {
                        // Unlike the block above, page 3 here comes from the Caudal3 key with c
                        // inserted between client id and record name.
                        datapaginaB = c.BinRecordLectorI((clien + "c" + dt.Caudal3), Servidor);
                        if (datapaginaB == null || checkBox59.Checked == true)
                        {
                            datapaginaB = new string[10];
                            datapaginaB[0] = "";
                            datapaginaB[1] = "";
                            datapaginaB[2] = "";
                            datapaginaB[3] = "";
                            datapaginaB[4] = "";
                            datapaginaB[5] = "";
                            datapaginaB[6] = "";

                        }
                    }
                    if (hojacaudallaB[4] == true)
                    {
                        datapaginaC5 = c.BinRecordLectorI((clien + dt.Caudal5), Servidor);
                        if (datapaginaC5 == null || checkBox59.Checked == true)
                        {
                            datapaginaC5 = new string[10];
                            datapaginaC5[0] = "";
                            datapaginaC5[1] = "";
                            datapaginaC5[2] = "";
                            datapaginaC5[3] = "";
                            datapaginaC5[4] = "";
                            datapaginaC5[5] = "";
                            datapaginaC5[6] = "";
                        }
                    }
                    if (hojacaudallaB[5] == true)
                    {
                        datapaginaC = c.BinRecordLectorI((clien + dt.Caudal4), Servidor);
                        if (datapaginaC == null || checkBox59.Checked == true)
                        {
                            datapaginaC = new string[10];
                            datapaginaC[0] = "";
                            datapaginaC[1] = "";
                            datapaginaC[2] = "";
                            datapaginaC[3] = "";
                            datapaginaC[4] = "";
                            datapaginaC[5] = "";
                            datapaginaC[6] = "";
                        }
                    }
                    if (hojacaudallaB[6] == true)
                    {
                        // Index 6 also fills datapaginaC, from the Caudal5 record; when both 5 and
                        // 6 are set, this later read replaces the Caudal4 one.
                        datapaginaC = c.BinRecordLectorI((clien + dt.Caudal5), Servidor);
                        if (datapaginaC == null || checkBox59.Checked == true)
                        {
                            datapaginaC = new string[10];
                            datapaginaC[0] = "";
                            datapaginaC[1] = "";
                            datapaginaC[2] = "";
                            datapaginaC[3] = "";
                            datapaginaC[4] = "";
                            datapaginaC[5] = "";
                            datapaginaC[6] = "";
                        }
                    }
                    if (hojacaudallaB[7] == true)
                    {
                        // Pages 7 to 9 go straight into fields of foCaudal, Datacc, DataD and
                        // DataE, read from Caudal5 keys with C, D and E inserted; a missing or
                        // blanked page gets the shared blank array with dt.DSP in slot 0.
                        foCaudal.Datacc = c.BinRecordLectorI((clien + "C" + dt.Caudal5), Servidor);
                        if (foCaudal.Datacc == null || checkBox59.Checked == true)
                        {
                            foCaudal.Datacc = dataenblanco;
                            foCaudal.Datacc[0] = dt.DSP;
                        }
                    }
                    if (hojacaudallaB[8] == true)
                    {
                        foCaudal.DataD = c.BinRecordLectorI((clien + "D" + dt.Caudal5), Servidor);
                        if (foCaudal.DataD == null || checkBox59.Checked == true)
                        {
                            foCaudal.DataD = dataenblanco;
                            foCaudal.DataD[0] = dt.DSP;
                        }
                    }
                    if (hojacaudallaB[9] == true)
                    {
                        foCaudal.DataE = c.BinRecordLectorI((clien + "E" + dt.Caudal5), Servidor);
                        if (foCaudal.DataE == null || checkBox59.Checked == true)
                        {
                            foCaudal.DataE = dataenblanco;
                            foCaudal.DataE[0] = dt.DSP;
                        }
                    }


                    foCaudal.Servidor = Servidor;
                    foCaudal.Clientid = Clientid;
                    foCaudal.datasalidasyactivado = datasalidasyactivado;
                    foCaudal.Direcion_Generar_pdf = c.DirecionDataI;
                    foCaudal.Vercionestudiantyl = Vercionestudiantyl;
                    foCaudal.EFFechaHoradeRadicacion = EFFechaHoradeRadicacion;//fecha de radicacion
                    foCaudal.Eileconfirmacionnum = Eileconfirmacionnum;
                    if (aDirectorio == true)
                    {
                        foCaudal.Direcion_Generar_pdf = adondevaElPDF;
                    }


                    string pro = "";
                    // caudalrelicLargaB takes the same argument order as caudalrelicLarga; pages 7
                    // to 9 travel through the fields set above.
                    if (foCaudal.caudalrelicLargaB(datapaginaA, datapaginaB1, datapaginaB, datapaginaC5, datapaginaC, hojacaudallaB) == true)
                    {
                        pro = "AcroRd32.exe";
                        if (radioButton1.Checked == true)
                        {
                            pro = foCaudal.pdf_generado;
                        }
                        else
                        {
                            pro = " /p " + foCaudal.pdf_generado;
                        }
                        automlib.lasador_de_programas process = new automlib.lasador_de_programas("AcroRd32.exe", pro, true, "");
                        process.Launch();
                    }
                    else
                    {
                        MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + foCaudal.pdf_generado + " abierto, \n verificar y intentar de nuevo.??");
                    }
                    checkBox178.Checked = false;
                }
                //==========================================
                bool ejecutacaudalla18 = false;
                // hojacaudal18 uses index 1 for checkBox26 and index 2 for checkBox25. Page A
                // reads the Caudal6 record and page D the Caudal6 key with D inserted.
                bool[] hojacaudal18 = new bool[5];
                if (checkBox26.Checked == true)
                {
                    ejecutacaudalla18 = true;
                    hojacaudal18[1] = true;
                }
                if (checkBox25.Checked == true)
                {
                    ejecutacaudalla18 = true;
                    hojacaudal18[2] = true;
                }
                if (ejecutacaudalla18 == true)
                {
                    ClassCaudal foCaudal = new ClassCaudal();
                    string[] datapaginaA = c.BinRecordLectorI((clien + dt.Caudal6), Servidor);
                    if (datapaginaA == null || checkBox59.Checked == true)
                    {
                        datapaginaA = dataenblanco;
                    }
                    string[] datapaginaD = dataenblanco;
                    if (hojacaudal18[2] == true)
                    {
                        datapaginaD = c.BinRecordLectorI((clien + "D" + dt.Caudal6), Servidor);
                        if (datapaginaD == null || checkBox59.Checked == true)
                        {
                            // This replacement sets all ten slots to empty strings.
                            datapaginaD = new string[10];
                            datapaginaD[0] = "";
                            datapaginaD[1] = "";
                            datapaginaD[2] = "";
                            datapaginaD[3] = "";
                            datapaginaD[4] = "";
                            datapaginaD[5] = "";
                            datapaginaD[6] = "";
                            datapaginaD[7] = "";
                            datapaginaD[8] = "";
                            datapaginaD[9] = "";
                        }
                    }
                    foCaudal.datasalidasyactivado = datasalidasyactivado;
                    foCaudal.Direcion_Generar_pdf = c.DirecionDataI;
                    foCaudal.Vercionestudiantyl = Vercionestudiantyl;
                    foCaudal.EFFechaHoradeRadicacion = EFFechaHoradeRadicacion;//fecha de radicacion
                    foCaudal.Eileconfirmacionnum = Eileconfirmacionnum;
                    if (aDirectorio == true)
                    {
                        foCaudal.Direcion_Generar_pdf = adondevaElPDF;
                    }
                    string pro = "";
                    // caudalrelic18 receives page A, page D and the page map; output path and
                    // filing data come from the fields set above.
                    if (foCaudal.caudalrelic18(datapaginaA, datapaginaD, hojacaudal18) == true)
                    {
                        pro = "AcroRd32.exe";
                        if (radioButton1.Checked == true)
                        {
                            pro = foCaudal.pdf_generado;
                        }
                        else
                        {
                            pro = " /p " + foCaudal.pdf_generado;
                        }
                        automlib.lasador_de_programas process = new automlib.lasador_de_programas("AcroRd32.exe", pro, true, "");
                        process.Launch();
                    }
                    else
                    {
                        MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + foCaudal.pdf_generado + " abierto, \n verificar y intentar de nuevo.??");
                    }
                    checkBox178.Checked = false;
                }
                //===============


                //qui comieanan la de consumo
                if (checkBox16.Checked == true)
                {
                    // The consumption credit form reads no record here: Fomacreditopendejo gets
                    // intros, the current state of checkBox4 and lenguaje, with Servidor and
                    // Clientid set on the object.
                    ClassFormalargNew consumo = new ClassFormalargNew();
                    consumo.Verciongratis = Verciongratis;
                    consumo.Vercionestudiantyl = Vercionestudiantyl;
                    // Borrador and Verciongratis are passed only to this generator.
                    consumo.Borrador = Borrador;//Nota importanteeste elemento es parammetros en caso de que sea en ala sea diferente
                    consumo.datasalidasyactivado = datasalidasyactivado;
                    consumo.Direcion_Generar_pdf = c.DirecionDataI;
                    consumo.Clientid = Clientid;
                    if (aDirectorio == true)
                    {
                        consumo.Direcion_Generar_pdf = adondevaElPDF;
                    }
                    string Accion = "";
                    consumo.Servidor = Servidor;
                    // checkBox4 is read at this point, after the caudal block that tests it has
                    // run.
                    if (consumo.Fomacreditopendejo(intros, checkBox4.Checked, lenguaje) == true)
                    {
                        string pro = "AcroRd32.exe";
                        if (radioButton1.Checked == true)
                        {
                            Accion = consumo.pdf_generado;
                        }
                        else
                        {

                            Accion = " /p " + consumo.pdf_generado;
                        }
                        automlib.lasador_de_programas process = new automlib.lasador_de_programas(pro, Accion, true, "");
                        process.Launch();
                    }
                    else
                    {
                        MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + consumo.pdf_generado + " abierto, \n verificar y intentar de nuevo.??");
                    }
                    //===========================================================================
                    checkBox16.Checked = false;

                }
                // Closes the waiting form opened at the start once every ticked block has been
                // handled.
                espera.parar();
            }
            catch (System.ObjectDisposedException ex)
            {
                // An ObjectDisposedException is logged through c.trampa with a fixed text and
                // without its message; the 1 is passed as it stands.
                c.trampa(1, "fallayamadaaprinter");
            }
            catch (Exception ex)
            {

                // Any other exception is logged with its message followed by a fixed text; this
                // handler shows no message box to the user.
                c.trampa(1,(ex.Message +  "fallorutina al empesar imprimir"));

            }
        }
	}

}
