using System.Windows.Forms;
using automlib;

namespace Tribtipo2
{
    /// <summary>
    /// Schedule BB of a pass-through entity. carga reads the record Clientid + "CD" + dt.AnejoX
    /// through BinRecordLector, the record the conduit print screen prints as schedule BB
    /// (ImpresionConducto.cs:1262); textBoxN shows slot N and Tienedata tells that the record holds
    /// any value.
    /// </summary>
    public class AnejoBB : Form
    {
        public string Ano, Clientid, Servidor;
        public string[] Heading;
        public int EfileConfirmado;
        public bool Tienedata;
        public TextBox textBox30;

        public AnejoBB()
        {
            Formacarga.Crea(this);
        }

        public void carga()
        {
            string[] record = Formacarga.Lee(Clientid + "CD" + new Clasedata().AnejoX, Servidor, true);
            Formacarga.Llena(this, record, 0);
            Tienedata = Formacarga.TieneData(record);
        }
    }
}
