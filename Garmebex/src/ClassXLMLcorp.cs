/*
 * Writes one corporation tax return to an indented UTF-8 XML file from properties that callers set
 * beforehand, then validates the file and reports success by whether any error text was left in
 * listaqerrores. Guarda_FormaCorp takes data along a fixed path: root settings, then the entity
 * header, then Schedule R1 records read by key from Servidor, before the writer is closed and the
 * file checked. The string properties must be set before that call, because their values go
 * straight into the root and header.
 */
using System;
using System.Windows.Forms;
using System.Xml;


namespace Garmebex
{
    public partial class ClassXLMLcorp : automlib.Clasedata
    {

        int tipoplanilla = 0;
        /// <summary>
        /// Each flag backs one TipoAnej*, EfileChek2008, TipoW2 or Prueva property and starts
        /// false; of these, Guarda_FormaCorp reads only Prueva.
        /// </summary>
        bool lla2 = false;
        bool lla3 = false;
        bool lla3bb = false;
        bool lla4 = false;
        bool lla41 = false;
        bool lla412 = false;
        bool lla412ee = false;
        bool lla412f = false;
        bool lla4122 = false;
        bool lla8 = false;
        bool lla411 = false;
        bool lla6 = false;
        bool lla5 = false;
        bool lla5k = false;
        bool lla5l = false;
        bool lla5m = false;
        bool lla5n = false;
        bool lla5o = false;
        bool lla5p = false;
        bool lla5r = false;
        bool lla7 = false;
        bool lla7j = false;
        bool lla7jt = false;
        bool valbool79 = false;
        bool lla18 = false;
        bool lla18pru = false;

        bool derbuging = false;

        /// <summary>
        /// Passed with each record key to BinRecordLector, so it must be set before
        /// Guarda_FormaCorp reads Schedule R1.
        /// </summary>
        string servr = "";

        string mmm = "";

        automlib.Classfechas1 fc = new automlib.Classfechas1();

        /// <summary>
        /// Used both to read the Schedule R1 records and to report exceptions caught while saving.
        /// </summary>
        automlib.Cautom c = new automlib.Cautom();
        /// <summary>
        /// Unless a caller changes it, Guarda_FormaCorp writes "Yes" into the root as
        /// Verciongratis.
        /// </summary>
        string mmm1 = "Yes";

        /// <summary>
        /// These start empty and are written as they stand; softwareidm, softwareversion and
        /// formversion go to Raiz, while tmacolp and demk19 go to EncabezadoEntidad.
        /// </summary>
        string softwareidm = "";
        string formversion = "";
        string tmacolp = "";
        string tmacolpXX = "";
        string tmacolpXXf = "";
        string tmacolpppkq5m = "";
        string demk19 = "";
        string softwareversion = "";

        /// <summary>
        /// An empty value means success: Guarda_FormaCorp returns true only when it is still empty
        /// after validation, and any exception replaces it with that exception's message.
        /// </summary>
        public string listaqerrores = "";


        public int TipoPlanilla { get { return tipoplanilla; } set { tipoplanilla = value; } }

        public string Servidor { get { return servr; } set { servr = value; } }

        public string CantidadaReintNeto { get { return mmm; } set { mmm = value; } }

       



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
        public string TFormVersion { get { return formversion; }
            set { 
                formversion = value;
            } 
        }
        public string TipopreparadorEsp1ind2 { get { return tmacolp; } set { tmacolp = value; } }
        public string IBA { get { return tmacolpXX; } set { tmacolpXX = value; } }
        public string cbasica { get { return tmacolpXXf; } set { tmacolpXXf = value; } }
        public string EFFechaHoradeRadicacion { get { return tmacolpppkq5m; } set { tmacolpppkq5m = value; } }
        public string ipsdresss { get { return demk19; } set { demk19 = value; } }
        public string TSoftwareVersion { get { return softwareversion; } set { softwareversion = value; } }

        /// <summary>
        /// Writes the corporation return to achivoaguardar: the root with the software settings,
        /// the entity header from heding, Ano and the payment date in efs, and ScheduleR1 from the
        /// client's Schedule R1 records (clienteid + "1" + AnejoR, as the conduit keeps them under
        /// "c1"). It then checks the file with Valida_FormaLargaxlm, which leaves the errors in
        /// listaqerrores; a failure while writing leaves its message there too.
        /// </summary>
        public bool Guarda_FormaCorp(string achivoaguardar, string clienteid, string[] heding, string Ano, automlib.Efiledataextra efs)
        {
            // Any exception from creating the file, writing, reading records or validating ends up
            // in the catch block.
            try
            {
                XmlWriterSettings xws = new XmlWriterSettings();
                xws.Indent = true;
                // A file-path XmlWriter declares this encoding in the XML declaration, and
                // Encoding.UTF8 also writes a byte order mark.
                xws.Encoding = System.Text.Encoding.UTF8;
                // Disposing the writer flushes and closes the file, which must happen before
                // Valida_FormaLargaxlm reads it below.
                using (XmlWriter writer = XmlWriter.Create(achivoaguardar, xws))
                {
                    // The root name and schema namespace are fixed here; only the software and
                    // form settings come from the properties.
                    EscritorEfile.Raiz(writer, "PR4802_2022", "http://suri.hacienda.pr.gov.CITPRM2023.schema", TSoftwareIdm, TSoftwareVersion, TFormVersion, Verciongratis);
                    EscritorEfile.EncabezadoEntidad(writer, Ano, heding, TipopreparadorEsp1ind2, ipsdresss, efs);
                    // Schedule R1 is written after the header, so it follows the header in
                    // document order; null is passed as the third argument.
                    anejoR1(writer, c.BinRecordLector(clienteid + "1" + AnejoR, Servidor), null);
                    // Closes the innermost element still open before the writer is disposed.
                    writer.WriteEndElement();
                }
                Valida_FormaLargaxlm(achivoaguardar);
                // The file is launched even when validation left errors, so it can be opened for
                // inspection in test runs.
                if (Prueva)
                {
                    new automlib.lasador_de_programas(achivoaguardar).Launch();
                }
                return listaqerrores == "";
            }
            catch (Exception y)
            {
                c.trampa(1, y.Message);
                // The exception message overwrites any earlier error text, so the caller sees only
                // this failure.
                listaqerrores = y.Message;
                return false;
            }
        }




    }

}
