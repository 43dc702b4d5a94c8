using System.Windows.Forms;
using automlib;

namespace Tribtipo2
{
    /// <summary>
    /// Model 2879 of a corporation. carga reads the record Clientid + dt.Forma2879 through
    /// BinRecordLector; Tiene2879 tells that the form holds any value.
    /// </summary>
    public class Form2879 : Form
    {
        public string Clientid, Servidor;
        public string[] Heading;
        public bool Tiene2879;

        public void carga()
        {
            Tiene2879 = Formacarga.TieneData(Formacarga.Lee(Clientid + new Clasedata().Forma2879, Servidor, true));
        }
    }
}
