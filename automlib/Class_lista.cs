using System.Drawing;

namespace automlib
{
    /// <summary>Draws a page of the additional lists (a list record of the client) on a printer page.</summary>
    public class Class_lista
    {
        public int TipoPlanilla { get; set; }
        public string clienteauasarse { get; set; } = "";
        /// <summary>False prints the "BORRADOR" (draft) mark, as on the other forms.</summary>
        public bool datasalidasyactivado { get; set; }
        /// <summary>True reads the list from the individual store, else from the other.</summary>
        public bool Planillaindividuo { get; set; }

        /// <summary>
        /// Draws the list record clienteauasarse + archivo: a heading with the taxpayer's name
        /// from intro (slots 43, 59, 44, 45) and the list's elements, a line each, starting at
        /// page pagina (1 for the first; 0 counts as 1).
        /// </summary>
        public void imprimir(Graphics g, string archivo, int pagina, string[] intro)
        {
            var c = new Cautom();
            string key = clienteauasarse + archivo;
            // The callers give no server: the list is read from the default data folder.
            string[] datos = Planillaindividuo ? c.BinRecordLectorI(key, "") : c.BinRecordLector(key, "");
            using (var f = new Font("Arial", 9))
            using (var fb = new Font("Arial", 11, FontStyle.Bold))
            {
                float y = 40, alto = f.GetHeight(g) + 2;
                g.DrawString("LISTA ADICIONAL", fb, Brushes.Black, 40, y);
                y += fb.GetHeight(g) + 4;
                string nombre = intro != null && intro.Length > 59 ? (intro[43] + " " + intro[59] + " " + intro[44] + " " + intro[45]).Trim() : "";
                g.DrawString(nombre, f, Brushes.Black, 40, y);
                y += alto * 2;
                int porPagina = (int)((1000 - y) / alto);
                if (datos != null)
                    for (int i = (System.Math.Max(pagina, 1) - 1) * porPagina; i < datos.Length && y < 1000; i++, y += alto)
                        g.DrawString(datos[i] ?? "", f, Brushes.Black, 40, y);
                if (!datasalidasyactivado)
                    using (var fw = new Font("Arial", 28, FontStyle.Bold))
                        g.DrawString("BORRADOR", fw, Brushes.LightGray, 250, 450);
            }
        }
    }
}
