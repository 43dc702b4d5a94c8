using System.Windows.Forms;
using automlib;

namespace Tribtipo2
{
    /// <summary>
    /// Schedule R of a pass-through entity. carga reads the record Clientid + "c" + dt.AnejoR
    /// through BinRecordLector, as the conduit print screen does (ImpresionConducto.cs:1185);
    /// textBoxN shows slot N. UsarCO and TipoPlanilla are kept for the caller; the record is the same.
    /// </summary>
    public class anejoRCond : Form
    {
        public string Clientid, Servidor;
        public bool UsarCO;
        public int TipoPlanilla;
        public TextBox textBox1, textBox3, textBox4, textBox5, textBox6;

        public anejoRCond()
        {
            Formacarga.Crea(this);
        }

        public void carga()
        {
            Formacarga.Llena(this, Formacarga.Lee(Clientid + "c" + new Clasedata().AnejoR, Servidor, true), 0);
        }
    }
}
