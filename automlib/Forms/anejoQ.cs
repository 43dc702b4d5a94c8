using System.Windows.Forms;

namespace automlib
{
    /// <summary>
    /// Schedule Q (credits under special laws). carga reads the record Clientid + dt.AnejoQ
    /// through BinRecordLector, one entry per credit: +1 the law it is claimed under, +2 amount.
    /// sumaparaexpo marks the credits that keep the return from being filed electronically:
    /// tourism development, Act 78-1993 (noefilepoqrazon4_2), and agriculture, Act 225-1995
    /// (noefilepoQ), when their amount is not zero.
    /// </summary>
    public class anejoQ : Form
    {
        public string Ano, Clientid, Servidor, estadopersonalfinalano;
        public string[] Heading;
        public int EfileConfirmado;
        public bool noefilepoqrazon4_2, noefilepoQ;
        private string[] record;

        public void carga()
        {
            record = Formacarga.Lee(Clientid + new Clasedata().AnejoQ, Servidor, true);
        }

        public void sumaparaexpo()
        {
            Cautom c = new Cautom();
            foreach (int i in Formacarga.Entradas(record))
            {
                if (c.tranformacadealong(Formacarga.Slot(record, i + 2)) == 0) continue;
                string ley = Formacarga.Slot(record, i + 1);
                if (ley.Contains("78-1993")) noefilepoqrazon4_2 = true;
                if (ley.Contains("225-1995")) noefilepoQ = true;
            }
        }
    }
}
