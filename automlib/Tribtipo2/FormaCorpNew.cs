using System.Windows.Forms;
using automlib;

namespace Tribtipo2
{
    /// <summary>
    /// The corporation return (480.2). carga reads the record Clientid + dt.FormaCorp1 through
    /// BinRecordLector, the corporation's main record (Impresion.cs:1073, Impresion.3.cs:2046):
    /// textBoxN shows slot N and checkBoxN is checked when slot 500 + N is "1". It then checks the
    /// amount boxes (all but the text ones in Textos): Errorddatasueltasimb marks a box holding
    /// only symbols, with no digit; Errordatanonumerica a box that is not a number or has more than
    /// two decimals.
    /// </summary>
    public class FormaCorpNew : Form
    {
        public string Ano, Clientid, Servidor;
        public string[] Heading;
        public int EfileConfirmado;
        public double autoris;
        public bool datasalidasyactivado, silente;
        public bool Errordatanonumerica, Errorddatasueltasimb;
        public TextBox textBox1, textBox14, textBox17, textBox22, textBox23, textBox24, textBox25, textBox26,
            textBox28, textBox29, textBox30, textBox32, textBox33, textBox34, textBox35, textBox36,
            textBox37, textBox38, textBox39, textBox40, textBox41, textBox42, textBox43, textBox47,
            textBox48, textBox51, textBox52, textBox59, textBox62, textBox64, textBox74, textBox76,
            textBox84, textBox86, textBox87, textBox94, textBox95, textBox96, textBox97, textBox98,
            textBox99, textBox100, textBox101, textBox102, textBox103, textBox104, textBox105, textBox106,
            textBox107, textBox108, textBox109, textBox110, textBox111, textBox112, textBox113, textBox114,
            textBox115, textBox117, textBox120, textBox122, textBox124, textBox125, textBox126, textBox127,
            textBox128, textBox129, textBox130, textBox134, textBox135, textBox136, textBox137, textBox138,
            textBox139, textBox140, textBox141, textBox142, textBox143, textBox144, textBox145, textBox146,
            textBox147, textBox148, textBox149, textBox162, textBox173, textBox176, textBox189, textBox203,
            textBox204, textBox244, textBox245, textBox309, textBox310, textBox311, textBox313, textBox314,
            textBox316, textBox317, textBox321, textBox323, textBox324, textBox333, textBox334, textBox363,
            textBox367, textBox371, textBox372, textBox373, textBox374, textBox375, textBox376, textBox378,
            textBox379, textBox388, textBox389, textBox390, textBox391, textBox392, textBox393, textBox394,
            textBox395, textBox396, textBox397, textBox398, textBox399, textBox400, textBox401, textBox402,
            textBox403, textBox404, textBox405, textBox406, textBox407, textBox408, textBox409, textBox411,
            textBox412, textBox413, textBox414, textBox415, textBox416, textBox417, textBox418, textBox419,
            textBox421, textBox422, textBox423, textBox424, textBox425, textBox426, textBox427, textBox428,
            textBox429, textBox430, textBox431, textBox432, textBox433, textBox434, textBox435, textBox436,
            textBox437, textBox438, textBox439, textBox440, textBox441, textBox442, textBox443, textBox444,
            textBox446, textBox447, textBox448, textBox463, textBox464, textBox479;
        public CheckBox checkBox2, checkBox5, checkBox6, checkBox11, checkBox12, checkBox13, checkBox14,
            checkBox15, checkBox16, checkBox17, checkBox18, checkBox19, checkBox20, checkBox22, checkBox23,
            checkBox26, checkBox27, checkBox28, checkBox29, checkBox30, checkBox31, checkBox32, checkBox33,
            checkBox34, checkBox35, checkBox36, checkBox37, checkBox43, checkBox45, checkBox46, checkBox48,
            checkBox49, checkBox52, checkBox53, checkBox54, checkBox55, checkBox56, checkBox57, checkBox58,
            checkBox60, checkBox61, checkBox64, checkBox65, checkBox66, checkBox67, checkBox68, checkBox69,
            checkBox70, checkBox71, checkBox72, checkBox73, checkBox74, checkBox75, checkBox76, checkBox77,
            checkBox79, checkBox80, checkBox81, checkBox82, checkBox83, checkBox85, checkBox86, checkBox87,
            checkBox88, checkBox89, checkBox90, checkBox91, checkBox93, checkBox94, checkBox97, checkBox98,
            checkBox99, checkBox100, checkBox101, checkBox102, checkBox103, checkBox104, checkBox105,
            checkBox106, checkBox107, checkBox108, checkBox109, checkBox110, checkBox111, checkBox112,
            checkBox113, checkBox114, checkBox115, checkBox116, checkBox117, checkBox118, checkBox119,
            checkBox120, checkBox121, checkBox122, checkBox123, checkBox124, checkBox125, checkBox126,
            checkBox127, checkBox128, checkBox129, checkBox130, checkBox131, checkBox132, checkBox133,
            checkBox136, checkBox137, checkBox138, checkBox139, checkBox140, checkBox143, checkBox144,
            checkBox145, checkBox149, checkBox152, checkBox158, checkBox159, checkBox160, checkBox161,
            checkBox165, checkBox168, checkBox176;

        /// <summary>The boxes that hold text (email, phone, names, dates), not amounts.</summary>
        private static readonly string[] Textos = { "textBox1", "textBox310", "textBox311", "textBox313", "textBox314",
            "textBox324", "textBox333", "textBox421", "textBox422", "textBox463", "textBox464", "textBox479" };

        public FormaCorpNew()
        {
            Formacarga.Crea(this);
        }

        public void carga()
        {
            Formacarga.Llena(this, Formacarga.Lee(Clientid + new Clasedata().FormaCorp1, Servidor, true), 500);
            Errordatanonumerica = Errorddatasueltasimb = false;
            foreach (Control caja in Controls)
            {
                if (!(caja is TextBox) || System.Array.IndexOf(Textos, caja.Name) >= 0) continue;
                string v = caja.Text.Trim();
                if (v == "") continue;
                if (v.IndexOfAny("0123456789".ToCharArray()) < 0) { Errorddatasueltasimb = true; continue; }
                v = v.Replace(",", "").Replace("$", "").Replace(" ", "");
                decimal numero;
                int punto = v.IndexOf('.');
                if (!decimal.TryParse(v, System.Globalization.NumberStyles.AllowLeadingSign | System.Globalization.NumberStyles.AllowDecimalPoint,
                    System.Globalization.CultureInfo.InvariantCulture, out numero) || (punto >= 0 && v.Length - punto - 1 > 2))
                    Errordatanonumerica = true;
            }
        }
    }
}
