// Stand-in for the postal service's address-verify API that Formadreesstandar calls
// (GET ...?API=Verify&XML=<AddressValidateRequest USERID="..."><Address ID="0">...</Address>
// </AddressValidateRequest>). It answers in the format the form reads, an AddressValidateResponse
// with Address1, Address2, City, State, Zip5 and Zip4, or Error and Description, after putting the
// address it was sent in standard form: upper case without accents or punctuation, standard
// abbreviations, the ZIP code split into Zip5 and Zip4 from the digits sent. Nothing is looked up
// or added. Served by ShippingAPI.ashx.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Text;
using System.Web;
using System.Xml;

namespace EtieStandIn
{
    public class AddressVerify : IHttpHandler
    {
        public bool IsReusable { get { return true; } }

        static readonly Dictionary<string, string> Abbreviations = new Dictionary<string, string>
        {
            { "STREET", "ST" }, { "AVENUE", "AVE" }, { "AVENIDA", "AVE" }, { "ROAD", "RD" }, { "BOULEVARD", "BLVD" },
            { "DRIVE", "DR" }, { "LANE", "LN" }, { "COURT", "CT" }, { "PLACE", "PL" }, { "SQUARE", "SQ" },
            { "TERRACE", "TER" }, { "HIGHWAY", "HWY" }, { "PARKWAY", "PKWY" }, { "CIRCLE", "CIR" },
            { "APARTMENT", "APT" }, { "APARTAMENTO", "APT" }, { "SUITE", "STE" }, { "BUILDING", "BLDG" },
            { "EDIFICIO", "EDIF" }, { "FLOOR", "FL" }, { "ROOM", "RM" }, { "NORTH", "N" }, { "SOUTH", "S" },
            { "EAST", "E" }, { "WEST", "W" }, { "URBANIZACION", "URB" }, { "RESIDENCIAL", "RES" },
            { "CONDOMINIO", "COND" }, { "CARRETERA", "CARR" }, { "BARRIO", "BO" }, { "KILOMETRO", "KM" },
            { "APARTADO", "PO BOX" }
        };

        public void ProcessRequest(HttpContext context)
        {
            context.Response.ContentType = "text/xml";
            var output = new StringBuilder("<?xml version=\"1.0\" encoding=\"UTF-8\"?>");
            using (XmlWriter writer = XmlWriter.Create(output, new XmlWriterSettings { OmitXmlDeclaration = true }))
            {
                var request = new XmlDocument { XmlResolver = null };
                string refusal = null;
                // Read from the raw query: ASP.NET's request validation refuses markup in QueryString.
                var query = HttpUtility.ParseQueryString(context.Request.Url.Query);
                if (query["API"] != "Verify") refusal = "API NOT SUPPORTED.";
                else
                {
                    try { request.LoadXml(query["XML"] ?? ""); }
                    catch (XmlException) { refusal = "MALFORMED REQUEST."; }
                    if (refusal == null && (request.DocumentElement.Name != "AddressValidateRequest"
                        || request.DocumentElement.GetAttribute("USERID").Trim().Length == 0))
                        refusal = "AUTHORIZATION FAILURE.";
                }
                writer.WriteStartElement("AddressValidateResponse");
                if (refusal != null)
                {
                    writer.WriteElementString("Error", "REQUEST REFUSED");
                    writer.WriteElementString("Description", refusal);
                }
                else
                    foreach (XmlElement address in request.DocumentElement.SelectNodes("Address"))
                        Verify(address, writer);
                writer.WriteEndElement();
            }
            context.Response.Write(output.ToString());
        }

        static void Verify(XmlElement address, XmlWriter writer)
        {
            Func<string, string> field = name => address[name] == null ? "" : address[name].InnerText;
            string line1 = Street(field("Address1")), line2 = Street(field("Address2"));
            string city = Plain(field("City"));
            string state = Plain(field("State"));
            if (state == "PUERTO RICO") state = "PR";
            string zip = new string(field("Zip5").Where(char.IsDigit).ToArray());
            string zip4 = new string(field("Zip4").Where(char.IsDigit).ToArray());
            if (zip.Length == 9)
            {
                zip4 = zip.Substring(5);
                zip = zip.Substring(0, 5);
            }
            if (zip4.Length != 4) zip4 = "";

            string error = null;
            if (line1.Length == 0 && line2.Length == 0) error = "ADDRESS NOT FOUND.";
            else if (city.Length == 0) error = "INVALID CITY.";
            else if (state.Length != 2 || !state.All(char.IsLetter)) error = "INVALID STATE CODE.";
            else if (zip.Length != 5) error = "INVALID ZIP CODE.";

            writer.WriteStartElement("Address");
            writer.WriteAttributeString("ID", address.GetAttribute("ID"));
            if (error != null)
            {
                writer.WriteElementString("Error", "ADDRESS NOT VERIFIED");
                writer.WriteElementString("Description", error);
            }
            else
            {
                writer.WriteElementString("Address1", line1);
                writer.WriteElementString("Address2", line2);
                writer.WriteElementString("City", city);
                writer.WriteElementString("State", state);
                writer.WriteElementString("Zip5", zip);
                writer.WriteElementString("Zip4", zip4);
            }
            writer.WriteEndElement();
        }

        // Upper case, plain letters (the form reads the answer one byte a character), no punctuation
        // but # - and /, single spaces.
        static string Plain(string text)
        {
            var plain = new StringBuilder();
            foreach (char c in (text ?? "").Normalize(NormalizationForm.FormD))
            {
                if (CharUnicodeInfo.GetUnicodeCategory(c) == UnicodeCategory.NonSpacingMark) continue;
                char u = char.ToUpperInvariant(c);
                plain.Append(u < 128 && (char.IsLetterOrDigit(u) || u == '#' || u == '-' || u == '/') ? u : ' ');
            }
            return string.Join(" ", plain.ToString().Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries));
        }

        static string Street(string line)
        {
            var words = Plain(line).Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries).ToList();
            var result = new List<string>();
            for (int i = 0; i < words.Count; i++)
            {
                if (words[i] == "P" && i + 2 < words.Count && words[i + 1] == "O" && words[i + 2] == "BOX") { result.Add("PO BOX"); i += 2; }
                else if (words[i] == "POST" && i + 2 < words.Count && words[i + 1] == "OFFICE" && words[i + 2] == "BOX") { result.Add("PO BOX"); i += 2; }
                else
                {
                    string abbreviation;
                    result.Add(Abbreviations.TryGetValue(words[i], out abbreviation) ? abbreviation : words[i]);
                }
            }
            return string.Join(" ", result);
        }
    }
}
