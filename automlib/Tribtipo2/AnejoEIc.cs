using System.Windows.Forms;
using automlib;

namespace Tribtipo2
{
    /// <summary>
    /// The financial statements attachment of a pass-through entity. carga reads the record
    /// Clientid + dt.AnejoDDCucto through BinRecordLector, the record the conduit print screen
    /// attaches as DDC (ImpresionConducto.cs:1314); slot 1 is "1" when the statements come with
    /// a report of agreed-upon procedures (main page part IX, section C). sumaparaexpo sets
    /// NeswitaDDC then, when the signed due diligence form DDC is needed.
    /// </summary>
    public class AnejoEIc : Form
    {
        public string Clientid, Servidor;
        public string[] Heading;
        public bool NeswitaDDC;
        private string[] record;

        public void carga()
        {
            record = Formacarga.Lee(Clientid + new Clasedata().AnejoDDCucto, Servidor, true);
        }

        public void sumaparaexpo()
        {
            NeswitaDDC = Formacarga.Slot(record, 1) == "1";
        }
    }
}
