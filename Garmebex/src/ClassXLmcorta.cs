/*
 * Reads a client's stored records through BinRecordLectorI and streams them through an XmlWriter
 * into one of two documents: a credits form from Guarda_creditopendejo or a full return from
 * Guarda_FormacortaxlmNUEVA. Each record is named by the client id plus a suffix from the
 * Clasedata base. Both methods read the header array passed in, along with the payment, deposit,
 * software and specialist properties, while they write, so callers must set those properties
 * first. The return writes its sections in a fixed order and carries state forward: the filing
 * status and a married flag from its questionnaire steer later schedules and every W2 block. It
 * also stores TipoAnejCO on the instance, which picks between full and zeroed layouts. Each method
 * returns true once its file is closed; on any exception it reports to trampa and returns false.
 */
namespace Garmebex
{
    using automlib;
    using System;
    using System.IO;
    using System.Text;
    using System.Xml;

    /// <summary>
    /// Inherits from Clasedata, whose members supply the suffixes appended to the client id to name
    /// each record (AnejoCR65, FCortaEF, AnejA, AnejoJ, AnejoH and the rest), the SetupyConfig
    /// record name and the DSP value that starts each entry in the ScheduleH, ScheduleIE and W2
    /// records. Every setting below is a plain field behind a property with no checks, so whatever
    /// string a caller assigns is written or compared exactly as given.
    /// </summary>
    public class ClassXLmcorta : Clasedata
    {
        /// <summary>
        /// Backing flags for the TipoAnej*, TipoW2 and Prueva properties. lla6, exposed as
        /// TipoAnejCO, is overwritten by the return generator and then selects its Part1, ScheduleA
        /// and ScheduleCO layouts. lla18pru, exposed as Prueva, decides whether a finished file is
        /// launched.
        /// </summary>
        private bool lla1;
        private bool lla2;
        private bool lla3;
        private bool lla3bb;
        private bool lla4;
        private bool lla5;
        private bool lla6;
        private bool lla7;
        private bool lla8;
        private bool lla18;
        private bool lla18pru;
        /// <summary>
        /// String settings start as empty strings, so any the caller leaves unset are written as
        /// empty elements or attributes. valbool82 further down is the only string field left at
        /// null.
        /// </summary>
        private string formversion = "";
        private string softwareversion = "";
        private Cautom c = new Cautom();
        private Classfechas1 fc = new Classfechas1();
        private string m65mmm3 = "";
        private string softwareidm = "";
        private string marf = "";
        private string marf1 = "";
        private string marfhh = "";
        private string marfw1 = "";
        private string mdarfw1 = "";
        private string mdaxrfw1 = "";
        private string mdaxrfw1x = "";
        private string mdaxrfw1xx = "";
        /// <summary>
        /// The only string setting with a non-empty default: Verciongratis reads "Yes" until a
        /// caller assigns it.
        /// </summary>
        private string mmm1 = "Yes";
        private string mmm1mbc = "";
        private string mmm3 = "";
        private string mmm44 = "";
        private string mmmm5 = "";
        private string mmmm6 = "";
        private string mmmm76 = "";
        private string mwmmm3 = "";
        private string servr = "";
        private int tipoplanilla;
        private bool valbool79;
        /// <summary>
        /// Has no initializer, so EFFechaHoradeRadicacion returns null until a caller assigns it.
        /// </summary>
        private string valbool82;

        public bool EfileChek2008
        {
            get
            {
                return this.valbool79;
            }
            set
            {
                this.valbool79 = value;
            }
        }

        /// <summary>
        /// Read only by Guarda_creditopendejo, which passes it with Ano to
        /// fConviertedd_mm_YYaCCYY_MM_DDE. The Specialist Date element is written only when that
        /// conversion returns a non-empty string and VercioEspecialist is "1".
        /// </summary>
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

        /// <summary>
        /// Time that goes with fechapagoarealisar in the return's Payment block. Unlike the amount,
        /// it is written exactly as stored, with no formatting call.
        /// </summary>
        public string extraPaymentTime
        {
            get
            {
                return this.marfhh;
            }
            set
            {
                this.marfhh = value;
            }
        }

        /// <summary>
        /// Writes the credits document to achivoaguardar from the header array heding and the
        /// client's AnejoCR65 record. heding must hold at least 144 entries, because slots up to
        /// 0x8f are read. Slots 0x1c and 0x2e must be non-null, because Replace is called on them.
        /// Ano goes with every date string to fConviertedd_mm_YYaCCYY_MM_DDE. The method also reads
        /// ComoReintegra, the bank properties, VercioEspecialist, EFFechaHoradeRadicacion,
        /// C65antidadaReintBruto and Prueva, so set them before the call.
        /// </summary>
        public bool Guarda_creditopendejo(string achivoaguardar, string clienteid, string[] heding, string Ano)
        {
            try
            {
                // Two hundred empty strings, used whenever a record read returns null, so that
                // indexing a missing record yields "" instead of throwing. Every slot this method
                // reads from creditData or specialistData lies below 200.
                string[] blankRecord = new string[200];
                for (int i = 0; i < blankRecord.Length; i++)
                {
                    blankRecord[i] = "";
                    blankRecord[i].Trim();
                }
                // encripta is raised only around this read and lowered right after it, so the
                // SetupyConfig read further down runs with it false. Keep the pair next to the
                // read when moving code.
                this.c.encripta = true;
                // The record name is the client id with the AnejoCR65 suffix appended; Servidor is
                // passed as the second argument.
                string[] creditData = this.c.BinRecordLectorI(clienteid + base.AnejoCR65, this.Servidor);
                this.c.encripta = false;
                if (creditData == null)
                {
                    creditData = blankRecord;
                }
                for (int j = 0; j < creditData.Length; j++)
                {
                    creditData[j].Trim();
                }
                // Scratch text reused for nearly every element. Each section assigns it before the
                // write that uses it.
                string str = "";
                // Settings shared by both generators. An XML declaration is written and
                // indentation is on. Each root attribute goes on its own line. Document
                // conformance makes the writer reject a second root or text outside the root.
                // Encoding.UTF8 makes the file begin with a byte order mark.
                XmlWriterSettings settings = new XmlWriterSettings {
                    Indent = true,
                    OmitXmlDeclaration = false,
                    ConformanceLevel = ConformanceLevel.Document,
                    NewLineOnAttributes = true,
                    Encoding = Encoding.UTF8
                };
                // XmlWriter.Create with a path creates the file, replacing any existing one,
                // before anything is written. If an exception escapes later, the using block
                // disposes the writer and whatever was already written stays in the file.
                using (XmlWriter writer = XmlWriter.Create(achivoaguardar, settings))
                {
                    // The root element takes the n1 prefix and namespace. Every later element is
                    // written with a local name only, so children carry no prefix. The root stays
                    // open until the final WriteEndElement before Flush.
                    writer.WriteStartElement("n1", "PR4811_2012", "http://Hac.ETie.Tax.schemas2012.ShortFormCredits");
                    writer.WriteAttributeString("SoftwareVersion", this.TSoftwareVersion);
                    writer.WriteAttributeString("SoftwareId", this.TSoftwareIdm);
                    writer.WriteAttributeString("DocumentId", this.TFormVersion);
                    // Declares the xsi prefix on the root, using the xmlns-prefix form of
                    // WriteAttributeString.
                    writer.WriteAttributeString("xmlns", "xsi", null, "http://www.w3.org/2001/XMLSchema-instance");
                    writer.WriteStartElement("IndividualInfo");
                    // Either header flag marks a death: slot 0x26 for the taxpayer and slot 0x45
                    // for the spouse.
                    bool deceased = false;
                    if (heding[0x26] == "1")
                    {
                        deceased = true;
                    }
                    if (heding[0x45] == "1")
                    {
                        deceased = true;
                    }
                    if (deceased)
                    {
                        str = "Y";
                        writer.WriteElementString("DeseasedDuringTheYear", str);
                        str = "";
                        // When both flags are "1", the spouse tests run second, so the date from
                        // slots 0x8d-0x8f and the value "Spouse" overwrite the taxpayer's. For
                        // example, with both people flagged, DeseasedPerson is "Spouse".
                        if (heding[0x26] == "1")
                        {
                            // The date text is slots 0x34, 0x35 and 0x36 joined by hyphens,
                            // converted with Ano. DeseasedDate is left out when the conversion
                            // returns an empty string.
                            str = this.fc.fConviertedd_mm_YYaCCYY_MM_DDE(heding[0x34] + "-" + heding[0x35] + "-" + heding[0x36], Ano);
                        }
                        if (heding[0x45] == "1")
                        {
                            str = this.fc.fConviertedd_mm_YYaCCYY_MM_DDE(heding[0x8d] + "-" + heding[0x8e] + "-" + heding[0x8f], Ano);
                        }
                        if (str != "")
                        {
                            writer.WriteElementString("DeseasedDate", str);
                        }
                        str = "";
                        if (heding[0x26] == "1")
                        {
                            str = "Taxpayer";
                        }
                        if (heding[0x45] == "1")
                        {
                            str = "Spouse";
                        }
                        writer.WriteElementString("DeseasedPerson", str);
                    }
                    else
                    {
                        // With no death flagged, DeseasedPerson is still written, empty, so the
                        // element is present on both branches.
                        str = "N";
                        writer.WriteElementString("DeseasedDuringTheYear", str);
                        str = "";
                        writer.WriteElementString("DeseasedPerson", str);
                    }
                    str = "N";
                    // Amended is always "N" in this document; the return derives it from heding
                    // slot 0x24 instead.
                    writer.WriteElementString("Amended", str);
                    // Hyphens are removed from both social security numbers, so "123-45-6789"
                    // becomes "123456789".
                    writer.WriteElementString("SocialSecurityNo", heding[0x1c].Replace("-", ""));
                    writer.WriteElementString("SpousesSocialSecurityNo", heding[0x2e].Replace("-", ""));
                    // Name parts are copied verbatim from descending header slots: first name
                    // 0x18, initial 0x17, last name 0x16, with the second last name at 0x1d.
                    writer.WriteElementString("FirstName", heding[0x18]);
                    writer.WriteElementString("Initial", heding[0x17]);
                    writer.WriteElementString("LastName", heding[0x16]);
                    writer.WriteElementString("SecondLastName", heding[0x1d]);
                    writer.WriteElementString("PostalAddress", heding[4]);
                    writer.WriteElementString("PostalAddress2", heding[5]);
                    writer.WriteElementString("PostalAddressCity", heding[0x4c]);
                    writer.WriteElementString("PostalAddresState", heding[0x4a]);
                    // The postal zip joins slot 6 and slot 0x53 with a hyphen before FormatZZ. The
                    // home zip further down does the same with slots 3 and 0x54.
                    writer.WriteElementString("ZipCode", this.c.FormatZZ(heding[6] + "-" + heding[0x53]));
                    // Only an exact "1" gives "M"; any other value, including an empty slot,
                    // writes "F".
                    if (heding[0x33] == "1")
                    {
                        str = "M";
                    }
                    else
                    {
                        str = "F";
                    }
                    writer.WriteElementString("Sex", str);
                    // The taxpayer birth date is built from slots 0x2a, 0x29 and 40, in that
                    // order, and written even when the conversion is empty. The spouse birth date,
                    // built from slots 0x31, 0x30 and 0x2f, is left out when empty.
                    str = this.fc.fConviertedd_mm_YYaCCYY_MM_DDE(heding[0x2a] + "-" + heding[0x29] + "-" + heding[40], Ano);
                    writer.WriteElementString("TaxPayersDateofBirth", str);
                    str = this.fc.fConviertedd_mm_YYaCCYY_MM_DDE(heding[0x31] + "-" + heding[0x30] + "-" + heding[0x2f], Ano);
                    if (str != "")
                    {
                        writer.WriteElementString("SpousesDateofBirth", str);
                    }
                    // Spouse name parts come from slots 0x2b, 0x3b, 0x2c and 0x2d. They are
                    // written even when blank, so a return with no spouse still carries these
                    // elements, empty.
                    writer.WriteElementString("SpouseFirstName", heding[0x2b]);
                    writer.WriteElementString("SpouseInitial", heding[0x3b]);
                    writer.WriteElementString("SpouseLastName", heding[0x2c]);
                    writer.WriteElementString("SpouseSecondLastName", heding[0x2d]);
                    // Spouse sex tests slot 0x59 for "M" first and slot 0x58 for "F" second, so
                    // "F" wins when both are "1". With neither set, the element is empty. The
                    // return tests the same slots in the opposite order.
                    str = "";
                    if (heding[0x59] == "1")
                    {
                        str = "M";
                    }
                    if (heding[0x58] == "1")
                    {
                        str = "F";
                    }
                    writer.WriteElementString("SpouseSex", str);
                    writer.WriteElementString("HomeAddress", heding[7]);
                    writer.WriteElementString("HomeAddress2", heding[8]);
                    writer.WriteElementString("HomeCity", heding[0x4b]);
                    writer.WriteElementString("HomeState", heding[0x4d]);
                    writer.WriteElementString("HomeAddressZipCode", this.c.FormatZZ(heding[3] + "-" + heding[0x54]));
                    // Each telephone joins an area-code slot and a number slot with a hyphen. The
                    // result equals "-" only when both are empty, and then it is cleared. One
                    // empty half still leaves a hyphen: "787" and "" give "787-".
                    str = heding[1] + "-" + heding[0x19];
                    if (str == "-")
                    {
                        str = "";
                    }
                    writer.WriteElementString("HomeTelephone", str);
                    str = "";
                    str = heding[2] + "-" + heding[0x1a];
                    if (str == "-")
                    {
                        str = "";
                    }
                    writer.WriteElementString("OfficeTelephone", str);
                    str = "";
                    // ChangeofAddress is "Y" only for an exact "1" in slot 30.
                    if (heding[30] == "1")
                    {
                        str = "Y";
                    }
                    else
                    {
                        str = "N";
                    }
                    writer.WriteElementString("ChangeofAddress", str);
                    // The return language is fixed at "S" here; the return chooses between "E" and
                    // "S" from slot 0x20.
                    str = "S";
                    writer.WriteElementString("ReturnLanguage", str);
                    // The email address passes through formatearEmail before it is written.
                    writer.WriteElementString("EmailAddress", this.c.formatearEmail(heding[0x1b]));
                    // Address-format codes "1" to "9" in slot 130 map to fixed labels. Code "10",
                    // an empty slot and any unknown code all keep the default "Ninguno De Los
                    // Anteriores". The tests are separate ifs, but the codes are distinct, so at
                    // most one matches.
                    str = "Ninguno De Los Anteriores";
                    if (heding[130] == "1")
                    {
                        str = "Rural HC";
                    }
                    if (heding[130] == "2")
                    {
                        str = "Rural RR";
                    }
                    if (heding[130] == "3")
                    {
                        str = "PO Box";
                    }
                    if (heding[130] == "4")
                    {
                        str = "Urbanizacion";
                    }
                    if (heding[130] == "5")
                    {
                        str = "Direccion Dos Lineas";
                    }
                    if (heding[130] == "6")
                    {
                        str = "Condominio";
                    }
                    if (heding[130] == "7")
                    {
                        str = "Residencial";
                    }
                    if (heding[130] == "8")
                    {
                        str = "Edificio";
                    }
                    if (heding[130] == "9")
                    {
                        str = "Correo Privado PMB";
                    }
                    if (heding[130] == "10")
                    {
                        str = "Ninguno De Los Anteriores";
                    }
                    writer.WriteElementString("PostalAddressFormat", str);
                    str = "";
                    // Closes IndividualInfo. The Questionnaire that follows draws only on the
                    // AnejoCR65 record.
                    writer.WriteEndElement();
                    writer.WriteStartElement("Questionnaire");
                    // The yes/no items test odd slots 1, 3 and 5 for an exact "1". Anything else
                    // answers "N", which includes every answer when the record was missing.
                    if (creditData[1] == "1")
                    {
                        str = "Y";
                    }
                    else
                    {
                        str = "N";
                    }
                    writer.WriteElementString("ItemA", str);
                    if (creditData[3] == "1")
                    {
                        str = "Y";
                    }
                    else
                    {
                        str = "N";
                    }
                    writer.WriteElementString("ItemB", str);
                    if (creditData[5] == "1")
                    {
                        str = "Y";
                    }
                    else
                    {
                        str = "N";
                    }
                    writer.WriteElementString("ItemCFillIn", str);
                    // The amount for item C sits far from its flag, at slot 0x29, and is written
                    // through Formatint.
                    writer.WriteElementString("ItemCAmount", this.c.Formatint(creditData[0x29]));
                    str = "";
                    // ItemD is one choice spread over six flag slots: 7 to 11, then 0x1f. They are
                    // tested in that order and the last "1" wins, so slots 8 and 0x1f both set
                    // give "6". With none set, ItemD is empty.
                    if (creditData[7] == "1")
                    {
                        str = "1";
                    }
                    if (creditData[8] == "1")
                    {
                        str = "2";
                    }
                    if (creditData[9] == "1")
                    {
                        str = "3";
                    }
                    if (creditData[10] == "1")
                    {
                        str = "4";
                    }
                    if (creditData[11] == "1")
                    {
                        str = "5";
                    }
                    if (creditData[0x1f] == "1")
                    {
                        str = "6";
                    }
                    writer.WriteElementString("ItemD", str);
                    // The free text that goes with ItemD is copied verbatim from slot 0x36.
                    writer.WriteElementString("ItemDOther", creditData[0x36]);
                    str = "";
                    // Slot 13 is tested after slot 12, so ItemE is "2" when both are "1".
                    // With neither set, ItemE is empty.
                    if (creditData[12] == "1")
                    {
                        str = "1";
                    }
                    if (creditData[13] == "1")
                    {
                        str = "2";
                    }
                    writer.WriteElementString("ItemE", str);
                    if (creditData[12] == "1")
                    {
                        str = "";
                        writer.WriteElementString("ItemFLine1FillIn", str);
                        str = "";
                        writer.WriteElementString("ItemFLine2FillIn", str);
                    }
                    else
                    {
                        str = "";
                        if (creditData[14] == "1")
                        {
                            str = "1";
                        }
                        if (creditData[15] == "1")
                        {
                            str = "2";
                        }
                        writer.WriteElementString("ItemFLine1FillIn", str);
                        str = "";
                        if (creditData[0x10] == "1")
                        {
                            str = "1";
                        }
                        if (creditData[0x11] == "1")
                        {
                            str = "2";
                        }
                        writer.WriteElementString("ItemFLine2FillIn", str);
                    }
                    // ItemG mirrors ItemF but keys off slot 13: a "1" there blanks all three
                    // lines. Otherwise the lines come from slot pairs 20/0x15, 0x1a/0x1b and
                    // 0x1c/0x1d, with the second slot of each pair winning.
                    if (creditData[13] == "1")
                    {
                        str = "";
                        writer.WriteElementString("ItemGLine1FillIn", str);
                        str = "";
                        writer.WriteElementString("ItemGLine2FillIn", str);
                        str = "";
                        writer.WriteElementString("ItemGLine3FillIn", str);
                    }
                    else
                    {
                        str = "";
                        if (creditData[20] == "1")
                        {
                            str = "1";
                        }
                        if (creditData[0x15] == "1")
                        {
                            str = "2";
                        }
                        writer.WriteElementString("ItemGLine1FillIn", str);
                        str = "";
                        if (creditData[0x1a] == "1")
                        {
                            str = "1";
                        }
                        if (creditData[0x1b] == "1")
                        {
                            str = "2";
                        }
                        writer.WriteElementString("ItemGLine2FillIn", str);
                        str = "";
                        if (creditData[0x1c] == "1")
                        {
                            str = "1";
                        }
                        if (creditData[0x1d] == "1")
                        {
                            str = "2";
                        }
                        writer.WriteElementString("ItemGLine3FillIn", str);
                    }
                    writer.WriteEndElement();
                    // Deposit depends on ComoReintegra. "2" writes every child empty, "1" fills
                    // the children from the bank properties, and any other value writes a Deposit
                    // element with no children at all.
                    writer.WriteStartElement("Deposit");
                    if (this.ComoReintegra == "2")
                    {
                        str = "";
                        writer.WriteElementString("TypeAccount", str);
                        writer.WriteElementString("RouteNo", "");
                        writer.WriteElementString("AccountNumber", "");
                        writer.WriteElementString("AccountInNameof", "");
                        writer.WriteElementString("AccountInNameOfSpouse", "");
                    }
                    if (this.ComoReintegra == "1")
                    {
                        str = "";
                        // Account-type code "1" gives Checks and "2" gives Savings; any other
                        // value leaves TypeAccount empty.
                        if (this.TipocuentaCheke1aorro2 == "1")
                        {
                            str = "Checks";
                        }
                        if (this.TipocuentaCheke1aorro2 == "2")
                        {
                            str = "Savings";
                        }
                        writer.WriteElementString("TypeAccount", str);
                        creditData[0x30] = "";
                        writer.WriteElementString("RouteNo", this.Numeroderuta);
                        creditData[0x2e] = "";
                        writer.WriteElementString("AccountNumber", this.Numerodesucuenta);
                        creditData[0x31] = "";
                        writer.WriteElementString("AccountInNameof", this.cuentaANOMBREDE);
                        creditData[50] = "";
                        writer.WriteElementString("AccountInNameOfSpouse", this.cuentaANOMBREDEY);
                    }
                    writer.WriteEndElement();
                    // The specialist record is read from SetupyConfig with an empty server
                    // argument. encripta is already false from the reset after the credit read.
                    if (this.VercioEspecialist == "1")
                    {
                        string[] specialistData = this.c.BinRecordLectorI(base.SetupyConfig, "");
                        if (specialistData == null)
                        {
                            specialistData = blankRecord;
                        }
                        writer.WriteStartElement("Specialist");
                        // The specialist name joins slots 1, 2, 6 and 7 with single spaces even
                        // when a part is blank. So "Ana", "", "Ruiz", "" gives "Ana  Ruiz ", with
                        // a doubled space and a trailing space.
                        writer.WriteElementString("SpecialistsName", specialistData[1] + " " + specialistData[2] + " " + specialistData[6] + " " + specialistData[7]);
                        writer.WriteElementString("NameFirmBusiness", specialistData[3]);
                        writer.WriteElementString("RegistrationNo", specialistData[12]);
                        // SelfEmployed is "Y" only for an exact "1" in slot 0x10 of the setup
                        // record.
                        if (specialistData[0x10] == "1")
                        {
                            str = "Y";
                        }
                        else
                        {
                            str = "N";
                        }
                        writer.WriteElementString("SelfEmployed", str);
                        // Date comes from EFFechaHoradeRadicacion converted with Ano, and is left
                        // out when the conversion is empty. The return writes no Date in its
                        // Specialist block.
                        str = this.fc.fConviertedd_mm_YYaCCYY_MM_DDE(this.EFFechaHoradeRadicacion, Ano);
                        if (str != "")
                        {
                            writer.WriteElementString("Date", str);
                        }
                        // The preparer-payment answer comes from header slot 0x8b, not from the
                        // setup record.
                        if (heding[0x8b] == "1")
                        {
                            str = "Y";
                        }
                        else
                        {
                            str = "N";
                        }
                        writer.WriteElementString("TaxReturnPrepPayment", str);
                        writer.WriteEndElement();
                    }
                    else
                    {
                        // Without the specialist option, the block keeps the same children except
                        // Date, with blank text and both flags "N", so its shape matches the
                        // filled block.
                        writer.WriteStartElement("Specialist");
                        writer.WriteElementString("SpecialistsName", "");
                        writer.WriteElementString("NameFirmBusiness", "");
                        writer.WriteElementString("RegistrationNo", "");
                        str = "N";
                        writer.WriteElementString("SelfEmployed", str);
                        str = "N";
                        writer.WriteElementString("TaxReturnPrepPayment", str);
                        writer.WriteEndElement();
                    }
                    // Treasury block: nine empty parts, then UserPart10 from C65antidadaReintBruto
                    // through Formatint. The return's version carries only five empty parts.
                    writer.WriteStartElement("DeptTreasuryUseOnly");
                    writer.WriteElementString("UserPart1", "");
                    writer.WriteElementString("UserPart2", "");
                    writer.WriteElementString("UserPart3", "");
                    writer.WriteElementString("UserPart4", "");
                    writer.WriteElementString("UserPart5", "");
                    writer.WriteElementString("UserPart6", "");
                    writer.WriteElementString("UserPart7", "");
                    writer.WriteElementString("UserPart8", "");
                    writer.WriteElementString("UserPart9", "");
                    writer.WriteElementString("UserPart10", this.c.Formatint(this.C65antidadaReintBruto));
                    writer.WriteEndElement();
                    // Closes the n1 root; Document conformance requires every element to be closed
                    // before the writer is closed.
                    writer.WriteEndElement();
                    // Flush and Close run before the launch, so the file is complete and released
                    // on disk when it is opened. The dispose from the using block that follows is
                    // harmless after Close.
                    writer.Flush();
                    writer.Close();
                    // With Prueva true, the finished file's path goes to lasador_de_programas and
                    // Launch is called.
                    if (this.Prueva)
                    {
                        new lasador_de_programas(achivoaguardar).Launch();
                    }
                }
                return true;
            }
            catch (Exception exception)
            {
                // Any exception lands here, including an index past the end of a short header or
                // record. The stack trace goes to trampa, false is returned, and the partly
                // written file is left in place.
                this.c.trampa(exception.StackTrace);
                return false;
            }
        }

        /// <summary>
        /// Writes the return to achivoaguardar. The form, withheld, wage, setup and W2 records are
        /// read first; the dependent and schedule records are read as each section is reached. The
        /// sections always come in this order: IndividualInfo, Questionnaire, TaxRefund,
        /// TaxPayment, Deposit, Specialist, Part1, Part2, then the optional ScheduleA, ScheduleB2,
        /// ScheduleCO, ScheduleH, ScheduleIE and W2 blocks, then DeptTreasuryUseOnly and Payment.
        /// heding has the same length and non-null needs as in the credits form.
        /// </summary>
        public bool Guarda_FormacortaxlmNUEVA(string achivoaguardar, string clienteid, string[] heding, string Ano)
        {
            try
            {
                // The same 200-slot empty array as in the credits form. Here it is the fallback
                // for the form, withheld, wage, setup and J totals records, so every read of those
                // returns "" when the stored record is missing.
                string[] blankRecord = new string[200];
                for (int i = 0; i < blankRecord.Length; i++)
                {
                    blankRecord[i] = "";
                    blankRecord[i].Trim();
                }
                // The FCortaEF form record is read with encripta true. The flag is lowered only
                // after the trim loop, and the withheld and wage records are then read with it
                // false.
                this.c.encripta = true;
                string[] formData = this.c.BinRecordLectorI(clienteid + base.FCortaEF, this.Servidor);
                if (formData == null)
                {
                    formData = blankRecord;
                }
                for (int j = 0; j < formData.Length; j++)
                {
                    formData[j].Trim();
                }
                this.c.encripta = false;
                // The withheld record (FCortaco) and the wage record (FCortaco2) are read side by
                // side. The counting loop in Part1 indexes wageAmounts by withheldAmounts' length,
                // so the wage record needs at least as many slots as the withheld record.
                string[] withheldAmounts = this.c.BinRecordLectorI(clienteid + base.FCortaco, this.Servidor);
                if (withheldAmounts == null)
                {
                    withheldAmounts = blankRecord;
                }
                for (int k = 0; k < withheldAmounts.Length; k++)
                {
                    withheldAmounts[k].Trim();
                }
                string[] wageAmounts = this.c.BinRecordLectorI(clienteid + base.FCortaco2, this.Servidor);
                if (wageAmounts == null)
                {
                    wageAmounts = blankRecord;
                }
                for (int m = 0; m < wageAmounts.Length; m++)
                {
                    wageAmounts[m].Trim();
                }
                this.c.encripta = false;
                // The setup record is always read, then replaced by blankRecord unless
                // VercioEspecialist is "1", so the specialist fields are empty strings whenever
                // the option is off.
                string[] specialistData = this.c.BinRecordLectorI(base.SetupyConfig, "");
                if (specialistData == null)
                {
                    specialistData = blankRecord;
                }
                if (this.VercioEspecialist != "1")
                {
                    specialistData = blankRecord;
                }
                this.c.encripta = true;
                // The W2 record is read with encripta true and may stay null; the W2 section near
                // the end checks for null before scanning it.
                string[] w2Data = this.c.BinRecordLectorI(clienteid + base.W2data, this.Servidor);
                this.c.encripta = false;
                string str = "";
                XmlWriterSettings settings = new XmlWriterSettings {
                    Indent = true,
                    OmitXmlDeclaration = false,
                    ConformanceLevel = ConformanceLevel.Document,
                    NewLineOnAttributes = true,
                    Encoding = Encoding.UTF8
                };
                using (XmlWriter writer = XmlWriter.Create(achivoaguardar, settings))
                {
                    writer.WriteStartElement("n1", "PR481_2012", "http://Hac.ETie.Tax.schemas2012.ShortForm");
                    writer.WriteAttributeString("SoftwareVersion", this.TSoftwareVersion);
                    writer.WriteAttributeString("SoftwareId", this.TSoftwareIdm);
                    writer.WriteAttributeString("DocumentId", this.TFormVersion);
                    writer.WriteAttributeString("xmlns", "xsi", null, "http://www.w3.org/2001/XMLSchema-instance");
                    // married becomes true when the questionnaire picks filing status 1 or 3, or
                    // either FillInOptionStatus2 answer. It is never cleared, and it decides only
                    // the W2 CivilStatus. found is scratch for several later presence checks.
                    bool married = false;
                    bool found = false;
                    writer.WriteStartElement("IndividualInfo");
                    bool deceased = false;
                    if (heding[0x26] == "1")
                    {
                        deceased = true;
                    }
                    if (heding[0x45] == "1")
                    {
                        deceased = true;
                    }
                    if (deceased)
                    {
                        str = "Y";
                        writer.WriteElementString("DeseasedDuringTheYear", str);
                        str = "";
                        if (heding[0x26] == "1")
                        {
                            str = this.fc.fConviertedd_mm_YYaCCYY_MM_DDE(heding[0x34] + "-" + heding[0x35] + "-" + heding[0x36], Ano);
                        }
                        if (heding[0x45] == "1")
                        {
                            str = this.fc.fConviertedd_mm_YYaCCYY_MM_DDE(heding[0x8d] + "-" + heding[0x8e] + "-" + heding[0x8f], Ano);
                        }
                        if (str != "")
                        {
                            writer.WriteElementString("DeseasedDate", str);
                        }
                        str = "";
                        if (heding[0x26] == "1")
                        {
                            str = "Taxpayer";
                        }
                        if (heding[0x45] == "1")
                        {
                            str = "Spouse";
                        }
                        writer.WriteElementString("DeseasedPerson", str);
                    }
                    else
                    {
                        str = "N";
                        writer.WriteElementString("DeseasedDuringTheYear", str);
                        str = "";
                        writer.WriteElementString("DeseasedPerson", str);
                    }
                    // Amended is written empty when header slot 0x24 is "1", and as "N" otherwise.
                    if (heding[0x24] == "1")
                    {
                        str = "";
                        writer.WriteElementString("Amended", str);
                    }
                    else
                    {
                        str = "N";
                        writer.WriteElementString("Amended", str);
                    }
                    writer.WriteElementString("SocialSecurityNo", heding[0x1c].Replace("-", ""));
                    writer.WriteElementString("SpousesSocialSecurityNo", heding[0x2e].Replace("-", ""));
                    writer.WriteElementString("FirstName", heding[0x18]);
                    writer.WriteElementString("Initial", heding[0x17]);
                    writer.WriteElementString("LastName", heding[0x16]);
                    writer.WriteElementString("SecondLastName", heding[0x1d]);
                    writer.WriteElementString("PostalAddress", heding[4]);
                    writer.WriteElementString("PostalAddress2", heding[5]);
                    writer.WriteElementString("PostalAddressCity", heding[0x4c]);
                    writer.WriteElementString("PostalAddresState", heding[0x4a]);
                    writer.WriteElementString("ZipCode", this.c.FormatZZ(heding[6] + "-" + heding[0x53]));
                    if (heding[0x33] == "1")
                    {
                        str = "M";
                    }
                    else
                    {
                        str = "F";
                    }
                    writer.WriteElementString("Sex", str);
                    str = this.fc.fConviertedd_mm_YYaCCYY_MM_DDE(heding[0x2a] + "-" + heding[0x29] + "-" + heding[40], Ano);
                    writer.WriteElementString("TaxPayersDateofBirth", str);
                    str = this.fc.fConviertedd_mm_YYaCCYY_MM_DDE(heding[0x31] + "-" + heding[0x30] + "-" + heding[0x2f], Ano);
                    if (str != "")
                    {
                        writer.WriteElementString("SpousesDateofBirth", str);
                    }
                    writer.WriteElementString("SpouseFirstName", heding[0x2b]);
                    writer.WriteElementString("SpouseInitial", heding[0x3b]);
                    writer.WriteElementString("SpouseLastName", heding[0x2c]);
                    writer.WriteElementString("SpouseSecondLastName", heding[0x2d]);
                    str = "";
                    // Spouse sex here tests slot 0x58 for "F" first and slot 0x59 for "M" second,
                    // so "M" wins when both are set.
                    if (heding[0x58] == "1")
                    {
                        str = "F";
                    }
                    if (heding[0x59] == "1")
                    {
                        str = "M";
                    }
                    writer.WriteElementString("SpouseSex", str);
                    writer.WriteElementString("HomeAddress", heding[7]);
                    writer.WriteElementString("HomeAddress2", heding[8]);
                    writer.WriteElementString("HomeCity", heding[0x4b]);
                    writer.WriteElementString("HomeState", heding[0x4d]);
                    writer.WriteElementString("HomeAddressZipCode", this.c.FormatZZ(heding[3] + "-" + heding[0x54]));
                    str = heding[1] + "-" + heding[0x19];
                    if (str == "-")
                    {
                        str = "";
                    }
                    writer.WriteElementString("HomeTelephone", str);
                    str = heding[2] + "-" + heding[0x1a];
                    if (str == "-")
                    {
                        str = "";
                    }
                    writer.WriteElementString("OfficeTelephone", str);
                    if (heding[30] == "1")
                    {
                        str = "Y";
                    }
                    else
                    {
                        str = "N";
                    }
                    writer.WriteElementString("ChangeofAddress", str);
                    // The language defaults to "E" and becomes "S" only when header slot 0x20 is
                    // "1".
                    str = "E";
                    if (heding[0x20] == "1")
                    {
                        str = "S";
                    }
                    writer.WriteElementString("ReturnLanguage", str);
                    writer.WriteElementString("EmailAddress", this.c.formatearEmail(heding[0x1b]));
                    str = "Ninguno De Los Anteriores";
                    if (heding[130] == "1")
                    {
                        str = "Rural HC";
                    }
                    if (heding[130] == "2")
                    {
                        str = "Rural RR";
                    }
                    if (heding[130] == "3")
                    {
                        str = "PO Box";
                    }
                    if (heding[130] == "4")
                    {
                        str = "Urbanizacion";
                    }
                    if (heding[130] == "5")
                    {
                        str = "Direccion Dos Lineas";
                    }
                    if (heding[130] == "6")
                    {
                        str = "Condominio";
                    }
                    if (heding[130] == "7")
                    {
                        str = "Residencial";
                    }
                    if (heding[130] == "8")
                    {
                        str = "Edificio";
                    }
                    if (heding[130] == "9")
                    {
                        str = "Correo Privado PMB";
                    }
                    if (heding[130] == "10")
                    {
                        str = "Ninguno De Los Anteriores";
                    }
                    writer.WriteElementString("PostalAddressFormat", str);
                    str = "";
                    writer.WriteEndElement();
                    // Holds the filing-status answer for the rest of the method. "3" skips
                    // ScheduleB2. Any value other than "1" drops spouse pensions from ScheduleH.
                    // "1" also changes which owner codes ScheduleIE accepts.
                    string fillingStatus = "";
                    writer.WriteStartElement("Questionnaire");
                    // The citizenship, residency and other-exempt answers test form slots 0x47,
                    // 0x48 and 0x4c for an exact "1".
                    if (formData[0x47] == "1")
                    {
                        writer.WriteElementString("USCitizen", "Y");
                    }
                    else
                    {
                        writer.WriteElementString("USCitizen", "N");
                    }
                    if (formData[0x48] == "1")
                    {
                        writer.WriteElementString("PRResident", "Y");
                    }
                    else
                    {
                        writer.WriteElementString("PRResident", "N");
                    }
                    if (formData[0x4c] == "1")
                    {
                        writer.WriteElementString("OtherExempt", "Y");
                    }
                    else
                    {
                        writer.WriteElementString("OtherExempt", "N");
                    }
                    str = "";
                    // Highest source of income: slots 0x52 to 0x55 map to "1" to "4" and slot 0x5c
                    // maps to "5". Later slots win, and none set gives an empty element. The free
                    // text that follows comes from slot 0x5d, trimmed.
                    if (formData[0x52] == "1")
                    {
                        str = "1";
                    }
                    if (formData[0x53] == "1")
                    {
                        str = "2";
                    }
                    if (formData[0x54] == "1")
                    {
                        str = "3";
                    }
                    if (formData[0x55] == "1")
                    {
                        str = "4";
                    }
                    if (formData[0x5c] == "1")
                    {
                        str = "5";
                    }
                    writer.WriteElementString("HighestSourceOfIncome", str);
                    writer.WriteElementString("HighestSourceOfIncomeOther", formData[0x5d].Trim());
                    // Occupations are written only when their slots, 8 and 11, are non-empty, so
                    // with no stored form record both elements are left out.
                    if (formData[8] != "")
                    {
                        writer.WriteElementString("TaxpayerOcupation", formData[8].Trim());
                    }
                    if (formData[11] != "")
                    {
                        writer.WriteElementString("SpouseOcupation", formData[11].Trim());
                    }
                    str = "";
                    // Filing status takes the last "1" among slots 0x4d, 0x4e and 0x4f, giving
                    // "1", "2" or "3". The first and third also set married, which is never
                    // cleared. So slots 0x4d and 0x4e both set write status "2" while married
                    // stays true.
                    if (formData[0x4d] == "1")
                    {
                        married = true;
                        str = "1";
                    }
                    if (formData[0x4e] == "1")
                    {
                        str = "2";
                    }
                    if (formData[0x4f] == "1")
                    {
                        married = true;
                        str = "3";
                    }
                    writer.WriteElementString("FillingStatus", str);
                    fillingStatus = str;
                    str = "";
                    // FillInOptionStatus1 is "Y" when slot 0x51 is "1". The same slot later sets
                    // TipoAnejCO, so this answer and the choice of Part1 layout always agree.
                    str = "N";
                    if (formData[0x51] == "1")
                    {
                        str = "Y";
                    }
                    writer.WriteElementString("FillInOptionStatus1", str);
                    str = "";
                    // FillInOptionStatus2 is "1" from slot 80 or "2" from slot 0xcb, the latter
                    // winning when both are set. Either one also sets married.
                    if (formData[80] == "1")
                    {
                        married = true;
                        str = "1";
                    }
                    if (formData[0xcb] == "1")
                    {
                        str = "2";
                        married = true;
                    }
                    writer.WriteElementString("FillInOptionStatus2", str);
                    str = "";
                    writer.WriteEndElement();
                    // Refund items 1 and 1A to 1C come from consecutive form slots 0x23 to 0x26,
                    // each through Formatint.
                    writer.WriteStartElement("TaxRefund");
                    writer.WriteElementString("Item1", this.c.Formatint(formData[0x23]));
                    writer.WriteElementString("Item1A", this.c.Formatint(formData[0x24]));
                    writer.WriteElementString("Item1B", this.c.Formatint(formData[0x25]));
                    writer.WriteElementString("Item1C", this.c.Formatint(formData[0x26]));
                    writer.WriteEndElement();
                    // Item2, Item3B and Item3C come from the form record. Item3A comes from
                    // pagoaefectuarElectr and Item4 from BalancependdePago, so those two reflect
                    // what the caller set, not the stored form.
                    writer.WriteStartElement("TaxPayment");
                    writer.WriteElementString("Item2", this.c.Formatint(formData[0x27]));
                    writer.WriteElementString("Item3A", this.c.Formatint(this.marf1));
                    writer.WriteElementString("Item3B", this.c.Formatint(formData[0x2a]));
                    writer.WriteStartElement("Item3C");
                    writer.WriteElementString("Surcharge", this.c.Formatint(formData[0x2b]));
                    writer.WriteElementString("Penalty", this.c.Formatint(formData[0x2c]));
                    writer.WriteElementString("Amount", this.c.Formatint(formData[0x2d]));
                    writer.WriteEndElement();
                    writer.WriteElementString("Item4", this.c.Formatint(this.mmm3));
                    writer.WriteEndElement();
                    // Deposit tests the ComoReintegra backing field. "2" writes empty children.
                    // Any other value, including "" and "1", fills from the form record: type from
                    // slots 0x59 and 90 (Savings wins when both are set), and route, account and
                    // the two names from slots 0x31, 0x2f, 50 and 0x33. The credits form takes
                    // these values from properties instead.
                    if (this.mmm44 == "2")
                    {
                        writer.WriteStartElement("Deposit");
                        str = "";
                        writer.WriteElementString("TypeAccount", str);
                        writer.WriteElementString("RouteNo", "");
                        writer.WriteElementString("AccountNumber", "");
                        writer.WriteElementString("AccountInNameof", "");
                        writer.WriteElementString("AccountInNameOfSpouse", "");
                        writer.WriteEndElement();
                    }
                    else
                    {
                        writer.WriteStartElement("Deposit");
                        str = "";
                        if (formData[0x59] == "1")
                        {
                            str = "Checks";
                        }
                        if (formData[90] == "1")
                        {
                            str = "Savings";
                        }
                        writer.WriteElementString("TypeAccount", str);
                        writer.WriteElementString("RouteNo", formData[0x31]);
                        writer.WriteElementString("AccountNumber", formData[0x2f]);
                        writer.WriteElementString("AccountInNameof", formData[50]);
                        writer.WriteElementString("AccountInNameOfSpouse", formData[0x33]);
                        writer.WriteEndElement();
                    }
                    // The Specialist block matches the credits form's, except that no Date element
                    // is written.
                    if (this.VercioEspecialist == "1")
                    {
                        writer.WriteStartElement("Specialist");
                        writer.WriteElementString("SpecialistsName", specialistData[1] + " " + specialistData[2] + " " + specialistData[6] + " " + specialistData[7]);
                        writer.WriteElementString("NameFirmBusiness", specialistData[3]);
                        writer.WriteElementString("RegistrationNo", specialistData[12]);
                        if (specialistData[0x10] == "1")
                        {
                            str = "Y";
                        }
                        else
                        {
                            str = "N";
                        }
                        writer.WriteElementString("SelfEmployed", str);
                        str = "N";
                        if (heding[0x8b] == "1")
                        {
                            str = "Y";
                        }
                        else
                        {
                            str = "N";
                        }
                        writer.WriteElementString("TaxReturnPrepPayment", str);
                        writer.WriteEndElement();
                        str = "";
                    }
                    else
                    {
                        writer.WriteStartElement("Specialist");
                        writer.WriteElementString("SpecialistsName", "");
                        writer.WriteElementString("NameFirmBusiness", "");
                        writer.WriteElementString("RegistrationNo", "");
                        str = "N";
                        writer.WriteElementString("SelfEmployed", str);
                        str = "N";
                        writer.WriteElementString("TaxReturnPrepPayment", str);
                        writer.WriteEndElement();
                    }
                    // TipoAnejCO is overwritten from slot 0x51 before Part1 and stays on the
                    // instance after the call. Every later CO-dependent branch in this method
                    // reads it.
                    if (formData[0x51] == "1")
                    {
                        this.TipoAnejCO = true;
                        str = "Y";
                    }
                    else
                    {
                        this.TipoAnejCO = false;
                        str = "N";
                    }
                    // total and extraAmount are accumulators shared by several sections. Each use
                    // resets total first, and extraAmount is reset between the two Part1 columns.
                    long total = 0L;
                    long extraAmount = 0L;
                    writer.WriteStartElement("Part1");
                    if (this.TipoAnejCO)
                    {
                        formData[5] = "0";
                    }
                    if (!this.TipoAnejCO)
                    {
                        // Normal layout: Part1 Item1 lists the individual withholding and wage
                        // amounts, and the remaining items come from the form record.
                        int count = 0;
                        if (withheldAmounts != null)
                        {
                            int filledCount = 0;
                            for (int n = 0; n < withheldAmounts.Length; n++)
                            {
                                if ((withheldAmounts[n] != "") || (wageAmounts[n] != ""))
                                {
                                    filledCount++;
                                }
                            }
                            writer.WriteStartElement("Item1");
                            writer.WriteStartElement("ColumnA");
                            writer.WriteStartElement("TaxWithHeld");
                            count = 0;
                            // Only the first three non-empty amounts are written one by one; the
                            // fourth and later are summed through tranformacadealong. With five
                            // non-empty slots, three Amount elements hold the stored values and a
                            // fourth holds the sum of the last two.
                            for (int idx = 0; idx < withheldAmounts.Length; idx++)
                            {
                                if (withheldAmounts[idx] != "")
                                {
                                    if (count < 3)
                                    {
                                        writer.WriteElementString("Amount", this.c.Formatint(withheldAmounts[idx]));
                                    }
                                    else
                                    {
                                        extraAmount += this.c.tranformacadealong(withheldAmounts[idx]);
                                    }
                                    count++;
                                }
                            }
                            // The summed amount is added as one more Amount only when it is
                            // positive and not every slot of the record held a value.
                            if ((count < withheldAmounts.Length) && (extraAmount > 0L))
                            {
                                writer.WriteElementString("Amount", this.c.Formatint(extraAmount.ToString()));
                            }
                            writer.WriteEndElement();
                            // Column totals come from the form record, slot 15 for tax withheld
                            // and slot 0x10 for wages, not from the amounts listed above.
                            writer.WriteElementString("Total", this.c.Formatint(this.c.Formatint(formData[15])));
                            writer.WriteEndElement();
                            writer.WriteStartElement("ColumnB");
                            writer.WriteStartElement("WagesCommAllowTips");
                            count = 0;
                            // extraAmount is cleared so the wage column sums only its own fourth
                            // and later values, under the same three-then-sum rule.
                            extraAmount = 0L;
                            for (int idx = 0; idx < wageAmounts.Length; idx++)
                            {
                                if (wageAmounts[idx] != "")
                                {
                                    if (count < 3)
                                    {
                                        writer.WriteElementString("Amount", this.c.Formatint(wageAmounts[idx]));
                                    }
                                    else
                                    {
                                        extraAmount += this.c.tranformacadealong(wageAmounts[idx]);
                                    }
                                    count++;
                                }
                            }
                            if ((count < wageAmounts.Length) && (extraAmount > 0L))
                            {
                                writer.WriteElementString("Amount", this.c.Formatint(extraAmount.ToString()));
                            }
                            writer.WriteEndElement();
                            writer.WriteElementString("Total", this.c.Formatint(this.c.Formatint(formData[0x10])));
                            writer.WriteEndElement();
                            // TotalWithHoldinStatements comes from form slot 5.
                            writer.WriteElementString("TotalWithHoldinStatements", this.c.Formatint(formData[5]));
                            writer.WriteEndElement();
                        }
                        else
                        {
                            writer.WriteStartElement("Item1");
                            writer.WriteStartElement("ColumnA");
                            writer.WriteStartElement("TaxWithHeld");
                            writer.WriteEndElement();
                            writer.WriteElementString("Total", this.c.Formatint("0"));
                            writer.WriteEndElement();
                            writer.WriteStartElement("ColumnB");
                            writer.WriteStartElement("WagesCommAllowTips");
                            writer.WriteEndElement();
                            writer.WriteElementString("Total", this.c.Formatint("0"));
                            writer.WriteEndElement();
                            writer.WriteElementString("TotalWithHoldinStatements", this.c.Formatint("0"));
                            writer.WriteEndElement();
                        }
                        // Items 2 to 11 map straight to form slots. Item2 takes ColumnA from slot
                        // 7 and ColumnB from slot 6. Item8 pairs quantity and amount from slots
                        // 0x11/0x12 and 0x13/20, with its total at 0x15.
                        writer.WriteStartElement("Item2");
                        writer.WriteElementString("ColumnA", this.c.Formatint(formData[7]));
                        writer.WriteElementString("ColumnB", this.c.Formatint(formData[6]));
                        writer.WriteEndElement();
                        writer.WriteElementString("Item3", this.c.Formatint(formData[9]));
                        writer.WriteElementString("Item4", this.c.Formatint(formData[10]));
                        writer.WriteElementString("Item5", this.c.Formatint(formData[12]));
                        writer.WriteElementString("Item6", this.c.Formatint(formData[3]));
                        writer.WriteElementString("Item7", this.c.Formatint(formData[4]));
                        writer.WriteStartElement("Item8");
                        writer.WriteStartElement("LineA");
                        writer.WriteElementString("Quantity", this.c.Formatint(formData[0x11]));
                        writer.WriteElementString("Amount", this.c.Formatint(formData[0x12]));
                        writer.WriteEndElement();
                        writer.WriteStartElement("LineB");
                        writer.WriteElementString("Quantity", this.c.Formatint(formData[0x13]));
                        writer.WriteElementString("Amount", this.c.Formatint(formData[20]));
                        writer.WriteEndElement();
                        writer.WriteElementString("Total", this.c.Formatint(formData[0x15]));
                        writer.WriteEndElement();
                        writer.WriteElementString("Item9", this.c.Formatint(formData[13]));
                        writer.WriteElementString("Item10", this.c.Formatint(formData[14]));
                        writer.WriteElementString("Item11", this.c.Formatint(formData[0x16]));
                    }
                    // The CO layout writes the same element tree as the normal Part1, with every
                    // amount set to Formatint of "0", so the structure is unchanged while the
                    // figures appear in ScheduleCO instead.
                    if (this.TipoAnejCO)
                    {
                        writer.WriteStartElement("Item1");
                        writer.WriteStartElement("ColumnA");
                        writer.WriteStartElement("TaxWithHeld");
                        writer.WriteEndElement();
                        writer.WriteElementString("Total", this.c.Formatint("0"));
                        writer.WriteEndElement();
                        writer.WriteStartElement("ColumnB");
                        writer.WriteStartElement("WagesCommAllowTips");
                        writer.WriteEndElement();
                        writer.WriteElementString("Total", this.c.Formatint("0"));
                        writer.WriteEndElement();
                        writer.WriteElementString("TotalWithHoldinStatements", this.c.Formatint("0"));
                        writer.WriteEndElement();
                        writer.WriteStartElement("Item2");
                        writer.WriteElementString("ColumnA", this.c.Formatint("0"));
                        writer.WriteElementString("ColumnB", this.c.Formatint("0"));
                        writer.WriteEndElement();
                        writer.WriteElementString("Item3", this.c.Formatint("0"));
                        writer.WriteElementString("Item4", this.c.Formatint("0"));
                        writer.WriteElementString("Item5", this.c.Formatint("0"));
                        writer.WriteElementString("Item6", this.c.Formatint("0"));
                        writer.WriteElementString("Item7", this.c.Formatint("0"));
                        writer.WriteStartElement("Item8");
                        writer.WriteStartElement("LineA");
                        writer.WriteElementString("Quantity", this.c.Formatint("0"));
                        writer.WriteElementString("Amount", this.c.Formatint("0"));
                        writer.WriteEndElement();
                        writer.WriteStartElement("LineB");
                        writer.WriteElementString("Quantity", this.c.Formatint("0"));
                        writer.WriteElementString("Amount", this.c.Formatint("0"));
                        writer.WriteEndElement();
                        writer.WriteElementString("Total", this.c.Formatint("0"));
                        writer.WriteEndElement();
                        writer.WriteElementString("Item9", this.c.Formatint("0"));
                        writer.WriteElementString("Item10", this.c.Formatint("0"));
                        writer.WriteElementString("Item11", this.c.Formatint("0"));
                    }
                    // Items 12 to 14 are written for both layouts from form slots 0x17 to 0x22.
                    // LineG of Item13 is taken out of sequence from slot 0x34.
                    writer.WriteElementString("Item12", this.c.Formatint(formData[0x17]));
                    writer.WriteStartElement("Item13");
                    writer.WriteElementString("LineA", this.c.Formatint(formData[0x18]));
                    writer.WriteElementString("LineB", this.c.Formatint(formData[0x19]));
                    writer.WriteElementString("LineC", this.c.Formatint(formData[0x1a]));
                    writer.WriteElementString("LineD", this.c.Formatint(formData[0x1b]));
                    writer.WriteElementString("LineE", this.c.Formatint(formData[0x1c]));
                    writer.WriteStartElement("LineF");
                    writer.WriteElementString("TaxpayerAmount", this.c.Formatint(formData[0x1d]));
                    writer.WriteElementString("SpouseAmount", this.c.Formatint(formData[30]));
                    writer.WriteElementString("TotalAmount", this.c.Formatint(formData[0x1f]));
                    writer.WriteEndElement();
                    writer.WriteElementString("LineG", this.c.Formatint(formData[0x34]));
                    writer.WriteElementString("LineH", this.c.Formatint(formData[0x20]));
                    writer.WriteElementString("LineI", this.c.Formatint(formData[0x21]));
                    writer.WriteEndElement();
                    writer.WriteElementString("Item14", this.c.Formatint(formData[0x22]));
                    writer.WriteEndElement();
                    // Part2 lists dependents from the AnejDEP record, read with encripta true.
                    // Each entry begins at a slot equal to the marker literal, and its fields
                    // follow at fixed offsets: +1 shared custody through +9 social security
                    // number. So every marker needs nine slots after it. At most ten entries are
                    // written; later ones are skipped without notice.
                    int dependentCount = 0;
                    writer.WriteStartElement("Part2");
                    writer.WriteStartElement("Dependents");
                    this.c.encripta = true;
                    string[] dependents = this.c.BinRecordLectorI(clienteid + base.AnejDEP, this.Servidor);
                    this.c.encripta = false;
                    if (dependents != null)
                    {
                        for (int idx = 0; idx < dependents.Length; idx++)
                        {
                            if ((dependentCount < 10) && (dependents[idx] == "se34txg"))
                            {
                                dependentCount++;
                                writer.WriteElementString("FirstName", dependents[idx + 2]);
                                writer.WriteElementString("Initial", dependents[idx + 3]);
                                writer.WriteElementString("LastName", dependents[idx + 4]);
                                writer.WriteElementString("SecondLastName", dependents[idx + 5]);
                                // The relationship text at +7 is written twice: once as the code
                                // returned by CodigoParentescoEfile and once verbatim as the
                                // description.
                                str = this.c.CodigoParentescoEfile(dependents[idx + 7]);
                                writer.WriteElementString("RelationshipCode", str);
                                writer.WriteElementString("RelationshipDescription", dependents[idx + 7]);
                                writer.WriteElementString("Category", dependents[idx + 8]);
                                str = this.fc.fConviertedd_mm_YYaCCYY_MM_DDE(dependents[idx + 6], Ano);
                                if (str != "")
                                {
                                    writer.WriteElementString("DateOfBirth", str);
                                }
                                // Dependent social security numbers are written as stored, without
                                // the hyphen removal applied to the header numbers.
                                writer.WriteElementString("SocialSecurityNo", dependents[idx + 9]);
                                // Shared custody is "Y" only when the +1 slot is exactly "SI".
                                if (dependents[idx + 1] == "SI")
                                {
                                    str = "Y";
                                }
                                else
                                {
                                    str = "N";
                                }
                                writer.WriteElementString("SharedCustody", str);
                                str = "";
                            }
                        }
                    }
                    writer.WriteEndElement();
                    writer.WriteEndElement();
                    // The full ScheduleA is written only for the normal layout, and only when the
                    // AnejA record exists and its slot 0x2b, later written as Item11, converts to
                    // more than zero.
                    if (!this.TipoAnejCO)
                    {
                        this.c.encripta = true;
                        string[] scheduleA = this.c.BinRecordLectorI(clienteid + base.AnejA, this.Servidor);
                        this.c.encripta = false;
                        if ((scheduleA != null) && (this.c.tranformacadealong(scheduleA[0x2b]) > 0L))
                        {
                            writer.WriteStartElement("ScheduleA");
                            writer.WriteStartElement("Part1");
                            writer.WriteStartElement("Item1");
                            writer.WriteStartElement("FirstResidence");
                            writer.WriteStartElement("FirstMortage");
                            // Each mortgage is filled only when its lender-name slot is non-empty;
                            // otherwise its element is written empty. Names sit at slots 1-4, loan
                            // numbers at 5-8, employer ids at 9-12 and amounts at 13-16. Within
                            // each range the order is first and second mortgage of the first
                            // residence, then of the second residence.
                            if (scheduleA[1] != "")
                            {
                                writer.WriteElementString("NameOfEntity", scheduleA[1]);
                                writer.WriteElementString("LoanNumber", scheduleA[5]);
                                writer.WriteElementString("EmployeerIdNumber", scheduleA[9]);
                                writer.WriteElementString("Amount", this.c.Formatint(scheduleA[13]));
                            }
                            writer.WriteEndElement();
                            writer.WriteStartElement("SecondMortage");
                            if (scheduleA[2] != "")
                            {
                                writer.WriteElementString("NameOfEntity", scheduleA[2]);
                                writer.WriteElementString("LoanNumber", scheduleA[6]);
                                writer.WriteElementString("EmployeerIdNumber", scheduleA[10]);
                                writer.WriteElementString("Amount", this.c.Formatint(scheduleA[14]));
                            }
                            writer.WriteEndElement();
                            writer.WriteEndElement();
                            writer.WriteStartElement("SecondResidence");
                            writer.WriteStartElement("FirstMortage");
                            if (scheduleA[3] != "")
                            {
                                writer.WriteElementString("NameOfEntity", scheduleA[3]);
                                writer.WriteElementString("LoanNumber", scheduleA[7]);
                                writer.WriteElementString("EmployeerIdNumber", scheduleA[11]);
                                writer.WriteElementString("Amount", this.c.Formatint(scheduleA[15]));
                            }
                            writer.WriteEndElement();
                            writer.WriteStartElement("SecondMortage");
                            if (scheduleA[4] != "")
                            {
                                writer.WriteElementString("NameOfEntity", scheduleA[4]);
                                writer.WriteElementString("LoanNumber", scheduleA[8]);
                                writer.WriteElementString("EmployeerIdNumber", scheduleA[12]);
                                writer.WriteElementString("Amount", this.c.Formatint(scheduleA[0x10]));
                            }
                            writer.WriteEndElement();
                            writer.WriteEndElement();
                            writer.WriteElementString("LoanPoints", this.c.Formatint(scheduleA[0x11]));
                            writer.WriteElementString("LoanDiscounts", this.c.Formatint(scheduleA[0x12]));
                            writer.WriteElementString("TotalInterest", this.c.Formatint(scheduleA[0x13]));
                            writer.WriteElementString("Limit", this.c.Formatint(scheduleA[0x94]));
                            writer.WriteElementString("Deduction", this.c.Formatint(scheduleA[0x95]));
                            // DeductionFillIn is "Y" for an exact "1" in ScheduleA slot 0x76.
                            str = "N";
                            if (scheduleA[0x76] == "1")
                            {
                                str = "Y";
                            }
                            writer.WriteElementString("DeductionFillIn", str);
                            str = "";
                            writer.WriteEndElement();
                            writer.WriteElementString("Item2", this.c.Formatint(scheduleA[0x19]));
                            writer.WriteElementString("Item3", this.c.Formatint(scheduleA[0x1a]));
                            writer.WriteElementString("Item4", this.c.Formatint(scheduleA[0x1b]));
                            writer.WriteElementString("Item5", this.c.Formatint(scheduleA[0x1c]));
                            writer.WriteElementString("Item6", this.c.Formatint(scheduleA[0x45]));
                            writer.WriteStartElement("Item7");
                            writer.WriteStartElement("List");
                            // Item7 holds up to three institutions, each present only when its
                            // name slot (0x2d, 0x31 or 0x35) is non-empty. FillIn is "1" when the
                            // matching flag slot (0xa1, 0xa3 or 0xa5) is "1", and "2" otherwise.
                            if (scheduleA[0x2d] != "")
                            {
                                writer.WriteElementString("FinancialInstitution", scheduleA[0x2d]);
                                writer.WriteElementString("AccountNumber", scheduleA[0x2e]);
                                writer.WriteElementString("EmployersIdNo", scheduleA[0x2f]);
                                writer.WriteElementString("Amount", this.c.Formatint(scheduleA[0x30]));
                                if (scheduleA[0xa1] == "1")
                                {
                                    str = "1";
                                }
                                else
                                {
                                    str = "2";
                                }
                                writer.WriteElementString("FillIn", str);
                            }
                            if (scheduleA[0x31] != "")
                            {
                                writer.WriteElementString("FinancialInstitution", scheduleA[0x31]);
                                writer.WriteElementString("AccountNumber", scheduleA[50]);
                                writer.WriteElementString("EmployersIdNo", scheduleA[0x33]);
                                writer.WriteElementString("Amount", this.c.Formatint(scheduleA[0x34]));
                                if (scheduleA[0xa3] == "1")
                                {
                                    str = "1";
                                }
                                else
                                {
                                    str = "2";
                                }
                                writer.WriteElementString("FillIn", str);
                            }
                            if (scheduleA[0x35] != "")
                            {
                                writer.WriteElementString("FinancialInstitution", scheduleA[0x35]);
                                writer.WriteElementString("AccountNumber", scheduleA[0x36]);
                                writer.WriteElementString("EmployersIdNo", scheduleA[0x37]);
                                writer.WriteElementString("Amount", this.c.Formatint(scheduleA[0x38]));
                                if (scheduleA[0xa5] == "1")
                                {
                                    str = "1";
                                }
                                else
                                {
                                    str = "2";
                                }
                                writer.WriteElementString("FillIn", str);
                            }
                            writer.WriteEndElement();
                            writer.WriteElementString("Total", this.c.Formatint(scheduleA[0x39]));
                            writer.WriteEndElement();
                            writer.WriteStartElement("Item8");
                            writer.WriteStartElement("List");
                            // Item8 holds up to two entries, keyed by name slots 0x49 and 0x4e,
                            // with Type from 0x5d and 0x5e. Their EffectiveDate values come from
                            // slots 0x8e-0x90 and 0x91-0x93, and each is left out when its
                            // conversion is empty.
                            if (scheduleA[0x49] != "")
                            {
                                writer.WriteElementString("Institution", scheduleA[0x49]);
                                writer.WriteElementString("AccountNumber", scheduleA[0x4a]);
                                writer.WriteElementString("EmployersIdNo", scheduleA[0x47]);
                                writer.WriteElementString("Amount", this.c.Formatint(scheduleA[0x48]));
                                writer.WriteElementString("Deductible", this.c.Formatint(scheduleA[0x4b]));
                                writer.WriteElementString("Type", scheduleA[0x5d]);
                            }
                            str = this.fc.fConviertedd_mm_YYaCCYY_MM_DDE(scheduleA[0x8e] + "-" + scheduleA[0x8f] + "-" + scheduleA[0x90], Ano);
                            if (str != "")
                            {
                                writer.WriteElementString("EffectiveDate", str);
                            }
                            if (scheduleA[0x4e] != "")
                            {
                                writer.WriteElementString("Institution", scheduleA[0x4e]);
                                writer.WriteElementString("AccountNumber", scheduleA[0x4f]);
                                writer.WriteElementString("EmployersIdNo", scheduleA[0x4c]);
                                writer.WriteElementString("Amount", this.c.Formatint(scheduleA[0x4d]));
                                writer.WriteElementString("Deductible", this.c.Formatint(scheduleA[80]));
                                writer.WriteElementString("Type", scheduleA[0x5e]);
                                str = this.fc.fConviertedd_mm_YYaCCYY_MM_DDE(scheduleA[0x91] + "-" + scheduleA[0x92] + "-" + scheduleA[0x93], Ano);
                                if (str != "")
                                {
                                    writer.WriteElementString("EffectiveDate", str);
                                }
                            }
                            writer.WriteEndElement();
                            writer.WriteElementString("Total", this.c.Formatint(scheduleA[0x5b]));
                            writer.WriteEndElement();
                            writer.WriteElementString("Item9", this.c.Formatint(scheduleA[0x41]));
                            writer.WriteStartElement("Item10");
                            writer.WriteStartElement("List");
                            // Item10 holds up to two loans, keyed by slots 0x21 and 0x25, and its
                            // Total comes from slot 0x29.
                            if (scheduleA[0x21] != "")
                            {
                                writer.WriteElementString("FinancialInstitution", scheduleA[0x21]);
                                writer.WriteElementString("LoanNumber", scheduleA[0x22]);
                                writer.WriteElementString("EmployersIdentNo", scheduleA[0x23]);
                                writer.WriteElementString("Amount", this.c.Formatint(scheduleA[0x24]));
                            }
                            if (scheduleA[0x25] != "")
                            {
                                writer.WriteElementString("FinancialInstitution", scheduleA[0x25]);
                                writer.WriteElementString("LoanNumber", scheduleA[0x26]);
                                writer.WriteElementString("EmployersIdentNo", scheduleA[0x27]);
                                writer.WriteElementString("Amount", this.c.Formatint(scheduleA[40]));
                            }
                            writer.WriteEndElement();
                            writer.WriteElementString("Total", this.c.Formatint(scheduleA[0x29]));
                            writer.WriteEndElement();
                            writer.WriteElementString("Item11", this.c.Formatint(scheduleA[0x2b]));
                            writer.WriteEndElement();
                            // Part2 reuses dependents and dependentCount for the AnejDEP2 record.
                            // Its list is written only when Item9 (slot 0x41) converts above zero
                            // and the record exists; otherwise Part2 is an empty element.
                            writer.WriteStartElement("Part2");
                            total = 0L;
                            dependentCount = 0;
                            this.c.encripta = true;
                            dependents = this.c.BinRecordLectorI(clienteid + base.AnejDEP2, this.Servidor);
                            this.c.encripta = false;
                            if ((this.c.tranformacadealong(scheduleA[0x41]) > 0L) && (dependents != null))
                            {
                                writer.WriteStartElement("List");
                                // Entries use offsets +1 to +11 after each marker, the first four
                                // joined with spaces into FullName. Only the first three are
                                // written, though the count keeps rising. Total repeats slot 0x41
                                // rather than summing the contributions.
                                for (int idx = 0; idx < dependents.Length; idx++)
                                {
                                    if (dependents[idx] == "se34txg")
                                    {
                                        if (dependentCount < 3)
                                        {
                                            writer.WriteElementString("FullName", dependents[idx + 1] + " " + dependents[idx + 2] + " " + dependents[idx + 3] + " " + dependents[idx + 4]);
                                            str = this.fc.fConviertedd_mm_YYaCCYY_MM_DDE(dependents[idx + 5], Ano);
                                            if (str != "")
                                            {
                                                writer.WriteElementString("DateOfBirth", str);
                                            }
                                            str = this.c.CodigoParentescoEfile(dependents[idx + 6]);
                                            writer.WriteElementString("RelationshipCode", str);
                                            writer.WriteElementString("RelationshipDescription", dependents[idx + 6]);
                                            writer.WriteElementString("SocialSecurityNo", dependents[idx + 7]);
                                            writer.WriteElementString("FinancialInstitution", dependents[idx + 8]);
                                            writer.WriteElementString("AccountNumber", dependents[idx + 9]);
                                            writer.WriteElementString("EmployersIdNo", dependents[idx + 10]);
                                            writer.WriteElementString("ContributedAmount", this.c.Formatint(dependents[idx + 11]));
                                        }
                                        dependentCount++;
                                    }
                                }
                                writer.WriteEndElement();
                                writer.WriteElementString("Total", this.c.Formatint(scheduleA[0x41]));
                            }
                            writer.WriteEndElement();
                            // Schedule J entries live in the record named by the client id, "AA"
                            // and AnejoJ. encripta is set true here and left true after the totals
                            // read; later sections set it explicitly before their own reads.
                            writer.WriteStartElement("Part3");
                            this.c.encripta = true;
                            string[] scheduleJEntries = this.c.BinRecordLectorI(clienteid + "AA" + base.AnejoJ, this.Servidor);
                            if (scheduleJEntries != null)
                            {
                                bool hasEntries = false;
                                // A first pass only checks for any marker. The List and all totals
                                // are written only when at least one entry exists; otherwise Part3
                                // is empty.
                                for (int idx = 0; idx < scheduleJEntries.Length; idx++)
                                {
                                    if (scheduleJEntries[idx] == "se34txg")
                                    {
                                        hasEntries = true;
                                    }
                                }
                                if (hasEntries)
                                {
                                    writer.WriteStartElement("List");
                                    int entryCount = 0;
                                    for (int idx = 0; idx < scheduleJEntries.Length; idx++)
                                    {
                                        if (scheduleJEntries[idx] == "se34txg")
                                        {
                                            // At most fourteen entries are written, each with a
                                            // name, an employer id and four column amounts at
                                            // offsets +1 to +6.
                                            if (entryCount < 14)
                                            {
                                                writer.WriteElementString("Name", scheduleJEntries[idx + 1]);
                                                writer.WriteElementString("EmployersIdNo", scheduleJEntries[idx + 2]);
                                                writer.WriteElementString("ColumnA", this.c.Formatint(scheduleJEntries[idx + 3]));
                                                writer.WriteElementString("ColumnB", this.c.Formatint(scheduleJEntries[idx + 4]));
                                                writer.WriteElementString("ColumnC", this.c.Formatint(scheduleJEntries[idx + 5]));
                                                writer.WriteElementString("ColumnD", this.c.Formatint(scheduleJEntries[idx + 6]));
                                            }
                                            entryCount++;
                                        }
                                    }
                                    writer.WriteEndElement();
                                    writer.WriteStartElement("Item1");
                                    this.c.encripta = true;
                                    // Totals come from a second record named with "aI" instead of
                                    // "AA"; a missing one yields empty strings through
                                    // blankRecord. Column totals sit at slots 7-10, and items 2-8
                                    // at slots 11-0x11.
                                    string[] scheduleJTotals = this.c.BinRecordLectorI(clienteid + "aI" + base.AnejoJ, this.Servidor);
                                    if (scheduleJTotals == null)
                                    {
                                        scheduleJTotals = blankRecord;
                                    }
                                    writer.WriteElementString("ColumnA", this.c.Formatint(scheduleJTotals[7]));
                                    writer.WriteElementString("ColumnB", this.c.Formatint(scheduleJTotals[8]));
                                    writer.WriteElementString("ColumnC", this.c.Formatint(scheduleJTotals[9]));
                                    writer.WriteElementString("ColumnD", this.c.Formatint(scheduleJTotals[10]));
                                    writer.WriteEndElement();
                                    writer.WriteElementString("Item2", this.c.Formatint(scheduleJTotals[11]));
                                    writer.WriteElementString("Item3", this.c.Formatint(scheduleJTotals[12]));
                                    writer.WriteElementString("Item4", this.c.Formatint(scheduleJTotals[13]));
                                    writer.WriteElementString("Item5", this.c.Formatint(scheduleJTotals[14]));
                                    writer.WriteElementString("Item6", this.c.Formatint(scheduleJTotals[15]));
                                    writer.WriteElementString("Item7", this.c.Formatint(scheduleJTotals[0x10]));
                                    writer.WriteElementString("Item8", this.c.Formatint(scheduleJTotals[0x11]));
                                }
                            }
                            writer.WriteEndElement();
                            writer.WriteEndElement();
                        }
                    }
                    // CO layout: ScheduleA appears only as a frame for Part3. The J totals record
                    // is read first, and its four column totals, slots 7 to 10, are summed into
                    // total. A record of five or fewer slots is treated as missing.
                    if (this.TipoAnejCO)
                    {
                        this.c.encripta = true;
                        string[] scheduleJTotalsCO = this.c.BinRecordLectorI(clienteid + "aI" + base.AnejoJ, this.Servidor);
                        if (scheduleJTotalsCO != null)
                        {
                            if (scheduleJTotalsCO.Length > 5)
                            {
                                total = this.c.tranformacadealong(scheduleJTotalsCO[7]);
                                total += this.c.tranformacadealong(scheduleJTotalsCO[8]);
                                total += this.c.tranformacadealong(scheduleJTotalsCO[9]);
                                total += this.c.tranformacadealong(scheduleJTotalsCO[10]);
                            }
                            else
                            {
                                scheduleJTotalsCO = null;
                            }
                        }
                        if (scheduleJTotalsCO == null)
                        {
                            scheduleJTotalsCO = blankRecord;
                        }
                        // When the summed columns are positive, the whole ScheduleA tree is
                        // written with zero amounts and empty lists, and Part2 is an empty
                        // element, so only Part3 carries data.
                        if (total > 0L)
                        {
                            writer.WriteStartElement("ScheduleA");
                            writer.WriteStartElement("Part1");
                            writer.WriteStartElement("Item1");
                            writer.WriteStartElement("FirstResidence");
                            writer.WriteStartElement("FirstMortage");
                            writer.WriteEndElement();
                            writer.WriteStartElement("SecondMortage");
                            writer.WriteEndElement();
                            writer.WriteEndElement();
                            writer.WriteStartElement("SecondResidence");
                            writer.WriteStartElement("FirstMortage");
                            writer.WriteEndElement();
                            writer.WriteStartElement("SecondMortage");
                            writer.WriteEndElement();
                            writer.WriteEndElement();
                            writer.WriteElementString("LoanPoints", this.c.Formatint("0"));
                            writer.WriteElementString("LoanDiscounts", this.c.Formatint("0"));
                            writer.WriteElementString("TotalInterest", this.c.Formatint("0"));
                            writer.WriteElementString("Limit", this.c.Formatint("0"));
                            writer.WriteElementString("Deduction", this.c.Formatint("0"));
                            str = "N";
                            writer.WriteElementString("DeductionFillIn", str);
                            str = "";
                            writer.WriteEndElement();
                            writer.WriteElementString("Item2", this.c.Formatint("0"));
                            writer.WriteElementString("Item3", this.c.Formatint("0"));
                            writer.WriteElementString("Item4", this.c.Formatint("0"));
                            writer.WriteElementString("Item5", this.c.Formatint("0"));
                            writer.WriteElementString("Item6", this.c.Formatint("0"));
                            writer.WriteStartElement("Item7");
                            writer.WriteStartElement("List");
                            writer.WriteEndElement();
                            writer.WriteElementString("Total", this.c.Formatint("0"));
                            writer.WriteEndElement();
                            writer.WriteStartElement("Item8");
                            writer.WriteStartElement("List");
                            writer.WriteEndElement();
                            writer.WriteElementString("Total", this.c.Formatint("0"));
                            writer.WriteEndElement();
                            writer.WriteElementString("Item9", this.c.Formatint("0"));
                            writer.WriteStartElement("Item10");
                            writer.WriteStartElement("List");
                            writer.WriteEndElement();
                            writer.WriteElementString("Total", this.c.Formatint("0"));
                            writer.WriteEndElement();
                            writer.WriteElementString("Item11", this.c.Formatint("0"));
                            writer.WriteEndElement();
                            writer.WriteStartElement("Part2");
                            writer.WriteEndElement();
                            writer.WriteStartElement("Part3");
                            this.c.encripta = true;
                            // Part3 repeats the normal layout's J list: a presence scan, then up
                            // to fourteen entries at the same offsets, then totals from the record
                            // already read above.
                            string[] scheduleJEntriesCO = this.c.BinRecordLectorI(clienteid + "AA" + base.AnejoJ, this.Servidor);
                            found = false;
                            if (scheduleJEntriesCO != null)
                            {
                                for (int idx = 0; idx < scheduleJEntriesCO.Length; idx++)
                                {
                                    if (scheduleJEntriesCO[idx] == "se34txg")
                                    {
                                        found = true;
                                    }
                                }
                            }
                            if (found)
                            {
                                writer.WriteStartElement("List");
                                int entryCount = 0;
                                for (int idx = 0; idx < scheduleJEntriesCO.Length; idx++)
                                {
                                    if (scheduleJEntriesCO[idx] == "se34txg")
                                    {
                                        if (entryCount < 14)
                                        {
                                            writer.WriteElementString("Name", scheduleJEntriesCO[idx + 1]);
                                            writer.WriteElementString("EmployersIdNo", scheduleJEntriesCO[idx + 2]);
                                            writer.WriteElementString("ColumnA", this.c.Formatint(scheduleJEntriesCO[idx + 3]));
                                            writer.WriteElementString("ColumnB", this.c.Formatint(scheduleJEntriesCO[idx + 4]));
                                            writer.WriteElementString("ColumnC", this.c.Formatint(scheduleJEntriesCO[idx + 5]));
                                            writer.WriteElementString("ColumnD", this.c.Formatint(scheduleJEntriesCO[idx + 6]));
                                        }
                                        entryCount++;
                                    }
                                }
                                writer.WriteEndElement();
                                writer.WriteStartElement("Item1");
                                writer.WriteElementString("ColumnA", this.c.Formatint(scheduleJTotalsCO[7]));
                                writer.WriteElementString("ColumnB", this.c.Formatint(scheduleJTotalsCO[8]));
                                writer.WriteElementString("ColumnC", this.c.Formatint(scheduleJTotalsCO[9]));
                                writer.WriteElementString("ColumnD", this.c.Formatint(scheduleJTotalsCO[10]));
                                writer.WriteEndElement();
                                writer.WriteElementString("Item2", this.c.Formatint(scheduleJTotalsCO[11]));
                                writer.WriteElementString("Item3", this.c.Formatint(scheduleJTotalsCO[12]));
                                writer.WriteElementString("Item4", this.c.Formatint(scheduleJTotalsCO[13]));
                                writer.WriteElementString("Item5", this.c.Formatint(scheduleJTotalsCO[14]));
                                writer.WriteElementString("Item6", this.c.Formatint(scheduleJTotalsCO[15]));
                                writer.WriteElementString("Item7", this.c.Formatint(scheduleJTotalsCO[0x10]));
                                writer.WriteElementString("Item8", this.c.Formatint(scheduleJTotalsCO[0x11]));
                            }
                            writer.WriteEndElement();
                            writer.WriteEndElement();
                        }
                    }
                    // ScheduleB2 is skipped entirely for filing status "3". Its rows come from the
                    // record named by the client id, "EF" and AnejoBN, read with encripta false.
                    if (fillingStatus != "3")
                    {
                        this.c.encripta = false;
                        string[] scheduleB2Rows = this.c.BinRecordLectorI(clienteid + "EF" + base.AnejoBN, this.Servidor);
                        this.c.encripta = false;
                        if (scheduleB2Rows != null)
                        {
                            total = 0L;
                            bool hasB2 = false;
                            // The +8 column of every row is summed first, and only a positive sum
                            // writes the schedule, so rows that are present but all zero produce
                            // nothing.
                            for (int idx = 0; idx < scheduleB2Rows.Length; idx++)
                            {
                                if (scheduleB2Rows[idx] == "se34txg")
                                {
                                    total += this.c.tranformacadealong(scheduleB2Rows[idx + 8]);
                                }
                            }
                            if (total > 0L)
                            {
                                hasB2 = true;
                            }
                            total = 0L;
                            if (hasB2)
                            {
                                this.c.encripta = false;
                                // Summary values come from a separate record named without "EF".
                                // Part1 Item1 is slot 0x29, and Part2 items 1-7 are slots
                                // 0x2a-0x30, with Item6 written through FormatDeci instead of
                                // Formatint.
                                string[] scheduleB2 = this.c.BinRecordLectorI(clienteid + base.AnejoBN, this.Servidor);
                                this.c.encripta = false;
                                writer.WriteStartElement("ScheduleB2");
                                writer.WriteStartElement("Part1");
                                writer.WriteStartElement("Table");
                                int rowCount = 0;
                                for (int idx = 0; idx < scheduleB2Rows.Length; idx++)
                                {
                                    if (scheduleB2Rows[idx] == "se34txg")
                                    {
                                        // At most five rows are written, each with eight columns
                                        // at offsets +1 to +8. Columns A and B are text; the rest
                                        // go through Formatint.
                                        if (rowCount < 5)
                                        {
                                            writer.WriteElementString("ColumnA", scheduleB2Rows[idx + 1]);
                                            writer.WriteElementString("ColumnB", scheduleB2Rows[idx + 2]);
                                            writer.WriteElementString("ColumnC", this.c.Formatint(scheduleB2Rows[idx + 3]));
                                            writer.WriteElementString("ColumnD", this.c.Formatint(scheduleB2Rows[idx + 4]));
                                            writer.WriteElementString("ColumnE", this.c.Formatint(scheduleB2Rows[idx + 5]));
                                            writer.WriteElementString("ColumnF", this.c.Formatint(scheduleB2Rows[idx + 6]));
                                            writer.WriteElementString("ColumnG", this.c.Formatint(scheduleB2Rows[idx + 7]));
                                            writer.WriteElementString("ColumnH", this.c.Formatint(scheduleB2Rows[idx + 8]));
                                        }
                                        rowCount++;
                                    }
                                }
                                writer.WriteEndElement();
                                writer.WriteElementString("Item1", this.c.Formatint(scheduleB2[0x29]));
                                writer.WriteEndElement();
                                writer.WriteStartElement("Part2");
                                writer.WriteElementString("Item1", this.c.Formatint(scheduleB2[0x2a]));
                                writer.WriteElementString("Item2", this.c.Formatint(scheduleB2[0x2b]));
                                writer.WriteElementString("Item3", this.c.Formatint(scheduleB2[0x2c]));
                                writer.WriteElementString("Item4", this.c.Formatint(scheduleB2[0x2d]));
                                writer.WriteElementString("Item5", this.c.Formatint(scheduleB2[0x2e]));
                                writer.WriteElementString("Item6", this.c.FormatDeci(scheduleB2[0x2f]));
                                writer.WriteElementString("Item7", this.c.Formatint(scheduleB2[0x30]));
                                writer.WriteEndElement();
                                writer.WriteEndElement();
                            }
                        }
                    }
                    // ScheduleCO reads the main CO record plus three parallel amount records:
                    // AnejoCOW for ColumnA, AnejoCOY for ColumnB and AnejoCOX for ColumnC, all
                    // with encripta false. Slot 1 of the main record is both the number of
                    // statements to list and the value written as TotalWithHoldinStatements.
                    if (this.TipoAnejCO)
                    {
                        this.c.encripta = false;
                        string[] scheduleCO = this.c.BinRecordLectorI(clienteid + base.AnejoCOEF, this.Servidor);
                        this.c.encripta = false;
                        int coCount = this.c.tranformacadeainte(scheduleCO[1]);
                        this.c.encripta = false;
                        string[] coWithheld = this.c.BinRecordLectorI(clienteid + base.AnejoCOW, this.Servidor);
                        string[] coTaxpayer = this.c.BinRecordLectorI(clienteid + base.AnejoCOY, this.Servidor);
                        string[] coSpouse = this.c.BinRecordLectorI(clienteid + base.AnejoCOX, this.Servidor);
                        this.c.encripta = false;
                        writer.WriteStartElement("ScheduleCO");
                        writer.WriteStartElement("Item1");
                        writer.WriteStartElement("ColumnA");
                        writer.WriteStartElement("TaxWithHeld");
                        // Each column lists at most four amounts: index i is written only when the
                        // statement count exceeds i and the array has that slot. A count of 2
                        // writes two amounts per column even when the arrays are longer.
                        for (int idx = 0; idx < 4; idx++)
                        {
                            if ((coCount > idx) && (coWithheld.Length > idx))
                            {
                                writer.WriteElementString("Amount", this.c.Formatint(coWithheld[idx]));
                            }
                        }
                        writer.WriteEndElement();
                        // Each column total comes from the main CO record (slots 5, 6 and 7), not
                        // from the amounts just listed.
                        writer.WriteElementString("Total", this.c.Formatint(scheduleCO[5]));
                        writer.WriteEndElement();
                        writer.WriteStartElement("ColumnB");
                        writer.WriteStartElement("TaxPayer");
                        for (int idx = 0; idx < 4; idx++)
                        {
                            if ((coCount > idx) && (coTaxpayer.Length > idx))
                            {
                                writer.WriteElementString("Amount", this.c.Formatint(coTaxpayer[idx]));
                            }
                        }
                        writer.WriteEndElement();
                        writer.WriteElementString("Total", this.c.Formatint(scheduleCO[6]));
                        writer.WriteEndElement();
                        writer.WriteStartElement("ColumnC");
                        writer.WriteStartElement("Spouse");
                        for (int idx = 0; idx < 4; idx++)
                        {
                            if ((coCount > idx) && (coSpouse.Length > idx))
                            {
                                writer.WriteElementString("Amount", this.c.Formatint(coSpouse[idx]));
                            }
                        }
                        writer.WriteEndElement();
                        writer.WriteElementString("Total", this.c.Formatint(scheduleCO[7]));
                        writer.WriteEndElement();
                        writer.WriteElementString("TotalWithHoldinStatements", this.c.Formatint(scheduleCO[1]));
                        writer.WriteEndElement();
                        // Items 2 to 4 map slots 8 to 14: Item2 has three columns, and Items 3 and
                        // 4 have columns B and C only.
                        writer.WriteStartElement("Item2");
                        writer.WriteElementString("ColumnA", this.c.Formatint(scheduleCO[8]));
                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleCO[9]));
                        writer.WriteElementString("ColumnC", this.c.Formatint(scheduleCO[10]));
                        writer.WriteEndElement();
                        writer.WriteStartElement("Item3");
                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleCO[11]));
                        writer.WriteElementString("ColumnC", this.c.Formatint(scheduleCO[12]));
                        writer.WriteEndElement();
                        writer.WriteStartElement("Item4");
                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleCO[13]));
                        writer.WriteElementString("ColumnC", this.c.Formatint(scheduleCO[14]));
                        writer.WriteEndElement();
                        // Item5 ItemA repeats the ScheduleA mortgage layout from slots 15 to 0x23,
                        // each mortgage filled only when its name slot (15, 0x13, 0x17 or 0x1b) is
                        // non-empty. DeductionFillIn tests slot 0x83.
                        writer.WriteStartElement("Item5");
                        writer.WriteStartElement("ItemA");
                        writer.WriteStartElement("FirstResidence");
                        writer.WriteStartElement("FirstMortage");
                        if (scheduleCO[15] != "")
                        {
                            writer.WriteElementString("NameOfEntity", scheduleCO[15]);
                            writer.WriteElementString("LoanNumber", scheduleCO[0x10]);
                            writer.WriteElementString("EmployeerIdNumber", scheduleCO[0x11]);
                            writer.WriteElementString("Amount", this.c.Formatint(scheduleCO[0x12]));
                        }
                        writer.WriteEndElement();
                        writer.WriteStartElement("SecondMortage");
                        if (scheduleCO[0x13] != "")
                        {
                            writer.WriteElementString("NameOfEntity", scheduleCO[0x13]);
                            writer.WriteElementString("LoanNumber", scheduleCO[20]);
                            writer.WriteElementString("EmployeerIdNumber", scheduleCO[0x15]);
                            writer.WriteElementString("Amount", this.c.Formatint(scheduleCO[0x16]));
                        }
                        writer.WriteEndElement();
                        writer.WriteEndElement();
                        writer.WriteStartElement("SecondResidence");
                        writer.WriteStartElement("FirstMortage");
                        if (scheduleCO[0x17] != "")
                        {
                            writer.WriteElementString("NameOfEntity", scheduleCO[0x17]);
                            writer.WriteElementString("LoanNumber", scheduleCO[0x18]);
                            writer.WriteElementString("EmployeerIdNumber", scheduleCO[0x19]);
                            writer.WriteElementString("Amount", this.c.Formatint(scheduleCO[0x1a]));
                        }
                        writer.WriteEndElement();
                        writer.WriteStartElement("SecondMortage");
                        if (scheduleCO[0x1b] != "")
                        {
                            writer.WriteElementString("NameOfEntity", scheduleCO[0x1b]);
                            writer.WriteElementString("LoanNumber", scheduleCO[0x1c]);
                            writer.WriteElementString("EmployeerIdNumber", scheduleCO[0x1d]);
                            writer.WriteElementString("Amount", this.c.Formatint(scheduleCO[30]));
                        }
                        writer.WriteEndElement();
                        writer.WriteEndElement();
                        writer.WriteElementString("LoanPoints", this.c.Formatint(scheduleCO[0x1f]));
                        writer.WriteElementString("LoanDiscounts", this.c.Formatint(scheduleCO[0x20]));
                        writer.WriteElementString("TotalInterest", this.c.Formatint(scheduleCO[0x21]));
                        writer.WriteElementString("Limit", this.c.Formatint(scheduleCO[0x22]));
                        writer.WriteElementString("Deduction", this.c.Formatint(scheduleCO[0x23]));
                        str = "N";
                        if (scheduleCO[0x83] == "1")
                        {
                            str = "Y";
                        }
                        writer.WriteElementString("DeductionFillIn", str);
                        str = "";
                        writer.WriteEndElement();
                        // ItemB to ItemF take slots 0x24 to 40 in order, and ItemG takes slots
                        // 0x29 and 0x2a.
                        writer.WriteElementString("ItemB", this.c.Formatint(scheduleCO[0x24]));
                        writer.WriteElementString("ItemC", this.c.Formatint(scheduleCO[0x25]));
                        writer.WriteElementString("ItemD", this.c.Formatint(scheduleCO[0x26]));
                        writer.WriteElementString("ItemE", this.c.Formatint(scheduleCO[0x27]));
                        writer.WriteElementString("ItemF", this.c.Formatint(scheduleCO[40]));
                        writer.WriteStartElement("ItemG");
                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleCO[0x29]));
                        writer.WriteElementString("ColumnC", this.c.Formatint(scheduleCO[0x2a]));
                        writer.WriteEndElement();
                        writer.WriteEndElement();
                        writer.WriteStartElement("Item6");
                        writer.WriteStartElement("A");
                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleCO[0x2b]));
                        writer.WriteElementString("ColumnC", this.c.Formatint(scheduleCO[0x2c]));
                        writer.WriteEndElement();
                        writer.WriteStartElement("B");
                        writer.WriteStartElement("List");
                        // Item6 B lists up to three institutions, keyed by slots 0x2f, 0x33 and
                        // 0x37. For each, the account sits one slot before the name, the employer
                        // id two slots before, and the amount one slot after.
                        if (scheduleCO[0x2f] != "")
                        {
                            writer.WriteElementString("FinancialInstitution", scheduleCO[0x2f]);
                            writer.WriteElementString("AccountNumber", scheduleCO[0x2e]);
                            writer.WriteElementString("EmployersIdNo", scheduleCO[0x2d]);
                            writer.WriteElementString("Amount", this.c.Formatint(scheduleCO[0x30]));
                        }
                        if (scheduleCO[0x33] != "")
                        {
                            writer.WriteElementString("FinancialInstitution", scheduleCO[0x33]);
                            writer.WriteElementString("AccountNumber", scheduleCO[50]);
                            writer.WriteElementString("EmployersIdNo", scheduleCO[0x31]);
                            writer.WriteElementString("Amount", this.c.Formatint(scheduleCO[0x34]));
                        }
                        if (scheduleCO[0x37] != "")
                        {
                            writer.WriteElementString("FinancialInstitution", scheduleCO[0x37]);
                            writer.WriteElementString("AccountNumber", scheduleCO[0x36]);
                            writer.WriteElementString("EmployersIdNo", scheduleCO[0x35]);
                            writer.WriteElementString("Amount", this.c.Formatint(scheduleCO[0x38]));
                        }
                        writer.WriteEndElement();
                        writer.WriteStartElement("Total");
                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleCO[0x39]));
                        writer.WriteElementString("ColumnC", this.c.Formatint(scheduleCO[0x3a]));
                        writer.WriteEndElement();
                        writer.WriteEndElement();
                        writer.WriteStartElement("C");
                        writer.WriteStartElement("List");
                        // Item6 C lists up to two entries, keyed by slots 0x3d and 0x45, with Type
                        // from 0x5d and 0x63. EffectiveDate joins slots 0x41, 0x40 and 0x42, or
                        // 0x49, 0x48 and 0x4a, in those orders, and is left out when empty.
                        if (scheduleCO[0x3d] != "")
                        {
                            writer.WriteElementString("FinancialInstitution", this.c.Formatint(scheduleCO[0x3d]));
                            writer.WriteElementString("AccountNumber", this.c.Formatint(scheduleCO[0x3e]));
                            writer.WriteElementString("EmployersIdNo", this.c.Formatint(scheduleCO[0x3b]));
                            writer.WriteElementString("Amount", this.c.Formatint(scheduleCO[60]));
                            writer.WriteElementString("Deductible", this.c.Formatint(scheduleCO[0x3f]));
                            writer.WriteElementString("Type", scheduleCO[0x5d]);
                            str = this.fc.fConviertedd_mm_YYaCCYY_MM_DDE(scheduleCO[0x41] + "-" + scheduleCO[0x40] + "-" + scheduleCO[0x42], Ano);
                            if (str != "")
                            {
                                writer.WriteElementString("EffectiveDate", str);
                            }
                        }
                        if (scheduleCO[0x45] != "")
                        {
                            writer.WriteElementString("FinancialInstitution", this.c.Formatint(scheduleCO[0x45]));
                            writer.WriteElementString("AccountNumber", this.c.Formatint(scheduleCO[70]));
                            writer.WriteElementString("EmployersIdNo", this.c.Formatint(scheduleCO[0x43]));
                            writer.WriteElementString("Amount", this.c.Formatint(scheduleCO[0x44]));
                            writer.WriteElementString("Deductible", this.c.Formatint(scheduleCO[0x47]));
                            writer.WriteElementString("Type", scheduleCO[0x63]);
                            str = this.fc.fConviertedd_mm_YYaCCYY_MM_DDE(scheduleCO[0x49] + "-" + scheduleCO[0x48] + "-" + scheduleCO[0x4a], Ano);
                            if (str != "")
                            {
                                writer.WriteElementString("EffectiveDate", str);
                            }
                        }
                        writer.WriteEndElement();
                        writer.WriteStartElement("Total");
                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleCO[0x4b]));
                        writer.WriteElementString("ColumnC", this.c.Formatint(scheduleCO[0x4c]));
                        writer.WriteEndElement();
                        writer.WriteEndElement();
                        writer.WriteStartElement("D");
                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleCO[0x4d]));
                        writer.WriteElementString("ColumnC", this.c.Formatint(scheduleCO[0x4e]));
                        writer.WriteEndElement();
                        writer.WriteStartElement("E");
                        writer.WriteStartElement("List");
                        // Item6 E lists up to two loans, keyed by slots 0x4f and 0x53, with column
                        // totals at 0x57 and 0x58. F then closes Item6 from slots 0x59 and 90.
                        if (scheduleCO[0x4f] != "")
                        {
                            writer.WriteElementString("FinancialInstitution", scheduleCO[0x4f]);
                            writer.WriteElementString("LoanNumber", scheduleCO[80]);
                            writer.WriteElementString("EmployersIdNo", scheduleCO[0x51]);
                            writer.WriteElementString("Amount", this.c.Formatint(scheduleCO[0x52]));
                        }
                        if (scheduleCO[0x53] != "")
                        {
                            writer.WriteElementString("FinancialInstitution", scheduleCO[0x53]);
                            writer.WriteElementString("LoanNumber", scheduleCO[0x54]);
                            writer.WriteElementString("EmployersIdNo", scheduleCO[0x55]);
                            writer.WriteElementString("Amount", this.c.Formatint(scheduleCO[0x56]));
                        }
                        writer.WriteEndElement();
                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleCO[0x57]));
                        writer.WriteElementString("ColumnC", this.c.Formatint(scheduleCO[0x58]));
                        writer.WriteEndElement();
                        writer.WriteStartElement("F");
                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleCO[0x59]));
                        writer.WriteElementString("ColumnC", this.c.Formatint(scheduleCO[90]));
                        writer.WriteEndElement();
                        writer.WriteEndElement();
                        // Items 7 and 9 to 14 map slots 0x5b to 0x6e in order, except that Item9
                        // LineC reads slot 0x85.
                        writer.WriteStartElement("Item7");
                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleCO[0x5b]));
                        writer.WriteElementString("ColumnC", this.c.Formatint(scheduleCO[0x5c]));
                        writer.WriteEndElement();
                        writer.WriteStartElement("Item9");
                        writer.WriteStartElement("LineA");
                        writer.WriteElementString("Quantity", this.c.Formatint(scheduleCO[0x5f]));
                        writer.WriteElementString("Amount", this.c.Formatint(scheduleCO[0x60]));
                        writer.WriteEndElement();
                        writer.WriteStartElement("LineB");
                        writer.WriteElementString("Quantity", this.c.Formatint(scheduleCO[0x61]));
                        writer.WriteElementString("Amount", this.c.Formatint(scheduleCO[0x62]));
                        writer.WriteEndElement();
                        writer.WriteElementString("LineC", this.c.Formatint(scheduleCO[0x85]));
                        writer.WriteStartElement("LineD");
                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleCO[100]));
                        writer.WriteElementString("ColumnC", this.c.Formatint(scheduleCO[0x65]));
                        writer.WriteEndElement();
                        writer.WriteEndElement();
                        writer.WriteStartElement("Item10");
                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleCO[0x66]));
                        writer.WriteElementString("ColumnC", this.c.Formatint(scheduleCO[0x67]));
                        writer.WriteEndElement();
                        writer.WriteStartElement("Item11");
                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleCO[0x68]));
                        writer.WriteElementString("ColumnC", this.c.Formatint(scheduleCO[0x69]));
                        writer.WriteEndElement();
                        writer.WriteStartElement("Item12");
                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleCO[0x6a]));
                        writer.WriteElementString("ColumnC", this.c.Formatint(scheduleCO[0x6b]));
                        writer.WriteEndElement();
                        writer.WriteStartElement("Item13");
                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleCO[0x6c]));
                        writer.WriteElementString("ColumnC", this.c.Formatint(scheduleCO[0x6d]));
                        writer.WriteEndElement();
                        writer.WriteStartElement("Item14");
                        writer.WriteElementString("Total", this.c.Formatint(scheduleCO[0x6e]));
                        writer.WriteEndElement();
                        // Item15 lists dependents from AnejDEP2 as ScheduleA Part2 does, at most
                        // three. Its Total, however, is summed here from the ContributedAmount of
                        // the written entries only, so with four entries it covers the first
                        // three.
                        total = 0L;
                        dependentCount = 0;
                        this.c.encripta = true;
                        dependents = this.c.BinRecordLectorI(clienteid + base.AnejDEP2, this.Servidor);
                        this.c.encripta = false;
                        found = false;
                        if (dependents != null)
                        {
                            for (int idx = 0; idx < dependents.Length; idx++)
                            {
                                if (dependents[idx] == "se34txg")
                                {
                                    found = true;
                                }
                            }
                        }
                        // Item15 is written only when the record holds at least one marker;
                        // otherwise ScheduleCO ends after Item14.
                        if (found)
                        {
                            total = 0L;
                            writer.WriteStartElement("Item15");
                            writer.WriteStartElement("List");
                            for (int idx = 0; idx < dependents.Length; idx++)
                            {
                                if (dependents[idx] == "se34txg")
                                {
                                    if (dependentCount < 3)
                                    {
                                        writer.WriteElementString("FullName", dependents[idx + 1] + " " + dependents[idx + 2] + " " + dependents[idx + 3] + " " + dependents[idx + 4]);
                                        str = this.fc.fConviertedd_mm_YYaCCYY_MM_DDE(dependents[idx + 5], Ano);
                                        if (str != "")
                                        {
                                            writer.WriteElementString("DateOfBirth", str);
                                        }
                                        str = this.c.CodigoParentescoEfile(dependents[idx + 6]);
                                        writer.WriteElementString("RelationshipCode", str);
                                        writer.WriteElementString("RelationshipDescription", dependents[idx + 6]);
                                        writer.WriteElementString("SocialSecurityNo", dependents[idx + 7]);
                                        writer.WriteElementString("FinancialInstitution", dependents[idx + 8]);
                                        writer.WriteElementString("AccountNumber", dependents[idx + 9]);
                                        writer.WriteElementString("EmployersIdNo", dependents[idx + 10]);
                                        writer.WriteElementString("ContributedAmount", this.c.Formatint(dependents[idx + 11]));
                                        total += this.c.tranformacadealong(dependents[idx + 11]);
                                    }
                                    dependentCount++;
                                }
                            }
                            writer.WriteEndElement();
                            writer.WriteElementString("Total", this.c.Formatint(total.ToString()));
                            writer.WriteEndElement();
                        }
                        writer.WriteEndElement();
                    }
                    // ScheduleH comes from the AnejoH record, read with encripta true. Entries
                    // start where a slot equals base.DSP and count only when their +0x3e slot is
                    // non-empty. Their +12 values are summed, and nothing is written unless the
                    // sum is positive.
                    this.c.encripta = true;
                    string[] scheduleH = this.c.BinRecordLectorI(clienteid + base.AnejoH, this.Servidor);
                    this.c.encripta = false;
                    if (scheduleH != null)
                    {
                        total = 0L;
                        for (int idx = 0; idx < scheduleH.Length; idx++)
                        {
                            if ((base.DSP == scheduleH[idx]) && (scheduleH[idx + 0x3e] != ""))
                            {
                                total += this.c.tranformacadealong(scheduleH[12 + idx]);
                            }
                        }
                        if (total > 0L)
                        {
                            for (int idx = 0; idx < scheduleH.Length; idx++)
                            {
                                if ((base.DSP == scheduleH[idx]) && (scheduleH[idx + 0x3e] != ""))
                                {
                                    // A qualifying entry is dropped when it is flagged for the
                                    // spouse (+0x34 is "1") and the filing status is not "1", or
                                    // when its +60 flag is "1". Each kept entry becomes its own
                                    // ScheduleH element.
                                    bool include = true;
                                    if ((fillingStatus != "1") && (scheduleH[idx + 0x34].ToString() == "1"))
                                    {
                                        include = false;
                                    }
                                    if (scheduleH[idx + 60] == "1")
                                    {
                                        include = false;
                                    }
                                    if (include)
                                    {
                                        writer.WriteStartElement("ScheduleH");
                                        str = "";
                                        // Each choice takes the last matching flag: Spouse over
                                        // TaxPayer; Private over Federal over Ela; Other over USA
                                        // over PR. With no flag set, the element is empty.
                                        if (scheduleH[0x33 + idx] == "1")
                                        {
                                            str = "TaxPayer";
                                        }
                                        if (scheduleH[0x34 + idx] == "1")
                                        {
                                            str = "Spouse";
                                        }
                                        writer.WriteElementString("RecipientPension", str);
                                        str = "";
                                        if (scheduleH[0x38 + idx] == "1")
                                        {
                                            str = "Ela";
                                        }
                                        if (scheduleH[0x39 + idx] == "1")
                                        {
                                            str = "Federal";
                                        }
                                        if (scheduleH[0x3a + idx] == "1")
                                        {
                                            str = "Private";
                                        }
                                        writer.WriteElementString("PensionGranted", str);
                                        str = "";
                                        if (scheduleH[0x35 + idx] == "1")
                                        {
                                            str = "PR";
                                        }
                                        if (scheduleH[0x36 + idx] == "1")
                                        {
                                            str = "USA";
                                        }
                                        if (scheduleH[0x37 + idx] == "1")
                                        {
                                            str = "Other";
                                        }
                                        writer.WriteElementString("PlaceServicePerformed", str);
                                        writer.WriteElementString("OtherLocation", scheduleH[4 + idx]);
                                        // Date parts are joined from +3, +2 and +1, in that order,
                                        // and DateReceivingPension is left out when the conversion
                                        // is empty.
                                        str = this.fc.fConviertedd_mm_YYaCCYY_MM_DDE(scheduleH[3 + idx] + "-" + scheduleH[2 + idx] + "-" + scheduleH[1 + idx], Ano);
                                        if (str != "")
                                        {
                                            writer.WriteElementString("DateReceivingPension", str);
                                        }
                                        writer.WriteStartElement("Part1");
                                        writer.WriteElementString("Item1", this.c.Formatint(scheduleH[5 + idx]));
                                        writer.WriteStartElement("Item2");
                                        writer.WriteStartElement("List");
                                        // Item2 lists up to five year/amount pairs, each only when
                                        // its year slot is non-empty. Years sit at +0x13 to +0x16
                                        // and +0x2c; the first four amounts sit four slots after
                                        // their years, and the fifth at +0x2b.
                                        if (scheduleH[0x13 + idx] != "")
                                        {
                                            writer.WriteElementString("Year", this.c.Formatint(scheduleH[0x13 + idx]));
                                            writer.WriteElementString("Amount", this.c.Formatint(scheduleH[0x17 + idx]));
                                        }
                                        if (scheduleH[20 + idx] != "")
                                        {
                                            writer.WriteElementString("Year", this.c.Formatint(scheduleH[20 + idx]));
                                            writer.WriteElementString("Amount", this.c.Formatint(scheduleH[0x18 + idx]));
                                        }
                                        if (scheduleH[0x15 + idx] != "")
                                        {
                                            writer.WriteElementString("Year", this.c.Formatint(scheduleH[0x15 + idx]));
                                            writer.WriteElementString("Amount", this.c.Formatint(scheduleH[0x19 + idx]));
                                        }
                                        if (scheduleH[0x16 + idx] != "")
                                        {
                                            writer.WriteElementString("Year", this.c.Formatint(scheduleH[0x16 + idx]));
                                            writer.WriteElementString("Amount", this.c.Formatint(scheduleH[0x1a + idx]));
                                        }
                                        if (scheduleH[0x2c + idx] != "")
                                        {
                                            writer.WriteElementString("Year", this.c.Formatint(scheduleH[0x2c + idx]));
                                            writer.WriteElementString("Amount", this.c.Formatint(scheduleH[0x2b + idx]));
                                        }
                                        writer.WriteEndElement();
                                        writer.WriteElementString("TotalAmount", this.c.Formatint(scheduleH[6 + idx]));
                                        writer.WriteEndElement();
                                        // Item3 A and B follow the same five-pair pattern. A:
                                        // years +0x1b to +0x1e and +0x2e, amounts +0x1f to +0x22
                                        // and +0x2d. B: years +0x23 to +0x26 and +0x30, amounts
                                        // +0x27 to +0x2a and +0x2f.
                                        writer.WriteStartElement("Item3");
                                        writer.WriteStartElement("A");
                                        writer.WriteStartElement("List");
                                        if (scheduleH[0x1b + idx] != "")
                                        {
                                            writer.WriteElementString("Year", this.c.Formatint(scheduleH[0x1b + idx]));
                                            writer.WriteElementString("Amount", this.c.Formatint(scheduleH[0x1f + idx]));
                                        }
                                        if (scheduleH[0x1c + idx] != "")
                                        {
                                            writer.WriteElementString("Year", this.c.Formatint(scheduleH[0x1c + idx]));
                                            writer.WriteElementString("Amount", this.c.Formatint(scheduleH[0x20 + idx]));
                                        }
                                        if (scheduleH[0x1d + idx] != "")
                                        {
                                            writer.WriteElementString("Year", this.c.Formatint(scheduleH[0x1d + idx]));
                                            writer.WriteElementString("Amount", this.c.Formatint(scheduleH[0x21 + idx]));
                                        }
                                        if (scheduleH[30 + idx] != "")
                                        {
                                            writer.WriteElementString("Year", this.c.Formatint(scheduleH[30 + idx]));
                                            writer.WriteElementString("Amount", this.c.Formatint(scheduleH[0x22 + idx]));
                                        }
                                        if (scheduleH[0x2e + idx] != "")
                                        {
                                            writer.WriteElementString("Year", this.c.Formatint(scheduleH[0x2e + idx]));
                                            writer.WriteElementString("Amount", this.c.Formatint(scheduleH[0x2d + idx]));
                                        }
                                        writer.WriteEndElement();
                                        writer.WriteElementString("TotalAmount", this.c.Formatint(scheduleH[7 + idx]));
                                        writer.WriteEndElement();
                                        writer.WriteStartElement("B");
                                        writer.WriteStartElement("List");
                                        if (scheduleH[0x23 + idx] != "")
                                        {
                                            writer.WriteElementString("Year", this.c.Formatint(scheduleH[0x23 + idx]));
                                            writer.WriteElementString("Amount", this.c.Formatint(scheduleH[0x27 + idx]));
                                        }
                                        if (scheduleH[0x24 + idx] != "")
                                        {
                                            writer.WriteElementString("Year", this.c.Formatint(scheduleH[0x24 + idx]));
                                            writer.WriteElementString("Amount", this.c.Formatint(scheduleH[40 + idx]));
                                        }
                                        if (scheduleH[0x25 + idx] != "")
                                        {
                                            writer.WriteElementString("Year", this.c.Formatint(scheduleH[0x25 + idx]));
                                            writer.WriteElementString("Amount", this.c.Formatint(scheduleH[0x29 + idx]));
                                        }
                                        if (scheduleH[0x26 + idx] != "")
                                        {
                                            writer.WriteElementString("Year", this.c.Formatint(scheduleH[0x26 + idx]));
                                            writer.WriteElementString("Amount", this.c.Formatint(scheduleH[0x2a + idx]));
                                        }
                                        if (scheduleH[0x30 + idx] != "")
                                        {
                                            writer.WriteElementString("Year", this.c.Formatint(scheduleH[0x30 + idx]));
                                            writer.WriteElementString("Amount", this.c.Formatint(scheduleH[0x2f + idx]));
                                        }
                                        writer.WriteEndElement();
                                        writer.WriteElementString("TotalAmount", this.c.Formatint(scheduleH[8 + idx]));
                                        writer.WriteEndElement();
                                        writer.WriteEndElement();
                                        // Items 4 to 6 read offsets +9 to +11, following the Item1
                                        // and TotalAmount values at +5 to +8.
                                        writer.WriteElementString("Item4", this.c.Formatint(scheduleH[9 + idx]));
                                        writer.WriteElementString("Item5", this.c.Formatint(scheduleH[10 + idx]));
                                        writer.WriteElementString("Item6", this.c.Formatint(scheduleH[11 + idx]));
                                        writer.WriteEndElement();
                                        // Part2 items 7 to 13 read offsets 12 to 0x12. Item7 is
                                        // the +12 value that was summed to decide whether any
                                        // ScheduleH is written.
                                        writer.WriteStartElement("Part2");
                                        writer.WriteElementString("Item7", this.c.Formatint(scheduleH[12 + idx]));
                                        writer.WriteElementString("Item8", this.c.Formatint(scheduleH[13 + idx]));
                                        writer.WriteElementString("Item9", this.c.Formatint(scheduleH[14 + idx]));
                                        writer.WriteElementString("Item10", this.c.Formatint(scheduleH[15 + idx]));
                                        writer.WriteElementString("Item11", this.c.Formatint(scheduleH[0x10 + idx]));
                                        writer.WriteElementString("Item12", this.c.Formatint(scheduleH[0x11 + idx]));
                                        writer.WriteElementString("Item13", this.c.Formatint(scheduleH[0x12 + idx]));
                                        writer.WriteEndElement();
                                        writer.WriteEndElement();
                                    }
                                }
                            }
                        }
                    }
                    // ScheduleIE comes from the AnejoIE record, read with encripta false, and its
                    // entries also start at base.DSP. An entry's owner code at +0x55 must fit the
                    // filing status: status "1" with the CO layout accepts "1" or "2"; status "1"
                    // otherwise accepts only "3"; any other status accepts only "1". A first pass
                    // sums +0x4d amounts to decide whether any ScheduleIE is written.
                    total = 0L;
                    found = false;
                    string[] scheduleIE = this.c.BinRecordLectorI(clienteid + base.AnejoIE, this.Servidor);
                    if (scheduleIE != null)
                    {
                        for (int idx = 0; idx < scheduleIE.Length; idx++)
                        {
                            if (base.DSP == scheduleIE[idx])
                            {
                                if (fillingStatus == "1")
                                {
                                    if (this.TipoAnejCO)
                                    {
                                        if (scheduleIE[idx + 0x55] == "1")
                                        {
                                            found = true;
                                        }
                                        if (scheduleIE[idx + 0x55] == "2")
                                        {
                                            found = true;
                                        }
                                    }
                                    else if (scheduleIE[idx + 0x55] == "3")
                                    {
                                        found = true;
                                    }
                                }
                                else if (scheduleIE[idx + 0x55] == "1")
                                {
                                    found = true;
                                }
                                if (found)
                                {
                                    total += this.c.tranformacadealong(scheduleIE[idx + 0x4d]);
                                }
                            }
                        }
                        found = false;
                        if (total > 0L)
                        {
                            found = true;
                        }
                        if (found)
                        {
                            for (int idx = 0; idx < scheduleIE.Length; idx++)
                            {
                                if (base.DSP == scheduleIE[idx])
                                {
                                    // The second pass resets found for every entry, so each
                                    // matching entry becomes its own ScheduleIE element.
                                    found = false;
                                    if (fillingStatus == "1")
                                    {
                                        if (this.TipoAnejCO)
                                        {
                                            if (scheduleIE[idx + 0x55] == "1")
                                            {
                                                found = true;
                                            }
                                            if (scheduleIE[idx + 0x55] == "2")
                                            {
                                                found = true;
                                            }
                                        }
                                        else if (scheduleIE[idx + 0x55] == "3")
                                        {
                                            found = true;
                                        }
                                    }
                                    else if (scheduleIE[idx + 0x55] == "1")
                                    {
                                        found = true;
                                    }
                                    if (found)
                                    {
                                        writer.WriteStartElement("ScheduleIE");
                                        // FillIn maps the owner code: "1" TaxPayer, "2" Spouse,
                                        // "3" Both.
                                        if (scheduleIE[idx + 0x55] == "1")
                                        {
                                            str = "TaxPayer";
                                        }
                                        if (scheduleIE[idx + 0x55] == "2")
                                        {
                                            str = "Spouse";
                                        }
                                        if (scheduleIE[idx + 0x55] == "3")
                                        {
                                            str = "Both";
                                        }
                                        writer.WriteElementString("FillIn", str);
                                        writer.WriteStartElement("Part1");
                                        // Part1 items read offsets +1 to +11 mostly in order, with
                                        // some second columns taken from distant offsets, such as
                                        // +80 for Item10 and +0x17 for Item11.
                                        writer.WriteElementString("Item1", this.c.Formatint(scheduleIE[idx + 1]));
                                        writer.WriteElementString("Item2", this.c.Formatint(scheduleIE[idx + 2]));
                                        writer.WriteElementString("Item3", this.c.Formatint(scheduleIE[idx + 3]));
                                        writer.WriteElementString("Item4", this.c.Formatint(scheduleIE[idx + 4]));
                                        writer.WriteElementString("Item5", this.c.Formatint(scheduleIE[idx + 5]));
                                        writer.WriteElementString("Item6", this.c.Formatint(scheduleIE[idx + 6]));
                                        writer.WriteStartElement("Item7");
                                        writer.WriteElementString("ColumnA", this.c.Formatint(scheduleIE[idx + 7]));
                                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleIE[idx + 8]));
                                        writer.WriteEndElement();
                                        writer.WriteElementString("Item8", this.c.Formatint(scheduleIE[idx + 9]));
                                        writer.WriteElementString("Item9", this.c.Formatint(scheduleIE[idx + 0x3a]));
                                        writer.WriteStartElement("Item10");
                                        writer.WriteElementString("ColumnA", this.c.Formatint(scheduleIE[idx + 10]));
                                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleIE[idx + 80]));
                                        writer.WriteEndElement();
                                        writer.WriteStartElement("Item11");
                                        writer.WriteElementString("ColumnA", this.c.Formatint(scheduleIE[idx + 11]));
                                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleIE[idx + 0x17]));
                                        writer.WriteEndElement();
                                        writer.WriteEndElement();
                                        writer.WriteStartElement("Part2");
                                        // Part2 items read offsets +13 up to +0x4e. Many column
                                        // pairs are stored out of order, for example Item3A
                                        // ColumnA at +0x1c and ColumnB at +0x1b, so match offsets
                                        // one by one when changing them.
                                        writer.WriteElementString("Item1", this.c.Formatint(scheduleIE[idx + 13]));
                                        writer.WriteElementString("Item2A", this.c.Formatint(scheduleIE[idx + 14]));
                                        writer.WriteElementString("Item2B", this.c.Formatint(scheduleIE[idx + 15]));
                                        writer.WriteStartElement("Item2C");
                                        writer.WriteElementString("ColumnA", this.c.Formatint(scheduleIE[idx + 0x10]));
                                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleIE[idx + 0x11]));
                                        writer.WriteEndElement();
                                        writer.WriteStartElement("Item2D");
                                        writer.WriteElementString("ColumnA", this.c.Formatint(scheduleIE[idx + 0x12]));
                                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleIE[idx + 0x13]));
                                        writer.WriteEndElement();
                                        writer.WriteStartElement("Item2E");
                                        writer.WriteElementString("ColumnA", this.c.Formatint(scheduleIE[idx + 20]));
                                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleIE[idx + 0x15]));
                                        writer.WriteEndElement();
                                        writer.WriteStartElement("Item2F");
                                        writer.WriteElementString("ColumnA", this.c.Formatint(scheduleIE[idx + 0x16]));
                                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleIE[idx + 0x17]));
                                        writer.WriteEndElement();
                                        writer.WriteStartElement("Item2G");
                                        writer.WriteElementString("ColumnA", this.c.Formatint(scheduleIE[idx + 0x18]));
                                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleIE[idx + 0x19]));
                                        writer.WriteEndElement();
                                        writer.WriteElementString("Item2H", this.c.Formatint(scheduleIE[idx + 0x1a]));
                                        writer.WriteStartElement("Item3A");
                                        writer.WriteElementString("ColumnA", this.c.Formatint(scheduleIE[idx + 0x1c]));
                                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleIE[idx + 0x1b]));
                                        writer.WriteEndElement();
                                        writer.WriteStartElement("Item3B");
                                        writer.WriteElementString("ColumnA", this.c.Formatint(scheduleIE[idx + 0x1f]));
                                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleIE[idx + 0x1d]));
                                        writer.WriteEndElement();
                                        writer.WriteElementString("Item3C", this.c.Formatint(scheduleIE[idx + 0x20]));
                                        writer.WriteStartElement("Item4");
                                        writer.WriteElementString("ColumnA", this.c.Formatint(scheduleIE[idx + 0x21]));
                                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleIE[idx + 30]));
                                        writer.WriteEndElement();
                                        writer.WriteStartElement("Item5");
                                        writer.WriteElementString("ColumnA", this.c.Formatint(scheduleIE[idx + 0x22]));
                                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleIE[idx + 0x23]));
                                        writer.WriteEndElement();
                                        writer.WriteStartElement("Item6");
                                        writer.WriteElementString("ColumnA", this.c.Formatint(scheduleIE[idx + 0x26]));
                                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleIE[idx + 0x24]));
                                        writer.WriteEndElement();
                                        writer.WriteElementString("Item7", this.c.Formatint(scheduleIE[idx + 0x27]));
                                        writer.WriteStartElement("Item8");
                                        writer.WriteElementString("ColumnA", this.c.Formatint(scheduleIE[idx + 40]));
                                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleIE[idx + 0x25]));
                                        writer.WriteEndElement();
                                        writer.WriteStartElement("Item9");
                                        writer.WriteElementString("ColumnA", this.c.Formatint(scheduleIE[idx + 0x29]));
                                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleIE[idx + 0x2b]));
                                        writer.WriteEndElement();
                                        writer.WriteElementString("Item10", this.c.Formatint(scheduleIE[idx + 0x2a]));
                                        writer.WriteStartElement("Item11");
                                        writer.WriteElementString("ColumnA", this.c.Formatint(scheduleIE[idx + 0x2c]));
                                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleIE[idx + 0x2d]));
                                        writer.WriteEndElement();
                                        writer.WriteElementString("Item12", this.c.Formatint(scheduleIE[idx + 0x2e]));
                                        writer.WriteStartElement("Item13");
                                        writer.WriteElementString("ColumnA", this.c.Formatint(scheduleIE[idx + 0x30]));
                                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleIE[idx + 0x2f]));
                                        writer.WriteEndElement();
                                        writer.WriteElementString("Item14", this.c.Formatint(scheduleIE[idx + 50]));
                                        writer.WriteStartElement("Item15");
                                        writer.WriteElementString("ColumnA", this.c.Formatint(scheduleIE[idx + 0x33]));
                                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleIE[idx + 0x31]));
                                        writer.WriteEndElement();
                                        writer.WriteElementString("Item16", this.c.Formatint(scheduleIE[idx + 0x34]));
                                        writer.WriteElementString("Item17", this.c.Formatint(scheduleIE[idx + 0x36]));
                                        writer.WriteStartElement("Item18");
                                        writer.WriteElementString("ColumnA", this.c.Formatint(scheduleIE[idx + 0x37]));
                                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleIE[idx + 0x35]));
                                        writer.WriteEndElement();
                                        writer.WriteElementString("Item19", this.c.Formatint(scheduleIE[idx + 0x38]));
                                        writer.WriteElementString("Item20", this.c.Formatint(scheduleIE[idx + 60]));
                                        writer.WriteElementString("Item21", this.c.Formatint(scheduleIE[idx + 0x3d]));
                                        writer.WriteElementString("Item22", this.c.Formatint(scheduleIE[idx + 0x3e]));
                                        writer.WriteElementString("Item23", this.c.Formatint(scheduleIE[idx + 0x3f]));
                                        writer.WriteElementString("Item24", this.c.Formatint(scheduleIE[idx + 0x40]));
                                        writer.WriteElementString("Item25", this.c.Formatint(scheduleIE[idx + 0x41]));
                                        writer.WriteElementString("Item26", this.c.Formatint(scheduleIE[idx + 0x42]));
                                        writer.WriteStartElement("Item27");
                                        writer.WriteElementString("ColumnA", this.c.Formatint(scheduleIE[idx + 0x43]));
                                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleIE[idx + 0x39]));
                                        writer.WriteEndElement();
                                        writer.WriteElementString("Item28", this.c.Formatint(scheduleIE[idx + 0x45]));
                                        writer.WriteStartElement("Item29");
                                        writer.WriteElementString("ColumnA", this.c.Formatint(scheduleIE[idx + 0x47]));
                                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleIE[idx + 0x46]));
                                        writer.WriteEndElement();
                                        writer.WriteElementString("Item30", this.c.Formatint(scheduleIE[idx + 0x48]));
                                        writer.WriteElementString("Item31", this.c.Formatint(scheduleIE[idx + 0x49]));
                                        writer.WriteStartElement("Item32");
                                        writer.WriteElementString("ColumnA", this.c.Formatint(scheduleIE[idx + 0x44]));
                                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleIE[idx + 0x4c]));
                                        writer.WriteEndElement();
                                        writer.WriteStartElement("Item33");
                                        writer.WriteElementString("ColumnA", this.c.Formatint(scheduleIE[idx + 0x4a]));
                                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleIE[idx + 0x4e]));
                                        writer.WriteEndElement();
                                        writer.WriteStartElement("Item34");
                                        writer.WriteElementString("ColumnA", this.c.Formatint(scheduleIE[idx + 0x4b]));
                                        writer.WriteElementString("ColumnB", this.c.Formatint(scheduleIE[idx + 0x3b]));
                                        writer.WriteEndElement();
                                        writer.WriteEndElement();
                                        writer.WriteStartElement("Part3");
                                        // Part3 Item1 at +0x4d is the amount that the first pass
                                        // summed; Item2 is +0x4f.
                                        writer.WriteElementString("Item1", this.c.Formatint(scheduleIE[idx + 0x4d]));
                                        writer.WriteElementString("Item2", this.c.Formatint(scheduleIE[idx + 0x4f]));
                                        writer.WriteEndElement();
                                        writer.WriteEndElement();
                                    }
                                }
                            }
                        }
                    }
                    // W2 blocks: w2Index advances one slot at a time over the whole record, and
                    // every slot equal to base.DSP starts an entry. Its fields reach offset +0x44,
                    // so each marker needs that many slots after it.
                    int w2Index = 0;
                    if (w2Data != null)
                    {
                        while (w2Index < w2Data.Length)
                        {
                            if (w2Data[w2Index] == base.DSP)
                            {
                                writer.WriteStartElement("W2");
                                str = "";
                                writer.WriteElementString("FirstName", w2Data[w2Index + 0x12]);
                                writer.WriteElementString("SurName", w2Data[w2Index + 0x27]);
                                // Addresses join four parts (employee) or five parts (employer)
                                // with spaces. Dots are deleted from the first part but turned
                                // into spaces in the others, so "Apt.4" becomes "Apt4" as a first
                                // part and "Apt 4" elsewhere.
                                writer.WriteElementString("EmployeesMailingAddress", w2Data[w2Index + 0x10].Replace(".", "") + " " + w2Data[w2Index + 0x11].Replace(".", " ") + " " + w2Data[w2Index + 0x13].Replace(".", " ") + " " + w2Data[w2Index + 0x16].Replace(".", " "));
                                writer.WriteElementString("EmployersName", w2Data[w2Index + 0x18]);
                                writer.WriteElementString("EmployersMailingAddress", w2Data[w2Index + 0x19].Replace(".", "") + " " + w2Data[w2Index + 0x1a].Replace(".", " ") + " " + w2Data[w2Index + 0x1b].Replace(".", " ") + " " + w2Data[w2Index + 0x2c].Replace(".", " ") + " " + w2Data[w2Index + 0x2d].Replace(".", " "));
                                writer.WriteElementString("EmployersTelephoneNumber", w2Data[w2Index + 0x1d]);
                                str = this.fc.fConviertedd_mm_YYaCCYY_MM_DDE(w2Data[w2Index + 0x1f], Ano);
                                if (str != "")
                                {
                                    writer.WriteElementString("CeaseOfOperationsDate", str);
                                }
                                writer.WriteElementString("ControlNumber", w2Data[w2Index + 0x26]);
                                // Social security and employer identification numbers lose their
                                // hyphens before writing.
                                writer.WriteElementString("SocialSecurityNo", w2Data[w2Index + 1].Replace("-", ""));
                                // CivilStatus is "M" whenever the questionnaire set married, and
                                // "S" otherwise, the same for every W2 entry.
                                if (married)
                                {
                                    str = "M";
                                }
                                else
                                {
                                    str = "S";
                                }
                                writer.WriteElementString("CivilStatus", str);
                                str = "";
                                writer.WriteElementString("EmployersIdentNo", w2Data[w2Index + 0x20].Replace("-", ""));
                                // The pension date joins offsets +0x3a, +0x39 and +30, and is left
                                // out when the conversion is empty.
                                str = this.fc.fConviertedd_mm_YYaCCYY_MM_DDE(w2Data[w2Index + 0x3a] + "-" + w2Data[w2Index + 0x39] + "-" + w2Data[w2Index + 30], Ano);
                                if (str != "")
                                {
                                    writer.WriteElementString("PensionDate", str);
                                }
                                // Amounts go through Formatint. Total comes from +0x33 rather than
                                // being summed from the wage, commission, allowance and tip slots.
                                writer.WriteElementString("CostOfPensionorAnnuity", this.c.Formatint(w2Data[w2Index + 20]));
                                writer.WriteElementString("CostEmployeerHealthCoverage", this.c.Formatint(w2Data[w2Index + 0x1c]));
                                writer.WriteElementString("CharitableContributions", this.c.Formatint(w2Data[w2Index + 0x29]));
                                writer.WriteElementString("Wages", this.c.Formatint(w2Data[w2Index + 2]));
                                writer.WriteElementString("Commissions", this.c.Formatint(w2Data[w2Index + 3]));
                                writer.WriteElementString("Allowances", this.c.Formatint(w2Data[w2Index + 4]));
                                writer.WriteElementString("Tips", this.c.Formatint(w2Data[w2Index + 5]));
                                writer.WriteElementString("Total", this.c.Formatint(w2Data[w2Index + 0x33]));
                                writer.WriteElementString("ReimbursedExpenses", this.c.Formatint(w2Data[w2Index + 6]));
                                writer.WriteElementString("TaxWithheld", this.c.Formatint(w2Data[w2Index + 7]));
                                writer.WriteElementString("RetirementFund", this.c.Formatint(w2Data[w2Index + 8]));
                                writer.WriteElementString("ContributionsToCODA", this.c.Formatint(w2Data[w2Index + 9]));
                                writer.WriteElementString("SalariesUnderAct324", this.c.Formatint(w2Data[w2Index + 10]));
                                writer.WriteElementString("DuplicateYourMoneyProgram", this.c.Formatint(w2Data[w2Index + 0x17]));
                                writer.WriteElementString("SocialSecurityWages", this.c.Formatint(w2Data[w2Index + 0x21]));
                                writer.WriteElementString("SocialSecurityTaxWithheld", this.c.Formatint(w2Data[w2Index + 11]));
                                writer.WriteElementString("MedicareWagesAndTips", this.c.Formatint(w2Data[w2Index + 0x15]));
                                writer.WriteElementString("MedicareTaxWithheld", this.c.Formatint(w2Data[w2Index + 12]));
                                writer.WriteElementString("SocialSecurityTips", this.c.Formatint(w2Data[w2Index + 13]));
                                writer.WriteElementString("UncollectedSocialSecurityTaxOnTips", this.c.Formatint(w2Data[w2Index + 14]));
                                writer.WriteElementString("UncollectedMedicareTaxOnTips", this.c.Formatint(w2Data[w2Index + 15]));
                                writer.WriteElementString("CostOrLivingAllowance", this.c.Formatint(w2Data[w2Index + 0x17]));
                                // PensionIncome is "Y" when any of +0x23, +0x3e or +0x44 is "1".
                                // FederalIncome is "Y" when +0x24 or +0x3e is "1", so a "1" at
                                // +0x3e makes both "Y".
                                str = "N";
                                if (w2Data[0x23 + w2Index] == "1")
                                {
                                    str = "Y";
                                }
                                if (w2Data[0x3e + w2Index] == "1")
                                {
                                    str = "Y";
                                }
                                if (w2Data[0x44 + w2Index] == "1")
                                {
                                    str = "Y";
                                }
                                writer.WriteElementString("PensionIncome", str);
                                str = "N";
                                if (w2Data[0x24 + w2Index] == "1")
                                {
                                    str = "Y";
                                }
                                if (w2Data[0x3e + w2Index] == "1")
                                {
                                    str = "Y";
                                }
                                writer.WriteElementString("FederalIncome", str);
                                writer.WriteEndElement();
                            }
                            w2Index++;
                        }
                    }
                    // The treasury block here has five empty parts.
                    writer.WriteStartElement("DeptTreasuryUseOnly");
                    writer.WriteElementString("UserPart1", "");
                    writer.WriteElementString("UserPart2", "");
                    writer.WriteElementString("UserPart3", "");
                    writer.WriteElementString("UserPart4", "");
                    writer.WriteElementString("UserPart5", "");
                    writer.WriteEndElement();
                    // tranformacadeainte of pagoaefectuarElectr chooses the Payment form. Above
                    // zero, the bank properties are written, with Amount through FormatDeci and
                    // the date and time as stored. Zero or less writes placeholders.
                    int payment = this.c.tranformacadeainte(this.marf1);
                    if (payment > 0)
                    {
                        writer.WriteStartElement("Payment");
                        // The two names are joined with one space, so two empty names give " ".
                        writer.WriteElementString("AccountInNameOf", this.cuentaANOMBREDE + " " + this.cuentaANOMBREDEY);
                        writer.WriteElementString("AccountNo", this.Numerodesucuenta);
                        writer.WriteElementString("RouteNo", this.Numeroderuta);
                        // The account type defaults to Checks; only "2" changes it to Savings.
                        str = "Checks";
                        if (this.TipocuentaCheke1aorro2 == "1")
                        {
                            str = "Checks";
                        }
                        if (this.TipocuentaCheke1aorro2 == "2")
                        {
                            str = "Savings";
                        }
                        writer.WriteElementString("AccountType", str);
                        writer.WriteElementString("Amount", this.c.FormatDeci(this.marf1));
                        writer.WriteElementString("TransId", "");
                        writer.WriteElementString("RecId", "");
                        writer.WriteElementString("PaymentDate", this.marf);
                        writer.WriteElementString("PaymentTime", this.marfhh);
                        writer.WriteEndElement();
                    }
                    else
                    {
                        // The no-payment block keeps every child: a single-space name, "Checks",
                        // Amount "0.00", and empty bank, id, date and time values.
                        writer.WriteStartElement("Payment");
                        writer.WriteElementString("AccountInNameOf", " ");
                        writer.WriteElementString("AccountNo", "");
                        writer.WriteElementString("RouteNo", "");
                        str = "Checks";
                        writer.WriteElementString("AccountType", str);
                        writer.WriteElementString("Amount", "0.00");
                        writer.WriteElementString("TransId", "");
                        writer.WriteElementString("RecId", "");
                        writer.WriteElementString("PaymentDate", "");
                        writer.WriteElementString("PaymentTime", "");
                        writer.WriteEndElement();
                    }
                    // Closes the n1 root opened at the start.
                    writer.WriteEndElement();
                    writer.Flush();
                    writer.Close();
                    // Launch runs after Close, as in the credits form. Returning from inside the
                    // using block still disposes the writer.
                    if (this.Prueva)
                    {
                        new lasador_de_programas(achivoaguardar).Launch();
                    }
                    return true;
                }
            }
            catch (Exception)
            {
                // Failures report a fixed message to trampa instead of exception details, then
                // return false. A partly written file may remain at achivoaguardar.
                this.c.trampa("HUBO UN ERROR AL GENERAR EL DOCUMENTO DE RADICACION ELECTRONICA.  FAVOR REVISITAR LAS DIFERENTES PAGINAS DE SU PLANILLA");
                return false;
            }
        }

        public bool TipoAnejB2
        {
            get
            {
                return this.lla3bb;
            }
            set
            {
                this.lla3bb = value;
            }
        }

        public bool TipoAnejC
        {
            get
            {
                return this.lla4;
            }
            set
            {
                this.lla4 = value;
            }
        }

        public bool TipoAnejCH
        {
            get
            {
                return this.lla8;
            }
            set
            {
                this.lla8 = value;
            }
        }

        /// <summary>
        /// Set by Guarda_FormacortaxlmNUEVA from form slot 0x51 on every run, so a caller's value
        /// is replaced before it is read. After the call it reports the layout the last return
        /// used.
        /// </summary>
        public bool TipoAnejCO
        {
            get
            {
                return this.lla6;
            }
            set
            {
                this.lla6 = value;
            }
        }

        public bool TipoAnejH
        {
            get
            {
                return this.lla7;
            }
            set
            {
                this.lla7 = value;
            }
        }

        public bool TipoAnejI
        {
            get
            {
                return this.lla5;
            }
            set
            {
                this.lla5 = value;
            }
        }

        public bool TipoAnejA
        {
            get
            {
                return this.lla1;
            }
            set
            {
                this.lla1 = value;
            }
        }

        public bool TipoAnejA1
        {
            get
            {
                return this.lla2;
            }
            set
            {
                this.lla2 = value;
            }
        }

        public bool TipoAnejB
        {
            get
            {
                return this.lla3;
            }
            set
            {
                this.lla3 = value;
            }
        }

        public bool TipoW2
        {
            get
            {
                return this.lla18;
            }
            set
            {
                this.lla18 = value;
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

        /// <summary>
        /// When true, each generator launches its file through lasador_de_programas after closing
        /// it.
        /// </summary>
        public bool Prueva
        {
            get
            {
                return this.lla18pru;
            }
            set
            {
                this.lla18pru = value;
            }
        }

        /// <summary>
        /// Second argument of every client record read in both generators; set it before calling
        /// either one.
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

        /// <summary>
        /// Deposit choice. The credits form writes bank details for "1" and blank children for "2".
        /// The return treats only "2" as blank and fills from the form record otherwise.
        /// </summary>
        public string ComoReintegra
        {
            get
            {
                return this.mmm44;
            }
            set
            {
                this.mmm44 = value;
            }
        }

        /// <summary>
        /// Written through Formatint as TaxPayment Item4 of the return.
        /// </summary>
        public string BalancependdePago
        {
            get
            {
                return this.mmm3;
            }
            set
            {
                this.mmm3 = value;
            }
        }

        public string Intereses
        {
            get
            {
                return this.mmmm5;
            }
            set
            {
                this.mmmm5 = value;
            }
        }

        public string Recargoypenalis
        {
            get
            {
                return this.mmmm6;
            }
            set
            {
                this.mmmm6 = value;
            }
        }

        public string DeudaContributiva
        {
            get
            {
                return this.mmmm76;
            }
            set
            {
                this.mmmm76 = value;
            }
        }

        /// <summary>
        /// Written through Formatint as UserPart10 in the credits form's treasury block.
        /// </summary>
        public string C65antidadaReintBruto
        {
            get
            {
                return this.m65mmm3;
            }
            set
            {
                this.m65mmm3 = value;
            }
        }

        public string Verciongratis
        {
            get
            {
                return this.mmm1;
            }
            set
            {
                this.mmm1 = value;
            }
        }

        /// <summary>
        /// Feeds the return's Item3A through Formatint and the Payment Amount through FormatDeci.
        /// Its integer conversion through tranformacadeainte chooses between the filled and
        /// placeholder Payment blocks.
        /// </summary>
        public string pagoaefectuarElectr
        {
            get
            {
                return this.marf1;
            }
            set
            {
                this.marf1 = value;
            }
        }

        /// <summary>
        /// Written as stored: AccountNumber in the credits Deposit when ComoReintegra is "1", and
        /// AccountNo in the return's Payment when a positive payment is set.
        /// </summary>
        public string Numerodesucuenta
        {
            get
            {
                return this.marfw1;
            }
            set
            {
                this.marfw1 = value;
            }
        }

        /// <summary>
        /// Written as stored as RouteNo, in the same two places as Numerodesucuenta.
        /// </summary>
        public string Numeroderuta
        {
            get
            {
                return this.mdarfw1;
            }
            set
            {
                this.mdarfw1 = value;
            }
        }

        /// <summary>
        /// First account holder: a separate element in the credits Deposit, and the first half of
        /// the joined name in the return's Payment.
        /// </summary>
        public string cuentaANOMBREDE
        {
            get
            {
                return this.mdaxrfw1;
            }
            set
            {
                this.mdaxrfw1 = value;
            }
        }

        /// <summary>
        /// Second account holder: its own element in the credits Deposit, appended after one space
        /// in the return's Payment.
        /// </summary>
        public string cuentaANOMBREDEY
        {
            get
            {
                return this.mdaxrfw1x;
            }
            set
            {
                this.mdaxrfw1x = value;
            }
        }

        /// <summary>
        /// Code "1" for Checks and "2" for Savings. Other values leave TypeAccount empty in the
        /// credits form but keep the Checks default in the Payment block.
        /// </summary>
        public string TipocuentaCheke1aorro2
        {
            get
            {
                return this.mdaxrfw1xx;
            }
            set
            {
                this.mdaxrfw1xx = value;
            }
        }

        /// <summary>
        /// Written as stored as PaymentDate, only when a positive payment is set.
        /// </summary>
        public string fechapagoarealisar
        {
            get
            {
                return this.marf;
            }
            set
            {
                this.marf = value;
            }
        }

        /// <summary>
        /// Written as the SoftwareId attribute on both roots.
        /// </summary>
        public string TSoftwareIdm
        {
            get
            {
                return this.softwareidm;
            }
            set
            {
                this.softwareidm = value;
            }
        }

        /// <summary>
        /// Written as the DocumentId attribute on both roots.
        /// </summary>
        public string TFormVersion
        {
            get
            {
                return this.formversion;
            }
            set
            {
                this.formversion = value;
            }
        }

        /// <summary>
        /// Written as the SoftwareVersion attribute on both roots.
        /// </summary>
        public string TSoftwareVersion
        {
            get
            {
                return this.softwareversion;
            }
            set
            {
                this.softwareversion = value;
            }
        }

        /// <summary>
        /// Only the exact value "1" fills the Specialist block from the SetupyConfig record. Any
        /// other value, including the empty default, writes the block with blank names and "N"
        /// flags.
        /// </summary>
        public string VercioEspecialist
        {
            get
            {
                return this.mmm1mbc;
            }
            set
            {
                this.mmm1mbc = value;
            }
        }

        public string EstuarioPutoBalance
        {
            get
            {
                return this.mwmmm3;
            }
            set
            {
                this.mwmmm3 = value;
            }
        }
    }
}
