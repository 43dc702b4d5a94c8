using System.Collections.Generic;
using System.IO;
using System.Linq;

namespace automlib
{
    /// <summary>The data files shipped inside the library (Data/*.txt), a line each.</summary>
    static class Datos
    {
        public static string[] Lineas(string nombre)
        {
            using (var s = typeof(Datos).Assembly.GetManifestResourceStream("automlib.Data." + nombre))
            using (var r = new StreamReader(s))
                return r.ReadToEnd().Split('\n').Select(l => l.Trim()).Where(l => l != "").ToArray();
        }
    }

    /// <summary>The subdivision codes iso3Astat recognises.</summary>
    static class Subdivisiones
    {
        static HashSet<string> iso;

        /// <summary>Whether code is an ISO 3166-2 subdivision code (Data/iso3166-2.txt).</summary>
        public static bool Existe(string code)
        {
            if (iso == null) iso = new HashSet<string>(Datos.Lineas("iso3166-2.txt"));
            return iso.Contains(code);
        }
    }
}
