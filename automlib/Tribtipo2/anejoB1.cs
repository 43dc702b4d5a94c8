using System.Windows.Forms;
using automlib;

namespace Tribtipo2
{
    /// <summary>
    /// Schedule B1 of a corporation. carga reads the record Clientid + dt.AnejoB1Corp through
    /// BinRecordLector, as the corporation print screen does (ImpresionSociedades.cs:691);
    /// textBoxN shows slot N.
    /// </summary>
    public class anejoB1 : Form
    {
        public string Ano, Clientid, Servidor;
        public TextBox textBox6, textBox13, textBox24, textBox25, textBox26, textBox27, textBox28, textBox29,
            textBox30, textBox31, textBox32, textBox33, textBox34, textBox35, textBox36;

        public anejoB1()
        {
            Formacarga.Crea(this);
        }

        public void carga()
        {
            Formacarga.Llena(this, Formacarga.Lee(Clientid + new Clasedata().AnejoB1Corp, Servidor, true), 0);
        }
    }
}
