using System;
using System.Globalization;

namespace automlib
{
    /// <summary>
    /// Date conversions and checks. The return checks pass day-first dates ("dd-mm-yyyy",
    /// "dd/mm/yyyy", or year first "yyyy-mm-dd"); the payment screen passes month-first dates
    /// ("m/d/yyyy", "mm-dd-yyyy"), the form fechahuy gives.
    /// </summary>
    public class Classfechas1
    {
        static readonly CultureInfo inv = CultureInfo.InvariantCulture;

        /// <summary>
        /// A date of three parts (day, month, year; or year, month, day when the first part has
        /// four digits) as a DateTime. A two-digit year takes the century that puts it at or
        /// before refYear. False when a part is missing or the date does not exist.
        /// </summary>
        static bool Lee(string s, int refYear, bool mesPrimero, out DateTime d)
        {
            d = DateTime.MinValue;
            string[] p = (s ?? "").Trim().Split('-', '/');
            if (p.Length != 3) return false;
            string sd = p[0], sm = p[1], sy = p[2];
            if (p[0].Trim().Length == 4) { sy = p[0]; sd = p[2]; }
            else if (mesPrimero) { sm = p[0]; sd = p[1]; }
            int dia, mes, ano;
            if (!int.TryParse(sd.Trim(), NumberStyles.None, inv, out dia) || !int.TryParse(sm.Trim(), NumberStyles.None, inv, out mes)
                || !int.TryParse(sy.Trim(), NumberStyles.None, inv, out ano)) return false;
            if (sy.Trim().Length <= 2)
            {
                ano += refYear / 100 * 100;
                if (ano > refYear) ano -= 100;
            }
            if (ano < 1900 || mes < 1 || mes > 12 || dia < 1 || dia > DateTime.DaysInMonth(ano, mes)) return false;
            d = new DateTime(ano, mes, dia);
            return true;
        }

        static int Ano(string refYear)
        {
            int r;
            return int.TryParse((refYear ?? "").Trim(), NumberStyles.None, inv, out r) && r > 0 ? r : DateTime.Today.Year;
        }

        /// <summary>
        /// A day-first date (or year-first "yyyy-mm-dd") as CCYY-MM-DD for the e-file; "" when it
        /// is blank, not a date, or in a year after refYear (the return year the date may not pass).
        /// </summary>
        public string fConviertedd_mm_YYaCCYY_MM_DDE(string fecha, string refYear)
        {
            DateTime d;
            int r = Ano(refYear);
            return Lee(fecha, r, false, out d) && d.Year <= r ? d.ToString("yyyy-MM-dd", inv) : "";
        }

        /// <summary>True when the date d1 falls after the year end d2 (both day-first), an error.</summary>
        public bool FechaMayorQueAnoReturntrue(string d1, string d2)
        {
            DateTime a, b;
            int y = DateTime.Today.Year + 50;
            return Lee(d1, y, false, out a) && Lee(d2, y, false, out b) && a > b;
        }

        /// <summary>True when both day-first dates are valid and the start comes before the end.</summary>
        public bool FecharangocorectoReturntrue(string inicio, string fin)
        {
            DateTime a, b;
            int y = DateTime.Today.Year + 50;
            return Lee(inicio, y, false, out a) && Lee(fin, y, false, out b) && a < b;
        }

        /// <summary>True when the period from start to end (day-first) is shorter than a year (its end before the start's anniversary less a day).</summary>
        public bool menosdeunanoatrue(string inicio, string fin)
        {
            DateTime a, b;
            int y = DateTime.Today.Year + 50;
            return Lee(inicio, y, false, out a) && Lee(fin, y, false, out b) && b < a.AddYears(1).AddDays(-1);
        }

        /// <summary>Today as yyyy-MM-dd.</summary>
        public string fechahuyYYYY_MM_DD() { return DateTime.Today.ToString("yyyy-MM-dd", inv); }

        /// <summary>Today as M/d/yyyy.</summary>
        public string fechahuy() { return DateTime.Today.ToString("M/d/yyyy", inv); }

        /// <summary>Today as dd/MM/yyyy.</summary>
        public string fechahuyDD_MM_YYYY() { return DateTime.Today.ToString("dd/MM/yyyy", inv); }

        /// <summary>The time now as HH:mm:ss.</summary>
        public string horahuy() { return DateTime.Now.ToString("HH:mm:ss", inv); }

        /// <summary>"yyyy-mm-dd" as "dd-mm-yyyy", day and month padded to two digits; blank gives "00-00-".</summary>
        public string fechaEntraYYYY_MM_DDsaled_m_YYYY(string fecha)
        {
            string[] p = (fecha ?? "").Trim().Split('-');
            string m = p.Length > 1 ? p[1] : "", d = p.Length > 2 ? p[2] : "";
            return d.PadLeft(2, '0') + "-" + m.PadLeft(2, '0') + "-" + p[0];
        }

        /// <summary>The month typed as two digits ("3" gives "03"); "" when it is not 1 to 12.</summary>
        public string verifMes(string mes)
        {
            int m;
            return int.TryParse((mes ?? "").Trim(), NumberStyles.None, inv, out m) && m >= 1 && m <= 12 ? m.ToString("00", inv) : "";
        }

        /// <summary>The day typed as two digits, "" when it is not a day of that month (29 allowed in February).</summary>
        public string verifDia(string dia, string mes)
        {
            int d, m;
            if (!int.TryParse((dia ?? "").Trim(), NumberStyles.None, inv, out d) || d < 1) return "";
            int max = int.TryParse((mes ?? "").Trim(), NumberStyles.None, inv, out m) && m >= 1 && m <= 12 ? DateTime.DaysInMonth(2000, m) : 31;
            return d <= max ? d.ToString("00", inv) : "";
        }

        /// <summary>The later of two month-first dates, as given; the valid one when the other is not a date.</summary>
        public string Fecha_trae_mayor(string f1, string f2)
        {
            DateTime a, b;
            int y = DateTime.Today.Year + 50;
            bool oa = Lee(f1, y, true, out a), ob = Lee(f2, y, true, out b);
            if (!ob) return f1;
            return oa && a >= b ? f1 : f2;
        }

        /// <summary>True when the month-first date fecha (e.g. "mm-dd-yyyy") is valid and lies from desde to hasta, both included.</summary>
        public bool Enrangoactivo(string desde, string hasta, string fecha)
        {
            DateTime a, b, f;
            int y = DateTime.Today.Year + 50;
            return Lee(desde, y, true, out a) && Lee(hasta, y, true, out b) && Lee(fecha, y, true, out f) && f >= a && f <= b;
        }
    }
}
