// Stand-in for the tax agency's e-file web services that the proxies of fenroria call:
// pr/gobierno/hacienda/hws EtieServices (production) and WebReferenceTest CorpEtieServices (the test
// service, which the program also asks to register users). Same XML namespaces, SOAP actions,
// operations, header and types as the proxies; the operations the program calls do their work for
// real on files under ETIE_DATA (prod/ and test/): users are registered, logins give tickets,
// uploaded returns are kept and numbered, and their confirmation numbers are looked up again.
// Result codes are those of ModuleEF's codigoerr1 table. Software vendors are checked against
// App_Data/software.tsv, the agency's list of certified software (or the file ETIE_SOFTWARE names).
// Type members the stand-in never reads are left out: the serializer skips what it does not know.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Security.Cryptography;
using System.Text;
using System.Web;
using System.Web.Services;
using System.Web.Services.Protocols;
using System.Xml;
using System.Xml.Serialization;

namespace EtieStandIn
{
    public class AuthHeader : SoapHeader
    {
        public string SessionKey;
        public string SessionRole;
        public string UserType;
        public string UserName;
        [XmlAnyAttribute] public XmlAttribute[] AnyAttr;
    }

    public class EtieSecurity
    {
        public string SoftwareVendorId;
        public string SoftwareVendorPassword;
        public string SoftwareName;
        public string SoftwareVersion;
        public string SoftwareCertificate;
        public string FormVersion;
        public string UserId;
        public string UserPassword;
    }

    public class Users
    {
        public string Name;
        public string LastName;
        public string SecondLastName;
        public string SocialSecurity;
        public string UserName;
        public string Password;
        public string SoftwareVendorId;
        public string SoftwareVendorPassword;
        public string SoftwareCertificate;
    }

    public class UserPinInformation
    {
        public string TaxPayerSSNo;
        public string SpouseSSNo;
        public string PIN;
        public string Name;
        public string LastName;
        public string SecondLastName;
        public string SocialSecurity;
        public string UserName;
        public string Password;
        public string SoftwareVendorId;
        public string SoftwareVendorPassword;
        public string SoftwareCertificate;
    }

    public class Response
    {
        public string ResponseCode;
        public string ResponseMessage;
        public string ReceiptNumber;
    }

    public class ServiceTicket
    {
        public int ResponseCode;
        public string ResponseMessage;
        public string SessionKey;
        public DateTime Expiration;
        public string SessionRole;
        public string UserType;
        public string UserName;
    }

    // The operations both services share. Store names the data folder: "prod" or "test".
    public abstract class EtieServiceBase : WebService
    {
        public AuthHeader AuthHeaderValue;
        protected abstract string Store { get; }

        [WebMethod]
        public ServiceTicket LoginSofwareProvider(EtieSecurity EtieLogin)
        {
            string softwareId;
            int code = Agency.CheckSoftware(EtieLogin.SoftwareVendorId, EtieLogin.SoftwareVendorPassword, EtieLogin.SoftwareCertificate, EtieLogin.FormVersion, out softwareId);
            if (code != 0) return Agency.Refused(code);
            return Agency.Open(Store, "SoftwareProvider", EtieLogin.SoftwareVendorId, softwareId, null);
        }

        [WebMethod]
        public ServiceTicket Login(EtieSecurity EtieLogin)
        {
            string softwareId;
            int code = Agency.CheckSoftware(EtieLogin.SoftwareVendorId, EtieLogin.SoftwareVendorPassword, EtieLogin.SoftwareCertificate, EtieLogin.FormVersion, out softwareId);
            if (code != 0) return Agency.Refused(code);
            string[] user = Agency.FindUser(Store, EtieLogin.UserId);
            if (user == null) return Agency.Refused(-130);
            if (user[1] != Agency.Hash(EtieLogin.UserPassword)) return Agency.Refused(-101);
            return Agency.Open(Store, "TaxPayer", user[0], softwareId, user[2]);
        }

        [WebMethod]
        [SoapHeader("AuthHeaderValue")]
        public Response Upload(string UploadXmlDocument)
        {
            Session session;
            int code = Agency.CheckSession(Store, AuthHeaderValue, out session);
            if (code == -2102 || (code == 0 && session.Role != "TaxPayer")) code = -129;
            if (code != 0) return Agency.Answer(code);
            return Agency.Keep(Store, session, UploadXmlDocument);
        }

        [WebMethod]
        public Response CitizenRegistration(Users UserInformation)
        {
            Users u = UserInformation;
            return Agency.Register(Store, u.SoftwareVendorId, u.SoftwareVendorPassword, u.SoftwareCertificate,
                u.UserName, u.Password, u.SocialSecurity, Agency.Join(u.Name, u.LastName, u.SecondLastName), null, null);
        }

        [WebMethod]
        public Response CitizenPINRegistration(UserPinInformation UserInformation)
        {
            UserPinInformation u = UserInformation;
            string ssn = Agency.Digits(u.TaxPayerSSNo);
            if (Agency.Digits(u.SocialSecurity) != ssn) return Agency.Answer(-131);
            string pin = (u.PIN ?? "").Trim();
            if (pin.Length == 0 || !pin.All(char.IsLetterOrDigit)) return Agency.Answer(-112901);
            string spouse = Agency.Digits(u.SpouseSSNo);
            if (spouse.Length != 0 && spouse.Length != 9) return Agency.Answer(-112103);
            return Agency.Register(Store, u.SoftwareVendorId, u.SoftwareVendorPassword, u.SoftwareCertificate,
                u.UserName, u.Password, u.TaxPayerSSNo, Agency.Join(u.Name, u.LastName, u.SecondLastName), pin, spouse);
        }
    }

    [WebService(Namespace = Ns)]
    [WebServiceBinding(Name = "EtieServicesSoap", Namespace = Ns)]
    public class EtieServices : EtieServiceBase
    {
        const string Ns = "http://etie.hacienda.gobierno.pr/EtieServices/EtieServices";
        protected override string Store { get { return "prod"; } }

        [WebMethod]
        [SoapHeader("AuthHeaderValue")]
        public Response GetTaxFormConfirmationNumber(int taxyear, string ssn, int Refund, int BalanceTaxDue, string TaxPayerName, int SoftwareId, string XmlTaxFormType)
        {
            return Agency.FindConfirmation(Store, AuthHeaderValue, ssn, TaxPayerName, SoftwareId, XmlTaxFormType);
        }
    }

    [WebService(Namespace = Ns)]
    [WebServiceBinding(Name = "CorpEtieServicesSoap", Namespace = Ns)]
    public class CorpEtieServices : EtieServiceBase
    {
        const string Ns = "http://corpetie.hacienda.gobierno.pr/CorpEtieServices/CorpEtieServices";
        protected override string Store { get { return "test"; } }

        [WebMethod]
        [SoapHeader("AuthHeaderValue")]
        public Response GetTaxFormConfirmationNumber(int taxyear, string ssn, int Refund, int BalanceTaxDue, string CorpName, int SoftwareId)
        {
            return Agency.FindConfirmation(Store, AuthHeaderValue, ssn, CorpName, SoftwareId, null);
        }
    }

    public class Session
    {
        public string Store, Role, UserName, SoftwareId, Ssn;
        public DateTime Expires;
    }

    // The agency's records: users, sessions and kept returns.
    public static class Agency
    {
        // The program tells the taxpayer that the return must be sent within 2 minutes of the login.
        static readonly TimeSpan SessionLife = TimeSpan.FromMinutes(2);
        static readonly Dictionary<string, Session> sessions = new Dictionary<string, Session>();
        static readonly object records = new object();
        const string DateFormat = "MM/dd/yyyy HH:mm:ss";

        static string Folder(string store)
        {
            string root = Environment.GetEnvironmentVariable("ETIE_DATA");
            if (string.IsNullOrEmpty(root)) root = Path.Combine(Path.GetTempPath(), "etie-data");
            string folder = Path.Combine(root, store);
            Directory.CreateDirectory(Path.Combine(folder, "returns"));
            return folder;
        }

        // A table is a text file of tab-separated lines.
        static List<string[]> Rows(string file)
        {
            if (!File.Exists(file)) return new List<string[]>();
            return File.ReadAllLines(file, Encoding.UTF8).Where(l => l.Length > 0 && !l.StartsWith("#")).Select(l => l.Split('\t')).ToList();
        }

        static void Add(string file, params string[] fields)
        {
            File.AppendAllText(file, string.Join("\t", fields.Select(f => (f ?? "").Replace('\t', ' ').Replace('\r', ' ').Replace('\n', ' '))) + "\n", new UTF8Encoding(false));
        }

        static long Next(string store, string counter)
        {
            string file = Path.Combine(Folder(store), counter + ".counter");
            long next = File.Exists(file) ? long.Parse(File.ReadAllText(file).Trim()) + 1 : 1;
            File.WriteAllText(file, next.ToString());
            return next;
        }

        public static string Digits(string text) { return new string((text ?? "").Where(char.IsDigit).ToArray()); }

        public static string Join(params string[] parts) { return string.Join(" ", parts.Where(p => !string.IsNullOrWhiteSpace(p)).Select(p => p.Trim())); }

        // Upper case without accents and with single spaces, so that names compare as a clerk would.
        public static string Plain(string text)
        {
            var plain = new StringBuilder();
            foreach (char c in (text ?? "").Normalize(NormalizationForm.FormD))
                if (CharUnicodeInfo.GetUnicodeCategory(c) != UnicodeCategory.NonSpacingMark) plain.Append(char.ToUpperInvariant(c));
            return string.Join(" ", plain.ToString().Split(new[] { ' ', '\t' }, StringSplitOptions.RemoveEmptyEntries));
        }

        public static string Hash(string password)
        {
            using (var sha = SHA256.Create())
                return BitConverter.ToString(sha.ComputeHash(Encoding.UTF8.GetBytes(password ?? ""))).Replace("-", "");
        }

        public static Response Answer(int code, string receipt = null, string message = null)
        {
            return new Response { ResponseCode = code.ToString(), ResponseMessage = message ?? Message(code), ReceiptNumber = receipt ?? "" };
        }

        public static ServiceTicket Refused(int code)
        {
            return new ServiceTicket { ResponseCode = code, ResponseMessage = Message(code) };
        }

        static string Message(int code)
        {
            switch (code)
            {
                case 0: return "OK";
                case -100: return "Software not authorized for electronic filing.";
                case -101: return "Invalid user name or password.";
                case -102: return "Session has expired.";
                case -103: return "The form is not certified.";
                case -105: return "The software certificate is not valid.";
                case -113: return "A return was already filed electronically for this taxpayer.";
                case -129: return "Invalid Soap Header";
                case -130: return "User not registered.";
                case -131: return "The user's social security number does not match the taxpayer's in the return.";
                case -200: return "Invalid tax form format.";
                case -222: return "An amended return needs an original return filed electronically.";
                case -303: return "Invalid bank routing number.";
                case -903: return "The user name already exists or has fewer than 7 characters.";
                case -906: return "Invalid SoftwareId.";
                case -1003: return "The information required to create the user was sent incorrectly.";
                case -2100: return "XLM submitted not equal to original filed";
                case -2101: return "Social Security not found";
                case -2102: return "Invalid Token information";
                case -112103: return "Invalid social security number.";
                case -112901: return "Invalid PIN.";
                case -112906: return "PIN Already Validated";
                default: return "Error " + code;
            }
        }

        // The certified software list: SoftwareId, VendorId, VendorPassword, Certificate, FormVersion.
        public static int CheckSoftware(string vendorId, string password, string certificate, string formVersion, out string softwareId)
        {
            softwareId = null;
            string file = Environment.GetEnvironmentVariable("ETIE_SOFTWARE");
            if (string.IsNullOrEmpty(file)) file = Path.Combine(HttpRuntime.AppDomainAppPath, "App_Data", "software.tsv");
            var rows = Rows(file).Where(r => r.Length >= 5 && r[1] == vendorId && r[2] == password).ToList();
            if (rows.Count == 0) return -100;
            rows = rows.Where(r => r[3] == certificate).ToList();
            if (rows.Count == 0) return -105;
            if (!string.IsNullOrEmpty(formVersion)) rows = rows.Where(r => r[4] == formVersion).ToList();
            if (rows.Count == 0) return -103;
            softwareId = rows[0][0];
            return 0;
        }

        public static ServiceTicket Open(string store, string role, string userName, string softwareId, string ssn)
        {
            var session = new Session { Store = store, Role = role, UserName = userName, SoftwareId = softwareId, Ssn = ssn, Expires = DateTime.Now + SessionLife };
            string key = Guid.NewGuid().ToString("N");
            lock (sessions) sessions[key] = session;
            return new ServiceTicket
            {
                ResponseCode = 0, ResponseMessage = Message(0), SessionKey = key, Expiration = session.Expires,
                SessionRole = role, UserType = role, UserName = userName
            };
        }

        // 0, or -2102 when the header names no session of this service, or -102 when it expired.
        public static int CheckSession(string store, AuthHeader header, out Session session)
        {
            session = null;
            if (header == null || header.SessionKey == null) return -2102;
            lock (sessions) sessions.TryGetValue(header.SessionKey, out session);
            if (session == null || session.Store != store || session.UserName != header.UserName) return -2102;
            if (DateTime.Now > session.Expires)
            {
                lock (sessions) sessions.Remove(header.SessionKey);
                return -102;
            }
            return 0;
        }

        // users: UserName, password hash, SSN, name, receipt, PIN, spouse SSN, date.
        public static string[] FindUser(string store, string userName)
        {
            lock (records)
                return Rows(Path.Combine(Folder(store), "users.tsv")).FirstOrDefault(u => string.Equals(u[0], (userName ?? "").Trim(), StringComparison.OrdinalIgnoreCase));
        }

        public static Response Register(string store, string vendorId, string vendorPassword, string certificate,
            string userName, string password, string ssn, string name, string pin, string spouseSsn)
        {
            string softwareId;
            int code = CheckSoftware(vendorId, vendorPassword, certificate, null, out softwareId);
            if (code != 0) return Answer(code);
            ssn = Digits(ssn);
            if (ssn.Length != 9) return Answer(-112103);
            userName = (userName ?? "").Trim();
            if (name.Length == 0 || userName.Length == 0 || string.IsNullOrEmpty(password)) return Answer(-1003);
            if (userName.Length < 7) return Answer(-903);
            lock (records)
            {
                string file = Path.Combine(Folder(store), "users.tsv");
                var users = Rows(file);
                if (users.Any(u => string.Equals(u[0], userName, StringComparison.OrdinalIgnoreCase))) return Answer(-903);
                if (pin != null && users.Any(u => u[5] == pin)) return Answer(-112906);
                string receipt = "R" + DateTime.Now.Year + Next(store, "receipt").ToString("D8");
                Add(file, userName, Hash(password), ssn, Plain(name), receipt, pin, spouseSsn, DateTime.Now.ToString(DateFormat, CultureInfo.InvariantCulture));
                return Answer(0, receipt, "User " + userName + " registered.");
            }
        }

        // Form kind of a return, from its document type, or of a TaxFormType value from its name or number.
        static string Kind(string text)
        {
            string t = (text ?? "").ToLowerInvariant();
            if (t.Contains("cred") || t == "0") return "credit";
            if (t.Contains("short") || t.Contains("cort") || t == "1") return "short";
            if (t.Contains("long") || t.Contains("larg") || t == "2") return "long";
            return null;
        }

        static string First(XmlDocument doc, string name)
        {
            XmlNode node = doc.SelectSingleNode("//*[local-name()='" + name + "']");
            return node == null ? "" : node.InnerText.Trim();
        }

        static bool RoutingNumberValid(string route)
        {
            if (route.Length != 9 || !route.All(char.IsDigit)) return false;
            int[] d = route.Select(c => c - '0').ToArray();
            return (3 * (d[0] + d[3] + d[6]) + 7 * (d[1] + d[4] + d[7]) + d[2] + d[5] + d[8]) % 10 == 0;
        }

        // returns: confirmation number, SSN, kind, taxpayer name, filed at, user, document type.
        public static Response Keep(string store, Session session, string xml)
        {
            var doc = new XmlDocument { XmlResolver = null };
            try { doc.LoadXml(xml ?? ""); }
            catch (XmlException) { return Answer(-200); }
            string ssn = Digits(First(doc, "SocialSecurityNo"));
            if (ssn.Length != 9) return Answer(-200);
            if (ssn != session.Ssn) return Answer(-131);
            string softwareId = doc.DocumentElement.GetAttribute("SoftwareId");
            if (softwareId.Length > 0 && softwareId != session.SoftwareId) return Answer(-906);
            foreach (XmlNode route in doc.SelectNodes("//*[local-name()='RouteNo']"))
                if (route.InnerText.Trim().Length > 0 && !RoutingNumberValid(route.InnerText.Trim())) return Answer(-303);
            string type = doc.DocumentElement.NamespaceURI + " " + doc.DocumentElement.LocalName;
            string kind = Kind(type) ?? "long";
            string amended = First(doc, "Amended").ToUpperInvariant();
            bool amendment = amended == "Y" || amended == "S" || amended == "1" || amended == "TRUE";
            string name = Plain(Join(First(doc, "FirstName"), First(doc, "Initial"), First(doc, "LastName"), First(doc, "SecondLastName")));
            lock (records)
            {
                string folder = Folder(store);
                string file = Path.Combine(folder, "returns.tsv");
                bool filed = Rows(file).Any(r => r[1] == ssn && r[2] == kind);
                if (filed && !amendment) return Answer(-113);
                if (!filed && amendment) return Answer(-222);
                string number = DateTime.Now.Year + Next(store, "confirmation").ToString("D8");
                string at = DateTime.Now.ToString(DateFormat, CultureInfo.InvariantCulture);
                File.WriteAllText(Path.Combine(folder, "returns", number + ".xml"), xml, new UTF8Encoding(false));
                Add(file, number, ssn, kind, name, at, session.UserName, type);
                return Answer(0, number, at);
            }
        }

        // Finds the latest kept return of the SSN (and form kind, when given) for a logged-in caller.
        // The name must be the one filed; the year and amounts are not in the kept documents in a
        // form common to every return, so they are not compared.
        public static Response FindConfirmation(string store, AuthHeader header, string ssn, string name, int softwareId, string formType)
        {
            Session session;
            int code = CheckSession(store, header, out session);
            if (code != 0) return Answer(code);
            if (softwareId.ToString() != session.SoftwareId) return Answer(-906);
            string kind = Kind(formType);
            ssn = Digits(ssn);
            string[] kept;
            lock (records)
                kept = Rows(Path.Combine(Folder(store), "returns.tsv")).LastOrDefault(r => r[1] == ssn && (kind == null || r[2] == kind));
            if (kept == null) return Answer(-2101);
            if (kept[3].Length > 0 && kept[3] != Plain(name)) return Answer(-2100);
            return Answer(0, kept[0], kept[4]);
        }
    }
}
