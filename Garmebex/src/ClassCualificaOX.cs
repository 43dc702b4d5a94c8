/*
 * Checks the data of an exempt-organization tax return for electronic filing, collects readable
 * error lines, and writes a test XML file only when every check passes. Callers set Servidor,
 * Clientid, Heading and Ano, through the three-argument constructor or the properties, plus
 * optional flags such as ESpecialista and nesesitaestado, and then call Cualifica. Cualifica reads
 * Heading by fixed index, then opens schedule forms one after another: it sets each form's server,
 * client and year, calls carga, reads the controls and closes the form. Errors go into the out
 * array, and evidence requirements are appended to ListadinamicaEform as blocks that each start
 * with a marker entry. The Heading array is shared by reference with the caller and with every
 * form and writer that receives it, and Cualifica edits one of its elements in place.
 */
namespace Garmebex
{
	using automlib;
	using System;
	using System.Windows.Forms;
	/// <summary>
	/// Instance state carries over between calls. Cualifica only ever appends to
	/// ListadinamicaEform, sets CKNOEFILE to true and writes dataNOefile[1]; it never clears any of
	/// them. A second run on the same instance therefore keeps the first run's evidence blocks and
	/// no-e-file flag. Use a new instance for each qualification, or reset those members before
	/// calling Cualifica again.
	/// </summary>
	public class ClassCualificaOX
    {
        //CODIGO PARA VENTENAS Y PARA GENERAR EL ARCHIVO TEST.XML 
        
        private int tipoplanilla;
        /// <summary>
        /// Backs Servidor. Cualifica copies this value to efs, to the zip-code lookup, to every
        /// schedule form it opens and to the XML writer, so it must be set before Cualifica runs.
        /// </summary>
        private string servr = "";
        /// <summary>
        /// Backs datasalidasyactivado. Cualifica copies it onto the preparer form, the
        /// exempt-organization form, both Anejo A forms and the anejob form before their carga
        /// calls, so each of them loads with the same setting.
        /// </summary>
        private bool valbool;
        private bool valbool1;
        private bool valff;
        private string pdfgenerado;
        /// <summary>
        /// Backs Clientid. It starts as "" but callers may set it to null. Cualifica replaces null
        /// with a single space just before it loads the Anejo A exempt form, so every form opened
        /// after that point receives " ", while efs has already been given the null.
        /// </summary>
        private string clien = "";
        private Cautom c = new Cautom();
        private Clasedata dt = new Clasedata();
        /// <summary>
        /// Public so callers can read what carga loaded. Cualifica sets its Servidor and Clientid
        /// and reloads it at the start of every run. It zeroes EfileConfirmado when the
        /// confirmation number is blank, and later passes this same object to the XML writer, so
        /// the writer sees that change.
        /// </summary>
        public Efiledataextra efs= new Efiledataextra();
        private ClassZipcodes cll = new ClassZipcodes();
        private Classfechas1 fc = new Classfechas1();
        
        /// <summary>
        /// Backs Heading and starts with 251 null elements. On an instance built with the
        /// parameterless constructor and no Heading set, Cualifica fails on the first Length or
        /// Trim of a null element. That lands in the outer catch, which reports only the general
        /// data error. Cualifica reads indexes up to 163, so any array given here needs at least
        /// 164 non-null elements.
        /// </summary>
        private string[] valrr = new string[251];
        private string ano = "";
        
        /// <summary>
        /// Backs CKNOEFILE. Inside Cualifica, only the Anejo D foreign-sale check sets it, and only
        /// to true.
        /// </summary>
        private bool razondenoifile;
        /// <summary>
        /// Backs nesesitaestado. It defaults to false, so no audited financial statements evidence
        /// block is appended unless the caller sets it before Cualifica.
        /// </summary>
        private bool razondenoifilem;
        private string memlocat = "";
        private string memlocatxxx = "";
        private string[] valrwr = new string[151];

        /// <summary>
        /// Backs dataNOefile and holds 100 slots. Cualifica writes only slot 1, setting it to "1"
        /// together with CKNOEFILE; the other slots keep whatever the caller stored.
        /// </summary>
        private string[] eef1f1f1bCKB6042m26865usp = new string[100];

        /// <summary>
        /// Backs ListadinamicaEform. Each evidence requirement Cualifica finds is appended as a run
        /// of strings: the dt.DSP marker first, then a number string, an "EVIDENCIA" label,
        /// description lines and blank padding. The number of blank entries differs from block to
        /// block, so readers should split on the marker rather than on a fixed length.
        /// </summary>
        private System.Collections.Generic.List<string> eeusp45 = new System.Collections.Generic.List<string>();
        /// <summary>
        /// Backs TSoftwareVersion. The value is copied onto the XML writer before the test file is
        /// generated; Cualifica does not read it otherwise.
        /// </summary>
        private string servr234 = "";
        /// <summary>
        /// Backs TFormVersion. It is handed to the XML writer together with the software version
        /// when all checks pass.
        /// </summary>
        private string formversion = "";

        /// <summary>
        /// Constructor 
        /// 
        /// </summary>   
        public ClassCualificaOX()
        { }

        /// <summary>
        /// Constructor 
        /// 
        /// </summary>   
        /// <param name="Servi">el servidor donde estan los datos</param>
        /// <param name="Clien">el cliente id</param>
        /// <param name="head">el data en un str[],
        ///es el mismo que el head de el data original
        /// </param>
        public ClassCualificaOX(string Servi, string Clien, string[] head)
        {
            // Assigning through the properties stores the head array by reference. The caller's
            // array and this instance's Heading are therefore one object, and Cualifica's in-place
            // cleanup of element 74 shows up in the caller's array too.
            Servidor = Servi;
            Clientid = Clien;
            Heading = head;
        }
        /// <summary>
        /// tipo de planilla
        /// 
        /// </summary>   
        public int TipoPlanilla1
        {
            get
            {
                return tipoplanilla;
            }
            set
            {
                tipoplanilla = value;
            }
        }

        /// <summary>
        /// el servidor donde estan los datos
        /// </summary>   
        public string Servidor
        {
            get
            {
                return servr;
            }
            set
            {
                servr = value;
            }
        }

        /// <summary>
        /// esta variable es para enviar el datasalidasyactivado a las ventanas
        /// </summary>   
        public bool datasalidasyactivado
        {
            get
            {
                return valbool;
            }
            set
            {
                valbool = value;
            }
        }

        public bool datasalidasyactivadoLth
        {
            get
            {
                return valbool1;
            }
            set
            {
                valbool1 = value;
            }
        }

        public bool Vercionestudiantyl
        {
            get
            {
                return valff;
            }
            set
            {
                valff = value;
            }
        }

        public string pdf_generado
        {
            get
            {
                return pdfgenerado;
            }
            set
            {
                pdfgenerado = value;
            }
        }
        /// <summary>
        /// el cliente id
        /// </summary>   
        public string Clientid
        {
            get
            {
                return clien;
            }
            set
            {
                clien = value;
            }
        }

        /// <summary>
        /// el data en un str[],
        /// es el mismo que el head de el data original
        /// </summary>   
        public string[] Heading
        {
            get
            {
                return valrr;
            }
            set
            {
                valrr = value;
            }
        }
       

        
        /// <summary>
        ///los chequeos necesitan el año contributivo de la planilla 
        /// </summary>   
        public string Ano
        {
            get
            {
                return ano;
            }
            set
            {
                ano = value;
            }
        }


        public string Diaplanilla
        {
            get
            {
                return memlocat;
            }
            set
            {
                memlocat = value;
            }
        }

        /// <summary>
        /// "1" cuando el preparador es especialista 
        /// </summary>   
         public string ESpecialista
        {
            get
            {
                return memlocatxxx;
            }
            set
            {
                memlocatxxx = value;
            }
        }

        /// <summary>
        /// esta variable esta en reserva 
        /// 
        ///  
        /// </summary>   
        public string[] W2
        {
            get
            {
                return valrwr;
            }
            set
            {
                valrwr = value;
            }
        }

          /// <summary>
        /// Variable: en true cuando la planilla no puede ir por e file.
        ///
        ///  
        /// </summary>   
         public bool CKNOEFILE
        {
            get
            {
                return razondenoifile;
            }
            set
            {
                razondenoifile = value;
            }
        }
        /// <summary>
        /// vector con las razones por las que la planilla no puede ir por e file
        /// </summary>   
        public string[] dataNOefile
        {
            get
            {
                return eef1f1f1bCKB6042m26865usp;
            }
            set
            {
                eef1f1f1bCKB6042m26865usp = value;
            }
        }

        /// <summary>
        /// devuelve la lista de las lineas de evidencias para e forms
        /// </summary>   
        public System.Collections.Generic.List<string> ListadinamicaEform
        {
            get
            {
                return eeusp45;
            }
            set
            {
                eeusp45 = value;
            }
        }

        /// <summary>
        /// en true se añade la evidencia de estados financieros 
        /// </summary>   
        public bool nesesitaestado
        {
            get
            {
                return razondenoifilem;
            }
            set
            {
                razondenoifilem = value;
            }
        }

        /// <summary>
        /// esta variable es para poner la version del software
        ///que produce el XML
        /// </summary>   
        public string TSoftwareVersion
        {
            get
            {
                return servr234;
            }
            set
            {
                servr234 = value;
            }
        }

        /// <summary>
        /// esta variable es para poner la version del formulario
        /// </summary>   
        public string TFormVersion
        {
            get
            {
                return formversion;
            }
            set
            {
                formversion = value;
            }
        }
       
        /// <summary>
        /// codigo para cualificar la data si se va a por efile
        /// se pasa en un str condicion devuelve las condiciones de error
        /// </summary>
        
        public bool Cualifica(out string[] condicion)
		{
			// Runs every check in a fixed order and never stops at the first failure. result
			// starts true and each failed check sets it to false, so the caller gets the full list
			// of problems in one pass. An exception that escapes the inner try blocks reaches the
			// outer catch, which throws away the messages gathered so far.
			try
			{
                // efs is refreshed for the current server and client on every call. Its
                // confirmation number and EfileConfirmado are read just below to detect a return
                // that was already filed.
                this.efs.Servidor = this.Servidor;
                this.efs.Clientid = this.Clientid;
                this.efs.carga();
                int tipoEvidencia = 0;
                this.cll.Servidor = this.Servidor;
                bool esEnmendada = false;
				// The message array has 500 slots. Slot 0 holds "" and indice is incremented
				// before each write, so the first message lands in slot 1 and unused trailing
				// slots stay null; a caller must stop at, or skip, null entries. If a run writes
				// past the last slot, the IndexOutOfRangeException goes to the outer catch and the
				// caller gets only the general error.
				condicion = new string[500];
				condicion[0] = "";
				bool result = true;
				int indice = 0;
				// A Heading[95] of "1" relaxes the postal checks. It skips the zip lookup
				// comparisons and the required postal town and zip, and it makes iso3Astat run
				// with false instead of true. It also turns on the Anejo D sale check further
				// down.
				bool direccionExtranjera = false;
				if (this.Heading[95] == "1")
				{
					direccionExtranjera = true;
				}
				// A blank confirmation number forces EfileConfirmado to 0. As a result, the
				// already-filed check below fires only when efs holds both a confirmation number
				// and a loaded status of 20.
				if (this.efs.Eileconfirmacionnum.Trim() == "")
				{
					this.efs.EfileConfirmado = 0;
				}
				// The physical address fields 7, 75 and 3 are required only while this stays true.
				// A Heading[50] of "1" turns the requirement off, and so does a Heading[22] that
				// is neither empty nor "PUERTO RICO". For example, "FLORIDA" skips them, while ""
				// or "PUERTO RICO" keeps them unless Heading[50] is "1".
				bool requiereDireccionFisica = true;
				if (this.Heading[50] == "1")
				{
					requiereDireccionFisica = false;
				}
				if (this.Heading[22] != "PUERTO RICO" && this.Heading[22] != "")
				{
					requiereDireccionFisica = false;
				}
				// Only the length is tested here: a code longer than 4 characters fails, and an
				// empty or shorter value passes.
				if (this.Heading[127].Length > 4)
				{
					// Every failed check uses the same pattern. A dashed separator line goes into
					// the next slot, result becomes false, and then one or more message lines
					// follow, each in its own slot. New checks should keep this shape so that the
					// caller's display stays grouped.
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "CODIGO INDUSTRIAL INVALIDO ES MAYOR DE 4 NUMEROS";
				}
				// The start of the tax period is built as Heading[12]-Heading[13]-Heading[14], for
				// example "01-01-2023", and converted with Ano as the year context. An empty
				// string from the converter means the date was rejected.
				if (this.fc.fConviertedd_mm_YYaCCYY_MM_DDE(this.Heading[12] + "-" + this.Heading[13] + "-" + this.Heading[14], this.Ano) == "")
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "PERIODO INICIAL DE TAXES INCORRECTO FAVOR COREGIR EN VENTANA DE INICIO PARTE SUPERIOR";
				}
				this.c.tranformacadeainte(this.Ano);
				// The incorporation date is assembled in the reverse element order
				// Heading[19]-Heading[18]-Heading[17], unlike the period start. If the header
				// layout changes, this order and the "/" version in the range check below must
				// stay consistent.
				if (this.fc.fConviertedd_mm_YYaCCYY_MM_DDE(this.Heading[19] + "-" + this.Heading[18] + "-" + this.Heading[17], this.Ano) == "")
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "FECHA INCORPORACION INCORRECTA FAVOR COREGIR EN VENTANA DE INICIO ";
				}
				// Rejects any incorporation date whose Heading[18] and Heading[17] join to
				// "02-29", such as "02" and "29", whatever the year. A leap-year February 29 is
				// therefore refused here as well.
				if (this.Heading[18] + "-" + this.Heading[17] == "02-29")
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "FECHA INCORPORACION INVALIDA FAVOR COREGIR EN VENTANA DE INICIO FEBRERO TIENE 28 DIAS ";
				}
				if (this.Heading[36] == "1")
				{
					esEnmendada = true;
				}
				// With a stored status of 20 and a return not marked as amended, two message lines
				// follow the separator, telling the user to mark the amended box on the start
				// screen to retransmit. The same data passes once Heading[36] is "1".
				if (this.efs.EfileConfirmado == 20 && !esEnmendada)
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "PLANILLA RADICADA Para retrasmitir  favor marcar ";
					indice++;
					condicion[indice] = "PLANILLA EMENDADA EN PANTALLA DE INICIO ";
				}
				// The year-end date Heading[21]-Heading[16]-Heading[15] is converted with the year
				// after Ano. If Ano yields 2023, "2024" is passed, so an end date that falls in
				// the next calendar year can still be accepted.
				int anoSiguiente = this.c.tranformacadeainte(this.Ano);
				anoSiguiente++;
				string fechaFinal = this.fc.fConviertedd_mm_YYaCCYY_MM_DDE(this.Heading[21] + "-" + this.Heading[16] + "-" + this.Heading[15], anoSiguiente.ToString());
				if (fechaFinal == "")
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "Fecha A final de año con error.";
				}
				// Both range checks rebuild the dates with "/" separators. The incorporation date
				// (17/18/19) must not fall after the year end (21/16/15). The period start
				// (12/13/14) must be in a range that FecharangocorectoReturntrue accepts against
				// that same year end.
				if (this.fc.FechaMayorQueAnoReturntrue(this.Heading[17] + "/" + this.Heading[18] + "/" + this.Heading[19], this.Heading[21] + "/" + this.Heading[16] + "/" + this.Heading[15]))
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "Fecha de Incorporación No permitir una fecha posterior al fin del año contributivo de la planilla.";
				}
				if (!this.fc.FecharangocorectoReturntrue(this.Heading[12] + "/" + this.Heading[13] + "/" + this.Heading[14], this.Heading[21] + "/" + this.Heading[16] + "/" + this.Heading[15]))
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "Fecha de inicio incorrecta No permitir una fecha posterior al fin del año contributivo de la planilla.";
				}
				// Each of the six date parts is also tested for a blank after trimming. Every
				// blank part adds its own separator and its own copy of the message, so a date
				// with all three parts empty adds three identical entries.
				if (this.Heading[12].Trim() == "")
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "Fecha de inicio incorrecta ";
				}
				if (this.Heading[13].Trim() == "")
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "Fecha de inicio incorrecta ";
				}
				if (this.Heading[14].Trim() == "")
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "Fecha de inicio incorrecta ";
				}
				if (this.Heading[21].Trim() == "")
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "Fecha de inicio incorrecta ";
				}
				if (this.Heading[16].Trim() == "")
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "Fecha de inicio incorrecta ";
				}
				if (this.Heading[15].Trim() == "")
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "Fecha de inicio incorrecta ";
				}
				// The employer number in Heading[10] is required here. It also names the test XML
				// file later, so a return that passes always produces a non-empty file name.
				if (this.Heading[10] == "")
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "SEGURO SOCIAL INVALIDO PATRONAL";
				}
				if (this.Heading[37] == "")
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "NOMBRE DE LA CORPORACION";
				}
				// Gathers header blanks into one extra summary message. An empty employer number,
				// name or Heading[4] each set the flag, so those cases report both their own
				// message and this one.
				bool dataInicioEnBlanco = false;
				if (this.Heading[10] == "")
				{
					dataInicioEnBlanco = true;
				}
				if (this.Heading[37] == "")
				{
					dataInicioEnBlanco = true;
				}
				if (this.Heading[4] == "")
				{
					dataInicioEnBlanco = true;
				}
				if (this.Heading[76] + "  " + this.Heading[74] + "  " + this.Heading[6] + "-" + this.Heading[83] == "")
				{
					dataInicioEnBlanco = true;
				}
				if (dataInicioEnBlanco)
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "PLANILLA INVALIDA DATA INICIO EN BLANCO  ";
				}
				// The zip in Heading[6] is looked up before Heading[74] is cleaned. The result is
				// indexed as [0], compared with Heading[76], and [1], compared with the cleaned
				// Heading[74]. A lookup that returns fewer than two elements for a domestic
				// address sends the run to the outer catch.
				string[] puebloEstado = this.cll.metodo_que_traepuebloyestadoporzip(this.Heading[6]);
				// Spaces, commas and periods are removed from Heading[74] in place, so "P. R."
				// becomes "PR". Heading is the caller's array, so the stripped value stays and is
				// what iso3Astat and the XML writer see later.
				this.Heading[74] = this.Heading[74].Replace(" ", "");
				this.Heading[74] = this.Heading[74].Replace(",", "");
				this.Heading[74] = this.Heading[74].Replace(".", "");
				// This is the same condition as direccionExtranjera being false. The comparisons
				// are exact string equality, so any difference in case or spacing from the lookup
				// result fails them.
				if (this.Heading[95] != "1")
				{
					if (this.Heading[76] != puebloEstado[0])
					{
						indice++;
						condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
						result = false;
						indice++;
						condicion[indice] = "PUEBLO POSTAL INCORRECTO";
					}
					if (this.Heading[74] != puebloEstado[1])
					{
						indice++;
						condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
						result = false;
						indice++;
						condicion[indice] = "ESTADO POSTAL INCORRECTO";
					}
				}
				// A period anywhere in Heading[83] or Heading[84] is rejected. Unlike Heading[74],
				// these fields are not cleaned first.
				if (this.Heading[83].Contains("."))
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "Caracter Ilegal en direccion";
				}
				if (this.Heading[84].Contains("."))
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "Caracter Ilegal en direccion";
				}
				if (this.Heading[4] == "")
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "DIRECCION POSTAL INCOMPLETA";
				}
				// The postal town and zip are required only for non-foreign addresses, while the
				// postal line in Heading[4] is required in every case.
				if (this.Heading[76] == "" && !direccionExtranjera)
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "DIRECCION POSTAL INCOMPLETA PUEBLO";
				}
				if (this.Heading[6] == "" && !direccionExtranjera)
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "DIRECCION POSTAL INCOMPLETA ZIP-CODE";
				}
				if (requiereDireccionFisica)
				{
					if (this.Heading[7] == "")
					{
						indice++;
						condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
						result = false;
						indice++;
						condicion[indice] = "DIRECCION FISICA INCOMPLETA";
					}
					if (this.Heading[75] == "")
					{
						result = false;
						indice++;
						condicion[indice] = "DIRECCION FISICA INCOMPLETA PUEBLO";
					}
					if (this.Heading[3] == "")
					{
						result = false;
						indice++;
						condicion[indice] = "DIRECCION FISICA INCOMPLETA ZIP-CODE";
					}
				}
				// An email made only of spaces counts as missing because the value is trimmed
				// first. The longer minimum-length email rule checked against the exempt form can
				// fire as well.
				if (this.Heading[27].Trim() == "")
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "FALTA EMAIL";
				}
				// Both phone fields, Heading[26] and Heading[25], go through the same formatter
				// check. Each failure adds its own separator and the same message, so two bad
				// phones produce two entries.
				if (!this.c.formatear_ChekeoteleEfile(this.Heading[26]))
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "NO SE PERMITE TELEFONO CON NUMEROS REPETITIVOS O CONSECUTIVOS";
				}
				if (!this.c.formatear_ChekeoteleEfile(this.Heading[25]))
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "NO SE PERMITE TELEFONO CON NUMEROS REPETITIVOS O CONSECUTIVOS";
				}
				// iso3Astat receives the already cleaned Heading[74] and a flag that is true for
				// domestic addresses. An empty return means the state value was not accepted in
				// that mode.
				if ("" == this.c.iso3Astat(this.Heading[74], !direccionExtranjera))
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "Formato ESTADO POSTAL incorecta deve ser iso state ejemplo  Afghanistan Bayam = AF-BAM ";
				}
				bool esCorporacion = false;
				int tiposValidos = 0;
				// Heading[163], trimmed, must exactly match one of the nine codes tested here. The
				// codes are distinct, so tiposValidos ends at 0 or 1, and 0 adds the drop-down
				// message. Matching is case-sensitive, so "trust" fails while "TRUST" passes.
				if (this.Heading[163].Trim() == "CDASSC")
				{
					tiposValidos++;
				}
				if (this.Heading[163].Trim() == "OTHERASSC")
				{
					tiposValidos++;
				}
				if (this.Heading[163].Trim() == "PFASSC")
				{
					tiposValidos++;
				}
				if (this.Heading[163].Trim() == "RSASSC")
				{
					tiposValidos++;
				}
				if (this.Heading[163].Trim() == "LCCORP")
				{
					tiposValidos++;
					esCorporacion = true;
				}
				if (this.Heading[163].Trim() == "NPCORP")
				{
					tiposValidos++;
					esCorporacion = true;
				}
				if (this.Heading[163].Trim() == "INVESTCOMP")
				{
					tiposValidos++;
					esCorporacion = true;
				}
				if (this.Heading[163].Trim() == "TRUST")
				{
					tiposValidos++;
				}
				if (this.Heading[163].Trim() == "OTHERTRUST")
				{
					tiposValidos++;
				}
				esCorporacion = false;
				if (tiposValidos == 0)
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "DATA REQUERIDA TIPO DE ENTIDAD  O SELECCION INVALIDA USAR EL DROP DOWN";
				}
				// The preparer's details are checked only when ESpecialista is "1". FormContador
				// is created and loaded with the current datasalidasyactivado, six of its text
				// boxes are tested for empty, and the form is closed. Each empty box adds its own
				// message naming the missing field.
				if (this.ESpecialista == "1")
				{
					FormContador formContador = new FormContador();
					formContador.datasalidasyactivado = this.datasalidasyactivado;
					formContador.carga();
					if (formContador.textBox1.Text == "")
					{
						indice++;
						condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
						result = false;
						indice++;
						condicion[indice] = "DATA REQUERIDA NOMBRE DEL PREPARADOR";
					}
					if (formContador.textBox6.Text == "")
					{
						indice++;
						condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
						result = false;
						indice++;
						condicion[indice] = "DATA REQUERIDA APELLIDO DEL PREPARADOR";
					}
					if (formContador.textBox12.Text == "")
					{
						indice++;
						condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
						result = false;
						indice++;
						condicion[indice] = "DATA REQUERIDA NUMERO DE PREPARADOR  CONTADOR";
					}
					if (formContador.textBox4.Text == "")
					{
						indice++;
						condicion[indice] = "---------------------------------------------------------------------------------------------------";
						result = false;
						indice++;
						condicion[indice] = "DATA REQUERIDA DIRECCION LINEA 1 CONTADOR";
					}
					if (formContador.textBox11.Text == "")
					{
						indice++;
						condicion[indice] = "---------------------------------------------------------------------------------------------------";
						result = false;
						indice++;
						condicion[indice] = "DATA REQUERIDA DIRECCION CIUDAD  CONTADOR";
					}
					if (formContador.textBox14.Text == "")
					{
						indice++;
						condicion[indice] = "---------------------------------------------------------------------------------------------------";
						result = false;
						indice++;
						condicion[indice] = "DATA REQUERIDA DIRECCION ZIP CODE  CONTADOR";
					}
					((Form)formContador).Close();
				}
				// The merchant registration in Heading[78] is marked invalid when the formatter
				// returns "" or the text contains a middle dot. This flag adds no message and does
				// not change result.
				bool registroInvalido = false;
				if (this.c.formatear_RegistroComerciantes(this.Heading[78]) == "" || this.Heading[78].Contains("·"))
				{
					registroInvalido = true;
				}
				// Place of incorporation: a Heading[40] of "1" gives valor "1" with newState true,
				// and a Heading[41] of "1" gives "2" with newState false. If both are "1", the
				// second wins. If neither is set, valor stays empty and adds the missing-choice
				// message, and newState stays true for the iso3Astat check of Heading[20].
				bool newState = true;
				string valor = "";
				if (this.Heading[40] == "1")
				{
					valor = "1";
				}
				if (this.Heading[41] == "1")
				{
					valor = "2";
					newState = false;
				}
				if (valor == "")
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "FALTA ESCOGER LUGAR DE INCORPORACION ";
				}
				if (this.c.iso3Astat(this.Heading[20], newState) == "")
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "DATA REQUERIDA LUGAR INCORPORACION  O SELECCION INVALIDA USAR EL DROP DOWN";
				}
				// The full name "PUERTO RICO" is rejected even when iso3Astat accepted it, and the
				// message tells the user to pick the drop-down code instead.
				if (this.Heading[20] == "PUERTO RICO")
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "SELECCION INVALIDA EN LUGAR INCORPORACION  O  USAR EL DROP DOWN";
					indice++;
					condicion[indice] = "USAR En EL DROP DOWN  US-PR  en ves de PUERTO RICO";
				}
				// Two consecutive spaces anywhere in the organization name fail the check, while a
				// single space between words passes.
				if (this.Heading[37].Contains("  "))
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "NOMBRE DE LA CORPORACION TIENE 2 ESPACIOS";
				}
				// An empty result from InitTelType for Heading[45] means no usable primary phone
				// type was selected.
				if (this.c.InitTelType(this.Heading[45]) == "")
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "FALTA TIPO TELEFONO PRIMARIO";
				}
				// The amended flag is set from Heading[36] equal to "1" before the already-filed
				// check and again here. Checks after the first setting see the real value:
				// the Anejo B Part III line 3 check and the Detalle1 requirement. Moving a check
				// above the first setting changes its outcome.
				if (this.Heading[36] == "1")
				{
					esEnmendada = true;
				}
				// The exempt-organization return form is loaded once, and its controls are read
				// through the end of the Anejo A comparison. The autoris value set before carga is
				// the same number given to the Anejo A form below.
				Tribtipo2.informaOrganizaciónexenta informaOrganizaciónexenta = new Tribtipo2.informaOrganizaciónexenta();
				informaOrganizaciónexenta.datasalidasyactivado = this.datasalidasyactivado;
				informaOrganizaciónexenta.Servidor = this.Servidor;
				informaOrganizaciónexenta.Clientid = this.Clientid;
				informaOrganizaciónexenta.autoris = 5484.809;
				informaOrganizaciónexenta.carga();
				// An email box equal to the phone box is rejected only when it is non-empty, so
				// two blank boxes pass.
				if (informaOrganizaciónexenta.textBox266.Text != "" && informaOrganizaciónexenta.textBox266.Text == informaOrganizaciónexenta.textBox267.Text)
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "Email es = Teléfono. ";
				}
				if (informaOrganizaciónexenta.checkBox1.Checked)
				{
					esCorporacion = true;
				}
				int count = informaOrganizaciónexenta.listView1.Items.Count;
				string dato = "1";
				// Each row whose first cell contains a space adds its own message. Any row whose
				// SubItems[3] is shorter than 7 characters clears dato. An empty list adds
				// nothing, because dato keeps its starting "1".
				for (int i = 0; i < count; i++)
				{
					if (informaOrganizaciónexenta.listView1.Items[i].SubItems[3].Text.Length < 7)
					{
						dato = "";
					}
					// valor is reused as a scratch variable here. Both question 17 branches set it
					// back to "" before reading it, so the place-of-incorporation value it held is
					// not needed after this point.
					valor = informaOrganizaciónexenta.listView1.Items[i].Text;
					if (valor.Contains(" "))
					{
						indice++;
						condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
						result = false;
						indice++;
						condicion[indice] = "PARTE 5 NOMBRE CON ESPACIO";
					}
				}
				// A single missing-number message is added no matter how many rows were short.
				if (dato == "")
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "PARTE 5 FALTA SS";
				}
				// The total from this form is kept to compare with the Anejo A output once that
				// form has been loaded.
				string totalInforme = informaOrganizaciónexenta.textBox13.Text;
				// With checkBox15 checked, an email shorter than 4 characters fails. This test is
				// separate from the earlier blank check, so both can add "FALTA EMAIL".
				if (informaOrganizaciónexenta.checkBox15.Checked && this.Heading[27].Length < 4)
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "FALTA EMAIL";
				}
				// Both balance comparisons are done on trimmed text, not on numbers. Two boxes
				// that show the same amount in different formats, such as "1,000" and "1000", are
				// reported as unbalanced.
				if (informaOrganizaciónexenta.textBox133.Text.Trim() != informaOrganizaciónexenta.textBox120.Text.Trim())
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "ESTADO DE SITUACION DESCUADRADO ACTIVOS Y PASIVOS";
				}
				if (informaOrganizaciónexenta.textBox148.Text.Trim() != informaOrganizaciónexenta.textBox161.Text.Trim())
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "ESTADO DE SITUACION DESCUADRADO ACTIVOS Y PASIVOS";
				}
				// With checkBox31 checked, the date answer to question 19 in textBox165 becomes
				// required.
				if (informaOrganizaciónexenta.checkBox31.Checked && informaOrganizaciónexenta.textBox165.Text.Trim() == "")
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "FALTA DATA PREGUNTA 19 EN EL CUESTIONARIO, LA FECHA";
				}
				// The two exemption letter date boxes are checked separately. Each one that is
				// empty adds the same message text.
				if (informaOrganizaciónexenta.textBox291.Text.Trim() == "")
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "FALTA Fecha de la carta de Hacienda otorgando la exención, LA FECHA";
				}
				if (informaOrganizaciónexenta.textBox292.Text.Trim() == "")
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "FALTA Fecha de la carta de Hacienda otorgando la exención, LA FECHA";
				}
				if (informaOrganizaciónexenta.textBox286.Text.Trim() == "")
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "FALTA DATA PREGUNTA 21 EN EL CUESTIONARIO, Business Name";
				}
				// checkBox37 makes Anejo A mandatory; whether it has data is checked after that
				// form loads.
				bool requiereAnejoA = false;
				if (informaOrganizaciónexenta.checkBox37.Checked)
				{
					requiereAnejoA = true;
				}
				// Question 17 has two rules. When textBox1 is empty, a "No" answer (checkBox29)
				// also requires textBox164, a "Yes" answer (checkBox64) always adds the message
				// saying a 480.2 must be filed instead, and no answer adds the mandatory-question
				// message. If both boxes are checked, valor ends as "Yes" and the textBox164
				// requirement still applies.
				if (informaOrganizaciónexenta.textBox1.Text.Trim() == "")
				{
					valor = "";
					if (informaOrganizaciónexenta.checkBox29.Checked)
					{
						valor = "No";
						if (informaOrganizaciónexenta.textBox164.Text.Trim() == "")
						{
							indice++;
							condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
							result = false;
							indice++;
							condicion[indice] = "FALTA DATA PREGUNTA 17 EN EL CUESTIONARIO";
						}
					}
					if (informaOrganizaciónexenta.checkBox64.Checked)
					{
						valor = "Yes";
						indice++;
						condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
						result = false;
						indice++;
						condicion[indice] = "Si no ha solicitado exención, no deberá completar este formulario.";
						indice++;
						condicion[indice] = "Deberá rendir el Formulario 480.2, Planilla de Contribución sobre Ingresos de Corporaciones";
					}
					if (valor == "")
					{
						indice++;
						condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
						result = false;
						indice++;
						condicion[indice] = "FALTA CONTESTAR PREGUNTA NUMERO 17 ES OBLIGATORIA CONTESTARLA.";
					}
				}
				else
				{
					// When textBox1 has text, either answer is accepted and only a missing answer
					// is reported.
					valor = "";
					if (informaOrganizaciónexenta.checkBox29.Checked)
					{
						valor = "No";
					}
					if (informaOrganizaciónexenta.checkBox64.Checked)
					{
						valor = "Yes";
					}
					if (valor == "")
					{
						indice++;
						condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
						result = false;
						indice++;
						condicion[indice] = "FALTA CONTESTAR PREGUNTA NUMERO 17 ES OBLIGATORIA CONTESTARLA.";
					}
				}
				// These three pairs are compared as the integers tranformacadeainte returns, so
				// text that converts to the same integer on both sides passes. Each mismatch adds
				// a separator and two message lines naming the Part 1 line and the page it must
				// match.
				if (this.c.tranformacadeainte(informaOrganizaciónexenta.textBox9.Text) != this.c.tranformacadeainte(informaOrganizaciónexenta.textBox162.Text))
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "Número de miembros con derecho al voto en la junta directiva de la entidad";
					indice++;
					condicion[indice] = "LINEA 3 Parte 1 debe ser igual a Línea 1(a), Parte VII, Página 4 de la Planilla.";
				}
				if (this.c.tranformacadeainte(informaOrganizaciónexenta.textBox10.Text) != this.c.tranformacadeainte(informaOrganizaciónexenta.textBox163.Text))
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "Número de miembros independientes  con derecho al voto en la junta directiva de la entidad";
					indice++;
					condicion[indice] = "LINEA 4 Parte 1 debe ser igual a Línea 1(B), Parte VII, Página 4 de la Planilla.";
				}
				if (this.c.tranformacadeainte(informaOrganizaciónexenta.textBox11.Text) != this.c.tranformacadeainte(informaOrganizaciónexenta.textBox81.Text))
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "Número de individuos contratados durante el año corriente";
					indice++;
					condicion[indice] = "Línea 5 Parte 1 debe ser igual a la Línea 22, Parte III, Página 4 de la Planilla";
				}
				string salidaAnejoA = "";
				bool tieneAnejoA = false;
				// The Anejo A form for exempt organizations gets the year from Ano and an
				// EfileConfirmado of 5 before carga. Its totals decide tieneAnejoA and are checked
				// against the informative total kept earlier.
				Tribtipo2.AnejoAorgexenta anejo_A_organizaciónexenta = new Tribtipo2.AnejoAorgexenta();
				anejo_A_organizaciónexenta.datasalidasyactivado = this.datasalidasyactivado;
				anejo_A_organizaciónexenta.Servidor = this.Servidor;
				anejo_A_organizaciónexenta.Ano = this.Ano;
				anejo_A_organizaciónexenta.EfileConfirmado = 5;
				// A null Clientid is replaced on the instance itself, not only for this form.
				// Every later form and the XML writer therefore receive " ".
				if (this.Clientid == null)
				{
					this.Clientid = " ";
				}
				anejo_A_organizaciónexenta.Clientid = this.Clientid;
				anejo_A_organizaciónexenta.autoris = 5484.809;
				anejo_A_organizaciónexenta.carga();
				if (this.c.tranformacadealong(anejo_A_organizaciónexenta.textBox20.Text) > 1000L)
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "Anejo A Organización Exenta Parte 2 linea 14 Esta cantidad no debe exceder de $1,000. ";
					indice++;
				}
				// Anejo A counts as present when any one of the listed values converts to more
				// than 0. Zero or negative values in all of them leave tieneAnejoA false.
				if (this.c.tranformacadealong(anejo_A_organizaciónexenta.salidaplanilla) > 0L)
		        {
                    tieneAnejoA = true;
                }
                if (this.c.tranformacadealong(anejo_A_organizaciónexenta.salidaplanilla2) > 0L)
                {
                    tieneAnejoA = true;
                }
                if (this.c.tranformacadealong(anejo_A_organizaciónexenta.textBox1.Text) > 0L)
                {
                    tieneAnejoA = true;
                }
                if (this.c.tranformacadealong(anejo_A_organizaciónexenta.textBox8.Text) > 0L)
                {
                    tieneAnejoA = true;
                }
                if (this.c.tranformacadealong(anejo_A_organizaciónexenta.textBox9.Text) > 0L)
                {
                    tieneAnejoA = true;
                }
                if (this.c.tranformacadealong(anejo_A_organizaciónexenta.textBox10.Text) > 0L)
                {
                    tieneAnejoA = true;
                }
                if (this.c.tranformacadealong(anejo_A_organizaciónexenta.textBox11.Text) > 0L)
                {
                    tieneAnejoA = true;
                }

                if (this.c.tranformacadealong(anejo_A_organizaciónexenta.textBox12.Text) > 0L)
                {
                    tieneAnejoA = true;
                }
                salidaAnejoA = anejo_A_organizaciónexenta.salidaplanilla;
				if (this.c.tranformacadealong(anejo_A_organizaciónexenta.textBox18.Text) > 0L && !esCorporacion)
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "Anejo A Organización Exenta Parte 2 linea 12 tiene data sin ser corporacion Favor eliminarla ";
					indice++;
					condicion[indice] = "O cambiar el tipo de organizacion ";
				}
				if (this.c.tranformacadealong(anejo_A_organizaciónexenta.textBox22.Text) > 0L)
				{
					if (!esCorporacion)
					{
						indice++;
						condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
						result = false;
						indice++;
						condicion[indice] = "Anejo A Organización Exenta Parte 2 linea 16 tiene data sin ser corporacion Favor eliminarla ";
						indice++;
						condicion[indice] = "O cambiar el tipo de organizacion ";
					}
					if (this.c.tranformacadealong(anejo_A_organizaciónexenta.textBox22.Text) > 25000L)
					{
						indice++;
						condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
						result = false;
						indice++;
						condicion[indice] = "Anejo A Organización Exenta Parte 2 linea 16 LIMITE EXEDIDO ";
					}
				}
				// The first "FALTA Anejo A" case: checkBox37 asks for the schedule but none of its
				// tested values is positive.
				if (requiereAnejoA && !tieneAnejoA)
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "FALTA Anejo A Organización Exenta ";
				}
				// The second "FALTA Anejo A" case: the Anejo A output and the exempt form's
				// textBox13 differ once converted. For example, 1500 against 1200 adds the message
				// even when the schedule has data.
				if (this.c.tranformacadealong(salidaAnejoA) != this.c.tranformacadealong(totalInforme))
				{
					indice++;
					condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
					result = false;
					indice++;
					condicion[indice] = "FALTA Anejo A Organización Exenta ";
				}
				long sumaVentas = 0L;
				long gananciaEspecial = 0L;
				// Each schedule below is loaded inside its own try with an empty catch. A form
				// that fails to load or read simply skips its remaining checks, the run continues,
				// and result is not changed by the failure.
				try
				{
					Tribtipo2.AnejoDcorpNew anejoD_corp_new = new Tribtipo2.AnejoDcorpNew();
					anejoD_corp_new.Ano = this.Ano;
					anejoD_corp_new.Clientid = this.Clientid;
					anejoD_corp_new.Servidor = this.Servidor;
					anejoD_corp_new.EfileConfirmado = 2;
					anejoD_corp_new.carga();
					// gananciaEspecial stays 0 if this form fails to load, and the Anejo D1
					// comparison below then treats any positive D1 amount as a mismatch.
					gananciaEspecial = this.c.tranformacadealong(anejoD_corp_new.textBox77.Text);
					count = anejoD_corp_new.listView1.Items.Count;
					dato = "";
					for (int j = 0; j < count; j++)
					{
						if (dato == "")
						{
							dato = anejoD_corp_new.listView1.Items[j].SubItems[7].Text;
						}
						sumaVentas += this.c.tranformacadealong(anejoD_corp_new.listView1.Items[j].SubItems[3].Text);
					}
					count = anejoD_corp_new.listView2.Items.Count;
					for (int k = 0; k < count; k++)
					{
						this.c.tranformacadealong(anejoD_corp_new.listView2.Items[k].SubItems[8].Text);
						if (dato == "")
						{
							dato = anejoD_corp_new.listView2.Items[k].SubItems[9].Text;
						}
						sumaVentas += this.c.tranformacadealong(anejoD_corp_new.listView2.Items[k].SubItems[4].Text);
					}
					this.c.tranformacadealong(anejoD_corp_new.textBox10.Text);
					this.c.tranformacadealong(anejoD_corp_new.textBox23.Text);
					count = anejoD_corp_new.listView3.Items.Count;
					dato = "x";
					for (int l = 0; l < count; l++)
					{
						dato = anejoD_corp_new.listView3.Items[l].SubItems[4].Text;
						int anoLimite = this.c.tranformacadeainte(this.Ano);
						anoLimite += 20;
						dato = this.fc.fConviertedd_mm_YYaCCYY_MM_DDE(dato, anoLimite.ToString());
					}
					bool ventaDespues2018 = false;
					// Only for foreign addresses: a listView2 row with "31/12/2018" in
					// SubItems[4], or with "1062.08(g)(3) y 1062.11" in SubItems[5], marks the
					// return. The rows are scanned in full, and one matching row is enough.
					if (direccionExtranjera)
					{
						count = anejoD_corp_new.listView2.Items.Count;
						for (int m = 0; m < count; m++)
						{
							dato = anejoD_corp_new.listView2.Items[m].SubItems[4].Text;
							if (dato == "31/12/2018")
							{
								ventaDespues2018 = true;
							}
							dato = anejoD_corp_new.listView2.Items[m].SubItems[5].Text;
							if (dato == "1062.08(g)(3) y 1062.11")
							{
								ventaDespues2018 = true;
							}
						}
						if (ventaDespues2018)
						{
							indice++;
							condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
							result = false;
							indice++;
							condicion[indice] = "ANEJO D VENTA DESPUES  31 de diciembre de 2018 y solicito devolución de la cantidad retenida, 1062.08(g)(3) y 1062.11 ";
							// This is the only place in the method that sets the no-e-file flag
							// and dataNOefile[1]. Neither is reset when the check does not fire.
							this.CKNOEFILE = true;
							this.dataNOefile[1] = "1";
						}
					}
					((Form)anejoD_corp_new).Close();
				}
				catch (Exception)
				{
				}
				try
				{
					Tribtipo2.AnejoD1tasascorp anejoD_1_tasas_corp = new Tribtipo2.AnejoD1tasascorp();
					anejoD_1_tasas_corp.Ano = this.Ano;
					anejoD_1_tasas_corp.Clientid = this.Clientid;
					anejoD_1_tasas_corp.Servidor = this.Servidor;
					anejoD_1_tasas_corp.EfileConfirmado = 2;
					anejoD_1_tasas_corp.carga();
					// The D1 long-term special gain is compared only when it is positive. For
					// example, 500 in D1 against 450 in Anejo D textBox77 adds the three-line
					// message, and 0 in D1 skips the check.
					long gananciaD1 = anejoD_1_tasas_corp.comparaAnejoD1aespecial;
					if (gananciaD1 > 0L && gananciaD1 != gananciaEspecial)
					{
						indice++;
						condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
						result = false;
						indice++;
						condicion[indice] = "Anejo D, Parte VII Línea 8(b) Ganancia Neta de Capital a Largo Plazo-Legislación Especial";
						indice++;
						condicion[indice] = " Deve ser igual a Anejo D1, Línea 2(a) Ganancia Neta de Capital a ";
						indice++;
						condicion[indice] = " Largo Plazo-Legislación Especial Columnas E, F o G,";
					}
					((Form)anejoD_1_tasas_corp).Close();
				}
				catch (Exception)
				{
				}
				try
				{
					// The corporate Anejo A is loaded with an EfileConfirmado of 1. Its Part VIII
					// lines are then checked in pairs of an amount box and the date box just
					// before it.
					Tribtipo2.FormaAnejoACorporación formaAnejoACorporación = new Tribtipo2.FormaAnejoACorporación();
					formaAnejoACorporación.Ano = this.Ano;
					formaAnejoACorporación.Servidor = this.Servidor;
					formaAnejoACorporación.datasalidasyactivado = this.datasalidasyactivado;
					formaAnejoACorporación.Clientid = this.Clientid;
					formaAnejoACorporación.EfileConfirmado = 1;
					formaAnejoACorporación.carga();
					// The pairs step by four (56/55, 60/59 through 92/91). Any amount above 0 with
					// an empty date adds the same Part VIII message, so three undated lines give
					// three entries.
					if (this.c.tranformacadealong(formaAnejoACorporación.textBox56.Text) > 0L && formaAnejoACorporación.textBox55.Text == "")
					{
						indice++;
						condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
						result = false;
						indice++;
						condicion[indice] = "Anejo A Falta Fecha en Parte VIII";
					}
					if (this.c.tranformacadealong(formaAnejoACorporación.textBox60.Text) > 0L && formaAnejoACorporación.textBox59.Text == "")
					{
						indice++;
						condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
						result = false;
						indice++;
						condicion[indice] = "Anejo A Falta Fecha en Parte VIII";
					}
					if (this.c.tranformacadealong(formaAnejoACorporación.textBox64.Text) > 0L && formaAnejoACorporación.textBox63.Text == "")
					{
						indice++;
						condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
						result = false;
						indice++;
						condicion[indice] = "Anejo A Falta Fecha en Parte VIII";
					}
					if (this.c.tranformacadealong(formaAnejoACorporación.textBox68.Text) > 0L && formaAnejoACorporación.textBox67.Text == "")
					{
						indice++;
						condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
						result = false;
						indice++;
						condicion[indice] = "Anejo A Falta Fecha en Parte VIII";
					}
					if (this.c.tranformacadealong(formaAnejoACorporación.textBox72.Text) > 0L && formaAnejoACorporación.textBox71.Text == "")
					{
						indice++;
						condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
						result = false;
						indice++;
						condicion[indice] = "Anejo A Falta Fecha en Parte VIII";
					}
					if (this.c.tranformacadealong(formaAnejoACorporación.textBox76.Text) > 0L && formaAnejoACorporación.textBox75.Text == "")
					{
						indice++;
						condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
						result = false;
						indice++;
						condicion[indice] = "Anejo A Falta Fecha en Parte VIII";
					}
					if (this.c.tranformacadealong(formaAnejoACorporación.textBox80.Text) > 0L && formaAnejoACorporación.textBox79.Text == "")
					{
						indice++;
						condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
						result = false;
						indice++;
						condicion[indice] = "Anejo A Falta Fecha en Parte VIII";
					}
					if (this.c.tranformacadealong(formaAnejoACorporación.textBox84.Text) > 0L && formaAnejoACorporación.textBox83.Text == "")
					{
						indice++;
						condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
						result = false;
						indice++;
						condicion[indice] = "Anejo A Falta Fecha en Parte VIII";
					}
					if (this.c.tranformacadealong(formaAnejoACorporación.textBox88.Text) > 0L && formaAnejoACorporación.textBox87.Text == "")
					{
						indice++;
						condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
						result = false;
						indice++;
						condicion[indice] = "Anejo A Falta Fecha en Parte VIII";
					}
					if (this.c.tranformacadealong(formaAnejoACorporación.textBox92.Text) > 0L && formaAnejoACorporación.textBox91.Text == "")
					{
						indice++;
						condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
						result = false;
						indice++;
						condicion[indice] = "Anejo A Falta Fecha en Parte VIII";
					}
					if (formaAnejoACorporación.checkBox156.Checked)
					{
						indice++;
						condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
						result = false;
						indice++;
						condicion[indice] = "Anejo A Linea 30 Marcada Manual no valida para e file";
					}
					((Form)formaAnejoACorporación).Close();
				}
				catch (Exception)
				{
				}
				// Set only if Detalle10 loads and reports a sworn statement. It gates evidence 25
				// below.
				bool tieneDeclaracionJurada = false;
				try
				{
					Tribtipo2.anejob anejob = new Tribtipo2.anejob();
					anejob.Servidor = this.Servidor;
					anejob.Clientid = this.Clientid;
					anejob.carga();
					anejob.EfileConfirmado = 20;
					if (this.c.tranformacadealong(anejob.textBox12.Text) != 0L)
					{
						this.ListadinamicaEform.Add(this.dt.DSP);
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
					if (this.c.tranformacadealong(anejob.textBox13.Text) != 0L)
					{
						this.ListadinamicaEform.Add(this.dt.DSP);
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
					if (this.c.tranformacadealong(anejob.textBox14.Text) != 0L)
					{
						this.ListadinamicaEform.Add(this.dt.DSP);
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
					if (this.c.tranformacadealong(anejob.textBox15.Text) != 0L)
					{
						this.ListadinamicaEform.Add(this.dt.DSP);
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
					if (this.c.tranformacadealong(anejob.textBox16.Text) != 0L)
					{
						this.ListadinamicaEform.Add(this.dt.DSP);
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
					if (this.c.tranformacadealong(anejob.textBox18.Text) > 0L)
					{
						this.ListadinamicaEform.Add(this.dt.DSP);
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
					if (this.c.tranformacadealong(anejob.textBox19.Text) > 0L)
					{
						this.ListadinamicaEform.Add(this.dt.DSP);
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
					if (this.c.tranformacadealong(anejob.textBox23.Text) > 0L)
					{
						this.ListadinamicaEform.Add(this.dt.DSP);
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
					if (this.c.tranformacadealong(anejob.textBox24.Text) > 0L)
					{
						this.ListadinamicaEform.Add(this.dt.DSP);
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
					if (this.c.tranformacadealong(anejob.textBox26.Text) != 0L)
					{
						this.ListadinamicaEform.Add(this.dt.DSP);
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
					if (this.c.tranformacadealong(anejob.textBox27.Text) != 0L)
					{
						this.ListadinamicaEform.Add(this.dt.DSP);
						this.ListadinamicaEform.Add("3");
						this.ListadinamicaEform.Add("EVIDENCIA 22");
						this.ListadinamicaEform.Add("Anejo B, Parte II, Líneas 16");
						this.ListadinamicaEform.Add("Crédito por inversión en zonas de oportunidad (Ley 60-2019)");
						this.ListadinamicaEform.Add("");
						this.ListadinamicaEform.Add("");
						this.ListadinamicaEform.Add("");
						this.ListadinamicaEform.Add("");
						this.ListadinamicaEform.Add("");
						this.ListadinamicaEform.Add("");
						this.ListadinamicaEform.Add("");
						this.ListadinamicaEform.Add("");
					}
					if (this.c.tranformacadealong(anejob.textBox29.Text) > 0L)
					{
						this.ListadinamicaEform.Add(this.dt.DSP);
						this.ListadinamicaEform.Add("6");
						this.ListadinamicaEform.Add("EVIDENCIA 26");
						this.ListadinamicaEform.Add("Anejo B, Parte II, Línea 18");
						this.ListadinamicaEform.Add("Créditos arrastrados de años anteriores");
						this.ListadinamicaEform.Add("Deberá incluir evidencia del credito ");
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
					if (this.c.tranformacadealong(anejob.textBox30.Text) > 0L)
					{
						this.ListadinamicaEform.Add(this.dt.DSP);
						this.ListadinamicaEform.Add("6");
						this.ListadinamicaEform.Add("EVIDENCIA 24");
						this.ListadinamicaEform.Add("Anejo B, Parte II, Línea 19");
						this.ListadinamicaEform.Add("Otros créditos no incluidos en las líneas anteriores");
						this.ListadinamicaEform.Add("Deberá incluir evidencia del credito ");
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
					// Detalle10 gets the shared Heading and has checkBox2 checked before carga. A
					// failure goes to trampa and leaves tieneDeclaracionJurada false, and the
					// anejob checks that follow still run.
					try
					{
						Detalle10 detalle10 = new Detalle10();
						detalle10.Ano = this.Ano;
						detalle10.Clientid = this.Clientid;
						detalle10.Servidor = this.Servidor;
						detalle10.Heading = this.Heading;
						detalle10.EfileConfirmado = 2;
						detalle10.checkBox2.Checked = true;
						detalle10.carga();
						if (detalle10.Detectordeclarasionjurada)
						{
							tieneDeclaracionJurada = true;
						}
						((Form)detalle10).Close();
					}
					catch (Exception)
					{
						this.c.trampa("O");
					}
					// Evidence 25 needs both a sworn statement detected in Detalle10 and a
					// non-zero anejob textBox115; either one alone adds nothing.
					if (tieneDeclaracionJurada && this.c.tranformacadealong(anejob.textBox115.Text) != 0L)
					{
						this.ListadinamicaEform.Add(this.dt.DSP);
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
					this.c.tranformacadealong(anejob.textBox105.Text);
					if (this.c.tranformacadealong(anejob.textBox103.Text) != 0L && !esEnmendada)
					{
						indice++;
						condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
						result = false;
						indice++;
						condicion[indice] = "Planilla No Enmendada con Cantidad en linea Planilla Anejo B, Parte III Línea 3";
					}
					this.c.tranformacadealong(anejob.textBox31.Text);
					((Form)anejob).Close();
				}
                catch (Exception)
                {
                }
                try
				{
					// AnejoCnuevo receives the shared Heading and an EfileConfirmado of 0. Its
					// three flags are read only after both carga and sumaparaexpo have run.
					Tribtipo2.AnejoCnuevo anejoC_nuevo = new Tribtipo2.AnejoCnuevo();
					anejoC_nuevo.EfileConfirmado = 0;
					anejoC_nuevo.Heading = this.Heading;
					anejoC_nuevo.Ano = this.Ano;
					anejoC_nuevo.Servidor = this.Servidor;
					anejoC_nuevo.Clientid = this.Clientid;
					anejoC_nuevo.carga();
					anejoC_nuevo.sumaparaexpo();
					if (anejoC_nuevo.TengoC)
					{
						this.ListadinamicaEform.Add(this.dt.DSP);
						this.ListadinamicaEform.Add("12");
						this.ListadinamicaEform.Add("EVIDENCIA 10");
						this.ListadinamicaEform.Add("Página 3, Parte IV, Línea 6 / Anejo C, Parte IV , Línea 6(c)");
						this.ListadinamicaEform.Add("Si la entidad reclamó crédito por contribuciones pagadas a un país extranjero, lo");
						this.ListadinamicaEform.Add("Estados Unidos o alguno de sus estados, territorios o posesiones, deberá someter");
						this.ListadinamicaEform.Add("evidencia de la contribución pagada en dicho país extranjero, o pagada a los");
						this.ListadinamicaEform.Add("Estados Unidos o alguno de sus estados, territorios o posesiones.");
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
					// Each Anejo C flag adds its own group: one for a missing place of
					// incorporation and one for the paid-or-accrued entry in Part 2.
					if (anejoC_nuevo.errorfilefaltalugarinc)
					{
						indice++;
						condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
						result = false;
						indice++;
						condicion[indice] = "ANEJO C falta Lugar de Incorporación";
					}
					if (anejoC_nuevo.errorfileacumol)
					{
						indice++;
						condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
						result = false;
						indice++;
						condicion[indice] = "ANEJO C falta  en parte 2 pagada o acumulada";
					}
					((Form)anejoC_nuevo).Close();
				}
				catch (Exception)
				{
				}
				int cantidadAutomoviles = 0;
				long automoviles4807 = 0L;
				long sumaAutomoviles = 0L;
				try
				{
					long sumaAnejoE = 0L;
					AnejoEProto anejoE_prototipo = new AnejoEProto();
					anejoE_prototipo.Ano = this.Ano;
					anejoE_prototipo.Clientid = this.Clientid;
					anejoE_prototipo.Conducto = false;
					anejoE_prototipo.Servidor = this.Servidor;
					anejoE_prototipo.carga();
					anejoE_prototipo.suma_de_anejos_axportar();
					// NoifileClase sets result to false with a single message about a missing
					// class or a description of two characters or fewer.
					if (anejoE_prototipo.NoifileClase)
					{
						result = false;
						indice++;
						condicion[indice] = "ANEJO E Falta  Clase O LA DESCRIPCION DEVE TENER MAS DE 2 CARACTERES";
					}
					cantidadAutomoviles += anejoE_prototipo.sumadeautomoviles;
					automoviles4807 += anejoE_prototipo.sumadeautomoviles4807DE;
					sumaAnejoE = sumaAnejoE + this.c.tranformacadealong(anejoE_prototipo.sumaderentas) + this.c.tranformacadealong(anejoE_prototipo.sumadeDresiacionCoriente) + this.c.tranformacadealong(anejoE_prototipo.sumadeDresiacionFlesible) + this.c.tranformacadealong(anejoE_prototipo.sumadeDresiacionAcelerada) + this.c.tranformacadealong(anejoE_prototipo.sumadeAmortisacion) + this.c.tranformacadealong(anejoE_prototipo.sumadeAutomoviles);
					this.c.tranformacadealong(anejoE_prototipo.sumadeanejosaexportarPropiedad);
					sumaAutomoviles += this.c.tranformacadealong(anejoE_prototipo.sumadeAutomoviles);
					((Form)anejoE_prototipo).Close();
				}
				catch
				{
				}
				try
				{
					Tribtipo2.FormIEcorp formIEcorp = new Tribtipo2.FormIEcorp();
					formIEcorp.Ano = this.Ano;
					formIEcorp.EfileConfirmado = 2;
					formIEcorp.Servidor = this.Servidor;
					formIEcorp.clienteauasarse = this.Clientid;
					formIEcorp.carga();
					this.c.tranformacadealong(formIEcorp.textBox6.Text);
					this.c.tranformacadealong(formIEcorp.textBox41.Text);
					((Form)formIEcorp).Close();
				}
				catch (Exception)
				{
				}
				int razonesNoEfile = 0;
				if (!requiereDireccionFisica)
				{
					razonesNoEfile++;
				}
				if (registroInvalido)
				{
					razonesNoEfile++;
				}
				try
				{
					// An amended return must have at least one row in the Detalle1 list explaining
					// the amendment. A Detalle1 that fails to load goes to trampa and skips this
					// requirement.
					Detalle1 detalle = new Detalle1();
					detalle.Ano = this.Ano;
					detalle.Clientid = this.Clientid;
					detalle.Servidor = this.Servidor;
					detalle.Heading = this.Heading;
					detalle.EfileConfirmado = 2;
					detalle.carga();
					if (esEnmendada && detalle.listView1.Items.Count == 0)
					{
						indice++;
						condicion[indice] = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -- - -\n";
						result = false;
						indice++;
						condicion[indice] = " Deberá proveer plantilla (Detalle1) para incluir razón por la cual se enmienda la planilla.";
					}
					((Form)detalle).Close();
				}
				catch (Exception)
				{
					this.c.trampa("O");
				}
				// The audited-statements evidence is appended only when the caller set
				// nesesitaestado. Which text block is used depends on tipoEvidencia.
				if (this.nesesitaestado)
				{
					bool requiereEstados = true;
					// In this method tipoEvidencia is 0 from its declaration onward.
					// requiereEstados therefore stays true, the first block is appended, and the
					// blocks for 2 and 15 are not.
					if (tipoEvidencia == 6)
					{
						requiereEstados = true;
					}
					if (tipoEvidencia == 2)
					{
						requiereEstados = false;
					}
					if (requiereEstados)
					{
						this.ListadinamicaEform.Add(this.dt.DSP);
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
					if (tipoEvidencia == 2)
					{
						this.ListadinamicaEform.Add(this.dt.DSP);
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
					if (tipoEvidencia == 15)
					{
						this.ListadinamicaEform.Add(this.dt.DSP);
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
				// The XML is generated only when every check above passed, so a single failed
				// check means no file is written.
				if (result)
				{
					// Any earlier test file for this employer number is removed first. The file
					// name is "g" plus Heading[10] plus "test.xml", so Heading[10] "123" gives
					// "g123test.xml".
					this.c.killdat("g" + this.Heading[10] + "test.xml", 0, this.Servidor);
					ClassXLMLSinlucro classXLMLSinlucro = new ClassXLMLSinlucro();
					classXLMLSinlucro.TFormVersion = this.TFormVersion;
					classXLMLSinlucro.TSoftwareVersion = this.TSoftwareVersion;
					classXLMLSinlucro.TipopreparadorEsp1ind2 = this.ESpecialista;
					classXLMLSinlucro.ipsdresss = "203.0.113.20";
					classXLMLSinlucro.Servidor = this.Servidor;
					classXLMLSinlucro.Prueva = true;
					// Prueva is set to true before the call. The writer receives the shared
					// Heading, with Heading[74] already cleaned, and the same efs object that this
					// method reloaded.
					classXLMLSinlucro.Guarda_Sinfinlucro("g" + this.Heading[10] + "test.xml", this.Clientid, this.Heading, this.Ano, this.efs);
					classXLMLSinlucro.cadenaerror.TrimToSize();
					// The writer's error list uses the dt.DSP marker. Each entry equal to it makes
					// the next entry a message, added between two dashed lines, and result becomes
					// false. A passing run can therefore still return false: for example, [marker,
					// "text"] adds a separator, "text" and a separator.
					for (int n = 0; n < classXLMLSinlucro.cadenaerror.Count; n++)
					{
						if (this.dt.DSP == classXLMLSinlucro.cadenaerror[n].ToString() && condicion.Length + 2 > n)
						{
							indice++;
							condicion[indice] = "---------------------------------------------------------------------------------------------------";
							result = false;
							indice++;
							condicion[indice] = classXLMLSinlucro.cadenaerror[n + 1].ToString();
							indice++;
							condicion[indice] = "---------------------------------------------------------------------------------------------------";
						}
					}
				}
				// true means no check failed and the XML writer reported no marked error. In that
				// case condicion holds only "" in slot 0 and null after it.
				return result;
			}
			catch (Exception ex)
			{
				// Any exception not caught by an inner block ends here. It is passed to trampa,
				// and condicion is replaced by a 10-slot array whose only message is in slot 1, so
				// messages already collected are lost and slot 0 is null rather than "".
				this.c.trampa(ex.Message);
				condicion = new string[10];
				condicion[1] = "ERROR GENERAL DE DATA";
				return false;
			}
		}

        /// <summary>
        /// Maps a country name to a code string by exact, case-sensitive comparison against
        /// uppercase names. The names are distinct, so at most one branch assigns. For example,
        /// "CANADA" gives "130", while "Canada" or any name not listed gives "".
        /// </summary>
        private string codigopais(string pais)
        {
            string codigoP = "";

            // Empty input is the one case that returns "0" rather than "".
            if (pais == "") { codigoP = "0"; }
            if (pais == "AFGHANISTAN") { codigoP = "1"; }
            if (pais == "ALBANIA") { codigoP = "4"; }
            if (pais == "ALGERIA") { codigoP = "7"; }
            if (pais == "ANDORRA") { codigoP = "10"; }
            if (pais == "ANGOLA") { codigoP = "13"; }
            if (pais == "ANGUILLA") { codigoP = "16"; }
            if (pais == "ANTARCTICA") { codigoP = "19"; }
            if (pais == "ANTIGUA AND BERBUDA") { codigoP = "22"; }
            if (pais == "ARGENTINA") { codigoP = "25"; }
            if (pais == "ARMENIA") { codigoP = "28"; }
            if (pais == "ARUBA") { codigoP = "31"; }
            if (pais == "ASHMORE AND CARTIER") { codigoP = "34"; }
            if (pais == "AUSTRALIA") { codigoP = "37"; }
            if (pais == "AUSTRIA") { codigoP = "40"; }
            if (pais == "AZERBAIJAN") { codigoP = "43"; }
            if (pais == "AZORES") { codigoP = "46"; }
            if (pais == "BAHAMAS") { codigoP = "49"; }
            if (pais == "BAHRAIN") { codigoP = "52"; }
            if (pais == "BAKER ISLAND") { codigoP = "55"; }
            if (pais == "BANGLADESH") { codigoP = "58"; }
            if (pais == "BARBADOS") { codigoP = "61"; }
            if (pais == "BASSAS DA INDIA") { codigoP = "64"; }
            if (pais == "BELARUS") { codigoP = "67"; }
            if (pais == "BELGIUM") { codigoP = "70"; }
            if (pais == "BELIZE") { codigoP = "73"; }
            if (pais == "BENIN") { codigoP = "76"; }
            if (pais == "BERMUDA") { codigoP = "79"; }
            if (pais == "BHUTAN") { codigoP = "82"; }
            if (pais == "BIRKINA FASO") { codigoP = "85"; }
            if (pais == "BOLIVIA") { codigoP = "88"; }
            if (pais == "BOSNIA-HERZEGOVINA") { codigoP = "91"; }
            if (pais == "BOTWSANA") { codigoP = "94"; }
            if (pais == "BOUVET ISLAND") { codigoP = "97"; }
            if (pais == "BRAZIL") { codigoP = "100"; }
            if (pais == "BRITISH INDIAN OCEAN") { codigoP = "103"; }
            if (pais == "BRUNEI") { codigoP = "106"; }
            if (pais == "BULGARIA") { codigoP = "109"; }
            if (pais == "BURKINA") { codigoP = "112"; }
            if (pais == "BURMA") { codigoP = "115"; }
            if (pais == "BURUNDI") { codigoP = "118"; }
            if (pais == "BYELO SSR") { codigoP = "121"; }
            if (pais == "CAMBODIA") { codigoP = "124"; }
            if (pais == "CAMEROON") { codigoP = "127"; }
            if (pais == "CANADA") { codigoP = "130"; }
            if (pais == "CANARY ISLANDS") { codigoP = "133"; }
            if (pais == "CAPE VERDE") { codigoP = "136"; }
            if (pais == "CAYMAN ISLANDS") { codigoP = "139"; }
            if (pais == "CENTRAL AFRICAN REPU") { codigoP = "142"; }
            if (pais == "CHAND") { codigoP = "145"; }
            if (pais == "CHILE") { codigoP = "148"; }
            if (pais == "CHINA") { codigoP = "151"; }
            if (pais == "CHRISTMAS ISLAND (IN") { codigoP = "154"; }
            if (pais == "CHRISTMAS ISLAND (PA") { codigoP = "157"; }
            if (pais == "CLIPPERTON ISLAND") { codigoP = "160"; }
            if (pais == "COCOS(KEELING) ISLAN") { codigoP = "163"; }
            if (pais == "COLOMBIA") { codigoP = "166"; }
            if (pais == "COMOROS") { codigoP = "169"; }
            if (pais == "CONGO") { codigoP = "172"; }
            if (pais == "COOK ISLANDS") { codigoP = "175"; }
            if (pais == "CORAL SEA ISLANDS TE") { codigoP = "178"; }
            if (pais == "CORSICA") { codigoP = "181"; }
            if (pais == "COSTA RICA") { codigoP = "184"; }
            if (pais == "COTE D IVOIRE") { codigoP = "187"; }
            if (pais == "CROATIA") { codigoP = "190"; }
            if (pais == "CUBA") { codigoP = "193"; }
            if (pais == "CYPRUS") { codigoP = "196"; }
            if (pais == "CZECH REPUBLIC") { codigoP = "199"; }
            if (pais == "DEM KAMPUC") { codigoP = "202"; }
            if (pais == "DEM YEMEN") { codigoP = "205"; }
            if (pais == "DENMARK") { codigoP = "208"; }
            if (pais == "DJIBOUTI") { codigoP = "211"; }
            if (pais == "DOM REPUBLIC") { codigoP = "214"; }
            if (pais == "DOMINICA") { codigoP = "217"; }
            if (pais == "ECUADOR") { codigoP = "220"; }
            if (pais == "EGYPT") { codigoP = "223"; }
            if (pais == "EL SALVADOR") { codigoP = "226"; }
            if (pais == "EQUATORIAL GUINEA") { codigoP = "229"; }
            if (pais == "ERITREA") { codigoP = "232"; }
            if (pais == "ESTONIA") { codigoP = "235"; }
            if (pais == "ETHIOPIA") { codigoP = "238"; }
            if (pais == "EUROPA ISLAND") { codigoP = "241"; }
            if (pais == "FALKLAND ISLANDS") { codigoP = "244"; }
            if (pais == "FAROE ISLANDS") { codigoP = "247"; }
            if (pais == "FIJI") { codigoP = "250"; }
            if (pais == "FINLAND") { codigoP = "253"; }
            if (pais == "FRANCE") { codigoP = "256"; }
            if (pais == "FRENCH GUIANA") { codigoP = "259"; }
            if (pais == "FRENCH POLYNESIA") { codigoP = "262"; }
            if (pais == "FRENCH SOUTHERN AND") { codigoP = "265"; }
            if (pais == "GABON") { codigoP = "268"; }
            if (pais == "GAMBIA") { codigoP = "271"; }
            if (pais == "GAZA STRIP") { codigoP = "274"; }
            if (pais == "GEORGIA") { codigoP = "277"; }
            if (pais == "GERMANY") { codigoP = "280"; }
            if (pais == "GHANA") { codigoP = "283"; }
            if (pais == "GIBRALTAR") { codigoP = "286"; }
            if (pais == "GLORIOSO ISLANDS") { codigoP = "289"; }
            if (pais == "GREECE") { codigoP = "292"; }
            if (pais == "GREENLAND") { codigoP = "295"; }
            if (pais == "GRENADA") { codigoP = "298"; }
            if (pais == "GUADALOUPE") { codigoP = "301"; }
            if (pais == "GUATEMALA") { codigoP = "304"; }
            if (pais == "GUERNSEY") { codigoP = "307"; }
            if (pais == "GUINEA") { codigoP = "310"; }
            if (pais == "GUINEA-BISSAU") { codigoP = "313"; }
            if (pais == "GUYANA") { codigoP = "316"; }
            if (pais == "HAITI") { codigoP = "319"; }
            if (pais == "HEARD ISLAND & MCDON") { codigoP = "322"; }
            if (pais == "HONDURAS") { codigoP = "325"; }
            if (pais == "HONG KONG") { codigoP = "328"; }
            if (pais == "HOWLAND ISLAND") { codigoP = "331"; }
            if (pais == "HUNGARY") { codigoP = "334"; }
            if (pais == "ICELAND") { codigoP = "337"; }
            if (pais == "INDIA") { codigoP = "340"; }
            if (pais == "INDONESIA") { codigoP = "343"; }
            if (pais == "IRAN") { codigoP = "346"; }
            if (pais == "IRAQ") { codigoP = "349"; }
            if (pais == "IRAQ-SAUDI ARABIA NE") { codigoP = "352"; }
            if (pais == "IRELAND") { codigoP = "355"; }
            if (pais == "ISLE OF MAN") { codigoP = "358"; }
            if (pais == "ISRAEL") { codigoP = "361"; }
            if (pais == "ITALY") { codigoP = "364"; }
            if (pais == "IVORY CST") { codigoP = "367"; }
            if (pais == "JAMAICA") { codigoP = "370"; }
            if (pais == "JAN MAYAN") { codigoP = "373"; }
            if (pais == "JAPAN") { codigoP = "376"; }
            if (pais == "JERSEY") { codigoP = "379"; }
            if (pais == "JOHNSTON ATOLL") { codigoP = "382"; }
            if (pais == "JORDAN") { codigoP = "385"; }
            if (pais == "JUAN DE NOVA ISLAND") { codigoP = "388"; }
            if (pais == "KAZAKHSTAN") { codigoP = "391"; }
            if (pais == "KENYA") { codigoP = "394"; }
            if (pais == "KINGMAN REEF") { codigoP = "397"; }
            if (pais == "KIRIBATI") { codigoP = "400"; }
            if (pais == "KOREA") { codigoP = "403"; }
            if (pais == "KOREA, DPR (NORTH)") { codigoP = "406"; }
            if (pais == "KOREA, DPR (SOUTH)") { codigoP = "409"; }
            if (pais == "KUWAIT") { codigoP = "412"; }
            if (pais == "KYRGYZSTAN") { codigoP = "415"; }
            if (pais == "LAOS") { codigoP = "418"; }
            if (pais == "LATVIA") { codigoP = "421"; }
            if (pais == "LEBANON") { codigoP = "424"; }
            if (pais == "LEICHTENSTEIN") { codigoP = "427"; }
            if (pais == "LESOTHO") { codigoP = "430"; }
            if (pais == "LIBERIA") { codigoP = "433"; }
            if (pais == "LIBYA") { codigoP = "436"; }
            if (pais == "LITHUANIA") { codigoP = "439"; }
            if (pais == "LUXEMBOURG") { codigoP = "442"; }
            if (pais == "MACAU") { codigoP = "445"; }
            if (pais == "MACEDONIA") { codigoP = "448"; }
            if (pais == "MADAGASCAR") { codigoP = "451"; }
            if (pais == "MALAWI") { codigoP = "454"; }
            if (pais == "MALAYSIA") { codigoP = "457"; }
            if (pais == "MALDIVES") { codigoP = "460"; }
            if (pais == "MALI") { codigoP = "463"; }
            if (pais == "MALTA") { codigoP = "466"; }
            if (pais == "MARSHALL ISLANDS") { codigoP = "469"; }
            if (pais == "MARTINIQUE") { codigoP = "472"; }
            if (pais == "MAURITANIA") { codigoP = "475"; }
            if (pais == "MAURITIUS") { codigoP = "478"; }
            if (pais == "MEXICO") { codigoP = "481"; }
            if (pais == "MICRONESIA, FEDERATE") { codigoP = "484"; }
            if (pais == "MIDWAY ISLANDS") { codigoP = "487"; }
            if (pais == "MOLDOVA") { codigoP = "490"; }
            if (pais == "MONACO") { codigoP = "493"; }
            if (pais == "MONGOLIA") { codigoP = "496"; }
            if (pais == "MONTENEGRO") { codigoP = "499"; }
            if (pais == "MONTSERRAT") { codigoP = "502"; }
            if (pais == "MOROCCO") { codigoP = "505"; }
            if (pais == "MOZAMBIQUE") { codigoP = "508"; }
            if (pais == "NAMBIA") { codigoP = "511"; }
            if (pais == "NAURU") { codigoP = "514"; }
            if (pais == "NAVASSA ISLAND") { codigoP = "517"; }
            if (pais == "NEPAL") { codigoP = "520"; }
            if (pais == "NETHERLAND") { codigoP = "523"; }
            if (pais == "NETHERLAND ANTILLES") { codigoP = "526"; }
            if (pais == "NEW CALEDONIA") { codigoP = "529"; }
            if (pais == "NEW ZEALAND") { codigoP = "532"; }
            if (pais == "NICARAGUA") { codigoP = "535"; }
            if (pais == "NIGER") { codigoP = "538"; }
            if (pais == "NIGERIA") { codigoP = "541"; }
            if (pais == "NIUE") { codigoP = "544"; }
            if (pais == "NORFOLK ISLAND") { codigoP = "547"; }
            if (pais == "NORTHERN IRELAND") { codigoP = "550"; }
            if (pais == "NORTHERN MARIANA ISL") { codigoP = "553"; }
            if (pais == "NORWAY") { codigoP = "556"; }
            if (pais == "OMAN") { codigoP = "559"; }
            if (pais == "PAKISTAN") { codigoP = "562"; }
            if (pais == "PALMYRA ATOLL") { codigoP = "565"; }
            if (pais == "PANAMA") { codigoP = "568"; }
            if (pais == "PAPUA NEW GUINEA") { codigoP = "571"; }
            if (pais == "PARACEL ISLANDS") { codigoP = "574"; }
            if (pais == "PARAGUAY") { codigoP = "577"; }
            if (pais == "PERU") { codigoP = "580"; }
            if (pais == "PHILIPPINES") { codigoP = "583"; }
            if (pais == "PICTAIRN ISLAND") { codigoP = "586"; }
            if (pais == "POLAND") { codigoP = "589"; }
            if (pais == "PORTUGAL") { codigoP = "592"; }
            // "PUERTO RICO" is listed like any other name and gives "595".
            if (pais == "PUERTO RICO") { codigoP = "595"; }
            if (pais == "QATAR") { codigoP = "598"; }
            if (pais == "REUNION") { codigoP = "601"; }
            if (pais == "ROMANIA") { codigoP = "604"; }
            if (pais == "RUSSIA") { codigoP = "607"; }
            if (pais == "RWANDA") { codigoP = "610"; }
            if (pais == "SAMOA") { codigoP = "613"; }
            if (pais == "SAN MARINO") { codigoP = "616"; }
            if (pais == "SAO TOME  AND PRINCI") { codigoP = "619"; }
            if (pais == "SAUDI ARABIA") { codigoP = "622"; }
            if (pais == "SCOTLAND") { codigoP = "625"; }
            if (pais == "SENEGAL") { codigoP = "628"; }
            if (pais == "SERBIA") { codigoP = "631"; }
            if (pais == "SEYCHELLES") { codigoP = "634"; }
            if (pais == "SIERRA LEONE") { codigoP = "637"; }
            if (pais == "SINGAPORE") { codigoP = "640"; }
            if (pais == "SLOVAKIA") { codigoP = "643"; }
            if (pais == "SLOVENIA") { codigoP = "646"; }
            if (pais == "SOLOMON ISLANDS") { codigoP = "649"; }
            if (pais == "SOMALIA") { codigoP = "652"; }
            if (pais == "SOUTH AFRICA") { codigoP = "655"; }
            if (pais == "SOUTH GEORGIA AND SA") { codigoP = "658"; }
            if (pais == "SPAIN") { codigoP = "661"; }
            if (pais == "SPATRY ISLANDS") { codigoP = "664"; }
            if (pais == "SRI LANKA") { codigoP = "667"; }
            if (pais == "ST HELENA") { codigoP = "670"; }
            if (pais == "ST KITTS AND NEVIS") { codigoP = "673"; }
            if (pais == "ST LUCIA") { codigoP = "676"; }
            if (pais == "ST PIERRE AND MIQUEL") { codigoP = "679"; }
            if (pais == "ST VINCENT AND THE G") { codigoP = "682"; }
            if (pais == "SUDAN") { codigoP = "685"; }
            if (pais == "SURINAME") { codigoP = "688"; }
            if (pais == "SVALBARD") { codigoP = "691"; }
            if (pais == "SWAZILAND") { codigoP = "694"; }
            if (pais == "SWEDEN") { codigoP = "697"; }
            if (pais == "SWITZERLAND") { codigoP = "700"; }
            if (pais == "SYRIA") { codigoP = "703"; }
            if (pais == "TAIWAN") { codigoP = "706"; }
            if (pais == "TAJIKISTAN") { codigoP = "709"; }
            if (pais == "TANZANIA") { codigoP = "712"; }
            if (pais == "THAILAND") { codigoP = "715"; }
            if (pais == "TOBAGO") { codigoP = "718"; }
            if (pais == "TOGO") { codigoP = "721"; }
            if (pais == "TOKELAU") { codigoP = "724"; }
            if (pais == "TONGA") { codigoP = "727"; }
            if (pais == "TRINIDAD & TOBAGO") { codigoP = "730"; }
            if (pais == "TROMELIN") { codigoP = "733"; }
            if (pais == "TRUST TERRITORY PACI") { codigoP = "736"; }
            if (pais == "TUNISIA") { codigoP = "739"; }
            if (pais == "TURKEY") { codigoP = "742"; }
            if (pais == "TURKMENISTAN") { codigoP = "745"; }
            if (pais == "TURKS AND CAICOS ISL") { codigoP = "748"; }
            if (pais == "TUVALU") { codigoP = "751"; }
            if (pais == "UGANDA") { codigoP = "754"; }
            if (pais == "UKRAIN SSR") { codigoP = "757"; }
            if (pais == "UKRAINE") { codigoP = "760"; }
            if (pais == "UNITED ARAB EMIRATES") { codigoP = "763"; }
            if (pais == "UNITED KINGDOM") { codigoP = "766"; }
            if (pais == "UNITED STATES") { codigoP = "769"; }
            if (pais == "URUGUAY") { codigoP = "772"; }
            if (pais == "USSR") { codigoP = "775"; }
            if (pais == "UZBEKISTAN") { codigoP = "778"; }
            if (pais == "VANUATU") { codigoP = "781"; }
            if (pais == "VATICAN CITY") { codigoP = "784"; }
            if (pais == "VENEZUELA") { codigoP = "787"; }
            if (pais == "VIET NAM") { codigoP = "790"; }
            if (pais == "VIRGIN ISLANDS (BRIT") { codigoP = "793"; }
            if (pais == "WAKE ISLAND") { codigoP = "796"; }
            if (pais == "WALES") { codigoP = "799"; }
            if (pais == "WALLIS AND FUTUNA") { codigoP = "802"; }
            if (pais == "WEST BANK") { codigoP = "805"; }
            if (pais == "WESTERN SAHARA") { codigoP = "808"; }
            if (pais == "WESTERN SAMOA") { codigoP = "811"; }
            if (pais == "YEMEN") { codigoP = "814"; }
            if (pais == "YUGOSLAVIA") { codigoP = "817"; }
            if (pais == "ZAIRE") { codigoP = "820"; }
            if (pais == "ZAMBIA") { codigoP = "823"; }
            if (pais == "ZIMBABWE") { codigoP = "826"; }
            // "UNKNOWN" is the last entry and the only one that returns "999".
            if (pais == "UNKNOWN") { codigoP = "999"; }
            return codigoP;
        }

    }
}
