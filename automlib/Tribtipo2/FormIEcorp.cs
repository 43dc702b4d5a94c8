using System.Windows.Forms;
using automlib;

namespace Tribtipo2
{
    /// <summary>
    /// Schedule IE of a corporation. carga reads the record clienteauasarse + dt.AnejoIE through
    /// BinRecordLector, as the corporation print screen does (Impresion.3.cs:1959); textBoxN shows
    /// slot N.
    /// </summary>
    public class FormIEcorp : Form
    {
        public string Ano, Servidor, clienteauasarse;
        public int EfileConfirmado;
        public TextBox textBox6, textBox34, textBox41;

        public FormIEcorp()
        {
            Formacarga.Crea(this);
        }

        public void carga()
        {
            Formacarga.Llena(this, Formacarga.Lee(clienteauasarse + new Clasedata().AnejoIE, Servidor, true), 0);
        }
    }
}
