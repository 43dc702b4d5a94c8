/*
 * Checks one corporate tax return and its schedules before electronic filing and, when nothing
 * fails, writes a test XML filing. The caller sets Servidor, Clientid, Heading, Ano and the flag
 * properties, then calls Cualifica. Cualifica loads each form silently, reads its boxes and flags,
 * and for each failure appends a separator and message lines to an output array while clearing one
 * pass flag. The Heading array is shared by reference with several forms and edited in place.
 * Evidence records collect in ListadinamicaEform and are saved on every outcome. codigopais maps
 * country names to code strings.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;

namespace Garmebex
{
    /// <summary>
    /// Validates one corporate return before electronic filing. Cualifica reads the return and its
    /// schedules through their forms, collects error lines, saves the list of required evidence
    /// and, when nothing failed, writes a test XML filing.
    /// </summary>
    public class ClassCualifica
    {

        /// <summary>
        /// Backs TipoPlanilla1 and is only stored through that property. Cualifica does not pass it
        /// on: it gives the schedule forms fixed plan types of its own, 0 for schedule SC 6042 and
        /// 1 for schedule R, whatever value the caller put here.
        /// </summary>
        private int tipoplanilla;
        private bool valbool;
        private bool valbool1;
        private bool valff;
        private string pdfgenerado;
        /// <summary>
        /// Starts as "". A default-constructed instance that never has Servidor set therefore
        /// passes an empty server name to the zip lookup, every form, the record reader, the
        /// evidence save and the XML writer.
        /// </summary>
        private string servr = "";
        /// <summary>
        /// Holds the Clientid value. Cualifica reads this field directly when it builds the saved
        /// evidence file name. By then a null id has already been replaced with a single space
        /// through the property, so the name starts with " " in that case.
        /// </summary>
        private string clien = "";

        automlib.Cautom c = new automlib.Cautom();
        automlib.Clasedata dt = new automlib.Clasedata();


        /// <summary>
        /// Backs CKNOEFILE and starts false. Only the schedule D sale case and the two schedule Q
        /// cases set it to true. Because nothing clears it, a caller reusing one instance for
        /// several returns must reset it between calls.
        /// </summary>
        private bool razondenoifile;
        /// <summary>
        /// Backs nesesitaestado and starts false. It becomes true only when the income total is
        /// strictly above the audited-statement threshold, which is 10,000,000 normally and
        /// 1,000,000 when the main form's checkBox2 is checked.
        /// </summary>
        private bool razondenoifilem;
        /// <summary>
        /// Carries e-file state into and out of Cualifica. Its confirmation number and
        /// EfileConfirmado are read before any header check, and a blank number forces
        /// EfileConfirmado to 0. When every check passes, its payment date is set and the whole
        /// object is handed to the XML writer together with the shared header.
        /// </summary>
        public automlib.Efiledataextra efs = new automlib.Efiledataextra();
        /// <summary>
        /// Looks up town and state from a zip code. Cualifica copies Servidor into it as its first
        /// step, so the lookup of the mailing zip in Heading[6] uses the same server name as all
        /// the forms loaded later.
        /// </summary>
        private automlib.ClassZipcodes cll = new automlib.ClassZipcodes();
        private automlib.Classfechas1 fc = new automlib.Classfechas1();

        /// <summary>
        /// The default holds 251 null slots. If Cualifica runs before Heading is assigned, the
        /// early equality tests on null slots pass quietly, but Heading[127].Length then throws on
        /// a null, and the method returns false with only "ERROR GENERAL DE DATA" in the output.
        /// </summary>
        private string[] valrr = new string[251];

        /// <summary>
        /// The tax year as text. Cualifica turns it into a number with tranformacadeainte and uses
        /// Ano, Ano + 1 or Ano + 20 as year arguments for the date conversions. It is also handed
        /// as is to most schedule forms before they load.
        /// </summary>
        private string ano = "";
        private string memlocat = "";
        /// <summary>
        /// Backs ESpecialista. Only the exact value "1" turns on the preparer-form checks. Any
        /// other value, including "" or " 1", skips them. The raw value is still passed unchanged
        /// to the XML writer as the preparer type on a passing run.
        /// </summary>
        private string memlocatxxx = "";
        private string[] valrwr = new string[151];

        /// <summary>
        /// Backs dataNOefile and holds 100 null slots by default. Cualifica writes "1" into slot 1
        /// for the schedule D sale case and into slot 7 for schedule Q. A replacement array
        /// therefore needs at least 8 slots. Otherwise the write throws, and the outer catch
        /// replaces every collected message with the general error line.
        /// </summary>
        private string[] eef1f1f1bCKB6042m26865usp = new string[100];
        /// <summary>
        /// Backs ListadinamicaEform. Each evidence record appended here starts with the dt.DSP
        /// marker. Near the end of Cualifica the whole list is copied to an array and saved,
        /// whether the return passed or not, and before the XML step runs.
        /// </summary>
        private System.Collections.Generic.List<string> eeusp45 = new List<string>();

        /// <summary>
        /// Backs TSoftwareVersion. Cualifica copies it to the XML writer only when every check has
        /// passed, just before the test file is written. A failing run never reads it.
        /// </summary>
        private string servr234 = "";
        private string formversion = "";

        /// <summary>
        /// Leaves Servidor and Clientid as "" and Heading as the 251-slot null array. All three,
        /// together with Ano, must be set through the properties before Cualifica is called, or the
        /// early header checks throw into the general error path.
        /// </summary>
        public ClassCualifica()
        {


        }

        /// <summary>
        /// The header array is kept by reference, not copied, so the changes Cualifica makes to
        /// Heading (trimming, upper-casing, stripping the state field) are visible to the caller's
        /// array.
        /// </summary>
        public ClassCualifica(string Servi, string Clien, string[] head)
        {
            // The three assignments go through the properties, whose setters only store the value.
            // The header array passed in is kept by reference, so the caller sees every in-place
            // change Cualifica later makes to it.
            Servidor = Servi;
            Clientid = Clien;
            Heading = head;

        }

       public int TipoPlanilla1 
        {
            get { return tipoplanilla; }
            set { tipoplanilla = value; }
        }

        /// <summary>
        /// Passed to every form, the zip lookup, the record reader, the evidence save, killdat and
        /// the XML writer. Cualifica never changes it, so all reads and writes of one run go to the
        /// same server.
        /// </summary>
        public string Servidor
        {
            get { return servr; }
            set
            {
                servr = value;
            }
        }

        /// <summary>
        /// Copied into the preparer form, the main corporation form, schedule A and schedule G
        /// before each of them loads. The other schedule forms do not receive it.
        /// </summary>
        public bool datasalidasyactivado
        {
            get { return valbool; }
            set
            {
                valbool = value;
            }
        }

        public bool datasalidasyactivadoLth
        {
            get { return valbool1; }
            set
            {
                valbool1 = value;
            }
        }

        public bool Vercionestudiantyl
        {
            get { return valff; }
            set
            {
                valff = value;
            }
        }


        public string pdf_generado
        {
            get { return pdfgenerado; }
            set
            {
                pdfgenerado = value;
            }
        }
        /// <summary>
        /// Used as the key prefix for the questionnaire and schedule V records and handed to each
        /// form. Inside Cualifica a null value is replaced with a single space before any form
        /// receives it, and that replacement stays in the property after the call returns.
        /// </summary>
        public string Clientid
        {
            get
            {
                return clien;
            }
            set { clien = value; }
        }

        /// <summary>
        /// The default 251-slot array is replaced by whatever the caller passes. Cualifica reads
        /// indices up to 163, so a shorter array throws, and the outer catch turns that into "ERROR
        /// GENERAL DE DATA".
        /// </summary>
        public string[] Heading
        {
            get { return valrr; }
            set { valrr = value; }
        }

        /// <summary>
        /// Handed unchanged to most schedule forms. The date checks use it three ways: as is for
        /// the start and incorporation dates, plus one for the year-end date and schedule G first
        /// columns, and plus twenty for schedule D and V dates.
        /// </summary>
        public string Ano
        {
            get
            {
                return ano;
            }
            set { ano = value; }
        }

        public string Diaplanilla
        {
            get
            {
                return memlocat;
            }
            set { memlocat = value; }
        }
        public string ESpecialista
        {
            get
            {
                return memlocatxxx;
            }
            set { memlocatxxx = value; }
        }

        public string[] W2
        {

            get { return valrwr; }
            set { valrwr = value; }
        }

        /// <summary>
        /// Cualifica sets this to true when a schedule cannot be sent electronically and never sets
        /// it back to false. A reused instance keeps the earlier value.
        /// </summary>
        public bool CKNOEFILE
        {
            get { return razondenoifile; }
            set { razondenoifile = value; }
        }

        /// <summary>
        /// Cualifica writes "1" into slot 1 for the schedule D sale case and slot 7 for the
        /// schedule Q cases. Other slots are left as the caller set them.
        /// </summary>
        public string[] dataNOefile
        {
            get { return eef1f1f1bCKB6042m26865usp; }
            set { eef1f1f1bCKB6042m26865usp = value; }
        }

        /// <summary>
        /// Cualifica appends evidence records here and never clears the list. Calling it twice on
        /// the same instance saves both sets.
        /// </summary>
        public List<string> ListadinamicaEform
        {
            get { return eeusp45; }
            set { eeusp45 = value; }
        }

        /// <summary>
        /// Set to true when income passes the audited-statement threshold. Cualifica never sets it
        /// back to false.
        /// </summary>
        public bool nesesitaestado
        {
            get { return razondenoifilem; }
            set { razondenoifilem = value; }
        }

        /// <summary>
        /// The taxpayer's personal status at year end, read back by the e-file screen after
        /// Cualifica, which sets it from the client's short-form questionnaire ("1" to "3", "1"
        /// with the spouse on the return). Without that record it stays as the caller set it.
        /// </summary>
        public string estadopersonalfinalano { get; set; } = "";

        public string TSoftwareVersion
        {
            get { return servr234; }
            set
            {
                servr234 = value;
            }
        }

        public string TFormVersion
        {
            get { return formversion; }
            set
            {
                formversion = value;
            }
        }


        /// <summary>
        /// Runs every check in order and returns true only if none failed. Error lines go into
        /// condicion starting at index 1. Each failure normally adds a separator line followed by
        /// one or more message lines. Any exception that no inner try catches replaces condicion
        /// with a 10-slot array holding only "ERROR GENERAL DE DATA" and returns false.
        /// </summary>
        public bool Cualifica(out string[] condicion)
        {
            // Most schedule loads below sit in inner try blocks that swallow their own failures,
            // so a schedule whose form throws just adds no messages. The main form, Form 2877,
            // schedule B1, Form 480.6F, schedule G, schedule V reading, schedules Q and Q1 and
            // schedule R are not wrapped that way. A throw in any of them reaches the outer catch
            // and discards everything collected.
            try
            {
                int qqi = 0;
                // The zip lookup further down reads this server name. Setting it first means no
                // header check can reach the lookup with a stale server left over from an earlier
                // run on the same instance.
                cll.Servidor = Servidor;
                // Starts false and is raised only when Heading[36] is "1". It has to be true
                // before the already-filed test a few steps below reads it. The schedule B part
                // III and Detalle1 checks read it again much later.
                bool Condicion_de_incumbencia = false;

                // The filing status as the short-form writer takes it from its questionnaire
                // (ClassXLmcorta, FillingStatus): the last "1" of slots 0x4d to 0x4f gives "1" to
                // "3"; "1" has the spouse on the return.
                string[] cuestionario = c.BinRecordLectorI(Clientid + dt.FCortaEF, Servidor);
                // The length test requires at least 0x50 slots, so that index 0x4f exists. A
                // shorter record is treated like a missing one, and estadopersonalfinalano keeps
                // whatever value the caller gave it, which may be "" from the property default.
                if (cuestionario != null && cuestionario.Length > 0x4f)
                    for (int i = 0; i < 3; i++)
                        if (cuestionario[0x4d + i] == "1") estadopersonalfinalano = (i + 1).ToString();
                
                // The counter is incremented before each write, so slot 0 stays "" and
                // CoUnterrorest always points at the last slot written. More than 499 lines would
                // throw, and the outer catch would then discard every collected message.
                condicion = new string[500];
                condicion[0] = "";
                // Starts true. Every failing check sets it to false and nothing sets it back. Only
                // while it is still true at the end is the test XML generated.
                bool BoVuelveBo = true;
                
                int CoUnterrorest = 0;
                bool CoN4 = false;
                // Raised by a positive textBox129 on the main form. It is compared with Tiene6042
                // only after schedule SC 6042 has loaded, and the pair produces the message asking
                // for that schedule.
                bool Anejoqrro = false;
                bool Tiene2879 = false;
                bool Tiene6042 = false;
                // Raised only in the branch where the place of incorporation holds no Puerto Rico
                // text and checkBox11 answers question 1. In every other case it stays false, and
                // Form 2879 is then never required.
                bool forma5960 = false;
                bool tresvotossisonno = false;

                // When Heading[95] is "1", the zip-to-town/state comparison and the required town
                // and zip checks are skipped. The flag is also passed negated to iso3Astat, and it
                // gates the schedule D sale check further down.
                if (Heading[95] == "1") tresvotossisonno = true;

                // This must run before the "already filed" check below. A return with a blank
                // confirmation number is forced to state 0, so it can never be reported as already
                // filed.
                if (efs.Eileconfirmacionnum.Trim() == "")
                {
                    efs.EfileConfirmado = 0;
                }

             
                // Physical-address checks apply only when Heading[50] is not "1" and Heading[22]
                // is "PUERTO RICO" or empty. For example, Heading[22] = "FLORIDA" turns them off.
                bool RR100 = true;
                if (Heading[50] == "1") RR100 = false;
                if (Heading[22] != "PUERTO RICO" && Heading[22] != "") RR100 = false;


                // The length is counted in characters, not digits. Any value of five or more
                // characters fails, for example "54110".
                if (Heading[127].Length > 4)
                {

                    // Most failures use this shape: the counter moves to the next slot for the
                    // dashed separator, BoVuelveBo is cleared, and the counter moves again for the
                    // text. With this as the only failure, condicion[1] holds the separator,
                    // condicion[2] the message, and the method returns false without writing the
                    // test XML.
                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    // For example, "5411" has four characters and passes, while "05411" fails even
                    // though its numeric value is the same. Spaces count too, so "541 " with a
                    // trailing space is fine but " 5411" fails.
                    CoUnterrorest++; condicion[CoUnterrorest] = "CODIGO INDUSTRIAL INVALIDO ES MAYOR DE 4 NUMEROS";
                }


                // The start date is built day-month-year from Heading[12], [13] and [14], with Ano
                // as the year argument. An empty result from the converter means it rejected the
                // date.
                if (fc.fConviertedd_mm_YYaCCYY_MM_DDE(Heading[12] + "-" + Heading[13] + "-" + Heading[14], Ano) == "")
                {

                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "PERIODO INICIAL DE TAXES INCORRECTO FAVOR COREGIR EN VENTANA DE INICIO PARTE SUPERIOR";
                }

                int Anoico = c.tranformacadeainte(Ano);
                // The incorporation date is built from Heading[17] as day, [18] as month and [19]
                // as year, and converted with Ano as its year argument, the same as the start
                // date. For example, "15", "03" and "2010" are passed as "15-03-2010".
                if (fc.fConviertedd_mm_YYaCCYY_MM_DDE(Heading[17] + "-" + Heading[18] + "-" + Heading[19], Ano) == "")
                {

                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "FECHA INCORPORACION INCORRECTA FAVOR COREGIR EN VENTANA DE INICIO ";

                }


                // Any month/day of 02-29 is rejected outright. The year field is not consulted.
                if ((Heading[18] + "-" + Heading[17]) == "02-29")
                {

                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "FECHA INCORPORACION INVALIDA FAVOR COREGIR EN VENTANA DE INICIO FEBRERO TIENE 28 DIAS ";

                }
                // This assignment must come before the already-filed test just below, which reads
                // the flag. Without it, an amended return with EfileConfirmado 20 would be
                // reported as already filed.
                if (Heading[36] == "1") Condicion_de_incumbencia = true;
                // EfileConfirmado 20 is treated as a return already filed. To send it again, the
                // user must mark it as amended on the start screen.
                if (efs.EfileConfirmado == 20 && !Condicion_de_incumbencia)
                {
                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    // This message takes two text lines, so an already-filed return fills three
                    // slots: the separator and both lines.
                    CoUnterrorest++; condicion[CoUnterrorest] = "PLANILLA RADICADA Para retrasmitir  favor marcar ";
                    CoUnterrorest++; condicion[CoUnterrorest] = "PLANILLA EMENDADA EN PANTALLA DE INICIO ";

                }

                // The year-end date is converted with Ano + 1 as its year argument. For example,
                // Ano "2022" passes "2023".
                int Anoiftm = c.tranformacadeainte(Ano);
                Anoiftm++;
                // The year-end date is built from Heading[21] as day, [16] as month and [15] as
                // year. For example, "31", "12" and "2022" become "31-12-2022", converted with
                // year argument "2023" when Ano is "2022". The same three fields form the end of
                // the range in the two checks that follow.
                string ressda = fc.fConviertedd_mm_YYaCCYY_MM_DDE(Heading[21] + "-" + Heading[16] + "-" + Heading[15], Anoiftm.ToString());
                if (ressda == "")
                {

                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "Fecha A final de año con error.";
                }


                // The incorporation date is compared with the year-end date. A true result means
                // incorporation falls after the end of the tax year and is an error.
                if (fc.FechaMayorQueAnoReturntrue(Heading[17] + "/" + Heading[18] + "/" + Heading[19], Heading[21] + "/" + Heading[16] + "/" + Heading[15]))
                {

                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "Fecha de Incorporación No permitir una fecha posterior al fin del año contributivo de la planilla.";
                }

                // Here the helper must return true for a valid start-to-end range. Note the
                // negation, which is the opposite of the incorporation check above.
                if (!fc.FecharangocorectoReturntrue(Heading[12] + "/" + Heading[13] + "/" + Heading[14], Heading[21] + "/" + Heading[16] + "/" + Heading[15]))
                {

                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "Fecha de inicio incorrecta No permitir una fecha posterior al fin del año contributivo de la planilla.";


                }

                // Each blank part of the start or end date (Heading 12, 13, 14, 21, 16, 15) adds
                // its own message. A fully blank header can therefore add six pairs on top of the
                // conversion failures above.
                if (Heading[12].Trim() == "")
                {

                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "Fecha de inicio incorrecta ";
                }

                if (Heading[13].Trim() == "")
                {

                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "Fecha de inicio incorrecta ";
                }

                if (Heading[14].Trim() == "")
                {

                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "Fecha de inicio incorrecta ";
                }

                if (Heading[21].Trim() == "")
                {

                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "Fecha de inicio incorrecta ";
                }

                if (Heading[16].Trim() == "")
                {

                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "Fecha de inicio incorrecta ";
                }

                if (Heading[15].Trim() == "")
                {

                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "Fecha de inicio incorrecta ";
                }

                // Heading[10] is required here. The test XML file name at the end is also built
                // from it.
                if (Heading[10] == "")
                {
                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "SEGURO SOCIAL INVALIDO PATRONAL";
                }

                // The name is compared untrimmed, so a name made only of spaces is not empty here.
                // If it has two or more spaces in a row, it still fails the double-space test
                // further down.
                if (Heading[37] == "")
                {

                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "NOMBRE DE LA CORPORACION";


                }
                // This is a second, combined message for blank header data. An empty Heading[10],
                // [37] or [4] therefore adds its own specific message and this general one as
                // well, giving four slots or more for a single blank field.
                bool errorDATA = false;
                if (Heading[10] == "") errorDATA = true;
                if (Heading[37] == "") errorDATA = true;
                if (Heading[4] == "") errorDATA = true;
                if ((Heading[76] + "  " + Heading[74] + "  " + Heading[6] + "-" + Heading[83]) == "") errorDATA = true;

                if (errorDATA)
                {
                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "PLANILLA INVALIDA DATA INICIO EN BLANCO  ";

                }


                // The town and state are looked up from the mailing zip in Heading[6]. Slot 0 is
                // compared with the town in Heading[76] and slot 1 with the state in Heading[74].
                string[] eoposta3 = cll.metodo_que_traepuebloyestadoporzip(Heading[6]);
                // Spaces, commas and dots are removed from the state before it is compared with
                // the lookup and passed to iso3Astat. The stripped value is written back into the
                // shared Heading array.
                Heading[74] = Heading[74].Replace(" ", "");
                Heading[74] = Heading[74].Replace(",", "");
                Heading[74] = Heading[74].Replace(".", "");
                if (Heading[95] != "1")
                {

                    // Both comparisons are exact and case-sensitive. A town that differs from the
                    // lookup only in letter case or accents fails, and so does one with extra
                    // spaces, since Heading[76] is not trimmed first.
                    if (Heading[76] != eoposta3[0])
                    {


                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "PUEBLO POSTAL INCORRECTO";


                    }

                    // The state is compared after the stripping above. For example, a typed "P.R."
                    // is compared as "PR", and "P. R." also becomes "PR", because spaces, commas
                    // and dots are all removed.
                    if (Heading[74] != eoposta3[1])
                    {


                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "ESTADO POSTAL INCORRECTO";


                    }


                }

                // Any dot in either address line is refused for electronic filing.
                if (Heading[83].Contains("."))
                {
                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "Caracter Ilegal en direccion";

                }

                if (Heading[84].Contains("."))
                {
                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "Caracter Ilegal en direccion";

                }
                if (Heading[4] == "")
                {
                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "DIRECCION POSTAL INCOMPLETA";
                }


                // Town and zip of the mailing address become optional when Heading[95] is "1".
                if (Heading[76] == "" && !tresvotossisonno)
                {
                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "DIRECCION POSTAL INCOMPLETA PUEBLO";
                }

                if (Heading[6] == "" && !tresvotossisonno)
                {
                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "DIRECCION POSTAL INCOMPLETA ZIP-CODE";
                }


                // A physical address is required only for the local case set in RR100 above.
                if (RR100)
                {

                    // Heading[7] is tested with a separator. The physical town and zip tests after
                    // it add their message with no separator line, so those messages print
                    // directly under the previous entry.
                    if (Heading[7] == "")
                    {


                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "DIRECCION FISICA INCOMPLETA";
                    }

                    if (Heading[75] == "")
                    {

                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "DIRECCION FISICA INCOMPLETA PUEBLO";
                    }

                    if (Heading[3] == "")
                    {


                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "DIRECCION FISICA INCOMPLETA ZIP-CODE";
                    }
                }

                // Only a Heading[27] that is blank after trimming fails here, and its format is
                // not checked. The email answer on the main form is checked separately once that
                // form has loaded.
                if (Heading[27].Trim() == "")
                {
                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "FALTA EMAIL";

                }

                // Both phone fields go through the same library check, and each failure adds the
                // same message. Two bad numbers therefore produce the message twice.
                if (!c.formatear_ChekeoteleEfile(Heading[26]))
                {

                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "NO SE PERMITE TELEFONO CON NUMEROS REPETITIVOS O CONSECUTIVOS";
                }

                if (!c.formatear_ChekeoteleEfile(Heading[25]))
                {

                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "NO SE PERMITE TELEFONO CON NUMEROS REPETITIVOS O CONSECUTIVOS";
                }


                // An empty result from iso3Astat means the state is not a recognised ISO
                // subdivision code.
                if ("" == c.iso3Astat(Heading[74], !tresvotossisonno))
                {


                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "Formato ESTADO POSTAL incorecta deve ser iso state ejemplo  Afghanistan Bayam = AF-BAM ";

                }

                // The entity type must be one of the dropdown codes. Only whether egyt stays 0
                // matters; its actual count is not used.
                int egyt = 0;
                // The comparison trims but does not change letter case. A lower-case "crcoop"
                // therefore matches none of the codes and adds the entity-type message, just like
                // an empty field.
                if (Heading[163].Trim() == "CDASSC") egyt++;
                if (Heading[163].Trim() == "OTHER") egyt++;
                if (Heading[163].Trim() == "PFASSC") egyt++;
                if (Heading[163].Trim() == "RSASSC") egyt++;
                if (Heading[163].Trim() == "CRCOOP") egyt++;
                if (Heading[163].Trim() == "GNCOOP") egyt++;
                if (Heading[163].Trim() == "SGCOOP") egyt++;
                if (Heading[163].Trim() == "YTCOOP") egyt++;
                if (Heading[163].Trim() == "CLCORP") egyt++;
                if (Heading[163].Trim() == "FRCORP") egyt++;
                if (Heading[163].Trim() == "LCCORP") egyt++;
                if (Heading[163].Trim() == "LWCORP") egyt++;
                if (Heading[163].Trim() == "NPCORP") egyt++;
                if (Heading[163].Trim() == "PBCORP") egyt++;
                if (Heading[163].Trim() == "PRCORP") egyt++;
                if (Heading[163].Trim() == "PRSERV") egyt++;
                if (Heading[163].Trim() == "EXEPTENTITY") egyt++;
                if (Heading[163].Trim() == "INSCOMP") egyt++;
                if (Heading[163].Trim() == "INVESTCOMP") egyt++;
                if (Heading[163].Trim() == "GNPART") egyt++;
                if (Heading[163].Trim() == "RTTRUST") egyt++;
                if (Heading[163].Trim() == "CRCOOP") egyt++;
                if (Heading[163].Trim() == "GNCOOP") egyt++;
                if (Heading[163].Trim() == "SGCOOP") egyt++;
                if (Heading[163].Trim() == "YTCOOP") egyt++;
                if (Heading[163].Trim() == "INSCOMP") egyt++;
                if (Heading[163].Trim() == "INVESTCOMP") egyt++;
                if (Heading[163].Trim() == "RGCORP") egyt++;
                if (Heading[163].Trim() == "INDCORP") egyt++;
                if (Heading[163].Trim() == "EMPOWNCORP") egyt++;
                if (Heading[163].Trim() == "SPCPARTNERS") egyt++;
                if (Heading[163].Trim() == "GNPART") egyt++;
                if (Heading[163].Trim() == "IRPART") egyt++;
                if (Heading[163].Trim() == "LPPART") egyt++;
                if (Heading[163].Trim() == "SPPART") egyt++;
                if (Heading[163].Trim() == "GRTRUS") egyt++;
                if (Heading[163].Trim() == "FRCORP") egyt++;
                if (Heading[163].Trim() == "LCCORP") egyt++;
                if (Heading[163].Trim() == "STCORP") egyt++;
                if (egyt == 0)
                {

                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "DATA REQUERIDA TIPO DE ENTIDAD  O SELECCION INVALIDA USAR EL DROP DOWN";


                }

                // Preparer fields are checked only when ESpecialista is "1". The same flag is
                // passed to the XML writer as the preparer type.
                if (ESpecialista == "1")
                {

                    // A new preparer form is built for each run. The datasalidasyactivado flag is
                    // copied into it before carga, and it is closed once its boxes have been read.
                    automlib.FormContador c2 = new automlib.FormContador();
                    c2.datasalidasyactivado = datasalidasyactivado;
                    // carga fills the preparer form from saved data. The text boxes are read after
                    // it and the form is closed when done.
                    c2.carga();

                    // textBox1, textBox6 and textBox12 are compared without trimming, so a single
                    // space counts as filled in. Each empty box adds its own two-slot message.
                    if (c2.textBox1.Text == "")
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "DATA REQUERIDA NOMBRE DEL PREPARADOR";

                    }

                    if (c2.textBox6.Text == "")
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "DATA REQUERIDA APELLIDO DEL PREPARADOR";

                    }
                    if (c2.textBox12.Text == "")
                    {

                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "DATA REQUERIDA NUMERO DE PREPARADOR  CONTADOR";



                    }
                    // From here on, the separator is a solid dashed line without the trailing
                    // newline, unlike the spaced separator the other checks use.
                    if (c2.textBox4.Text == "")
                    {

                        CoUnterrorest++; condicion[CoUnterrorest] = "---------------------------------------------------------------------------------------------------";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "DATA REQUERIDA DIRECCION LINEA 1 CONTADOR";

                    }
                    if (c2.textBox11.Text == "")
                    {

                        CoUnterrorest++; condicion[CoUnterrorest] = "---------------------------------------------------------------------------------------------------";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "DATA REQUERIDA DIRECCION CIUDAD  CONTADOR";

                    }
                    if (c2.textBox14.Text == "")
                    {

                        CoUnterrorest++; condicion[CoUnterrorest] = "---------------------------------------------------------------------------------------------------";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "DATA REQUERIDA DIRECCION ZIP CODE  CONTADOR";

                    }



                    c2.Close();

                }
                bool Errorarebajar;
                Errorarebajar = false;


                // Errorarebajar is set when the merchant registration is not accepted by the
                // formatter or contains a middle dot.
                if (c.formatear_RegistroComerciantes(Heading[78]) == "" || Heading[78].Contains("·"))
                {
                    Errorarebajar = true;
                }

                // linea20 stays true unless Heading[41] is "1". It becomes the second argument
                // when the place of incorporation in Heading[20] is validated with iso3Astat just
                // below.
                bool linea20;
                linea20 = true;
                string entildad12;
                entildad12 = "";
                // If both Heading[40] and Heading[41] are "1", the second wins. The place then
                // counts as "2" and iso3Astat is called with false.
                if (Heading[40] == "1") entildad12 = "1";
                if (Heading[41] == "1")
                {
                    entildad12 = "2";
                    linea20 = false;
                }
                if (entildad12 == "")
                {

                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "FALTA ESCOGER LUGAR DE INCORPORACION ";

                }
                // For example, Heading[40] = "1" and Heading[41] = "" give entildad12 "1" and call
                // iso3Astat(Heading[20], true). Heading[20] is upper-cased only later in this
                // method, so the exact "PUERTO RICO" test below sees the value as typed.
                if (c.iso3Astat(Heading[20], linea20) == "")
                {

                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "DATA REQUERIDA LUGAR INCORPORACION  O SELECCION INVALIDA USAR EL DROP DOWN";


                }
                // The literal "PUERTO RICO" is refused as place of incorporation. The dropdown
                // value is expected instead.
                if (Heading[20] == "PUERTO RICO")
                {


                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "SELECCION INVALIDA EN LUGAR INCORPORACION  O  USAR EL DROP DOWN";
                    CoUnterrorest++; condicion[CoUnterrorest] = "USAR En EL DROP DOWN  US-PR  en ves de PUERTO RICO";


                }

                // Two consecutive spaces anywhere in the corporation name fail.
                if (Heading[37].Contains("  "))
                {
                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "NOMBRE DE LA CORPORACION TIENE 2 ESPACIOS";


                }

                // contesto is a single counter shared by every question and group below. Each use
                // resets it to 0 before counting, and only whether it ends at 0 matters.
                int contesto = 0;

                // An empty result from InitTelType for Heading[45] means no primary phone type was
                // chosen. Any non-empty result passes.
                if (c.InitTelType(Heading[45]) == "")
                {

                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "FALTA TIPO TELEFONO PRIMARIO";
                }


                // Heading[36] = "1" sets Condicion_de_incumbencia. Later messages tied to it treat
                // the return as amended: a schedule B part III line 3 amount is refused without
                // it, and Detalle1 rows are required with it.
                if (Heading[36] == "1")
                {
                    Condicion_de_incumbencia = true;

                }

                long cantidaddecomprobates = 0;

                long Cantidadanejoslk = 0;

                // Raised only by checkBox79 further down, when the year-type boxes are counted.
                // The natural-year month check near the end reads it.
                bool anejoHok = false;


                // The main corporation form is loaded silently to read its fields. This load is
                // not inside its own try, so a failure here abandons every message collected so
                // far and the method returns "ERROR GENERAL DE DATA".
                Tribtipo2.FormaCorpNew cxdfgdftrer = new Tribtipo2.FormaCorpNew();




                cxdfgdftrer.Ano = Ano;
                cxdfgdftrer.datasalidasyactivado = datasalidasyactivado;
                // The main form gets EfileConfirmado 2, like most schedule forms below. Schedule A
                // gets 1 and schedule C gets 0, and schedule B has 20 set on it only after it has
                // loaded.
                cxdfgdftrer.EfileConfirmado = 2;

                // The form gets the same Heading array, so whatever it changes in the header is
                // seen by the rest of this method.
                cxdfgdftrer.Heading = Heading;
                cxdfgdftrer.silente = true;
                cxdfgdftrer.Servidor = Servidor;

                // A null client id is replaced with a single space before any form receives it.
                // The saved evidence file name uses this same value.
                if (Clientid == null) Clientid = " ";
                    cxdfgdftrer.Clientid = Clientid;


                    cxdfgdftrer.autoris = 5484.809;
                // Every text box, check box and flag of the main form read below is taken after
                // this call. All later checks that use cxdfgdftrer depend on this one load.
                cxdfgdftrer.carga();



                // The email answer must not be identical to the phone answer. The check runs only
                // when the email is non-empty.
                bool ErrorMER = false;
                if (cxdfgdftrer.textBox313.Text != "")
                {
                    // Both boxes are compared as typed, without trimming or case changes. "A@B"
                    // against "a@b" passes, but the same text in both boxes fails.
                    if (cxdfgdftrer.textBox313.Text == cxdfgdftrer.textBox314.Text)
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "Email es = Teléfono. ";
                    }
                }
                // Each expense line's right column may not exceed its left column. A blank or
                // non-numeric box is compared as whatever tranformacadealong returns for it.
                if (c.tranformacadealong(cxdfgdftrer.textBox388.Text) > c.tranformacadealong(cxdfgdftrer.textBox94.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox389.Text) > c.tranformacadealong(cxdfgdftrer.textBox95.Text)) ErrorMER = true;
                // Two lines allow the right column up to 125% of the left. For example, left 1000
                // allows right up to 1250, and 1251 fails.
                double uymer = c.tranformacadeadouble(cxdfgdftrer.textBox96.Text) * 1.25;
                if (c.tranformacadealong(cxdfgdftrer.textBox390.Text) > uymer) ErrorMER = true;
                // textBox391 against textBox97 follows the same 125% rule as the pair just before
                // it. For example, left 800 allows right up to 1000.
                uymer = c.tranformacadeadouble(cxdfgdftrer.textBox97.Text) * 1.25;
                if (c.tranformacadealong(cxdfgdftrer.textBox391.Text) > uymer) ErrorMER = true;
                // From here, each right-column box must not exceed its left-column partner, and
                // both are compared as longs. For example, left 400 with right 400 passes and
                // right 401 fails. Any single failing pair raises ErrorMER.
                if (c.tranformacadealong(cxdfgdftrer.textBox392.Text) > c.tranformacadealong(cxdfgdftrer.textBox98.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox393.Text) > c.tranformacadealong(cxdfgdftrer.textBox99.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox394.Text) > c.tranformacadealong(cxdfgdftrer.textBox100.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox395.Text) > c.tranformacadealong(cxdfgdftrer.textBox101.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox396.Text) > c.tranformacadealong(cxdfgdftrer.textBox102.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox397.Text) > c.tranformacadealong(cxdfgdftrer.textBox103.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox398.Text) > c.tranformacadealong(cxdfgdftrer.textBox104.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox399.Text) > c.tranformacadealong(cxdfgdftrer.textBox105.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox400.Text) > c.tranformacadealong(cxdfgdftrer.textBox106.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox401.Text) > c.tranformacadealong(cxdfgdftrer.textBox107.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox402.Text) > c.tranformacadealong(cxdfgdftrer.textBox108.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox403.Text) > c.tranformacadealong(cxdfgdftrer.textBox109.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox404.Text) > c.tranformacadealong(cxdfgdftrer.textBox110.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox405.Text) > c.tranformacadealong(cxdfgdftrer.textBox111.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox406.Text) > c.tranformacadealong(cxdfgdftrer.textBox112.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox411.Text) > c.tranformacadealong(cxdfgdftrer.textBox117.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox412.Text) > c.tranformacadealong(cxdfgdftrer.textBox120.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox413.Text) > c.tranformacadealong(cxdfgdftrer.textBox124.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox414.Text) > c.tranformacadealong(cxdfgdftrer.textBox125.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox415.Text) > c.tranformacadealong(cxdfgdftrer.textBox126.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox416.Text) > c.tranformacadealong(cxdfgdftrer.textBox127.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox417.Text) > c.tranformacadealong(cxdfgdftrer.textBox128.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox113.Text) > c.tranformacadealong(cxdfgdftrer.textBox52.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox51.Text) > c.tranformacadealong(cxdfgdftrer.textBox37.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox115.Text) > c.tranformacadealong(cxdfgdftrer.textBox114.Text)) ErrorMER = true;

                if (c.tranformacadealong(cxdfgdftrer.textBox376.Text) > c.tranformacadealong(cxdfgdftrer.textBox375.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox408.Text) > c.tranformacadealong(cxdfgdftrer.textBox407.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox444.Text) > c.tranformacadealong(cxdfgdftrer.textBox409.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox418.Text) > c.tranformacadealong(cxdfgdftrer.textBox129.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox419.Text) > c.tranformacadealong(cxdfgdftrer.textBox130.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox423.Text) > c.tranformacadealong(cxdfgdftrer.textBox134.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox424.Text) > c.tranformacadealong(cxdfgdftrer.textBox135.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox425.Text) > c.tranformacadealong(cxdfgdftrer.textBox136.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox426.Text) > c.tranformacadealong(cxdfgdftrer.textBox137.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox427.Text) > c.tranformacadealong(cxdfgdftrer.textBox138.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox428.Text) > c.tranformacadealong(cxdfgdftrer.textBox139.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox429.Text) > c.tranformacadealong(cxdfgdftrer.textBox140.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox430.Text) > c.tranformacadealong(cxdfgdftrer.textBox141.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox431.Text) > c.tranformacadealong(cxdfgdftrer.textBox142.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox432.Text) > c.tranformacadealong(cxdfgdftrer.textBox143.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox433.Text) > c.tranformacadealong(cxdfgdftrer.textBox144.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox434.Text) > c.tranformacadealong(cxdfgdftrer.textBox363.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox435.Text) > c.tranformacadealong(cxdfgdftrer.textBox145.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox436.Text) > c.tranformacadealong(cxdfgdftrer.textBox146.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox437.Text) > c.tranformacadealong(cxdfgdftrer.textBox147.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox438.Text) > c.tranformacadealong(cxdfgdftrer.textBox148.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox439.Text) > c.tranformacadealong(cxdfgdftrer.textBox149.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox440.Text) > c.tranformacadealong(cxdfgdftrer.textBox371.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox441.Text) > c.tranformacadealong(cxdfgdftrer.textBox372.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox442.Text) > c.tranformacadealong(cxdfgdftrer.textBox373.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox443.Text) > c.tranformacadealong(cxdfgdftrer.textBox374.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox444.Text) > c.tranformacadealong(cxdfgdftrer.textBox409.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox447.Text) > c.tranformacadealong(cxdfgdftrer.textBox378.Text)) ErrorMER = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox448.Text) > c.tranformacadealong(cxdfgdftrer.textBox379.Text)) ErrorMER = true;


                // All the column comparisons above share one flag, so any number of failures
                // produce a single three-line message.
                if (ErrorMER)
                {
                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                  
                    CoUnterrorest++; condicion[CoUnterrorest] = "En el área de gastos de la planilla la columna de la derecha no puede ser mayor ";
                    CoUnterrorest++; condicion[CoUnterrorest] = "a la columna de la izquierda con excepción de la línea 3 de salarios de empleados";
                    CoUnterrorest++; condicion[CoUnterrorest] = " que puede ser un 125% de la columna de la izquierda.  Ese % solo aplica a la línea 3, no a la 1 o 4";

                }
                // The value read here is compared later with schedule A part 2 line 4.
                long Liea145Anejoqqq = 0;
                Liea145Anejoqqq = c.tranformacadealong(cxdfgdftrer.textBox204.Text);

                // Each evidence record starts with dt.DSP, then a number, a heading and its text
                // lines, padded with "". Record lengths differ from block to block, so anything
                // reading the saved list must locate records by the dt.DSP marker rather than by a
                // fixed stride.
                if (cxdfgdftrer.checkBox112.Checked)
                {
                    // This record holds 23 entries: the marker, an empty number slot, two text
                    // lines and 19 blanks.
                    this.ListadinamicaEform.Add(dt.DSP);
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("EVIDENCIA ");
                    this.ListadinamicaEform.Add("OTRA EVIDENCIA");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                }

                if (cxdfgdftrer.checkBox176.Checked)
                {
                    // This record holds 25 entries: the marker, "26", the heading, four text lines
                    // and 18 blanks.
                    this.ListadinamicaEform.Add(dt.DSP);
                    this.ListadinamicaEform.Add("26");
                    this.ListadinamicaEform.Add("EVIDENCIA 14");
                    this.ListadinamicaEform.Add("Evidence of Form 6045");
                    this.ListadinamicaEform.Add("Página 6, Parte XII, línea 24(a)");
                    this.ListadinamicaEform.Add("Reporta el resultado dr operaciones de una entidad ignorada  (disregarded entity)");
                    this.ListadinamicaEform.Add("Inccluyo modelo 6045  devidamente compltetado y firmado?");


                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                }




                // For cooperative, insurance and investment company types, checkBox161 makes both
                // CPA fields textBox463 and textBox464 required.
                int bbby = 0;
                // Only one code can match a given value, so bbby ends as 0 or 1. Any non-zero
                // value selects these six cooperative, insurance and investment types for the CPA
                // checks.
                if (Heading[163].Trim() == "CRCOOP") bbby++;
                if (Heading[163].Trim() == "GNCOOP") bbby++;
                if (Heading[163].Trim() == "SGCOOP") bbby++;
                if (Heading[163].Trim() == "YTCOOP") bbby++;
                if (Heading[163].Trim() == "INSCOMP") bbby++;
                if (Heading[163].Trim() == "INVESTCOMP") bbby++;
                if (bbby > 0)
                {

                    contesto = 0;
                    // Without checkBox161 checked, these entity types pass with no CPA check at
                    // all. Other entity types never reach this block, whatever checkBox161 says.
                    if (cxdfgdftrer.checkBox161.Checked)
                    {
                        if (cxdfgdftrer.textBox463.Text == "")
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = " Falta Marcar Inf CPA    la planilla deberá estar certificada como revisada o preparada por un CPA";

                        }
                        // Both CPA fields give the same text, so two empty fields show the message
                        // twice, each with its own separator.
                        if (cxdfgdftrer.textBox464.Text == "")
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = " Falta Marcar Inf CPA    la planilla deberá estar certificada como revisada o preparada por un CPA";

                        }

                    }
                }




                int wrwooo = 0;
                if (cxdfgdftrer.textBox333.Text == "") wrwooo++;
                if (wrwooo == 3)
                {
                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "FAVOR REGRESAR AL COMIENZO DEL FORMULARIO DE CORPORACIONES Y COMPLETAR LA INFORMACION DE LOS OFICIALES DE LA COMPAÑIA ";
                }
                long Gastoslinea57 = 0;
                Gastoslinea57 = c.tranformacadealong(cxdfgdftrer.textBox74.Text);

                // These two flags are raised by the corporation form's own carga when it meets
                // non-numeric input. They are read here only after carga has run.
                if (cxdfgdftrer.Errordatanonumerica)
                {
                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "ERROR DATA NO NUMERICA EN CAMPOS NUMERICO O EXCEDE DECIMALES";
                }

                if (cxdfgdftrer.Errorddatasueltasimb)
                {
                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "ERROR DATA NO NUMERICA EN CAMPOS NUMERICOS  SIMBOLO SIN NUMERO VERIFIQUE";
                    CoUnterrorest++; condicion[CoUnterrorest] = "CAMPOS EN LA PLANILLA CON UN CARACTER ";


                }


                // Holds the sum of textBox59, 62 and 64. It must be copied into INGRESOSLN before
                // GASTO1 is reused for the income total below, or the schedule T comparison would
                // read the wrong sum.
                long GASTO1 = 0;
                GASTO1 = c.tranformacadealong(cxdfgdftrer.textBox59.Text);
                GASTO1 += c.tranformacadealong(cxdfgdftrer.textBox62.Text);
                GASTO1 += c.tranformacadealong(cxdfgdftrer.textBox64.Text);
                long INGRESOSLN = GASTO1;
                long GASTO2 = c.tranformacadealong(cxdfgdftrer.textBox122.Text);

                // The opening balance sheet (textBox176 vs textBox162) and the closing one
                // (textBox189 vs textBox203) must each be equal on both sides.
                if (c.tranformacadealong(cxdfgdftrer.textBox176.Text) != c.tranformacadealong(cxdfgdftrer.textBox162.Text))
                {
                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "ESTADO SITUACION INICIAL NO CUADRA ";

                }

                if (c.tranformacadealong(cxdfgdftrer.textBox189.Text) != c.tranformacadealong(cxdfgdftrer.textBox203.Text))
                {
                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "ESTADO SITUACION FINAL NO CUADRA ";

                }



                long TOTALG1 = 0;
                long TOTALG2 = 0;

                TOTALG1 = c.tranformacadealong(cxdfgdftrer.textBox28.Text);
                TOTALG1 += c.tranformacadealong(cxdfgdftrer.textBox32.Text);
                TOTALG2 = c.tranformacadealong(cxdfgdftrer.textBox26.Text);
                TOTALG2 += c.tranformacadealong(cxdfgdftrer.textBox24.Text);
                long GASTO30 = 0;
                long GASTO31 = 0;
                GASTO30 = c.tranformacadealong(cxdfgdftrer.textBox22.Text);
                GASTO30 -= c.tranformacadealong(cxdfgdftrer.textBox47.Text);
                GASTO31 = c.tranformacadealong(cxdfgdftrer.textBox23.Text);
                GASTO31 -= c.tranformacadealong(cxdfgdftrer.textBox47.Text);

                if (GASTO31 > GASTO30) GASTO30 = GASTO31;

                // Audited-statement threshold. It is 10,000,000 normally and 1,000,000 when
                // checkBox2 is checked, the same box that requires a group number below.
                long ZZZZZZ = 10000000;
                // GASTO1 now becomes the income total: textBox14 plus boxes 23 through 43 as
                // listed. The earlier sum survives only in INGRESOSLN.
                GASTO1 = c.tranformacadealong(cxdfgdftrer.textBox14.Text);
                // The threshold is set between the additions, before anything compares with
                // ZZZZZZ, and its position does not affect the sum. For example, checkBox2 checked
                // with an income total of 1,500,000 sets nesesitaestado, while the same total
                // without checkBox2 does not.
                if (cxdfgdftrer.checkBox2.Checked) ZZZZZZ = 1000000;
                GASTO1 += c.tranformacadealong(cxdfgdftrer.textBox23.Text);
                GASTO1 += c.tranformacadealong(cxdfgdftrer.textBox24.Text);

                GASTO1 += c.tranformacadealong(cxdfgdftrer.textBox25.Text);
                GASTO1 += c.tranformacadealong(cxdfgdftrer.textBox26.Text);
                GASTO1 += c.tranformacadealong(cxdfgdftrer.textBox29.Text);
                GASTO1 += c.tranformacadealong(cxdfgdftrer.textBox30.Text);
                GASTO1 += c.tranformacadealong(cxdfgdftrer.textBox33.Text);
                GASTO1 += c.tranformacadealong(cxdfgdftrer.textBox34.Text);
                GASTO1 += c.tranformacadealong(cxdfgdftrer.textBox35.Text);
                GASTO1 += c.tranformacadealong(cxdfgdftrer.textBox38.Text);
                GASTO1 += c.tranformacadealong(cxdfgdftrer.textBox39.Text);
                GASTO1 += c.tranformacadealong(cxdfgdftrer.textBox40.Text);
                GASTO1 += c.tranformacadealong(cxdfgdftrer.textBox41.Text);
                GASTO1 += c.tranformacadealong(cxdfgdftrer.textBox42.Text);
                // textBox36 is not part of this total. The question 7 total further down adds it,
                // so the two sums can differ by exactly that box.
                GASTO1 += c.tranformacadealong(cxdfgdftrer.textBox43.Text);
                // rtssors is true only when textBox34 + textBox35 is positive and equals the whole
                // income total. For example, 500 + 0 with a total of 500 sets it.
                bool rtssors = false;
                long totaldeiingresos = 0;
                totaldeiingresos = c.tranformacadealong(cxdfgdftrer.textBox34.Text);
                totaldeiingresos += c.tranformacadealong(cxdfgdftrer.textBox35.Text);
                if (totaldeiingresos > 0)
                {
                    if (totaldeiingresos == GASTO1) rtssors = true;
                }


                // The comparison is strictly greater. A total of exactly 10,000,000 does not set
                // nesesitaestado, but 10,000,001 does.
                long monomillon = GASTO1;
                // monomillon is read again near the end, where Heading[42] = "1" rejects any
                // non-zero income total.
                if (monomillon > ZZZZZZ)
                {
                    nesesitaestado = true;

                }


                if (anejoHok && Heading[34] != "1")
                {

                    Anoico = c.tranformacadeainte(Ano);
                    Anoico++;
                    if (c.tranformacadeainte(Heading[14]) == Anoico)
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "PERIODO PRINCIPIO DE TAXES INCORRECTO FAVOR COREGIR EN VENTANA DE INICIO PARTE SUPERIOR";
                    }
                }


                // The end year in Heading[15] must be later than Ano - 1. For example, with Ano
                // "2022", an end year of 2021 or earlier fails.
                Anoico = c.tranformacadeainte(Ano);
                Anoico--;
                if (c.tranformacadeainte(Heading[15]) <= Anoico)
                {
                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "PERIODO FINAL DE TAXES INCORRECTO FAVOR COREGIR EN VENTANA DE INICIO PARTE SUPERIOR";


                }



                // Each question is a set of answer boxes. contesto is reset before each set and
                // counts the checked boxes, and zero means unanswered. Forgetting the reset would
                // carry the previous question's count over.
                contesto = 0;
                // checkBox48 also raises rrx further down. That flag adds the audited-statement
                // evidence record, so answering this question with checkBox48 both satisfies it
                // and requests statements.
                if (cxdfgdftrer.checkBox48.Checked) contesto++;
                if (cxdfgdftrer.checkBox49.Checked) contesto++;
                if (cxdfgdftrer.checkBox111.Checked) contesto++;
                if (contesto == 0)
                {
                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "Falta Contestar Página 5, Parte XII Pregunta 7 A";

                }


                // checkBox79 is the natural-year choice and checkBox165 the short period, as the
                // messages below show. checkBox79 also sets anejoHok for the month check near the
                // end.
                contesto = 0;
                if (cxdfgdftrer.checkBox79.Checked)
                {
                    contesto++;
                    anejoHok = true;
                }
                if (cxdfgdftrer.checkBox80.Checked) contesto++;
                if (cxdfgdftrer.checkBox81.Checked) contesto++;
                if (cxdfgdftrer.checkBox165.Checked) contesto++;

                if (contesto == 0)
                {
                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "Falta escoger Tipo de AÑO CONTRIBUTIVO en el tope de la planilla";
                }


                // A period of less than a year must be marked short (checkBox165), unless
                // Heading[34] is "1".
                if (fc.menosdeunanoatrue(Heading[12] + "/" + Heading[13] + "/" + Heading[14], Heading[21] + "/" + Heading[16] + "/" + Heading[15]))
                {
                    if (Heading[34] != "1")
                    {
                        // With Heading[34] not "1", checking checkBox79, 80 or 81 does not help
                        // here. Only checkBox165 clears this message for a period the helper
                        // reports as shorter than a year.
                        if (!cxdfgdftrer.checkBox165.Checked)
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "PERIODO DE TAXES INCORRECTO FAVOR COREGIR EN PLANILLA SUPERIOR, DEVE SER CORTO";

                        }
                    }
                }
                // The start day is trimmed in the shared header so that " 1" parses as day 1.
                Heading[12] = Heading[12].Trim();

                // A period starting on day 1 must have one of the four year-type boxes checked.
                if (c.tranformacadeainte(Heading[12]) == 1)
                {
                    // Any one of the four boxes satisfies this test, even the economic or 52-53
                    // weeks choice. The message appears only when all four are unchecked.
                    if (!cxdfgdftrer.checkBox165.Checked)
                    {
                        if (!cxdfgdftrer.checkBox79.Checked)
                        {
                            if (!cxdfgdftrer.checkBox80.Checked)
                            {
                                if (!cxdfgdftrer.checkBox81.Checked)
                                {
                                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                                    BoVuelveBo = false;
                                    CoUnterrorest++; condicion[CoUnterrorest] = "En el caso que se indique fecha específica  primer día de los meses naturales del año en el encabezado de";
                                    CoUnterrorest++; condicion[CoUnterrorest] = "la planilla se deberá requerir que se seleccione la opción (1)NATURAL en la Sección de Año Contributivo.";

                                }
                            }
                        }
                    }
                }

                // Natural and short period together count as two choices and fail.
                if (cxdfgdftrer.checkBox79.Checked)
                {
                    if (cxdfgdftrer.checkBox165.Checked)
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "SE deve selecionar una opcion (1)NATURAL (2)ECONÓMICO  (3)52-53 SEMANAS (4) PERÍODO CORTO    ";
                        CoUnterrorest++; condicion[CoUnterrorest] = "mas de una  opción DETECTADA.";
                    }
                }

                // A start day other than 1 cannot be natural unless it is also marked short.
                if (c.tranformacadeainte(Heading[12]) != 1)
                {
                    // For example, a start day of 15 with checkBox79 alone fails here. With
                    // checkBox165 also checked, this test passes, but the natural-plus-short test
                    // above fails instead, so the return still cannot pass.
                    if (!cxdfgdftrer.checkBox165.Checked)
                    {
                        if (cxdfgdftrer.checkBox79.Checked)
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "En el caso que la planilla corresponda a un periodo que comienza en una fecha distinta al primer día de los";
                            CoUnterrorest++; condicion[CoUnterrorest] = "meses naturales del año, el sistema deberá requerir que se seleccione entre la opción (2) ECONOMICO o (3) 52-53 SEMANAS";

                        }

                    }
                }


                // The group number goes through two library passes. Anything left empty or longer
                // than 6 characters is refused, so "1234567" fails.
                if (cxdfgdftrer.checkBox2.Checked)
                {
                    string p = c.quitacnumerosconsecutybo(cxdfgdftrer.textBox1.Text, cxdfgdftrer.textBox1.Text.Length);
                    p = c.quitaletras(p);
                    if (p.Length > 6) p = "";
                    if (p == "")
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "Número de Grupo invalido entidades controladas  maximo 6 caracteres numéricos. No números consecutivos ni repetitivos. (Ej. 123-45-6789 o111-11-1111)";

                    }
                }

                // textBox48 must equal textBox244, and textBox173 must equal textBox245. Each pair
                // is a carried line between parts of the return.
                if (c.tranformacadealong(cxdfgdftrer.textBox48.Text) != c.tranformacadealong(cxdfgdftrer.textBox244.Text))
                {
                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "PAGINA 5 PARTE 8 LINEA 10 DEBERA SER IGUAL A LINEA 3 (EN EL CASO DE AGRICULTOR  ";
                    CoUnterrorest++; condicion[CoUnterrorest] = " BONAFIDE LA SUMA DE LAS LINEAS 3 Y 6) DE LA PARTE 3 PAGINA 3 DE LA PLANILLA";


                }
                if (c.tranformacadealong(cxdfgdftrer.textBox173.Text) != c.tranformacadealong(cxdfgdftrer.textBox245.Text))
                {
                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = " Página 5, Parte IX,     Línea 1  Debe ser un traslado de la cantidad reflejada en la Línea 23, columna VII, Página 4 de la Planilla. ";


                }


              
                long IREE3 = 0;
                long IREE4 = 0;
                long IREE5 = 0;
                long IREE6 = 0;
                long IREE7 = 0;
                bool xcxxxsa = cxdfgdftrer.checkBox13.Checked;

                IREE3 = c.tranformacadealong(cxdfgdftrer.textBox23.Text);
                IREE4 = c.tranformacadealong(cxdfgdftrer.textBox26.Text);
                IREE5 = c.tranformacadealong(cxdfgdftrer.textBox30.Text);
                IREE6 = c.tranformacadealong(cxdfgdftrer.textBox35.Text);
                IREE7 = c.tranformacadealong(cxdfgdftrer.textBox40.Text);

                int movil = 0;
                if (Heading[21] == "31") movil++;
                if (Heading[16] == "12") movil++;

                // A positive exempt amount here adds an evidence record. It must also equal
                // schedule IE textBox34, which is checked after that schedule loads.
                long Lineaf28 = c.tranformacadealong(cxdfgdftrer.textBox367.Text);
                if (Lineaf28 > 0)
                {
                    // This record holds 14 entries: the marker, "18", the heading, five text lines
                    // and six blanks.
                    this.ListadinamicaEform.Add(dt.DSP);
                    this.ListadinamicaEform.Add("18");
                    this.ListadinamicaEform.Add("EVIDENCIA 6");
                    this.ListadinamicaEform.Add("Página 3, Parte I,Línea 28");
                    this.ListadinamicaEform.Add("Cantidad exenta bajo la Ley 135 - 2014");
                    this.ListadinamicaEform.Add("Para reclamar la exención, se debe incluir copia del Acuerdo Especial para la ");
                    this.ListadinamicaEform.Add("  Creación de Empresas Jóvenes con la Compañía");
                    this.ListadinamicaEform.Add("  de Comercio y Exportación de Puerto Rico");

                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");


                }
                // A positive textBox129 makes schedule SC 6042 required. That is checked after the
                // 6042 form loads.
                if (c.tranformacadealong(cxdfgdftrer.textBox129.Text) > 0) Anejoqrro = true;

                // Any of these boxes means the agreed-upon procedures report is claimed. The
                // evidence record for it is added near the end.
                bool Sinconscondida = false;
                // Only whether at least one box is checked matters. Checking several still adds
                // the agreed-upon procedures record once.
                if (cxdfgdftrer.checkBox113.Checked) Sinconscondida = true;
                if (cxdfgdftrer.checkBox114.Checked) Sinconscondida = true;
                if (cxdfgdftrer.checkBox115.Checked) Sinconscondida = true;
                if (cxdfgdftrer.checkBox116.Checked) Sinconscondida = true;
                if (cxdfgdftrer.checkBox117.Checked) Sinconscondida = true;
                if (cxdfgdftrer.checkBox118.Checked) Sinconscondida = true;
                if (cxdfgdftrer.checkBox119.Checked) Sinconscondida = true;
                if (cxdfgdftrer.checkBox120.Checked) Sinconscondida = true;
                if (cxdfgdftrer.checkBox121.Checked) Sinconscondida = true;
                if (cxdfgdftrer.checkBox122.Checked) Sinconscondida = true;
                if (cxdfgdftrer.checkBox123.Checked) Sinconscondida = true;
                if (cxdfgdftrer.checkBox124.Checked) Sinconscondida = true;
                if (cxdfgdftrer.checkBox125.Checked) Sinconscondida = true;
                if (cxdfgdftrer.checkBox126.Checked) Sinconscondida = true;
                if (cxdfgdftrer.checkBox127.Checked) Sinconscondida = true;
                if (cxdfgdftrer.checkBox128.Checked) Sinconscondida = true;
                if (cxdfgdftrer.checkBox129.Checked) Sinconscondida = true;
                if (cxdfgdftrer.checkBox130.Checked) Sinconscondida = true;
                if (cxdfgdftrer.checkBox131.Checked) Sinconscondida = true;
                if (cxdfgdftrer.checkBox132.Checked) Sinconscondida = true;
                if (cxdfgdftrer.checkBox133.Checked) Sinconscondida = true;

                // checkBox134, 135 and 138 are not part of this set, so checking only those does
                // not request the agreed-upon procedures report.
                if (cxdfgdftrer.checkBox136.Checked) Sinconscondida = true;
                if (cxdfgdftrer.checkBox168.Checked) Sinconscondida = true;
                if (cxdfgdftrer.checkBox149.Checked) Sinconscondida = true;
                if (cxdfgdftrer.checkBox152.Checked) Sinconscondida = true;
                if (cxdfgdftrer.checkBox137.Checked) Sinconscondida = true;




                // Any of checkBox5, 6, 82 or 83, or a positive textBox334, means the return uses
                // another tax rate, so an evidence record is added.
                contesto = 0;
                if (cxdfgdftrer.checkBox5.Checked) contesto++;
                if (cxdfgdftrer.checkBox6.Checked) contesto++;
                if (cxdfgdftrer.checkBox82.Checked) contesto++;
                if (cxdfgdftrer.checkBox83.Checked) contesto++;
                if (c.tranformacadeadouble(cxdfgdftrer.textBox334.Text) > 0) contesto++;

                if (contesto != 0)
                {

                    // This record holds 15 entries: the marker, "7", the heading, three text lines
                    // and nine blanks.
                    this.ListadinamicaEform.Add(dt.DSP);
                    this.ListadinamicaEform.Add("7");
                    this.ListadinamicaEform.Add("EVIDENCIA 9");
                    this.ListadinamicaEform.Add("PAGINA 3, PARTE IV, LINEA 1");
                    this.ListadinamicaEform.Add("CONTRIBUCION NORMAL A OTRA TASA");
                    this.ListadinamicaEform.Add("REQUISITO SOMETER EVIDENCIA QUE SUSTENTE PORQUE ESTA SUJETO A DICHA TASA");



                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");

                }


                // textBox448 here is the same amount that is paired with checkBox137 in the
                // statement checks below. A single positive amount can therefore add this record
                // and also a missing-statement message.
                if (c.tranformacadealong(cxdfgdftrer.textBox379.Text) > 0 || c.tranformacadealong(cxdfgdftrer.textBox448.Text) > 0)
                {
                    // This record holds 11 entries: the marker, "1", the heading, five text lines
                    // and three blanks.
                    this.ListadinamicaEform.Add(dt.DSP);
                    this.ListadinamicaEform.Add("1");
                    this.ListadinamicaEform.Add("EVIDENCIA REQUERIDA 10");
                    this.ListadinamicaEform.Add("Página 3, Parte II, Línea 59");
                    this.ListadinamicaEform.Add("      Requiere incluir 3 tipos de evidencia:");
                    this.ListadinamicaEform.Add("1) Certificación bajo la Ley 185-2014 ");
                    this.ListadinamicaEform.Add("2) Un anejo en donde se incluya la hoja de trabajo completada que demuestre como se determinó esta deducción");
                    this.ListadinamicaEform.Add("3) Declaración Jurada radicada.");

                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                }


                bool mnnmornn130616 = false;
                if (cxdfgdftrer.checkBox138.Checked) mnnmornn130616 = true;

          
                // An amount in textBox134 requires question 10(a) to be answered yes (checkBox19).
                if (c.tranformacadealong(cxdfgdftrer.textBox134.Text) > 0)
                {
                    if (!cxdfgdftrer.checkBox19.Checked)
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "Líneas 1(e) y 1(f) del Anejo E, Línea 19 de la Sección A, Parte 2 ,Línea 33 de la Sección C, Parte";
                        CoUnterrorest++; condicion[CoUnterrorest] = "II, Página 3 de la Planilla.   Esta línea solo puede estar disponible para data entry si en la";
                        CoUnterrorest++; condicion[CoUnterrorest] = " Pregunta 10(a), Parte XII  de la planilla se contestó “Si”.";



                    }
                }

                // Each amount box from textBox423 to textBox443 pairs with checkBox113 to
                // checkBox133 in the same order, and textBox447/448 pair with checkBox136/137. A
                // positive amount needs its box checked unless checkBox139 is checked.
                if (c.tranformacadealong(cxdfgdftrer.textBox423.Text) > 0)
                {
                    // Every block in this run has the same two escapes: checkBox139 for the whole
                    // set, or its own paired box. For example, textBox430 at 250 with checkBox120
                    // checked passes. With neither box checked, it fails and adds the statement
                    // message.
                    if (!cxdfgdftrer.checkBox139.Checked)
                    {
                        if (!cxdfgdftrer.checkBox113.Checked)
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                            CoUnterrorest++;
                        }
                    }
                }

                if (c.tranformacadealong(cxdfgdftrer.textBox424.Text) > 0)
                {
                    if (!cxdfgdftrer.checkBox139.Checked)
                    {
                        if (!cxdfgdftrer.checkBox114.Checked)
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                            CoUnterrorest++;
                        }
                    }
                }

                if (c.tranformacadealong(cxdfgdftrer.textBox425.Text) > 0)
                {
                    if (!cxdfgdftrer.checkBox139.Checked)
                    {
                        if (!cxdfgdftrer.checkBox115.Checked)
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                            CoUnterrorest++;
                        }
                    }
                }
                if (c.tranformacadealong(cxdfgdftrer.textBox426.Text) > 0)
                {
                    if (!cxdfgdftrer.checkBox139.Checked)
                    {
                        if (!cxdfgdftrer.checkBox116.Checked)
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                            CoUnterrorest++;
                        }
                    }
                }

                if (c.tranformacadealong(cxdfgdftrer.textBox427.Text) > 0)
                {
                    if (!cxdfgdftrer.checkBox139.Checked)
                    {
                        if (!cxdfgdftrer.checkBox117.Checked)
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                            CoUnterrorest++;
                        }
                    }
                }

                if (c.tranformacadealong(cxdfgdftrer.textBox428.Text) > 0)
                {
                    if (!cxdfgdftrer.checkBox139.Checked)
                    {
                        if (!cxdfgdftrer.checkBox118.Checked)
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                            CoUnterrorest++;
                        }
                    }
                }

                if (c.tranformacadealong(cxdfgdftrer.textBox429.Text) > 0)
                {
                    if (!cxdfgdftrer.checkBox139.Checked)
                    {
                        if (!cxdfgdftrer.checkBox119.Checked)
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                            CoUnterrorest++;
                        }
                    }
                }

                if (c.tranformacadealong(cxdfgdftrer.textBox430.Text) > 0)
                {
                    if (!cxdfgdftrer.checkBox139.Checked)
                    {
                        if (!cxdfgdftrer.checkBox120.Checked)
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                            CoUnterrorest++;
                        }
                    }
                }


                if (c.tranformacadealong(cxdfgdftrer.textBox431.Text) > 0)
                {
                    if (!cxdfgdftrer.checkBox139.Checked)
                    {
                        if (!cxdfgdftrer.checkBox121.Checked)
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                            CoUnterrorest++;
                        }
                    }
                }
                if (c.tranformacadealong(cxdfgdftrer.textBox432.Text) > 0)
                {
                    if (!cxdfgdftrer.checkBox139.Checked)
                    {
                        if (!cxdfgdftrer.checkBox122.Checked)
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                            CoUnterrorest++;
                        }
                    }
                }

                if (c.tranformacadealong(cxdfgdftrer.textBox433.Text) > 0)
                {
                    if (!cxdfgdftrer.checkBox139.Checked)
                    {
                        if (!cxdfgdftrer.checkBox123.Checked)
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                            CoUnterrorest++;
                        }
                    }
                }
                if (c.tranformacadealong(cxdfgdftrer.textBox434.Text) > 0)
                {
                    if (!cxdfgdftrer.checkBox139.Checked)
                    {
                        if (!cxdfgdftrer.checkBox124.Checked)
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                            CoUnterrorest++;
                        }
                    }
                }

                if (c.tranformacadealong(cxdfgdftrer.textBox435.Text) > 0)
                {
                    if (!cxdfgdftrer.checkBox139.Checked)
                    {
                        if (!cxdfgdftrer.checkBox125.Checked)
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                            CoUnterrorest++;
                        }
                    }
                }

                if (c.tranformacadealong(cxdfgdftrer.textBox436.Text) > 0)
                {
                    if (!cxdfgdftrer.checkBox139.Checked)
                    {
                        if (!cxdfgdftrer.checkBox126.Checked)
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                            CoUnterrorest++;
                        }
                    }
                }

                if (c.tranformacadealong(cxdfgdftrer.textBox437.Text) > 0)
                {
                    if (!cxdfgdftrer.checkBox139.Checked)
                    {
                        if (!cxdfgdftrer.checkBox127.Checked)
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                            CoUnterrorest++;
                        }
                    }
                }


                if (c.tranformacadealong(cxdfgdftrer.textBox438.Text) > 0)
                {
                    if (!cxdfgdftrer.checkBox139.Checked)
                    {
                        if (!cxdfgdftrer.checkBox128.Checked)
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                            CoUnterrorest++;
                        }
                    }
                }

                if (c.tranformacadealong(cxdfgdftrer.textBox439.Text) > 0)
                {
                    if (!cxdfgdftrer.checkBox139.Checked)
                    {
                        if (!cxdfgdftrer.checkBox129.Checked)
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                            CoUnterrorest++;
                        }
                    }
                }

                if (c.tranformacadealong(cxdfgdftrer.textBox440.Text) > 0)
                {
                    if (!cxdfgdftrer.checkBox139.Checked)
                    {
                        if (!cxdfgdftrer.checkBox130.Checked)
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                            CoUnterrorest++;
                        }
                    }
                }

                if (c.tranformacadealong(cxdfgdftrer.textBox441.Text) > 0)
                {
                    if (!cxdfgdftrer.checkBox139.Checked)
                    {
                        if (!cxdfgdftrer.checkBox131.Checked)
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                            CoUnterrorest++;
                        }
                    }
                }

                if (c.tranformacadealong(cxdfgdftrer.textBox442.Text) > 0)
                {
                    if (!cxdfgdftrer.checkBox139.Checked)
                    {
                        if (!cxdfgdftrer.checkBox132.Checked)
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                            CoUnterrorest++;
                        }
                    }
                }

                if (c.tranformacadealong(cxdfgdftrer.textBox443.Text) > 0)
                {
                    if (!cxdfgdftrer.checkBox139.Checked)
                    {
                        if (!cxdfgdftrer.checkBox133.Checked)
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                            CoUnterrorest++;
                        }
                    }
                }


                if (c.tranformacadealong(cxdfgdftrer.textBox446.Text) > 0)
                {
                    if (!cxdfgdftrer.checkBox139.Checked)
                    {
                        CoUnterrorest++;
                    }
                }


                if (c.tranformacadealong(cxdfgdftrer.textBox447.Text) > 0)
                {
                    if (!cxdfgdftrer.checkBox139.Checked)
                    {
                        if (!cxdfgdftrer.checkBox136.Checked)
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                            CoUnterrorest++;
                        }
                    }
                }

                if (c.tranformacadealong(cxdfgdftrer.textBox448.Text) > 0)
                {
                    if (!cxdfgdftrer.checkBox139.Checked)
                    {
                        if (!cxdfgdftrer.checkBox137.Checked)
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                            CoUnterrorest++;
                        }
                    }
                }



                // checkBox139 also exempts every amount from the per-line checks above, and it
                // adds the audited-statement evidence record near the end.
                bool reclamacredsiembro = false;
                if (cxdfgdftrer.checkBox139.Checked) reclamacredsiembro = true;



                contesto = 0;
                // Heading[20] is upper-cased in the shared header before the substring tests.
                Heading[20] = Heading[20].ToUpper();
                // These are substring tests, so "US-PR" from the dropdown counts as Puerto Rico.
                if (Heading[20].Contains("PR")) contesto++;
                // More than one test can match the same value. Only whether contesto stays 0
                // decides which branch runs, not how many tests matched.
                if (Heading[20].Contains("P.R.")) contesto++;


                if (Heading[20].Contains("PUERTO RICO")) contesto++;
                if (contesto == 0)
                {


                    contesto = 0;
                    // Answering question 1 with checkBox11 sets forma5960 from the percentage in
                    // textBox309. A value of 80 or more sets it to true, for example "80", while
                    // "79.5" leaves it false.
                    if (cxdfgdftrer.checkBox11.Checked)
                    {
                        contesto++;
                        if (c.tranformacadeadouble(cxdfgdftrer.textBox309.Text) * 1 < 80)
                        {

                            forma5960 = false;
                        }
                        else
                        {
                            forma5960 = true;
                        }
                    }
                    // checkBox52 and checkBox85 also answer question 1 in this branch, but only
                    // checkBox11 reads the percentage and can set forma5960.
                    if (cxdfgdftrer.checkBox52.Checked) contesto++;
                    if (cxdfgdftrer.checkBox85.Checked) contesto++;

                    if (contesto == 0)
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "Si en el encasillado de “Lugar de Incorporación” en la Ventana de inicio Página 1 de la planilla refleja";
                        CoUnterrorest++; condicion[CoUnterrorest] = " otro país o estado que NO sea “Puerto Rico” o “PR” el sistema requiere que conteste esta pregunta";
                        CoUnterrorest++ ;
                        CoUnterrorest++; condicion[CoUnterrorest] = " Parte XII, Pregunta 1";
                    }



                }
                else
                {

                    // For a Puerto Rico place of incorporation, question 1 must be answered with
                    // checkBox85 or checkBox52.
                    if (!cxdfgdftrer.checkBox85.Checked)
                    {
                        if (!cxdfgdftrer.checkBox52.Checked)
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++;
                            CoUnterrorest++;
                            CoUnterrorest++ ;
                            CoUnterrorest++; condicion[CoUnterrorest] = " Parte XII, Pregunta 1 mal contestada";

                        }

                    }

                }





                // The remaining questions mostly follow one pattern: three answer boxes, contesto
                // reset first, and a message naming the question when none of the three is
                // checked.
                contesto = 0;
                if (cxdfgdftrer.checkBox12.Checked) contesto++;
                if (cxdfgdftrer.checkBox53.Checked) contesto++;
                if (cxdfgdftrer.checkBox86.Checked) contesto++;
                if (contesto == 0)
                {
                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "Falta Contestar Página 5, Parte XII Pregunta 3.";

                }



                // Question 4 accepts either textBox310 or textBox479. textBox311 and the email box
                // are required on their own.
                if (cxdfgdftrer.textBox310.Text.Trim() == "" && cxdfgdftrer.textBox479.Text.Trim() == "")
                {
                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "Falta Contestar Página 5, Parte XII,Pregunta 4 ";

                }

                if (cxdfgdftrer.textBox311.Text.Trim() == "")
                {
                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "Falta Contestar Página 5, Parte XII,Pregunta 4 ";

                }

                // textBox313 is the same email box compared with textBox314 right after the main
                // form loaded. An empty email gets this message and was skipped in that
                // comparison.
                if (cxdfgdftrer.textBox313.Text.Trim() == "")
                {
                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "Falta Contestar Página 5, Parte XII,Pregunta 4 E  MAIL";

                }



                contesto = 0;
                if (cxdfgdftrer.checkBox13.Checked) contesto++;
                if (cxdfgdftrer.checkBox14.Checked) contesto++;
                if (cxdfgdftrer.checkBox15.Checked) contesto++;
                if (contesto == 0)
                {
                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "Falta Contestar Página 5, Parte XII Pregunta método de contabilidad utilizado";

                }



                // CoN4 is recomputed from false each time it is reused, so an earlier question's
                // trigger never leaks into the next one.
                CoN4 = false;
                // Any non-zero amount counts, including a negative one, since the test is != 0.
                // One amount in any listed box makes question 6 required.
                if (c.tranformacadealong(cxdfgdftrer.textBox84.Text) != 0) CoN4 = true;

                if (c.tranformacadealong(cxdfgdftrer.textBox86.Text) != 0) CoN4 = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox87.Text) != 0) CoN4 = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox94.Text) != 0) CoN4 = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox97.Text) != 0) CoN4 = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox106.Text) != 0) CoN4 = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox107.Text) != 0) CoN4 = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox120.Text) != 0) CoN4 = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox124.Text) != 0) CoN4 = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox134.Text) != 0) CoN4 = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox136.Text) != 0) CoN4 = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox139.Text) != 0) CoN4 = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox141.Text) != 0) CoN4 = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox363.Text) != 0) CoN4 = true;


                if (CoN4)
                {
                    contesto = 0;
                    if (cxdfgdftrer.checkBox16.Checked) contesto++;
                    if (cxdfgdftrer.checkBox54.Checked) contesto++;
                    if (cxdfgdftrer.checkBox87.Checked) contesto++;
                    if (contesto == 0)
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "Falta Contestar Página 5, Parte XII Pregunta 6  ";

                    }


                }




                // Question 6 b has its own trigger set. textBox94 and textBox363 appear in both
                // sets, so an amount in either box makes both questions required.
                CoN4 = false;

                if (c.tranformacadealong(cxdfgdftrer.textBox17.Text) != 0) CoN4 = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox76.Text) != 0) CoN4 = true;

                if (c.tranformacadealong(cxdfgdftrer.textBox94.Text) != 0) CoN4 = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox95.Text) != 0) CoN4 = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox363.Text) != 0) CoN4 = true;

                if (CoN4)
                {
                    contesto = 0;

                    if (cxdfgdftrer.checkBox17.Checked) contesto++;
                    if (cxdfgdftrer.checkBox55.Checked) contesto++;
                    if (cxdfgdftrer.checkBox88.Checked) contesto++;

                    if (contesto == 0)
                    {

                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "Falta Contestar  Parte XII Pregunta 6 b  ";
                    }
                }
                // This is the same income total as GASTO1 plus textBox36. Above the threshold,
                // question 7 becomes required.
                long totalparte7 = 0;
                totalparte7 = c.tranformacadealong(cxdfgdftrer.textBox14.Text);
                totalparte7 += c.tranformacadealong(cxdfgdftrer.textBox23.Text);
                totalparte7 += c.tranformacadealong(cxdfgdftrer.textBox24.Text);

                totalparte7 += c.tranformacadealong(cxdfgdftrer.textBox25.Text);
                totalparte7 += c.tranformacadealong(cxdfgdftrer.textBox26.Text);
                totalparte7 += c.tranformacadealong(cxdfgdftrer.textBox29.Text);
                totalparte7 += c.tranformacadealong(cxdfgdftrer.textBox30.Text);
                totalparte7 += c.tranformacadealong(cxdfgdftrer.textBox33.Text);
                totalparte7 += c.tranformacadealong(cxdfgdftrer.textBox34.Text);
                totalparte7 += c.tranformacadealong(cxdfgdftrer.textBox35.Text);
                totalparte7 += c.tranformacadealong(cxdfgdftrer.textBox36.Text);
                totalparte7 += c.tranformacadealong(cxdfgdftrer.textBox38.Text);
                totalparte7 += c.tranformacadealong(cxdfgdftrer.textBox39.Text);
                totalparte7 += c.tranformacadealong(cxdfgdftrer.textBox40.Text);
                totalparte7 += c.tranformacadealong(cxdfgdftrer.textBox41.Text);
                totalparte7 += c.tranformacadealong(cxdfgdftrer.textBox42.Text);
                totalparte7 += c.tranformacadealong(cxdfgdftrer.textBox43.Text);

                // This total includes textBox36, so it can pass the threshold when the earlier
                // income total does not. For example, 9,990,000 plus 20,000 in textBox36 gives
                // 10,010,000, which makes question 7 required while nesesitaestado stays false.
                if (totalparte7 > ZZZZZZ)
                {

                    contesto = 0;

                    if (cxdfgdftrer.checkBox18.Checked) contesto++;
                    if (cxdfgdftrer.checkBox56.Checked) contesto++;
                    if (cxdfgdftrer.checkBox89.Checked) contesto++;




                    if (contesto == 0)
                    {

                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "Falta Contestar Parte XII Pregunta 7";


                    }


                }




                // rrx also triggers the audited-statement evidence record, alongside
                // nesesitaestado.
                bool rrx = false;
                // checkBox18 is a question 7 answer box and checkBox48 a question 7 A answer box.
                // Either of them, or checkBox140, adds the audited-statement record near the end.
                if (cxdfgdftrer.checkBox18.Checked) rrx = true;
                if (cxdfgdftrer.checkBox48.Checked) rrx = true;
                if (cxdfgdftrer.checkBox140.Checked) rrx = true;
                // The employee count in textBox316 is required when textBox76 + textBox96 is
                // positive. For example, 0 + 12 needs a count.
                totalparte7 = c.tranformacadealong(cxdfgdftrer.textBox76.Text);
                totalparte7 += c.tranformacadealong(cxdfgdftrer.textBox96.Text);

                if ((totalparte7 > 0) && (c.tranformacadealong(cxdfgdftrer.textBox316.Text) == 0))
                {
                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "Parte XII, Pregunta 9 Número de empleados Campo requerido si se refleja cantidad en alguna de las";
                    CoUnterrorest++; condicion[CoUnterrorest] = " siguientes líneas: Línea 1 de la Parte V,Página 3 de la planilla; o Línea 3 de la Parte VI Página 3 de la planilla.";
                }




                // checkBox19 is question 10(a) yes. checkBox58 marks the case that forbids
                // schedule E automobile amounts later.
                bool reclamacreditosinv = false;
                bool CONADT = false;
                contesto = 0;
                if (cxdfgdftrer.checkBox19.Checked)
                {
                    contesto++;
                    CONADT = true;
                  
                }

                if (cxdfgdftrer.checkBox58.Checked)
                {
                    reclamacreditosinv = true;
                    contesto++;
                }
                if (cxdfgdftrer.checkBox90.Checked) contesto++;
                if (contesto == 0)
                {

                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "Falta Contestar  Parte XII Pregunta 10 a";
                }


                contesto = 0;
                if (cxdfgdftrer.checkBox20.Checked) contesto++;
                if (cxdfgdftrer.checkBox57.Checked) contesto++;
                if (cxdfgdftrer.checkBox91.Checked) contesto++;

                if (contesto == 0)
                {

                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "Falta Contestar   Parte XII Pregunta 10 b";
                }

                contesto = 0;
                if (cxdfgdftrer.checkBox22.Checked) contesto++;
                if (cxdfgdftrer.checkBox60.Checked) contesto++;
                if (cxdfgdftrer.checkBox93.Checked) contesto++;

                if (contesto == 0)
                {

                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "Falta Contestar  Parte XII Pregunta 10 c";
                }

                contesto = 0;
                if (cxdfgdftrer.checkBox23.Checked) contesto++;
                if (cxdfgdftrer.checkBox61.Checked) contesto++;
                if (cxdfgdftrer.checkBox94.Checked) contesto++;

                if (contesto == 0)
                {

                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "Falta Contestar  Parte XII Pregunta 10 c1";
                }


                contesto = 0;
                if (cxdfgdftrer.checkBox45.Checked) contesto++;
                if (cxdfgdftrer.checkBox64.Checked) contesto++;
                if (cxdfgdftrer.checkBox97.Checked) contesto++;

                if (contesto == 0)
                {

                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "Falta Contestar   Parte XII Pregunta 11";
                }

                contesto = 0;
                if (cxdfgdftrer.checkBox46.Checked) contesto++;
                if (cxdfgdftrer.checkBox65.Checked) contesto++;
                if (cxdfgdftrer.checkBox98.Checked) contesto++;

                if (contesto == 0)
                {

                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "Falta Contestar  Parte XII Pregunta 11 b";
                }



                contesto = 0;
                if (cxdfgdftrer.checkBox26.Checked) contesto++;
                if (cxdfgdftrer.checkBox66.Checked) contesto++;
                if (cxdfgdftrer.checkBox99.Checked) contesto++;
                if (contesto == 0)
                {

                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "Falta Contestar Página 6, Parte XII Pregunta 12";
                    if (cxdfgdftrer.checkBox26.Checked)
                    {
                        if (c.tranformacadealong(cxdfgdftrer.textBox317.Text) == 0)
                        {

                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "Página 6, Parte XII, Pregunta 12 Contesto si falta cantidad ";
                        }
                    }

                }
                // A yes to question 13 requires schedule R to have data. That is checked after
                // schedule R loads.
                bool Distribserviciosprofecsi = false;
                contesto = 0;
                if (cxdfgdftrer.checkBox27.Checked)
                {
                    contesto++;
                    Distribserviciosprofecsi = true;
                }
                if (cxdfgdftrer.checkBox67.Checked) contesto++;
                if (cxdfgdftrer.checkBox100.Checked) contesto++;
                if (contesto == 0)
                {

                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "Falta Contestar Página 6, Parte XII Pregunta 13";

                }
                // A yes to question 14 requires schedule IE textBox6 or textBox41 to be non-zero.
                bool Anejotipo2uy = false;
                contesto = 0;
                if (cxdfgdftrer.checkBox28.Checked)
                {
                    contesto++;
                    Anejotipo2uy = true;
                }
                if (cxdfgdftrer.checkBox68.Checked) contesto++;
                if (cxdfgdftrer.checkBox101.Checked) contesto++;

                if (contesto == 0)
                {

                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "Falta Contestar Página 6, Parte XII Pregunta 14";

                }

                contesto = 0;
                if (cxdfgdftrer.checkBox29.Checked) contesto++;
                if (cxdfgdftrer.checkBox69.Checked) contesto++;
                if (cxdfgdftrer.checkBox102.Checked) contesto++;

                if (contesto == 0)
                {

                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "Falta Contestar Página 5, Parte XII Pregunta 15";
                }
                CoN4 = false;
            

                if (c.tranformacadealong(cxdfgdftrer.textBox76.Text) != 0) CoN4 = true;
                if (c.tranformacadealong(cxdfgdftrer.textBox96.Text) != 0) CoN4 = true;

                if (CoN4)
                {
                    totalparte7 = c.tranformacadealong(cxdfgdftrer.textBox321.Text);
                }



                // checkBox30 answers question 18, and it also starts the percentage and country
                // follow-ups just below.
                contesto = 0;
                if (cxdfgdftrer.checkBox30.Checked) contesto++;
                if (cxdfgdftrer.checkBox70.Checked) contesto++;
                if (cxdfgdftrer.checkBox103.Checked) contesto++;

                if (contesto == 0)
                {
                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "Falta Contestar Página 5, Parte XII Pregunta 18";

                }

                // Set only under checkBox30 when the percentage reaches 50. It is compared with
                // tiene2877 once Form 2877 has loaded.
                bool distribbdividendosactivados = false;
                if (cxdfgdftrer.checkBox30.Checked)
                {
                    // Under checkBox30, a zero or blank percentage in textBox323 and an empty
                    // country in textBox324 each add the same two text lines. Both missing shows
                    // the pair twice, in six slots.
                    if (c.tranformacadealong(cxdfgdftrer.textBox323.Text) == 0)
                    {

                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = " Si contesta “Si” en la pegunta 18(a) será requerido contestar las preguntas (1) y (2) que le siguen:";
                        CoUnterrorest++; condicion[CoUnterrorest] = "por ciento de participación e total e accionistas no residentes y país de procedencia de dichos accionistas no residentes";
                    }

                    // A percentage of 50 or more requires a Form 2877. For example, "50" sets the
                    // flag and "49.99" does not.
                    if (c.tranformacadeadouble(cxdfgdftrer.textBox323.Text) * 1 >= 50) distribbdividendosactivados = true;

                    if (cxdfgdftrer.textBox324.Text.Length == 0)
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = " Si contesta “Si” en la pegunta 18(a) será requerido contestar las preguntas (1) y (2) que le siguen:";
                        CoUnterrorest++; condicion[CoUnterrorest] = "por ciento de participación e total e accionistas no residentes y país de procedencia de dichos accionistas no residentes";

                    }

                }


                // A yes to question 19 makes part 19 b required.
                bool Reclamopatriota = false;
                contesto = 0;
                if (cxdfgdftrer.checkBox31.Checked)
                {
                    contesto++;
                    Reclamopatriota = true;
                }
                if (cxdfgdftrer.checkBox71.Checked) contesto++;
                if (cxdfgdftrer.checkBox104.Checked) contesto++;
                if (contesto == 0)
                {

                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "Falta Contestar Página 5, Parte XII Pregunta 19";

                }

                if (Reclamopatriota)
                {
                    contesto = 0;
                    if (cxdfgdftrer.checkBox37.Checked) contesto++;
                    if (cxdfgdftrer.checkBox72.Checked) contesto++;
                    if (cxdfgdftrer.checkBox105.Checked) contesto++;

                    if (contesto == 0)
                    {

                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "Falta Contestar Página 5, Parte XII Pregunta 19 b";
                    }
                }



                // Question 19 a is asked on its own, whatever the answer to question 19. Only part
                // 19 b depends on checkBox31.
                contesto = 0;
                if (cxdfgdftrer.checkBox143.Checked) contesto++;
                if (cxdfgdftrer.checkBox144.Checked) contesto++;
                if (cxdfgdftrer.checkBox145.Checked) contesto++;
                if (contesto == 0)
                {

                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "Falta Contestar Página 5, Parte XII Pregunta 19 a";
                }




                // Each yes box here adds its own evidence record.
                if (cxdfgdftrer.checkBox37.Checked)
                {
                    // This record holds 21 entries: the marker, "3", the heading, eight text lines
                    // and ten blanks.
                    this.ListadinamicaEform.Add(dt.DSP);
                    this.ListadinamicaEform.Add("3");
                    this.ListadinamicaEform.Add("EVIDENCIA 13");
                    this.ListadinamicaEform.Add("Página 6, Parte XII, Pregunta 19 b");
                    this.ListadinamicaEform.Add("¿Incurrió o pagó gastos a accionistas, personas o entidades relacionadas fuera de Puerto Rico?");
                    this.ListadinamicaEform.Add("(b) ¿Obtuvo determ. admin. para la deducción?");
                    this.ListadinamicaEform.Add(" i el contribuyente contesta SI a la pregunta, deberá acompañar con la planil copia de la Determinación ");
                    this.ListadinamicaEform.Add("Administrativa emitida por el Departamento");
                    this.ListadinamicaEform.Add("de Hacienda que le da derecho a tomar la deducción en su totalidad de");
                    this.ListadinamicaEform.Add("los gastos incurridos o pagados a accionistas, personas o");
                    this.ListadinamicaEform.Add("entidades relacionadas fuera de Puerto Rico.");


                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");


                }



                if (cxdfgdftrer.checkBox143.Checked)
                {
                    // This record has the same 21-entry shape under number "23", with the text for
                    // part (a) instead of part (b).
                    this.ListadinamicaEform.Add(dt.DSP);
                    this.ListadinamicaEform.Add("23");
                    this.ListadinamicaEform.Add("EVIDENCIA 10");
                    this.ListadinamicaEform.Add("Página 6, Parte XII, Pregunta 19 a");
                    this.ListadinamicaEform.Add("¿Incurrió o pagó gastos a accionistas, personas o entidades relacionadas fuera de Puerto Rico?");
                    this.ListadinamicaEform.Add("(a) ¿Obtuvo determ. admin. para la deducción?");
                    this.ListadinamicaEform.Add(" i el contribuyente contesta SI a la pregunta, deberá acompañar con la planil copia de la Determinación ");
                    this.ListadinamicaEform.Add("Administrativa emitida por el Departamento");
                    this.ListadinamicaEform.Add("de Hacienda que le da derecho a tomar la deducción en su totalidad de");
                    this.ListadinamicaEform.Add("los gastos incurridos o pagados a accionistas, personas o");
                    this.ListadinamicaEform.Add("entidades relacionadas fuera de Puerto Rico.");


                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");


                }


                // A non-zero textBox142 on the main form makes question 20 required. A zero or
                // blank amount skips the question entirely.
                CoN4 = false;
                if (c.tranformacadealong(cxdfgdftrer.textBox142.Text) != 0) CoN4 = true;

                if (CoN4)
                {


                    CoN4 = false;
                    contesto = 0;
                    if (cxdfgdftrer.checkBox32.Checked) contesto++;
                    if (cxdfgdftrer.checkBox73.Checked) contesto++;
                    if (cxdfgdftrer.checkBox106.Checked) contesto++;
                    if (contesto == 0)
                    {

                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "Falta Contestar Página 5, Parte XII Pregunta 20";


                    }


                    if (CoN4)
                    {


                        contesto = 0;
                        if (cxdfgdftrer.checkBox33.Checked) contesto++;
                        if (cxdfgdftrer.checkBox74.Checked) contesto++;
                        if (cxdfgdftrer.checkBox107.Checked) contesto++;

                        if (contesto == 0)
                        {

                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "Falta Contestar Página 5, Parte XII Pregunta 20 a";


                        }


                    }
                }


                contesto = 0;
                bool Distribucionportipodemercanciayseguro = false;
                if (cxdfgdftrer.checkBox34.Checked)
                {
                    contesto++;
                    Distribucionportipodemercanciayseguro = true;
                }
                if (cxdfgdftrer.checkBox75.Checked) contesto++;
                if (cxdfgdftrer.checkBox108.Checked) contesto++;
                if (contesto == 0)
                {

                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "Falta Contestar  Parte XII Pregunta 21";


                }

                // Part 21 a is required only after a yes to question 21.
                if (Distribucionportipodemercanciayseguro)
                {
                    contesto = 0;
                    if (cxdfgdftrer.checkBox35.Checked) contesto++;
                    if (cxdfgdftrer.checkBox76.Checked) contesto++;
                    if (cxdfgdftrer.checkBox109.Checked) contesto++;
                    if (contesto == 0)
                    {

                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "Falta Contestar   Parte XII Pregunta 21 a";


                    }
                }


                contesto = 0;
                if (cxdfgdftrer.checkBox36.Checked) contesto++;
                if (cxdfgdftrer.checkBox77.Checked) contesto++;
                if (cxdfgdftrer.checkBox110.Checked) contesto++;

                if (contesto == 0)
                {

                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "Falta Contestar  Parte XII Pregunta 22";


                }

                // checkBox158 is also the first of the two boxes that add the change-of-period
                // record just below.
                contesto = 0;

                if (cxdfgdftrer.checkBox158.Checked) contesto++;
                if (cxdfgdftrer.checkBox159.Checked) contesto++;
                if (cxdfgdftrer.checkBox160.Checked) contesto++;
                if (contesto == 0)
                {

                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "Falta Contestar   Parte XII Pregunta 23";


                }


                // The change-of-period evidence record needs both checkBox158 and checkBox43.
                if (cxdfgdftrer.checkBox158.Checked)
                {
                    if (cxdfgdftrer.checkBox43.Checked)
                    {


                        // This record holds 23 entries: the marker, "3", the heading, six text
                        // lines including one blank, and 14 blanks.
                        this.ListadinamicaEform.Add(dt.DSP);
                        this.ListadinamicaEform.Add("3");
                        this.ListadinamicaEform.Add("EVIDENCIA 2");
                        this.ListadinamicaEform.Add("Página 1, Encabezado y Página 6, Parte XII, Línea 23");
                        this.ListadinamicaEform.Add("Si el campo de : Marque el encasillado correspondiente, si aplica, se selecciona la opción de Cambio en período");
                        this.ListadinamicaEform.Add("Parte XII,Línea 23. ¿Solicitó cambio en período de contabilidad?");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("deberá acompañar con la planilla la Determinación");
                        this.ListadinamicaEform.Add("Administrativa emitida por el Departamento de Hacienda aprobando el cambio en periodo");



                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");

                    }
                }




                // A positive textBox130 adds this record on its own. The same box is the left
                // column of the textBox419 comparison earlier.
                if (c.tranformacadealong(cxdfgdftrer.textBox130.Text) > 0)
                {

                    // This record holds 20 entries: the marker, "8", the heading, four text lines
                    // and 13 blanks.
                    this.ListadinamicaEform.Add(dt.DSP);
                    this.ListadinamicaEform.Add("8");
                    this.ListadinamicaEform.Add("EVIDENCIA #7");
                    this.ListadinamicaEform.Add("Deduccion a patronos que emplean personas impedidas");
                    this.ListadinamicaEform.Add("Pagina 2, Parte II, Linea 32");
                    this.ListadinamicaEform.Add("Requisito 1 tiempo de empleo");
                    this.ListadinamicaEform.Add("Requisito 2 - Certificacion Sacretario Departamento de la Familia");

                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");






                }


                // Text in either period-change field adds its own evidence record, separate from
                // the one above.
                if ((cxdfgdftrer.textBox421.Text.Trim() != "") || (cxdfgdftrer.textBox422.Text.Trim() != ""))
                {
                    // This record holds 25 entries: the marker, "16", the heading, two text lines
                    // and 20 blanks.
                    this.ListadinamicaEform.Add(dt.DSP);
                    this.ListadinamicaEform.Add("16");
                    this.ListadinamicaEform.Add("EVIDENCIA ");
                    this.ListadinamicaEform.Add("Evidence of Administrative Determination for Change of Period");
                    this.ListadinamicaEform.Add("Main Page, Part 12, line 23");

                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                }





                // Form 2877 is loaded outside any inner try, so a failure here abandons all
                // collected messages.
                Tribtipo2.Form2877 zcxsdzxc = new Tribtipo2.Form2877();
                // Form 2877 gets only the server and client id, with no Heading or Ano, before its
                // carga runs.
                zcxsdzxc.Servidor = Servidor;
                zcxsdzxc.Clientid = Clientid;
                zcxsdzxc.carga();
                bool tiene2877 = false;
                // Any positive amount means the form is in use, and then its questions and its
                // asset list are checked.
                if (c.tranformacadealong(zcxsdzxc.textBox28.Text) > 0) tiene2877 = true;
                if (c.tranformacadealong(zcxsdzxc.textBox2.Text) > 0) tiene2877 = true;
                if (c.tranformacadealong(zcxsdzxc.textBox3.Text) > 0) tiene2877 = true;
                if (c.tranformacadealong(zcxsdzxc.textBox4.Text) > 0) tiene2877 = true;
                if (c.tranformacadealong(zcxsdzxc.textBox5.Text) > 0) tiene2877 = true;
                if (c.tranformacadealong(zcxsdzxc.textBox6.Text) > 0) tiene2877 = true;
                if (c.tranformacadealong(zcxsdzxc.textBox7.Text) > 0) tiene2877 = true;
                if (c.tranformacadealong(zcxsdzxc.textBox8.Text) > 0) tiene2877 = true;
                if (c.tranformacadealong(zcxsdzxc.textBox9.Text) > 0) tiene2877 = true;
                if (c.tranformacadealong(zcxsdzxc.textBox10.Text) > 0) tiene2877 = true;
                if (c.tranformacadealong(zcxsdzxc.textBox11.Text) > 0) tiene2877 = true;
                if (c.tranformacadealong(zcxsdzxc.textBox12.Text) > 0) tiene2877 = true;
                if (tiene2877)
                {
                    contesto = 0;
                    if (zcxsdzxc.checkBox1.Checked) contesto++;
                    if (zcxsdzxc.checkBox2.Checked) contesto++;
                    if (zcxsdzxc.checkBox3.Checked) contesto++;
                    if (zcxsdzxc.checkBox4.Checked) contesto++;

                    if (contesto == 0)
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "Falta contestar Questionario 2877";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "  un formulario Modelo 2877";
                       
                    }

                    // A yes in checkBox1 requires checkBox3 or checkBox4.
                    if (zcxsdzxc.checkBox1.Checked)
                    {
                        contesto = 0;
                        if (zcxsdzxc.checkBox3.Checked) contesto++;
                        if (zcxsdzxc.checkBox4.Checked) contesto++;
                        if (contesto == 0)
                        {

                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "Falta contestar Questionario 2877";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "Segunda pregunta  un formulario Modelo 2877";
    
                        }
                    }



                    // An empty asset list adds its own message even when every question on the
                    // form has been answered.
                    if (zcxsdzxc.listView1.Items.Count == 0)
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "Falta 1. Valor promedio de activos extranjeros para el año contributivo corriente ";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "  en formulario Modelo 2877";

                    }


                }
              

                // These run after the block above on purpose. A 2877 with only answered boxes then
                // counts as present for the dividend rule, without being held to the amount
                // checks.
                if (zcxsdzxc.checkBox1.Checked) tiene2877 = true;
                if (zcxsdzxc.checkBox2.Checked) tiene2877 = true;
                if (zcxsdzxc.checkBox3.Checked) tiene2877 = true;
                if (zcxsdzxc.checkBox4.Checked) tiene2877 = true;

                // For example, 60 in textBox323 with no Form 2877 amounts and none of its four
                // boxes checked adds this message. Checking any one box on Form 2877 clears it.
                if (distribbdividendosactivados)
                {
                    if (!tiene2877)
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "Si la cantidad entrada en la pregunta 17(a)(1) es 50% o más,será requerido que se complete ";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "  un formulario Modelo 2877";
                   
                    }
                }



                // If Form 2879 fails to load, Tiene2879 stays false. With forma5960 set, that
                // reports the form as missing.
                try
                {
                    // Form 2879 gets the shared Heading before it loads, like the
                    // informative-return forms.
                    Tribtipo2.Form2879 gheg2379 = new Tribtipo2.Form2879();
                    gheg2379.Servidor = Servidor;
                    gheg2379.Heading = Heading;
                    gheg2379.Clientid = Clientid;
                    gheg2379.carga();
                    Tiene2879 = gheg2379.Tiene2879;
                }
                catch
                {
                }


                if (forma5960)
                {
                    if (!Tiene2879)
                    {

                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;

                        CoUnterrorest++; condicion[CoUnterrorest] = "Si se contestó “Sí” en la pregunta 1, Parte XII, Página 5 de la Planilla y el por ciento entrado en la";

                        CoUnterrorest++; condicion[CoUnterrorest] = "pregunta 2, de la Parte XII, Página 5 de la Planilla es menos de 80% se requerirá que se complete";

                        CoUnterrorest++; condicion[CoUnterrorest] = "  un formulario Modelo 2879";
                    }
                }

                // If the 6042 load throws, Tiene6042 stays false and the textBox129 rule below
                // reports the schedule as missing.
                try
                {
                    Tribtipo2.AnejoSc6042 vcvv6042 = new Tribtipo2.AnejoSc6042();
                    // Schedule SC 6042 is loaded with TipoPlanilla 0 and dt.AnejoEk as its file
                    // name, together with Ano, the client id and the server.
                    vcvv6042.Ano = Ano;
                    vcvv6042.Clientid = Clientid;
                    vcvv6042.TipoPlanilla = 0;
                    vcvv6042.Servidor = Servidor;
                    vcvv6042.nombrearchivo = dt.AnejoEk;


                    vcvv6042.carga();
                    // suma_de_anejos_axportar is called after carga and before tiene, the two
                    // missing-data flags and the property total are read.
                    vcvv6042.suma_de_anejos_axportar();
                    if (vcvv6042.tiene)
                    {
                        Tiene6042 = true;
                        // The lone blank entry sits outside any record. A reader that searches for
                        // the dt.DSP marker passes over it.
                        this.ListadinamicaEform.Add("");
                    }
                    if (vcvv6042.faltaescogertipoplan)
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = " Falta tipo de plan en Modelo SC 6042 ";
                    }


                    // The dates message takes two text lines, so it fills three slots with its
                    // separator.
                    if (vcvv6042.faltaescfechas)
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = " Falta Fechas en Modelo SC 6042 ";

                        CoUnterrorest++; condicion[CoUnterrorest] = "parte 5.";


                    }


                    // A positive property total also counts as having the schedule, even when
                    // tiene is false.
                    if (vcvv6042.sumadeanejosaexportarPropiedad > 0) Tiene6042 = true;


                    vcvv6042.Close();
                }

                catch
                {
                }




                // For example, textBox129 at 500, with neither tiene nor a positive property total
                // in schedule SC 6042, adds this message.
                if (Anejoqrro)
                {
                    if (!Tiene6042)
                    {



                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;


                        CoUnterrorest++; condicion[CoUnterrorest] = " Completar Modelo SC 6042 si hay cantidad entrada en la Línea 30, Parte 2,  ";

                        CoUnterrorest++; condicion[CoUnterrorest] = "de la Planilla.";
                    }
                }






                long totalB = 0;
                // Schedule B1 is loaded outside any inner try.
                Tribtipo2.anejoB1 c1 = new Tribtipo2.anejoB1();
                // Schedule B1 gets Ano, the server and the client id. Its textBox6 decides the
                // warning below.
                c1.Ano = Ano;
                c1.Servidor = Servidor;
                c1.Clientid = Clientid;
                c1.carga();
                if (c.tranformacadealong(c1.textBox6.Text) > 0)
                {
                    // The message box is modal, so validation stops until the user dismisses it.
                    // It appears on every run where the B1 credit amount is positive.
                    System.Windows.Forms.MessageBox.Show("OJO ANEJO B1 PARTE 1  si reclama este crédito deberá incluir la Certificación del Crédito" + "contributivo emitida por el Departamento de Agricultura.");
                }
                totalB = totalB + c.tranformacadealong(c1.textBox13.Text) + c.tranformacadealong(c1.textBox24.Text) + c.tranformacadealong(c1.textBox25.Text) + c.tranformacadealong(c1.textBox26.Text) + c.tranformacadealong(c1.textBox27.Text) + c.tranformacadealong(c1.textBox28.Text) + c.tranformacadealong(c1.textBox29.Text) + c.tranformacadealong(c1.textBox30.Text) + c.tranformacadealong(c1.textBox31.Text) + c.tranformacadealong(c1.textBox32.Text) + c.tranformacadealong(c1.textBox33.Text) + c.tranformacadealong(c1.textBox34.Text) + c.tranformacadealong(c1.textBox35.Text) + c.tranformacadealong(c1.textBox36.Text);

                long dibidenN1comexc = 0;
                long dibidenN2jure = 0;
                long totaljjksazz = 0;
                long totaleee65 = 0;
                long UUUUUUUU = 0;
                string[] ASDASD1 = new string[300];
                // A scratch string shared by the schedule D, schedule G, schedule V and Detalle8
                // date loops. Each loop sets it before reading it.
                string fechaedit = "";
                try
                {
                    // Schedule D is loaded with EfileConfirmado 2 inside its own try.
                    Tribtipo2.AnejoDcorpNew eedanejo = new Tribtipo2.AnejoDcorpNew();
                    eedanejo.Ano = Ano;
                    eedanejo.Clientid = Clientid;
                    eedanejo.Servidor = Servidor;
                    eedanejo.EfileConfirmado = 2;
                    eedanejo.carga();
                    // UUUUUUUU keeps schedule D textBox77 for the D1 comparison below. This block
                    // must run first. If it throws before this line, the value stays 0 and any
                    // positive D1 amount is reported as not matching.
                    UUUUUUUU = c.tranformacadealong(eedanejo.textBox77.Text);

                    int nfg = eedanejo.listView1.Items.Count;
                    string fs = "";
                    for (int i = 0; i < nfg; i++)
                    {
                        if (fs == "")
                        {
                            fs = eedanejo.listView1.Items[i].SubItems[7].Text;
                        }
                      
                        dibidenN1comexc = dibidenN1comexc + c.tranformacadealong(eedanejo.listView1.Items[i].SubItems[3].Text);
                    }

                    nfg = eedanejo.listView2.Items.Count;



                    for (int i = 0; i < nfg; i++)
                    {

                        c.tranformacadealong(eedanejo.listView2.Items[i].SubItems[8].Text);
                        if (fs == "")
                        {
                            fs = eedanejo.listView2.Items[i].SubItems[9].Text;
                        }
                        dibidenN1comexc = dibidenN1comexc + c.tranformacadealong(eedanejo.listView2.Items[i].SubItems[4].Text);
                    }



                    long lineaa10 = c.tranformacadealong(eedanejo.textBox10.Text);
                    long lineaa12 = c.tranformacadealong(eedanejo.textBox23.Text);


                    // Any positive schedule D textBox10 amount adds this message, since the value
                    // it is compared with is 0 at this point. Zero or negative passes.
                    if (totaljjksazz < lineaa10)
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "ANEJO D PARTE 1 LINEA 4  ENTRADA DIRECTA NO VALIDA PARA EFILE";

                    }

                    nfg = eedanejo.listView3.Items.Count;
                    fechaedit = "x";

                    for (int i = 0; i < nfg; i++)
                    {
                        fechaedit = eedanejo.listView3.Items[i].SubItems[4].Text;
                        int nfgee = c.tranformacadeainte(Ano);
                        nfgee = nfgee + 20;
                        fechaedit = fc.fConviertedd_mm_YYaCCYY_MM_DDE(fechaedit, nfgee.ToString());


                    }

                    // The sale scan runs only when Heading[95] is "1". Otherwise venta31i18 stays
                    // false, and no message or no-e-file mark can come from it.
                    bool venta31i18 = false;
                    if (tresvotossisonno)
                    {
                        for (int i = 0; i < eedanejo.listView2.Items.Count; i++)
                        {

                            fechaedit = eedanejo.listView2.Items[i].SubItems[4].Text;
                            // Both tests are exact string matches on the sale rows. Any row whose
                            // column 4 is "31/12/2018" or whose column 5 names those sections
                            // marks the return as not e-fileable.
                            if (fechaedit == "31/12/2018")
                            {
                                venta31i18 = true;
                            }
                            fechaedit = eedanejo.listView2.Items[i].SubItems[5].Text;
                            if (fechaedit == "1062.08(g)(3) y 1062.11")
                            {

                                venta31i18 = true;
                            }
                        }
                    

                    if (venta31i18)
                    {


                        CoUnterrorest++;
                        condicion[(CoUnterrorest)] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++;
                        condicion[(CoUnterrorest)] = "ANEJO D VENTA DESPUES  31 de diciembre de 2018 y solicito devolución de la cantidad retenida, 1062.08(g)(3) y 1062.11 ";
                        CKNOEFILE = true;
                        dataNOefile[1] = "1";

                    }
                    }



                    eedanejo.Close();
                }
                catch (Exception ft)
                {

                }
               




                try
                {
                    Tribtipo2.AnejoD1tasascorp f1tt = new Tribtipo2.AnejoD1tasascorp();
                    f1tt.Ano = Ano;
                    f1tt.Clientid = Clientid;
                    f1tt.Servidor = Servidor;
                    f1tt.EfileConfirmado = 2;

                    // D1 is loaded with EfileConfirmado 2, and comparaAnejoD1aespecial is read
                    // right after carga.
                    f1tt.carga();
                    long nhgf = f1tt.comparaAnejoD1aespecial;

                    if (nhgf > 0)
                    {
                        // A positive D1 amount must equal schedule D textBox77 exactly. A D1
                        // amount of 0 is not checked.
                        if (nhgf != UUUUUUUU)
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "Anejo D, Parte VII Línea 8(b) Ganancia Neta de Capital a Largo Plazo-Legislación Especial";
                            CoUnterrorest++; condicion[CoUnterrorest] = " Deve ser igual a Anejo D1, Línea 2(a) Ganancia Neta de Capital a ";
                            CoUnterrorest++; condicion[CoUnterrorest] = " Largo Plazo-Legislación Especial Columnas E, F o G,";

                        }

                    }
                    f1tt.Close();


                }
                catch (Exception ft)
                {


                }

                int indicadordeformulario480 = 0;



            
                try
                {
                    // Each informative-return form is loaded with the shared header, and its
                    // summary is computed with sumaparaexpo before any of its flags are read.
                    automlib.Form4806C fgtest = new automlib.Form4806C();
                    fgtest.Clientid = Clientid;
                    fgtest.Servidor = Servidor;
                    fgtest.Heading = Heading;
                    fgtest.carga();
                    fgtest.sumaparaexpo();


                    cantidaddecomprobates = cantidaddecomprobates + fgtest.cantidaddecomprobates;


                    fgtest.callateplese = true;



                    // Each flag below adds its own message, so one 480.6C form can add four
                    // messages using ten slots.
                    if (fgtest.Noefilezip)
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "ZIP CODE INVALIDO EN 4806C";


                    }
       
                       
                    cantidaddecomprobates = cantidaddecomprobates + fgtest.cantidaddecomprobates;
                    if (fgtest.Noifile1)
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "LA INFORMACION ENTRADA POR INFORMATIVAS 480 6C NO DEBE SER MAYOR QUE LA SUMA DE LAS ";
                        CoUnterrorest++; condicion[CoUnterrorest] = "  DE LAS LINEAS 1 PARTE 2 EN LOS ANEJOS K, L Y M ASI COMO LA LINEA 1 PARTE VII COLUMNA A DEL ANEJO F";

                    }

                    if (fgtest.Noefileconradielect)
                    {



                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "480.6C  NO CUALIFICA PARA EFILE FALTA NUMERO DE ";
                        CoUnterrorest++; condicion[CoUnterrorest] = "  CONFIRMACION DE RADICACION ELECTRONICA.";

                    }

                    if (fgtest.Noifilenumcontrol)
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "INF 480 6C FALTA NUMERO CONTROL";
                    }


                    long tyui5 = fgtest.retenido;


                    fgtest.Close();

                }
                catch (Exception ft)
                {

                }

                try
                {
                    // The 480.6D form gets the shared Heading and its summary before its four
                    // flags are read. Each flag adds its own message.
                    automlib.FormInfo480DD f2554 = new automlib.FormInfo480DD();
                    f2554.Clientid = Clientid;
                    f2554.Servidor = Servidor;
                    f2554.Heading = Heading;
                    f2554.carga();
                    f2554.sumaparaexpo();
                    if (f2554.Noefileconradielect)
                    {
                        BoVuelveBo = false;

                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "480.6D  NO CUALIFICA PARA EFILE FALTA NUMERO DE ";
                        CoUnterrorest++; condicion[CoUnterrorest] = "  CONFIRMACION DE RADICACION ELECTRONICA.";
                    }
                    if (f2554.NoefileInicio)
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "DATA CONTRIBUYENTE O CONYUGE EN INICIO NO CUADRA CON INFORMACION ";
                        CoUnterrorest++; condicion[CoUnterrorest] = " DE 480.6D";
                    }



                    if (f2554.NoifileErrorZipcodigo)
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "480.6D  NO CUALIFICA PARA EFILE ";
                        CoUnterrorest++; condicion[CoUnterrorest] = "  ZIP CODE INVALIDO.";

                    }


                    long RETenido = f2554.cuantoshay;
                    if (f2554.NoefileIntegrity)
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "480.6B  TIENE PROBLEMA FAVOR VISITAR COMPROBANTE  ";
                        CoUnterrorest++; condicion[CoUnterrorest] = " O CONTRIBUYENTE MENOR DE 14 AÑOS  ";

                    }

                    f2554.Close();




                }
                catch (Exception ft)
                {


                }
                string[] ASDASD2 = new string[300];
                // Form 480.6F is loaded outside any inner try, so a failure here abandons all
                // collected messages.
                automlib.Form4806F c0123 = new automlib.Form4806F();

                c0123.Heading = Heading;
                c0123.Clientid = Clientid;
                c0123.Servidor = Servidor;
                // Form 480.6F always gets "1" here, not the estadopersonalfinalano value Cualifica
                // took from the questionnaire.
                c0123.estadopersonalfinalano = "1";
                c0123.carga();
                // sumaparaexpo runs before the distribution totals and the confirmation flag are
                // read.
                c0123.sumaparaexpo();

                long Distribblocatotal = 0;
                // The plan distribution total adds both fields. Any positive total triggers the
                // distribution messages below.
                Distribblocatotal = c0123.Distriblocalplanretiro;
                Distribblocatotal = Distribblocatotal + c0123.DistriblocalplanretiroC;



                if (Distribblocatotal > 0)
                {
                    if (dibidenN2jure == 0)
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "DISTRIBUIR CANTIDAD DE PARTE 3 LINEA 1A DE LA ";
                        CoUnterrorest++; condicion[CoUnterrorest] = "INFORMATIVA 480.6F AL ANEJO D PARTE 4 LINEA 24 SEGUN APLIQUE.";
                    }
                    else if (dibidenN2jure < Distribblocatotal)
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++;
                        CoUnterrorest++; condicion[CoUnterrorest] = "DISTRIBUIR CANTIDAD DE PARTE 3 LINEA 1A DE LA ";
                        CoUnterrorest++; condicion[CoUnterrorest] = "INFORMATIVA 480.6F AL ANEJO D PARTE 4 LINEA 24 SEGUN APLIQUE.";


                    }


                }


                if (c0123.Noefileconradielect)
                {

                    CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "480.6f  NO CUALIFICA PARA EFILE FALTA NUMERO DE ";
                    CoUnterrorest++; condicion[CoUnterrorest] = "  CONFIRMACION DE RADICACION ELECTRONICA.";
                }
                // For example, a distribution total of 1000 with a professional-services amount of
                // 1500 adds this message. With a total of 0, the test is skipped.
                if ((0 < Distribblocatotal))
                {
                    if (c0123.Distribserviciosprofec > Distribblocatotal)
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++;
                        CoUnterrorest++; condicion[CoUnterrorest] = "DISTRIBUIR CANTIDAD DE PARTE 3 LINEA 1L A LA O ";
                        CoUnterrorest++; condicion[CoUnterrorest] = "INFORMATIVA 480.6F AL SERVICIO PROFESIONAL SEGUN APLIQUE.";

                    }
                }




                  ASDASD2 = new string[c0123.cadenadinamdepruevaaRQ.Count];


                c0123.cadenadinamdepruevaaRQ.CopyTo(ASDASD2);
                long zxss = c0123.Retenidototal;

                c0123.Close();




                try
                {
                    // Form 480.7A is loaded with the shared Heading, and its four flags each add
                    // their own message.
                    automlib.Form4807a textt = new automlib.Form4807a();

                    textt.Clientid = Clientid;
                    textt.Servidor = Servidor;
                    textt.Heading = Heading;
                    textt.carga();
                    textt.sumaparaexpo();

                    if (textt.Noefileconradielect)
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "480.7A  NO CUALIFICA PARA EFILE FALTA NUMERO DE ";
                        CoUnterrorest++; condicion[CoUnterrorest] = "  CONFIRMACION DE RADICACION ELECTRONICA.";
                    }

                    if (textt.NoifileErrornumcontrol)
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "480.7A  NO CUALIFICA PARA EFILE FALTA NUMERO DE ";
                        CoUnterrorest++; condicion[CoUnterrorest] = "  CONTROL O REPETIDO.";

                    }
                    if (textt.NoifileErrorZipcodigo)
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "480.7A ERROR ZIP CODE INVALIDO. ";


                    }
                    if (textt.NoefileInicio)
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "DATA CONTRIBUYENTE O CONYUGE EN INICIO NO CUADRA CON ";
                        CoUnterrorest++; condicion[CoUnterrorest] = "  INFORMACION DE 480.7A";
                    }
                    textt.Close();
                }
                catch (Exception ft)
                {

                }






                long Distrribucionsalariosexe = 0;
                long salario = 0;
                int uoip = 0;
                try
                {
                    // Form 480.7D is loaded with the shared Heading inside its own try.
                    automlib.Form4807D eet = new automlib.Form4807D();

                    eet.Clientid = Clientid;
                    eet.Servidor = Servidor;
                    eet.Heading = Heading;
                    eet.carga();
                    eet.sumaparaexpo();
                    cantidaddecomprobates = cantidaddecomprobates + eet.cantidaddecomprobates;
                    eet.callateplese = true;



                    if (eet.Noefilezip)
                    {

                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "ZIP CODE INVALIDO EN 480.7D";


                    }

                    // Sums column 2 of every 480.7D row. tranformacadealong decides how blank
                    // cells count.
                    uoip = eet.listView1.Items.Count;
                    for (int i = 0; i < uoip; i++)
                    {
                        Distrribucionsalariosexe = Distrribucionsalariosexe + c.tranformacadealong(eet.listView1.Items[i].SubItems[2].Text);
                    }



                    cantidaddecomprobates = cantidaddecomprobates + eet.cantidaddecomprobates;
                    if (eet.Noifile1)
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "LA INFORMACION ENTRADA POR INFORMATIVAS 480 7C NO DEBE SER MAYOR QUE LA SUMA DE LAS ";
                        CoUnterrorest++; condicion[CoUnterrorest] = "  DE LAS LINEAS 1 PARTE 2 EN LOS ANEJOS K, L Y M ASI COMO LA LINEA 1 PARTE VII COLUMNA A DEL ANEJO F";

                    }

                    if (eet.Noefileconradielect)
                    {



                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "480 7D  NO CUALIFICA PARA EFILE FALTA NUMERO DE ";
                        CoUnterrorest++; condicion[CoUnterrorest] = "  CONFIRMACION DE RADICACION ELECTRONICA.";

                    }

                    if (eet.Noifilenumcontrol)
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "INF 480 7C FALTA NUMERO CONTROL";
                    }

                    eet.Close();


                }

                catch (Exception ft)
                {


                }



                try
                {

                    // Schedule A gets EfileConfirmado 1 and the shared Heading before carga.
                    Tribtipo2.FormaAnejoACorporación ngnfgbnadf = new Tribtipo2.FormaAnejoACorporación();
                    ngnfgbnadf.Ano = Ano;
                    ngnfgbnadf.Servidor = Servidor;
                    ngnfgbnadf.datasalidasyactivado = datasalidasyactivado;
                    ngnfgbnadf.Clientid = Clientid;
                    ngnfgbnadf.EfileConfirmado = 1;

                    ngnfgbnadf.Heading = Heading;
                    ngnfgbnadf.carga();


                    // The part 8 line 1 amount read earlier is compared with schedule A textBox12.
                    if (Liea145Anejoqqq != c.tranformacadealong(ngnfgbnadf.textBox12.Text))
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "Anejo A parte 2 linea 4 debe cuadrar con parte 8 linea 1 de la planilla";


                    }

                    // Each amount box pairs with the box just below it in number (56/55, 60/59,
                    // and so on up to 92/91). A positive amount requires that date box to be
                    // non-empty.
                    if (c.tranformacadealong(ngnfgbnadf.textBox56.Text) > 0)
                    {
                        if (ngnfgbnadf.textBox55.Text == "")
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "Anejo A Falta Fecha en Parte VIII";


                        }
                    }
                    // For example, textBox60 at 1500 with textBox59 empty fails. A single space in
                    // textBox59 counts as filled, since the test is exact.
                    if (c.tranformacadealong(ngnfgbnadf.textBox60.Text) > 0)
                    {
                        if (ngnfgbnadf.textBox59.Text == "")
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "Anejo A Falta Fecha en Parte VIII";


                        }
                    }
                    if (c.tranformacadealong(ngnfgbnadf.textBox64.Text) > 0)
                    {
                        if (ngnfgbnadf.textBox63.Text == "")
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "Anejo A Falta Fecha en Parte VIII";


                        }
                    }
                    if (c.tranformacadealong(ngnfgbnadf.textBox68.Text) > 0)
                    {
                        if (ngnfgbnadf.textBox67.Text == "")
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "Anejo A Falta Fecha en Parte VIII";


                        }
                    }
                    if (c.tranformacadealong(ngnfgbnadf.textBox72.Text) > 0)
                    {
                        if (ngnfgbnadf.textBox71.Text == "")
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "Anejo A Falta Fecha en Parte VIII";


                        }
                    }
                    if (c.tranformacadealong(ngnfgbnadf.textBox76.Text) > 0)
                    {
                        if (ngnfgbnadf.textBox75.Text == "")
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "Anejo A Falta Fecha en Parte VIII";


                        }
                    }
                    if (c.tranformacadealong(ngnfgbnadf.textBox80.Text) > 0)
                    {
                        if (ngnfgbnadf.textBox79.Text == "")
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "Anejo A Falta Fecha en Parte VIII";


                        }
                    }
                    if (c.tranformacadealong(ngnfgbnadf.textBox84.Text) > 0)
                    {
                        if (ngnfgbnadf.textBox83.Text == "")
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "Anejo A Falta Fecha en Parte VIII";


                        }
                    }
                    if (c.tranformacadealong(ngnfgbnadf.textBox88.Text) > 0)
                    {
                        if (ngnfgbnadf.textBox87.Text == "")
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "Anejo A Falta Fecha en Parte VIII";


                        }
                    }
                    if (c.tranformacadealong(ngnfgbnadf.textBox92.Text) > 0)
                    {
                        if (ngnfgbnadf.textBox91.Text == "")
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "Anejo A Falta Fecha en Parte VIII";


                        }
                    }
                    // A manually marked line 30 is refused for electronic filing.
                    if (ngnfgbnadf.checkBox156.Checked)
                    {

                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "Anejo A Linea 30 Marcada Manual no valida para e file";

                    }

                    ngnfgbnadf.Close();





                }
                catch (Exception ft)
                {


                }
                // Raised only when Detalle10 reports a sworn declaration. It gates the textBox115
                // record below.
                bool Anejotipo3oyikujhge = false;

                try
                {
                    // Schedule B gets only the server and client id. Its EfileConfirmado is set to
                    // 20 after carga has run.
                    Tribtipo2.anejob ngnfgbnaddd = new Tribtipo2.anejob();
                    ngnfgbnaddd.Servidor = Servidor;
                    ngnfgbnaddd.Clientid = Clientid;
                    ngnfgbnaddd.carga();
                    ngnfgbnaddd.EfileConfirmado = 20;
                    // Each non-zero credit line adds its own evidence record. Some blocks test !=
                    // 0 and others > 0, so a negative amount counts only in the != 0 blocks.
                    if (c.tranformacadealong(ngnfgbnaddd.textBox12.Text) != 0)
                    {
                        // This record holds 17 entries: the marker, "20", the heading, two text
                        // lines and 12 blanks.
                        this.ListadinamicaEform.Add(dt.DSP);
                        this.ListadinamicaEform.Add("20");
                        this.ListadinamicaEform.Add("EVIDENCIA 11");
                        this.ListadinamicaEform.Add("Anejo B, Parte II, Líneas 1");
                        this.ListadinamicaEform.Add("  Declaración Jurada Fondo de Capital Inversión");



                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                    }

                    if (c.tranformacadealong(ngnfgbnaddd.textBox13.Text) != 0)
                    {
                        // This record holds 13 entries. Several of its text lines end in a newline
                        // character, which is saved with them.
                        this.ListadinamicaEform.Add(dt.DSP);
                        this.ListadinamicaEform.Add("3");
                        this.ListadinamicaEform.Add("EVIDENCIA 12");
                        this.ListadinamicaEform.Add("Anejo B, Parte II, Líneas 2");
                        this.ListadinamicaEform.Add("Determinación Administrativa Crédito Inversión en Infraestructura de Vivienda Ley 98-2001");
                        this.ListadinamicaEform.Add(" Recuerde que debe someter como evidencia la Determinación Administrativa emitida por el\n");
                        this.ListadinamicaEform.Add("Departamento de Hacienda concediendo el crédito. Esta evidencia se someterá por el Sistema de Formularios\n");

                        this.ListadinamicaEform.Add("Electrónicos (E-forms), luego de radicar electrónicamente la Planilla de Contribución Sobre\n");
                        this.ListadinamicaEform.Add("Ingresos de Corporaciones.");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                    }

                    if (c.tranformacadealong(ngnfgbnaddd.textBox14.Text) != 0)
                    {
                        this.ListadinamicaEform.Add(dt.DSP);
                        this.ListadinamicaEform.Add("3");
                        this.ListadinamicaEform.Add("EVIDENCIA 13");
                        this.ListadinamicaEform.Add("Anejo B, Parte II, Línea 3");
                        this.ListadinamicaEform.Add("Determinación Administrativa Crédito Ley 140-2001");
                        this.ListadinamicaEform.Add("  Recuerde que debe someter como evidencia la Determinación Administrativa emitida por el\n");
                        this.ListadinamicaEform.Add("Departamento de Hacienda concediendo el crédito. Esta evidencia se someterá por el\n");
                        this.ListadinamicaEform.Add("Sistema de Formularios Electrónicos (E-forms), luego de radicar electrónicamente la\n");
                        this.ListadinamicaEform.Add("Planilla de Contribución Sobre Ingresos de Corporaciones. ");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                    }

                    if (c.tranformacadealong(ngnfgbnaddd.textBox15.Text) != 0)
                    {
                        // This record holds 17 entries: the marker, "3", the heading, six text
                        // lines and eight blanks.
                        this.ListadinamicaEform.Add(dt.DSP);
                        this.ListadinamicaEform.Add("3");
                        this.ListadinamicaEform.Add("EVIDENCIA 14");
                        this.ListadinamicaEform.Add("Anejo B, Parte II, Líneas 4");
                        this.ListadinamicaEform.Add("Determinación Administrativa Crédito Inversión en Construcción en Centros Urbanos Ley 212-2002");
                        this.ListadinamicaEform.Add("  Recuerde que debe someter como evidencia la Determinación Administrativa emitida por el\n");
                        this.ListadinamicaEform.Add("Departamento de Hacienda concediendo el crédito. Esta evidencia se someterá por el\n");
                        this.ListadinamicaEform.Add("Sistema de Formularios Electrónicos (E-forms), luego de radicar electrónicamente la\n");
                        this.ListadinamicaEform.Add("Planilla de Contribución Sobre Ingresos de Corporaciones. ");

                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                    }

                    if (c.tranformacadealong(ngnfgbnaddd.textBox16.Text) != 0)
                    {
                        // This record holds 22 entries: the marker, "3", the heading, three text
                        // lines and 16 blanks.
                        this.ListadinamicaEform.Add(dt.DSP);
                        this.ListadinamicaEform.Add("3");
                        this.ListadinamicaEform.Add("EVIDENCIA 15");
                        this.ListadinamicaEform.Add("Anejo B, Parte II, Líneas 5");
                        this.ListadinamicaEform.Add("Crédito por constitución de servidumbre de conservación elegible o donación de terreno");
                        this.ListadinamicaEform.Add(" elegible (Ley 183-2001, según enmendada)");

                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                    }
                
                    // textBox18 and textBox19 test > 0, so a negative carried or other credit adds
                    // no record.
                    if (c.tranformacadealong(ngnfgbnaddd.textBox18.Text) > 0)
                    {
                        this.ListadinamicaEform.Add(dt.DSP);
                        this.ListadinamicaEform.Add("6");
                        this.ListadinamicaEform.Add("EVIDENCIA 16");
                        this.ListadinamicaEform.Add("Parte II, Línea 7");
                        this.ListadinamicaEform.Add("Créditos arrastrados de años anteriores");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");

                    }

                    if (c.tranformacadealong(ngnfgbnaddd.textBox19.Text) > 0)
                    {
                        this.ListadinamicaEform.Add(dt.DSP);
                        this.ListadinamicaEform.Add("6");
                        this.ListadinamicaEform.Add("EVIDENCIA 17");
                        this.ListadinamicaEform.Add("Parte II, Línea 8");
                        this.ListadinamicaEform.Add("Otros créditos no incluidos en las líneas anteriores");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");

                    }
                    if (c.tranformacadealong(ngnfgbnaddd.textBox23.Text) > 0)
                    {
                        // This record holds 18 entries: the marker, "9", the heading, three text
                        // lines and 12 blanks.
                        this.ListadinamicaEform.Add(dt.DSP);
                        this.ListadinamicaEform.Add("9");
                        this.ListadinamicaEform.Add("EVIDENCIA 18");
                        this.ListadinamicaEform.Add("Anejo B Parte II, Línea 12");
                        this.ListadinamicaEform.Add("Evidence of Certification of the Puerto Rico Film Industry");
                        this.ListadinamicaEform.Add(" Crédito por compra o transmisiónde programación televisiva realizada en P.R. (Sección 1051.14");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");



                    }

                    if (c.tranformacadealong(ngnfgbnaddd.textBox24.Text) > 0)
                    {
                        this.ListadinamicaEform.Add(dt.DSP);
                        this.ListadinamicaEform.Add("3");
                        this.ListadinamicaEform.Add("EVIDENCIA 19");
                        this.ListadinamicaEform.Add("Anejo B Parte II, Línea 13");
                        this.ListadinamicaEform.Add("Crédito por donativos a fundaciones de ex gobernadores");
                        this.ListadinamicaEform.Add(" ");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                    }


                    if (c.tranformacadealong(ngnfgbnaddd.textBox26.Text) != 0)
                    {
                        // This record holds 19 entries: the marker, "3", the heading, four text
                        // lines and 12 blanks.
                        this.ListadinamicaEform.Add(dt.DSP);
                        this.ListadinamicaEform.Add("3");
                        this.ListadinamicaEform.Add("EVIDENCIA 24");
                        this.ListadinamicaEform.Add("Anejo B, Parte II, Línea 15");
                        this.ListadinamicaEform.Add("Crédito por inversión Ley 73-2008");
                        this.ListadinamicaEform.Add("Para reclamar este crédito contributivo el contribuyente deberá someter con su planilla copia de la");
                        this.ListadinamicaEform.Add("Determinación Administrativa Crédito por Inversión Ley 73-2008");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                    }

                    if (c.tranformacadealong(ngnfgbnaddd.textBox27.Text) != 0)
                    {
                        this.ListadinamicaEform.Add(dt.DSP);
                        this.ListadinamicaEform.Add("6");
                        this.ListadinamicaEform.Add("EVIDENCIA 25");
                        this.ListadinamicaEform.Add("Anejo B, Parte II, Líneas 16");
                        this.ListadinamicaEform.Add("Pre manejador de Creditos Contributivos");
                        this.ListadinamicaEform.Add("Créditos arrastrados de años anteriores");
                        this.ListadinamicaEform.Add("Deberá someter evidencia del crédito que se está reclamando.");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");


                    }
                    // The declaration check has its own try, so a Detalle10 failure leaves
                    // Anejotipo3oyikujhge false without abandoning the schedule B checks.
                    try
                    {
                        // Detalle10 gets the shared Heading and EfileConfirmado 2, and its
                        // checkBox2 is checked before carga runs.
                        automlib.Detalle10 perd = new automlib.Detalle10();
                        perd.Ano = Ano;
                        perd.Clientid = Clientid;
                        perd.Servidor = Servidor;
                        perd.Heading = Heading;
                        perd.EfileConfirmado = 2;
                        perd.checkBox2.Checked = true;
                        perd.carga();
                        if (perd.Detectordeclarasionjurada)
                        {
                            Anejotipo3oyikujhge = true;
                        }
                        perd.Close();

                    }
                    catch (Exception ft)
                    {
                        c.trampa("O");

                    }
                    // The textBox115 evidence record is added only when Detalle10 reported a sworn
                    // declaration.
                    if (Anejotipo3oyikujhge)
                    {
                        // The record is added only when a sworn declaration and a non-zero
                        // textBox115 are both present.
                        if (c.tranformacadealong(ngnfgbnaddd.textBox115.Text) != 0)
                        {
                            this.ListadinamicaEform.Add(dt.DSP);
                            this.ListadinamicaEform.Add("22");
                            this.ListadinamicaEform.Add("EVIDENCIA 25");
                            this.ListadinamicaEform.Add("Parte III, Línea 6 Servicios prestados (Formulario 480.6SP");
                            this.ListadinamicaEform.Add("De no tener una 480.6SP, deberá proveer una Declaración Jurada donde se indique el");
                            this.ListadinamicaEform.Add("nombre, dirección, número de identificación patronal y teléfono de la persona que realizó el");

                            this.ListadinamicaEform.Add("pago o depósito, el total de los depósitos y la contribución retenida ");
                            this.ListadinamicaEform.Add("");
                            this.ListadinamicaEform.Add("");
                            this.ListadinamicaEform.Add("");
                            this.ListadinamicaEform.Add("");
                            this.ListadinamicaEform.Add("");
                            this.ListadinamicaEform.Add("");
                            this.ListadinamicaEform.Add("");
                            this.ListadinamicaEform.Add("");
                            this.ListadinamicaEform.Add("");
                            this.ListadinamicaEform.Add("");
                        }
                    }
                    long bnm4 = c.tranformacadealong(ngnfgbnaddd.textBox105.Text);



                    // A schedule B part III line 3 amount is allowed only when
                    // Condicion_de_incumbencia is set.
                    if ((c.tranformacadealong(ngnfgbnaddd.textBox103.Text) != 0) && (!Condicion_de_incumbencia))
                    {

                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "Planilla No Enmendada con Cantidad en linea Planilla Anejo B, Parte III Línea 3";
                    }

                    long C9087klkl = c.tranformacadealong(ngnfgbnaddd.textBox31.Text);




                    ngnfgbnaddd.Close();

                }
                catch (Exception ft)
                {

                }
                try
                {

                    // Schedule C gets EfileConfirmado 0 and the shared Heading, and sumaparaexpo
                    // runs before TengoC and the two error flags are read.
                    Tribtipo2.AnejoCnuevo uhaduss = new Tribtipo2.AnejoCnuevo();
                    uhaduss.EfileConfirmado = 0;
                    uhaduss.Heading = Heading;

                    uhaduss.Ano = Ano;
                    uhaduss.Servidor = Servidor;
                    uhaduss.Clientid = Clientid;

                    uhaduss.carga();
                    uhaduss.sumaparaexpo();

                    // A foreign tax credit adds an evidence record.
                    if (uhaduss.TengoC)
                    {

                        // This record holds 17 entries: the marker, "12", the heading, five text
                        // lines and nine blanks.
                        ListadinamicaEform.Add(dt.DSP);
                        ListadinamicaEform.Add("12");
                        ListadinamicaEform.Add("EVIDENCIA 11");
                        ListadinamicaEform.Add("Página 3, Parte IV, Línea 6 / Anejo C, Parte IV , Línea 6(c)");
                        ListadinamicaEform.Add("Si la entidad reclamó crédito por contribuciones pagadas a un país extranjero, lo");
                        ListadinamicaEform.Add("Estados Unidos o alguno de sus estados, territorios o posesiones, deberá someter");
                        ListadinamicaEform.Add("evidencia de la contribución pagada en dicho país extranjero, o pagada a los");
                        ListadinamicaEform.Add("Estados Unidos o alguno de sus estados, territorios o posesiones.");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");


                    }
                    if (uhaduss.errorfilefaltalugarinc)
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "ANEJO C falta Lugar de Incorporación";


                    }
                    if (uhaduss.errorfileacumol)
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "ANEJO C falta  en parte 2 pagada o acumulada";


                    }


                    uhaduss.Close();

                }
                catch (Exception ft)
                {

                }



                int exct31 = 0;
                long totalasxportar31 = 0;
                long TOTALASXPORTAR = 0;




                try
                {
                    long totalasxportar4 = 0;
                    // Schedule E is loaded with Conducto false inside its own try, and its sums
                    // are computed before any of them is read.
                    automlib.AnejoEProto blaha = new automlib.AnejoEProto();
                    blaha.Ano = Ano;


                    blaha.Clientid = Clientid;

                    blaha.Conducto = false;
                    blaha.Servidor = Servidor;
                    blaha.carga();
                    blaha.suma_de_anejos_axportar();
                    // This failure adds one message line with no separator before it.
                    if (blaha.NoifileClase)
                    {
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "ANEJO E Falta  Clase O LA DESCRIPCION DEVE TENER MAS DE 2 CARACTERES";
                    }
                    exct31 = exct31 + blaha.sumadeautomoviles;
                    TOTALASXPORTAR = TOTALASXPORTAR + blaha.sumadeautomoviles4807DE;
                    totalasxportar4 = totalasxportar4 + c.tranformacadealong(blaha.sumaderentas) + c.tranformacadealong(blaha.sumadeDresiacionCoriente) + c.tranformacadealong(blaha.sumadeDresiacionFlesible) + c.tranformacadealong(blaha.sumadeDresiacionAcelerada) + c.tranformacadealong(blaha.sumadeAmortisacion) + c.tranformacadealong(blaha.sumadeAutomoviles);
                    totalasxportar31 = totalasxportar31 + c.tranformacadealong(blaha.sumadeanejosaexportarPropiedad);

                    Cantidadanejoslk = Cantidadanejoslk + c.tranformacadealong(blaha.sumadeAutomoviles);
                    // A no to question 10(a)'s follow-up (checkBox58) forbids any schedule E
                    // automobile amount.
                    if (reclamacreditosinv)
                    {
                        // For example, checkBox58 checked with a schedule E automobile sum of 1
                        // adds this message. A sum of 0 passes.
                        if (c.tranformacadealong(blaha.sumadeAutomoviles) > 0)
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "Página 5, Parte XII,Pregunta 9 Cuestionario Si en la pregunta 9(a) contesta “No” ";
                            CoUnterrorest++; condicion[CoUnterrorest] = "  no permitir entrar data en la Línea 1(e) del Anejo E ";

                        }

                    }






                    blaha.Close();

                }
                catch
                {

                }

                bool quendin = false;
                try
                {
                    // Schedule IE takes the client id through clienteauasarse rather than through
                    // a Clientid property.
                    Tribtipo2.FormIEcorp fg = new Tribtipo2.FormIEcorp();
                    
                    fg.Ano = Ano;
                    fg.EfileConfirmado = 2;
                    fg.Servidor = Servidor;
                    fg.clienteauasarse = Clientid;

                    fg.carga();
                    if (c.tranformacadealong(fg.textBox6.Text) != 0)
                    {
                        quendin = true;
                    }
                    if (c.tranformacadealong(fg.textBox41.Text) != 0)
                    {
                        quendin = true;
                    }
                    // A yes to question 14 needs schedule IE textBox6 or textBox41 to be non-zero.
                    if ((Anejotipo2uy) && !quendin)
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "Falta Llenar Anejo IE Contesto si en Página 5, Parte XII Pregunta 14";

                    }
                    // The exempt amount from textBox367 must be carried exactly into schedule IE
                    // textBox34.
                    if ((Lineaf28 > 0) && (c.tranformacadealong(fg.textBox34.Text) != Lineaf28))
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "Página 2, Parte I, Línea 23 Cantidad exenta bajo Ley 135-2014  Falta LLa cantidad entrada";
                        CoUnterrorest++; condicion[CoUnterrorest] = "en esta línea se debe trasladar al Anejo IE, Parte II, Línea 14. ";



                    }
                    fg.Close();

                }
                catch (Exception ft)
                {


                }
                int contador1 = 0;
                long jh45 = 0;


                // Schedule G is loaded outside any inner try.
                automlib.AnejoGcoro xvzz = new automlib.AnejoGcoro();
                xvzz.Servidor = Servidor;
                xvzz.EfileConfirmado = 2;

                xvzz.Ano = Ano;
                xvzz.datasalidasyactivado = datasalidasyactivado;
                xvzz.Clientid = Clientid;
                xvzz.carga();
                int anssasa = 0;

                // The first column of each row is converted with Ano + 1 as its year argument, and
                // SubItems[6] with "2035". One bad date in either list sets dd, which produces a
                // single message.
                anssasa = c.tranformacadeainte(Ano);
                // With Ano "2022", anssasa is 2023 for the first-column dates.
                anssasa++;
                int conta = xvzz.listView1.Items.Count;
                int dd = 0;
                for (int i = 0; i < conta; i++)
                {

                    fechaedit = "";
                    fechaedit = xvzz.listView1.Items[i].Text.Trim();
                    fechaedit = fc.fConviertedd_mm_YYaCCYY_MM_DDE(fechaedit, anssasa.ToString());

                    if (fechaedit == "") dd = 1;
                    fechaedit = "";
                    fechaedit = xvzz.listView1.Items[i].SubItems[6].Text.Trim();
                    fechaedit = fc.fConviertedd_mm_YYaCCYY_MM_DDE(fechaedit, "2035");

                    if (fechaedit == "") dd = 1;
                }
                conta = xvzz.listView2.Items.Count;
                for (int i = 0; i < conta; i++)
                {
                    fechaedit = xvzz.listView2.Items[i].Text.Trim();
                    fechaedit = fc.fConviertedd_mm_YYaCCYY_MM_DDE(fechaedit, anssasa.ToString());

                    if (fechaedit == "") dd = 1;
                    fechaedit = "";
                    fechaedit = xvzz.listView2.Items[i].SubItems[6].Text.Trim();
                    fechaedit = fc.fConviertedd_mm_YYaCCYY_MM_DDE(fechaedit, "2035");

                    if (fechaedit == "") dd = 1;
                }
                // The schedule G date error adds one message with no separator.
                if (dd == 1)
                {
                    BoVuelveBo = false;
                    CoUnterrorest++; condicion[CoUnterrorest] = "ANEJO G Falta FECHA O FECHA INCORRECTA ";
                }


                      if (xvzz.NetLossWorksheet)
                    {
                        // This record holds 16 entries: the marker, "28", the heading, two text
                        // lines and 11 blanks.
                        this.ListadinamicaEform.Add(dt.DSP);
                        this.ListadinamicaEform.Add("28");
                        this.ListadinamicaEform.Add("EVIDENCIA ");
                        this.ListadinamicaEform.Add("Evidence of Worksheet for Net Loss on Operations from Previous Years");
                        this.ListadinamicaEform.Add("Reason: Schedule G, Part 1,2, line 14");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");

                    }


                    xvzz.Close();

               



                try
                {

                    // Schedule U is loaded with UsarCO false and the shared Heading, and its
                    // summary runs before TieneeU is read.
                    automlib.anejoU hg2345 = new automlib.anejoU();
                    hg2345.Ano = Ano;
                    hg2345.Clientid = Clientid;
                    hg2345.Servidor = Servidor;
                    hg2345.Heading = Heading;
                    hg2345.EfileConfirmado = 2;
                    hg2345.UsarCO = false;

                    hg2345.carga();
                    hg2345.sumaparaexpo();
                    long jkui = c.tranformacadealong(hg2345.sumadetodoslosanejosaexpotrtar);

                    if (hg2345.TieneeU)
                    {
                        // This record holds 24 entries: the marker, "11", the heading, three text
                        // lines and 18 blanks.
                        this.ListadinamicaEform.Add(dt.DSP);
                        this.ListadinamicaEform.Add("11");
                        this.ListadinamicaEform.Add("EVIDENCIA 31");
                        this.ListadinamicaEform.Add("Anejo U,  ");
                        this.ListadinamicaEform.Add("Anejo U Anejo U Net Income Attributable to Puerto Rico Sources Pursuant to Section");




                        this.ListadinamicaEform.Add("1123(F) of the Puerto Rico Internal Revenue Code of 1994, as Amended");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");



                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");


                    }
                    hg2345.Close();



                }
                catch (Exception ft)
                {
                    c.trampa("O");

                }


                contesto = 0;

                if (RR100 == false)
                {
                    contesto++;
                }
                if (Errorarebajar)
                {
                    contesto++;
                }
                if (rtssors)
                {
                    contesto++;
                }
                // With Heading[42] set to "1", any non-zero income total is an error.
                if (Heading[42] == "1")
                {
                    // For example, Heading[42] = "1" with an income total of 0 passes, while a
                    // total of 1 fails.
                    if (monomillon != 0)
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "TUVO OPERACIONES ";
                    }
                }

                // A natural year must start in month 1. For example, Heading[13] = "07" with
                // checkBox79 fails.
                if (anejoHok)
                {
                    if (c.tranformacadealong(Heading[13]) > 1)
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "NO PERMITIDO EFILE RAZON  PERIODO MES INCORECTO PARA SELECCIONAR NATURAL";

                    }
                }



                // Reads schedule V as a flat string array. A null result skips the checks
                // entirely.
                string[] asqq = c.BinRecordLectorI(Clientid + dt.AnejoV, Servidor);
                if (asqq != null)
                {


                    long totalqq23 = 0;
                    // Holds each grouping key once. The second loop totals and checks the records
                    // key by key.
                    System.Collections.Generic.List<string> qweqw = new List<string>();

                    // Each record starts at a dt.DSP marker, and the value 8 places after it is
                    // the grouping key. The keys are collected once each, in first-seen order.
                    for (int i = 0; i < asqq.Length; i++)
                    {
                        // The key is read 8 entries after the marker, so every marker must be
                        // followed by at least 8 entries. Otherwise the index throws, and the
                        // outer catch replaces all messages.
                        if (dt.DSP == asqq[i])
                        {
                            if (!qweqw.Contains(asqq[i + 8]))
                            {
                                qweqw.Add(asqq[i + 8]);
                            }
                        }
                    }

                    for (int i = 0; i < qweqw.Count; i++)
                    {
                        totalqq23 = 0;

                        for (int j = 0; j < asqq.Length; j++)
                        {
                            if (dt.DSP == asqq[j])
                            {

                                if (qweqw[i].ToString() == asqq[j + 8])
                                {
                                    // For one key, fields +2 to +5 of every record with that key
                                    // are added together.
                                    totalqq23 = totalqq23 + c.tranformacadealong(asqq[j + 2]);
                                    totalqq23 = totalqq23 + c.tranformacadealong(asqq[j + 3]);
                                    totalqq23 = totalqq23 + c.tranformacadealong(asqq[j + 4]);
                                    totalqq23 = totalqq23 + c.tranformacadealong(asqq[j + 5]);
                                }


                            }
                        }
                     
                        // Dates are checked only for keys whose total is positive. For example,
                        // records under "A" with amounts 0,0,0,0 and 100,0,0,0 total 100, so both
                        // records' +1 dates are checked with Ano + 20 as year argument. A key
                        // totalling 0 is not checked.
                        if (totalqq23 > 0)
                        {
                            for (int j = 0; j < asqq.Length; j++)
                            {


                                if (dt.DSP == asqq[j])
                                {

                                    if (qweqw[i].ToString() == asqq[j + 8])
                                    {

                                            fechaedit = "";
                                            int nfy = c.tranformacadeainte(Ano);
                                            fechaedit = "";
                                            fechaedit = asqq[j + 1];
                                            nfy = c.tranformacadeainte(Ano);
                                            nfy = nfy + 20;
                                            // With Ano "2022", the year argument is 2042.
                                            fechaedit = fc.fConviertedd_mm_YYaCCYY_MM_DDE(fechaedit, nfy.ToString());

                                            if (fechaedit == "")
                                            {

                                                BoVuelveBo = false;
                                                CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                                                BoVuelveBo = false;
                                                CoUnterrorest++; condicion[CoUnterrorest] = "ANEJO V FALTA CAMPO Fecha de perdida o formato malo";

                                            }

                                    }
                                }
                            }

                        }
                    }

                }





                // Schedule Q is loaded outside any inner try.
                automlib.anejoQ kats = new automlib.anejoQ();
                // Schedule Q always gets "1" as the personal status, like Form 480.6F.
                kats.estadopersonalfinalano = "1";
                kats.Heading = Heading;
                kats.Ano = Ano;
                kats.EfileConfirmado = 2;

                kats.Servidor = Servidor;
                kats.Clientid = Clientid;
                kats.carga();
                kats.sumaparaexpo();

                // Either flag marks the return as not e-fileable and sets slot 7 of dataNOefile.
                if (kats.noefilepoqrazon4_2 == true)
                {
                    // Each schedule Q case adds two text lines with no separator.
                    BoVuelveBo = false;

                    CoUnterrorest++; condicion[CoUnterrorest] = "Anejo Q no permitido para transferencia electronica";

                    CoUnterrorest++; condicion[CoUnterrorest] = "TIENE Desarrollo Turístico (Ley 78-1993)  , ";


                    CKNOEFILE = true;
                    dataNOefile[7] = "1";
                }

                if (kats.noefilepoQ == true)
                {
                    BoVuelveBo = false;

                    CoUnterrorest++; condicion[CoUnterrorest] = "Anejo Q no permitido para transferencia electronica";

                    CoUnterrorest++; condicion[CoUnterrorest] = "TIENE Desarrollo    Agricultura (Ley 225-1995), ";


                    CKNOEFILE = true;
                    dataNOefile[7] = "1";
                }




                kats.carga();

                // Schedule Q1 is loaded with EfileConfirmado 2 and summed before its three amounts
                // are read.
                automlib.anejoQ1 poita = new automlib.anejoQ1();

                poita.Ano = Ano;
                poita.Servidor = Servidor;
                poita.Clientid = Clientid;
                poita.EfileConfirmado = 2;
                poita.carga();
                poita.sumaparaexpo();


                // Each of the three non-zero fields adds the same Q1 evidence record, so the
                // record can appear up to three times.
                if (poita.salidaparad != 0)
                {

                    // This record holds 19 entries: the marker, "25", the heading, two text lines
                    // and 14 blanks.
                    this.ListadinamicaEform.Add(dt.DSP);
                    this.ListadinamicaEform.Add("25");
                    this.ListadinamicaEform.Add("EVIDENCIA ");
                    this.ListadinamicaEform.Add("Evidence of Certificate Issued by Secretary of Treasury");
                    this.ListadinamicaEform.Add("Schedule Q1");

                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");



                }

                if (poita.salidaparad2 != 0)
                {

                    this.ListadinamicaEform.Add(dt.DSP);
                    this.ListadinamicaEform.Add("25");
                    this.ListadinamicaEform.Add("EVIDENCIA ");
                    this.ListadinamicaEform.Add("Evidence of Certificate Issued by Secretary of Treasury");
                    this.ListadinamicaEform.Add("Schedule Q1");

                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");



                }
                if (poita.Retenido != 0)
                {
                    this.ListadinamicaEform.Add(dt.DSP);
                    this.ListadinamicaEform.Add("25");
                    this.ListadinamicaEform.Add("EVIDENCIA ");
                    this.ListadinamicaEform.Add("Evidence of Certificate Issued by Secretary of Treasury");
                    this.ListadinamicaEform.Add("Schedule Q1");

                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");



                }



                poita.Close();



                try
                {

                    // Schedule T is loaded with EfileConfirmado 2 inside its own try.
                    Tribtipo2.FormT pret = new Tribtipo2.FormT();
                    pret.Ano = Ano;
                    pret.Clientid = Clientid;
                    pret.Servidor = Servidor;
                    pret.EfileConfirmado = 2;
                    pret.carga();

                    // For example, textBox13, 14, 15 and 69 at 100, 200, 0 and 50 give 350. A
                    // textBox8 of 351 fails, and 350 passes.
                    long xxx = c.tranformacadealong(pret.textBox13.Text);
                    xxx = xxx + c.tranformacadealong(pret.textBox14.Text);
                    xxx = xxx + c.tranformacadealong(pret.textBox15.Text);
                    xxx = xxx + c.tranformacadealong(pret.textBox69.Text);
                    // textBox8 may not exceed the sum of textBox13, 14, 15 and 69.
                    if (c.tranformacadealong(pret.textBox8.Text) > xxx)
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "ANEJO T, Parte II Sección A- Línea 8 NO PUEDE SER MENOR QUE LINEA 7 ";

                    }


                    xxx = 0;


                    if (mnnmornn130616 == false)
                    {
                        // INGRESOSLN is the sum of main-form textBox59, 62 and 64, kept before
                        // GASTO1 was reused. For example, 1000 + 0 + 250 must match a schedule T
                        // textBox1 of 1250.
                        if (INGRESOSLN != c.tranformacadealong(pret.textBox1.Text))
                        {


                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = "ANEJO T, Parte I  FAVor verificar ";
                        }

                    }





                    // Schedule T textBox82 must equal textBox74 of the main form.
                    if (Gastoslinea57 != c.tranformacadealong(pret.textBox82.Text))
                    {

                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "ANEJO T, no cuadra con planilla abra el anejo t desde la linea 57 de la planilla para verificar ";
                    }


                    pret.Close();



                }
                catch
                {

                }


                // Set when schedule R has any data in textBox1, textBox3 or textBox6.
                bool anejoVRWRWD = false;
                string[] asdasd = new string[10];


                // Schedule R is loaded outside any inner try.
                automlib.AnejoR dd2loco = new automlib.AnejoR();
                dd2loco.Clientid = Clientid;
                dd2loco.UsarCO = false;
                dd2loco.TipoPlanilla = 1;
                dd2loco.Servidor = Servidor;
                dd2loco.carga();
                if (dd2loco.textBox1.Text != "")
                {
                    anejoVRWRWD = true;
                    if (dd2loco.textBox1.Text != "")
                    {
                        anejoVRWRWD = true;
                    }
                }
                if (dd2loco.textBox3.Text != "")
                {
                    anejoVRWRWD = true;
                }
                if (dd2loco.textBox6.Text != "")
                {
                    anejoVRWRWD = true;
                }
                dd2loco.Close();
                // For example, checkBox27 checked with all three schedule R boxes empty adds this
                // message.
                if (Distribserviciosprofecsi)
                {
                    if (!anejoVRWRWD)
                    {

                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "Falta Llenar Anejo R Contesto si en Página 5, Parte XII Pregunta 13";
                    }

                }


                try
                {
                    automlib.Detalle8 fgttrty = new automlib.Detalle8();
                    fgttrty.Ano = Ano;
                    fgttrty.Clientid = Clientid;
                    fgttrty.Servidor = Servidor;
                    fgttrty.Heading = Heading;
                    fgttrty.EfileConfirmado = 2;
                    fgttrty.carga();

                    // dd still holds the schedule G result, so it is reset here. Without the
                    // reset, a schedule G date error would also produce the Detalle8 message.
                    dd = 0;

                    // Detalle8 records also start at a dt.DSP marker. The dates sit at +1
                    // (converted with Ano) and at +3 and +6 (converted with "2035").
                    for (int i = 0; i < fgttrty.cadenadinamica.Count; i++)
                    {
                        // Every marker needs at least six entries after it, since +6 is read. A
                        // shorter tail throws inside this try, and the Detalle8 checks are then
                        // skipped.
                        if (dt.DSP == fgttrty.cadenadinamica[i].ToString())
                        {

                                fechaedit = "";
                                fechaedit = fgttrty.cadenadinamica[i + 1].ToString();

                                fechaedit = fc.fConviertedd_mm_YYaCCYY_MM_DDE(fechaedit, Ano);

                                if (fechaedit == "") dd = 1;
                                fechaedit = "";
                                fechaedit = fgttrty.cadenadinamica[i + 3].ToString();

                                fechaedit = fc.fConviertedd_mm_YYaCCYY_MM_DDE(fechaedit, "2035");

                                if (fechaedit == "") dd = 1;

                                fechaedit = "";
                                fechaedit = fgttrty.cadenadinamica[i + 6].ToString();
                                fechaedit = fc.fConviertedd_mm_YYaCCYY_MM_DDE(fechaedit, "2035");

                                if (fechaedit == "") dd = 1;

                        }

                    }


                    if (dd == 1)
                    {
                        CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        BoVuelveBo = false;
                        CoUnterrorest++; condicion[CoUnterrorest] = "DETALLE 8 Falta FECHA O FECHA INCORRECTA ";


                    }

                    fgttrty.Close();
                }
                catch (Exception ft)
                {
                    c.trampa("O");

                }

                try
                {
                    // Detalle1 is loaded with the shared Heading inside its own try.
                    automlib.Detalle1 adqwr = new automlib.Detalle1();
                    adqwr.Ano = Ano;
                    adqwr.Clientid = Clientid;
                    adqwr.Servidor = Servidor;
                    adqwr.Heading = Heading;
                    adqwr.EfileConfirmado = 2;

                    adqwr.carga();
                    // An amended return needs at least one Detalle1 row giving the reason.
                    if (Condicion_de_incumbencia)
                    {
                        if (adqwr.listView1.Items.Count == 0)
                        {
                            CoUnterrorest++; condicion[CoUnterrorest] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            BoVuelveBo = false;
                            CoUnterrorest++; condicion[CoUnterrorest] = " Deberá proveer plantilla (Detalle1) para incluir razón por la cual se enmienda la planilla.";
                        }
                    }
                    adqwr.Close();
                }
                catch (Exception ft)
                {

                    c.trampa("O");

                }





                // The audited-statement evidence record is triggered by income above the threshold
                // or by rrx.
                if ((nesesitaestado | rrx) == true)
                {
                      bool XXcondicion3eeeF = true;
        
                    if (qqi == 6) XXcondicion3eeeF = true;
                    if (qqi == 2) XXcondicion3eeeF = false;
                    if (qqi == 8) XXcondicion3eeeF = false;
                    
       

                    if (XXcondicion3eeeF)
                    {
                        // This record holds 17 entries: the marker, "10", the heading, a title, a
                        // blank, four text lines and eight blanks.
                        this.ListadinamicaEform.Add(dt.DSP);
                        this.ListadinamicaEform.Add("10");
                        this.ListadinamicaEform.Add("EVIDENCIA #1");
                        this.ListadinamicaEform.Add("Requisito de Estados Financieros Auditados");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("Si la entidad o el grupo controlado generó un volumen de ingresos durante un año contributivo igual o mayor de $10 millones");
                        this.ListadinamicaEform.Add("deberá acompañar con la planilla los estados financieros que reflejen el resultado de las operaciones para el año contributivo.");
                        this.ListadinamicaEform.Add("También si la entidad contestó \"Si\" en la pregunta 7(a) del cuestionario en la Página, Parte XII de la planilla, deberá acompañar");
                        this.ListadinamicaEform.Add("los estados financieros");


                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("Aproximadamente 20 páginas");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                    }






                    if (qqi == 2)
                    {
                        this.ListadinamicaEform.Add(dt.DSP);
                        this.ListadinamicaEform.Add("10");
                        this.ListadinamicaEform.Add("EVIDENCIA #1");
                        this.ListadinamicaEform.Add("Requisito de Estados Financieros Auditados");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("Si la entidad generó un volumen de ingresos durante un año contributivo igual o mayor de $10 millones, ");
                        this.ListadinamicaEform.Add("deberá acompañar con la planilla los estados financieros que reflejen el resultado de las operaciones");
                        this.ListadinamicaEform.Add("para el año contributivo");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("Aproximadamente 20 páginas");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");







                    }

                    if (qqi == 15)
                    {
                        this.ListadinamicaEform.Add(dt.DSP);
                        this.ListadinamicaEform.Add("10");
                        this.ListadinamicaEform.Add("EVIDENCIA #1");
                        this.ListadinamicaEform.Add("Requisito de Estados Financieros Auditados");
                        this.ListadinamicaEform.Add("Si la entidad o el grupo controlado generó un volumen de ingresos durante un año contributivo igual o mayor de $10 millones");
                        this.ListadinamicaEform.Add("deberá acompañar con la planilla los estados financieros que reflejen el resultado de las operaciones para el año contributivo.");
                        this.ListadinamicaEform.Add("También si la entidad contestó \"Si\" en la pregunta 7(a) del cuestionario en la Página, Parte XII de la planilla, deberá acompañar");
                        this.ListadinamicaEform.Add("los estados financieros. Aproximadamente 20 páginas");


                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                        this.ListadinamicaEform.Add("");
                    }


                }




                if (reclamacredsiembro && qqi != 6)
                {
                    // This record holds 15 entries: the marker, "10", the heading, six text lines
                    // and six blanks.
                    this.ListadinamicaEform.Add(dt.DSP);
                    this.ListadinamicaEform.Add("10");
                    this.ListadinamicaEform.Add("EVIDENCIA #3");
                    this.ListadinamicaEform.Add("Requisito de Estados Financieros Auditados");
                    this.ListadinamicaEform.Add("Página 3, Parte II, Sección C");

                    this.ListadinamicaEform.Add("Aquellos contribuyentes que en la Parte II-C de la página 3 de la planilla indica que incluye estados financieros auditados");
                    this.ListadinamicaEform.Add("deberá acompañar los estados financieros.");
                    this.ListadinamicaEform.Add("Aproximadamente 20 páginas");

                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                }




                if (qqi == 8)
                {
                    Sinconscondida = false;
                }

                // The agreed-upon procedures record is added when any box collected in
                // Sinconscondida was checked.
                if (Sinconscondida)
                {
                    // This record holds 14 entries: the marker, "5", the heading, four text lines
                    // and seven blanks.
                    this.ListadinamicaEform.Add(dt.DSP);
                    this.ListadinamicaEform.Add("5");
                    this.ListadinamicaEform.Add("EVIDENCIA # 4");
                    this.ListadinamicaEform.Add("Requisito de Informe de Procedimientos Previamente Acordados ");
                    this.ListadinamicaEform.Add(" Si la entidad marcó la opcion de \"AUP\" en la Sección C de la Parte II de la Pág. 3 de la");
                    this.ListadinamicaEform.Add("planilla, deberá acompañar con la planilla el Informe de Procedimientos Previamente");
                    this.ListadinamicaEform.Add("Acordados.");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");
                    this.ListadinamicaEform.Add("");



                }



                // The evidence list is saved whether or not validation passed, and before the XML
                // step, so it exists for every outcome.
                this.ListadinamicaEform.TrimExcess();
                // Guardadatabin takes a string array, so the list is copied into one of exactly
                // Count entries.
                string[] rtrtrsa = new string[ListadinamicaEform.Count];
                ListadinamicaEform.CopyTo(rtrtrsa);
                // The file name uses the client field, which is " " when Clientid came in null.
                c.Guardadatabin(rtrtrsa, clien + "help" + dt.AnejDETA12, Servidor);



           


                // Only while BoVuelveBo is still true does this method write anything. A failing
                // return leaves any earlier test file alone.
                if (BoVuelveBo)
                    {

                    // The payment date in efs is set to the value returned now, before efs is
                    // handed to the XML writer.
                    efs.fechapagoarealisar = fc.fechahuyYYYY_MM_DD();
                    // The same file name is passed to killdat first and then to the writer.
                    c.killdat("g" + Heading[10] + "test.xml", 0, Servidor);

                    ClassXLMLcorp run = new ClassXLMLcorp();
                    run.TFormVersion = TFormVersion;
                    run.TSoftwareVersion = TSoftwareVersion;
                    // The preparer type sent to the writer is the raw ESpecialista value.
                    run.TipopreparadorEsp1ind2 = ESpecialista;
                    run.ipsdresss = "203.0.113.20";
                    run.Servidor = Servidor;
                    // Prueva marks a test run. The file written is "g" + Heading[10] + "test.xml".
                    run.Prueva = true;

                    // The writer receives the shared Heading as this method left it: the start day
                    // trimmed, the state stripped and the place of incorporation upper-cased.
                    run.Guarda_FormaCorp("g" + Heading[10] + "test.xml", Clientid, Heading, Ano, efs);
                    // A non-empty error text from the writer fails the return even though every
                    // check above passed.
                    if ("" != run.listaqerrores)
                    {
                        CoUnterrorest++;
                        condicion[(CoUnterrorest)] = "---------------------------------------------------------------------------------------------------";
                        BoVuelveBo = false;
                        CoUnterrorest++;
                        string MNMN = run.listaqerrores;

                        // Long writer errors are split into 120-character slots and at most four
                        // pieces are kept. For example, a 300-character text gives pieces 0–120,
                        // 120–240 and 240–300, and text past 480 characters is dropped.
                        if (MNMN.Length <= 120)
                        {
                            condicion[(CoUnterrorest)] = MNMN;
                        }
                        // For example, a 200-character text gives two pieces, 0–120 and 120–200.
                        // Exactly 120 characters stays in one slot.
                        if (MNMN.Length > 120)
                        {
                            CoUnterrorest++;
                            condicion[(CoUnterrorest)] = MNMN.Substring(0, 120);

                            int qwe = (MNMN.Length - 120);
                            if (qwe > 120) qwe = 120;
                            CoUnterrorest++;
                            condicion[(CoUnterrorest)] = MNMN.Substring(120, qwe);
                        }

                        if (MNMN.Length > (240))
                        {
                            int efv = (MNMN.Length - 240);
                            CoUnterrorest++;
                            if (efv > 120) efv = 120;
                            condicion[(CoUnterrorest)] = MNMN.Substring(240, efv);

                        }
                        if (MNMN.Length > (360))
                        {
                            int efv = (MNMN.Length - 360);
                            CoUnterrorest++;
                            if (efv > 120) efv = 120;
                            condicion[(CoUnterrorest)] = MNMN.Substring(360, efv);

                        }






                    }
                }



                // True only if no check and no writer error set the flag to false.
                return BoVuelveBo;

            }
            catch (Exception ft)
            {
               // The error is handed to c.trampa, and the collected messages are replaced by a
               // single general message.
               c.trampa( ft.Message);
                // Slot 0 and slots 2 to 9 are null here, unlike the normal path, where slot 0 is
                // "".
                condicion = new string[10];
                condicion[1] = "ERROR GENERAL DE DATA";
                return false;
            }
        }

        /// <summary>
        /// Maps an upper-case country name to its code string by exact match. "" gives "0",
        /// "UNKNOWN" gives "999", and any other name not listed gives "".
        /// </summary>
        private string codigopais(string pais)
        {
            // Every test runs, with no early return. The result is the code of the matching name,
            // or "" when none matches. The match is exact and case-sensitive, so "Canada" gives
            // "", and so does a null name.
            string cont = "";
            // An empty name gives "0", which differs from the "" given for an unlisted name.
            if (pais == "") cont = "0";
            if (pais == "AFGHANISTAN") cont = "1";
            if (pais == "ALBANIA") cont = "4";
            if (pais == "ALGERIA") cont = "7";
            if (pais == "ANDORRA") cont = "10";
            if (pais == "ANGOLA") cont = "13";
            if (pais == "ANGUILLA") cont = "16";
            if (pais == "ANTARCTICA") cont = "19";
            if (pais == "ANTIGUA AND BERBUDA") cont = "22";
            if (pais == "ARGENTINA") cont = "25";
            if (pais == "ARMENIA") cont = "28";
            if (pais == "ARUBA") cont = "31";
            if (pais == "ASHMORE AND CARTIER") cont = "34";
            if (pais == "AUSTRALIA") cont = "37";
            if (pais == "AUSTRIA") cont = "40";
            if (pais == "AZERBAIJAN") cont = "43";
            if (pais == "AZORES") cont = "46";
            if (pais == "BAHAMAS") cont = "49";
            if (pais == "BAHRAIN") cont = "52";
            if (pais == "BAKER ISLAND") cont = "55";
            if (pais == "BANGLADESH") cont = "58";
            if (pais == "BARBADOS") cont = "61";
            if (pais == "BASSAS DA INDIA") cont = "64";
            if (pais == "BELARUS") cont = "67";
            if (pais == "BELGIUM") cont = "70";
            if (pais == "BELIZE") cont = "73";
            if (pais == "BENIN") cont = "76";
            if (pais == "BERMUDA") cont = "79";
            if (pais == "BHUTAN") cont = "82";
            if (pais == "BIRKINA FASO") cont = "85";
            if (pais == "BOLIVIA") cont = "88";
            if (pais == "BOSNIA-HERZEGOVINA") cont = "91";
            if (pais == "BOTWSANA") cont = "94";
            if (pais == "BOUVET ISLAND") cont = "97";
            if (pais == "BRAZIL") cont = "100";
            if (pais == "BRITISH INDIAN OCEAN") cont = "103";
            if (pais == "BRUNEI") cont = "106";
            if (pais == "BULGARIA") cont = "109";
            if (pais == "BURKINA") cont = "112";
            if (pais == "BURMA") cont = "115";
            if (pais == "BURUNDI") cont = "118";
            if (pais == "BYELO SSR") cont = "121";
            if (pais == "CAMBODIA") cont = "124";
            if (pais == "CAMEROON") cont = "127";
            if (pais == "CANADA") cont = "130";
            if (pais == "CANARY ISLANDS") cont = "133";
            if (pais == "CAPE VERDE") cont = "136";
            if (pais == "CAYMAN ISLANDS") cont = "139";
            // Several keys, such as this one, are exactly 20 characters long, so a full country
            // name matches only after being cut to that length.
            if (pais == "CENTRAL AFRICAN REPU") cont = "142";
            if (pais == "CHAND") cont = "145";
            if (pais == "CHILE") cont = "148";
            if (pais == "CHINA") cont = "151";
            if (pais == "CHRISTMAS ISLAND (IN") cont = "154";
            if (pais == "CHRISTMAS ISLAND (PA") cont = "157";
            if (pais == "CLIPPERTON ISLAND") cont = "160";
            if (pais == "COCOS(KEELING) ISLAN") cont = "163";
            if (pais == "COLOMBIA") cont = "166";
            if (pais == "COMOROS") cont = "169";
            if (pais == "CONGO") cont = "172";
            if (pais == "COOK ISLANDS") cont = "175";
            if (pais == "CORAL SEA ISLANDS TE") cont = "178";
            if (pais == "CORSICA") cont = "181";
            if (pais == "COSTA RICA") cont = "184";
            if (pais == "COTE D IVOIRE") cont = "187";
            if (pais == "CROATIA") cont = "190";
            if (pais == "CUBA") cont = "193";
            if (pais == "CYPRUS") cont = "196";
            if (pais == "CZECH REPUBLIC") cont = "199";
            if (pais == "DEM KAMPUC") cont = "202";
            if (pais == "DEM YEMEN") cont = "205";
            if (pais == "DENMARK") cont = "208";
            if (pais == "DJIBOUTI") cont = "211";
            if (pais == "DOM REPUBLIC") cont = "214";
            if (pais == "DOMINICA") cont = "217";
            if (pais == "ECUADOR") cont = "220";
            if (pais == "EGYPT") cont = "223";
            if (pais == "EL SALVADOR") cont = "226";
            if (pais == "EQUATORIAL GUINEA") cont = "229";
            if (pais == "ERITREA") cont = "232";
            if (pais == "ESTONIA") cont = "235";
            if (pais == "ETHIOPIA") cont = "238";
            if (pais == "EUROPA ISLAND") cont = "241";
            if (pais == "FALKLAND ISLANDS") cont = "244";
            if (pais == "FAROE ISLANDS") cont = "247";
            if (pais == "FIJI") cont = "250";
            if (pais == "FINLAND") cont = "253";
            if (pais == "FRANCE") cont = "256";
            if (pais == "FRENCH GUIANA") cont = "259";
            if (pais == "FRENCH POLYNESIA") cont = "262";
            if (pais == "FRENCH SOUTHERN AND") cont = "265";
            if (pais == "GABON") cont = "268";
            if (pais == "GAMBIA") cont = "271";
            if (pais == "GAZA STRIP") cont = "274";
            if (pais == "GEORGIA") cont = "277";
            if (pais == "GERMANY") cont = "280";
            if (pais == "GHANA") cont = "283";
            if (pais == "GIBRALTAR") cont = "286";
            if (pais == "GLORIOSO ISLANDS") cont = "289";
            if (pais == "GREECE") cont = "292";
            if (pais == "GREENLAND") cont = "295";
            if (pais == "GRENADA") cont = "298";
            if (pais == "GUADALOUPE") cont = "301";
            if (pais == "GUATEMALA") cont = "304";
            if (pais == "GUERNSEY") cont = "307";
            if (pais == "GUINEA") cont = "310";
            if (pais == "GUINEA-BISSAU") cont = "313";
            if (pais == "GUYANA") cont = "316";
            if (pais == "HAITI") cont = "319";
            if (pais == "HEARD ISLAND & MCDON") cont = "322";
            if (pais == "HONDURAS") cont = "325";
            if (pais == "HONG KONG") cont = "328";
            if (pais == "HOWLAND ISLAND") cont = "331";
            if (pais == "HUNGARY") cont = "334";
            if (pais == "ICELAND") cont = "337";
            if (pais == "INDIA") cont = "340";
            if (pais == "INDONESIA") cont = "343";
            if (pais == "IRAN") cont = "346";
            if (pais == "IRAQ") cont = "349";
            if (pais == "IRAQ-SAUDI ARABIA NE") cont = "352";
            if (pais == "IRELAND") cont = "355";
            if (pais == "ISLE OF MAN") cont = "358";
            if (pais == "ISRAEL") cont = "361";
            if (pais == "ITALY") cont = "364";
            if (pais == "IVORY CST") cont = "367";
            if (pais == "JAMAICA") cont = "370";
            if (pais == "JAN MAYAN") cont = "373";
            if (pais == "JAPAN") cont = "376";
            if (pais == "JERSEY") cont = "379";
            if (pais == "JOHNSTON ATOLL") cont = "382";
            if (pais == "JORDAN") cont = "385";
            if (pais == "JUAN DE NOVA ISLAND") cont = "388";
            if (pais == "KAZAKHSTAN") cont = "391";
            if (pais == "KENYA") cont = "394";
            if (pais == "KINGMAN REEF") cont = "397";
            if (pais == "KIRIBATI") cont = "400";
            if (pais == "KOREA") cont = "403";
            if (pais == "KOREA, DPR (NORTH)") cont = "406";
            if (pais == "KOREA, DPR (SOUTH)") cont = "409";
            if (pais == "KUWAIT") cont = "412";
            if (pais == "KYRGYZSTAN") cont = "415";
            if (pais == "LAOS") cont = "418";
            if (pais == "LATVIA") cont = "421";
            if (pais == "LEBANON") cont = "424";
            if (pais == "LEICHTENSTEIN") cont = "427";
            if (pais == "LESOTHO") cont = "430";
            if (pais == "LIBERIA") cont = "433";
            if (pais == "LIBYA") cont = "436";
            if (pais == "LITHUANIA") cont = "439";
            if (pais == "LUXEMBOURG") cont = "442";
            if (pais == "MACAU") cont = "445";
            if (pais == "MACEDONIA") cont = "448";
            if (pais == "MADAGASCAR") cont = "451";
            if (pais == "MALAWI") cont = "454";
            if (pais == "MALAYSIA") cont = "457";
            if (pais == "MALDIVES") cont = "460";
            if (pais == "MALI") cont = "463";
            if (pais == "MALTA") cont = "466";
            if (pais == "MARSHALL ISLANDS") cont = "469";
            if (pais == "MARTINIQUE") cont = "472";
            if (pais == "MAURITANIA") cont = "475";
            if (pais == "MAURITIUS") cont = "478";
            if (pais == "MEXICO") cont = "481";
            if (pais == "MICRONESIA, FEDERATE") cont = "484";
            if (pais == "MIDWAY ISLANDS") cont = "487";
            if (pais == "MOLDOVA") cont = "490";
            if (pais == "MONACO") cont = "493";
            if (pais == "MONGOLIA") cont = "496";
            if (pais == "MONTENEGRO") cont = "499";
            if (pais == "MONTSERRAT") cont = "502";
            if (pais == "MOROCCO") cont = "505";
            if (pais == "MOZAMBIQUE") cont = "508";
            if (pais == "NAMBIA") cont = "511";
            if (pais == "NAURU") cont = "514";
            if (pais == "NAVASSA ISLAND") cont = "517";
            if (pais == "NEPAL") cont = "520";
            if (pais == "NETHERLAND") cont = "523";
            if (pais == "NETHERLAND ANTILLES") cont = "526";
            if (pais == "NEW CALEDONIA") cont = "529";
            if (pais == "NEW ZEALAND") cont = "532";
            if (pais == "NICARAGUA") cont = "535";
            if (pais == "NIGER") cont = "538";
            if (pais == "NIGERIA") cont = "541";
            if (pais == "NIUE") cont = "544";
            if (pais == "NORFOLK ISLAND") cont = "547";
            if (pais == "NORTHERN IRELAND") cont = "550";
            if (pais == "NORTHERN MARIANA ISL") cont = "553";
            if (pais == "NORWAY") cont = "556";
            if (pais == "OMAN") cont = "559";
            if (pais == "PAKISTAN") cont = "562";
            if (pais == "PALMYRA ATOLL") cont = "565";
            if (pais == "PANAMA") cont = "568";
            if (pais == "PAPUA NEW GUINEA") cont = "571";
            if (pais == "PARACEL ISLANDS") cont = "574";
            if (pais == "PARAGUAY") cont = "577";
            if (pais == "PERU") cont = "580";
            if (pais == "PHILIPPINES") cont = "583";
            if (pais == "PICTAIRN ISLAND") cont = "586";
            if (pais == "POLAND") cont = "589";
            if (pais == "PORTUGAL") cont = "592";
            // For example, "PUERTO RICO" gives "595", and "UNITED STATES" further down gives
            // "769".
            if (pais == "PUERTO RICO") cont = "595";

            if (pais == "QATAR") cont = "598";
            if (pais == "REUNION") cont = "601";
            if (pais == "ROMANIA") cont = "604";
            if (pais == "RUSSIA") cont = "607";
            if (pais == "RWANDA") cont = "610";
            if (pais == "SAMOA") cont = "613";
            if (pais == "SAN MARINO") cont = "616";
            // This key has two spaces after SAO TOME, and the exact match needs both in the input.
            if (pais == "SAO TOME  AND PRINCI") cont = "619";
            if (pais == "SAUDI ARABIA") cont = "622";
            if (pais == "SCOTLAND") cont = "625";
            if (pais == "SENEGAL") cont = "628";
            if (pais == "SERBIA") cont = "631";
            if (pais == "SEYCHELLES") cont = "634";
            if (pais == "SIERRA LEONE") cont = "637";
            if (pais == "SINGAPORE") cont = "640";
            if (pais == "SLOVAKIA") cont = "643";
            if (pais == "SLOVENIA") cont = "646";
            if (pais == "SOLOMON ISLANDS") cont = "649";
            if (pais == "SOMALIA") cont = "652";
            if (pais == "SOUTH AFRICA") cont = "655";
            if (pais == "SOUTH GEORGIA AND SA") cont = "658";
            if (pais == "SPAIN") cont = "661";
            if (pais == "SPATRY ISLANDS") cont = "664";
            if (pais == "SRI LANKA") cont = "667";
            if (pais == "ST HELENA") cont = "670";
            if (pais == "ST KITTS AND NEVIS") cont = "673";
            if (pais == "ST LUCIA") cont = "676";
            if (pais == "ST PIERRE AND MIQUEL") cont = "679";
            if (pais == "ST VINCENT AND THE G") cont = "682";
            if (pais == "SUDAN") cont = "685";
            if (pais == "SURINAME") cont = "688";
            if (pais == "SVALBARD") cont = "691";
            if (pais == "SWAZILAND") cont = "694";
            if (pais == "SWEDEN") cont = "697";
            if (pais == "SWITZERLAND") cont = "700";
            if (pais == "SYRIA") cont = "703";
            if (pais == "TAIWAN") cont = "706";
            if (pais == "TAJIKISTAN") cont = "709";
            if (pais == "TANZANIA") cont = "712";
            if (pais == "THAILAND") cont = "715";
            if (pais == "TOBAGO") cont = "718";
            if (pais == "TOGO") cont = "721";
            if (pais == "TOKELAU") cont = "724";
            if (pais == "TONGA") cont = "727";
            if (pais == "TRINIDAD & TOBAGO") cont = "730";
            if (pais == "TROMELIN") cont = "733";
            if (pais == "TRUST TERRITORY PACI") cont = "736";
            if (pais == "TUNISIA") cont = "739";
            if (pais == "TURKEY") cont = "742";
            if (pais == "TURKMENISTAN") cont = "745";
            if (pais == "TURKS AND CAICOS ISL") cont = "748";
            if (pais == "TUVALU") cont = "751";
            if (pais == "UGANDA") cont = "754";
            if (pais == "UKRAIN SSR") cont = "757";
            if (pais == "UKRAINE") cont = "760";
            if (pais == "UNITED ARAB EMIRATES") cont = "763";
            if (pais == "UNITED KINGDOM") cont = "766";
            if (pais == "UNITED STATES") cont = "769";
            if (pais == "URUGUAY") cont = "772";
            if (pais == "USSR") cont = "775";
            if (pais == "UZBEKISTAN") cont = "778";
            if (pais == "VANUATU") cont = "781";
            if (pais == "VATICAN CITY") cont = "784";
            if (pais == "VENEZUELA") cont = "787";
            if (pais == "VIET NAM") cont = "790";
            if (pais == "VIRGIN ISLANDS (BRIT") cont = "793";
            if (pais == "WAKE ISLAND") cont = "796";
            if (pais == "WALES") cont = "799";
            if (pais == "WALLIS AND FUTUNA") cont = "802";
            if (pais == "WEST BANK") cont = "805";
            if (pais == "WESTERN SAHARA") cont = "808";
            if (pais == "WESTERN SAMOA") cont = "811";
            if (pais == "YEMEN") cont = "814";
            if (pais == "YUGOSLAVIA") cont = "817";
            if (pais == "ZAIRE") cont = "820";
            if (pais == "ZAMBIA") cont = "823";
            if (pais == "ZIMBABWE") cont = "826";
            // Placed last, and like every other key it matches only the exact upper-case text.
            if (pais == "UNKNOWN") cont = "999";

            return cont;
        }
    }
}
