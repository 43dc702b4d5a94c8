using System.Windows.Forms;
using automlib;

namespace Tribtipo2
{
    /// <summary>
    /// Schedule D of a pass-through entity. Carga reads the record Clientid + dt.AnejoDDucto
    /// through BinRecordLector, as the conduit print screen does (ImpresionConducto.cs:1002); the
    /// checker reads nothing from it.
    /// </summary>
    public class anejodconducto : Form
    {
        public string Ano, Clientid, Servidor;
        public int EfileConfirmado;

        public void Carga()
        {
            Formacarga.Lee(Clientid + new Clasedata().AnejoDDucto, Servidor, true);
        }
    }
}
