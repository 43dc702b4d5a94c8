using System.Linq;

namespace automlib
{
    public class Classpueblos_crimypat
    {
        /// <summary>The industry sectors of the classification (Data/naics-sectors.txt), "code description" each.</summary>
        public object[] NAICSdesc() { return Datos.Lineas("naics-sectors.txt").Cast<object>().ToArray(); }

        /// <summary>The bank routing number's nine digits when their check digit is right, else "".</summary>
        public string numeroruta(string ruta)
        {
            string d = new string((ruta ?? "").Where(char.IsDigit).ToArray());
            if (d.Length != 9) return "";
            int[] w = { 3, 7, 1, 3, 7, 1, 3, 7, 1 };
            int s = 0;
            for (int i = 0; i < 9; i++) s += (d[i] - '0') * w[i];
            return s % 10 == 0 && s > 0 ? d : "";
        }
    }
}
