using System.Windows.Forms;
using automlib;

namespace Tribtipo2
{
    /// <summary>
    /// Model 2877 (foreign assets) of a corporation. carga reads the record Clientid +
    /// dt.Forma2877 through BinRecordLector: textBoxN shows slot N, checkBoxN (the questionnaire) is
    /// checked when slot 30 + N is "1", and listView1 (part 1, average value of the foreign assets)
    /// gets one row per entry of the same record.
    /// </summary>
    public class Form2877 : Form
    {
        public string Clientid, Servidor;
        public TextBox textBox2, textBox3, textBox4, textBox5, textBox6, textBox7, textBox8, textBox9,
            textBox10, textBox11, textBox12, textBox28;
        public CheckBox checkBox1, checkBox2, checkBox3, checkBox4;
        public ListView listView1;

        public Form2877()
        {
            Formacarga.Crea(this);
        }

        public void carga()
        {
            string[] record = Formacarga.Lee(Clientid + new Clasedata().Forma2877, Servidor, true);
            Formacarga.Llena(this, record, 30);
            Formacarga.Filas(listView1, record);
        }
    }
}
