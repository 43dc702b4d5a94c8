/*
 * Runs every pre-filing check for one return inside Cualifica. It reads the header through the
 * shared Heading array, creates the return's Windows Forms (FormConducto, the schedule forms and
 * the automlib forms) without showing them, calls carga on each and then inspects their controls
 * and export totals. A failed rule sets verificador to false and appends a separator entry plus
 * one or more message entries to the condicion array. Each evidence requirement that is triggered
 * appends a record, led by dt.DSP, to ListadinamicaEform, which is saved through c.Guardadatabin
 * near the end. The caller must set Ano, ESpecialista, efs and the version properties before
 * calling Cualifica, because the date rules, forms and export read them. The trial export runs
 * only when no rule has failed, and its error text can still make the result false.
 */
using Tribtipo2;
namespace Garmebex
{
    /// <summary>
    /// One instance serves one check. ListadinamicaEform, CKNOEFILE and dataNOefile are fields that
    /// Cualifica only appends to or sets, and it never resets them. Calling Cualifica twice on the
    /// same object therefore appends every evidence record a second time and keeps any no-efile
    /// flags from the first run.
    /// </summary>
    public class ClassCualificaConduct
    {
        /// <summary>
        /// Shared helper. Here it parses text to numbers (tranformacadealong to long,
        /// tranformacadeainte to int), checks phone numbers, phone types and state codes, reads and
        /// writes record files on Servidor, and receives error text through trampa.
        /// </summary>
        private automlib.Cautom c = new automlib.Cautom();
        /// <summary>
        /// Supplies dt.DSP, the entry that starts each record in the dynamic lists. It also
        /// supplies the name parts (AnejoEk, AnejoV, AnejoR, AnejDETA12) that are joined to the
        /// client id to form the record file names read and written below.
        /// </summary>
        private automlib.Clasedata dt = new automlib.Clasedata();
        /// <summary>
        /// Public so the caller can set Eileconfirmacionnum and EfileConfirmado before Cualifica
        /// runs. Cualifica resets EfileConfirmado to 0 when the confirmation number is blank,
        /// writes today's date into fechapagoarealisar before the trial export, and passes the
        /// whole object to Guarda_condu.
        /// </summary>
        public automlib.Efiledataextra efs = new automlib.Efiledataextra();
        /// <summary>
        /// Zip-code lookup. metodo_que_traepuebloyestadoporzip returns an array: its first entry is
        /// compared with the postal town and its second with the cleaned postal state.
        /// </summary>
        private automlib.ClassZipcodes cll = new automlib.ClassZipcodes();
        /// <summary>
        /// Date helpers. Every conversion in this class that returns an empty string is treated as
        /// an invalid date, and the comparison helpers return booleans that the rules use directly.
        /// </summary>
        private automlib.Classfechas1 fc = new automlib.Classfechas1();

        private int tipoplanilla;
        /// <summary>
        /// Backing array for Heading. The default holds 251 null entries, and Cualifica calls Trim,
        /// Contains and Replace on many of them. With the parameterless constructor, a full Heading
        /// must be assigned first; otherwise the outer catch turns the run into the general data
        /// error. The checks read indexes up to 163.
        /// </summary>
        private string[] valrr = new string[251];
        public ClassCualificaConduct()
        {
        }
        /// <summary>
        /// Stores the server, the client id and a reference to the caller's header array. Ano,
        /// ESpecialista, efs and the version strings still have to be set before Cualifica is
        /// called.
        /// </summary>
        public ClassCualificaConduct(string Servi, string Clien,string[] head)
        {
            this.Servidor = Servi;
            this.Clientid = Clien;
            this.Heading = head;
           
        }
        public int TipoPlanilla1
        {
            get { return tipoplanilla; }
            set { tipoplanilla = value; }
        }
        private string servr = "";
        public string Servidor
        {
            get { return servr; }
            set { servr = value; }
        }
        private bool valbool;
        /// <summary>
        /// Passed unchanged to FormContador, FormConducto, the X1, Y1, L and Z forms and several
        /// automlib forms before their carga call. Cualifica itself never branches on it.
        /// </summary>
        public bool datasalidasyactivado
        {
            get { return valbool; }
            set { valbool = value; }
        }
        private bool valbool1;
        public bool datasalidasyactivadoLth
        {
            get { return valbool1; }
            set { valbool1 = value; }
        }
        private bool valff;
        public bool Vercionestudiantyl
        {
            get { return valff; }
            set { valff = value; }
        }
        private string pdfgenerado;
        public string pdf_generado
        {
            get { return pdfgenerado; }
            set { pdfgenerado = value; }
        }
        private string clien = "";
        public string Clientid
        {
            get { return clien; }
            set { clien = value; }
        }
        /// <summary>
        /// Get and set hand over the array reference, not a copy. The edits Cualifica makes
        /// (trimming Heading[12], stripping Heading[74], upper-casing Heading[20]) are therefore
        /// seen by the caller and by every form and the exporter that receive Heading later in the
        /// run.
        /// </summary>
        public string[] Heading
        {
            get { return valrr; }
            set { valrr = value; }
        }

        private string ano = "";
        /// <summary>
        /// Return year as text. It is the reference year for the start-date, incorporation-date and
        /// Detalle8 conversions. Parsed with tranformacadeainte, it also gives the plus-one and
        /// minus-one year limits for the tax period and the plus-twenty reference year for Anejo V
        /// loss dates.
        /// </summary>
        public string Ano
        {
            get { return ano; }
            set { ano = value; }
        }
        private string memlocat = "";
        public string Diaplanilla
        {
            get { return memlocat; }
            set { memlocat = value; }
        }
        private string memlocatxxx = "";
        /// <summary>
        /// When it equals "1", Cualifica opens a FormContador and requires the preparer's name,
        /// surname, number and three address fields. The same text is passed to the exporter as
        /// TipopreparadorEsp1ind2.
        /// </summary>
        public string ESpecialista
        {
            get { return memlocatxxx; }
            set { memlocatxxx = value; }
        }
        private string[] valrwr = new string[151];
        public string[] W2
        {
            get { return valrwr; }
            set { valrwr = value; }
        }
        private bool razondenoifile =false;
        /// <summary>
        /// Set to true by Cualifica when the 480.6 EC year-end case or either Anejo Q case makes
        /// the return unfit for electronic filing. Nothing in this class sets it back to false.
        /// </summary>
        public bool CKNOEFILE
        {
            get { return razondenoifile; }
            set { razondenoifile = value; }
        }
        private string[] eef1f1f1bCKB6042m26865usp = new string[100];
        /// <summary>
        /// Per-reason markers that go with CKNOEFILE. Cualifica writes "1" at index 1 for the 480.6
        /// EC year-end case and at index 7 for both Anejo Q cases, and leaves the other slots as
        /// they are.
        /// </summary>
        public string[] dataNOefile
        {
            get { return eef1f1f1bCKB6042m26865usp; }
            set { eef1f1f1bCKB6042m26865usp = value; }
        }
        private System.Collections.Generic.List<string> eeusp45 = new System.Collections.Generic.List<string>();
        /// <summary>
        /// Flat list of evidence records. Each record starts with dt.DSP, then a numeric code as
        /// text, then label and description entries padded with empty strings. Record lengths
        /// differ (twelve, thirteen, fifteen or twenty-four entries), so only the leading dt.DSP
        /// entry marks where a record begins. Cualifica copies the list into an array and saves it
        /// at the end of every run that does not throw.
        /// </summary>
        public System.Collections.Generic.List<string> ListadinamicaEform
        {
            get { return eeusp45; }
            set { eeusp45 = value; }
        }

        private bool razondenoifilem = false;
        /// <summary>
        /// Set by the caller. When true, Cualifica adds the audited-financial-statements record and
        /// then clears the AUP flag, so this record replaces the AUP evidence record instead of
        /// being added alongside it.
        /// </summary>
        public bool nesesitaestado
        {
            get { return razondenoifilem; }
            set { razondenoifilem = value; }
        }


        private string servr234 = "";
        /// <summary>
        /// Copied to the trial exporter's TSoftwareVersion just before Guarda_condu runs.
        /// </summary>
        public string TSoftwareVersion
        {
            get { return servr234; }
            set { servr234 = value; }
        }
        private string formversion = "";
        /// <summary>
        /// Copied to the trial exporter's TFormVersion just before Guarda_condu runs.
        /// </summary>
        public string TFormVersion
        {
            get { return formversion; }
            set { formversion = value; }
        }
        /// <summary>
        /// Returns true only when every rule passes and the trial export reports no errors.
        /// condicion receives messages from index 1 onward; most failures write a separator entry
        /// followed by one or two text entries. If an exception is not caught by an inner block,
        /// condicion is replaced by a ten-slot array holding only the general data error at index
        /// 1, and the method returns false.
        /// </summary>
        public bool Cualifica(out string[] condicion)
	        {
	         try
	         {
                    // predaCD stays 15 unless the employer number in Heading[10] contains "1410".
                    // The value 2 later does two things: it suppresses the Schedule B 480.6SP
                    // evidence record and it forces the SC 6045 evidence record.
                    int predaCD = 15;
                    if (Heading[10].Contains("1410"))
                    {
                        predaCD = 2;
                    }

                    bool recondicion = false; bool recondicion2 = false;
                    // The array has 500 slots, and j is the last index written. j is
                    // pre-incremented before each write, so index 0 keeps the empty string and the
                    // first message lands at index 1. A write past index 499 throws, and the outer
                    // catch reports that as the general data error.
                    condicion = new string[500];
                    condicion[0] = "";
                    
                         
	                // Starts true and is only ever set to false. Every failing rule clears it, and
	                // it decides both whether the trial export runs and what the method returns.
	                bool verificador = true;
	                int j = 0;

	                // a marks the checkBox62 tax-year option, b a positive amount in FormConducto
	                // textBox159, d the Schedule B 480.6SP evidence case, and e the Heading[36]
	                // flag that requires Detalle1 rows.
	                bool a = false;
	                bool b = false;
	                bool d = false;
	                bool e = false;
    
    
	                string valor = "";

                    bool c1d = false;
                    // When Heading[95] is "1", the zip-code town and state match is skipped, the
                    // postal town and zip may be blank, and false is passed as the second argument
                    // of iso3Astat for the postal state.
                    if (Heading[95] == "1")
                    {
                        c1d = true;
                    }

                    // A blank confirmation number forces EfileConfirmado to 0 before the
                    // already-filed check reads it. Only a return with a stored confirmation
                    // number can keep the value 20.
                    if (efs.Eileconfirmacionnum.Trim() == "")
                    {
                        efs.EfileConfirmado = 0;
                    }


                    // The physical address is required only when Heading[50] is not "1" and
                    // Heading[22] is "PUERTO RICO" or empty. Any other value in Heading[22] turns
                    // the requirement off.
                    bool saldteminar = true;
                    if (Heading[50] == "1")
                    {
                        saldteminar = false;
                    }
                    if (Heading[22] != "PUERTO RICO" && Heading[22] != "")
                    {
                        saldteminar = false;
                    }


                    // The start date is built from Heading[12], Heading[13] and Heading[14] joined
                    // with dashes and converted with Ano as the reference year. An empty result
                    // means the conversion rejected it.
                    if (fc.fConviertedd_mm_YYaCCYY_MM_DDE(Heading[12] + "-" + Heading[13] + "-" + Heading[14], Ano) == "")
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "PERIODO INICIAL DE TAXES INCORRECTO FAVOR COREGIR EN VENTANA DE INICIO PARTE SUPERIOR";
                    }

                    // The incorporation date is passed as Heading[19]-Heading[18]-Heading[17].
                    // This is the reverse of the slash form Heading[17]/Heading[18]/Heading[19]
                    // used in the later comparison with the year end. It is converted with Ano as
                    // the reference year.
                    if (fc.fConviertedd_mm_YYaCCYY_MM_DDE(Heading[19] + "-" + Heading[18] + "-" + Heading[17], Ano) == "")
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "FECHA INCORPORACION INCORRECTA FAVOR COREGIR EN VENTANA DE INICIO ";
                    }
                    // Heading[18] "02" together with Heading[17] "29" is rejected for every year,
                    // as the message says February has 28 days. The match is on exact text, so
                    // only these zero-padded values trigger it.
                    if (Heading[18] + "-" + Heading[17] == "02-29")
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "FECHA INCORPORACION INVALIDA FAVOR COREGIR EN VENTANA DE INICIO FEBRERO TIENE 28 DIAS ";
                    }
                    if (Heading[36] == "1")
                    {
                        e = true;
                    }
                    // Reports the return as already filed when efs.EfileConfirmado is 20 and e is
                    // false. The message tells the user to mark the amended option on the start
                    // screen before sending it again.
                    if (efs.EfileConfirmado == 20 && e == false)
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "PLANILLA RADICADA Para retrasmitir  favor marcar ";
                        j++;
                        condicion[j] = "PLANILLA EMENDADA EN PANTALLA DE INICIO ";
                    }
                // The end date Heading[21]-Heading[16]-Heading[15] is converted with Ano plus one
                // as the reference year. For example, with Ano Y the end date uses Y+1 here, while
                // the start and incorporation dates above use Y.
                int aint = c.tranformacadeainte(Ano);
                aint++;
                string validarfechaano = fc.fConviertedd_mm_YYaCCYY_MM_DDE(Heading[21] + "-" + Heading[16] + "-" + Heading[15],aint.ToString());

                if (validarfechaano == "")
                {
                    j++;
                    condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    verificador = false; j++;
                    condicion[j] = "Fecha A final de año con error.";
                }

                // Compares the incorporation date in slash form
                // Heading[17]/Heading[18]/Heading[19] with the end date. A true result from
                // FechaMayorQueAnoReturntrue adds the after-year-end message.
                if (fc.FechaMayorQueAnoReturntrue(Heading[17] + "/" + Heading[18] + "/" + Heading[19], Heading[21] + "/" + Heading[16] + "/" + Heading[15]))
                {
                    j++;
                    condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    verificador = false; j++;
                    condicion[j] = "Fecha de Incorporación No permitir una fecha posterior al fin del año contributivo de la planilla.";
                }
                // FecharangocorectoReturntrue must return true for the start-to-end pair. A false
                // result adds the start-date message.
                if (!fc.FecharangocorectoReturntrue(Heading[12] + "/" + Heading[13] + "/" + Heading[14], Heading[21] + "/" + Heading[16] + "/" + Heading[15]))
                {
                    j++;
                    condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    verificador = false; j++;
                    condicion[j] = "Fecha de inicio incorrecta No permitir una fecha posterior al fin del año contributivo de la planilla.";
                }

                    // Each of the six date parts is checked separately after trimming. A blank
                    // part adds its own separator and message even when the conversions above have
                    // already failed, so three blank parts give three identical messages.
                    if (Heading[12].Trim() == "")
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "Fecha de inicio incorrecta ";
                    }

                    if (Heading[13].Trim() == "")
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "Fecha de inicio incorrecta ";
                    }

                    if (Heading[14].Trim() == "")
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "Fecha de inicio incorrecta ";
                    }

                    if (Heading[21].Trim() == "")
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "Fecha de inicio incorrecta ";
                    }

                    if (Heading[16].Trim() == "")
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "Fecha de inicio incorrecta ";
                    }

                    if (Heading[15].Trim() == "")
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "Fecha de inicio incorrecta ";
                    }


                    // Heading[10] is the employer number. The same field is tested for "1410" to
                    // set predaCD and is used to name the trial export file.
                    if (Heading[10] == "")
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "SEGURO SOCIAL INVALIDO PATRONAL";
                    }
                    if (Heading[37] == "")
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "NOMBRE DE LA CORPORACION";
                    }
                    // eetj gathers a blank employer number, name or Heading[4] into one general
                    // blank-header message. That message is added on top of the specific messages
                    // for the same fields.
                    bool eetj = false;
                    if (Heading[10] == "") { eetj = true; }
                    if (Heading[37] == "") { eetj = true; }
                    if (Heading[4] == "") { eetj = true; }
                    if (Heading[76] + "  " + Heading[74] + "  " + Heading[6] + "-" + Heading[83] == "") { eetj = true; }

                    if (eetj == true)
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "PLANILLA INVALIDA DATA INICIO EN BLANCO  ";
                    }

                    // Fails on any run of two spaces anywhere in the name in Heading[37],
                    // including leading or trailing runs, because Contains is applied to the
                    // untrimmed text.
                    if (Heading[37].Contains("  "))
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "NOMBRE DE LA CORPORACION TIENE 2 ESPACIOS";
                    }

                    string[] cadenparapueblosyestado;
                    // Looks up the town and state for the postal zip in Heading[6]. The result is
                    // indexed at 0 and 1 without a length check, so a shorter array throws into
                    // the outer catch.
                    cadenparapueblosyestado = cll.metodo_que_traepuebloyestadoporzip(Heading[6]);
                    // Heading[74] is stripped of spaces, commas and periods in the shared array
                    // before the zip comparison and before iso3Astat. A value written as "P.R."
                    // therefore becomes "PR" for both checks and for every later reader of
                    // Heading.
                    Heading[74] = Heading[74].Replace(" ", "");
                    Heading[74] = Heading[74].Replace(",", "");
                    Heading[74] = Heading[74].Replace(".", "");

                    // Unless Heading[95] is "1", the town in Heading[76] and the cleaned state
                    // must equal the lookup result exactly, including case.
                    if (Heading[95] != "1")
                    {
                        if (Heading[76] != cadenparapueblosyestado[0])
                        {
                            j++;
                            condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            verificador = false; j++;
                            condicion[j] = "PUEBLO POSTAL INCORRECTO";
                        }
                        if (Heading[74] != cadenparapueblosyestado[1])
                        {
                            j++;
                            condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            verificador = false; j++;
                            condicion[j] = "ESTADO POSTAL INCORRECTO";
                        }
                    }

                    // A period in either address line, Heading[83] or Heading[84], fails. Periods
                    // are removed from Heading[74] above, but these two fields are not cleaned.
                    if (Heading[83].Contains("."))
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "Caracter Ilegal en direccion";
                    }

                    if (Heading[84].Contains("."))
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "Caracter Ilegal en direccion";
                    }

                    // Heading[4] is required whatever c1d says; c1d waives only the town and zip
                    // requirements below.
                    if (Heading[4] == "")
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "DIRECCION POSTAL INCOMPLETA";
                    }
                    if (Heading[76] == "" && c1d != true)
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "DIRECCION POSTAL INCOMPLETA PUEBLO";
                    }
                    if (Heading[6] == "" && c1d != true)
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "DIRECCION POSTAL INCOMPLETA ZIP-CODE";
                    }
                    // When saldteminar holds, the physical address line, town and zip are
                    // required. The town and zip messages are written without the separator entry
                    // that most other rules add first.
                    if ((saldteminar))
                    {
                        if (Heading[7] == "")
                        {
                            j++;
                            condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            verificador = false; j++;
                            condicion[j] = "DIRECCION FISICA INCOMPLETA";
                        }
                        if (Heading[75] == "")
                        {
                            verificador = false; j++;
                            condicion[j] = "DIRECCION FISICA INCOMPLETA PUEBLO";
                        }
                        if (Heading[3] == "")
                        {
                            verificador = false; j++;
                            condicion[j] = "DIRECCION FISICA INCOMPLETA ZIP-CODE";
                        }
                    }

                    // The email here only has to be non-blank after trimming. The FormConducto
                    // email in textBox397 is checked separately further down.
                    if (Heading[27].Trim() == "")
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "FALTA EMAIL";
                    }
                    // Heading[26] and Heading[25] must both pass formatear_ChekeoteleEfile. Each
                    // failure adds its own copy of the repeated-or-consecutive-digits message.
                    if (c.formatear_ChekeoteleEfile(Heading[26]) != true)
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "NO SE PERMITE TELEFONO CON NUMEROS REPETITIVOS O CONSECUTIVOS";
                    }
                    if (c.formatear_ChekeoteleEfile(Heading[25]) != true)
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "NO SE PERMITE TELEFONO CON NUMEROS REPETITIVOS O CONSECUTIVOS";
                    }
                    // Fails when iso3Astat returns an empty string for the cleaned postal state.
                    // The second argument is true unless Heading[95] is "1".
                    if ("" == c.iso3Astat(Heading[74], c1d != true))
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "Formato ESTADO POSTAL incorecta deve ser iso state ejemplo  Afghanistan Bayam = AF-BAM ";
                    }

                    // wr counts matches of the trimmed Heading[163] against four codes. At most
                    // one can match, and a count of zero means the entity type is blank or is not
                    // one of these four.
                    int wr = 0;
                    if (Heading[163].Trim() == "SPPART")
                    {
                        wr++;
                    }
                    if (Heading[163].Trim() == "GNPART")
                    {
                        wr++;
                    }
                    if (Heading[163].Trim() == "IRPART")
                    {
                        wr++;
                    }
                    if (Heading[163].Trim() == "LPPART")
                    {
                        wr++;
                    }

                    if (wr == 0)
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "DATA REQUERIDA TIPO DE ENTIDAD  O SELECCION INVALIDA USAR EL DROP DOWN EN VENTANA DE INICIO EC";
                    }

                    // Reads the preparer data from a FormContador after its carga. Each blank
                    // required text box adds a message, and the form is closed after the checks.
                    if (ESpecialista == "1")
                    {
                        automlib.FormContador FormContadores = new automlib.FormContador();
                        FormContadores.datasalidasyactivado = datasalidasyactivado;
                        FormContadores.carga();
                        if (FormContadores.textBox1.Text == "")
                        {
                            j++;
                            condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            verificador = false; j++;
                            condicion[j] = "DATA REQUERIDA NOMBRE DEL PREPARADOR";
                        }
                        if (FormContadores.textBox6.Text == "")
                        {
                            j++;
                            condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            verificador = false; j++;
                            condicion[j] = "DATA REQUERIDA APELLIDO DEL PREPARADOR";
                        }
                        if (FormContadores.textBox12.Text == "")
                        {
                            j++;
                            condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            verificador = false; j++;
                            condicion[j] = "DATA REQUERIDA NUMERO DE PREPARADOR  CONTADOR";
                        }
                        if (FormContadores.textBox4.Text == "")
                        {
                            j++;
                            // These three preparer messages use a plain dashed separator without
                            // the trailing newline that the other separators carry.
                            condicion[j] = "---------------------------------------------------------------------------------------------------";
                            verificador = false; j++;
                            condicion[j] = "DATA REQUERIDA DIRECCION LINEA 1 CONTADOR";
                        }
                        if (FormContadores.textBox11.Text == "")
                        {
                            j++;
                            condicion[j] = "---------------------------------------------------------------------------------------------------";
                            verificador = false; j++;
                            condicion[j] = "DATA REQUERIDA DIRECCION CIUDAD  CONTADOR";
                        }
                        if (FormContadores.textBox14.Text == "")
                        {
                            j++;
                            condicion[j] = "---------------------------------------------------------------------------------------------------";
                            verificador = false; j++;
                            condicion[j] = "DATA REQUERIDA DIRECCION ZIP CODE  CONTADOR";
                        }
                        FormContadores.Close();
                    }

                    // valor becomes "1" for Heading[40] and "2" for Heading[41], and the later
                    // check wins when both are "1". Heading[41] also sets parireporemisiones to
                    // false, and that value is passed to iso3Astat for the place in Heading[20].
                    bool parireporemisiones = true;

                    valor = "";
                    if (Heading[40] == "1")
                    {
                        valor = "1";
                    }
                    if (Heading[41] == "1")
                    {
                        valor = "2";
                        parireporemisiones = false;
                    }

                    if (valor == "")
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "FALTA ESCOGER LUGAR DE INCORPORACION ";
                    }
                     if (c.iso3Astat(Heading[20], parireporemisiones) == "")
                     {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;

                        condicion[j] = "DATA REQUERIDA LUGAR INCORPORACION  O SELECCION INVALIDA USAR EL DROP DOWN";
                    }

                    // The literal "PUERTO RICO" in Heading[20] is rejected even if iso3Astat
                    // accepted it; the message asks for "US-PR" instead. The comparison is
                    // case-sensitive and runs before Heading[20] is upper-cased further down.
                    if (Heading[20] == "PUERTO RICO")
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;

                        condicion[j] = "SELECCION INVALIDA EN LUGAR INCORPORACION  O  USAR EL DROP DOWN";j++;

                        condicion[j] = "USAR En EL DROP DOWN  US-PR  en ves de PUERTO RICO";
                    }
                    int df = 0;

                    // InitTelType must return a non-empty result for Heading[45], the primary
                    // phone type.
                    if (c.InitTelType(Heading[45]) == "")
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "FALTA TIPO TELEFONO PRIMARIO";
                    }

                    df = 0;
                    // e is taken from Heading[36] here. The Detalle1 check near the end reads it
                    // to require an amendment reason.
                    if (Heading[36] == "1")
                    {
                        e = true;
                    }
                    // valeeano is reused as the running total for each Anejo V group.
                    // cbreteycierreRiy collects checkBox215, checkBox119 and predaCD 2 into a
                    // single decision about the SC 6045 evidence record.
                    long valeeano = 0; bool cbreteycierreRiy = false;
                    // FormConducto is the main return form. It receives the same Heading
                    // reference, EfileConfirmado 2, Ano, Servidor and Clientid before carga. Most
                    // checks that follow read its checkboxes and text boxes directly.
                    FormConducto eefg = new FormConducto();
                    eefg.Ano = Ano;
                    eefg.datasalidasyactivado = datasalidasyactivado;
                    eefg.EfileConfirmado = 2;
                    eefg.Heading = Heading;
                    eefg.Servidor = Servidor;
                    // A null Clientid becomes a single space, so the forms and file names built
                    // from it always receive a string.
                    if (Clientid == null)
                    {
                        Clientid = " ";
                    }
                    eefg.Clientid = Clientid;
                    eefg.carga();

                    if (eefg.checkBox215.Checked)
                    {
                        cbreteycierreRiy = true;
                    }

                    // Fails when the email in textBox397 is non-empty and identical to textBox398.
                    if (eefg.textBox397.Text != "" && eefg.textBox397.Text == eefg.textBox398.Text)
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "Email es = Teléfono. ";
                    }
                    // At least one of checkBox62, 63, 64 or 165 must be checked. checkBox62 also
                    // sets a, which marks the option the messages call NATURAL.
                    df = 0;
                    if (eefg.checkBox62.Checked) { df++; a = true;}
                    if (eefg.checkBox63.Checked) { df++;}
                    if (eefg.checkBox64.Checked) { df++;}
                    if (eefg.checkBox165.Checked) { df++;}
                    if (df == 0)
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "Falta escoger Tipo de AÑO CONTRIBUTIVO en el tope de la planilla";

                    }

                    // textBox409 must parse to a non-zero number. The message describes this value
                    // as the count of 480.6 EC forms attached to the return.
                    if (c.tranformacadealong(eefg.textBox409.Text) == 0)
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "Falta Formularios 480.6 EC la planilla tiene que tener por lo menos 1 COMPROBANTE ";j++;
                    }
                    // Second entity list, counted against the same trimmed Heading[163]. Only
                    // these codes reach the CPA-information block that follows.
                    wr = 0;

                    if (Heading[163].Trim() == "CDASSC")
                    {
                        wr++;
                    }
                    if (Heading[163].Trim() == "OTHERASSC")
                    {
                        wr++;
                    }
                    if (Heading[163].Trim() == "PFASSC")
                    {
                        wr++;
                    }
                    if (Heading[163].Trim() == "RSASSC")
                    {
                        wr++;
                    }
                    if (Heading[163].Trim() == "LCCORP")
                    {
                        wr++;
                    }
                    if (Heading[163].Trim() == "NPCORP")
                    {
                        wr++;
                    }
                    if (Heading[163].Trim() == "INVESTCOMP")
                    {
                        wr++;
                    }
                    if (Heading[163].Trim() == "TRUST")
                    {
                        wr++;
                    }
                    if (Heading[163].Trim() == "OTHERTRUST")
                    {
                        wr++;
                    }


                    if (wr > 0)
                    {
                        df = 0;

                        if (eefg.checkBox166.Checked)
                        {
                            df++;
                        }
                        df = 0;
                        if (eefg.textBox518.Text == "") { df++; }
                        if (eefg.textBox549.Text == "") { df++; }
                        if (eefg.textBox548.Text == "") { df++; }

                        if (df > 0)
                        {
                            j++;
                            condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            verificador = false; j++;
                            condicion[j] = " Falta Marcar Inf CPA    la planilla deberá estar certificada como revisada o preparada por un CPA";
                        }
                    }
                    int ert = 0;
                    if (eefg.textBox567.Text == "") { ert++; }
                    if (ert > 0)
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "FAVOR REGRESAR AL COMIENZO DEL FORMULARIO DE CORPORACIONES Y COMPLETAR LA INFORMACION DE Firmante DE LA COMPAÑIA ";
                    }

                    // The opening and closing balance-sheet totals must match after parsing to
                    // long: textBox294 against textBox280, and textBox323 against textBox309.
                    // Texts that parse to the same number pass even if they are written
                    // differently.
                    if (c.tranformacadealong(eefg.textBox294.Text) != c.tranformacadealong(eefg.textBox280.Text))
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "ESTADO SITUACION INICIAL NO CUADRA ";
                    }
                    if (c.tranformacadealong(eefg.textBox323.Text) != c.tranformacadealong(eefg.textBox309.Text))
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "ESTADO SITUACION FINAL NO CUADRA ";
                    }

                    if (eefg.checkBox119.Checked) { cbreteycierreRiy = true; }

                    // Under the NATURAL option, a start year in Heading[14] equal to Ano plus one
                    // fails. For example, with Ano Y, a start year of Y+1 is rejected.
                    if (a)
                    {
                        int igyguf = c.tranformacadeainte(Ano);
                        igyguf++;
                    if (c.tranformacadeainte(Heading[14]) == igyguf)
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "PERIODO PRINCIPIO DE TAXES INCORRECTO FAVOR COREGIR EN VENTANA DE INICIO PARTE SUPERIOR";
                    }
                    }
                    // An end year in Heading[15] at or below Ano minus one fails under every
                    // option. For example, with Ano Y, an end year of Y-1 or earlier is rejected,
                    // so the end year must be at least Y.
                    int ytugy = c.tranformacadeainte(Ano);
                    ytugy--;
                    if (c.tranformacadeainte(Heading[15]) <= ytugy)
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "PERIODO FINAL DE TAXES INCORRECTO FAVOR COREGIR EN VENTANA DE INICIO PARTE SUPERIOR";
                    }

                    // Second count, over checkBox62, 63 and 64 only. None checked repeats the
                    // missing-type message, and more than one adds the only-one message, so
                    // checking 62 and 63 together fails.
                    df = 0;
                    if (eefg.checkBox62.Checked) { df++; a = true; }
                    if (eefg.checkBox63.Checked) { df++;}
                    if (eefg.checkBox64.Checked) { df++;}

                    if (df == 0)
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "Falta escoger Tipo de AÑO CONTRIBUTIVO en el tope de la planilla";
                    }

                    if (df > 1)
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = " Solo puede marcar uno en \"Tipo de AÑO CONTRIBUTIVO\" en el tope de la planilla";
                    }
                    // When menosdeunanoatrue reports that the start-to-end span is under one year,
                    // checkBox165 must be checked; otherwise the short-period message is added.
                    if (fc.menosdeunanoatrue(Heading[12] + "/" + Heading[13] + "/" + Heading[14], Heading[21] + "/" + Heading[16] + "/" + Heading[15]) && eefg.checkBox165.Checked==false)
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "PERIODO DE TAXES INCORRECTO FAVOR COREGIR EN PLANILLA SUPERIOR, DEVE SER CORTO";
                    }
                    // Heading[12] is trimmed in the shared array before it is parsed for the two
                    // rules below.
                    Heading[12] = Heading[12].Trim();
                    // Heading[12] equal to 1 with none of the four tax-year boxes checked adds the
                    // two-line message asking for the NATURAL option.
                    if (c.tranformacadeainte(Heading[12]) == 1 && eefg.checkBox165.Checked == false && eefg.checkBox62.Checked == false && eefg.checkBox63.Checked == false && eefg.checkBox64.Checked == false)
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "En el caso que se indique fecha específica  primer día de los meses naturales del año en el encabezado de";
                        j++;
                        condicion[j] = "la planilla se deberá requerir que se seleccione la opción (1)NATURAL en la Sección de Año Contributivo.";
                    }

                    // Heading[12] other than 1, with checkBox165 unchecked, rejects the NATURAL
                    // choice in checkBox62. For example, Heading[12] "7" with checkBox62 checked
                    // adds the message asking for option 2 or 3.
                    if (c.tranformacadeainte(Heading[12]) != 1 && eefg.checkBox165.Checked == false)
                    {
                        if (eefg.checkBox62.Checked == true)
                        {
                            j++;
                            condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            verificador = false; j++;
                            condicion[j] = "En el caso que la planilla corresponda a un periodo que comienza en una fecha distinta al primer día de los";
                            j++;
                            condicion[j] = "meses naturales del año, el sistema deberá requerir que se seleccione entre la opción (2) ECONOMICO o (3) 52-53 SEMANAS";
                        }
                    }

                    // Each evidence block appends one record to ListadinamicaEform: dt.DSP, a
                    // numeric code as text, then label and description entries padded with empty
                    // strings. Records are appended in the order the blocks run.
                    if (eefg.checkBox170.Checked)
                    {
                        ListadinamicaEform.Add(dt.DSP);
                        ListadinamicaEform.Add("15");
                        ListadinamicaEform.Add("EVIDENCIA ");
                        ListadinamicaEform.Add("Evidence of Signed Due Diligence Form DDC");
                        ListadinamicaEform.Add("Al marcar parte    procedimientos previamente acordados");
                        ListadinamicaEform.Add("Main Page Part IX, Section C-");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                    }
               
                // With checkBox120 checked, textBox423 is passed through quitacnumerosconsecutybo
                // and then quitaletras. The result must be non-empty and at most six characters;
                // for example, a seven-character result is cleared to empty and the group-number
                // message is added.
                if (eefg.checkBox120.Checked)
                    {
                        string eereao = c.quitacnumerosconsecutybo(eefg.textBox423.Text, eefg.textBox423.Text.Length);
                        eereao = c.quitaletras(eereao);
                        if (eereao.Length > 6)
                        {
                            eereao = "";
                        }
                        if (eereao == "")
                        {
                            j++;
                            condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            verificador = false; j++;
                            condicion[j] = "Número de Grupo invalido entidades controladas  maximo 6 caracteres numéricos. No números consecutivos ni repetitivos. (Ej. 123-45-6789 o111-11-1111)";
                        }
                    }
                    // checkBox168 adds the audited-statement record here. It also suppresses the
                    // same evidence for the Part XXI lines and satisfies the AUP-or-statement
                    // requirement for every amount box below.
                    if (eefg.checkBox168.Checked)
                    {
                        ListadinamicaEform.Add(dt.DSP);
                        ListadinamicaEform.Add("11");
                        ListadinamicaEform.Add("EVIDENCIA 2");
                        ListadinamicaEform.Add("PAGINA ");
                        ListadinamicaEform.Add("Evidence of Financial Statement Audited by a CPA");
                        ListadinamicaEform.Add("Main Page 4, Part IX, Section C-->");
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

                    // aa records that at least one box in the AUP group is checked. It decides the
                    // AUP evidence record at the end, unless nesesitaestado clears it first.
                    bool aa = false;
                    if (eefg.checkBox169.Checked) { aa = true; }

                    // b is read only in the SC 6042 check, after that form's results are known.
                    if (c.tranformacadealong(eefg.textBox159.Text) > 0) { b = true; }

                    if (eefg.checkBox128.Checked) { aa = true; }
                    if (eefg.checkBox132.Checked) { aa = true; }
                    if (eefg.checkBox133.Checked) { aa = true; }
                    if (eefg.checkBox134.Checked) { aa = true; }
                    if (eefg.checkBox135.Checked) { aa = true; }
                    if (eefg.checkBox136.Checked) { aa = true; }
                    if (eefg.checkBox137.Checked) { aa = true; }
                    if (eefg.checkBox138.Checked) { aa = true; }
                    if (eefg.checkBox139.Checked) { aa = true; }
                    if (eefg.checkBox140.Checked) { aa = true; }
                    if (eefg.checkBox141.Checked) { aa = true; }
                    if (eefg.checkBox142.Checked) { aa = true; }
                    if (eefg.checkBox143.Checked) { aa = true; }
                    if (eefg.checkBox144.Checked) { aa = true; }
                    if (eefg.checkBox145.Checked) { aa = true; }
                    if (eefg.checkBox146.Checked) { aa = true; }
                    if (eefg.checkBox147.Checked) { aa = true; }
                    if (eefg.checkBox148.Checked) { aa = true; }
                    if (eefg.checkBox149.Checked) { aa = true; }
                    if (eefg.checkBox150.Checked) { aa = true; }
                    if (eefg.checkBox151.Checked) { aa = true; }
                    if (eefg.checkBox154.Checked) { aa = true; }


                    // ef comes from checkBox126 and is checked later together with
                    // AnejoBB.Tienedata, to require Anejo BB data when the optional contribution
                    // is chosen.
                    bool ef = false;
                    if (eefg.checkBox126.Checked) { ef = true; }

                        // Each positive amount box from textBox453 to textBox473, plus textBox476,
                        // needs one of three boxes checked: its own box in checkBox171 to 194, its
                        // matching AUP box (checkBox128 for textBox453, then checkBox132 onward),
                        // or checkBox168. For example, textBox453 above zero with checkBox171,
                        // checkBox128 and checkBox168 all unchecked adds the missing
                        // AUP-or-statement message.
                        if (c.tranformacadealong(eefg.textBox453.Text) > 0 && eefg.checkBox171.Checked == false && eefg.checkBox128.Checked == false && eefg.checkBox168.Checked == false)
                        {
	                j++;
	                condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
	                verificador = false; j++;
	                condicion[j] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C "; j++;
                    }

                    if (c.tranformacadealong(eefg.textBox454.Text) > 0 && eefg.checkBox172.Checked == false && eefg.checkBox132.Checked == false && eefg.checkBox168.Checked == false)
                    {
	                j++;
	                condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
	                verificador = false; j++;
	                condicion[j] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C "; j++;
                    }

                    if (c.tranformacadealong(eefg.textBox455.Text) > 0 && eefg.checkBox173.Checked == false && eefg.checkBox133.Checked == false && eefg.checkBox168.Checked == false)
                    {
	                j++;
	                condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
	                verificador = false; j++;
	                condicion[j] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C "; j++;
                    }

                    if (c.tranformacadealong(eefg.textBox456.Text) > 0 && eefg.checkBox174.Checked == false && eefg.checkBox134.Checked == false && eefg.checkBox168.Checked == false)
                    {
	                j++;
	                condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
	                verificador = false; j++;
	                condicion[j] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C "; j++;
                    }

                    if (c.tranformacadealong(eefg.textBox457.Text) > 0 && eefg.checkBox175.Checked == false && eefg.checkBox135.Checked == false && eefg.checkBox168.Checked == false)
                    {
	                j++;
	                condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
	                verificador = false; j++;
	                condicion[j] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C "; j++;
                    }

                    if (c.tranformacadealong(eefg.textBox458.Text) > 0 && eefg.checkBox176.Checked == false && eefg.checkBox136.Checked == false && eefg.checkBox168.Checked == false)
                    {
	                j++;
	                condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
	                verificador = false; j++;
	                condicion[j] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C "; j++;
                    }

                    if (c.tranformacadealong(eefg.textBox459.Text) > 0 && eefg.checkBox177.Checked == false && eefg.checkBox137.Checked == false && eefg.checkBox168.Checked == false)
                    {
	                j++;
	                condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
	                verificador = false; j++;
	                condicion[j] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C "; j++;
                    }

                    if (c.tranformacadealong(eefg.textBox460.Text) > 0 && eefg.checkBox178.Checked == false && eefg.checkBox138.Checked == false && eefg.checkBox168.Checked == false)
                    {
	                j++;
	                condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
	                verificador = false; j++;
	                condicion[j] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C "; j++;
                    }

                    if (c.tranformacadealong(eefg.textBox461.Text) > 0 && eefg.checkBox179.Checked == false && eefg.checkBox139.Checked == false && eefg.checkBox168.Checked == false)
                    {
	                j++;
	                condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
	                verificador = false; j++;
	                condicion[j] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C "; j++;
                    }

                    if (c.tranformacadealong(eefg.textBox462.Text) > 0 && eefg.checkBox180.Checked == false && eefg.checkBox140.Checked == false && eefg.checkBox168.Checked == false)
                    {
	                j++;
	                condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
	                verificador = false; j++;
	                condicion[j] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C "; j++;
                    }

                    if (c.tranformacadealong(eefg.textBox463.Text) > 0 && eefg.checkBox181.Checked == false && eefg.checkBox141.Checked == false && eefg.checkBox168.Checked == false)
                    {
	                j++;
	                condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
	                verificador = false; j++;
	                condicion[j] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C "; j++;
                    }

                    if (c.tranformacadealong(eefg.textBox464.Text) > 0 && eefg.checkBox182.Checked == false && eefg.checkBox142.Checked == false && eefg.checkBox168.Checked == false)
                    {
	                j++;
	                condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
	                verificador = false; j++;
	                condicion[j] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C "; j++;
                    }

                    if (c.tranformacadealong(eefg.textBox465.Text) > 0 && eefg.checkBox183.Checked == false && eefg.checkBox143.Checked == false && eefg.checkBox168.Checked == false)
                    {
	                j++;
	                condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
	                verificador = false; j++;
	                condicion[j] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C "; j++;
                    }

                    if (c.tranformacadealong(eefg.textBox466.Text) > 0 && eefg.checkBox184.Checked == false && eefg.checkBox144.Checked == false && eefg.checkBox168.Checked == false)
                    {
	                j++;
	                condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
	                verificador = false; j++;
	                condicion[j] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C "; j++;
                    }

                    if (c.tranformacadealong(eefg.textBox467.Text) > 0 && eefg.checkBox185.Checked == false && eefg.checkBox145.Checked == false && eefg.checkBox168.Checked == false)
                    {
	                j++;
	                condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
	                verificador = false; j++;
	                condicion[j] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C "; j++;
                    }

                    if (c.tranformacadealong(eefg.textBox468.Text) > 0 && eefg.checkBox186.Checked == false && eefg.checkBox146.Checked == false && eefg.checkBox168.Checked == false)
                    {
	                j++;
	                condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
	                verificador = false; j++;
	                condicion[j] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C "; j++;
                    }

                    if (c.tranformacadealong(eefg.textBox469.Text) > 0 && eefg.checkBox187.Checked == false && eefg.checkBox147.Checked == false && eefg.checkBox168.Checked == false)
                    {
	                j++;
	                condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
	                verificador = false; j++;
	                condicion[j] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C "; j++;
                    }

                    if (c.tranformacadealong(eefg.textBox470.Text) > 0 && eefg.checkBox188.Checked == false && eefg.checkBox148.Checked == false && eefg.checkBox168.Checked == false)
                    {
	                j++;
	                condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
	                verificador = false; j++;
	                condicion[j] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C "; j++;
                    }

                    if (c.tranformacadealong(eefg.textBox471.Text) > 0 && eefg.checkBox189.Checked == false && eefg.checkBox149.Checked == false && eefg.checkBox168.Checked == false)
                    {
	                j++;
	                condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
	                verificador = false; j++;
	                condicion[j] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C "; j++;
                    }

                    if (c.tranformacadealong(eefg.textBox472.Text) > 0 && eefg.checkBox190.Checked == false && eefg.checkBox150.Checked == false && eefg.checkBox168.Checked == false)
                    {
	                j++;
	                condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
	                verificador = false; j++;
	                condicion[j] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C "; j++;
                    }

                    if (c.tranformacadealong(eefg.textBox473.Text) > 0 && eefg.checkBox191.Checked == false && eefg.checkBox151.Checked == false && eefg.checkBox168.Checked == false)
                    {
	                j++;
	                condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
	                verificador = false; j++;
	                condicion[j] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C "; j++;
                    }

                    if (c.tranformacadealong(eefg.textBox476.Text) > 0 && eefg.checkBox194.Checked == false && eefg.checkBox154.Checked == false && eefg.checkBox168.Checked == false)
                    {
	                j++;
	                condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C "; j++;
                    }

                    df = 0;


                    if (eefg.checkBox54.Checked)
                    {
                        ListadinamicaEform.Add(dt.DSP);
                        ListadinamicaEform.Add("3");
                        ListadinamicaEform.Add("EVIDENCIA 14");
                        ListadinamicaEform.Add("Evidence of Administrative Determination");
                        ListadinamicaEform.Add("Working Paper Act 185-2014");
                        ListadinamicaEform.Add("Part XXI, Line 19b");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");

                    }

                    // Heading[20] is upper-cased only after its checks above. The change therefore
                    // affects only the forms and the export that read Heading later.
                    Heading[20] = Heading[20].ToUpper();

                    // Question 2 on page 7 has two pairs of alternative fields. Each pair fails
                    // only when both of its boxes are blank after trimming.
                    if (eefg.textBox394.Text.Trim() == "" && eefg.textBox557.Text.Trim() == "")
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "Falta Contestar Página 7, Pregunta 2 ";
                    }
                    if (eefg.textBox395.Text.Trim() == "" && eefg.textBox560.Text.Trim() == "")
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "Falta Contestar Página 7, Pregunta 2 ";
                    }
                    if (eefg.textBox397.Text.Trim() == "")
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = "Falta Contestar Página 7,Pregunta 2 E  MAIL";
                    }
                    // The page 1 and page 7 record is added only when checkBox164 and checkBox205
                    // are both checked.
                    df = 0;

                    if (eefg.checkBox164.Checked) { df++; }
                    if (eefg.checkBox205.Checked) { df++; }
                    if (df == 2)
                    {
                        ListadinamicaEform.Add(dt.DSP);
                        ListadinamicaEform.Add("3");
                        ListadinamicaEform.Add("EVIDENCIA 9");
                        ListadinamicaEform.Add("PAGINA ");
                        ListadinamicaEform.Add("Página 1 , Encabezado y Página 7, Parte XXI, Línea 23");
                        ListadinamicaEform.Add("Se debe incluir la Determinación Administrativa emitida por el Departamento de Hacienda.");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                    }


                    // Any of the six Part XXI line boxes calls for audited statements. checkBox168
                    // resets the count because its own block has already added that record.
                    df = 0;
                    if (eefg.checkBox36.Checked) { df++; }
                    if (eefg.checkBox17.Checked) { df++; }
                    if (eefg.checkBox37.Checked) { df++; }
                    if (eefg.checkBox196.Checked) { df++; }
                    if (eefg.checkBox199.Checked) { df++; }
                    if (eefg.checkBox202.Checked) { df++; }


                    if (df > 0)
                    {
                        if (eefg.checkBox168.Checked == true) { df = 0; }
                    }

                    if (df > 0)
                    {
                        ListadinamicaEform.Add(dt.DSP);
                        ListadinamicaEform.Add("11");
                        ListadinamicaEform.Add("EVIDENCIA 1");
                        ListadinamicaEform.Add("PAGINA ");
                        ListadinamicaEform.Add("Evidence of Financial Statement Audited by a CPA");
                        ListadinamicaEform.Add("Main Page 7, Part XXI, Lines 5, 5a, 5c, 6, 6a-->");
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
                    df = 0;
                    // Positive amounts in textBox133, textBox499 and textBox429 each add their
                    // records. textBox429 adds two: the disabled-employment record and the
                    // severely-injured record.
                    if (c.tranformacadealong(eefg.textBox133.Text) > 0)
                    {
                        ListadinamicaEform.Add(dt.DSP);
                        ListadinamicaEform.Add("17");
                        ListadinamicaEform.Add("EVIDENCIA 10");
                        ListadinamicaEform.Add("Evidence of Special Agreement Act 135-2014");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("Main Page 3, Part VIII, Line 22");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        
                    }

                    if (c.tranformacadealong(eefg.textBox499.Text) > 0)
                    {
                        ListadinamicaEform.Add(dt.DSP);
                        ListadinamicaEform.Add("18");
                        ListadinamicaEform.Add("EVIDENCIA 12");
                        ListadinamicaEform.Add("Evidence of Sworn Statement Act 185-2014");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("Main Page 5, Part 12, Line 2");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                    }

                    if (c.tranformacadealong(eefg.textBox429.Text) > 0 )
                    {
                        ListadinamicaEform.Add(dt.DSP);
                        ListadinamicaEform.Add("8");
                        ListadinamicaEform.Add("EVIDENCIA 11");
                        ListadinamicaEform.Add("Evidence of Employement for the Disable");
                        ListadinamicaEform.Add("Main Page 3, Part IX, Line 31-");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");

                        ListadinamicaEform.Add(dt.DSP);
                        ListadinamicaEform.Add("15");
                        ListadinamicaEform.Add("EVIDENCIA 11");
                        ListadinamicaEform.Add("Evidence of Severely Injured Person");
                        ListadinamicaEform.Add("Main Page 3, Part IX, Line 31-");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                    }

                    if (eefg.checkBox129.Checked)
                    {
                        ListadinamicaEform.Add(dt.DSP);
                        ListadinamicaEform.Add("22");
                        ListadinamicaEform.Add("EVIDENCIA 13");
                        ListadinamicaEform.Add("Evidence of Certificate Issued by Secretary of Treasury");
                        ListadinamicaEform.Add("Reason: Main Page 7, Part XII, Line 19a");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                    }
                    // A positive textBox499 has already added a record above, so this amount
                    // produces three records in total, with codes 18, 1 and 2.
                    if (c.tranformacadealong(eefg.textBox499.Text) > 0)
                    {
                        ListadinamicaEform.Add(dt.DSP);
                        ListadinamicaEform.Add("1");
                        ListadinamicaEform.Add("EVIDENCIA 12");
                        ListadinamicaEform.Add("Certification  Act 485-2014");
                        ListadinamicaEform.Add("Working Paper Act 185-2014");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");

                        ListadinamicaEform.Add(dt.DSP);
                        ListadinamicaEform.Add("2");
                        ListadinamicaEform.Add("EVIDENCIA 12");
                        ListadinamicaEform.Add("Certification  Act 485-2014");
                        ListadinamicaEform.Add("Working Paper Act 185-2014");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                    }

                    try
                    {


                        // TipoPlanilla 0 and the file name dt.AnejoEk are set before carga.
                        // suma_de_anejos_axportar must run before tiene, the two missing-data
                        // flags and the export total are read.
                        AnejoSc6042 eee = new AnejoSc6042();
                        eee.Ano = Ano;
                        eee.Clientid = Clientid;
                        eee.TipoPlanilla = 0;
                        eee.Servidor = Servidor;
                        eee.nombrearchivo = dt.AnejoEk;
                        eee.carga();

                        eee.suma_de_anejos_axportar();
                        if (eee.tiene == true)
                        {
                            recondicion2 = true;
                            // When tiene is true, a lone empty string is appended to
                            // ListadinamicaEform without a leading dt.DSP entry.
                            ListadinamicaEform.Add("");
                        }
                        if (eee.faltaescogertipoplan == true)
                        {
                            j++;
                            condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            verificador = false; j++;
                            condicion[j] = " Falta tipo de plan en Modelo SC 6042 ";
                        }
                        // A missing-dates flag adds a two-part message that points to part 5 of
                        // the form.
                        if (eee.faltaescfechas == true)
                        {
                            j++;
                            condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            verificador = false; j++;
                            condicion[j] = " Falta Fechas en Modelo SC 6042 "; j++;
                            condicion[j] = "parte 5.";
                        }
                        if (eee.sumadeanejosaexportarPropiedad > 0)
                        {
                            recondicion2 = true;
                        }
                        eee.Close();
                    }
                        catch
                        {
                        }

                    // A positive textBox159 requires SC 6042 data, which means either tiene is
                    // true or sumadeanejosaexportarPropiedad is positive.
                    if (b == true && recondicion2 == false)
                    {
                        j++;
                        condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        verificador = false; j++;
                        condicion[j] = " Completar Modelo SC 6042 si hay cantidad entrada en la Línea 28, Parte 2,  "; j++;
                        condicion[j] = "de la Planilla.";
                    }

                    // Failures in Formulario Z pass a fixed message to c.trampa and add nothing to
                    // condicion. sumaparaexpo runs before erroref is read.
                    try
                    {


                        FormconduZ eee = new FormconduZ();
                        eee.Servidor = Servidor;
                        eee.datasalidasyactivado = datasalidasyactivado;
                        eee.Ano = Ano;
                        eee.Clientid = Clientid;
                        eee.carga();
                        eee.sumaparaexpo();

                        if (eee.erroref == true)
                        {
                            j++;
                            condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            verificador = false; j++;
                            condicion[j] = " Falta Escoger en Formulario Z  = Tasa fija de contribución bajo ....";
                        }
                        eee.Close();
                    }
                    catch (System.Exception)
                    {
                        c.trampa(1, "Error Posible No Hay Data Guardada");
                    }
                        // FormCondX1, FormCondY1, AnejoLcond, anejoBconduct and AnejoBB run
                        // outside any inner try. An exception in any of them ends Cualifica
                        // through the outer catch with the general data error, and the messages
                        // gathered so far are lost.
                        FormCondX1 ff = new FormCondX1();
                        ff.Ano = Ano;
                        ff.datasalidasyactivado = datasalidasyactivado;
                        ff.EfileConfirmado = 2;
                        ff.Servidor = Servidor;
                        if (Clientid == null)
                        {
                            Clientid = " ";
                        }
                        ff.Clientid = Clientid;
                        ff.Ano = Ano;
                        ff.carga();
                        ff.sumaparaexpo();

                        // Each positive X1 export total (e, f, b and d) adds one record. The
                        // totals are text, parsed with tranformacadealong after sumaparaexpo has
                        // run.
                        if (c.tranformacadealong(ff.esumadetodoslosanejosaexpotrtar) > 0)
                        {
                            ListadinamicaEform.Add(dt.DSP);
                            ListadinamicaEform.Add("17");
                            ListadinamicaEform.Add("EVIDENCIA 38");
                            ListadinamicaEform.Add("Evidence of Special Agreement Act 135-2014");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("Schedule X1, Part II Lines");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                        }
                        if (c.tranformacadealong(ff.fsumadetodoslosanejosaexpotrtar) > 0)
                        {
                            ListadinamicaEform.Add(dt.DSP);
                            ListadinamicaEform.Add("17");
                            ListadinamicaEform.Add("EVIDENCIA 38");
                            ListadinamicaEform.Add("Evidence of Special Agreement Act 135-2014");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("Schedule X1, Part V Lines");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                        }
                        if (c.tranformacadealong(ff.bsumadetodoslosanejosaexpotrtar) > 0)
                        {
                            ListadinamicaEform.Add(dt.DSP);
                            ListadinamicaEform.Add("3");
                            ListadinamicaEform.Add("EVIDENCIA 39");
                            ListadinamicaEform.Add("Evidence of Administrative Determination");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("Schedule X1, Part VIII Lines");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                        }
                        if (c.tranformacadealong(ff.dsumadetodoslosanejosaexpotrtar) > 0)
                        {
                            ListadinamicaEform.Add(dt.DSP);
                            ListadinamicaEform.Add("16");
                            ListadinamicaEform.Add("EVIDENCIA 41");
                            ListadinamicaEform.Add("Evidence of Certificate of Investment");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("Schedule X1, Part IV Lines");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                        }
                        // The Y1 totals are read right after carga, with no sumaparaexpo call. A
                        // positive c total adds the investment record, and a positive plain total
                        // adds the special-agreement record.
                        FormCondY1 eqf = new FormCondY1();
                        eqf.Ano = Ano;
                        eqf.datasalidasyactivado = datasalidasyactivado;
                        eqf.EfileConfirmado = 2;
                        eqf.Servidor = Servidor;
                        if (Clientid == null)
                        {
                            Clientid = " ";
                        }
                        eqf.Clientid = Clientid;
                        eqf.Ano = Ano;
                        eqf.carga();
                        if (c.tranformacadealong(eqf.csumadetodoslosanejosaexpotrtar) > 0)
                        {
                            ListadinamicaEform.Add(dt.DSP);
                            ListadinamicaEform.Add("16");
                            ListadinamicaEform.Add("EVIDENCIA 40");
                            ListadinamicaEform.Add("Evidence of Certificate of Investment");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("Schedule Y1, Part IV Lines");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                        }
                        if (c.tranformacadealong(eqf.sumadetodoslosanejosaexpotrtar) > 0)
                        {
                            ListadinamicaEform.Add(dt.DSP);
                            ListadinamicaEform.Add("17");
                            ListadinamicaEform.Add("EVIDENCIA 40");
                            ListadinamicaEform.Add("Evidence of Special Agreement Act 135-2014");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("Schedule Y1, Part II Lines");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                        }
                        // AnejoLcond's b total and checkBox264 are read after carga. checkBox264
                        // adds a record identical to the checkBox170 one, so checking both boxes
                        // gives two identical records.
                        AnejoLcond eei = new AnejoLcond();
                        eei.Servidor = Servidor;
                        eei.datasalidasyactivado = datasalidasyactivado;
                        eei.Ano = Ano;
                        eei.Clientid = Clientid;
                        eei.carga();
                        ff.sumaparaexpo();

                        if (c.tranformacadealong(eei.bsumadetodoslosanejosaexpotrtar) > 0)
                        {
                            ListadinamicaEform.Add(dt.DSP);
                            ListadinamicaEform.Add("11");
                            ListadinamicaEform.Add("EVIDENCIA 3");
                            ListadinamicaEform.Add("Evidence of Financial Statement Audited by a CPA-");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("Schedule L, Part V, Section C");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                        }
                        if (eei.checkBox264.Checked == true)
                        {
                            ListadinamicaEform.Add(dt.DSP);
                            ListadinamicaEform.Add("15");
                            ListadinamicaEform.Add("EVIDENCIA ");
                            ListadinamicaEform.Add("Evidence of Signed Due Diligence Form DDC");
                            ListadinamicaEform.Add("Al marcar parte    procedimientos previamente acordados");
                            ListadinamicaEform.Add("Main Page Part IX, Section C-");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");

                        }
                        // anejoBconduct receives the shared Heading. After carga, each Schedule B
                        // text box that parses to a positive number adds its record, and one box
                        // can feed several blocks below.
                        anejoBconduct XXXm = new anejoBconduct();
                        XXXm.Clientid = Clientid;
                        XXXm.Servidor = Servidor;
                        XXXm.Heading = Heading;
                        XXXm.carga();
                        if (c.tranformacadealong(XXXm.textBox72.Text) > 0)
                        {
                            ListadinamicaEform.Add(dt.DSP);

                            ListadinamicaEform.Add("23");
                            ListadinamicaEform.Add("EVIDENCIA 21");
                            ListadinamicaEform.Add("Evidence of Certificate Issued by Secretary of Treasury, 183-2001");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("Reason: Schedule B, Part IV, Line 5");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                        }


                        // d is recomputed from textBox3 and cleared again when predaCD is 2. An
                        // employer number containing "1410" therefore never gets the 480.6SP
                        // record.
                        d = false;
                        if (c.tranformacadealong(XXXm.textBox3.Text) > 0)
                        {
                            d = true;
                        }
                        if (predaCD == 2)
                        {
                            d = false;
                        }

                        if (d == true)
                        {
                            ListadinamicaEform.Add(dt.DSP);
                            ListadinamicaEform.Add("21");
                            ListadinamicaEform.Add("EVIDENCIA 15");
                            ListadinamicaEform.Add("Evidence 480.6SP");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("Schedule B, Part I, Line 2");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                        }

                        // A positive textBox68 adds the capital-fund sworn-statement record here,
                        // and the administrative-determination blocks further down add more
                        // records for the same amount.
                        if (c.tranformacadealong(XXXm.textBox68.Text) > 0)
                        {
                            ListadinamicaEform.Add(dt.DSP);
                            ListadinamicaEform.Add("19");
                            ListadinamicaEform.Add("EVIDENCIA 17");
                            ListadinamicaEform.Add("Sworn Statement (Capital Investment Fund");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("Schedule B, Part IV, Line 1");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                        }
                        // A positive textBox82 adds two records: the investment certificate and
                        // the capital-fund sworn statement.
                        if (c.tranformacadealong(XXXm.textBox82.Text) > 0)
                        {
                            ListadinamicaEform.Add(dt.DSP);
                            ListadinamicaEform.Add("16");
                            ListadinamicaEform.Add("EVIDENCIA 28");
                            ListadinamicaEform.Add("Evidence of Certificate of Investment");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("Schedule , Part IV Lines 15");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");


	            
                            ListadinamicaEform.Add(dt.DSP);
                            ListadinamicaEform.Add("19");
                            ListadinamicaEform.Add("EVIDENCIA 28");
                            ListadinamicaEform.Add("Sworn Statement (Capital Investment Fund");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("Schedule B, Part IV, Line 15");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                        }



                        // The purchased-credit boxes textBox73, 83, 94 and 105 each add a code 20
                        // record for their own Schedule B line.
                        if (c.tranformacadealong(XXXm.textBox73.Text) > 0)
                        {
                            ListadinamicaEform.Add(dt.DSP);
                            ListadinamicaEform.Add("20");
                            ListadinamicaEform.Add("EVIDENCIA ");
                            ListadinamicaEform.Add("Evidence of Sworn Statement for the Purchase of Tax Credits");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add(" Schedule B, Part IV, Line 6");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                        }
                        if (c.tranformacadealong(XXXm.textBox83.Text) > 0)
                        {
                            ListadinamicaEform.Add(dt.DSP);
                            ListadinamicaEform.Add("20");
                            ListadinamicaEform.Add("EVIDENCIA ");
                            ListadinamicaEform.Add("Evidence of Sworn Statement for the Purchase of Tax Credits");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add(" Schedule B, Part 4, Line 16");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                        }
                        if (c.tranformacadealong(XXXm.textBox94.Text) > 0)
                        {
                            ListadinamicaEform.Add(dt.DSP);
                            ListadinamicaEform.Add("20");
                            ListadinamicaEform.Add("EVIDENCIA 30");
                            ListadinamicaEform.Add("Evidence of Sworn Statement for the Purchase of Tax Credits");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add(" Schedule B, Part 5, Line 8");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                        }

                        if (c.tranformacadealong(XXXm.textBox105.Text) > 0)
                        {
                            ListadinamicaEform.Add(dt.DSP);
                            ListadinamicaEform.Add("20");
                            ListadinamicaEform.Add("EVIDENCIA 31");
                            ListadinamicaEform.Add("Evidence of Sworn Statement for the Purchase of Tax Credits");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add(" Schedule B, Part 5, Line 19");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                        }

                        // textBox77 adds a code 10 record whose label and description entries are
                        // empty apart from the line reference.
                        if (c.tranformacadealong(XXXm.textBox77.Text) > 0)
                        {
                            ListadinamicaEform.Add(dt.DSP);
                            ListadinamicaEform.Add("10");
                            ListadinamicaEform.Add("EVIDENCIA 24");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("Schedule B, Part IV, Lines 10");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            
                        }

                        if (c.tranformacadealong(XXXm.textBox80.Text) > 0)
                        {
                            ListadinamicaEform.Add(dt.DSP);
                            ListadinamicaEform.Add("9");
                            ListadinamicaEform.Add("EVIDENCIA 26");
                            ListadinamicaEform.Add("Certificate of Donation Credit (Santa Catalina and/or Board of Trustees");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("Schedule B, Part IV, Lines 13");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");

                        }

                        // Administrative-determination records use code 6 for textBox50 and
                        // textBox84, code 4 for textBox68, and code 3 for textBox69, 70, 71 and
                        // 81.
                        if (c.tranformacadealong(XXXm.textBox50.Text) > 0)
                        {
                            ListadinamicaEform.Add(dt.DSP);
                            ListadinamicaEform.Add("6");
                            ListadinamicaEform.Add("EVIDENCIA 16");
                            ListadinamicaEform.Add("Evidence of Administrative Determination");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("Schedule B, Part I, Lines 8");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                        }
                        if (c.tranformacadealong(XXXm.textBox84.Text) > 0)
                        {
                            ListadinamicaEform.Add(dt.DSP);
                            ListadinamicaEform.Add("6");
                            ListadinamicaEform.Add("EVIDENCIA 29");
                            ListadinamicaEform.Add("Evidence of Administrative Determination");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("Schedule B, Part IV, Lines 17");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                        }

                        if (c.tranformacadealong(XXXm.textBox69.Text) > 0)
                        {
                            ListadinamicaEform.Add(dt.DSP);
                            ListadinamicaEform.Add("3");
                            ListadinamicaEform.Add("EVIDENCIA 18");
                            ListadinamicaEform.Add("Evidence of Administrative Determination");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("Schedule B, Part IV, Lines 2");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                        }
                        if (c.tranformacadealong(XXXm.textBox68.Text) > 0)
                        {
                            ListadinamicaEform.Add(dt.DSP);
                            ListadinamicaEform.Add("4");
                            ListadinamicaEform.Add("EVIDENCIA 17");
                            ListadinamicaEform.Add("Evidence of Administrative Determination");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("Schedule B, Part IV, Lines 1");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                        }
                        if (c.tranformacadealong(XXXm.textBox68.Text) > 0)
                        {
                            ListadinamicaEform.Add(dt.DSP);
                            ListadinamicaEform.Add("4");
                            ListadinamicaEform.Add("EVIDENCIA 17");
                            ListadinamicaEform.Add("Evidence of Administrative Determination");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("Schedule B, Part IV, Lines 1");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                        }

                        if (c.tranformacadealong(XXXm.textBox70.Text) > 0)
                        {
                            ListadinamicaEform.Add(dt.DSP);
                            ListadinamicaEform.Add("3");
                            ListadinamicaEform.Add("EVIDENCIA 19");
                            ListadinamicaEform.Add("Evidence of Administrative Determination");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("Schedule B, Part IV, Lines 3");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                        }
                        if (c.tranformacadealong(XXXm.textBox71.Text) > 0)
                        {
                            ListadinamicaEform.Add(dt.DSP);
                            ListadinamicaEform.Add("3");
                            ListadinamicaEform.Add("EVIDENCIA 20");
                            ListadinamicaEform.Add("Evidence of Administrative Determination");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("Schedule B, Part IV, Lines 4");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                        }

                        if (c.tranformacadealong(XXXm.textBox81.Text) > 0)
                        {
                            ListadinamicaEform.Add(dt.DSP);
                            ListadinamicaEform.Add("3");
                            ListadinamicaEform.Add("EVIDENCIA 27");
                            ListadinamicaEform.Add("Evidence of Administrative Determination");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("Schedule B, Part IV, Lines 14");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                        }
                        // qep records whether AnejoBB reports data after carga. It is read
                        // together with ef in the Anejo BB check further down.
                        bool qep = false;

                        AnejoBB eebfds = new AnejoBB();
                        eebfds.Ano = Ano;
                        eebfds.EfileConfirmado = 2;
                        eebfds.Heading = Heading;
                        eebfds.Clientid = Clientid;
                        eebfds.Servidor = Servidor;


                        eebfds.carga();
                        qep = eebfds.Tienedata;

                        // A positive textBox30 on Schedule BB adds the foreign-tax evidence
                        // record.
                        if (c.tranformacadealong(eebfds.textBox30.Text) > 0)
                        {
	                            ListadinamicaEform.Add(dt.DSP);
	                            ListadinamicaEform.Add("13");
	                            ListadinamicaEform.Add("EVIDENCIA 42");
	                            ListadinamicaEform.Add("Evidence of Tax Paid in Foreign Country");
	                            ListadinamicaEform.Add("");
	                            ListadinamicaEform.Add("Reason: Schedule BB, Part III, Line 1");
	                            ListadinamicaEform.Add("");
	                            ListadinamicaEform.Add("");
	                            ListadinamicaEform.Add("");
	                            ListadinamicaEform.Add("");
	                            ListadinamicaEform.Add("");
	                            ListadinamicaEform.Add("");
	                            ListadinamicaEform.Add("");
                            }
                            // The 480.6 EC block runs inside a try whose catch is empty. Any
                            // exception, such as a record shorter than the offsets read below,
                            // drops its remaining checks without a message and skips Close.
                            string[] dgs1f35e = new string[300];
		                    try
		                    {
		                        automlib.Form4806EC frm4806 = new automlib.Form4806EC();
                                frm4806.Clientid = Clientid;
                                frm4806.Servidor = Servidor;
		                        // estadopersonalfinalano "1" and the shared Heading are set before
		                        // carga. sumaparaexpo must run before the three no-efile flags and
		                        // the dynamic list are read.
		                        frm4806.estadopersonalfinalano = "1";
                                frm4806.Heading = Heading;
                                frm4806.carga();
                                frm4806.sumaparaexpo();

                                // NoefileID adds the missing member social security message, and
                                // NoefileIDControl adds the invalid original control number
                                // message.
                                if (frm4806.NoefileID == true)
                                {
                                    j++;
                                    condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                                    verificador = false; j++;
                                    condicion[j] = "FALTA SS MIEMBRO EN COMPROVANTE 480.6 EC ";
                                }
                                if (frm4806.NoefileIDControl == true)
                                {
                                    j++;
                                    condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                                    verificador = false; j++;
                                    condicion[j] = "NUMERO DE CONTROL ORIGINAL INVALIDO   480.6 EC ";
                                }
                                // Noefile adds the two-line year-end message and also marks the
                                // return as not e-fileable through CKNOEFILE and dataNOefile[1].
                                if (frm4806.Noefile)
                                {
                                    j++;
                                    condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                                    verificador = false; j++;
                                    condicion[j] = "PARTICIPACION DISTRIBUIBLE EN ENTIDAD CON CIERRE "; j++;
                                    condicion[j] = " DE AÑO DISTINTO AL 31/DIC";
                                    CKNOEFILE = true; dataNOefile[1] = "1";
                                }

                                // The dynamic list is copied into a new array sized to its count,
                                // so the check loop reads a snapshot of the list.
                                dgs1f35e = new string[frm4806.cadenadinamica.Count];
		                        frm4806.cadenadinamica.CopyTo(dgs1f35e);
		                        // hh1 stays true when no dt.DSP entry is found, meaning no 480.6
		                        // EC form exists. hh turns false as soon as any form has a bad
		                        // control number.
		                        bool hh = true;
		                        bool hh1 = true;
		                        if (dgs1f35e != null)
		                        {
			                        for (int i = 0; i < dgs1f35e.Length; i++)
			                        {
				                        if (dgs1f35e[i].ToString() == dt.DSP)
				                        {
					                        hh1 = false;
					                        // Offsets are relative to the dt.DSP entry. i+20 is
					                        // the control number, which must be nine characters
					                        // after trimming and must not start with "9". For
					                        // example, "123456789" passes, while "912345678" and
					                        // "12345678" fail.
					                        if (dgs1f35e[i + 20].Trim().Length != 9)
					                        {
						                        hh = false;
					                        }
					                        if (dgs1f35e[i + 20].StartsWith("9"))
					                        {
						                        hh = false;
					                        }
                                            // Entries i+133 to i+135 are the form choices, and the
                                            // last one equal to "1" wins. If none is "1", the
                                            // message is added and its separator is written after
                                            // it.
                                            valor = "";
                                            if (dgs1f35e[i + 133] == "1") { valor = "1"; }
                                            if (dgs1f35e[i + 134] == "1") { valor = "2"; }
                                            if (dgs1f35e[i + 135] == "1") { valor = "3"; }
                                            if (valor == "")
                                            {
                                                verificador = false; j++;
                                                condicion[j] = "Inf6EC Falta marcar FORMULARIO CON RESPECTO AL CUAL SE PREPARA INFORMATIVA"; j++;
                                                condicion[j] = "---------------------------------------------";
                                            }
                                            // Entries i+145 and i+146 are the status choices,
                                            // handled the same way: at least one must equal "1".
                                            valor = "";
                                            if (dgs1f35e[i + 145] == "1") { valor = "1"; }
                                            if (dgs1f35e[i + 146] == "1") { valor = "2"; }
                                            if (valor == "")
                                            {
                                                verificador = false; j++;
                                                condicion[j] = "Inf6EC Falta marcar Pregunta C  ESTATUS (C) Y PARTICIPACION (D)"; j++;
                                                condicion[j] = "---------------------------------------------";
                                            }
                                            // Entry i+28 is the merchant registry number, which is
                                            // accepted when empty or exactly eleven characters
                                            // long. For example, ten characters fail and add the
                                            // three-entry message.
                                            bool registrocorrecto = false;
                                            if (dgs1f35e[i + 28] == "") { registrocorrecto = true; }
                                            if (dgs1f35e[i + 28].Length == 11) { registrocorrecto = true; }

                                            if (registrocorrecto != true)
                                            {
                                                j++; condicion[j] = "---------------------------------------------";
                                                verificador = false; j++;
                                                condicion[j] = "ERROR EN COMPROBANTE Inf6EC P1  Número de registro de comerciante de la entidad  deve tener 11 caracteres";
                                                j++;
                                                condicion[j] = "---------------------------------------------";
                                            }

				                        }
			                        }
                                    // Only one missing-form message and one control-number message
                                    // are added for the whole list, however many forms fail.
                                    if (hh1)
                                    {
                                        verificador = false; j++;
                                        condicion[j] = "Falta Forma  Formulario 480.6EC - Falta,"; j++;
                                        condicion[j] = "---------------------------------------------";
                                    }
                                    if (hh == false)
                                    {
                                        verificador = false; j++;
                                        condicion[j] = "Formulario 480.6EC - Numero de Control No deve Contener espacios,"; j++;
                                        condicion[j] = "Debe contener 9 caracteres numéricos. El primer número no puede ser 9.";
                                    }
			                        
		                        }
                                frm4806.Close();
		                    }
		                    catch (System.Exception)
		                    {
		                    }
                            // anejodconducto and FormIEcond are only run through their load method
                            // and closed. No value is read back from them, and their exceptions
                            // are ignored.
                            try
                            {
                                anejodconducto frm4806 = new anejodconducto();
                                frm4806.Ano = Ano;
                                frm4806.Clientid = Clientid;
                                frm4806.Servidor = Servidor;
                                frm4806.EfileConfirmado = 2;
                                frm4806.Carga();
                                frm4806.Close();
                            }
                            catch (System.Exception)
                            {
                            }
                            // Conducto true is set before carga. After suma_de_anejos_axportar,
                            // the missing prior-depreciation flag and the missing-class flag each
                            // add a message without a separator.
                            try
                            {
                                automlib.AnejoEProto frm4806 = new automlib.AnejoEProto();
                                frm4806.Ano = Ano;
                                frm4806.Clientid = Clientid;
                                frm4806.Conducto = true;
                                frm4806.Servidor = Servidor;
                                frm4806.carga();
                                frm4806.suma_de_anejos_axportar();
                                if (frm4806.Faltaacumulada == true)
                                {
                                    verificador = false; j++;
                                    condicion[j] = "ANEJO E Falta Depreciación reclamada en años anteriores";
                                }
                                if (frm4806.NoifileClase == true)
                                {
                                    verificador = false; j++;
                                    condicion[j] = "ANEJO E Falta  Clase O LA DESCRIPCION DEVE TENER MAS DE 2 CARACTERES";
                                }
                                frm4806.Close();
                            }
		                    catch
		                    {
		                    }

                            try
                            {
                                FormIEcond ee = new FormIEcond();
                                ee.Ano = Ano;
                                ee.EfileConfirmado = 2;
                                ee.Servidor = Servidor;
                                ee.clienteauasarse = Clientid;
                                ee.carga();
                                ee.Close();
                            }
                            catch (System.Exception)
                            {
                            }
                            // UsarCO false and EfileConfirmado 2 are set before carga. After
                            // sumaparaexpo, TieneeU adds the twenty-four-entry Anejo U record.
                            // Exceptions pass "O" to c.trampa.
                            try
                            {
                                automlib.anejoU frm4806 = new automlib.anejoU();
                                frm4806.Ano = Ano;
                                frm4806.Clientid = Clientid;
                                frm4806.Servidor = Servidor;
                                frm4806.Heading = Heading ;
                                frm4806.EfileConfirmado = 2;
                                frm4806.UsarCO = false;
                                frm4806.carga();
                                frm4806.sumaparaexpo();
                                if (frm4806.TieneeU == true)
                                {
                                    ListadinamicaEform.Add(dt.DSP);
                                    ListadinamicaEform.Add("12");
                                    ListadinamicaEform.Add("EVIDENCIA 43");
                                    ListadinamicaEform.Add("Anejo U,  ");
                                    ListadinamicaEform.Add("Anejo U Anejo U Net Income Attributable to Puerto Rico Sources Pursuant to Section");
                                    ListadinamicaEform.Add("1123(F) of the Puerto Rico Internal Revenue Code of 1994, as Amended");
                                    ListadinamicaEform.Add("");
                                    ListadinamicaEform.Add("");
                                    ListadinamicaEform.Add("");
                                    ListadinamicaEform.Add("");
                                    ListadinamicaEform.Add("");
                                    ListadinamicaEform.Add("");
                                    ListadinamicaEform.Add("");
                                    ListadinamicaEform.Add("");
                                    ListadinamicaEform.Add("");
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
                                frm4806.Close();
                            }
                            catch (System.Exception)
                            {
                                c.trampa("O");
                            }

                            // Under NATURAL, a Heading[13] value of 2 or more fails and blocks
                            // e-filing with the wrong-month message.
                            if (a == true)
                            {
                                if (c.tranformacadealong(Heading[13]) > 1)
                                {
                                    j++;
                                    condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                                    verificador = false; j++;
                                    condicion[j] = "NO PERMITIDO EFILE RAZON  PERIODO MES INCORECTO PARA SELECCIONAR NATURAL";
                                }
                            }

                            // Anejo V records are read from the file named by Clientid plus
                            // dt.AnejoV, and a null result skips the whole check. These loops are
                            // outside any inner try, so an entry list cut short after a dt.DSP
                            // marker throws into the outer catch.
                            string[] cadena007 = c.BinRecordLectorI(Clientid + dt.AnejoV, Servidor);
                            if (cadena007 != null)
                            {
                                valeeano = 0;

                                System.Collections.Generic.List<string> valoress = new System.Collections.Generic.List<string>();

                                // The first pass gathers the distinct values found at i+8 after
                                // each marker; these values group the records.
                                for (int i = 0; i < cadena007.Length; i++)
                                {
                                    if (dt.DSP == cadena007[i])
                                    {
                                        if(valoress.Contains(cadena007[i + 8])==false)
                                      {
                                       valoress.Add(cadena007[i + 8]);
                                       }
                                    }
                                }

                                // For each group, the amounts at i+2 through i+5 of all its
                                // records are summed, and only a group with a positive total has
                                // its dates checked. For example, a group with one record of 100,
                                // 0, 0, 0 and another of all zeros totals 100, so both records
                                // need a valid date.
                                for (int g = 0; g < valoress.Count; g++)
                                {
                                    valeeano = 0;

                                    for (int i = 0; i < cadena007.Length; i++)
                                    {
                                        if (dt.DSP == cadena007[i] && valoress[g].ToString() == cadena007[i + 8])
                                        {
                                            valeeano = valeeano + c.tranformacadealong(cadena007[i + 2]);
                                            valeeano = valeeano + c.tranformacadealong(cadena007[i + 3]);
                                            valeeano = valeeano + c.tranformacadealong(cadena007[i + 4]);
                                            valeeano = valeeano + c.tranformacadealong(cadena007[i + 5]);

                                        }
                                    }
 
                                    if (valeeano>0)
                                    {
                                        for (int i = 0; i < cadena007.Length; i++)
                                        {
                                            if (dt.DSP == cadena007[i] && valoress[g].ToString() == cadena007[i + 8])
                                            {
                                                valor = "";
                                                int eee = c.tranformacadeainte(Ano);
                                                valor = "";
                                                valor = cadena007[i + 1];
                                                eee = c.tranformacadeainte(Ano);
                                                // The date at i+1 is converted with Ano plus twenty
                                                // as the reference year. An empty result adds the
                                                // missing-or-bad loss-date message, once for each
                                                // failing record.
                                                eee = eee + 20;
                                                valor = fc.fConviertedd_mm_YYaCCYY_MM_DDE(valor, eee.ToString());
                                                if (valor == "")
                                                {
                                                    j++;
                                                    condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                                                    verificador = false; j++;
                                                    condicion[j] = "ANEJO V FALTA CAMPO Fecha de perdida o formato malo";
                                                }
                                            }
                                        }

                                    }
                                     
                                }
                                
                            }
                            // anejoQ receives the shared Heading and EfileConfirmado 2 before
                            // carga and sumaparaexpo are called.
                            automlib.anejoQ ghfghffgh = new automlib.anejoQ();
                            ghfghffgh.estadopersonalfinalano = "1";
                            ghfghffgh.Heading = Heading;
                            ghfghffgh.Ano = Ano;
                            ghfghffgh.EfileConfirmado = 2;
                            ghfghffgh.Servidor = Servidor;
                            ghfghffgh.Clientid = Clientid;
                            ghfghffgh.carga();
                            ghfghffgh.sumaparaexpo();
                            // Either Anejo Q flag blocks electronic filing. Each adds its own
                            // two-line message, sets CKNOEFILE and writes "1" to dataNOefile[7].
                            if (ghfghffgh.noefilepoqrazon4_2 == true)
                            {
                                verificador = false; j++;
                                condicion[j] = "Anejo Q no permitido para transferencia electronica";
                                j++;
                                condicion[j] = "TIENE Desarrollo Turístico (Ley 78-1993)  , ";
                                CKNOEFILE = true; dataNOefile[7] = "1";
                            }
                            if (ghfghffgh.noefilepoQ == true)
                            {
                                verificador = false; j++;
                                condicion[j] = "Anejo Q no permitido para transferencia electronica";
                                j++;
                                condicion[j] = "TIENE Desarrollo    Agricultura (Ley 225-1995), ";
                                CKNOEFILE = true; dataNOefile[7] = "1";
                            }

                            ghfghffgh.carga();
                            // After sumaparaexpo, each non-zero salidaparad, salidaparad2 or
                            // Retenido on anejoQ1 adds the same Schedule Q1 record, so up to three
                            // identical records can be appended.
                            automlib.anejoQ1 ghfghffghd = new automlib.anejoQ1();
	                        ghfghffghd.Ano = Ano;
	                        ghfghffghd.Servidor = Servidor;
	                        ghfghffghd.Clientid = Clientid;
	                        ghfghffghd.EfileConfirmado = 2;
	                        ghfghffghd.carga();
	                        ghfghffghd.sumaparaexpo();


                            if (ghfghffghd.salidaparad != 0)
                            {
                                ListadinamicaEform.Add(dt.DSP);
                                ListadinamicaEform.Add("25");
                                ListadinamicaEform.Add("EVIDENCIA ");
                                ListadinamicaEform.Add("Evidence of Certificate Issued by Secretary of Treasury");
                                ListadinamicaEform.Add("Schedule Q1");
                                ListadinamicaEform.Add("");
                                ListadinamicaEform.Add("");
                                ListadinamicaEform.Add("");
                                ListadinamicaEform.Add("");
                                ListadinamicaEform.Add("");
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
                            if (ghfghffghd.salidaparad2 != 0)
                            {
                                ListadinamicaEform.Add(dt.DSP);
                                ListadinamicaEform.Add("25");
                                ListadinamicaEform.Add("EVIDENCIA ");
                                ListadinamicaEform.Add("Evidence of Certificate Issued by Secretary of Treasury");
                                ListadinamicaEform.Add("Schedule Q1");
                                ListadinamicaEform.Add("");
                                ListadinamicaEform.Add("");
                                ListadinamicaEform.Add("");
                                ListadinamicaEform.Add("");
                                ListadinamicaEform.Add("");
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
                            if (ghfghffghd.Retenido != 0)
                            {
                                ListadinamicaEform.Add(dt.DSP);
                                ListadinamicaEform.Add("25");
                                ListadinamicaEform.Add("EVIDENCIA ");
                                ListadinamicaEform.Add("Evidence of Certificate Issued by Secretary of Treasury");
                                ListadinamicaEform.Add("Schedule Q1");
                                ListadinamicaEform.Add("");
                                ListadinamicaEform.Add("");
                                ListadinamicaEform.Add("");
                                ListadinamicaEform.Add("");
                                ListadinamicaEform.Add("");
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
                            ghfghffghd.Close();


                            valeeano = 0;
                            // Choosing the optional contribution in checkBox126 requires AnejoBB
                            // to report data; otherwise the Anejo BB message is added.
                            if (ef==true && qep == false)
                            {
                                j++;
                                condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                                verificador = false; j++;
                                condicion[j] = "MARCO contribución opcional de la Sección 1071.10 o 1115.11 del Código (Someta Anejo BB Entidad Conducto)  ANEJO  BB PERO NO LLENO EL ANEJO BB verificar ";
                            }

                            bool ertt = false;

                            // ans is set up with UsarCO false and TipoPlanilla 1. After carga, its
                            // text boxes 4, 5 and 6 decide ertt: any one of them non-empty means
                            // Anejo R has data.
                            anejoRCond ans = new anejoRCond();
                            ans.Clientid = Clientid;
                            ans.UsarCO = false;
                            ans.TipoPlanilla = 1;
                            ans.Servidor = Servidor;
                            ans.carga();
                            int rir = 0;
                            // rir counts the dt.DSP markers in the file named Clientid + "c1" +
                            // dt.AnejoR, that is, the Anejo R1 records. A null read leaves it at
                            // zero.
                            string[] datruri = c.BinRecordLector(Clientid + "c1" + dt.AnejoR, Servidor);
                            if (datruri != null)
                            {
                                for (int i = 0; i < datruri.Length; i++)
                                {
                                    if (dt.DSP == datruri[i])
                                    {
                                        rir = rir + 1;
                                    }
                                }
                            }
                            if (ans.textBox4.Text != "")
                            {
                                ertt = true;
                                if(ans.textBox1.Text!=""){ertt = true;}
                            }
                                                if (ans.textBox5.Text != "")
                                                {
                                                    ertt = true;
                                                    if (ans.textBox3.Text != "") { ertt = true; }
                                                }
                                                if (ans.textBox6.Text != "")
                                                {
                                                    ertt = true;
                                                }
                            ans.Close();
                            if (recondicion == true && ertt == false)
                            {
                                j++;
                                condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                                verificador = false; j++;
                                condicion[j] = "Falta Llenar Anejo R Contesto si en Página 5, Parte XII Pregunta 13";
                            }
                            // Anejo R data with no R1 record adds the R1 message.
                            if (ertt == true && rir==0)
                            {
                                j++;
                                condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                                verificador = false; j++;
                                condicion[j] = "Falta Llenar Anejo R1 ";
                            }
                            // Detalle8 records come from cadenadinamica. i+1 is converted with
                            // Ano, and i+3 and i+6 with the fixed year text "2035". One failing
                            // date sets dsd, and a single message covers all records. Reading past
                            // the end of the list throws and goes to c.trampa without a message.
                            try
                            {
                                automlib.Detalle8 ffftt = new automlib.Detalle8();
                                ffftt.Ano = Ano;
                                ffftt.Clientid = Clientid;
                                ffftt.Servidor = Servidor;
                                ffftt.Heading = Heading;
                                ffftt.EfileConfirmado = 2;
                                ffftt.carga();
                                int dsd = 0;

                                for (int i = 0; i < ffftt.cadenadinamica.Count; i++)
                                {
                                    if (dt.DSP == ffftt.cadenadinamica[i].ToString())
                                    {
                                        valor = "";
                                        valor = ffftt.cadenadinamica[i + 1].ToString();
                                        valor = fc.fConviertedd_mm_YYaCCYY_MM_DDE(valor.ToString(), Ano);
                                        if (valor == "")
                                        {
                                            dsd = 1;

                                        }
                                        valor = "";
                                        valor = ffftt.cadenadinamica[i + 3].ToString();
                                        valor = fc.fConviertedd_mm_YYaCCYY_MM_DDE(valor.ToString(), "2035");
                                        if (valor == "")
                                        {

                                            dsd = 1;
                                        }
                                        valor = "";
                                        valor = ffftt.cadenadinamica[i + 6].ToString();
                                        valor = fc.fConviertedd_mm_YYaCCYY_MM_DDE(valor.ToString(), "2035");
                                        if (valor == "")
                                        {

                                            dsd = 1;
                                        }
                                    }
                                }
                                if (dsd == 1)
                                {
                                    j++;
                                    condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                                    verificador = false; j++;
                                    condicion[j] = "DETALLE 8 Falta FECHA O FECHA INCORRECTA ";
                                }
                                ffftt.Close();
                              }
                            catch (System.Exception)
                            {
                                c.trampa("O");
                            }
                            // With e set from Heading[36], an empty Detalle1 list view adds the
                            // message asking for the amendment reason.
                            try
                            {
                                automlib.Detalle1 ffftt = new automlib.Detalle1();
                                ffftt.Ano = Ano;
                                ffftt.Clientid = Clientid;
                                ffftt.Servidor = Servidor;
                                ffftt.Heading = Heading;
                                ffftt.EfileConfirmado = 2;
                                ffftt.carga();
                                if (e == true && ffftt.listView1.Items.Count == 0)
                                {
                                    j++;
                                    condicion[j] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                                    verificador = false; j++;
                                    condicion[j] = " Deberá proveer plantilla (Detalle1) para incluir razón por la cual se enmienda la planilla.";
                                }
                                ffftt.Close();
                            }
                            catch (System.Exception)
                            {
                                c.trampa("O");
                            }
                            // DetalleCon22 is given a fixed numeroderecord, run through carga and
                            // closed. Nothing is read back from it.
                            try
                            {
                                automlib.DetalleCon22 ffftt = new automlib.DetalleCon22();
                                ffftt.Ano = Ano;
                                ffftt.Clientid = Clientid;
                                ffftt.Servidor = Servidor;
                                ffftt.Heading = Heading;
                                ffftt.EfileConfirmado = 2;
                                ffftt.numeroderecord = "tttytyty";
                                ffftt.carga();
                                ffftt.Close();
                            }
                            catch (System.Exception)
                            {
                                c.trampa("O");
                            }

                    // predaCD 2 forces the SC 6045 record even when neither checkBox215 nor
                    // checkBox119 is checked.
                    if (predaCD == 2)
                    {
                        cbreteycierreRiy = true;
                    }
                    if (cbreteycierreRiy == true)
                    {
                        // In this record the label position holds an empty string, and the
                        // evidence name and description are shifted one entry later than in most
                        // other records.
                        ListadinamicaEform.Add(dt.DSP);
                        ListadinamicaEform.Add("30");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("EVIDENCIA numero 8");
                        ListadinamicaEform.Add("Encabezado Página 1");
                        ListadinamicaEform.Add("En los casos de sociedades, si la entidad indicó que es la primera planilla");
                        ListadinamicaEform.Add(" que rinde como sociedad, deberá incluir el Modelo SC 6045 completado y firmado.");
                        ListadinamicaEform.Add("");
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
                    // nesesitaestado adds the audited-statements record and then clears aa, so the
                    // AUP record below is not added in the same run.
                    if (nesesitaestado == true)
                    {
                            ListadinamicaEform.Add(dt.DSP);
                            ListadinamicaEform.Add("11");
                            ListadinamicaEform.Add("EVIDENCIA 1");
                            ListadinamicaEform.Add("Requisito de Estados Financieros Auditados");
                            ListadinamicaEform.Add("Si la entidad generó un volumen de ingresos durante un año contributivo igual o mayor de $10 millones");
                            ListadinamicaEform.Add("deberá acompañar con la planilla los estados financieros que ");
                            ListadinamicaEform.Add("reflejen el resultado de las operaciones para el año contributivo. ");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");
                            ListadinamicaEform.Add("");

                            aa = false;

                    }

                    // aa, set by any box in the AUP group, adds the AUP record.
                    if (aa == true)
                    {
                        ListadinamicaEform.Add(dt.DSP);
                        ListadinamicaEform.Add("5");
                        ListadinamicaEform.Add("EVIDENCIA 4");
                        ListadinamicaEform.Add("Requisito de Informe de Procedimientos Previamente Acordados ");
                        ListadinamicaEform.Add("Al marcar parte    procedimientos previamente acordados (AUP) firmados por un CPA con");
                        ListadinamicaEform.Add(" firmados por un CPA con licencia de Puerto Rico   Aproximadamente 20 páginas");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");

                    }
                // The evidence list is saved on every run that reaches this point, pass or fail,
                // under clien + "helpc" + dt.AnejDETA12. clien is Clientid's backing field, so a
                // null client id has already become a single space here.
                ListadinamicaEform.TrimExcess();
                string[] near = new string[ListadinamicaEform.Count];
                ListadinamicaEform.CopyTo(near);
                c.Guardadatabin(near, clien + "helpc" + dt.AnejDETA12, Servidor);

                // The trial export runs only when no rule has failed.
                if (verificador == true)
                { 
                    string sdf = "203.0.113.10";
                    // The payment date in efs is set to today's date from fc before efs is passed
                    // to the exporter.
                    efs.fechapagoarealisar = fc.fechahuyYYYY_MM_DD();
                    // Deletes the earlier test file before a new export is written.
                    c.killdat("g" + Heading[10] + "test.xml", 0, Servidor);


                    // ClassXLMLConduct receives the version strings, the preparer type and the
                    // server. Prueva true marks the run as a test, and Guarda_condu writes "g" +
                    // Heading[10] + "test.xml" from Heading, Ano and efs.
                    Garmebex.ClassXLMLConduct gghhddhh = new Garmebex.ClassXLMLConduct();
                    gghhddhh.TFormVersion = TFormVersion;
                    gghhddhh.TSoftwareVersion = TSoftwareVersion;
                    gghhddhh.ipsdresss = sdf;
                    gghhddhh.TipopreparadorEsp1ind2 = ESpecialista;
                    gghhddhh.Servidor = Servidor;
                    gghhddhh.Prueva = true;
                    gghhddhh.Guarda_condu("g" + Heading[10] + "test.xml", Clientid, Heading, Ano, efs);
                    // Non-empty listaqerrores1 fails the return. The text is copied into condicion
                    // in pieces of at most 120 characters, up to four pieces, so anything past 480
                    // characters is not shown.
                    if ("" != gghhddhh.listaqerrores1)
                    {
                        j++;
                        condicion[j] = "---------------------------------------------------------------------------------------------------";
                        verificador = false; j++;
                        string cxc = gghhddhh.listaqerrores1;
                        if (cxc.Length <= 120)
                        {
                            condicion[j] = cxc;
                        }
                        // Example with a 300-character text: the first piece is characters 0 to
                        // 119; yt is 180, capped to 120, for the second piece; trt is 60 for the
                        // third piece; and the 360 branch is skipped.
                        if (cxc.Length > 120)
                        {
                            j++;
                            condicion[j] = cxc.Substring(0, 120);
                            int yt = 0;
                            yt = cxc.Length - 120;
                            if (yt > 120)
                            {
                                yt = 120;
                            }
                            j++;
                            condicion[j] = cxc.Substring(120, yt);
                        }
                        int trt = 0;

                        if (cxc.Length > 240)
                        {
                            j++;
                            trt = cxc.Length - 240;
                            if (trt > 120)
                            {
                                trt = 120;
                            }
                            condicion[j] = cxc.Substring(240, trt);
                        }
                        if (cxc.Length > 360)
                        {
                            j++;
                            trt = cxc.Length - 360;
                            if (trt > 120)
                            {
                                trt = 120;
                            }
                            condicion[j] = cxc.Substring(360, trt);
                        }
                    }
                }




            // false if any rule or the trial export failed; otherwise true.
            return verificador;



        }
        catch (System.Exception ex)
        {
            // Reached by any exception not caught by an inner block. The message goes to c.trampa,
            // all collected messages are discarded in favour of the single general error at index
            // 1, and the run is reported as failed. Evidence records appended before the exception
            // stay in ListadinamicaEform but are not saved.
            c.trampa(ex.Message);
            condicion = new string[10];
            condicion[1] = "ERROR GENERAL DE DATA";
            return false;
        }
    }
   
    /// <summary>
    /// Maps an upper-case country name to a numeric code string by exact, case-sensitive comparison
    /// with no trimming. The checks are independent ifs rather than else-ifs, so every name is
    /// compared even after a match; the names are distinct, so at most one matches. An empty name
    /// gives "0", "UNKNOWN" gives "999", and any other text, such as "Canada" or " CANADA", gives
    /// an empty string.
    /// </summary>
    string codigopais(string pais)
      {

            string dxaaf = "";
            // An empty input is the only case that returns "0". A null input matches nothing and
            // returns the empty string.
            if (pais == "")
            {
                dxaaf = "0";
            }
            if (pais == "AFGHANISTAN")
            {
                dxaaf = "1";
            }
            if (pais == "ALBANIA")
            {
                dxaaf = "4";
            }
            if (pais == "ALGERIA")
            {
                dxaaf = "7";
            }
            if (pais == "ANDORRA")
            {
                dxaaf = "10";
            }
            if (pais == "ANGOLA")
            {
                dxaaf = "13";
            }
            if (pais == "ANGUILLA")
            {
                dxaaf = "16";
            }
            if (pais == "ANTARCTICA")
            {
                dxaaf = "19";
            }
            if (pais == "ANTIGUA AND BERBUDA")
            {
                dxaaf = "22";
            }
            if (pais == "ARGENTINA")
            {
                dxaaf = "25";
            }
            if (pais == "ARMENIA")
            {
                dxaaf = "28";
            }
            if (pais == "ARUBA")
            {
                dxaaf = "31";
            }
            if (pais == "ASHMORE AND CARTIER")
            {
                dxaaf = "34";
            }
            if (pais == "AUSTRALIA")
            {
                dxaaf = "37";
            }
            if (pais == "AUSTRIA")
            {
                dxaaf = "40";
            }
            if (pais == "AZERBAIJAN")
            {
                dxaaf = "43";
            }
            if (pais == "AZORES")
            {
                dxaaf = "46";
            }
            if (pais == "BAHAMAS")
            {
                dxaaf = "49";
            }
            if (pais == "BAHRAIN")
            {
                dxaaf = "52";
            }
            if (pais == "BAKER ISLAND")
            {
                dxaaf = "55";
            }
            if (pais == "BANGLADESH")
            {
                dxaaf = "58";
            }
            if (pais == "BARBADOS")
            {
                dxaaf = "61";
            }
            if (pais == "BASSAS DA INDIA")
            {
                dxaaf = "64";
            }
            if (pais == "BELARUS")
            {
                dxaaf = "67";
            }
            if (pais == "BELGIUM")
            {
                dxaaf = "70";
            }
            if (pais == "BELIZE")
            {
                dxaaf = "73";
            }
            if (pais == "BENIN")
            {
                dxaaf = "76";
            }
            if (pais == "BERMUDA")
            {
                dxaaf = "79";
            }
            if (pais == "BHUTAN")
            {
                dxaaf = "82";
            }
            if (pais == "BIRKINA FASO")
            {
                dxaaf = "85";
            }
            if (pais == "BOLIVIA")
            {
                dxaaf = "88";
            }
            if (pais == "BOSNIA-HERZEGOVINA")
            {
                dxaaf = "91";
            }
            if (pais == "BOTWSANA")
            {
                dxaaf = "94";
            }
            if (pais == "BOUVET ISLAND")
            {
                dxaaf = "97";
            }
            if (pais == "BRAZIL")
            {
                dxaaf = "100";
            }
            if (pais == "BRITISH INDIAN OCEAN")
            {
                dxaaf = "103";
            }
            if (pais == "BRUNEI")
            {
                dxaaf = "106";
            }
            if (pais == "BULGARIA")
            {
                dxaaf = "109";
            }
            if (pais == "BURKINA")
            {
                dxaaf = "112";
            }
            if (pais == "BURMA")
            {
                dxaaf = "115";
            }
            if (pais == "BURUNDI")
            {
                dxaaf = "118";
            }
            if (pais == "BYELO SSR")
            {
                dxaaf = "121";
            }
            if (pais == "CAMBODIA")
            {
                dxaaf = "124";
            }
            if (pais == "CAMEROON")
            {
                dxaaf = "127";
            }
            if (pais == "CANADA")
            {
                dxaaf = "130";
            }
            if (pais == "CANARY ISLANDS")
            {
                dxaaf = "133";
            }
            if (pais == "CAPE VERDE")
            {
                dxaaf = "136";
            }
            if (pais == "CAYMAN ISLANDS")
            {
                dxaaf = "139";
            }
            if (pais == "CENTRAL AFRICAN REPU")
            {
                dxaaf = "142";
            }
            if (pais == "CHAND")
            {
                dxaaf = "145";
            }
            if (pais == "CHILE")
            {
                dxaaf = "148";
            }
            if (pais == "CHINA")
            {
                dxaaf = "151";
            }
            if (pais == "CHRISTMAS ISLAND (IN")
            {
                dxaaf = "154";
            }
            if (pais == "CHRISTMAS ISLAND (PA")
            {
                dxaaf = "157";
            }
            if (pais == "CLIPPERTON ISLAND")
            {
                dxaaf = "160";
            }
            if (pais == "COCOS(KEELING) ISLAN")
            {
                dxaaf = "163";
            }
            if (pais == "COLOMBIA")
            {
                dxaaf = "166";
            }
            if (pais == "COMOROS")
            {
                dxaaf = "169";
            }
            if (pais == "CONGO")
            {
                dxaaf = "172";
            }
            if (pais == "COOK ISLANDS")
            {
                dxaaf = "175";
            }
            if (pais == "CORAL SEA ISLANDS TE")
            {
                dxaaf = "178";
            }
            if (pais == "CORSICA")
            {
                dxaaf = "181";
            }
            if (pais == "COSTA RICA")
            {
                dxaaf = "184";
            }
            if (pais == "COTE D IVOIRE")
            {
                dxaaf = "187";
            }
            if (pais == "CROATIA")
            {
                dxaaf = "190";
            }
            if (pais == "CUBA")
            {
                dxaaf = "193";
            }
            if (pais == "CYPRUS")
            {
                dxaaf = "196";
            }
            if (pais == "CZECH REPUBLIC")
            {
                dxaaf = "199";
            }
            if (pais == "DEM KAMPUC")
            {
                dxaaf = "202";
            }
            if (pais == "DEM YEMEN")
            {
                dxaaf = "205";
            }
            if (pais == "DENMARK")
            {
                dxaaf = "208";
            }
            if (pais == "DJIBOUTI")
            {
                dxaaf = "211";
            }
            if (pais == "DOM REPUBLIC")
            {
                dxaaf = "214";
            }
            if (pais == "DOMINICA")
            {
                dxaaf = "217";
            }
            if (pais == "ECUADOR")
            {
                dxaaf = "220";
            }
            if (pais == "EGYPT")
            {
                dxaaf = "223";
            }
            if (pais == "EL SALVADOR")
            {
                dxaaf = "226";
            }
            if (pais == "EQUATORIAL GUINEA")
            {
                dxaaf = "229";
            }
            if (pais == "ERITREA")
            {
                dxaaf = "232";
            }
            if (pais == "ESTONIA")
            {
                dxaaf = "235";
            }
            if (pais == "ETHIOPIA")
            {
                dxaaf = "238";
            }
            if (pais == "EUROPA ISLAND")
            {
                dxaaf = "241";
            }
            if (pais == "FALKLAND ISLANDS")
            {
                dxaaf = "244";
            }
            if (pais == "FAROE ISLANDS")
            {
                dxaaf = "247";
            }
            if (pais == "FIJI")
            {
                dxaaf = "250";
            }
            if (pais == "FINLAND")
            {
                dxaaf = "253";
            }
            if (pais == "FRANCE")
            {
                dxaaf = "256";
            }
            if (pais == "FRENCH GUIANA")
            {
                dxaaf = "259";
            }
            if (pais == "FRENCH POLYNESIA")
            {
                dxaaf = "262";
            }
            if (pais == "FRENCH SOUTHERN AND")
            {
                dxaaf = "265";
            }
            if (pais == "GABON")
            {
                dxaaf = "268";
            }
            if (pais == "GAMBIA")
            {
                dxaaf = "271";
            }
            if (pais == "GAZA STRIP")
            {
                dxaaf = "274";
            }
            if (pais == "GEORGIA")
            {
                dxaaf = "277";
            }
            if (pais == "GERMANY")
            {
                dxaaf = "280";
            }
            if (pais == "GHANA")
            {
                dxaaf = "283";
            }
            if (pais == "GIBRALTAR")
            {
                dxaaf = "286";
            }
            if (pais == "GLORIOSO ISLANDS")
            {
                dxaaf = "289";
            }
            if (pais == "GREECE")
            {
                dxaaf = "292";
            }
            if (pais == "GREENLAND")
            {
                dxaaf = "295";
            }
            if (pais == "GRENADA")
            {
                dxaaf = "298";
            }
            if (pais == "GUADALOUPE")
            {
                dxaaf = "301";
            }
            if (pais == "GUATEMALA")
            {
                dxaaf = "304";
            }
            if (pais == "GUERNSEY")
            {
                dxaaf = "307";
            }
            if (pais == "GUINEA")
            {
                dxaaf = "310";
            }
            if (pais == "GUINEA-BISSAU")
            {
                dxaaf = "313";
            }
            if (pais == "GUYANA")
            {
                dxaaf = "316";
            }
            if (pais == "HAITI")
            {
                dxaaf = "319";
            }
            if (pais == "HEARD ISLAND & MCDON")
            {
                dxaaf = "322";
            }
            if (pais == "HONDURAS")
            {
                dxaaf = "325";
            }
            if (pais == "HONG KONG")
            {
                dxaaf = "328";
            }
            if (pais == "HOWLAND ISLAND")
            {
                dxaaf = "331";
            }
            if (pais == "HUNGARY")
            {
                dxaaf = "334";
            }
            if (pais == "ICELAND")
            {
                dxaaf = "337";
            }
            if (pais == "INDIA")
            {
                dxaaf = "340";
            }
            if (pais == "INDONESIA")
            {
                dxaaf = "343";
            }
            if (pais == "IRAN")
            {
                dxaaf = "346";
            }
            if (pais == "IRAQ")
            {
                dxaaf = "349";
            }
            if (pais == "IRAQ-SAUDI ARABIA NE")
            {
                dxaaf = "352";
            }
            if (pais == "IRELAND")
            {
                dxaaf = "355";
            }
            if (pais == "ISLE OF MAN")
            {
                dxaaf = "358";
            }
            if (pais == "ISRAEL")
            {
                dxaaf = "361";
            }
            if (pais == "ITALY")
            {
                dxaaf = "364";
            }
            if (pais == "IVORY CST")
            {
                dxaaf = "367";
            }
            if (pais == "JAMAICA")
            {
                dxaaf = "370";
            }
            if (pais == "JAN MAYAN")
            {
                dxaaf = "373";
            }
            if (pais == "JAPAN")
            {
                dxaaf = "376";
            }
            if (pais == "JERSEY")
            {
                dxaaf = "379";
            }
            if (pais == "JOHNSTON ATOLL")
            {
                dxaaf = "382";
            }
            if (pais == "JORDAN")
            {
                dxaaf = "385";
            }
            if (pais == "JUAN DE NOVA ISLAND")
            {
                dxaaf = "388";
            }
            if (pais == "KAZAKHSTAN")
            {
                dxaaf = "391";
            }
            if (pais == "KENYA")
            {
                dxaaf = "394";
            }
            if (pais == "KINGMAN REEF")
            {
                dxaaf = "397";
            }
            if (pais == "KIRIBATI")
            {
                dxaaf = "400";
            }
            if (pais == "KOREA")
            {
                dxaaf = "403";
            }
            if (pais == "KOREA, DPR (NORTH)")
            {
                dxaaf = "406";
            }
            if (pais == "KOREA, DPR (SOUTH)")
            {
                dxaaf = "409";
            }
            if (pais == "KUWAIT")
            {
                dxaaf = "412";
            }
            if (pais == "KYRGYZSTAN")
            {
                dxaaf = "415";
            }
            if (pais == "LAOS")
            {
                dxaaf = "418";
            }
            if (pais == "LATVIA")
            {
                dxaaf = "421";
            }
            if (pais == "LEBANON")
            {
                dxaaf = "424";
            }
            if (pais == "LEICHTENSTEIN")
            {
                dxaaf = "427";
            }
            if (pais == "LESOTHO")
            {
                dxaaf = "430";
            }
            if (pais == "LIBERIA")
            {
                dxaaf = "433";
            }
            if (pais == "LIBYA")
            {
                dxaaf = "436";
            }
            if (pais == "LITHUANIA")
            {
                dxaaf = "439";
            }
            if (pais == "LUXEMBOURG")
            {
                dxaaf = "442";
            }
            if (pais == "MACAU")
            {
                dxaaf = "445";
            }
            if (pais == "MACEDONIA")
            {
                dxaaf = "448";
            }
            if (pais == "MADAGASCAR")
            {
                dxaaf = "451";
            }
            if (pais == "MALAWI")
            {
                dxaaf = "454";
            }
            if (pais == "MALAYSIA")
            {
                dxaaf = "457";
            }
            if (pais == "MALDIVES")
            {
                dxaaf = "460";
            }
            if (pais == "MALI")
            {
                dxaaf = "463";
            }
            if (pais == "MALTA")
            {
                dxaaf = "466";
            }
            if (pais == "MARSHALL ISLANDS")
            {
                dxaaf = "469";
            }
            if (pais == "MARTINIQUE")
            {
                dxaaf = "472";
            }
            if (pais == "MAURITANIA")
            {
                dxaaf = "475";
            }
            if (pais == "MAURITIUS")
            {
                dxaaf = "478";
            }
            if (pais == "MEXICO")
            {
                dxaaf = "481";
            }
            if (pais == "MICRONESIA, FEDERATE")
            {
                dxaaf = "484";
            }
            if (pais == "MIDWAY ISLANDS")
            {
                dxaaf = "487";
            }
            if (pais == "MOLDOVA")
            {
                dxaaf = "490";
            }
            if (pais == "MONACO")
            {
                dxaaf = "493";
            }
            if (pais == "MONGOLIA")
            {
                dxaaf = "496";
            }
            if (pais == "MONTENEGRO")
            {
                dxaaf = "499";
            }
            if (pais == "MONTSERRAT")
            {
                dxaaf = "502";
            }
            if (pais == "MOROCCO")
            {
                dxaaf = "505";
            }
            if (pais == "MOZAMBIQUE")
            {
                dxaaf = "508";
            }
            if (pais == "NAMBIA")
            {
                dxaaf = "511";
            }
            if (pais == "NAURU")
            {
                dxaaf = "514";
            }
            if (pais == "NAVASSA ISLAND")
            {
                dxaaf = "517";
            }
            if (pais == "NEPAL")
            {
                dxaaf = "520";
            }
            if (pais == "NETHERLAND")
            {
                dxaaf = "523";
            }
            if (pais == "NETHERLAND ANTILLES")
            {
                dxaaf = "526";
            }
            if (pais == "NEW CALEDONIA")
            {
                dxaaf = "529";
            }
            if (pais == "NEW ZEALAND")
            {
                dxaaf = "532";
            }
            if (pais == "NICARAGUA")
            {
                dxaaf = "535";
            }
            if (pais == "NIGER")
            {
                dxaaf = "538";
            }
            if (pais == "NIGERIA")
            {
                dxaaf = "541";
            }
            if (pais == "NIUE")
            {
                dxaaf = "544";
            }
            if (pais == "NORFOLK ISLAND")
            {
                dxaaf = "547";
            }
            if (pais == "NORTHERN IRELAND")
            {
                dxaaf = "550";
            }
            if (pais == "NORTHERN MARIANA ISL")
            {
                dxaaf = "553";
            }
            if (pais == "NORWAY")
            {
                dxaaf = "556";
            }
            if (pais == "OMAN")
            {
                dxaaf = "559";
            }
            if (pais == "PAKISTAN")
            {
                dxaaf = "562";
            }
            if (pais == "PALMYRA ATOLL")
            {
                dxaaf = "565";
            }
            if (pais == "PANAMA")
            {
                dxaaf = "568";
            }
            if (pais == "PAPUA NEW GUINEA")
            {
                dxaaf = "571";
            }
            if (pais == "PARACEL ISLANDS")
            {
                dxaaf = "574";
            }
            if (pais == "PARAGUAY")
            {
                dxaaf = "577";
            }
            if (pais == "PERU")
            {
                dxaaf = "580";
            }
            if (pais == "PHILIPPINES")
            {
                dxaaf = "583";
            }
            if (pais == "PICTAIRN ISLAND")
            {
                dxaaf = "586";
            }
            if (pais == "POLAND")
            {
                dxaaf = "589";
            }
            if (pais == "PORTUGAL")
            {
                dxaaf = "592";
            }
            // "PUERTO RICO" has an entry here, unlike the place-of-incorporation check in
            // Cualifica, which rejects that literal.
            if (pais == "PUERTO RICO")
            {
                dxaaf = "595";
            }
            if (pais == "QATAR")
            {
                dxaaf = "598";
            }
            if (pais == "REUNION")
            {
                dxaaf = "601";
            }
            if (pais == "ROMANIA")
            {
                dxaaf = "604";
            }
            if (pais == "RUSSIA")
            {
                dxaaf = "607";
            }
            if (pais == "RWANDA")
            {
                dxaaf = "610";
            }
            if (pais == "SAMOA")
            {
                dxaaf = "613";
            }
            if (pais == "SAN MARINO")
            {
                dxaaf = "616";
            }
            if (pais == "SAO TOME  AND PRINCI")
            {
                dxaaf = "619";
            }
            if (pais == "SAUDI ARABIA")
            {
                dxaaf = "622";
            }
            if (pais == "SCOTLAND")
            {
                dxaaf = "625";
            }
            if (pais == "SENEGAL")
            {
                dxaaf = "628";
            }
            if (pais == "SERBIA")
            {
                dxaaf = "631";
            }
            if (pais == "SEYCHELLES")
            {
                dxaaf = "634";
            }
            if (pais == "SIERRA LEONE")
            {
                dxaaf = "637";
            }
            if (pais == "SINGAPORE")
            {
                dxaaf = "640";
            }
            if (pais == "SLOVAKIA")
            {
                dxaaf = "643";
            }
            if (pais == "SLOVENIA")
            {
                dxaaf = "646";
            }
            if (pais == "SOLOMON ISLANDS")
            {
                dxaaf = "649";
            }
            if (pais == "SOMALIA")
            {
                dxaaf = "652";
            }
            if (pais == "SOUTH AFRICA")
            {
                dxaaf = "655";
            }
            if (pais == "SOUTH GEORGIA AND SA")
            {
                dxaaf = "658";
            }
            if (pais == "SPAIN")
            {
                dxaaf = "661";
            }
            if (pais == "SPATRY ISLANDS")
            {
                dxaaf = "664";
            }
            if (pais == "SRI LANKA")
            {
                dxaaf = "667";
            }
            if (pais == "ST HELENA")
            {
                dxaaf = "670";
            }
            if (pais == "ST KITTS AND NEVIS")
            {
                dxaaf = "673";
            }
            if (pais == "ST LUCIA")
            {
                dxaaf = "676";
            }
            if (pais == "ST PIERRE AND MIQUEL")
            {
                dxaaf = "679";
            }
            if (pais == "ST VINCENT AND THE G")
            {
                dxaaf = "682";
            }
            if (pais == "SUDAN")
            {
                dxaaf = "685";
            }
            if (pais == "SURINAME")
            {
                dxaaf = "688";
            }
            if (pais == "SVALBARD")
            {
                dxaaf = "691";
            }
            if (pais == "SWAZILAND")
            {
                dxaaf = "694";
            }
            if (pais == "SWEDEN")
            {
                dxaaf = "697";
            }
            if (pais == "SWITZERLAND")
            {
                dxaaf = "700";
            }
            if (pais == "SYRIA")
            {
                dxaaf = "703";
            }
            if (pais == "TAIWAN")
            {
                dxaaf = "706";
            }
            if (pais == "TAJIKISTAN")
            {
                dxaaf = "709";
            }
            if (pais == "TANZANIA")
            {
                dxaaf = "712";
            }
            if (pais == "THAILAND")
            {
                dxaaf = "715";
            }
            if (pais == "TOBAGO")
            {
                dxaaf = "718";
            }
            if (pais == "TOGO")
            {
                dxaaf = "721";
            }
            if (pais == "TOKELAU")
            {
                dxaaf = "724";
            }
            if (pais == "TONGA")
            {
                dxaaf = "727";
            }
            if (pais == "TRINIDAD & TOBAGO")
            {
                dxaaf = "730";
            }
            if (pais == "TROMELIN")
            {
                dxaaf = "733";
            }
            if (pais == "TRUST TERRITORY PACI")
            {
                dxaaf = "736";
            }
            if (pais == "TUNISIA")
            {
                dxaaf = "739";
            }
            if (pais == "TURKEY")
            {
                dxaaf = "742";
            }
            if (pais == "TURKMENISTAN")
            {
                dxaaf = "745";
            }
            if (pais == "TURKS AND CAICOS ISL")
            {
                dxaaf = "748";
            }
            if (pais == "TUVALU")
            {
                dxaaf = "751";
            }
            if (pais == "UGANDA")
            {
                dxaaf = "754";
            }
            if (pais == "UKRAIN SSR")
            {
                dxaaf = "757";
            }
            if (pais == "UKRAINE")
            {
                dxaaf = "760";
            }
            if (pais == "UNITED ARAB EMIRATES")
            {
                dxaaf = "763";
            }
            if (pais == "UNITED KINGDOM")
            {
                dxaaf = "766";
            }
            // Only the full name "UNITED STATES" matches; abbreviations such as "USA" fall through
            // to the empty string.
            if (pais == "UNITED STATES")
            {
                dxaaf = "769";
            }
            if (pais == "URUGUAY")
            {
                dxaaf = "772";
            }
            if (pais == "USSR")
            {
                dxaaf = "775";
            }
            if (pais == "UZBEKISTAN")
            {
                dxaaf = "778";
            }
            if (pais == "VANUATU")
            {
                dxaaf = "781";
            }
            if (pais == "VATICAN CITY")
            {
                dxaaf = "784";
            }
            if (pais == "VENEZUELA")
            {
                dxaaf = "787";
            }
            if (pais == "VIET NAM")
            {
                dxaaf = "790";
            }
            if (pais == "VIRGIN ISLANDS (BRIT")
            {
                dxaaf = "793";
            }
            if (pais == "WAKE ISLAND")
            {
                dxaaf = "796";
            }
            if (pais == "WALES")
            {
                dxaaf = "799";
            }
            if (pais == "WALLIS AND FUTUNA")
            {
                dxaaf = "802";
            }
            if (pais == "WEST BANK")
            {
                dxaaf = "805";
            }
            if (pais == "WESTERN SAHARA")
            {
                dxaaf = "808";
            }
            if (pais == "WESTERN SAMOA")
            {
                dxaaf = "811";
            }
            if (pais == "YEMEN")
            {
                dxaaf = "814";
            }
            if (pais == "YUGOSLAVIA")
            {
                dxaaf = "817";
            }
            if (pais == "ZAIRE")
            {
                dxaaf = "820";
            }
            if (pais == "ZAMBIA")
            {
                dxaaf = "823";
            }
            if (pais == "ZIMBABWE")
            {
                dxaaf = "826";
            }
            // "UNKNOWN" maps to "999", which is distinct from the empty string returned for
            // unlisted names.
            if (pais == "UNKNOWN")
            {
                dxaaf = "999";
            }
           // dxaaf holds the value of the single match, or its initial empty string when nothing
           // matched.
           return dxaaf;
         }
    }
}
