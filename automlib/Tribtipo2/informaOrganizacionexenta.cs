using System.Windows.Forms;
using automlib;

namespace Tribtipo2
{
    /// <summary>
    /// The informative return of an exempt organisation. carga reads the record Clientid +
    /// dt.infoExentaorga through BinRecordLector, as the print screens do (Impresion.3.cs:2050):
    /// textBoxN shows slot N, checkBoxN is checked when slot 300 + N is "1", and listView1 (part 5,
    /// officers: name, then the social security number at SubItems[3]) gets one row per entry of the
    /// same record.
    /// </summary>
    public class informaOrganizaciónexenta : Form
    {
        public string Clientid, Servidor;
        public double autoris;
        public bool datasalidasyactivado;
        public TextBox textBox1, textBox9, textBox10, textBox11, textBox13, textBox81, textBox120,
            textBox133, textBox148, textBox161, textBox162, textBox163, textBox164, textBox165, textBox266,
            textBox267, textBox286, textBox291, textBox292;
        public CheckBox checkBox1, checkBox15, checkBox29, checkBox31, checkBox37, checkBox64;
        public ListView listView1;

        public informaOrganizaciónexenta()
        {
            Formacarga.Crea(this);
        }

        public void carga()
        {
            string[] record = Formacarga.Lee(Clientid + new Clasedata().infoExentaorga, Servidor, true);
            Formacarga.Llena(this, record, 300);
            Formacarga.Filas(listView1, record);
        }
    }
}
