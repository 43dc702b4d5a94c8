/*
 * The writer of the long individual form that the e-file screen (Efile4, the module's xL) calls
 * once it has filled in the settings of ClassXLMLARGA.cs. It writes the root and attributes of the
 * other long-form writers (Class1xlmcorp), the taxpayer's IndividualInfo from the header array as
 * the short form writes it (ClassXLmcorta), and the refund as TaxRefund Item1.
 */
using System;
using System.Xml;
namespace Garmebex
{
    public partial class ClassXLMLARGA
    {
        /// <summary>
        /// Writes the long form to achivoaguardar from heding (slots up to 0x8f are read; 0x1c and
        /// 0x2e must not be null) and the settings. When Prueva is on, the file is opened
        /// afterwards. Returns true, or reports the error through trampa and returns false.
        /// </summary>
        public bool Guarda_FormaLargaxlm(string achivoaguardar, string clienteid, string[] heding, string Ano)
        {
            try
            {
                XmlWriterSettings xws = new XmlWriterSettings();
                xws.Indent = true;
                xws.OmitXmlDeclaration = false;
                xws.ConformanceLevel = ConformanceLevel.Document;
                xws.NewLineOnAttributes = true;
                xws.Encoding = System.Text.Encoding.UTF8;
                string str = "";
                using (XmlWriter writer = XmlWriter.Create(achivoaguardar, xws))
                {
                    EscritorEfile.Raiz(writer, "PR482_2011", "http://Hac.ETie.Tax.schemas2011.LongForm", TSoftwareIdm, TSoftwareVersion, TFormVersion, Verciongratis);

                    writer.WriteStartElement("IndividualInfo");
                    writer.WriteElementString("DeseasedDuringTheYear", heding[0x26] == "1" || heding[0x45] == "1" ? "Y" : "N");
                    if (heding[0x26] == "1" || heding[0x45] == "1")
                    {
                        if (heding[0x26] == "1")
                        {
                            str = fc.fConviertedd_mm_YYaCCYY_MM_DDE(heding[0x34] + "-" + heding[0x35] + "-" + heding[0x36], Ano);
                        }
                        if (heding[0x45] == "1")
                        {
                            str = fc.fConviertedd_mm_YYaCCYY_MM_DDE(heding[0x8d] + "-" + heding[0x8e] + "-" + heding[0x8f], Ano);
                        }
                        if (str != "")
                        {
                            writer.WriteElementString("DeseasedDate", str);
                        }
                        str = heding[0x45] == "1" ? "Spouse" : "Taxpayer";
                    }
                    writer.WriteElementString("DeseasedPerson", str);
                    writer.WriteElementString("Amended", heding[0x24] == "1" ? "" : "N");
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
                    writer.WriteElementString("ZipCode", c.FormatZZ(heding[6] + "-" + heding[0x53]));
                    writer.WriteElementString("Sex", heding[0x33] == "1" ? "M" : "F");
                    writer.WriteElementString("TaxPayersDateofBirth", fc.fConviertedd_mm_YYaCCYY_MM_DDE(heding[0x2a] + "-" + heding[0x29] + "-" + heding[40], Ano));
                    str = fc.fConviertedd_mm_YYaCCYY_MM_DDE(heding[0x31] + "-" + heding[0x30] + "-" + heding[0x2f], Ano);
                    if (str != "")
                    {
                        writer.WriteElementString("SpousesDateofBirth", str);
                    }
                    writer.WriteElementString("SpouseFirstName", heding[0x2b]);
                    writer.WriteElementString("SpouseInitial", heding[0x3b]);
                    writer.WriteElementString("SpouseLastName", heding[0x2c]);
                    writer.WriteElementString("SpouseSecondLastName", heding[0x2d]);
                    str = "";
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
                    writer.WriteElementString("HomeAddressZipCode", c.FormatZZ(heding[3] + "-" + heding[0x54]));
                    str = heding[1] + "-" + heding[0x19];
                    writer.WriteElementString("HomeTelephone", str == "-" ? "" : str);
                    str = heding[2] + "-" + heding[0x1a];
                    writer.WriteElementString("OfficeTelephone", str == "-" ? "" : str);
                    writer.WriteElementString("ChangeofAddress", heding[30] == "1" ? "Y" : "N");
                    writer.WriteElementString("ReturnLanguage", heding[0x20] == "1" ? "S" : "E");
                    writer.WriteElementString("EmailAddress", c.formatearEmail(heding[0x1b]));
                    // The address formats of the header's slot 130, "1" to "9"; any other value is
                    // the last, as "10" is.
                    string[] formatos = { "Rural HC", "Rural RR", "PO Box", "Urbanizacion", "Direccion Dos Lineas", "Condominio", "Residencial", "Edificio", "Correo Privado PMB" };
                    int formato = Array.IndexOf(new[] { "1", "2", "3", "4", "5", "6", "7", "8", "9" }, heding[130]);
                    writer.WriteElementString("PostalAddressFormat", formato < 0 ? "Ninguno De Los Anteriores" : formatos[formato]);
                    writer.WriteEndElement();

                    writer.WriteStartElement("TaxRefund");
                    writer.WriteElementString("Item1", c.Formatint(CantidadaReintNeto));
                    writer.WriteEndElement();

                    writer.WriteEndElement();
                }
                if (Prueva)
                {
                    new automlib.lasador_de_programas(achivoaguardar).Launch();
                }
                return true;
            }
            catch (Exception y)
            {
                c.trampa(1, y.Message);
                return false;
            }
        }
    }
}
