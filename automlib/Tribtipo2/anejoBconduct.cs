using System.Windows.Forms;
using automlib;

namespace Tribtipo2
{
    /// <summary>
    /// Schedule B of a pass-through entity. carga reads the record Clientid + dt.AnejoB through
    /// BinRecordLector, as the conduit print screen does (ImpresionConducto.cs:933); textBoxN shows
    /// slot N.
    /// </summary>
    public class anejoBconduct : Form
    {
        public string Clientid, Servidor;
        public string[] Heading;
        public TextBox textBox3, textBox50, textBox68, textBox69;

        public anejoBconduct()
        {
            Formacarga.Crea(this);
        }

        public void carga()
        {
            Formacarga.Llena(this, Formacarga.Lee(Clientid + new Clasedata().AnejoB, Servidor, true), 0);
        }
    }
}
