using System.Windows.Forms;
using automlib;

namespace Tribtipo2
{
    /// <summary>
    /// Schedule B of a corporation (credits). carga reads the record Clientid + dt.AnejoBCorp
    /// through BinRecordLector, as the corporation print screen does (ImpresionSociedades.cs:629);
    /// textBoxN shows slot N (textBox12 to textBox27: part II lines 1 to 16).
    /// </summary>
    public class anejob : Form
    {
        public string Clientid, Servidor;
        public int EfileConfirmado;
        public TextBox textBox12, textBox13, textBox14, textBox15, textBox16, textBox18, textBox19,
            textBox23, textBox24, textBox26, textBox27, textBox29, textBox30, textBox31, textBox103,
            textBox105, textBox115;

        public anejob()
        {
            Formacarga.Crea(this);
        }

        public void carga()
        {
            Formacarga.Llena(this, Formacarga.Lee(Clientid + new Clasedata().AnejoBCorp, Servidor, true), 0);
        }
    }
}
