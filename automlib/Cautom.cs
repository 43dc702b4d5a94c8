using System;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;

namespace automlib
{
    /// <summary>
    /// The helper every part creates: the record store (one plain text file per key, an element
    /// a line), the lenient number parsers, the amount, id and text formatters and checks, and
    /// the error trap trampa.
    /// </summary>
    public class Cautom
    {
        static readonly CultureInfo inv = CultureInfo.InvariantCulture;

        /// <summary>
        /// Set by readers around sensitive records. The store keeps records as plain text and
        /// applies no transform: the writers never set it while the readers do, so any transform
        /// would make a reader misread what the same code wrote.
        /// </summary>
        public bool encripta { get; set; }

        /// <summary>"Pega ceros si vacio": FormatNumeroComayCent prints a zero instead of a blank.</summary>
        public bool pegaserosibasio { get; set; }

        /// <summary>The line printed in 6-point type at the foot of the generated forms.</summary>
        public string Company { get { return "automlib"; } }

        #region record store
        /// <summary>Default folder of the individual returns' records and PDFs, with a trailing separator.</summary>
        public string DirecionDataI { get { return Carpeta("", true); } }

        /// <summary>Default folder of the other returns' records and PDFs, with a trailing separator.</summary>
        public string DirecionData { get { return Carpeta("", false); } }

        /// <summary>The folder that server names, or the default data folder when it is empty.</summary>
        static string Carpeta(string server, bool individual)
        {
            string d = string.IsNullOrEmpty(server)
                ? Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "automlib", individual ? "DataI" : "Data")
                : server;
            Directory.CreateDirectory(d);
            return d.EndsWith(Path.DirectorySeparatorChar.ToString()) ? d : d + Path.DirectorySeparatorChar;
        }

        static string Archivo(string key, string server, bool individual)
        {
            return Carpeta(server, individual) + key;
        }

        public string[] BinRecordLectorI(string key, string server) { return Lee(Archivo(key, server, true)); }

        public string[] BinRecordLector(string key, string server) { return Lee(Archivo(key, server, false)); }

        public void GuardadatabinI(string[] data, string key, string server) { Escribe(data, Archivo(key, server, true)); }

        public void Guardadatabin(string[] data, string key, string server) { Escribe(data, Archivo(key, server, false)); }

        public bool chekeaexitefileI(string key, string server) { return File.Exists(Archivo(key, server, true)); }

        public bool chekeaexitefile(string key, string server) { return File.Exists(Archivo(key, server, false)); }

        /// <summary>Deletes a file: of the individual folder with mode 0, of the other folder else.</summary>
        public void killdat(string fileName, int mode, string server)
        {
            try
            {
                string p = Archivo(fileName, server, mode == 0);
                if (File.Exists(p)) File.Delete(p);
            }
            catch (Exception ex) { trampa(1, ex.Message); }
        }

        /// <summary>Reads a record: null when there is none. A null element was written as an empty line.</summary>
        static string[] Lee(string path)
        {
            if (!File.Exists(path)) return null;
            var lines = File.ReadAllText(path, Encoding.UTF8).Split('\n');
            // Every element ends with '\n', so the last piece is the empty rest after it.
            var r = new string[lines.Length - 1];
            for (int i = 0; i < r.Length; i++) r[i] = Desescapa(lines[i]);
            return r;
        }

        static void Escribe(string[] data, string path)
        {
            var sb = new StringBuilder();
            foreach (string s in data ?? new string[0])
                sb.Append((s ?? "").Replace("\\", "\\\\").Replace("\r", "\\r").Replace("\n", "\\n")).Append('\n');
            File.WriteAllText(path, sb.ToString(), new UTF8Encoding(false));
        }

        static string Desescapa(string s)
        {
            if (s.IndexOf('\\') < 0) return s;
            var sb = new StringBuilder();
            for (int i = 0; i < s.Length; i++)
            {
                if (s[i] == '\\' && i + 1 < s.Length)
                {
                    char n = s[++i];
                    sb.Append(n == 'n' ? '\n' : n == 'r' ? '\r' : n);
                }
                else sb.Append(s[i]);
            }
            return sb.ToString();
        }
        #endregion

        #region parsers
        /// <summary>
        /// The amount in s as a decimal: commas, '$' and spaces are ignored, "(12)" and a
        /// trailing '-' are negative; blank or not a number is 0.
        /// </summary>
        static decimal Numero(string s)
        {
            if (s == null) return 0;
            string t = s.Replace(",", "").Replace("$", "").Replace(" ", "").Trim();
            bool neg = false;
            if (t.StartsWith("(") && t.EndsWith(")")) { neg = true; t = t.Substring(1, t.Length - 2); }
            if (t.EndsWith("-") && t.Length > 1) { neg = true; t = t.Substring(0, t.Length - 1); }
            decimal d;
            if (!decimal.TryParse(t, NumberStyles.AllowLeadingSign | NumberStyles.AllowDecimalPoint, inv, out d)) return 0;
            return neg ? -d : d;
        }

        /// <summary>The whole-dollar amount in s, the cents dropped; 0 when blank or not a number.</summary>
        public long tranformacadealong(string s)
        {
            decimal d = decimal.Truncate(Numero(s));
            return d > long.MaxValue || d < long.MinValue ? 0 : (long)d;
        }

        /// <summary>As tranformacadealong, as an int; 0 when it does not fit.</summary>
        public int tranformacadeainte(string s)
        {
            long l = tranformacadealong(s);
            return l > int.MaxValue || l < int.MinValue ? 0 : (int)l;
        }

        /// <summary>The amount in s with its cents; 0 when blank or not a number.</summary>
        public double tranformacadeadouble(string s) { return (double)Numero(s); }

        /// <summary>The factor of a percentage: 25 gives 0.25.</summary>
        public double Sacaporciento(int porciento) { return porciento / 100.0; }
        #endregion

        #region amounts
        /// <summary>
        /// An amount for a form: thousands commas, and two-digit cents in modes 1, 2 and 5 (the
        /// callers of mode 5 turn the point into a gap before the cents boxes); modes 0 and 8
        /// print whole dollars, rounded. Blank, non-numeric or zero gives "", or the zero of the
        /// mode when pegaserosibasio is set.
        /// </summary>
        public string FormatNumeroComayCent(string amount, int mode)
        {
            decimal d = Numero(amount);
            bool cents = mode == 1 || mode == 2 || mode == 5;
            if (!cents) d = Math.Round(d, 0, MidpointRounding.AwayFromZero);
            if (d == 0 && !pegaserosibasio) return "";
            return d.ToString(cents ? "#,##0.00" : "#,##0", inv);
        }

        /// <summary>The same amount format as FormatNumeroComayCent, under the name one printer calls.</summary>
        public string FormatNumeroComayCent2(string amount, int mode) { return FormatNumeroComayCent(amount, mode); }

        /// <summary>The amount as given, less its cents: "1,234.56" gives "1,234"; never null.</summary>
        public string quitarcentabos(string s)
        {
            if (s == null) return "";
            int p = s.LastIndexOf('.');
            return p >= 0 && s.Length - p - 1 <= 2 && s.Substring(p + 1).All(char.IsDigit) ? s.Substring(0, p) : s;
        }

        /// <summary>The whole-dollar amount with thousands commas, "" when blank or zero.</summary>
        public string quitarcentabosSolamente(string s)
        {
            long l = tranformacadealong(s);
            return l == 0 ? "" : l.ToString("#,##0", inv);
        }

        /// <summary>XML amount: whole dollars, rounded half away from zero; "0" when blank.</summary>
        public string Formatint(string amount)
        {
            return Math.Round(Numero(amount), 0, MidpointRounding.AwayFromZero).ToString("0", inv);
        }

        /// <summary>
        /// XML amount: whole dollars, the cents dropped as tranformacadealong drops them, so that
        /// a total summed with tranformacadealong matches its items; "0" when blank.
        /// </summary>
        public string Formatint2(string amount) { return tranformacadealong(amount).ToString(inv); }

        /// <summary>XML decimal amount with two decimals: "1,234.5" gives "1234.50".</summary>
        public string FormatDeci(string amount) { return Numero(amount).ToString("0.00", inv); }

        /// <summary>XML percentage with two decimals, without the '%': "12.5%" gives "12.50".</summary>
        public string FormatDeciporc(string pct) { return Numero((pct ?? "").Replace("%", "")).ToString("0.00", inv); }
        #endregion

        #region identifiers and text
        static string Digitos(string s) { return new string((s ?? "").Where(char.IsDigit).ToArray()); }

        /// <summary>XML zip from "zip5-zip4": "00901-1234", or "00901" when the +4 part is blank.</summary>
        public string FormatZZ(string zip)
        {
            string[] p = (zip ?? "").Split('-');
            string z5 = Digitos(p[0]);
            string z4 = p.Length > 1 ? Digitos(string.Join("", p.Skip(1))) : "";
            if (z5.Length > 5) { z4 = z5.Substring(5) + z4; z5 = z5.Substring(0, 5); }
            return z4.Length == 4 ? z5 + "-" + z4 : z5;
        }

        /// <summary>Zip for print from its two parts: "00901-1234", or "00901" when the +4 part is blank.</summary>
        public string FormatZZ65(string zip5, string zip4) { return FormatZZ(zip5 + "-" + zip4); }

        /// <summary>Zip for print: nine digits as xxxxx-xxxx, five as xxxxx, else as given.</summary>
        public string formatoZippxxxx_xxxx(string zip)
        {
            string d = Digitos(zip);
            if (d.Length == 9) return d.Substring(0, 5) + "-" + d.Substring(5);
            return d.Length == 5 ? d : (zip ?? "");
        }

        /// <summary>A nine-digit social security number as xxx-xx-xxxx; anything else as given.</summary>
        public string formatear_seguro_sexsualPatron(string s)
        {
            string d = Digitos(s);
            return d.Length == 9 ? d.Substring(0, 3) + "-" + d.Substring(3, 2) + "-" + d.Substring(5) : (s ?? "");
        }

        /// <summary>E-mail for XML: trimmed, without spaces, lower case.</summary>
        public string formatearEmail(string email) { return (email ?? "").Replace(" ", "").Trim().ToLowerInvariant(); }

        /// <summary>Text for XML descriptions and names: trimmed, runs of spaces made one, characters outside letters, digits and plain punctuation dropped.</summary>
        public string tbd(string s)
        {
            var sb = new StringBuilder();
            foreach (char ch in (s ?? "").Trim())
            {
                if (char.IsLetterOrDigit(ch) || " .,#&'()/-".IndexOf(ch) >= 0)
                {
                    if (ch == ' ' && sb.Length > 0 && sb[sb.Length - 1] == ' ') continue;
                    sb.Append(ch);
                }
            }
            return sb.ToString();
        }

        public string quitaletras(string s) { return new string((s ?? "").Where(ch => !char.IsLetter(ch)).ToArray()); }

        public string quitarnumeros(string s) { return new string((s ?? "").Where(ch => !char.IsDigit(ch)).ToArray()); }

        /// <summary>A name without special characters and slashes: letters, digits, spaces, '-' and '&amp;' stay.</summary>
        public string quitacaraEspeYslashehparanombres(string s)
        {
            return new string((s ?? "").Where(ch => char.IsLetterOrDigit(ch) || ch == ' ' || ch == '-' || ch == '&').ToArray());
        }

        /// <summary>The first len characters of s, or "" when its digits are all one digit repeated or a run of consecutive digits.</summary>
        public string quitacnumerosconsecutybo(string s, int len)
        {
            s = s ?? "";
            if (len < s.Length) s = s.Substring(0, Math.Max(len, 0));
            string d = Digitos(s);
            return d.Length > 1 && RepetidoOConsecutivo(d) ? "" : s;
        }

        static bool RepetidoOConsecutivo(string d)
        {
            bool rep = true, up = true, down = true;
            for (int i = 1; i < d.Length; i++)
            {
                if (d[i] != d[i - 1]) rep = false;
                // On a keypad 0 follows 9: 1234567890 is a run too.
                if (d[i] - d[i - 1] != 1 && !(d[i - 1] == '9' && d[i] == '0')) up = false;
                if (d[i - 1] - d[i] != 1 && !(d[i - 1] == '0' && d[i] == '9')) down = false;
            }
            return rep || up || down;
        }

        /// <summary>The processing time stamp of the agency ("yyyy-MM-ddTHH:mm:ss...") as "MM/dd/yyyy HH:mm:ss"; else as given.</summary>
        public string prosesadorfechaefile(string stamp)
        {
            DateTime d;
            string s = (stamp ?? "").Trim();
            if (s.Length >= 19 && DateTime.TryParseExact(s.Substring(0, 19), "yyyy-MM-ddTHH:mm:ss", inv, DateTimeStyles.None, out d))
                return d.ToString("MM/dd/yyyy HH:mm:ss", inv);
            return s;
        }

        /// <summary>The dependent's relationship code for the e-file.</summary>
        public string CodigoParentescoEfile(string relacion)
        {
            string r = (relacion ?? "").Trim().ToUpperInvariant();
            if (r.StartsWith("HIJ")) return "1";
            if (r.StartsWith("PADRE") || r.StartsWith("MADRE")) return "2";
            if (r.StartsWith("NIET")) return "3";
            if (r.StartsWith("HERMAN")) return "4";
            return r == "" ? "" : "5";
        }
        #endregion

        #region checks
        /// <summary>False when the phone's digits are all one digit repeated or a run of consecutive digits, as a whole or past the area code; a blank phone passes.</summary>
        public bool formatear_ChekeoteleEfile(string phone)
        {
            string d = Digitos(phone);
            if (d.Length < 2) return true;
            return !RepetidoOConsecutivo(d) && !(d.Length == 10 && RepetidoOConsecutivo(d.Substring(3)));
        }

        /// <summary>The phone type chosen, trimmed; "" when none was chosen.</summary>
        public string InitTelType(string code) { return (code ?? "").Trim(); }

        /// <summary>
        /// The ISO 3166-2 code of a state: with usState, a US state or territory given as "PR" or
        /// "US-PR"; without it, any ISO 3166-2 subdivision code. "" when not recognised.
        /// </summary>
        public string iso3Astat(string state, bool usState)
        {
            string s = (state ?? "").Trim().ToUpperInvariant();
            if (usState && !s.StartsWith("US-")) s = "US-" + s;
            return Subdivisiones.Existe(s) ? s : "";
        }

        /// <summary>The merchant registration number as its digits, "" when it has not 9 to 11 digits or holds other than digits and hyphens.</summary>
        public string formatear_RegistroComerciantes(string reg)
        {
            string s = (reg ?? "").Trim();
            if (s.Any(ch => !char.IsDigit(ch) && ch != '-')) return "";
            string d = Digitos(s);
            return d.Length >= 9 && d.Length <= 11 ? d : "";
        }
        #endregion

        /// <summary>
        /// The error trap of every catch block: appends the message with the time to
        /// automlib-errors.log in the default data folder. Never throws, shows nothing.
        /// </summary>
        public void trampa(int code, string msg)
        {
            try
            {
                File.AppendAllText(DirecionDataI + "automlib-errors.log",
                    DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", inv) + " [" + code + "] " + msg + Environment.NewLine);
            }
            catch
            {
            }
        }

        public void trampa(string msg) { trampa(0, msg); }
    }
}
