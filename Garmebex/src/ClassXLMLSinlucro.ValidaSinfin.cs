/*
 * Checks an XML file for a nonprofit return against an XSD schema and gathers any problems as
 * text, and separately turns a country name into a numeric code string. Valida_Sinfin passes the
 * file path and a fixed schema file name to validarXlmSinlucro. That method sets up a
 * schema-validating reader and reads the whole document, while
 * BooksSettings_ValidationEventHandler appends each reported problem to shared state. That state
 * is the strings listaqerrores1 and ErrorMessage1, the counter erorcount and the list cadenaerror.
 * Reading stops early once 14 problems have been counted, and exceptions are caught and added to
 * the same state. codigopais stands apart and is a fixed lookup table.
 */
using System;
using System.Xml.XPath;
using System.Xml.Xsl;
using System.Xml;
using System.Xml.Schema;
using automlib;
using System.Windows.Forms;
using Tribtipo2;



namespace Garmebex
{
    /// <summary>
    /// Contiene el manejo de la informacion de los CITNPPRMOE para los archivos sin fines de lucros)
    /// (también conocidos como 990)
    /// </summary>
    public partial class ClassXLMLSinlucro : Clasedata
    {
        /// <summary>
        /// Validates the file at the given path and returns its outcome through the shared fields,
        /// not the bool: the result is true on every path, so callers must read listaqerrores1 or
        /// cadenaerror to learn whether problems were found.
        /// </summary>
        public bool Valida_Sinfin(string achivoaguardar)
        {
            // The schema is named by a relative file name, so it must be found next to where the
            // process runs; if it cannot be loaded, the failure ends up as a single error message
            // rather than an exception here.
            validarXlmSinlucro(achivoaguardar,  "RTN.CITNPPRM_OE.xsd");
            // After validation, ErrorMessage1 holds the gathered messages, including any exception
            // text appended in the catch blocks, and this copies it back so listaqerrores1 carries
            // the same final text for callers.
            listaqerrores1 = ErrorMessage1;
            return true;
        }

        #region  informacion 990
        /// <summary>
        /// Fills the shared message fields for one document: strXMLDoc is the path or URI of the
        /// XML file and urchema the schema location. Schema problems are reported through the event
        /// handler and reading continues. Malformed XML or a load failure ends the read and is
        /// recorded by a catch block, so the method itself never throws.
        /// </summary>
        public void validarXlmSinlucro(string strXMLDoc, string urchema)
        {
            try
            {
                // Both message strings start empty on each call, so text from an earlier file does
                // not carry into this one; cadenaerror and erorcount are not cleared here.
                ErrorMessage1 = "";
                listaqerrores1 = "";
                XmlReaderSettings settings = new XmlReaderSettings();
                // XmlSchemaSet.Add throws when this namespace differs from the schema's
                // targetNamespace, or when the file cannot be loaded. The general catch below then
                // ends the method with that failure listed as the one error.
                settings.Schemas.Add("http://suri.hacienda.pr.gov.CITNPPRM2023.schema", urchema);

                XmlSchema schema = new XmlSchema();
                schema.TargetNamespace = "PR4807_2023";
                schema.SourceUri = urchema;
                settings.Schemas.Add(schema);


                // Assigning the flags replaces the reader's defaults, so only warning reporting is
                // on; without this flag the handler would receive errors but never warnings.
                settings.ValidationFlags = XmlSchemaValidationFlags.ReportValidationWarnings;
                settings.ValidationType = ValidationType.Schema;
                // With a handler attached, schema violations are passed to it instead of being
                // thrown, which lets one read collect several problems instead of stopping at the
                // first.
                settings.ValidationEventHandler += new ValidationEventHandler(BooksSettings_ValidationEventHandler);
                // The using block disposes the reader, closing the file, both when the loop ends
                // normally and when it leaves through break, return or an exception caught below.
                using (XmlReader xmlFile = XmlReader.Create(strXMLDoc, settings))
                {
                    int counter = 0;
                    // Validation happens as a side effect of reading: each Read advances one node
                    // and may raise handler events, and the loop ends when Read returns false at
                    // the end of the document.
                    while (xmlFile.Read())
                    {
                        // Keeps ErrorMessage1 in step with the handler's accumulated text after
                        // every node, so it holds whatever was gathered up to the point the loop
                        // stops.
                        ErrorMessage1 = listaqerrores1;
                        counter++;


                        // erorcount goes up once for every handler event, warnings included, so
                        // for example 10 errors plus 4 warnings also reach 14 and stop the read
                        // before the rest of the document is checked.
                        if (erorcount >= 14)
                            break;
                    }
                    // Returning inside the using still disposes the reader before the method
                    // exits.
                    return;
                }


            }
            catch (XmlException XMLEx)
            {
                // Malformed XML, as opposed to a schema violation, stops the check here. The
                // message goes to the console and, as an error, to the user's lists after what was
                // gathered before the failure.
                Console.WriteLine("XML validation failed.\r\nError Message: " + XMLEx.Message);
                // listaqerrores1 itself is left unchanged here; the exception text only reaches it
                // when Valida_Sinfin copies ErrorMessage1 back.
                ErrorMessage1 = listaqerrores1 + "ERROR: " + XMLEx.Message + "\n";
                // Adds the same three-entry block the handler uses for schema errors (DSP, the
                // message, a dashed separator), so a user sees a parse failure in the same form.
                cadenaerror.Add(DSP);
                cadenaerror.Add("ERROR: " + XMLEx.Message);
                cadenaerror.Add("---------------");
                return;
            }
            catch (Exception ex)
            {
                // Covers other failures, such as an XML or schema file that cannot be opened, or a
                // schema that fails to load. As above, the message is listed as an error too.
                Console.WriteLine("XML validation failed.\r\nError Message: " + ex.Message);
                // This catch must follow the XmlException one, since XmlException derives from
                // Exception and the reverse order would not compile. Schema load errors
                // (XmlSchemaException does not derive from XmlException) and I/O errors land here.
                ErrorMessage1 = listaqerrores1 + "ERROR: " + ex.Message + "\n";
                cadenaerror.Add(DSP);
                cadenaerror.Add("ERROR: " + ex.Message);
                cadenaerror.Add("---------------");
                return;
            }
        }
        /// <summary>
        /// Called by the validating reader for each problem found during Read. Every call raises
        /// erorcount, which the read loop uses as its stop limit. Warnings go only into
        /// listaqerrores1, while errors go into both listaqerrores1 and cadenaerror, each with the
        /// line number of the offending XML.
        /// </summary>
        private void BooksSettings_ValidationEventHandler(object sender, ValidationEventArgs e)

        {

            // Counted before the severity check, so warnings use up the same 14-event limit as
            // errors.
            erorcount = erorcount + 1;

            if (e.Severity == XmlSeverityType.Warning)
            {
                // Warning text is appended with no line number and no trailing newline, so a
                // following message runs on the same line of listaqerrores1.
                listaqerrores1 = listaqerrores1 + "WARNING: " + e.Message;
            }
            else if (e.Severity == XmlSeverityType.Error)
            {
                listaqerrores1 = listaqerrores1 + "ERROR: " +
           e.Message + " " + e.Exception.LineNumber.ToString() + "\n";

                // Each error becomes three entries in cadenaerror, in the order DSP, message,
                // separator, so the list grows by three per error and readers can rely on that
                // grouping.
                cadenaerror.Add(DSP);

                cadenaerror.Add("ERROR: " +
             e.Message + " " + e.Exception.LineNumber.ToString()
            );

                cadenaerror.Add("---------------");

              
            }
        }
        #endregion
        /// <summary>
        /// Maps an upper-case country name to its code string by exact, case-sensitive comparison:
        /// "CANADA" gives "130", but "Canada" or "CANADA " with a trailing space match nothing.
        /// Every test runs even after a match, so cod ends up holding the value from the last test
        /// that matched.
        /// </summary>
        String codigopais(String pais)
        {
            String cod = "";

            // An empty name first gets "0", which is then replaced by "595" below, so empty input
            // ends with the same result as an unmatched name.
            if (pais == "") { cod = "0"; }
            if (pais == "AFGHANISTAN") { cod = "1"; }
            if (pais == "ALBANIA") { cod = "4"; }
            if (pais == "ALGERIA") { cod = "7"; }
            if (pais == "ANDORRA") { cod = "10"; }
            if (pais == "ANGOLA") { cod = "13"; }
            if (pais == "ANGUILLA") { cod = "16"; }
            if (pais == "ANTARCTICA") { cod = "19"; }
            if (pais == "ANTIGUA AND BERBUDA") { cod = "22"; }
            if (pais == "ARGENTINA") { cod = "25"; }
            if (pais == "ARMENIA") { cod = "28"; }
            if (pais == "ARUBA") { cod = "31"; }
            if (pais == "ASHMORE AND CARTIER") { cod = "34"; }
            if (pais == "AUSTRALIA") { cod = "37"; }
            if (pais == "AUSTRIA") { cod = "40"; }
            if (pais == "AZERBAIJAN") { cod = "43"; }
            if (pais == "AZORES") { cod = "46"; }
            if (pais == "BAHAMAS") { cod = "49"; }
            if (pais == "BAHRAIN") { cod = "52"; }
            if (pais == "BAKER ISLAND") { cod = "55"; }
            if (pais == "BANGLADESH") { cod = "58"; }
            if (pais == "BARBADOS") { cod = "61"; }
            if (pais == "BASSAS DA INDIA") { cod = "64"; }
            if (pais == "BELARUS") { cod = "67"; }
            if (pais == "BELGIUM") { cod = "70"; }
            if (pais == "BELIZE") { cod = "73"; }
            if (pais == "BENIN") { cod = "76"; }
            if (pais == "BERMUDA") { cod = "79"; }
            if (pais == "BHUTAN") { cod = "82"; }
            if (pais == "BIRKINA FASO") { cod = "85"; }
            if (pais == "BOLIVIA") { cod = "88"; }
            if (pais == "BOSNIA-HERZEGOVINA") { cod = "91"; }
            if (pais == "BOTWSANA") { cod = "94"; }
            if (pais == "BOUVET ISLAND") { cod = "97"; }
            if (pais == "BRAZIL") { cod = "100"; }
            if (pais == "BRITISH INDIAN OCEAN") { cod = "103"; }
            if (pais == "BRUNEI") { cod = "106"; }
            if (pais == "BULGARIA") { cod = "109"; }
            if (pais == "BURKINA") { cod = "112"; }
            if (pais == "BURMA") { cod = "115"; }
            if (pais == "BURUNDI") { cod = "118"; }
            if (pais == "BYELO SSR") { cod = "121"; }
            if (pais == "CAMBODIA") { cod = "124"; }
            if (pais == "CAMEROON") { cod = "127"; }
            if (pais == "CANADA") { cod = "130"; }
            if (pais == "CANARY ISLANDS") { cod = "133"; }
            if (pais == "CAPE VERDE") { cod = "136"; }
            if (pais == "CAYMAN ISLANDS") { cod = "139"; }
            if (pais == "CENTRAL AFRICAN REPU") { cod = "142"; }
            if (pais == "CHAND") { cod = "145"; }
            if (pais == "CHILE") { cod = "148"; }
            if (pais == "CHINA") { cod = "151"; }
            if (pais == "CHRISTMAS ISLAND (IN") { cod = "154"; }
            if (pais == "CHRISTMAS ISLAND (PA") { cod = "157"; }
            if (pais == "CLIPPERTON ISLAND") { cod = "160"; }
            if (pais == "COCOS(KEELING) ISLAN") { cod = "163"; }
            if (pais == "COLOMBIA") { cod = "166"; }
            if (pais == "COMOROS") { cod = "169"; }
            if (pais == "CONGO") { cod = "172"; }
            if (pais == "COOK ISLANDS") { cod = "175"; }
            if (pais == "CORAL SEA ISLANDS TE") { cod = "178"; }
            if (pais == "CORSICA") { cod = "181"; }
            if (pais == "COSTA RICA") { cod = "184"; }
            if (pais == "COTE D IVOIRE") { cod = "187"; }
            if (pais == "CROATIA") { cod = "190"; }
            if (pais == "CUBA") { cod = "193"; }
            if (pais == "CYPRUS") { cod = "196"; }
            if (pais == "CZECH REPUBLIC") { cod = "199"; }
            if (pais == "DEM KAMPUC") { cod = "202"; }
            if (pais == "DEM YEMEN") { cod = "205"; }
            if (pais == "DENMARK") { cod = "208"; }
            if (pais == "DJIBOUTI") { cod = "211"; }
            if (pais == "DOM REPUBLIC") { cod = "214"; }
            if (pais == "DOMINICA") { cod = "217"; }
            if (pais == "ECUADOR") { cod = "220"; }
            if (pais == "EGYPT") { cod = "223"; }
            if (pais == "EL SALVADOR") { cod = "226"; }
            if (pais == "EQUATORIAL GUINEA") { cod = "229"; }
            if (pais == "ERITREA") { cod = "232"; }
            if (pais == "ESTONIA") { cod = "235"; }
            if (pais == "ETHIOPIA") { cod = "238"; }
            if (pais == "EUROPA ISLAND") { cod = "241"; }
            if (pais == "FALKLAND ISLANDS") { cod = "244"; }
            if (pais == "FAROE ISLANDS") { cod = "247"; }
            if (pais == "FIJI") { cod = "250"; }
            if (pais == "FINLAND") { cod = "253"; }
            if (pais == "FRANCE") { cod = "256"; }
            if (pais == "FRENCH GUIANA") { cod = "259"; }
            if (pais == "FRENCH POLYNESIA") { cod = "262"; }
            if (pais == "FRENCH SOUTHERN AND") { cod = "265"; }
            if (pais == "GABON") { cod = "268"; }
            if (pais == "GAMBIA") { cod = "271"; }
            if (pais == "GAZA STRIP") { cod = "274"; }
            if (pais == "GEORGIA") { cod = "277"; }
            if (pais == "GERMANY") { cod = "280"; }
            if (pais == "GHANA") { cod = "283"; }
            if (pais == "GIBRALTAR") { cod = "286"; }
            if (pais == "GLORIOSO ISLANDS") { cod = "289"; }
            if (pais == "GREECE") { cod = "292"; }
            if (pais == "GREENLAND") { cod = "295"; }
            if (pais == "GRENADA") { cod = "298"; }
            if (pais == "GUADALOUPE") { cod = "301"; }
            if (pais == "GUATEMALA") { cod = "304"; }
            if (pais == "GUERNSEY") { cod = "307"; }
            if (pais == "GUINEA") { cod = "310"; }
            if (pais == "GUINEA-BISSAU") { cod = "313"; }
            if (pais == "GUYANA") { cod = "316"; }
            if (pais == "HAITI") { cod = "319"; }
            if (pais == "HEARD ISLAND & MCDON") { cod = "322"; }
            if (pais == "HONDURAS") { cod = "325"; }
            if (pais == "HONG KONG") { cod = "328"; }
            if (pais == "HOWLAND ISLAND") { cod = "331"; }
            if (pais == "HUNGARY") { cod = "334"; }
            if (pais == "ICELAND") { cod = "337"; }
            if (pais == "INDIA") { cod = "340"; }
            if (pais == "INDONESIA") { cod = "343"; }
            if (pais == "IRAN") { cod = "346"; }
            if (pais == "IRAQ") { cod = "349"; }
            if (pais == "IRAQ-SAUDI ARABIA NE") { cod = "352"; }
            if (pais == "IRELAND") { cod = "355"; }
            if (pais == "ISLE OF MAN") { cod = "358"; }
            if (pais == "ISRAEL") { cod = "361"; }
            if (pais == "ITALY") { cod = "364"; }
            if (pais == "IVORY CST") { cod = "367"; }
            if (pais == "JAMAICA") { cod = "370"; }
            if (pais == "JAN MAYAN") { cod = "373"; }
            if (pais == "JAPAN") { cod = "376"; }
            if (pais == "JERSEY") { cod = "379"; }
            if (pais == "JOHNSTON ATOLL") { cod = "382"; }
            if (pais == "JORDAN") { cod = "385"; }
            if (pais == "JUAN DE NOVA ISLAND") { cod = "388"; }
            if (pais == "KAZAKHSTAN") { cod = "391"; }
            if (pais == "KENYA") { cod = "394"; }
            if (pais == "KINGMAN REEF") { cod = "397"; }
            if (pais == "KIRIBATI") { cod = "400"; }
            if (pais == "KOREA") { cod = "403"; }
            if (pais == "KOREA, DPR (NORTH)") { cod = "406"; }
            if (pais == "KOREA, DPR (SOUTH)") { cod = "409"; }
            if (pais == "KUWAIT") { cod = "412"; }
            if (pais == "KYRGYZSTAN") { cod = "415"; }
            if (pais == "LAOS") { cod = "418"; }
            if (pais == "LATVIA") { cod = "421"; }
            if (pais == "LEBANON") { cod = "424"; }
            if (pais == "LEICHTENSTEIN") { cod = "427"; }
            if (pais == "LESOTHO") { cod = "430"; }
            if (pais == "LIBERIA") { cod = "433"; }
            if (pais == "LIBYA") { cod = "436"; }
            if (pais == "LITHUANIA") { cod = "439"; }
            if (pais == "LUXEMBOURG") { cod = "442"; }
            if (pais == "MACAU") { cod = "445"; }
            if (pais == "MACEDONIA") { cod = "448"; }
            if (pais == "MADAGASCAR") { cod = "451"; }
            if (pais == "MALAWI") { cod = "454"; }
            if (pais == "MALAYSIA") { cod = "457"; }
            if (pais == "MALDIVES") { cod = "460"; }
            if (pais == "MALI") { cod = "463"; }
            if (pais == "MALTA") { cod = "466"; }
            if (pais == "MARSHALL ISLANDS") { cod = "469"; }
            if (pais == "MARTINIQUE") { cod = "472"; }
            if (pais == "MAURITANIA") { cod = "475"; }
            if (pais == "MAURITIUS") { cod = "478"; }
            if (pais == "MEXICO") { cod = "481"; }
            if (pais == "MICRONESIA, FEDERATE") { cod = "484"; }
            if (pais == "MIDWAY ISLANDS") { cod = "487"; }
            if (pais == "MOLDOVA") { cod = "490"; }
            if (pais == "MONACO") { cod = "493"; }
            if (pais == "MONGOLIA") { cod = "496"; }
            if (pais == "MONTENEGRO") { cod = "499"; }
            if (pais == "MONTSERRAT") { cod = "502"; }
            if (pais == "MOROCCO") { cod = "505"; }
            if (pais == "MOZAMBIQUE") { cod = "508"; }
            if (pais == "NAMBIA") { cod = "511"; }
            if (pais == "NAURU") { cod = "514"; }
            if (pais == "NAVASSA ISLAND") { cod = "517"; }
            if (pais == "NEPAL") { cod = "520"; }
            if (pais == "NETHERLAND") { cod = "523"; }
            if (pais == "NETHERLAND ANTILLES") { cod = "526"; }
            if (pais == "NEW CALEDONIA") { cod = "529"; }
            if (pais == "NEW ZEALAND") { cod = "532"; }
            if (pais == "NICARAGUA") { cod = "535"; }
            if (pais == "NIGER") { cod = "538"; }
            if (pais == "NIGERIA") { cod = "541"; }
            if (pais == "NIUE") { cod = "544"; }
            if (pais == "NORFOLK ISLAND") { cod = "547"; }
            if (pais == "NORTHERN IRELAND") { cod = "550"; }
            if (pais == "NORTHERN MARIANA ISL") { cod = "553"; }
            if (pais == "NORWAY") { cod = "556"; }
            if (pais == "OMAN") { cod = "559"; }
            if (pais == "PAKISTAN") { cod = "562"; }
            if (pais == "PALMYRA ATOLL") { cod = "565"; }
            if (pais == "PANAMA") { cod = "568"; }
            if (pais == "PAPUA NEW GUINEA") { cod = "571"; }
            if (pais == "PARACEL ISLANDS") { cod = "574"; }
            if (pais == "PARAGUAY") { cod = "577"; }
            if (pais == "PERU") { cod = "580"; }
            if (pais == "PHILIPPINES") { cod = "583"; }
            if (pais == "PICTAIRN ISLAND") { cod = "586"; }
            if (pais == "POLAND") { cod = "589"; }
            if (pais == "PORTUGAL") { cod = "592"; }
            if (pais == "PUERTO RICO") { cod = "595"; }
            if (pais == "QATAR") { cod = "598"; }
            if (pais == "REUNION") { cod = "601"; }
            if (pais == "ROMANIA") { cod = "604"; }
            if (pais == "RUSSIA") { cod = "607"; }
            if (pais == "RWANDA") { cod = "610"; }
            if (pais == "SAMOA") { cod = "613"; }
            if (pais == "SAN MARINO") { cod = "616"; }
            if (pais == "SAO TOME  AND PRINCI") { cod = "619"; }
            if (pais == "SAUDI ARABIA") { cod = "622"; }
            if (pais == "SCOTLAND") { cod = "625"; }
            if (pais == "SENEGAL") { cod = "628"; }
            if (pais == "SERBIA") { cod = "631"; }
            if (pais == "SEYCHELLES") { cod = "634"; }
            if (pais == "SIERRA LEONE") { cod = "637"; }
            if (pais == "SINGAPORE") { cod = "640"; }
            if (pais == "SLOVAKIA") { cod = "643"; }
            if (pais == "SLOVENIA") { cod = "646"; }
            if (pais == "SOLOMON ISLANDS") { cod = "649"; }
            if (pais == "SOMALIA") { cod = "652"; }
            if (pais == "SOUTH AFRICA") { cod = "655"; }
            if (pais == "SOUTH GEORGIA AND SA") { cod = "658"; }
            if (pais == "SPAIN") { cod = "661"; }
            if (pais == "SPATRY ISLANDS") { cod = "664"; }
            if (pais == "SRI LANKA") { cod = "667"; }
            if (pais == "ST HELENA") { cod = "670"; }
            if (pais == "ST KITTS AND NEVIS") { cod = "673"; }
            if (pais == "ST LUCIA") { cod = "676"; }
            if (pais == "ST PIERRE AND MIQUEL") { cod = "679"; }
            if (pais == "ST VINCENT AND THE G") { cod = "682"; }
            if (pais == "SUDAN") { cod = "685"; }
            if (pais == "SURINAME") { cod = "688"; }
            if (pais == "SVALBARD") { cod = "691"; }
            if (pais == "SWAZILAND") { cod = "694"; }
            if (pais == "SWEDEN") { cod = "697"; }
            if (pais == "SWITZERLAND") { cod = "700"; }
            if (pais == "SYRIA") { cod = "703"; }
            if (pais == "TAIWAN") { cod = "706"; }
            if (pais == "TAJIKISTAN") { cod = "709"; }
            if (pais == "TANZANIA") { cod = "712"; }
            if (pais == "THAILAND") { cod = "715"; }
            if (pais == "TOBAGO") { cod = "718"; }
            if (pais == "TOGO") { cod = "721"; }
            if (pais == "TOKELAU") { cod = "724"; }
            if (pais == "TONGA") { cod = "727"; }
            if (pais == "TRINIDAD & TOBAGO") { cod = "730"; }
            if (pais == "TROMELIN") { cod = "733"; }
            if (pais == "TRUST TERRITORY PACI") { cod = "736"; }
            if (pais == "TUNISIA") { cod = "739"; }
            if (pais == "TURKEY") { cod = "742"; }
            if (pais == "TURKMENISTAN") { cod = "745"; }
            if (pais == "TURKS AND CAICOS ISL") { cod = "748"; }
            if (pais == "TUVALU") { cod = "751"; }
            if (pais == "UGANDA") { cod = "754"; }
            if (pais == "UKRAIN SSR") { cod = "757"; }
            if (pais == "UKRAINE") { cod = "760"; }
            if (pais == "UNITED ARAB EMIRATES") { cod = "763"; }
            if (pais == "UNITED KINGDOM") { cod = "766"; }
            if (pais == "UNITED STATES") { cod = "769"; }
            if (pais == "URUGUAY") { cod = "772"; }
            if (pais == "USSR") { cod = "775"; }
            if (pais == "UZBEKISTAN") { cod = "778"; }
            if (pais == "VANUATU") { cod = "781"; }
            if (pais == "VATICAN CITY") { cod = "784"; }
            if (pais == "VENEZUELA") { cod = "787"; }
            if (pais == "VIET NAM") { cod = "790"; }
            if (pais == "VIRGIN ISLANDS (BRIT") { cod = "793"; }
            if (pais == "WAKE ISLAND") { cod = "796"; }
            if (pais == "WALES") { cod = "799"; }
            if (pais == "WALLIS AND FUTUNA") { cod = "802"; }
            if (pais == "WEST BANK") { cod = "805"; }
            if (pais == "WESTERN SAHARA") { cod = "808"; }
            if (pais == "WESTERN SAMOA") { cod = "811"; }
            if (pais == "YEMEN") { cod = "814"; }
            if (pais == "YUGOSLAVIA") { cod = "817"; }
            if (pais == "ZAIRE") { cod = "820"; }
            if (pais == "ZAMBIA") { cod = "823"; }
            if (pais == "ZIMBABWE") { cod = "826"; }
            if (pais == "UNKNOWN") { cod = "999"; }

            // A name that matched no test, including null (which equals none of the literals),
            // leaves cod empty and gets "595", the same code the table gives "PUERTO RICO".
            if (cod == "") { cod = "595"; }
            // Turns the "0" set for an empty name into "595" as well, so "0" is never returned.
            if (cod == "0") { cod = "595"; }
            // The result is never empty: it is either a table value such as "999" for "UNKNOWN" or
            // the "595" default.
            return cod;
        }
    }
}
