/*
 * The opening that the e-file writers of the long form and of the entity returns share: the root
 * with the software settings, and the entity returns' ReturnHeader.
 */
using System.Xml;
namespace Garmebex
{
    static class EscritorEfile
    {
        /// <summary>Opens the root (left open for the caller) with the software settings and the xsi namespace.</summary>
        public static void Raiz(XmlWriter writer, string raiz, string ns, string TSoftwareIdm, string TSoftwareVersion, string TFormVersion, string Verciongratis)
        {
            writer.WriteStartElement("n1", raiz, ns);
            writer.WriteAttributeString("SoftwareId", TSoftwareIdm);
            writer.WriteAttributeString("SoftwareVersion", TSoftwareVersion);
            writer.WriteAttributeString("DocumentId", TFormVersion);
            writer.WriteAttributeString("FreeTaxForm", Verciongratis);
            writer.WriteAttributeString("xmlns", "xsi", null, "http://www.w3.org/2001/XMLSchema-instance");
        }

        /// <summary>The entity's ReturnHeader: the year, the employer id, name and postal address from heding, the preparer type, the IP address and the payment date in efs.</summary>
        public static void EncabezadoEntidad(XmlWriter writer, string Ano, string[] heding, string TipopreparadorEsp1ind2, string ipsdresss, automlib.Efiledataextra efs)
        {
            writer.WriteStartElement("ReturnHeader");
            writer.WriteElementString("TaxYear", Ano);
            writer.WriteElementString("EmployerIdNo", heding[10].Replace("-", ""));
            writer.WriteElementString("Name", heding[37]);
            writer.WriteElementString("PostalAddress", heding[4]);
            writer.WriteElementString("PreparerType", TipopreparadorEsp1ind2);
            writer.WriteElementString("IPAddress", ipsdresss);
            writer.WriteElementString("PaymentDate", efs.fechapagoarealisar);
            writer.WriteEndElement();
        }
    }
}
