using System.Windows.Forms;
using automlib;

namespace Tribtipo2
{
    /// <summary>
    /// The return of a pass-through entity (480.2(EC)). carga reads the record Clientid +
    /// dt.FormaCond through BinRecordLector, as the conduit print screen does
    /// (ImpresionConducto.cs:795): textBoxN shows slot N and checkBoxN is checked when slot 600 + N
    /// is "1".
    /// </summary>
    public class FormConducto : Form
    {
        public string Ano, Clientid, Servidor;
        public string[] Heading;
        public int EfileConfirmado;
        public bool datasalidasyactivado;
        public TextBox textBox14, textBox17, textBox34, textBox35, textBox36, textBox37, textBox133,
            textBox159, textBox280, textBox294, textBox309, textBox323, textBox394, textBox395, textBox397,
            textBox398, textBox409, textBox423, textBox429, textBox453, textBox454, textBox455, textBox456,
            textBox457, textBox458, textBox459, textBox460, textBox461, textBox462, textBox463, textBox464,
            textBox465, textBox466, textBox467, textBox468, textBox469, textBox470, textBox471, textBox472,
            textBox473, textBox499, textBox518, textBox548, textBox549, textBox557, textBox560, textBox567;
        public CheckBox checkBox13, checkBox17, checkBox36, checkBox37, checkBox54, checkBox62, checkBox63,
            checkBox64, checkBox119, checkBox120, checkBox126, checkBox128, checkBox129, checkBox132,
            checkBox133, checkBox134, checkBox135, checkBox136, checkBox137, checkBox138, checkBox139,
            checkBox140, checkBox141, checkBox142, checkBox143, checkBox144, checkBox145, checkBox146,
            checkBox147, checkBox148, checkBox149, checkBox150, checkBox151, checkBox164, checkBox165,
            checkBox166, checkBox168, checkBox169, checkBox170, checkBox171, checkBox172, checkBox173,
            checkBox174, checkBox175, checkBox176, checkBox177, checkBox178, checkBox179, checkBox180,
            checkBox181, checkBox182, checkBox183, checkBox184, checkBox185, checkBox186, checkBox187,
            checkBox188, checkBox189, checkBox190, checkBox191, checkBox196, checkBox199, checkBox202,
            checkBox205, checkBox215;

        public FormConducto()
        {
            Formacarga.Crea(this);
        }

        public void carga()
        {
            Formacarga.Llena(this, Formacarga.Lee(Clientid + new Clasedata().FormaCond, Servidor, true), 600);
        }
    }
}
