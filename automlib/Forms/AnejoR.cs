using System.Windows.Forms;

namespace automlib
{
    /// <summary>
    /// Schedule R of a corporation. carga reads the record Clientid + dt.AnejoR through
    /// BinRecordLector, as the corporation print screen does (Impresion.3.cs:2017); textBoxN
    /// shows slot N. UsarCO and TipoPlanilla are kept for the caller; the record is the same.
    /// </summary>
    public class AnejoR : Form
    {
        public string Clientid, Servidor;
        public bool UsarCO;
        public int TipoPlanilla;
        public TextBox textBox1, textBox3, textBox6;

        public AnejoR()
        {
            Formacarga.Crea(this);
        }

        public void carga()
        {
            Formacarga.Llena(this, Formacarga.Lee(Clientid + new Clasedata().AnejoR, Servidor, true), 0);
        }
    }
}
