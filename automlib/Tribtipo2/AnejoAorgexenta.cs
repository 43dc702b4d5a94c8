using System.Windows.Forms;
using automlib;

namespace Tribtipo2
{
    /// <summary>
    /// Schedule A of an exempt organisation. carga reads the record Clientid + dt.AnejoAExenta
    /// through BinRecordLector: textBoxN shows slot N, slots 1 to 6 are part 1 and slots 7 to 22 are
    /// part 2, lines 1 to 16. salidaplanilla and salidaplanilla2, the totals the return takes, add
    /// part 1 and part 2.
    /// </summary>
    public class AnejoAorgexenta : Form
    {
        public string Ano, Clientid, Servidor;
        public int EfileConfirmado;
        public double autoris;
        public bool datasalidasyactivado;
        public string salidaplanilla = "0", salidaplanilla2 = "0";
        public TextBox textBox1, textBox8, textBox9, textBox10, textBox11, textBox12, textBox18, textBox20,
            textBox22;

        public AnejoAorgexenta()
        {
            Formacarga.Crea(this);
        }

        public void carga()
        {
            string[] record = Formacarga.Lee(Clientid + new Clasedata().AnejoAExenta, Servidor, true);
            Formacarga.Llena(this, record, 0);
            salidaplanilla = Formacarga.Suma(record, 1, 6).ToString();
            salidaplanilla2 = Formacarga.Suma(record, 7, 22).ToString();
        }
    }
}
