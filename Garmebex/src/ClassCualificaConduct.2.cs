/*
 * Validates a return held in the shared Heading array, and in the client's saved schedule data,
 * before electronic filing. Cualifica runs a long series of header checks. It then creates the
 * main return form and each schedule form in turn, calls its carga, reads its controls or flags
 * and closes it. Every failed check appends lines to the condicion array and clears the result
 * flag. Along the way it builds ListadinamicaEform, a flat list of marker-led evidence blocks, and
 * saves it near the end. Only when no check failed does it build a test XML and fold that
 * builder's error text back into condicion.
 */
using System;
using System.Windows.Forms;
using System.IO.Ports;
using System.Collections.Generic;
using automlib;
using Tribtipo2;

namespace Garmebex
{
    /// <summary>
    /// Holds the context Cualifica needs: server, client id, tax year, the Heading array, filing
    /// details in efs, and the version and preparer strings forwarded to the XML builder. Callers
    /// set these before calling Cualifica. State lives on the instance. Cualifica only ever appends
    /// to ListadinamicaEform and only ever sets CKNOEFILE to true, so reusing one instance for a
    /// second call keeps what the first call left there.
    /// </summary>
    public class ClassCualificaConduct
    {
        private int tipoplanilla = 0;
        /// <summary>
        /// Backing value of datasalidasyactivado. Cualifica copies it onto FormContador,
        /// FormConducto, FormconduZ, FormCondX1, FormCondY1 and AnejoLcond before their carga
        /// calls, so it must be set before Cualifica runs.
        /// </summary>
        private bool valbool = false;
        private bool valbool1 = false;

        private bool valff = false;
        private string pdfgenerado;

        /// <summary>
        /// Backing value of CKNOEFILE. It starts false and is set true only by Cualifica: once when
        /// the 480.6 EC schedule reports Noefile, and once for either Anejo Q flag. Each time, a
        /// matching slot of dataNOefile is set as well.
        /// </summary>
        private bool razondenoifile = false;
        /// <summary>
        /// Backing value of nesesitaestado, which callers set. When it is true at the end of
        /// Cualifica, the audited-statements evidence block is added and the AUP evidence block is
        /// suppressed for that run.
        /// </summary>
        private bool razondenoifilem = false;

        /// <summary>
        /// Server identifier handed to every loader in Cualifica and to the binary record reader
        /// and writer on c.
        /// </summary>
        private String servr = "";
        /// <summary>
        /// Client id backing field. The final evidence save builds its file name from this field
        /// directly, while the rest of Cualifica goes through Clientid, which reads and writes the
        /// same field. A null id that Cualifica replaces with a single space is therefore used by
        /// both.
        /// </summary>
        private string clien = "";
        /// <summary>
        /// Shared helper used throughout Cualifica. tranformacadeainte and tranformacadealong turn
        /// text into int and long values for comparisons. It also provides the phone, state and
        /// phone-type checks, reads and saves binary records, and receives caught exception
        /// messages through trampa.
        /// </summary>
        private Cautom c = new Cautom();

        /// <summary>
        /// Supplies dt.DSP, the marker string that opens each record in the flat string lists this
        /// code scans and builds. It also supplies the file-name suffixes (AnejoV, AnejoR, AnejoEk,
        /// AnejDETA12) that are joined to the client id.
        /// </summary>
        private Clasedata dt = new Clasedata();
        /// <summary>
        /// Leaves every field at its initializer, so Heading is a 251-slot array of nulls.
        /// Cualifica calls Trim and Contains on Heading entries, so a caller using this constructor
        /// must assign a filled Heading first, or the call ends in the general-error path.
        /// </summary>
        public ClassCualificaConduct()
        {


        }
        /// <summary>
        /// Stores server, client id and heading through the properties. The head array is kept by
        /// reference, and Cualifica writes cleaned values back into it (the mailing state, start
        /// day and incorporation place), so the caller's own array changes.
        /// </summary>
        public ClassCualificaConduct(String Servi, string Clien, String[] head)
        {
            Servidor = Servi;
            Clientid = Clien;
            Heading = head;
        }
        public int TipoPlanilla1
        {
            get { return tipoplanilla; }
            set { tipoplanilla = value; }
        }
      
        public String Servidor
        {
            get { return servr; }
            set { servr = value; }
        }
        public Boolean datasalidasyactivado
        {
            get { return valbool; }
            set { valbool = value; }
        }
        public Boolean datasalidasyactivadoLth
        {
            get { return valbool1; }
            set { valbool1 = value; }
        }



        public bool Vercionestudiantyl
        {
            get { return valff; }
            set { valff = value; }
        }
        public string pdf_generado
        {
            get { return pdfgenerado; }
            set { pdfgenerado = value; }
        }

        public string Clientid
        {
            get { return clien; }
            set { clien = value; }
        }
        /// <summary>
        /// Cualifica reads indexes up to 163, so the array needs at least 164 entries that are not
        /// null. A shorter array or a null entry that gets trimmed raises an exception that ends in
        /// the general data error. The same array object is handed on to several schedule forms.
        /// </summary>
        public string[] Heading
        {
            get { return valrr; }
            set { valrr = value; }
        }
        /// <summary>
        /// Filing details. Cualifica reads Eileconfirmacionnum (a null value throws into the
        /// general error) and EfileConfirmado, and may reset EfileConfirmado to 0. Before the test
        /// XML it stamps fechapagoarealisar from fc.fechahuyYYYY_MM_DD and passes the whole object
        /// to Guarda_condu.
        /// </summary>
        public Efiledataextra efs = new Efiledataextra();
   

        string[] valrr = new string[251];
        /// <summary>
        /// Zip lookup. The array it returns is indexed at 0 for the town and at 1 for the state,
        /// which are compared with Heading[76] and Heading[74].
        /// </summary>
        ClassZipcodes cll = new ClassZipcodes();

        string ano = "";
        /// <summary>
        /// Tax year as text. Cualifica parses it with c.tranformacadeainte to derive nearby years:
        /// one more for the end-of-year date and start-year checks, one less for the end-period
        /// check, and twenty more for Anejo V dates. The text itself is forwarded to most loaders.
        /// </summary>
        public string Ano
        {
            get { return ano; }
            set { ano = value; }
        }

        /// <summary>
        /// Date helper. For fConviertedd_mm_YYaCCYY_MM_DDE, Cualifica treats an empty return value
        /// as the failure signal. The two-date predicates decide the period and incorporation
        /// rules.
        /// </summary>
        Classfechas1 fc = new Classfechas1();
      
        String memlocat = "";
        public string Diaplanilla
        {
            get { return memlocat; }
            set { memlocat = value; }
        }
      
        string memlocatxxx = "";
        /// <summary>
        /// When this is "1", Cualifica opens FormContador and requires the preparer's name,
        /// surname, number, first address line, city and zip. The same string is passed to the XML
        /// builder as TipopreparadorEsp1ind2.
        /// </summary>
        public string ESpecialista
        {
            get { return memlocatxxx; }
            set { memlocatxxx = value; }
        }

        string[] valrwr = new string[151];
        public string[] W2
        {
            get { return valrwr; }
            set { valrwr = value; }
        }

        public bool CKNOEFILE
        {
            get { return razondenoifile; }
            set { razondenoifile = value; }
        }
        string[] eef1f1f1bCKB6042m26865usp = new string[100];
        /// <summary>
        /// Has 100 slots. Cualifica writes "1" into slot 1 for the 480.6 EC Noefile case and into
        /// slot 7 for either Anejo Q case, alongside setting CKNOEFILE. It does not touch the other
        /// slots.
        /// </summary>
        public string[] dataNOefile
        {
            get { return eef1f1f1bCKB6042m26865usp; }
            set { eef1f1f1bCKB6042m26865usp = value; }
        }
        List<string> eeusp45 = new List<String>();
        /// <summary>
        /// Evidence list that Cualifica appends to. Each block is dt.DSP, then a code string such
        /// as "11" or "15", then title and reference lines, then padding of empty strings whose
        /// length varies from block to block. Cualifica never clears the list, so a second call on
        /// the same instance appends again and saves both sets.
        /// </summary>
        public List<string> ListadinamicaEform
        {
            get { return eeusp45; }
            set { eeusp45 = value; }
        }

        String servr234 = "";
        /// <summary>
        /// Software and form version strings. They are only forwarded to ClassXLMLConduct when the
        /// test XML is built.
        /// </summary>
        public String TSoftwareVersion
        {
            get { return servr234; }
            set { servr234 = value; }
        }
        String formversion = "";
        public String TFormVersion
        {
            get { return formversion; }
            set { formversion = value; }
        }
    
        public bool nesesitaestado
        {
            get { return razondenoifilem; }
            set { razondenoifilem = value; }
        }

        /// <summary>
        /// Returns true only when no check failed. condicion gets 500 slots with slot 0 empty;
        /// messages start at slot 1, in the order the checks run. Any exception that escapes the
        /// inner try blocks lands in the outer catch. That includes a short Heading, a null entry,
        /// a short record in the Anejo V scan, a throwing X1 or Y1 load, or more than 499 slots
        /// used. The catch replaces condicion with a one-message array and returns false.
        /// </summary>
        public bool Cualifica(out string[] condicion)
        {
            // Set when FormConducto's checkBox62 is checked. For returns where Heading[34] is not
            // "1", it turns on the start-year and start-month checks tied to that box.
            bool esespecial = false;
            try
            {
                // 15 by default, or 2 when Heading[10], the field reported as the employer social
                // security, contains "1410". Its only use is at the Schedule B step, where 2
                // suppresses the 480.6SP evidence block.
                int maxlist = 15;

                if (Heading[10].Contains("1410")) { maxlist = 2; }

                // tiene480sp is set from Schedule B's textBox3. efilepanataaaa marks an amended
                // return and is read by the already-filed check and by the Detalle1 test.
                Boolean tiene480sp = false;
                bool efilepanataaaa = false;

                // The out array is allocated before any check so every failure path can write into
                // it. The outer catch replaces it with a new array.
                condicion = new string[500];
                condicion[0] = "";

                // Overall result. It starts true, and each failing check sets it false; nothing
                // sets it back to true, so one failure anywhere decides the return value and also
                // skips the test XML.
                Boolean necesitaEstadoF = true;
                bool necesitaagreementp = false;
                // Set when FormConducto's textBox159 holds a positive amount. In that case a 6042
                // schedule must be found further down, or a message is added.
                bool embajo = false;
                // Set from the 6042 schedule's tiene flag or from a positive property sum. It
                // stays false when loading that schedule throws, because that catch is empty.
                bool tieneanejo6042 = false;
                bool prov94 = false;

                // Heading[95] == "1" waives the presence checks for the mailing town and zip, and
                // inverts the flag given to iso3Astat for the mailing state. The zip-lookup
                // comparison tests Heading[95] directly for the same purpose.
                if (Heading[95] == "1")
                {
                    prov94 = true;
                }


                // Index of the last written slot in condicion. It is always incremented before
                // writing, so slot 0 keeps its empty string and the first message lands in slot 1.
                int l = 0;

                // Without a confirmation number, the filed status on the shared efs object is
                // reset to 0. The already-filed refusal below can therefore trigger only when a
                // number is on record.
                if (efs.Eileconfirmacionnum.Trim() == "")
                {
                    efs.EfileConfirmado = 0;
               }
                // The physical address is required only when Heading[50] is not "1" and
                // Heading[22] is empty or exactly "PUERTO RICO". For example, Heading[22] =
                // "FLORIDA" turns off the three physical-address checks further down.
                Boolean rarazoneloianobyeeafile = true;
                if (Heading[50] == "1")
                {
                    rarazoneloianobyeeafile = false;
                }
                if (Heading[22] != "PUERTO RICO" && Heading[22] != "")
                {
                    rarazoneloianobyeeafile = false;
                }
               


                // Start-of-period date built from Heading[12], [13] and [14] joined with dashes.
                // The converter's empty result is the only failure test, and the separator plus
                // message take two slots.
                if (fc.fConviertedd_mm_YYaCCYY_MM_DDE(Heading[12] + "-" + Heading[13] + "-" + Heading[14], Ano) == "")
                {
                    l++;
                    // Most failures take a dashed separator slot followed by one or more message
                    // slots. The separator ends with a newline, so each message starts on a fresh
                    // line when the slots are shown in sequence.
                    condicion[l] ="- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;
                    l++;
                    condicion[l] = "PERIODO INICIAL DE TAXES INCORRECTO FAVOR COREGIR EN VENTANA DE INICIO PARTE SUPERIOR";
                }
                // Parsed tax year. The variable is reassigned before each of its later reads,
                // where it serves as a counter and as other derived years.
                int anocontri = c.tranformacadeainte(Ano);
                // Incorporation date built from Heading[19], [18] and [17], in that order, with
                // the plain tax year as the converter's year argument.
                if (fc.fConviertedd_mm_YYaCCYY_MM_DDE(Heading[19] + "-" + Heading[18] + "-" + Heading[17], Ano) == "")
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;
                    l++;

                    condicion[l] = "FECHA INCORPORACION INCORRECTA FAVOR COREGIR EN VENTANA DE INICIO ";
                }

                // Rejects an incorporation date whose joined Heading[18] and Heading[17] give
                // "02-29", whatever the year fields hold.
                if (Heading[18] + "-" + Heading[17] == "02-29")
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;
                    l++;

                    condicion[l] = "FECHA INCORPORACION INVALIDA FAVOR COREGIR EN VENTANA DE INICIO FEBRERO TIENE 28 DIAS ";
                }


               

                // efilepanataaaa is set from Heading[36] just below, so a return marked amended
                // passes. Otherwise EfileConfirmado == 20 refuses it, and the message tells the
                // user to mark the return as amended to send it again.
                if (Heading[36] == "1")
                {
                    efilepanataaaa = true;
                }
                if (efs.EfileConfirmado == 20 && !efilepanataaaa)
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;
                    l++;

                    condicion[l] = "PLANILLA RADICADA Para retrasmitir  favor marcar ";
                    l++;
                    condicion[l] = "PLANILLA EMENDADA EN PANTALLA DE INICIO ";

                }



                // End-of-year date parts Heading[21], [16] and [15] go to the converter with the
                // year after Ano. For example, a year that parses to Y is passed as Y+1, so an end
                // date in the following year can still convert.
                int anast = c.tranformacadeainte(Ano);
                anast++;

                String vafecha = fc.fConviertedd_mm_YYaCCYY_MM_DDE(Heading[21] + "-" + Heading[16] + "-" + Heading[15], anast.ToString());
                if (vafecha == "")
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;
                    l++;
                    condicion[l] ="Fecha A final de año con error.";
                }


                // A true result from FechaMayorQueAnoReturntrue, comparing the incorporation parts
                // with the end-of-year parts, is reported as an incorporation date after the end
                // of the return's tax year.
                if (fc.FechaMayorQueAnoReturntrue(Heading[17] + "/" + Heading[18] + "/" + Heading[19], Heading[21] + "/" + Heading[16] + "/" + Heading[15]))
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;
                    l++;
                    condicion[l] = "Fecha de Incorporación No permitir una fecha posterior al fin del año contributivo de la planilla.";
                }



                // A false result from FecharangocorectoReturntrue on the start and end dates is
                // reported as a start date outside the return's tax year.
                if (!fc.FecharangocorectoReturntrue(Heading[12] + "/" + Heading[13] + "/" + Heading[14], Heading[21] + "/" + Heading[16] + "/" + Heading[15]))
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;
                    l++;
                    condicion[l] = "Fecha de inicio incorrecta No permitir una fecha posterior al fin del año contributivo de la planilla.";
                }

                // Each of the six period date parts is checked on its own after Trim. For example,
                // a blank start day, month and year yields three identical message pairs.
                if (Heading[12].Trim() == "")
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;
                    l++;
                    condicion[l] = "Fecha de inicio incorrecta ";
                }
                if (Heading[13].Trim() == "")
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;
                    l++;
                    condicion[l] = "Fecha de inicio incorrecta ";
                }
                if (Heading[14].Trim() == "")
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;
                    l++;
                    condicion[l] = "Fecha de inicio incorrecta ";
                }
                if (Heading[21].Trim() == "")
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;
                    l++;
                    condicion[l] = "Fecha de inicio incorrecta ";
                }
                if (Heading[16].Trim() == "")
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;
                    l++;
                    condicion[l] = "Fecha de inicio incorrecta ";
                }
                if (Heading[15].Trim() == "")
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;
                    l++;
                    condicion[l] = "Fecha de inicio incorrecta ";
                }

                // A blank Heading[10] or company name Heading[37] each gets its own message. Both
                // also feed the combined blank-header flag below, so such a header reports twice.
                if (Heading[10] == "")
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;
                    l++;
                    condicion[l] = "SEGURO SOCIAL INVALIDO PATRONAL";
                }
                if (Heading[37] == "")
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;
                    l++;
                    condicion[l] = "NOMBRE DE LA CORPORACION";
                }
                // Combined blank-header flag over Heading[10], [37] and [4] and the joined mailing
                // parts. When any of them is set, one extra message reports the header as invalid.
                Boolean valor1 = false;
                if (Heading[10] == ""){ valor1 = true; }
                if (Heading[37] == ""){ valor1 = true; }
                if (Heading[4] == ""){ valor1 = true; }
                if (Heading[76] + "  " + Heading[74] + "  " + Heading[6] + "-" + Heading[83] == ""){
                    valor1 = true;
                }
                if (valor1)
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;
                    l++;
                    condicion[l] = "PLANILLA INVALIDA DATA INICIO EN BLANCO  ";
                }

                // Two consecutive spaces anywhere in the company name are refused; single spaces
                // pass.
                if (Heading[37].Contains("  "))
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "NOMBRE DE LA CORPORACION TIENE 2 ESPACIOS";
                }


                // The zip lookup runs for every return, even when the comparison below is waived.
                // It uses the mailing zip Heading[6].
                String[] ceko1234 = cll.metodo_que_traepuebloyestadoporzip(Heading[6]);
                // Spaces, commas and periods are removed from the mailing state in the shared
                // Heading array before any comparison. For example, "P.R." is stored back as "PR",
                // and the later iso3Astat check and the XML builder see the cleaned value.
                Heading[74] = Heading[74].Replace(" ", "");
                Heading[74] = Heading[74].Replace(",", "");
                Heading[74] = Heading[74].Replace(".", "");
               
               
                    
                        // Heading[95] == "1" skips both comparisons. Otherwise the town must equal
                        // the lookup's town exactly, including case and spacing, and the cleaned
                        // state must equal the lookup's state.
                        if (Heading[95] != "1")
                        {
                            if (Heading[76] != ceko1234[0])
                            {
                                l++;
                                condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                                necesitaEstadoF = false;
                                l++;
                                condicion[l] = "PUEBLO POSTAL INCORRECTO";
                            }
                            if (Heading[74] != ceko1234[1])
                            {
                                l++;
                                condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                                necesitaEstadoF = false;
                                l++;
                                condicion[l] = "ESTADO POSTAL INCORRECTO";
                            }
                        }
                        
                
            
          
                // Periods are refused in both mailing address lines, Heading[83] and Heading[84],
                // each with its own message.
                if (Heading[83].Contains("."))
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "Caracter Ilegal en direccion";
                }
                if (Heading[84].Contains("."))
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "Caracter Ilegal en direccion";
                }


                if (Heading[4] == "")
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "DIRECCION POSTAL INCOMPLETA";
                }
                // Town and zip presence are waived when prov94 is set. The first address line,
                // Heading[4], is required regardless.
                if (Heading[76] == "" && !prov94)
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "DIRECCION POSTAL INCOMPLETA PUEBLO";
                }
                if (Heading[6] == "" && !prov94)
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;
                    l++;

                    condicion[l] = "DIRECCION POSTAL INCOMPLETA ZIP-CODE";
                }
                // Physical-address block. Its town and zip failures write only the message line
                // with no separator, so each takes one slot instead of two.
                if (rarazoneloianobyeeafile)
                {
                    if (Heading[7] == "")
                    {
                        l++;
                        condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        necesitaEstadoF = false;

                        l++;
                        condicion[l] = "DIRECCION FISICA INCOMPLETA";
                    }

                    if (Heading[75] == "")
                    {
                        necesitaEstadoF = false;
                        l++;

                        condicion[l] = "DIRECCION FISICA INCOMPLETA PUEBLO";
                    }
                    if (Heading[3] == "")
                    {


                        necesitaEstadoF = false;
                        l++;
                        condicion[l] = "DIRECCION FISICA INCOMPLETA ZIP-CODE";
                    }
                }
              



                // Email presence only: the trimmed Heading[27] must not be empty. Its format is
                // not checked here.
                if (Heading[27].Trim()== ""){
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "FALTA EMAIL";
                }
                // Both phone fields, Heading[26] and Heading[25], go through
                // c.formatear_ChekeoteleEfile. A false result for either adds the same message, so
                // two bad numbers report it twice.
                if (!c.formatear_ChekeoteleEfile(Heading[26]))
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "NO SE PERMITE TELEFONO CON NUMEROS REPETITIVOS O CONSECUTIVOS";
                }
                if (!c.formatear_ChekeoteleEfile(Heading[25]))
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "NO SE PERMITE TELEFONO CON NUMEROS REPETITIVOS O CONSECUTIVOS";
                }








                // iso3Astat receives the cleaned mailing state and !prov94. An empty result is
                // reported as a bad state format, with an example of the expected code form.
                if ("" == c.iso3Astat(Heading[74],!prov94))
                {


                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;


                    l++;
                    condicion[l] = "Formato ESTADO POSTAL incorecta deve ser iso state ejemplo  Afghanistan Bayam = AF-BAM ";
                }




                // Heading[163], trimmed, must be exactly SPPART, GNPART, IRPART or LPPART. A
                // single value can equal only one of them, so cuentat ends at 0 or 1, and any
                // other code, including those tested after the main form loads, fails here.
                Int16 cuentat = 0;
                if (Heading[163].Trim() == "SPPART")
                {
                    cuentat++;
                }
                if (Heading[163].Trim() == "GNPART")
                {
                    cuentat++;
                }
                if (Heading[163].Trim() == "IRPART")
                {
                    cuentat++;
                }
                if (Heading[163].Trim() == "LPPART")
                {
                    cuentat++;
                }

                if (cuentat == 0)
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "DATA REQUERIDA TIPO DE ENTIDAD  O SELECCION INVALIDA USAR EL DROP DOWN EN VENTANA DE INICIO EC";
                }



 
                // Preparer checks run only for ESpecialista "1". FormContador receives the output
                // flag, carga fills its text boxes, and each empty box adds a message. The form is
                // closed at the end; an exception inside ends in the outer catch.
                if (ESpecialista == "1")
                {
             
                         
                    FormContador efm = new FormContador();
                    efm.datasalidasyactivado = datasalidasyactivado;
                    efm.carga();
                
                    if (efm.textBox1.Text == "")
                    {
                        l++;
                        condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        necesitaEstadoF = false;
                        l++;

                        condicion[l] = "DATA REQUERIDA NOMBRE DEL PREPARADOR";
                    }

                  


                    if (efm.textBox6.Text == "")
                    {
                        l++;
                        condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        necesitaEstadoF = false;
                        l++;

                        condicion[l] = "DATA REQUERIDA APELLIDO DEL PREPARADOR";
                    }

                    if (efm.textBox12.Text == "")
                    {
                        l++;
                        condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        necesitaEstadoF = false;
                        l++;

                        condicion[l] = "DATA REQUERIDA NUMERO DE PREPARADOR  CONTADOR";
                    }



                    if (efm.textBox4.Text == "")
                    {
                        l++;
                        condicion[l] = "---------------------------------------------------------------------------------------------------";
                        necesitaEstadoF = false;
                        l++;

                        condicion[l] = "DATA REQUERIDA DIRECCION LINEA 1 CONTADOR";
                    }
                    if (efm.textBox11.Text == "")
                    {
                        l++;
                        condicion[l] = "---------------------------------------------------------------------------------------------------";
                        necesitaEstadoF = false;
                        l++;
                        condicion[l] = "DATA REQUERIDA DIRECCION CIUDAD  CONTADOR";
                    }
                    if (efm.textBox14.Text == "")
                    {
                        l++;
                        condicion[l] = "---------------------------------------------------------------------------------------------------";
                        necesitaEstadoF = false;
                        l++;
                        condicion[l] = "DATA REQUERIDA DIRECCION ZIP CODE  CONTADOR";
                    }
                    // Closing FormContador here releases it before the main return form is created
                    // below.
                    efm.Close();
                }

                c.formatear_RegistroComerciantes(Heading[78]);
                // Incorporation place choice. Heading[40] == "1" gives "1", and Heading[41] == "1"
                // gives "2" and clears wsi; when both are "1" the second wins. Neither gives a
                // message. correo1234 is later reused as scratch text.
                bool wsi = true;
                String correo1234 = "";
                if (Heading[40] == "1")
                {
                    correo1234 = "1";
                }
                if (Heading[41] == "1")
                {
                    correo1234 = "2";
                    wsi = false;
                }
                if (correo1234 == "")
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;
                    l++;
                    condicion[l] = "FALTA ESCOGER LUGAR DE INCORPORACION ";
                }
                // The incorporation place Heading[20] is checked through iso3Astat with wsi.
                // Choosing the second place therefore validates it with the flag false, the first
                // with true.
                if (c.iso3Astat(Heading[20], wsi) == "")
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "DATA REQUERIDA LUGAR INCORPORACION  O SELECCION INVALIDA USAR EL DROP DOWN";
                }



                // The literal text PUERTO RICO is refused in favour of the drop-down code, adding
                // three slots. This runs before Heading[20] is upper-cased further down, so only
                // that exact upper-case spelling triggers it.
                if (Heading[20] == "PUERTO RICO")
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "SELECCION INVALIDA EN LUGAR INCORPORACION  O  USAR EL DROP DOWN";
                    l++;
                    condicion[l] = "USAR En EL DROP DOWN  US-PR  en ves de PUERTO RICO";
                }

                // InitTelType on Heading[45] must return a non-empty value; an empty result is
                // reported as a missing primary phone type.
                if (c.InitTelType(Heading[45]) == "")
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "FALTA TIPO TELEFONO PRIMARIO";
                }


                // Heading[36] == "1" marks an amended return, read by the already-filed check and by the Detalle
                // 1 test near the end.
                if (Heading[36] == "1")
                {
                    efilepanataaaa = true;
                }

                // valffff records whether checkBox215 or checkBox119 on the main form is checked.
                // Either one adds the SC 6045 evidence block near the end.
                long tt = 0;
                bool valffff = false;

                // Main return form. It receives the year, the output flag, filed status 2, the
                // shared Heading, the server and the client id, and carga fills the controls that
                // the checks below read by name.
                FormConducto Forma1234 = new FormConducto();

                Forma1234.Ano = Ano;

                Forma1234.datasalidasyactivado = datasalidasyactivado;
                // The same filed-status value 2 is given to each later loader whose
                // EfileConfirmado is set in this method.
                Forma1234.EfileConfirmado = 2;
                Forma1234.Heading = Heading;
                Forma1234.Servidor = Servidor;
                // A null client id is replaced by a single space before any loader sees it.
                // Because this goes through Clientid, the field used for the final save file name
                // changes too.
                if (Clientid == null)
                {

                    Clientid = " ";
                }
                Forma1234.Clientid = Clientid;
                Forma1234.carga();
                if (Forma1234.checkBox215.Checked)
                {
                    valffff = true;
                }

                // The same non-empty text in textBox397 and textBox398 is refused. Both empty
                // passes here; an empty textBox397 is reported separately further down.
                if (Forma1234.textBox397.Text != "" && Forma1234.textBox397.Text == Forma1234.textBox398.Text)
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;
                    l++;
                    condicion[l] = "Email es = Teléfono. ";
                }

           
            
                // First tax-year type count over checkBox62, 63, 64 and 165; none checked adds a
                // message. checkBox62 also sets esespecial.
                int cuentaup = 0;
                if (Forma1234.checkBox62.Checked)
                {
                    cuentaup++;
                    esespecial = true;
                }
                if (Forma1234.checkBox63.Checked)
                {
                    cuentaup++;
                }
                if (Forma1234.checkBox64.Checked)
                {
                    cuentaup++;
                }

                if (Forma1234.checkBox165.Checked)
                {
                    cuentaup++;
                }
                if (cuentaup == 0)
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;
                    l++;

                    condicion[l] = "Falta escoger Tipo de AÑO CONTRIBUTIVO en el tope de la planilla";
                }

                // The 480.6 EC count in textBox409 must parse to a value other than 0. The failure
                // advances l three times, leaving the last of those slots unwritten.
                if (c.tranformacadealong(Forma1234.textBox409.Text) == 0)
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "Falta Formularios 480.6 EC la planilla tiene que tener por lo menos 1 COMPROBANTE ";

                    l++;

                }




                // Reuses cuentat for a second set of Heading[163] codes. A match requires the
                // three CPA boxes textBox518, textBox549 and textBox548 to be filled.
                cuentat = 0;
                if (Heading[163].Trim() == "CDASSC")
                {
                    cuentat++;
                }
                if (Heading[163].Trim() == "OTHERASSC")
                {
                    cuentat++;
                }
               
                if (Heading[163].Trim() == "PFASSC")
                {
                    cuentat++;
                }
                if (Heading[163].Trim() == "RSASSC")
                {
                    cuentat++;
                }

                if (Heading[163].Trim() == "LCCORP")
                {
                    cuentat++;
                }

                if (Heading[163].Trim() == "NPCORP")
                {
                    cuentat++;
                }
                if (Heading[163].Trim() == "INVESTCOMP")
                {
                    cuentat++;
                }
                if (Heading[163].Trim() == "TRUST")
                {
                    cuentat++;
                }
                if (Heading[163].Trim() == "OTHERTRUST")
                {
                    cuentat++;
                }
                if (cuentat > 0)
                {
                    cuentaup = 0;
                    if (Forma1234.checkBox166.Checked)
                    {
                        cuentaup++;
                    }


                    cuentaup = 0;

                    // cuentaup is rebuilt as the number of empty CPA boxes. For example,
                    // textBox549 empty with the other two filled gives 1, and one message covers
                    // any number of empty boxes.
                    if (Forma1234.textBox518.Text == "")
                    {
                        cuentaup++;
                    }

                    if (Forma1234.textBox549.Text == "")
                    {
                        cuentaup++;
                    }

                    if (Forma1234.textBox548.Text == "")
                    {
                        cuentaup++;
                    }


                    if (cuentaup > 0)
                    {
                        l++;
                        condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        necesitaEstadoF = false;

                        l++;
                        condicion[l] = " Falta Marcar Inf CPA    la planilla deberá estar certificada como revisada o preparada por un CPA";
                    }
                }




                // anocontri now counts an empty signer box, textBox567; that one empty box is
                // enough for the signer message.
                anocontri = 0;

                if (Forma1234.textBox567.Text == "") {
                    anocontri++;
                }
              
                
                if (anocontri > 0)
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "FAVOR REGRESAR AL COMIENZO DEL FORMULARIO DE CORPORACIONES Y COMPLETAR LA INFORMACION DE Firmante DE LA COMPAÑIA ";
                }
               

                // Opening balance totals textBox294 and textBox280 must parse to the same long.
                // For example, 5000 against 4999 adds the opening-balance message.
                if (c.tranformacadealong(Forma1234.textBox294.Text) != c.tranformacadealong(Forma1234.textBox280.Text))
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;
                    l++;
                    condicion[l] = "ESTADO SITUACION INICIAL NO CUADRA ";
                }

                // Closing balance totals textBox323 and textBox309 follow the same rule, with
                // their own message.
                if (c.tranformacadealong(Forma1234.textBox323.Text) != c.tranformacadealong(Forma1234.textBox309.Text))
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;
                    l++;
                    condicion[l] = "ESTADO SITUACION FINAL NO CUADRA ";
                }

                cuentaup = 0;
                if (Forma1234.textBox36.Text == "") { cuentaup++; }
                if (Forma1234.textBox17.Text == "") { cuentaup++; }
                if (Forma1234.textBox37.Text == "") { cuentaup++; }

                // checkBox119 sets the same valffff flag as checkBox215, so either box leads to
                // the one SC 6045 evidence block.
                if (Forma1234.checkBox119.Checked)
                {
                    valffff = true;
                }

                #region *****ES ESPECIAL
                long Ressss = 3000000;
                tt = c.tranformacadealong(Forma1234.textBox14.Text);

                if (Forma1234.checkBox120.Checked)
                {
                    Ressss = 1000000;
                }

                long W2cuenta1 = c.tranformacadealong(Forma1234.textBox34.Text);
                W2cuenta1 = W2cuenta1 + c.tranformacadealong(Forma1234.textBox35.Text);



                // For checkBox62 returns where Heading[34] is not "1", a start year in Heading[14]
                // one past Ano is refused. With Ano parsing to Y, a start year of Y+1 fails and Y
                // passes.
                if (esespecial && Heading[34] != "1")
                {


                    anocontri = c.tranformacadeainte(Ano);
                    anocontri++;
                    if (c.tranformacadeainte(Heading[14]) == anocontri)
                    {
                        l++;
                        condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        necesitaEstadoF = false;

                        l++;
                        condicion[l] = "PERIODO PRINCIPIO DE TAXES INCORRECTO FAVOR COREGIR EN VENTANA DE INICIO PARTE SUPERIOR";

                    }
                }

                



                // The end year in Heading[15] must be later than Ano minus one. With Ano parsing
                // to Y, an end year of Y-1 or lower fails, and Y or higher passes.
                anocontri = c.tranformacadeainte(Ano);
                anocontri--;
                if (c.tranformacadeainte(Heading[15]) <= anocontri)
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "PERIODO FINAL DE TAXES INCORRECTO FAVOR COREGIR EN VENTANA DE INICIO PARTE SUPERIOR";

                }

                // Second count, over checkBox62, 63 and 64 only; none checked is refused.
                // checkBox165 does not count here, so a return with only that box passes the first
                // count and gets this message.
                cuentaup = 0;
                if (Forma1234.checkBox62.Checked)
                {
                    cuentaup++;
                    esespecial = true;
                }
                if (Forma1234.checkBox63.Checked)
                {
                    cuentaup++;
                }
                if (Forma1234.checkBox64.Checked)
                {
                    cuentaup++;
                }

                if (cuentaup == 0)
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "Falta escoger Tipo de AÑO CONTRIBUTIVO en el tope de la planilla";

                }

                // More than one of checkBox62, 63 and 64 checked is refused. For example,
                // checkBox62 and checkBox64 together give a count of 2.
                if (cuentaup > 1)
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = " Solo puede marcar uno en \"Tipo de AÑO CONTRIBUTIVO\" en el tope de la planilla";

                }



                // When menosdeunanoatrue is true for the start and end dates, and neither
                // Heading[34] == "1" nor checkBox165 applies, the period is reported as needing to
                // be short.
                if (fc.menosdeunanoatrue(Heading[12] + "/" + Heading[13] + "/" + Heading[14], Heading[21] + "/" + Heading[16] + "/" + Heading[15])
                    && Heading[34] != "1" && !Forma1234.checkBox165.Checked)
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "PERIODO DE TAXES INCORRECTO FAVOR COREGIR EN PLANILLA SUPERIOR, DEVE SER CORTO";
                }

                // The start day is trimmed in the shared array before the two day-one rules. Both
                // rules compare its parsed value with 1.
                Heading[12] = Heading[12].Trim();
                // A period starting on day 1 with none of checkBox165, 62, 63 or 64 checked gets a
                // three-slot message asking for option (1) NATURAL.
                if (c.tranformacadeainte(Heading[12]) == 1 && !Forma1234.checkBox165.Checked && !Forma1234.checkBox62.Checked && !Forma1234.checkBox63.Checked && !Forma1234.checkBox64.Checked)
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;
                    l++;
                    condicion[l] = "En el caso que se indique fecha específica  primer día de los meses naturales del año en el encabezado de";
                    l++;
                    condicion[l] = "la planilla se deberá requerir que se seleccione la opción (1)NATURAL en la Sección de Año Contributivo.";

                }

                // A period not starting on day 1, with checkBox62 checked and checkBox165 clear,
                // gets a message asking for option (2) or (3) instead.
                if (c.tranformacadeainte(Heading[12]) != 1 && !Forma1234.checkBox165.Checked && Forma1234.checkBox62.Checked)
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;
                    l++;
                    condicion[l] = "En el caso que la planilla corresponda a un periodo que comienza en una fecha distinta al primer día de los";
                    l++;
                    condicion[l] = "meses naturales del año, el sistema deberá requerir que se seleccione entre la opción (2) ECONOMICO o (3) 52-53 SEMANAS";
                }



                #endregion *****ES ESPECIAL

                // First evidence block. Padding differs between blocks (six empty strings here,
                // thirteen for checkBox13), so blocks have no fixed size and can only be told
                // apart by their dt.DSP markers.
                if (Forma1234.checkBox170.Checked)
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

                if (Forma1234.checkBox13.Checked)
                {
                    ListadinamicaEform.Add(dt.DSP);
                    ListadinamicaEform.Add("30");
                    ListadinamicaEform.Add("EVIDENCIA # 10");
                    ListadinamicaEform.Add("Página 8 ,Parte XX, Línea 25(a)");
                    ListadinamicaEform.Add("Si la entidad contesta Sí a la pregunta 25(a), de la Parte XX de la planilla,");
                    ListadinamicaEform.Add("devera con la planilla el modelo SC 6045 debidamente Completado y firmado");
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

                // With checkBox120 checked, the group number in textBox423 passes through
                // c.quitacnumerosconsecutybo and then c.quitaletras. The result must be non-empty
                // and at most 6 characters.
                if (Forma1234.checkBox120.Checked)
                {
                    String hh = c.quitacnumerosconsecutybo(Forma1234.textBox423.Text, Forma1234.textBox423.Text.Length);
                    hh = c.quitaletras(hh);
                    // A result longer than 6 characters is cleared, so it is reported by the same
                    // empty-value branch. For example, a 7-character result fails.
                    if (hh.Length > 6)
                    {
                        hh = "";
                    }
                    if (hh == "")
                    {
                        l++;
                        condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        necesitaEstadoF = false;
                        l++;
                        condicion[l] = "Número de Grupo invalido entidades controladas  maximo 6 caracteres numéricos. No números consecutivos ni repetitivos. (Ej. 123-45-6789 o111-11-1111)";
                        
                    }
                }






                // checkBox168 adds the code "11" audited-statements block for section C. It also
                // cancels the financial-statement evidence further down and excuses every amount
                // in the section C line checks.
                if (Forma1234.checkBox168.Checked)
                {
                    ListadinamicaEform.Add(dt.DSP);
                    ListadinamicaEform.Add("11");
                    ListadinamicaEform.Add("EVIDENCIA 2");
                    ListadinamicaEform.Add("Pagina 5 Parte X seccion C ");
                    ListadinamicaEform.Add(" se deven incluir estados finacieros auditados si indica seccion C ");
                    ListadinamicaEform.Add("parte  X de la pagina 5 de la planilla que incluye Estados Finacieros Auditados");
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

                int ymc = 0; 
                if (Heading[21] == "31")
                {
                    ymc++;
                }
                if (Heading[16] == "12")
                {
                    ymc++;
                } 

                // Falta becomes true when checkBox169, checkBox128 or any of checkBox132 to
                // checkBox151 is checked. At the end it adds the AUP evidence block, unless
                // nesesitaestado clears it first.
                Boolean Falta = false;
                if (Forma1234.checkBox169.Checked) { Falta = true; }
                // A positive amount in textBox159 sets embajo, which later requires the 6042
                // schedule.
                if (c.tranformacadealong(Forma1234.textBox159.Text) > 0) { embajo = true; }

                
                if (Forma1234.checkBox128.Checked) { Falta = true; }
                if (Forma1234.checkBox132.Checked) { Falta = true; }
                if (Forma1234.checkBox133.Checked) { Falta = true; }
                if (Forma1234.checkBox134.Checked) { Falta = true; }
                if (Forma1234.checkBox135.Checked) { Falta = true; }
                if (Forma1234.checkBox136.Checked) { Falta = true; }
                if (Forma1234.checkBox137.Checked) { Falta = true; }
                if (Forma1234.checkBox138.Checked) { Falta = true; }
                if (Forma1234.checkBox139.Checked) { Falta = true; }
                if (Forma1234.checkBox140.Checked) { Falta = true; }
                if (Forma1234.checkBox141.Checked) { Falta = true; }
                if (Forma1234.checkBox142.Checked) { Falta = true; }
                if (Forma1234.checkBox143.Checked) { Falta = true; }
                if (Forma1234.checkBox144.Checked) { Falta = true; }
                if (Forma1234.checkBox145.Checked) { Falta = true; }
                if (Forma1234.checkBox146.Checked) { Falta = true; }
                if (Forma1234.checkBox147.Checked) { Falta = true; }
                if (Forma1234.checkBox148.Checked) { Falta = true; }
                if (Forma1234.checkBox149.Checked) { Falta = true; }
                if (Forma1234.checkBox150.Checked) { Falta = true; }
                if (Forma1234.checkBox151.Checked) { Falta = true; }



                // checkBox126 records the optional contribution choice. If the Anejo BB form then
                // reports no data, a message says BB was marked but not filled.
                Boolean cacho = false;
                if (Forma1234.checkBox126.Checked)
                {
                    cacho = true;
                }
                // Twenty-one section C amount lines, textBox453 to textBox473, each need one of
                // three boxes when positive: the line's own box (checkBox171 upward), its AUP box
                // (checkBox128, then checkBox132 upward), or checkBox168. For example, textBox460
                // = 500 with checkBox178, checkBox138 and checkBox168 all clear adds the message.
                // Each failure advances l three times.
                if (c.tranformacadealong(Forma1234.textBox453.Text) > 0 && !Forma1234.checkBox171.Checked && !Forma1234.checkBox128.Checked && !Forma1234.checkBox168.Checked)
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                    l++;
                }
                // Second pair: textBox454 goes with checkBox172 and checkBox132. The rest follow
                // the same offsets, up to textBox473 with checkBox191 and checkBox151.
                if (c.tranformacadealong(Forma1234.textBox454.Text) > 0 && !Forma1234.checkBox172.Checked && !Forma1234.checkBox132.Checked && !Forma1234.checkBox168.Checked)
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                    l++;
                }
                if (c.tranformacadealong(Forma1234.textBox455.Text) > 0 && !Forma1234.checkBox173.Checked && !Forma1234.checkBox133.Checked && !Forma1234.checkBox168.Checked)
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                    l++;
                }
                if (c.tranformacadealong(Forma1234.textBox456.Text) > 0 && !Forma1234.checkBox174.Checked && !Forma1234.checkBox134.Checked && !Forma1234.checkBox168.Checked)
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                    l++;
                }
                if (c.tranformacadealong(Forma1234.textBox457.Text) > 0 && !Forma1234.checkBox175.Checked && !Forma1234.checkBox135.Checked && !Forma1234.checkBox168.Checked)
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                    l++;
                }
                if (c.tranformacadealong(Forma1234.textBox458.Text) > 0 && !Forma1234.checkBox176.Checked && !Forma1234.checkBox136.Checked && !Forma1234.checkBox168.Checked)
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                    l++;
                }
                if (c.tranformacadealong(Forma1234.textBox459.Text) > 0 && !Forma1234.checkBox177.Checked && !Forma1234.checkBox137.Checked && !Forma1234.checkBox168.Checked)
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                    l++;
                }
                if (c.tranformacadealong(Forma1234.textBox460.Text) > 0 && !Forma1234.checkBox178.Checked && !Forma1234.checkBox138.Checked && !Forma1234.checkBox168.Checked)
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                    l++;
                }
                if (c.tranformacadealong(Forma1234.textBox461.Text) > 0 && !Forma1234.checkBox179.Checked && !Forma1234.checkBox139.Checked && !Forma1234.checkBox168.Checked)
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                    l++;
                }
                if (c.tranformacadealong(Forma1234.textBox462.Text) > 0 && !Forma1234.checkBox180.Checked && !Forma1234.checkBox140.Checked && !Forma1234.checkBox168.Checked)
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                    l++;
                }
                if (c.tranformacadealong(Forma1234.textBox463.Text) > 0 && !Forma1234.checkBox181.Checked && !Forma1234.checkBox141.Checked && !Forma1234.checkBox168.Checked)
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                    l++;
                }
                if (c.tranformacadealong(Forma1234.textBox464.Text) > 0 && !Forma1234.checkBox182.Checked && !Forma1234.checkBox142.Checked && !Forma1234.checkBox168.Checked)
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                    l++;
                }
                if (c.tranformacadealong(Forma1234.textBox465.Text) > 0 && !Forma1234.checkBox183.Checked && !Forma1234.checkBox143.Checked && !Forma1234.checkBox168.Checked)
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                    l++;
                }
                if (c.tranformacadealong(Forma1234.textBox466.Text) > 0 && !Forma1234.checkBox184.Checked && !Forma1234.checkBox144.Checked && !Forma1234.checkBox168.Checked)
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                    l++;
                }
                if (c.tranformacadealong(Forma1234.textBox467.Text) > 0 && !Forma1234.checkBox185.Checked && !Forma1234.checkBox145.Checked && !Forma1234.checkBox168.Checked)
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                    l++;
                }
                if (c.tranformacadealong(Forma1234.textBox468.Text) > 0 && !Forma1234.checkBox186.Checked && !Forma1234.checkBox146.Checked && !Forma1234.checkBox168.Checked)
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                    l++;
                }
                if (c.tranformacadealong(Forma1234.textBox469.Text) > 0 && !Forma1234.checkBox187.Checked && !Forma1234.checkBox147.Checked && !Forma1234.checkBox168.Checked)
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                    l++;
                }
                if (c.tranformacadealong(Forma1234.textBox470.Text) > 0 && !Forma1234.checkBox188.Checked && !Forma1234.checkBox148.Checked && !Forma1234.checkBox168.Checked)
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                    l++;
                }
                if (c.tranformacadealong(Forma1234.textBox471.Text) > 0 && !Forma1234.checkBox189.Checked && !Forma1234.checkBox149.Checked && !Forma1234.checkBox168.Checked)
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                    l++;
                }
                if (c.tranformacadealong(Forma1234.textBox472.Text) > 0 && !Forma1234.checkBox190.Checked && !Forma1234.checkBox150.Checked && !Forma1234.checkBox168.Checked)
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                    l++;
                }
                // Last pair. If all twenty-one lines fail, these identical messages take 63 slots
                // of condicion.
                if (c.tranformacadealong(Forma1234.textBox473.Text) > 0 && !Forma1234.checkBox191.Checked && !Forma1234.checkBox151.Checked && !Forma1234.checkBox168.Checked)
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "Falta AUP o Estado Financiero Sección Parte 3 ,Línea 33 a la 56 de la Sección C ";
                    l++;
                }

                cuentaup = 0;

                // Administrative determination evidence, code "3". checkBox54 adds another block
                // with the same code, so checking both gives two blocks.
                if (Forma1234.checkBox205.Checked)
                {
                    {
                        ListadinamicaEform.Add(dt.DSP);
                        ListadinamicaEform.Add("3");
                        ListadinamicaEform.Add("EVIDENCIA # 11");
                        ListadinamicaEform.Add("Evidence of Administrative Determination");
                        ListadinamicaEform.Add("Página 1 , Encabezado y Página 8, Parte XX, Línea 23");
                        ListadinamicaEform.Add("Se debe incluir la Determinación Administrativa emitida por el Departamento de Hacienda.");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                        ListadinamicaEform.Add("");
                    }
                }
                // The Act 185-2014 working paper evidence, also code "3". It is independent of
                // checkBox205.
                if (Forma1234.checkBox54.Checked)
                {
                    ListadinamicaEform.Add(dt.DSP);
                    ListadinamicaEform.Add("3");
                    ListadinamicaEform.Add("EVIDENCIA 14");
                    ListadinamicaEform.Add("Evidence of Administrative Determination");
                    ListadinamicaEform.Add("Working Paper Act 185-2014");
                    ListadinamicaEform.Add("Part XX, Line 19b");
                    ListadinamicaEform.Add("");
                    ListadinamicaEform.Add("");
                    ListadinamicaEform.Add("");
                    ListadinamicaEform.Add("");
                    ListadinamicaEform.Add("");
                    ListadinamicaEform.Add("");
                    ListadinamicaEform.Add("");

                }

                cuentaup = 0;
                // Upper-cases the incorporation place in the shared Heading array, which later
                // loaders receive and the caller keeps.
                Heading[20] = Heading[20].ToUpper();
                if (Heading[20].Contains("PR")) { cuentaup++; }
                if (Heading[20].Contains("P.R.")) { cuentaup++; }
                if (Heading[20].Contains("PUERTO RICO")) { cuentaup++; }

                // Page 8 question 2 counts as answered when either box of a pair is non-blank
                // after Trim: textBox394 or textBox557, and textBox395 or textBox560. Each
                // unanswered pair adds the same message.
                if (Forma1234.textBox394.Text.Trim() == "" && Forma1234.textBox557.Text.Trim() == "")
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "Falta Contestar Página 8, Pregunta 2 ";
                }
                if (Forma1234.textBox395.Text.Trim() == "" && Forma1234.textBox560.Text.Trim() == "")
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "Falta Contestar Página 8, Pregunta 2 ";
                }

                // The email answer in textBox397 is required on its own, whatever the question 2
                // pairs hold.
                if (Forma1234.textBox397.Text.Trim() == "")
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;

                    l++;
                    condicion[l] = "Falta Contestar Página 8,Pregunta 2 E  MAIL";
                }

                cuentaup = 0;
                if (Forma1234.checkBox164.Checked) { cuentaup++; }
                if (Forma1234.checkBox205.Checked) { cuentaup++; }




                // Any of checkBox36, 17, 37, 196, 199 or 202 adds the code "11"
                // financial-statement evidence block.
                cuentaup = 0;
                if (Forma1234.checkBox36.Checked) { cuentaup++; }
                if (Forma1234.checkBox17.Checked) { cuentaup++; }
                if (Forma1234.checkBox37.Checked) { cuentaup++; }
                if (Forma1234.checkBox196.Checked) { cuentaup++; }
                if (Forma1234.checkBox199.Checked) { cuentaup++; }
                if (Forma1234.checkBox202.Checked) { cuentaup++; }
                // checkBox168 forces the count to 0, because its own section C statements block
                // was already added above, so only one of the two appears.
                if (Forma1234.checkBox168.Checked) { cuentaup = 0; }


                if (cuentaup > 0)
                {
                    ListadinamicaEform.Add(dt.DSP);
                    ListadinamicaEform.Add("11");
                    ListadinamicaEform.Add("EVIDENCIA 1");
                    ListadinamicaEform.Add("PAGINA ");
                    ListadinamicaEform.Add("Evidence of Financial Statement Audited by a CPA");
                    ListadinamicaEform.Add("Main Page 8, Part XX, Lines 5, 5a, 5c, 6, 6a-->");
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

                cuentaup = 0;
                // A positive textBox133 adds the Act 135-2014 special agreement block, code "17".
                if (c.tranformacadealong(Forma1234.textBox133.Text) > 0)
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
                // A positive textBox499 adds the sworn statement block, code "18". The same amount
                // adds two more blocks further down.
                if (c.tranformacadealong(Forma1234.textBox499.Text) > 0)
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
                // A positive textBox429 adds the employment evidence block, code "8".
                if (c.tranformacadealong(Forma1234.textBox429.Text) > 0)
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
                }

                // checkBox129 adds the Treasury certificate block, code "22".
                if (Forma1234.checkBox129.Checked)
                {
                    ListadinamicaEform.Add(dt.DSP);
                    ListadinamicaEform.Add("22");
                    ListadinamicaEform.Add("EVIDENCIA 13");
                    ListadinamicaEform.Add("Evidence of Certificate Issued by Secretary of Treasury");
                    ListadinamicaEform.Add("Reason: Main Page 8, Part XII, Line 19a");
                    ListadinamicaEform.Add("");
                    ListadinamicaEform.Add("");
                    ListadinamicaEform.Add("");
                    ListadinamicaEform.Add("");
                    ListadinamicaEform.Add("");
                    ListadinamicaEform.Add("");
                    ListadinamicaEform.Add("");
                    ListadinamicaEform.Add("");
                }

                // A positive textBox499 also adds two blocks, codes "1" and "2", with the same
                // titles. That amount therefore yields three blocks in all.
                if (c.tranformacadealong(Forma1234.textBox499.Text) > 0)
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

                #region ANEXO V6042
                
                // The 6042 schedule load sits in its own try with an empty catch. A failure leaves
                // tieneanejo6042 false, and that shows as a missing-6042 message when textBox159
                // was positive.
                try
                {
                   Tribtipo2.AnejoSc6042 anededos6042 = new Tribtipo2.AnejoSc6042();
                  
  
                    anededos6042.Ano = Ano;
                    anededos6042.Clientid = Clientid;
                    anededos6042.TipoPlanilla = 0;
                    anededos6042.Servidor = Servidor;
                    // The schedule reads its data from the file named by dt.AnejoEk, with
                    // TipoPlanilla 0, before suma_de_anejos_axportar computes its totals.
                    anededos6042.nombrearchivo = dt.AnejoEk;
                    anededos6042.carga();
                    anededos6042.suma_de_anejos_axportar();
             
                    // tiene sets tieneanejo6042 and appends a single empty string to the evidence
                    // list rather than a marker-led block.
                    if (anededos6042.tiene)
                    {
                        tieneanejo6042 = true;
                        ListadinamicaEform.Add("");
                    }

                    // A missing plan type on the 6042 schedule adds its own message.
                    if (anededos6042.faltaescogertipoplan)
                    {
                        l++;
                        condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        necesitaEstadoF = false;

                        l++;
                        condicion[l] = " Falta tipo de plan en Modelo SC 6042 ";
                    }

                    // Missing dates on the 6042 schedule add a three-slot message naming part 5.
                    if (anededos6042.faltaescfechas)
                    {
                        l++;
                        condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        necesitaEstadoF = false;

                        l++;
                        condicion[l] = " Falta Fechas en Modelo SC 6042 ";
                        l++;
                        condicion[l] = "parte 5.";
                    }
                    // A positive property sum also counts as having the schedule, even when tiene
                    // is false.
                    if (anededos6042.sumadeanejosaexportarPropiedad > 0)
                    {
                        tieneanejo6042 = true;
                    }
                    anededos6042.Close();
                }
                catch
                {
                    
                }
                // A positive textBox159 with no 6042 schedule found adds a four-slot message.
                if (embajo)
                {
                    if (!tieneanejo6042)
                    {
                        l++;
                        condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        necesitaEstadoF = false;
                        l++;
                        condicion[l] = " Completar Modelo SC 6042 si hay cantidad entrada en la Línea 28, Parte 2,  ";
                        l++;
                        condicion[l] = "de la Planilla.";
                    }
                }
#endregion ANEXO V6042


                // Form Z: erroref adds a message. An exception is passed to c.trampa with code 1
                // and a fixed text, and the checks carry on.
                try
                {
                    Tribtipo2.FormconduZ Foy1x1cr = new Tribtipo2.FormconduZ();
              
                    Foy1x1cr.Servidor = Servidor;
                    Foy1x1cr.datasalidasyactivado = datasalidasyactivado;
                    Foy1x1cr.Ano = Ano;
                    Foy1x1cr.Clientid = Clientid;
                    Foy1x1cr.carga();
                    Foy1x1cr.sumaparaexpo();
              
                    if (Foy1x1cr.erroref)
                    {
                        l++;
                        condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        necesitaEstadoF = false;
                        l++;
                        condicion[l] = " Falta Escoger en Formulario Z  = Tasa fija de contribución bajo ....";
                    }
                    Foy1x1cr.Close();
                }
                catch (Exception)
                {
                    c.trampa(1,"Error Posible No Hay Data Guardada");
                }

                // Schedule X1 loads outside any inner try, so an exception from it ends Cualifica
                // through the outer catch with the general error. The four sums read after
                // sumaparaexpo each add one evidence block when positive.
                FormCondX1 fX1 = new FormCondX1();
                fX1.Ano = Ano;
                fX1.datasalidasyactivado = datasalidasyactivado;
                fX1.EfileConfirmado = 2;
                fX1.Servidor = Servidor;
                if (Clientid == null)
                {

                    Clientid = " ";
                }
                fX1.Clientid = Clientid;
                fX1.Ano = Ano;
                fX1.carga();
                fX1.sumaparaexpo();
              
                // The e and f sums both add code "17" blocks titled EVIDENCIA 38; only the Part II
                // or Part V reference line tells them apart.
                if (c.tranformacadealong(fX1.esumadetodoslosanejosaexpotrtar) > 0)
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
                if (c.tranformacadealong(fX1.fsumadetodoslosanejosaexpotrtar) > 0)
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
                // The b sum adds an administrative determination block, code "3", and the d sum
                // adds a certificate of investment block, code "16".
                if (c.tranformacadealong(fX1.bsumadetodoslosanejosaexpotrtar) > 0)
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

                if (c.tranformacadealong(fX1.dsumadetodoslosanejosaexpotrtar) > 0)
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

                // Schedule Y1 loads the same way, also outside an inner try. Its c sum and plain
                // sum are read straight after carga.
                FormCondY1 fY1 = new FormCondY1();
                fY1.Ano = Ano;
                fY1.datasalidasyactivado = datasalidasyactivado;
                fY1.EfileConfirmado = 2;
                fY1.Servidor = Servidor;
                if (Clientid == null)
                {

                    Clientid = " ";
                }
                fY1.Clientid = Clientid;
                fY1.Ano = Ano;
                fY1.carga();
              
                // The c sum adds code "16" and the plain sum adds code "17"; both blocks are
                // titled EVIDENCIA 40.
                if (c.tranformacadealong(fY1.csumadetodoslosanejosaexpotrtar) > 0)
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
                if (c.tranformacadealong(fY1.sumadetodoslosanejosaexpotrtar) > 0)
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

                // Schedule L: its b sum adds the audited statement block, code "11", from Part V
                // section C.
                AnejoLcond ANEXOL1111 = new AnejoLcond();
                ANEXOL1111.Servidor = Servidor;
                ANEXOL1111.datasalidasyactivado = datasalidasyactivado;
                ANEXOL1111.Ano = Ano;
                ANEXOL1111.Clientid = Clientid;
                ANEXOL1111.carga();
                fX1.sumaparaexpo();
            
                if (c.tranformacadealong(ANEXOL1111.bsumadetodoslosanejosaexpotrtar) > 0)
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


                // checkBox264 adds the same DDC block, code "15", that checkBox170 and AnejoEIc's
                // NeswitaDDC can also add, so up to three copies can appear.
                if (ANEXOL1111.checkBox264.Checked)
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
                // Schedule B receives the shared Heading. A positive textBox3 marks a 480.6SP
                // amount for the evidence below.
                anejoBconduct anededos1 = new anejoBconduct();
                anededos1.Clientid = Clientid;
                anededos1.Servidor = Servidor;
                anededos1.Heading = Heading;
                anededos1.carga();
                tiene480sp = false;
                if (c.tranformacadealong(anededos1.textBox3.Text) > 0) { tiene480sp = true; }
                // maxlist 2, from Heading[10] containing "1410", turns the 480.6SP evidence off
                // whatever textBox3 holds.
                if (maxlist == 2)
                {
                    tiene480sp = false;
                }

                if (tiene480sp)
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
                // A positive textBox68 adds this code "19" block and the two identical code "4"
                // blocks below, three blocks for one amount.
                if (c.tranformacadealong(anededos1.textBox68.Text) > 0)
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



                // A positive textBox50 adds code "6", and a positive textBox69 adds code "3"; each
                // cites its own Schedule B line.
                if (c.tranformacadealong(anededos1.textBox50.Text) > 0)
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

                if (c.tranformacadealong(anededos1.textBox69.Text) > 0)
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

                // This block and the next are identical and share their textBox68 condition, so
                // both are added together.
                if (c.tranformacadealong(anededos1.textBox68.Text) > 0)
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

                if (c.tranformacadealong(anededos1.textBox68.Text) > 0)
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


                // keleea records AnejoBB.Tienedata for the optional-contribution check that runs
                // after the Q schedules.
                Boolean keleea = false;
                AnejoBB AnejoBBs = new AnejoBB();
                
                AnejoBBs.Ano = Ano;

                AnejoBBs.EfileConfirmado = 2;
                AnejoBBs.Heading = Heading;
                AnejoBBs.Clientid = Clientid;
                AnejoBBs.Servidor = Servidor;
                AnejoBBs.carga();
                keleea = AnejoBBs.Tienedata;


                // A positive textBox30 on Anejo BB adds the foreign tax evidence, code "13".
                if (c.tranformacadealong(AnejoBBs.textBox30.Text) > 0)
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
                // The array is replaced below by a copy sized to the 480.6 EC records.
                string[] detaka86 = { "" };
                detaka86 = new string[300];
                // 480.6 EC statements are loaded with the shared Heading and
                // estadopersonalfinalano "1". The whole block, record scan included, sits in a try
                // whose catch does nothing.
                try
                {
  
                Form4806EC anede471 = new Form4806EC();

                anede471.Clientid = Clientid;
                anede471.Servidor = Servidor;
                anede471.estadopersonalfinalano = "1";
                anede471.Heading = Heading;
                anede471.carga();
               anede471.sumaparaexpo();





                // Missing member social security and an invalid original control number each add a
                // message.
                if (anede471.NoefileID)
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;
                    l++;

                    condicion[l] = "FALTA SS MIEMBRO EN COMPROVANTE 480.6 EC ";
                }
                if (anede471.NoefileIDControl)
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;
                    l++;

                    condicion[l] = "NUMERO DE CONTROL ORIGINAL INVALIDO   480.6 EC ";
                }

                // Noefile adds a three-slot message, sets CKNOEFILE and writes "1" to
                // dataNOefile[1] for the caller.
                if (anede471.Noefile)
                {
                    l++;
                    condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                    necesitaEstadoF = false;
                    l++;
                    condicion[l] = "PARTICIPACION DISTRIBUIBLE EN ENTIDAD CON CIERRE ";
                    l++;
                    condicion[l] = " DE AÑO DISTINTO AL 31/DIC";
                    CKNOEFILE = true;
                    dataNOefile[1] = "1";
                  
                }
                // The statement records are copied into an array so they can be scanned by fixed
                // offsets from each dt.DSP marker.
                detaka86 = new string[anede471.cadenadinamica.Count];
                anede471.cadenadinamica.CopyTo(detaka86);
                // vaffff2 stays true until a marker is found, so having no statement records at
                // all gives the missing-form message. vaffff turns false on the first bad control
                // number and reports once for all records.
                bool vaffff=true;
                bool vaffff2 = true;
                if (detaka86 != null)
                {
                    for (int X = 0; X < detaka86.Length; X++)
                    {
                        // Fields are read at fixed offsets from the marker, up to X + 295. A
                        // record whose list ends sooner throws, and the empty catch then skips the
                        // rest of this block, including the two summary messages and Close.
                        if (detaka86[X].ToString() == dt.DSP)
                        {
                            vaffff2 = false;
                            // The control number at X + 20 must be 9 characters after Trim and
                            // must not start with 9. For example, "912345678" and "12345678" both
                            // fail, and "123456789" passes.
                            if (detaka86[X + 20].Trim().Length != 9) { vaffff = false; }
                            if (detaka86[X + 20].StartsWith("9")) { vaffff = false; }
                            correo1234 = "";
                            // The form a statement is prepared for is marked by "1" in X + 133,
                            // 134 or 135. If none is marked, a message is added, with its text
                            // placed before its dash line.
                            if (detaka86[X + 133] == "1") { correo1234 = "1"; }
                            if (detaka86[X + 134] == "1") { correo1234 = "2"; }
                            if (detaka86[X + 135] == "1") { correo1234 = "3"; }

                            if (correo1234 == "")
                            {
                                necesitaEstadoF = false;
                                l++;
                                condicion[l] = "Inf6EC Falta marcar FORMULARIO CON RESPECTO AL CUAL SE PREPARA INFORMATIVA";
                                l++;
                                condicion[l] = "---------------------------------------------";
                            }
                            correo1234 = "";
                            // Status is marked by "1" in X + 145 or X + 146; neither marked adds a
                            // message for that record.
                            if (detaka86[X + 145] == "1") { correo1234 = "1"; }
                            if (detaka86[X + 146] == "1") { correo1234 = "2"; }

                            if (correo1234 == "")
                            {
                                necesitaEstadoF = false;
                                l++;
                                condicion[l] = "Inf6EC Falta marcar Pregunta C  ESTATUS (C) Y PARTICIPACION (D)";
                                l++;
                                condicion[l] = "---------------------------------------------";
                            }

                            correo1234 = "";
                            // Natural or economic year is marked by "1" in X + 294 or X + 295;
                            // neither marked adds a message for that record.
                            if (detaka86[X + 294] == "1") { correo1234 = "1"; }
                            if (detaka86[X + 295] == "1") { correo1234 = "1"; }
                            if (correo1234 == "")
                            {
                                necesitaEstadoF = false;
                                l++;
                                condicion[l] = "Inf6EC Falta marcar Pregunta, Natural o Economico";
                                l++;
                                condicion[l] = "---------------------------------------------";
                            }




                            // The merchant registry number at X + 28 must be empty or exactly 11
                            // characters long. For example, a 10-character value fails.
                            bool valfnn = false;
                            if (detaka86[X + 28] == "") { valfnn = true; }
                            if (detaka86[X + 28].Length == 11) { valfnn = true; }
                            if (valfnn == false)
                            {
                                l++;
                                condicion[l] = "---------------------------------------------";
                                necesitaEstadoF = false;
                                l++;
                                condicion[l] = "ERROR EN COMPROBANTE Inf6EC P1  Número de registro de comerciante de la entidad  deve tener 11 caracteres";
                                l++;
                                condicion[l] = "---------------------------------------------";
                            }
                        }
                    }
                }
                // No statement record was found, so the missing 480.6EC form is reported.
                if (vaffff2)
                {
                    necesitaEstadoF = false;
                    l++;
                    condicion[l] = "Falta Forma  Formulario 480.6EC - Falta,";
                    l++;
                    condicion[l] = "---------------------------------------------";
                }

                // At least one control number failed the length or leading-digit rule. One
                // two-line message covers all records.
                if (vaffff == false)
                {
                    necesitaEstadoF = false;
                    l++;
                    condicion[l] = "Formulario 480.6EC - Numero de Control No deve Contener espacios,";
                    l++;
                    condicion[l] = "Debe contener 9 caracteres numéricos. El primer número no puede ser 9.";
                }

                anede471.Close();
                }
                catch (Exception)
                {
                  
                }
                #region AnejoEIc 
            
                // AnejoEIc gets the shared Heading. NeswitaDDC adds the DDC evidence block, and
                // exceptions are swallowed.
                try
                {

                    AnejoEIc anede47111 = new AnejoEIc();
                
                    anede47111.Clientid = Clientid;
                    anede47111.Servidor = Servidor;


                    anede47111.Heading = Heading;
                    anede47111.carga();
                    anede47111.sumaparaexpo();



                    if (anede47111.NeswitaDDC)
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
                    anede47111.Close();
                }
                catch (Exception)
                {
                }



                // anejodconducto is loaded with the shared year, client, server and filed status 2
                // through its Carga, then closed. Any exception is swallowed.
                try
                {

                    anejodconducto ANEDOD = new anejodconducto();
                    ANEDOD.Ano = Ano;
                    ANEDOD.Clientid = Clientid;
                    ANEDOD.Servidor = Servidor;
                    ANEDOD.EfileConfirmado = 2;
                    ANEDOD.Carga();

                    ANEDOD.Close();
                }
                catch (Exception)
                {
                }
                #endregion AnejoEIc 

                detaka86 = new string[300];
                bool kele = false;
                int por3 = 0;
                long ek562333 = 0;
                #region AnejoE O
               

                // Anejo E is loaded with Conducto set. NoifileClase adds one message line without
                // a separator, and the automobile and depreciation sums go into local totals.
                try
                {
                    long pp1 = 0;
                    automlib.AnejoEProto anede = new automlib.AnejoEProto();
          

                    anede.Ano = Ano;
                    anede.Clientid = Clientid;
                    anede.Conducto = true;
                    anede.Servidor = Servidor;
                    anede.carga();
                    anede.suma_de_anejos_axportar();

                    if (anede.NoifileClase)
                    {
                        necesitaEstadoF = false;

                        l++;
                        condicion[l] = "ANEJO E Falta  Clase O LA DESCRIPCION DEVE TENER MAS DE 2 CARACTERES";
                    }
                    por3 = por3 + anede.sumadeautomoviles;
                    ek562333 = ek562333 + anede.sumadeautomoviles4807DE;
                    pp1 = pp1 + c.tranformacadealong(anede.sumaderentas) + c.tranformacadealong(anede.sumadeDresiacionCoriente) + c.tranformacadealong(anede.sumadeDresiacionFlesible) + c.tranformacadealong(anede.sumadeDresiacionAcelerada) + c.tranformacadealong(anede.sumadeAmortisacion) + c.tranformacadealong(anede.sumadeAutomoviles);
                    c.tranformacadealong(anede.sumadeanejosaexportarPropiedad);
                 

                    Boolean tadoDh67 = false;
                    if (c.tranformacadealong(anede.sumadeAutomoviles) > 0) { tadoDh67 = true; }
                    if (kele) { tadoDh67 = true; }


                    anede.Close();
                }
                catch
                {
                }
                #endregion AnejoE O

 
                #region FormIE C
                // FormIEcond takes the client id through clienteauasarse rather than Clientid.
                // Exceptions are swallowed.
                try
                {
                   
                    Tribtipo2.FormIEcond formieconduc = new Tribtipo2.FormIEcond();
                    formieconduc.Ano = Ano;

                    formieconduc.EfileConfirmado = 2;
                    formieconduc.Servidor = Servidor;
                    formieconduc.clienteauasarse =Clientid;
                    formieconduc.carga();
                    c.tranformacadealong(formieconduc.textBox41.Text);

                    formieconduc.Close();
                }
                catch (Exception)
                {
                }
                #endregion FormIE C



                #region AnejoU 
                // Anejo U is loaded with UsarCO false and the shared Heading. Exceptions go to
                // c.trampa with "O".
                try
                {
                    anejoU efm = new anejoU();
                    efm.Ano = Ano;
                    efm.Clientid = Clientid;
                    efm.Servidor = Servidor;
                    efm.Heading = Heading;
                    efm.EfileConfirmado = 2;
                    efm.UsarCO = false;
                    efm.carga();
                    efm.sumaparaexpo();
                    c.tranformacadealong(efm.sumadetodoslosanejosaexpotrtar);
                    // TieneeU adds the Anejo U net income block, code "12", with twenty padding
                    // strings.
                    if (efm.TieneeU)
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

         

                    efm.Close();
                }
                catch (Exception)
                {
                    c.trampa("O");
                }

                #endregion AnejoU 
                 // For checkBox62 returns where Heading[34] is not "1", a start month in
                 // Heading[13] above 1 is refused. For example, "03" parses to 3 and fails.
                 if (esespecial && Heading[34] != "1")
                    {
                        if (c.tranformacadealong(Heading[13]) > 1)
                        {
                            l++;
                            condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            necesitaEstadoF = false;

                            l++;
                            condicion[l] = "NO PERMITIDO EFILE RAZON  PERIODO MES INCORECTO PARA SELECCIONAR NATURAL";
                        }
                    }


                    // Anejo V records are read from the client id joined with dt.AnejoV; a null
                    // result skips the check. This scan is outside any inner try, so a record with
                    // fewer than eight fields after its marker throws into the outer catch.
                    String[] filevv24 = c.BinRecordLectorI(Clientid + dt.AnejoV, Servidor);
                    if (filevv24 != null)
                    {
                        long ttk = 0;

                        // The first pass collects each distinct key found at x + 8 after every
                        // marker, in the order first seen.
                        List<String> conY = new List<String>();

                        for (int x = 0; x < filevv24.Length; x++)
                        {
                            if (dt.DSP == filevv24[x])
                            {
                                if (!conY.Contains(filevv24[x + 8]))
                                {

                                    conY.Add(filevv24[x + 8]);
                                }
                            }
                        }

                        List<String> loi = new List<String>();

                        // For each key, the four amounts at x + 2 to x + 5 of all its records are
                        // summed. For example, key A with all amounts 0 is skipped, while key B
                        // with one amount of 100 has its records' dates checked.
                        for (int yx = 0; yx < conY.Count; yx++)
                        {
                            ttk = 0;

                            for (int x = 0; x < filevv24.Length; x++)
                            {
                                if (dt.DSP == filevv24[x] && conY[yx].ToString() == filevv24[x + 8])
                                {
                                    ttk = ttk + c.tranformacadealong(filevv24[x + 2]);
                                    ttk = ttk + c.tranformacadealong(filevv24[x + 3]);
                                    ttk = ttk + c.tranformacadealong(filevv24[x + 4]);
                                    ttk = ttk + c.tranformacadealong(filevv24[x + 5]);
                                }
                            }
                            // Only keys with a positive total reach the date check. Each bad date
                            // adds its own message, so several bad records under one key report
                            // several times.
                            if (ttk > 0)
                            {
                                long[] vecno = new long[6];
                                for (int x = 0; x < filevv24.Length; x++)
                                {
                                    if (dt.DSP == filevv24[x] && conY[yx].ToString() == filevv24[x + 8])
                                    {
                                        correo1234 = "";
                                        // The date at x + 1 is converted with Ano plus 20 as the
                                        // year argument. The repeated assignments leave correo1234
                                        // holding either the converted date or an empty string.
                                        int anast21 = c.tranformacadeainte(Ano);
                                        correo1234 = "";
                                        correo1234 = filevv24[x + 1];
                                        anast21 = c.tranformacadeainte(Ano);
                                        anast21 = anast21 + 20;
                                        correo1234 = fc.fConviertedd_mm_YYaCCYY_MM_DDE(correo1234, anast21.ToString());
                                        if (correo1234 == "")
                                        {
                                            l++;
                                            condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                                            necesitaEstadoF = false;
                                            l++;
                                            condicion[l] = "ANEJO V FALTA CAMPO Fecha de perdida o formato malo";
                                        }
                                    }
                                }
                            }
                        }
                    }


                    // Anejo Q: either no-e-file flag adds two message lines without a separator,
                    // sets CKNOEFILE and writes "1" to dataNOefile[7]. Both flags share slot 7.
                    anejoQ anededosa3s = new anejoQ();
                    anededosa3s.estadopersonalfinalano = "1";
                    anededosa3s.Heading = Heading;
                    anededosa3s.Ano = Ano;
                    anededosa3s.EfileConfirmado = 2;
                    anededosa3s.Servidor = Servidor;
                    anededosa3s.Clientid = Clientid;
                    anededosa3s.carga();
                    anededosa3s.sumaparaexpo();
                    if (anededosa3s.noefilepoqrazon4_2)
                    {
                        necesitaEstadoF = false;

                        l++;
                        condicion[l] = "Anejo Q no permitido para transferencia electronica";
                        l++;
                        condicion[l] = "TIENE Desarrollo Turístico (Ley 78-1993)  , ";
                        CKNOEFILE = true;
                        dataNOefile[7] = "1";
                    }
                    if (anededosa3s.noefilepoQ)
                    {
                        necesitaEstadoF = false;
                        l++;
                        condicion[l] = "Anejo Q no permitido para transferencia electronica";
                        l++;
                        condicion[l] = "TIENE Desarrollo    Agricultura (Ley 225-1995), ";
                        CKNOEFILE = true;
                        dataNOefile[7] = "1";
                    }



                    // carga is called a second time on the Q schedule after its flags were read.
                    anededosa3s.carga();
                    // Anejo Q1 is loaded with year, server, client id and filed status 2, then
                    // sumaparaexpo fills the three values tested below.
                    anejoQ1 nefilea31re = new anejoQ1();

                    nefilea31re.Ano = Ano;
                    nefilea31re.Servidor = Servidor;
                    nefilea31re.Clientid = Clientid;
                    nefilea31re.EfileConfirmado = 2;
                   

                    nefilea31re.carga();
                    nefilea31re.sumaparaexpo();

                    // Each non-zero value among salidaparad, salidaparad2 and Retenido adds the
                    // same code "25" block, so all three give three identical blocks.
                    if (nefilea31re.salidaparad != 0)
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
                    if (nefilea31re.salidaparad2 != 0)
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

                    if (nefilea31re.Retenido != 0)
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

                    nefilea31re.Close();
            
                    ek562333 = 0;
                    // The optional contribution box on the main form, with Anejo BB reporting no
                    // data, adds a message.
                    if (cacho && !keleea)
                    {
                        l++;
                        condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        necesitaEstadoF = false;
                        l++;
                        condicion[l] = "MARCO contribución opcional de la Sección 1071.10 o 1115.11 del Código (Someta Anejo BB Entidad Conducto)  ANEJO  BB PERO NO LLENO EL ANEJO BB verificar ";

                    }



                    // Anejo R is loaded with TipoPlanilla 1. p3300 becomes true when textBox4,
                    // textBox5 or textBox6 holds text; the nested tests set the same value.
                    Boolean p3300 = false;
                    string[] ek80 = new string[10];
                    anejoRCond retyr = new anejoRCond();

                    retyr.Clientid = Clientid;
                    retyr.UsarCO = false;
                    retyr.TipoPlanilla = 1;
                    retyr.Servidor = Servidor;
                    retyr.carga();
                    int anedor1 = 0;
                    // anedor1 counts dt.DSP markers in the R1 records stored under the client id,
                    // "c1" and dt.AnejoR. A null read leaves it at 0.
                    String[] daefile90 = c.BinRecordLector(Clientid + "c1" + dt.AnejoR, Servidor);
                    if (daefile90 != null)
                    {
                        for (int X = 0; X < daefile90.Length; X++)
                        {
                            if (dt.DSP == daefile90[X])
                            {
                                anedor1++;
                            }
                        }
                    }
                    if (retyr.textBox4.Text != "")
                    {
                        p3300 = true;
                        if (retyr.textBox1.Text != "")
                        {
                            p3300 = true;
                        }
                    }
                    if (retyr.textBox5.Text != "")
                    {
                        p3300 = true;
                        if (retyr.textBox3.Text != "")
                        {
                            p3300 = true;
                        }
                    }
                    if (retyr.textBox6.Text != "")
                    {
                        p3300 = true;

                    }

                    retyr.Close();

                    if (necesitaagreementp && !p3300)
                    {
                        l++;
                        condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        necesitaEstadoF = false;

                        l++;
                        condicion[l] = "Falta Llenar Anejo R Contesto si en Página 5, Parte XII Pregunta 13";
                    }

                    // Answers on Anejo R with no R1 record stored give the R1 message.
                    if (p3300 && anedor1 == 0)
                    {
                        l++;
                        condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                        necesitaEstadoF = false;

                        l++;
                        condicion[l] = "Falta Llenar Anejo R1 ";
                    }

                    // Detalle 8: each dt.DSP record must have valid dates at i + 1, converted with
                    // Ano, and at i + 3 and i + 6, converted with a fixed year string. Exceptions
                    // go to c.trampa.
                    try
                    {
                        Detalle8 anedosd8 = new Detalle8();

                        anedosd8.Ano = Ano;
                        anedosd8.Clientid = Clientid;
                        anedosd8.Servidor = Servidor;
                        anedosd8.Heading = Heading;
                        anedosd8.EfileConfirmado = 2;

                        anedosd8.carga();

                        Int16 cr3 = 0;
                        // Reading i + 6 past the end of the list throws, and the catch then skips
                        // the message and the Close.
                        for (int i = 0; i < anedosd8.cadenadinamica.Count; i++)
                        {
                            if (dt.DSP == anedosd8.cadenadinamica[i].ToString())
                            {
                                correo1234 = "";
                                correo1234 = anedosd8.cadenadinamica[i + 1].ToString();
                                correo1234 = fc.fConviertedd_mm_YYaCCYY_MM_DDE(correo1234, Ano);
                                if (correo1234 == "")
                                {
                                    cr3 = 1;
                                }
                                correo1234 = "";


                                correo1234 = anedosd8.cadenadinamica[i + 3].ToString();
                                correo1234 = fc.fConviertedd_mm_YYaCCYY_MM_DDE(correo1234, "2035");
                                if (correo1234 == "")
                                {
                                    cr3 = 1;
                                }
                                correo1234 = "";
                                correo1234 = anedosd8.cadenadinamica[i + 6].ToString();
                                correo1234 = fc.fConviertedd_mm_YYaCCYY_MM_DDE(correo1234, "2035");
                                if (correo1234 == "")
                                {
                                    cr3 = 1;
                                }

                            }

                        }


                        // Any failed date sets cr3, and one message covers all Detalle 8 records.
                        if (cr3 == 1)
                        {
                            l++;
                            condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            necesitaEstadoF = false;

                            l++;
                            condicion[l] = "DETALLE 8 Falta FECHA O FECHA INCORRECTA ";
                        }
                        anedosd8.Close();
                    }
                    catch (Exception)
                    {
                        c.trampa("O");
                    }

                    // Detalle1 is loaded with the shared Heading. For an amended return it must
                    // list at least one item in listView1.
                    try
                    {

                        Detalle1 Re9rg = new Detalle1();
                        Re9rg.Ano = Ano;
                        Re9rg.Clientid = Clientid;
                        Re9rg.Servidor = Servidor;
                        Re9rg.Heading = Heading;
                        Re9rg.EfileConfirmado = 2;
                        Re9rg.carga();


                        // efilepanataaaa comes from Heading[36] == "1". An amended return with an
                        // empty listView1 gets the message asking for the reason for the
                        // amendment.
                        if (efilepanataaaa)
                        {
                            if (Re9rg.listView1.Items.Count == 0)
                            {
                                l++;
                                condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                                necesitaEstadoF = false;
                                l++;
                                condicion[l] = " Deberá proveer plantilla (Detalle1) para incluir razón por la cual se enmienda la planilla.";
                            }

                        }


                        Re9rg.Close();
                    }
                    catch (Exception)
                    {
                        c.trampa("O");
                    }

                    // DetalleCon22 is loaded with numeroderecord set before carga, and its records
                    // are walked. Exceptions go to c.trampa with "O".
                    try
                    {
                        DetalleCon22 Realnede4 = new DetalleCon22();



              
                        Realnede4.Ano = Ano;
                        Realnede4.Clientid = Clientid;
                        Realnede4.Servidor = Servidor;
                        Realnede4.Heading = Heading;

                
                        Realnede4.EfileConfirmado = 2;
                        Realnede4.numeroderecord = "tttytyty";
                        Realnede4.carga();
                        Int16 sorre321 = 0;
                        for (int i = 0; i < Realnede4.cadenadinamica.Count; i++)
                        {
                            if (dt.DSP == Realnede4.cadenadinamica[i].ToString())
                            {


                            }
                        }


                        if (sorre321 == 1)
                        {
                            l++;
                            condicion[l] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
                            necesitaEstadoF = false;

                            l++;
                            condicion[l] = "DETALLE 22 Error favor de Visitarlo y recargar la data";
                        }

                        Realnede4.Close();

                    }
                    catch (Exception)
                    {
                        c.trampa("O");
                    }


                if (valffff)
                {
                    ListadinamicaEform.Add(dt.DSP);
                    ListadinamicaEform.Add("30");
                    ListadinamicaEform.Add("");
                    ListadinamicaEform.Add("EVIDENCIA numero 26");
                    ListadinamicaEform.Add("Página 8 ,Parte XX, Línea 24");
                    ListadinamicaEform.Add("Si la entidad contesta Sí a la pregunta 24, de la Parte XX del planilla,");
                    ListadinamicaEform.Add(" deberá incluir el Modelo SC 6045 completado y firmado.");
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

                // nesesitaestado, set by the caller, adds the audited statements requirement
                // block, code "11".
                if (nesesitaestado)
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
                    // Clearing Falta here means the AUP block below is not added in the same run.
                    Falta = false;
                }



                // Falta still set adds the AUP report block, code "5".
                if (Falta)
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




                // The evidence list is trimmed and copied into a plain array for Guardadatabin.
                ListadinamicaEform.TrimExcess();

                String[] ser34566 = new String[ListadinamicaEform.Count];
                ListadinamicaEform.CopyTo(ser34566);

                // The evidence is saved under the client id, "helpc" and dt.AnejDETA12 before
                // necesitaEstadoF is tested, so it is written whether or not any check failed.
                c.Guardadatabin(ser34566, clien + "helpc" + dt.AnejDETA12, Servidor);


                // Only a run with no failed check builds the test XML.
                if (necesitaEstadoF)
                {
                    // Fixed address string handed to the builder as ipsdresss.
                    string ipdefault = "203.0.113.75";




                    // The payment date field on the shared efs object is stamped just before the
                    // builder receives efs.
                    efs.fechapagoarealisar = fc.fechahuyYYYY_MM_DD();


                    
                    // The earlier test file, named "g" + Heading[10] + "test.xml", is deleted
                    // first, so the builder writes a fresh one.
                    c.killdat("g" + Heading[10] + "test.xml",0, Servidor);

                    Garmebex.ClassXLMLConduct XML1 = new Garmebex.ClassXLMLConduct();
                    XML1.TFormVersion = TFormVersion;
                    XML1.TSoftwareVersion = TSoftwareVersion;

                    XML1.ipsdresss = ipdefault;





                    XML1.TipopreparadorEsp1ind2 = ESpecialista;


                 
               
                    XML1.Servidor = Servidor;
                    // Prueva marks this as the test build. Guarda_condu takes the file name, the
                    // client id, the shared Heading, the year and efs.
                    XML1.Prueva = true;
                    XML1.Guarda_condu("g" + Heading[10] + "test.xml", Clientid, Heading, Ano, efs);
                    // Non-empty builder error text clears the result and is copied into condicion
                    // in pieces of at most 120 characters, at most four pieces. For example, 300
                    // characters become 0–119, 120–239 and 240–299; text past 480 characters is
                    // not copied.
                    if ("" != XML1.listaqerrores1)
                    {
                        l++;
                        condicion[l] = "---------------------------------------------------------------------------------------------------";
                        necesitaEstadoF = false;
                        l++;
                        string jjj = XML1.listaqerrores1;
                        // Text of 120 characters or fewer goes into the slot right after the
                        // separator as one line.
                        if (jjj.Length <= 120)
                        {
                            condicion[l] = jjj;
                        }
                        if (jjj.Length > 120)
                        {
                            l++;
                            condicion[l] = jjj.Substring(0, 120);
                            int pp = jjj.Length - 120;
                            if (pp > 120) { pp = 120; }
                            l++;
                            condicion[l] = jjj.Substring(120, pp);

                        }
                        if (jjj.Length > 240)
                        {
                            l++;
                            int pp = jjj.Length - 240;
                            if (pp > 120) { pp = 120; }
                            condicion[l] = jjj.Substring(240, pp);
                        }

                        if (jjj.Length > 360)
                        {
                            l++;
                            int pp = jjj.Length - 360;
                            if (pp > 120) { pp = 120; }
                            condicion[l] = jjj.Substring(360, pp);
                        }

                    }
                }
                // True only if every check above passed and the test XML reported no errors.
                return necesitaEstadoF;

            }
            catch (Exception e)
            {
                
                // Any exception not caught by an inner try ends here, and its message goes to
                // c.trampa.
                c.trampa(e.Message);
                // condicion becomes a 10-slot array with the general error in slot 1 and slot 0
                // null, and the result is false. Evidence added before the failure stays in
                // ListadinamicaEform but is not saved by this call.
                condicion = new string[10];
                condicion[1] = "ERROR GENERAL DE DATA";


                return false;
            }
        }


        /// <summary>
        /// Maps a country name to a numeric code string through a chain of independent exact
        /// comparisons. The keys are all different, so at most one branch assigns. For example,
        /// "CANADA" gives "130", while "canada", any unlisted text or null gives an empty string.
        /// </summary>
        private String codigopais(String pais)
        {
            // The empty initial value is what callers get when no key matches.
            string valisss = "";
      
            // Empty input maps to "0", which keeps it distinct from text that matches no key.
            if (pais == "")
            {
                valisss = "0";
            }
            if (pais == "AFGHANISTAN")
            {
                valisss = "1";
            }
            if (pais == "ALBANIA")
            {
                valisss = "4";
            }
            if (pais == "ALGERIA")
            {
                valisss = "7";
            }
            if (pais == "ANDORRA")
            {
                valisss = "10";
            }
            if (pais == "ANGOLA")
            {
                valisss = "13";
            }
            if (pais == "ANGUILLA")
            {
                valisss = "16";
            }
            if (pais == "ANTARCTICA")
            {
                valisss = "19";
            }
            if (pais == "ANTIGUA AND BERBUDA")
            {
                valisss = "22";
            }
            if (pais == "ARGENTINA")
            {
                valisss = "25";
            }
            if (pais == "ARMENIA")
            {
                valisss = "28";
            }
            if (pais == "ARUBA")
            {
                valisss = "31";
            }
            if (pais == "ASHMORE AND CARTIER")
            {
                valisss = "34";
            }
            if (pais == "AUSTRALIA")
            {
                valisss = "37";
            }
            if (pais == "AUSTRIA")
            {
                valisss = "40";
            }
            if (pais == "AZERBAIJAN")
            {
                valisss = "43";
            }
            if (pais == "AZORES")
            {
                valisss = "46";
            }
            if (pais == "BAHAMAS")
            {
                valisss = "49";
            }
            if (pais == "BAHRAIN")
            {
                valisss = "52";
            }
            if (pais == "BAKER ISLAND")
            {
                valisss = "55";
            }
            if (pais == "BANGLADESH")
            {
                valisss = "58";
            }
            if (pais == "BARBADOS")
            {
                valisss = "61";
            }
            if (pais == "BASSAS DA INDIA")
            {
                valisss = "64";
            }
            if (pais == "BELARUS")
            {
                valisss = "67";
            }
            if (pais == "BELGIUM")
            {
                valisss = "70";
            }
            if (pais == "BELIZE")
            {
                valisss = "73";
            }
            if (pais == "BENIN")
            {
                valisss = "76";
            }
            if (pais == "BERMUDA")
            {
                valisss = "79";
            }
            if (pais == "BHUTAN")
            {
                valisss = "82";
            }
            if (pais == "BIRKINA FASO")
            {
                valisss = "85";
            }
            if (pais == "BOLIVIA")
            {
                valisss = "88";
            }
            if (pais == "BOSNIA-HERZEGOVINA")
            {
                valisss = "91";
            }
            if (pais == "BOTWSANA")
            {
                valisss = "94";
            }
            if (pais == "BOUVET ISLAND")
            {
                valisss = "97";
            }
            if (pais == "BRAZIL")
            {
                valisss = "100";
            }
            if (pais == "BRITISH INDIAN OCEAN")
            {
                valisss = "103";
            }
            if (pais == "BRUNEI")
            {
                valisss = "106";
            }
            if (pais == "BULGARIA")
            {
                valisss = "109";
            }
            if (pais == "BURKINA")
            {
                valisss = "112";
            }
            if (pais == "BURMA")
            {
                valisss = "115";
            }
            if (pais == "BURUNDI")
            {
                valisss = "118";
            }
            if (pais == "BYELO SSR")
            {
                valisss = "121";
            }
            if (pais == "CAMBODIA")
            {
                valisss = "124";
            }
            if (pais == "CAMEROON")
            {
                valisss = "127";
            }
            if (pais == "CANADA")
            {
                valisss = "130";
            }
            if (pais == "CANARY ISLANDS")
            {
                valisss = "133";
            }
            if (pais == "CAPE VERDE")
            {
                valisss = "136";
            }
            if (pais == "CAYMAN ISLANDS")
            {
                valisss = "139";
            }
            // Several keys, like this one and "CHRISTMAS ISLAND (IN", are 20 characters long. A
            // caller must pass that same shortened text, because the full name matches nothing.
            if (pais == "CENTRAL AFRICAN REPU")
            {
                valisss = "142";
            }
            if (pais == "CHAND")
            {
                valisss = "145";
            }
            if (pais == "CHILE")
            {
                valisss = "148";
            }
            if (pais == "CHINA")
            {
                valisss = "151";
            }
            if (pais == "CHRISTMAS ISLAND (IN")
            {
                valisss = "154";
            }
            if (pais == "CHRISTMAS ISLAND (PA")
            {
                valisss = "157";
            }
            if (pais == "CLIPPERTON ISLAND")
            {
                valisss = "160";
            }
            if (pais == "COCOS(KEELING) ISLAN")
            {
                valisss = "163";
            }
            if (pais == "COLOMBIA")
            {
                valisss = "166";
            }
            if (pais == "COMOROS")
            {
                valisss = "169";
            }
            if (pais == "CONGO")
            {
                valisss = "172";
            }
            if (pais == "COOK ISLANDS")
            {
                valisss = "175";
            }
            if (pais == "CORAL SEA ISLANDS TE")
            {
                valisss = "178";
            }
            if (pais == "CORSICA")
            {
                valisss = "181";
            }
            if (pais == "COSTA RICA")
            {
                valisss = "184";
            }
            if (pais == "COTE D IVOIRE")
            {
                valisss = "187";
            }
            if (pais == "CROATIA")
            {
                valisss = "190";
            }
            if (pais == "CUBA")
            {
                valisss = "193";
            }
            if (pais == "CYPRUS")
            {
                valisss = "196";
            }
            if (pais == "CZECH REPUBLIC")
            {
                valisss = "199";
            }
            if (pais == "DEM KAMPUC")
            {
                valisss = "202";
            }
            if (pais == "DEM YEMEN")
            {
                valisss = "205";
            }
            if (pais == "DENMARK")
            {
                valisss = "208";
            }
            if (pais == "DJIBOUTI")
            {
                valisss = "211";
            }
            if (pais == "DOM REPUBLIC")
            {
                valisss = "214";
            }
            if (pais == "DOMINICA")
            {
                valisss = "217";
            }
            if (pais == "ECUADOR")
            {
                valisss = "220";
            }
            if (pais == "EGYPT")
            {
                valisss = "223";
            }
            if (pais == "EL SALVADOR")
            {
                valisss = "226";
            }
            if (pais == "EQUATORIAL GUINEA")
            {
                valisss = "229";
            }
            if (pais == "ERITREA")
            {
                valisss = "232";
            }
            if (pais == "ESTONIA")
            {
                valisss = "235";
            }
            if (pais == "ETHIOPIA")
            {
                valisss = "238";
            }
            if (pais == "EUROPA ISLAND")
            {
                valisss = "241";
            }
            if (pais == "FALKLAND ISLANDS")
            {
                valisss = "244";
            }
            if (pais == "FAROE ISLANDS")
            {
                valisss = "247";
            }
            if (pais == "FIJI")
            {
                valisss = "250";
            }
            if (pais == "FINLAND")
            {
                valisss = "253";
            }
            if (pais == "FRANCE")
            {
                valisss = "256";
            }
            if (pais == "FRENCH GUIANA")
            {
                valisss = "259";
            }
            if (pais == "FRENCH POLYNESIA")
            {
                valisss = "262";
            }
            if (pais == "FRENCH SOUTHERN AND")
            {
                valisss = "265";
            }
            if (pais == "GABON")
            {
                valisss = "268";
            }
            if (pais == "GAMBIA")
            {
                valisss = "271";
            }
            if (pais == "GAZA STRIP")
            {
                valisss = "274";
            }
            if (pais == "GEORGIA")
            {
                valisss = "277";
            }
            if (pais == "GERMANY")
            {
                valisss = "280";
            }
            if (pais == "GHANA")
            {
                valisss = "283";
            }
            if (pais == "GIBRALTAR")
            {
                valisss = "286";
            }
            if (pais == "GLORIOSO ISLANDS")
            {
                valisss = "289";
            }
            if (pais == "GREECE")
            {
                valisss = "292";
            }
            if (pais == "GREENLAND")
            {
                valisss = "295";
            }
            if (pais == "GRENADA")
            {
                valisss = "298";
            }
            if (pais == "GUADALOUPE")
            {
                valisss = "301";
            }
            if (pais == "GUATEMALA")
            {
                valisss = "304";
            }
            if (pais == "GUERNSEY")
            {
                valisss = "307";
            }
            if (pais == "GUINEA")
            {
                valisss = "310";
            }
            if (pais == "GUINEA-BISSAU")
            {
                valisss = "313";
            }
            if (pais == "GUYANA")
            {
                valisss = "316";
            }
            if (pais == "HAITI")
            {
                valisss = "319";
            }
            if (pais == "HEARD ISLAND & MCDON")
            {
                valisss = "322";
            }
            if (pais == "HONDURAS")
            {
                valisss = "325";
            }
            if (pais == "HONG KONG")
            {
                valisss = "328";
            }
            if (pais == "HOWLAND ISLAND")
            {
                valisss = "331";
            }
            if (pais == "HUNGARY")
            {
                valisss = "334";
            }
            if (pais == "ICELAND")
            {
                valisss = "337";
            }
            if (pais == "INDIA")
            {
                valisss = "340";
            }
            if (pais == "INDONESIA")
            {
                valisss = "343";
            }
            if (pais == "IRAN")
            {
                valisss = "346";
            }
            if (pais == "IRAQ")
            {
                valisss = "349";
            }
            if (pais == "IRAQ-SAUDI ARABIA NE")
            {
                valisss = "352";
            }
            if (pais == "IRELAND")
            {
                valisss = "355";
            }
            if (pais == "ISLE OF MAN")
            {
                valisss = "358";
            }
            if (pais == "ISRAEL")
            {
                valisss = "361";
            }
            if (pais == "ITALY")
            {
                valisss = "364";
            }
            if (pais == "IVORY CST")
            {
                valisss = "367";
            }
            if (pais == "JAMAICA")
            {
                valisss = "370";
            }
            if (pais == "JAN MAYAN")
            {
                valisss = "373";
            }
            if (pais == "JAPAN")
            {
                valisss = "376";
            }
            if (pais == "JERSEY")
            {
                valisss = "379";
            }
            if (pais == "JOHNSTON ATOLL")
            {
                valisss = "382";
            }
            if (pais == "JORDAN")
            {
                valisss = "385";
            }
            if (pais == "JUAN DE NOVA ISLAND")
            {
                valisss = "388";
            }
            if (pais == "KAZAKHSTAN")
            {
                valisss = "391";
            }
            if (pais == "KENYA")
            {
                valisss = "394";
            }
            if (pais == "KINGMAN REEF")
            {
                valisss = "397";
            }
            if (pais == "KIRIBATI")
            {
                valisss = "400";
            }
            if (pais == "KOREA")
            {
                valisss = "403";
            }
            // KOREA and the two DPR forms are separate keys, each with its own code, so the
            // caller's text must match one of them exactly.
            if (pais == "KOREA, DPR (NORTH)")
            {
                valisss = "406";
            }
            if (pais == "KOREA, DPR (SOUTH)")
            {
                valisss = "409";
            }
            if (pais == "KUWAIT")
            {
                valisss = "412";
            }
            if (pais == "KYRGYZSTAN")
            {
                valisss = "415";
            }
            if (pais == "LAOS")
            {
                valisss = "418";
            }
            if (pais == "LATVIA")
            {
                valisss = "421";
            }
            if (pais == "LEBANON")
            {
                valisss = "424";
            }
            if (pais == "LEICHTENSTEIN")
            {
                valisss = "427";
            }
            if (pais == "LESOTHO")
            {
                valisss = "430";
            }
            if (pais == "LIBERIA")
            {
                valisss = "433";
            }
            if (pais == "LIBYA")
            {
                valisss = "436";
            }
            if (pais == "LITHUANIA")
            {
                valisss = "439";
            }
            if (pais == "LUXEMBOURG")
            {
                valisss = "442";
            }
            if (pais == "MACAU")
            {
                valisss = "445";
            }
            if (pais == "MACEDONIA")
            {
                valisss = "448";
            }
            if (pais == "MADAGASCAR")
            {
                valisss = "451";
            }
            if (pais == "MALAWI")
            {
                valisss = "454";
            }
            if (pais == "MALAYSIA")
            {
                valisss = "457";
            }
            if (pais == "MALDIVES")
            {
                valisss = "460";
            }
            if (pais == "MALI")
            {
                valisss = "463";
            }
            if (pais == "MALTA")
            {
                valisss = "466";
            }
            if (pais == "MARSHALL ISLANDS")
            {
                valisss = "469";
            }
            if (pais == "MARTINIQUE")
            {
                valisss = "472";
            }
            if (pais == "MAURITANIA")
            {
                valisss = "475";
            }
            if (pais == "MAURITIUS")
            {
                valisss = "478";
            }
            if (pais == "MEXICO")
            {
                valisss = "481";
            }
            if (pais == "MICRONESIA, FEDERATE")
            {
                valisss = "484";
            }
            if (pais == "MIDWAY ISLANDS")
            {
                valisss = "487";
            }
            if (pais == "MOLDOVA")
            {
                valisss = "490";
            }
            if (pais == "MONACO")
            {
                valisss = "493";
            }
            if (pais == "MONGOLIA")
            {
                valisss = "496";
            }
            if (pais == "MONTENEGRO")
            {
                valisss = "499";
            }
            if (pais == "MONTSERRAT")
            {
                valisss = "502";
            }
            if (pais == "MOROCCO")
            {
                valisss = "505";
            }
            if (pais == "MOZAMBIQUE")
            {
                valisss = "508";
            }
            if (pais == "NAMBIA")
            {
                valisss = "511";
            }
            if (pais == "NAURU")
            {
                valisss = "514";
            }
            if (pais == "NAVASSA ISLAND")
            {
                valisss = "517";
            }
            if (pais == "NEPAL")
            {
                valisss = "520";
            }
            if (pais == "NETHERLAND")
            {
                valisss = "523";
            }
            if (pais == "NETHERLAND ANTILLES")
            {
                valisss = "526";
            }
            if (pais == "NEW CALEDONIA")
            {
                valisss = "529";
            }
            if (pais == "NEW ZEALAND")
            {
                valisss = "532";
            }
            if (pais == "NICARAGUA")
            {
                valisss = "535";
            }
            if (pais == "NIGER")
            {
                valisss = "538";
            }
            if (pais == "NIGERIA")
            {
                valisss = "541";
            }
            if (pais == "NIUE")
            {
                valisss = "544";
            }
            if (pais == "NORFOLK ISLAND")
            {
                valisss = "547";
            }
            if (pais == "NORTHERN IRELAND")
            {
                valisss = "550";
            }
            if (pais == "NORTHERN MARIANA ISL")
            {
                valisss = "553";
            }
            if (pais == "NORWAY")
            {
                valisss = "556";
            }
            if (pais == "OMAN")
            {
                valisss = "559";
            }
            if (pais == "PAKISTAN")
            {
                valisss = "562";
            }
            if (pais == "PALMYRA ATOLL")
            {
                valisss = "565";
            }
            if (pais == "PANAMA")
            {
                valisss = "568";
            }
            if (pais == "PAPUA NEW GUINEA")
            {
                valisss = "571";
            }
            if (pais == "PARACEL ISLANDS")
            {
                valisss = "574";
            }
            if (pais == "PARAGUAY")
            {
                valisss = "577";
            }
            if (pais == "PERU")
            {
                valisss = "580";
            }
            if (pais == "PHILIPPINES")
            {
                valisss = "583";
            }
            if (pais == "PICTAIRN ISLAND")
            {
                valisss = "586";
            }
            if (pais == "POLAND")
            {
                valisss = "589";
            }
            if (pais == "PORTUGAL")
            {
                valisss = "592";
            }
            // The same spelling that the incorporation-place check refuses as free text maps here
            // to "595".
            if (pais == "PUERTO RICO")
            {
                valisss = "595";
            }
            if (pais == "QATAR")
            {
                valisss = "598";
            }
            if (pais == "REUNION")
            {
                valisss = "601";
            }
            if (pais == "ROMANIA")
            {
                valisss = "604";
            }
            if (pais == "RUSSIA")
            {
                valisss = "607";
            }
            if (pais == "RWANDA")
            {
                valisss = "610";
            }
            if (pais == "SAMOA")
            {
                valisss = "613";
            }
            if (pais == "SAN MARINO")
            {
                valisss = "616";
            }
            // This key has two spaces between TOME and AND, and the match is exact, so a single
            // space gives no code.
            if (pais == "SAO TOME  AND PRINCI")
            {
                valisss = "619";
            }
            if (pais == "SAUDI ARABIA")
            {
                valisss = "622";
            }
            if (pais == "SCOTLAND")
            {
                valisss = "625";
            }
            if (pais == "SENEGAL")
            {
                valisss = "628";
            }
            if (pais == "SERBIA")
            {
                valisss = "631";
            }
            if (pais == "SEYCHELLES")
            {
                valisss = "634";
            }
            if (pais == "SIERRA LEONE")
            {
                valisss = "637";
            }
            if (pais == "SINGAPORE")
            {
                valisss = "640";
            }
            if (pais == "SLOVAKIA")
            {
                valisss = "643";
            }
            if (pais == "SLOVENIA")
            {
                valisss = "646";
            }
            if (pais == "SOLOMON ISLANDS")
            {
                valisss = "649";
            }
            if (pais == "SOMALIA")
            {
                valisss = "652";
            }
            if (pais == "SOUTH AFRICA")
            {
                valisss = "655";
            }
            if (pais == "SOUTH GEORGIA AND SA")
            {
                valisss = "658";
            }
            if (pais == "SPAIN")
            {
                valisss = "661";
            }
            if (pais == "SPATRY ISLANDS")
            {
                valisss = "664";
            }
            if (pais == "SRI LANKA")
            {
                valisss = "667";
            }
            if (pais == "ST HELENA")
            {
                valisss = "670";
            }
            if (pais == "ST KITTS AND NEVIS")
            {
                valisss = "673";
            }
            if (pais == "ST LUCIA")
            {
                valisss = "676";
            }
            if (pais == "ST PIERRE AND MIQUEL")
            {
                valisss = "679";
            }
            if (pais == "ST VINCENT AND THE G")
            {
                valisss = "682";
            }
            if (pais == "SUDAN")
            {
                valisss = "685";
            }
            if (pais == "SURINAME")
            {
                valisss = "688";
            }
            if (pais == "SVALBARD")
            {
                valisss = "691";
            }
            if (pais == "SWAZILAND")
            {
                valisss = "694";
            }
            if (pais == "SWEDEN")
            {
                valisss = "697";
            }
            if (pais == "SWITZERLAND")
            {
                valisss = "700";
            }
            if (pais == "SYRIA")
            {
                valisss = "703";
            }
            if (pais == "TAIWAN")
            {
                valisss = "706";
            }
            if (pais == "TAJIKISTAN")
            {
                valisss = "709";
            }
            if (pais == "TANZANIA")
            {
                valisss = "712";
            }
            if (pais == "THAILAND")
            {
                valisss = "715";
            }
            if (pais == "TOBAGO")
            {
                valisss = "718";
            }
            if (pais == "TOGO")
            {
                valisss = "721";
            }
            if (pais == "TOKELAU")
            {
                valisss = "724";
            }
            if (pais == "TONGA")
            {
                valisss = "727";
            }
            if (pais == "TRINIDAD & TOBAGO")
            {
                valisss = "730";
            }
            if (pais == "TROMELIN")
            {
                valisss = "733";
            }
            if (pais == "TRUST TERRITORY PACI")
            {
                valisss = "736";
            }
            if (pais == "TUNISIA")
            {
                valisss = "739";
            }
            if (pais == "TURKEY")
            {
                valisss = "742";
            }
            if (pais == "TURKMENISTAN")
            {
                valisss = "745";
            }
            if (pais == "TURKS AND CAICOS ISL")
            {
                valisss = "748";
            }
            if (pais == "TUVALU")
            {
                valisss = "751";
            }
            if (pais == "UGANDA")
            {
                valisss = "754";
            }
            if (pais == "UKRAIN SSR")
            {
                valisss = "757";
            }
            if (pais == "UKRAINE")
            {
                valisss = "760";
            }
            if (pais == "UNITED ARAB EMIRATES")
            {
                valisss = "763";
            }
            if (pais == "UNITED KINGDOM")
            {
                valisss = "766";
            }
            if (pais == "UNITED STATES")
            {
                valisss = "769";
            }
            if (pais == "URUGUAY")
            {
                valisss = "772";
            }
            if (pais == "USSR")
            {
                valisss = "775";
            }
            if (pais == "UZBEKISTAN")
            {
                valisss = "778";
            }
            if (pais == "VANUATU")
            {
                valisss = "781";
            }
            if (pais == "VATICAN CITY")
            {
                valisss = "784";
            }
            if (pais == "VENEZUELA")
            {
                valisss = "787";
            }
            if (pais == "VIET NAM")
            {
                valisss = "790";
            }
            if (pais == "VIRGIN ISLANDS (BRIT")
            {
                valisss = "793";
            }
            if (pais == "WAKE ISLAND")
            {
                valisss = "796";
            }
            if (pais == "WALES")
            {
                valisss = "799";
            }
            if (pais == "WALLIS AND FUTUNA")
            {
                valisss = "802";
            }
            if (pais == "WEST BANK")
            {
                valisss = "805";
            }
            if (pais == "WESTERN SAHARA")
            {
                valisss = "808";
            }
            if (pais == "WESTERN SAMOA")
            {
                valisss = "811";
            }
            if (pais == "YEMEN")
            {
                valisss = "814";
            }
            if (pais == "YUGOSLAVIA")
            {
                valisss = "817";
            }
            if (pais == "ZAIRE")
            {
                valisss = "820";
            }
            if (pais == "ZAMBIA")
            {
                valisss = "823";
            }
            if (pais == "ZIMBABWE")
            {
                valisss = "826";
            }
            // "UNKNOWN" is an explicit key returning "999", distinct from the empty result for
            // unmatched text.
            if (pais == "UNKNOWN")
            {
                valisss = "999";
            }

            // Returns the last assigned code, or the empty initial value when nothing matched.
            return valisss;
        }

    
    }
}
