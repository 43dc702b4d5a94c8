using System.Windows.Forms;

namespace automlib
{
    /// <summary>
    /// Detail 10, the sworn statement given instead of a 480.6SP. checkBox2 is the sworn statement
    /// option; carga reads the record Clientid + dt.AnejDETA10 through BinRecordLector, and
    /// Detectordeclarasionjurada tells that, with the option on, the detail holds a statement
    /// (an entry).
    /// </summary>
    public class Detalle10 : Form
    {
        public string Ano, Clientid, Servidor;
        public string[] Heading;
        public int EfileConfirmado;
        public CheckBox checkBox2;
        public bool Detectordeclarasionjurada;

        public Detalle10()
        {
            Formacarga.Crea(this);
        }

        public void carga()
        {
            string[] record = Formacarga.Lee(Clientid + new Clasedata().AnejDETA10, Servidor, true);
            Detectordeclarasionjurada = checkBox2.Checked && Formacarga.Entradas(record).Count > 0;
        }
    }
}
