using System.Windows.Forms;

namespace automlib
{
    /// <summary>
    /// Detail 1, the reasons an amended return is filed. carga reads the record
    /// Clientid + dt.AnejDETA1 through BinRecordLector and lists one row per entry in listView1,
    /// as the details of the other returns are kept (Clientid + dt.AnejDETAn; the conduit's with
    /// "Con" before the suffix).
    /// </summary>
    public class Detalle1 : Form
    {
        public string Ano, Clientid, Servidor;
        public string[] Heading;
        public int EfileConfirmado;
        public ListView listView1;

        public Detalle1()
        {
            Formacarga.Crea(this);
        }

        public void carga()
        {
            Formacarga.Filas(listView1, Formacarga.Lee(Clientid + new Clasedata().AnejDETA1, Servidor, true));
        }
    }
}
