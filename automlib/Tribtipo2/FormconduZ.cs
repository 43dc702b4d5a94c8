using System.Windows.Forms;
using automlib;

namespace Tribtipo2
{
    /// <summary>
    /// Schedule Z of a pass-through entity (fixed tax rate). carga reads the record Clientid + "ZC"
    /// + dt.incent through BinRecordLector, as the conduit print screen does
    /// (ImpresionConducto.cs:397): slots 1 to 3 are the rate choices ("1" when chosen) and the
    /// lines follow. sumaparaexpo sets erroref when the schedule holds data but no rate is chosen.
    /// </summary>
    public class FormconduZ : Form
    {
        public string Ano, Clientid, Servidor;
        public bool datasalidasyactivado;
        public bool erroref;
        private string[] record;

        public void carga()
        {
            record = Formacarga.Lee(Clientid + "ZC" + new Clasedata().incent, Servidor, true);
        }

        public void sumaparaexpo()
        {
            bool escogido = false;
            for (int n = 1; n <= 3; n++) if (Formacarga.Slot(record, n) == "1") escogido = true;
            erroref = Formacarga.TieneData(record) && !escogido;
        }
    }
}
