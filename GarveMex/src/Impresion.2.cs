/*
 * Runs a dialog that gathers print and export choices for one client and then acts on them.
 * Impresion_Load shows the tab pages that match TipoPlanilla and seeds TipodeEstadoSituacion from
 * the checkboxes, and the checkbox handlers keep the statement type, the language flag and the
 * preselected forms in step with the user's clicks. printDocument1_PrintPage reads the record
 * keyed by clien plus dt.Intro and passes it, with temporal and nombrearchivoaguardar, to
 * automlib.Class_lista for drawing. button1_Click reads two records, fills a Classprorogapdf,
 * builds the PDF in the chosen or default folder and launches the reader on the result.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace GarveMex
{
    public partial class Impresion : Form
    {

        /// <summary>
        /// The PrintDocument raises this for a page. e.HasMorePages is never set here, so a print
        /// job ends after this one page.
        /// </summary>
        private void printDocument1_PrintPage(object sender, System.Drawing.Printing.PrintPageEventArgs e)
        {
            try
            {
                string[] a = new string[50];
                // The record is read only for TipoPlanilla 1. For other types, a keeps the fresh
                // 50-slot array of nulls unless the blank fill below replaces it.
                if (TipoPlanilla == 1)
                {
                    // c.encripta is true only for this read. The next line sets it back to false
                    // on every path.
                    c.encripta = true;
                    a = c.BinRecordLectorI(clien + dt.Intro, Servidor);
                }
                c.encripta = false;
                
                // The blank fill is 200 entries of five spaces. It replaces a when checkBox59 asks
                // for an empty form and when the read returns null, so the drawing code gets
                // strings at every index from 0 to 199.
                string[] d = new string[200];
                int i = 0;
                int limit = d.Length - 1;
                for (i = 0; i <= limit; i++)
                {
                    d[i] = "     ";
                }
                if (checkBox59.Checked)
                {
                    a = d;
                }
                if (a == null)
                {
                    a = d;
                }
                
                // The two list modes differ only in Planillaindividuo, which is true for
                // "listasadicionales" and left at its default for "listasadicionalesc". Both pass
                // temporal through c.tranformacadeainte and draw onto the page's Graphics.
                if (planillaaimprimirse == "listasadicionales")
                {
                    var z = new automlib.Class_lista()
                    {
                        TipoPlanilla = this.TipoPlanilla,

                                                
                        clienteauasarse = Clientid,
                        Planillaindividuo = true,
                        datasalidasyactivado = this.datasalidasyactivado

                    };


                    z.imprimir(e.Graphics, nombrearchivoaguardar, c.tranformacadeainte(temporal), a);
                    
                }

                if (planillaaimprimirse == "listasadicionalesc")
                {
                    var z = new automlib.Class_lista() {
                        TipoPlanilla = this.TipoPlanilla,
                        clienteauasarse = Clientid,
                        datasalidasyactivado = this.datasalidasyactivado
                    };

                    z.imprimir(e.Graphics, nombrearchivoaguardar, c.tranformacadeainte(temporal), a);
                }

            }

            catch(ObjectDisposedException)
            {
                // Neither catch rethrows, so the page ends with whatever was drawn before the
                // failure. An ObjectDisposedException gets its own message, and every other
                // exception falls to the general catch.
                c.trampa(1, "No imprimirán sin  data");
            }
            catch (Exception)
            {
                c.trampa(1, "fallorutina al empesar setup");
            }
            
        }

        private void Impresion_Load(object sender, EventArgs e)
        {

            try
            {
                // Every form checkbox is first made visible and enabled. The TipoPlanilla 3 branch
                // below may hide some again, so this order has to stay.
                this.checkBox22.Visible = true;
                this.checkBox22.Enabled = true;
                this.checkBox19.Enabled = true;
                this.checkBox19.Visible = true;
                this.checkBox26.Visible = true;
                this.checkBox25.Visible = true;
                checkBox21.Enabled = true;
                checkBox36.Enabled = true;
                checkBox47.Enabled = true;
                checkBox48.Enabled = true;
                checkBox116.Visible = true;
                checkBox116.Enabled = true;
                checkBox166.Enabled = true;
                checkBox167.Enabled = true;
                checkBox166.Visible = true;
                checkBox167.Visible = true;
                checkBox168.Visible = true;
                checkBox168.Enabled = true;
                checkBox169.Enabled = true;
                checkBox169.Visible = true;
                checkBox117.Visible = true;
                checkBox117.Enabled = true;
                checkBox223.Enabled = true;
                checkBox223.Visible = true;
                checkBox173.Visible = true;
                checkBox173.Enabled = true;
                checkBox189.Enabled = true;
                checkBox189.Visible = true;
                checkBox190.Enabled = true;
                checkBox190.Visible = true;
                checkBox54.Visible = true;
                checkBox57.Visible = true;

                checkBox21.Enabled = true;
                checkBox36.Enabled = true;
                checkBox47.Enabled = true;
                checkBox48.Enabled = true;

                // This runs once here so that TipodeEstadoSituacion matches the designer's initial
                // check states before any handler fires.
                setingTipodeEstadoSituacion();

                {
                    checkBox139.Visible = true;
                    // The pages are rebuilt from scratch. TipoPlanilla 1 gets five pages, 3 gets
                    // two, and any other value leaves the control with no pages.
                    tabControl1.TabPages.Clear();
                    if (TipoPlanilla == 1)
                    {
                        tabControl1.TabPages.Add(tabPage3);
                        tabControl1.TabPages.Add(tabPage4);
                        tabControl1.TabPages.Add(tabPage5);
                        tabControl1.TabPages.Add(tabPage8);
                        tabControl1.TabPages.Add(tabPage11);
                    }
                    if (TipoPlanilla == 3)
                    {
                        tabControl1.TabPages.Add(tabPage3);
                        tabControl1.TabPages.Add(tabPage5);


                        // With datasalidasyactivado set, the type-3 layout hides six checkboxes.
                        // Their Enabled and Checked states are untouched, so PReselectFormas can
                        // still tick checkBox47 and checkBox48.
                        if (datasalidasyactivado)
                        {

                           checkBox21.Visible = false;
                            checkBox36.Visible = false;
                           checkBox47.Visible = false;
                          checkBox48.Visible = false;
                            checkBox115.Visible = false;
                            checkBox118.Visible = false;
                        }
                        tabControl1.SelectedTab = tabPage3;
                        
                    }
                    // tabPage3 is index 0 in both layouts, so this agrees with the SelectedTab
                    // assignment above.
                    tabControl1.SelectedIndex = 0;
                }                
            }
            catch (Exception ex)
            {
                c.trampa(1, ex.Message + "fallorutina al empesar setup");
            }         
        }

    
        private void button1_Click(object sender, EventArgs e)
        {
            // The folder is asked for only when checkBox113 is checked. An empty path leaves
            // aDirectorio and adondevaElPDF unchanged, so a choice from an earlier click carries
            // over.
            if (checkBox113.Checked)
            {
                folderBrowserDialog1.Description = "Favor de escoger le Folder para exportar los PDF's";
                folderBrowserDialog1.ShowDialog(this);
                if (folderBrowserDialog1.SelectedPath != "")
                {
                    aDirectorio = true;
                    adondevaElPDF = folderBrowserDialog1.SelectedPath;
                    // The trailing backslash makes the stored value a folder prefix.
                    adondevaElPDF = (adondevaElPDF + "\\");
                }
            }
            string[] a = new string[100];
            // Only the Intro read runs with c.encripta set to true. The PawerA read after it runs
            // with it false.
            c.encripta = true;
            a = c.BinRecordLectorI(clien + dt.Intro, Servidor);
            c.encripta = false;
            string[] b = c.BinRecordLectorI(clien + dt.PawerA, Servidor);
        
            // This is the same blank fill as in printing, but with four spaces. checkBox59 blanks
            // both records, while a null from one read blanks only that record. For example, a
            // missing PawerA record gives b = d while a keeps the Intro data.
            string[] d = new string[200];
            int i = 0;
            int limit = d.Length - 1;
            for (i = 0; i <= limit; i++)
            {
                d[i] = "    ";
            }
            if (checkBox59.Checked)
            {
                a = d;
                b = d;
            }
            if (a == null)
            {
                a = d;
            }
            if (b == null)
            {
                b = d;
            }
            Classprorogapdf pdf = new Classprorogapdf();

            pdf.Direcion_Generar_pdf = adondevaElPDF;

            pdf.Servidor = Servidor;


            // This assignment sets the final output folder. The dialog's folder is used only when
            // aDirectorio is set; otherwise the PDF goes to c.DirecionDataI.
            if (aDirectorio)
            {
                pdf.Direcion_Generar_pdf = adondevaElPDF;

            }
            else
            {
                pdf.Direcion_Generar_pdf = this.c.DirecionDataI;

            }

            pdf.TipoPlanilla = this.tipoplanilla;

            pdf.datasalidasyactivado = this.datasalidasyactivado;

           

            bool abierto = false;
            // checkBox58 selects the federal builder, and otherwise the local one is used. Both
            // take the Intro record first and the PawerA record second, and their bool result is
            // stored in abierto.
            if (checkBox58.Checked)
            {
                abierto = pdf.pawerAternyFederal(a, b);
            }
            else
            {
                abierto = pdf.pawerAterny(a, b);
            }


          

            string h = "AcroRd32.exe";
            string j = "";
            // With radioButton1 checked, only the generated path is passed to the reader.
            // Otherwise the /p switch is put in front of the path, which gives the print branch.
            if (radioButton1.Checked)
            {
                j = pdf.pdf_generado;
            }
            else
            {
                j = " /p " + pdf.pdf_generado;
            }
            // The reader is launched in both cases, before the abierto check below.
            var programa = new automlib.lasador_de_programas(h, j,true, "");            
            programa.Launch();


            // The message appears only when the builder returned false.
            if (!abierto)
            {
                MessageBox.Show("pdf abierto");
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
        private void checkBox24_CheckedChanged(object sender, EventArgs e)
        {
            // checkBox24 and checkBox58 work as a pair: checking one sets lenguaje to 0 or 1 and
            // unchecks the other. Unchecking does nothing, so both boxes can end up clear while
            // lenguaje keeps its last value.
            if (checkBox24.Checked)
            {
                lenguaje = 0;
                checkBox58.Checked = false;
            }
        }
        private void checkBox58_CheckedChanged(object sender, EventArgs e)
        {
            // checkBox58 also selects the federal builder in button1_Click.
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
        /// Ticks the checkbox of each form whose file exists for the client. It never clears a box,
        /// so boxes the user ticked stay ticked. Forma1040R ticks two boxes, AneProroga two and
        /// FormaPatente three.
        /// </summary>
        private void PReselectFormas()
        {
            try
            {
                // A throw from any check ends the run, so the boxes for the forms after it keep
                // their current state.
                if (c.chekeaexitefileI(clien + dt.FormaPatente2, Servidor)) {checkBox46.Checked = true;}
                if (c.chekeaexitefileI(clien + dt.Forma1040, Servidor)) {checkBox47.Checked = true;}
                if (c.chekeaexitefileI(clien + dt.Forma10404, Servidor)) {checkBox48.Checked = true;}
                if (c.chekeaexitefileI(clien + dt.Forma1116, Servidor)) {checkBox173.Checked = true;}
                if (c.chekeaexitefileI(clien + dt.Forma1040aA, Servidor)) {checkBox168.Checked = true;}
                if (c.chekeaexitefileI(clien + dt.Forma1040aB, Servidor)) {checkBox169.Checked = true;}
                if (c.chekeaexitefileI(clien + dt.Forma1040R, Servidor)) {checkBox166.Checked = true;checkBox167.Checked = true;}
                if (c.chekeaexitefileI(clien + dt.AneProroga, Servidor)) {checkBox54.Checked = true;}
                if (c.chekeaexitefileI(clien + dt.Aemmendada, Servidor)) {checkBox55.Checked = true;}
                if (c.chekeaexitefileI(clien + dt.AneProroga, Servidor)) {checkBox57.Checked = true;}
                if (c.chekeaexitefileI(clien + dt.FormaPatente, Servidor)){checkBox139.Checked = true;}
                if (c.chekeaexitefileI(clien + dt.FormaPatente, Servidor)) { checkBox138.Checked = true; }
                if (c.chekeaexitefileI(clien + dt.FormaPatente, Servidor)) { checkBox77.Checked = true; }

            }
            catch (Exception ex)
            {
                this.c.trampa(1, ex.Message);
            }
        }
      

        private void checkBox30_CheckStateChanged(object sender, EventArgs e)
        {
            // Preselection runs only when checkBox30 is turned on. Turning it off leaves the
            // ticked boxes in place.
            if (checkBox30.Checked)
            {
                PReselectFormas();
            }
        }
        /// <summary>
        /// When several boxes are checked, the later tests win: with checkBox143 and checkBox141
        /// both on, the result is 5. checkBox142 maps to no value, so with only that box checked
        /// the type stays 0, as it does with no box checked.
        /// </summary>
        private void setingTipodeEstadoSituacion()
        {
            try
            {
                TipodeEstadoSituacion = 0;
                if (checkBox144.Checked) { TipodeEstadoSituacion = 1; }
                if (checkBox143.Checked) { TipodeEstadoSituacion = 2; }
                if (checkBox140.Checked) { TipodeEstadoSituacion = 4; }
                if (checkBox141.Checked) { TipodeEstadoSituacion = 5; }
                   
              
                
            }
            catch
            {
                 
            }
        }
        /// <summary>
        /// Each of these five handlers recomputes the type and, when its own box is checked, clears
        /// the other four. Setting Checked to false raises that box's own CheckedChanged, which
        /// recomputes the type again. They also run when the user unchecks a box.
        /// </summary>
        private void checkBox144_CheckedChanged(object sender, EventArgs e)
        {
            setingTipodeEstadoSituacion();
            if (checkBox144.Checked)
            {
                checkBox143.Checked = false;
                checkBox142.Checked = false;
                checkBox141.Checked = false;
                checkBox140.Checked = false;
            }
        }

        private void checkBox143_CheckedChanged(object sender, EventArgs e)
        {
            setingTipodeEstadoSituacion();
            if (checkBox143.Checked)
            {
                checkBox142.Checked = false;
                checkBox141.Checked = false;
                checkBox140.Checked = false;
                checkBox144.Checked = false;
            }
        }

        private void checkBox142_CheckedChanged(object sender, EventArgs e)
        {
            setingTipodeEstadoSituacion();
            if (checkBox142.Checked)
            {
                checkBox143.Checked = false;
                checkBox141.Checked = false;
                checkBox140.Checked = false;
                checkBox144.Checked = false;
            }
        }

        private void checkBox140_CheckedChanged(object sender, EventArgs e)
        {
            setingTipodeEstadoSituacion();
            if (checkBox140.Checked)
            {
                checkBox143.Checked = false;
                checkBox142.Checked = false;
                checkBox141.Checked = false;
                checkBox144.Checked = false;
            }
        }

        private void checkBox141_CheckedChanged(object sender, EventArgs e)
        {
            setingTipodeEstadoSituacion();
            if (checkBox141.Checked)
            {
                checkBox143.Checked = false;
                checkBox142.Checked = false;
                checkBox140.Checked = false;
                checkBox144.Checked = false;
            }
        }
        /// <summary>
        /// Does the same work as the CheckStateChanged handler above, so PReselectFormas runs twice
        /// per click if both events are attached.
        /// </summary>
        private void checkBox30_CheckedChanged(object sender, EventArgs e)
        {
            if (checkBox30.Checked)
            {
                PReselectFormas();
            }
        }

        private void Impresion_KeyDown(object sender, KeyEventArgs e)
        {
            try
            {
                // Escape closes the form, and any failure is passed to c.trampa.
                if (e.KeyCode == Keys.Escape)
                {
                    this.Close();
                }

            }catch(Exception ex)
            {
                c.trampa(1, ex.Message);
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
            // Any change to checkBox114, check or uncheck, leaves checkBox75 checked.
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
                // Process.Start hands the address to the shell's default handler. A failure is
                // reported through c.trampa with the manual message appended.
                System.Diagnostics.Process.Start(@"http://www.crimpr.net");


            }catch(Exception ex)
            {
                c.trampa(1, ex.Message + "Error al empesar manual");
            }
        }

        private void label12_Click(object sender, EventArgs e)
        {

        }

        private void linkLabel11_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            // Unlike linkLabel5, this handler and the next have no catch, so a failure to start
            // the handler escapes the click event.
            System.Diagnostics.Process.Start(@"https://get.adobe.com/reader/");
        }

        private void linkLabel12_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            System.Diagnostics.Process.Start(@"ftp://ftp.adobe.com/pub/adobe/reader/win/9.x/9.5.0/en_US/");
        }
    }
}
