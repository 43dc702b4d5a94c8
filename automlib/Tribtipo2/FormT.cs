using System.Windows.Forms;
using automlib;

namespace Tribtipo2
{
    /// <summary>
    /// Schedule T of a corporation. carga reads the record Clientid + dt.AnejoTCorp through
    /// BinRecordLector, as the corporation print screen does (Impresion.3.cs:1957); textBoxN shows
    /// slot N.
    /// </summary>
    public class FormT : Form
    {
        public string Ano, Clientid, Servidor;
        public int EfileConfirmado;
        public TextBox textBox1, textBox8, textBox13, textBox14, textBox15, textBox69, textBox82;

        public FormT()
        {
            Formacarga.Crea(this);
        }

        public void carga()
        {
            Formacarga.Llena(this, Formacarga.Lee(Clientid + new Clasedata().AnejoTCorp, Servidor, true), 0);
        }
    }
}
