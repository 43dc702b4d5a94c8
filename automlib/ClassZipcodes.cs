using System;
using System.Collections.Generic;

namespace automlib
{
    /// <summary>
    /// The postal town and state of a zip code, from the Puerto Rico zip table shipped in
    /// Data/zipcodes-pr.txt ("zip[-zip] TOWN", the towns as the postal service writes them).
    /// </summary>
    public class ClassZipcodes
    {
        public string Servidor { get; set; } = "";

        static Dictionary<string, string> pueblos;

        /// <summary>[0] the town and [1] the state ("PR") of the zip's first five digits; two blanks when it is not in the table.</summary>
        public string[] metodo_que_traepuebloyestadoporzip(string zip)
        {
            if (pueblos == null)
            {
                var t = new Dictionary<string, string>();
                foreach (string l in Datos.Lineas("zipcodes-pr.txt"))
                {
                    int sp = l.IndexOf(' ');
                    string[] r = l.Substring(0, sp).Split('-');
                    int a = int.Parse(r[0]), b = int.Parse(r[r.Length - 1]);
                    for (int z = a; z <= b; z++) t[z.ToString("00000")] = l.Substring(sp + 1);
                }
                pueblos = t;
            }
            string k = (zip ?? "").Trim();
            if (k.Length > 5) k = k.Substring(0, 5);
            string p;
            return pueblos.TryGetValue(k, out p) ? new[] { p, "PR" } : new[] { "", "" };
        }
    }
}
