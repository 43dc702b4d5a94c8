using System;
using System.Windows.Forms;
using System.Xml;
using automlib;



namespace Garmebex {
    public partial class ClassXLMLConduct : automlib.Clasedata {
        /// <summary>
        /// The form type defaults to 0, and its setter accepts any int without a range check.
        /// </summary>
        private int tipoplanilla;
        private bool lla2;
        private bool lla3;
        private bool lla3bb;
        private bool lla4;
        private bool lla41;
        private bool lla412;
        private bool lla412ee;
        private bool lla412f;
        private bool lla4122;
        private bool lla8;
        private bool lla411;
        private bool lla6;
        private bool lla5;
        private bool lla5k;
        private bool lla5l;
        private bool lla5m;
        private bool lla5n;
        private bool lla5o;
        private bool lla5p;
        private bool lla5r;
        private bool lla7;
        private bool lla7j;
        private bool lla7jt;
        private bool valbool79;
        private bool lla18;
        /// <summary>
        /// Text settings start as empty strings, so their getters never return null unless a caller
        /// assigns null. No setter here validates or trims its value.
        /// </summary>
        private string servr = "";
        private bool lla18pru;

        private string mmm = "";
        private automlib.Classfechas1 fc = new automlib.Classfechas1();
        private automlib.Cautom c = new automlib.Cautom();

        /// <summary>
        /// Free mode defaults to "Yes", so it stays on until a caller assigns another value. It is
        /// a string rather than a bool, so callers must compare the text.
        /// </summary>
        private string mmm1 = "Yes";


        private string softwareidm = ""; // APLICACIÓN QUE GENERÓ EL FORMATO
        private string demk19 = ""; // DIRECCIÓN IP DE LA MÁQUINA DONDE SE HA CONSTRUIDO O MODIFICADO EL FORMATO
        private string formversion = ""; // VERSIÓN DEL APLICATIVO QUE GENERÓ EL ARCHIVO
        private string tmacolp = "";
        private string tmacolpXX = "";
        private string tmacolpXXf = "";
        private string tmacolpppkq5m = "";
        private string softwareversion = "";

        public int TipoPlanilla { get { return tipoplanilla; } set { tipoplanilla = value; } }
        public string Servidor { get { return servr; } set { servr = value; } }
        public string CantidadaReintNeto { get { return mmm; } set { mmm = value; } }

        /// <summary>
        /// Each schedule flag defaults to false, so a schedule is included only when a caller sets
        /// its flag.
        /// </summary>
        public bool TipoAnejA1 { get { return lla2; } set { lla2 = value; } }
        public bool TipoAnejB { get { return lla3; } set { lla3 = value; } }

        public bool TipoAnejB2 { get { return lla3bb; } set { lla3bb = value; } }

        public bool TipoAnejC { get { return lla4; } set { lla4 = value; } }
        public bool TipoAnejD { get { return lla41; } set { lla41 = value; } }
        public bool TipoAnejD1 { get { return lla412; } set { lla412 = value; } }

        public bool TipoAnejD2 { get { return lla412ee; } set { lla412ee = value; } }

        public bool TipoAnejF { get { return lla412f; } set { lla412f = value; } }
        public bool TipoAnejG { get { return lla4122; } set { lla4122 = value; } }
        public bool TipoAnejCH { get { return lla8; } set { lla8 = value; } }
        public bool TipoAnejE { get { return lla411; } set { lla411 = value; } }
        public bool TipoAnejCO { get { return lla6; } set { lla6 = value; } }
        public bool TipoAnejI { get { return lla5; } set { lla5 = value; } }
        public bool TipoAnejK { get { return lla5k; } set { lla5k = value; } }
        public bool TipoAnejL { get { return lla5l; } set { lla5l = value; } }
        public bool TipoAnejM { get { return lla5m; } set { lla5m = value; } }
        public bool TipoAnejN { get { return lla5n; } set { lla5n = value; } }
        public bool TipoAnejO { get { return lla5o; } set { lla5o = value; } }
        public bool TipoAnejP { get { return lla5p; } set { lla5p = value; } }
        public bool TipoAnejR { get { return lla5r; } set { lla5r = value; } }
        public bool TipoAnejH { get { return lla7; } set { lla7 = value; } }
        public bool TipoAnejJ { get { return lla7j; } set { lla7j = value; } }
        public bool TipoAnejT { get { return lla7jt; } set { lla7jt = value; } }
        public bool EfileChek2008 { get { return valbool79; } set { valbool79 = value; } }
        public bool TipoW2 { get { return lla18; } set { lla18 = value; } }
        public bool Prueva { get { return lla18pru; } set { lla18pru = value; } }
        public string Verciongratis { get { return mmm1; } set { mmm1 = value; } }

        public string TSoftwareIdm { get { return softwareidm; } set { softwareidm = value; } }
        public string ipsdresss { get { return demk19; } set { demk19 = value; } }
        public string TFormVersion { get { return formversion; } set { formversion = value; } }
        public string TipopreparadorEsp1ind2 { get { return tmacolp; } set { tmacolp = value; } }

        public string IBA { get { return tmacolpXX; } set { tmacolpXX = value; } }
        public string cbasica { get { return tmacolpXXf; } set { tmacolpXXf = value; } }


        /// <summary>
        /// The filing date and time is held as plain text, and this class enforces no format on it.
        /// </summary>
        public string EFFechaHoradeRadicacion { get { return tmacolpppkq5m; } set { tmacolpppkq5m = value; } }
        public string TSoftwareVersion { get { return softwareversion; } set { softwareversion = value; } }

        /// <summary>
        /// Collected error messages are kept in one public field rather than a property, so callers
        /// can write to it directly. It starts empty, not null.
        /// </summary>
        public string listaqerrores1 = "";

        /// <summary>
        /// Writes the conduit entity return to achivoaguardar: the root with the software
        /// settings, the entity header from heding, Ano and the payment date in efs, and
        /// ScheduleR1 from the client's Schedule R1 records (clienteid + "c1" + AnejoR, where the
        /// checker counts them), Statement12 and Statement13 from the lines of schedules E and E1
        /// (clienteid + "1".."5" + AnejoE, which the checker adds, and "1".."3" + AnejoE1, which
        /// the conduit printer details as 12 and 13), the entries of taxpayer "1" at +12 (the
        /// entity is its one taxpayer) as sequence 1, each only when the client has an entry or
        /// record, and, when the client has one, Statement22 from its detail 22 (clienteid + "Con"
        /// + AnejDETA21, the record the checker and the print screen read). It then checks the
        /// file with Valida_Conducto, which leaves the errors in listaqerrores1; a failure while
        /// writing leaves its message there too.
        /// </summary>
        public bool Guarda_condu(string achivoaguardar, string clienteid, string[] heding, string Ano, Efiledataextra efs)
        {
            try
            {
                XmlWriterSettings xws = new XmlWriterSettings();
                xws.Indent = true;
                xws.Encoding = System.Text.Encoding.UTF8;
                using (XmlWriter writer = XmlWriter.Create(achivoaguardar, xws))
                {
                    EscritorEfile.Raiz(writer, "PR480.2_2023", "http://suri.hacienda.pr.gov.CITECPRM2023.schema", TSoftwareIdm, TSoftwareVersion, TFormVersion, Verciongratis);
                    EscritorEfile.EncabezadoEntidad(writer, Ano, heding, TipopreparadorEsp1ind2, ipsdresss, efs);
                    anejoR1futoro(writer, c.BinRecordLector(clienteid + "c1" + AnejoR, Servidor), null);
                    string[][] e = new string[6][], e1 = new string[4][];
                    for (int n = 1; n <= 5; n++) e[n] = c.BinRecordLector(clienteid + n + AnejoE, Servidor);
                    for (int n = 1; n <= 3; n++) e1[n] = c.BinRecordLector(clienteid + n + AnejoE1, Servidor);
                    anejostatement12(writer, e[1], e[2], e[3], e[4], e[5], new string[] { "1" }, 1);
                    if (e1[1] != null || e1[2] != null || e1[3] != null) anejostatement13(writer, e1[1], e1[2], e1[3], new string[] { "1" });
                    string[] detalle22 = c.BinRecordLector(clienteid + "Con" + AnejDETA21, Servidor);
                    if (detalle22 != null) anejostatement22(writer, detalle22, "");
                    writer.WriteEndElement();
                }
                Valida_Conducto(achivoaguardar);
                if (Prueva)
                {
                    new automlib.lasador_de_programas(achivoaguardar).Launch();
                }
                return listaqerrores1 == "";
            }
            catch (Exception y)
            {
                c.trampa(1, y.Message);
                listaqerrores1 = y.Message;
                return false;
            }
        }
    }
}
