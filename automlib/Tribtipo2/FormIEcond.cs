using System.Windows.Forms;
using automlib;

namespace Tribtipo2
{
    /// <summary>
    /// Schedule IE of a pass-through entity. carga reads the record clienteauasarse + "c" +
    /// dt.AnejoIE through BinRecordLector, as the conduit print screen does
    /// (ImpresionConducto.cs:1217); textBoxN shows slot N.
    /// </summary>
    public class FormIEcond : Form
    {
        public string Ano, Servidor, clienteauasarse;
        public int EfileConfirmado;
        public TextBox textBox41;

        public FormIEcond()
        {
            Formacarga.Crea(this);
        }

        public void carga()
        {
            Formacarga.Llena(this, Formacarga.Lee(clienteauasarse + "c" + new Clasedata().AnejoIE, Servidor, true), 0);
        }
    }
}
