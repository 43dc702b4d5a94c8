using System.Windows.Forms;
using automlib;

namespace Tribtipo2
{
    /// <summary>
    /// Schedule A of a corporation. carga reads the record Clientid + dt.AnejoACorp through
    /// BinRecordLector, the record the corporation printer prints (Classpdfcorpo.AnejoA.cs): textBoxN
    /// shows slot N (part VIII rows: description or date at 55, 59 ... 91 and amount at 56, 60 ... 92,
    /// as printed), and checkBox156 is checked when slot 156 is "1".
    /// </summary>
    public class FormaAnejoACorporación : Form
    {
        public string Ano, Clientid, Servidor;
        public string[] Heading;
        public int EfileConfirmado;
        public bool datasalidasyactivado;
        public TextBox textBox12, textBox55, textBox56, textBox59, textBox60, textBox63, textBox64,
            textBox67, textBox68, textBox71, textBox72, textBox75, textBox76, textBox79, textBox80,
            textBox83, textBox84, textBox87, textBox88, textBox91, textBox92;
        public CheckBox checkBox156;

        public FormaAnejoACorporación()
        {
            Formacarga.Crea(this);
        }

        public void carga()
        {
            Formacarga.Llena(this, Formacarga.Lee(Clientid + new Clasedata().AnejoACorp, Servidor, true), 0);
        }
    }
}
