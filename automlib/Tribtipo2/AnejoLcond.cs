using System.Windows.Forms;
using automlib;

namespace Tribtipo2
{
    /// <summary>
    /// Schedule L of a pass-through entity (partially exempt income). carga reads the record
    /// Clientid + dt.inforLcorp through BinRecordLector, as the conduit print screen does
    /// (ImpresionConducto.cs:915). Part p, line n is slot 20 * p + n; bsumadetodoslosanejosaexpotrtar
    /// adds the lines of part V (section C, the audited statements); checkBox264 (agreed-upon
    /// procedures) is checked when slot 264 is "1".
    /// </summary>
    public class AnejoLcond : Form
    {
        public string Ano, Clientid, Servidor;
        public bool datasalidasyactivado;
        public string bsumadetodoslosanejosaexpotrtar = "0";
        public CheckBox checkBox264;

        public AnejoLcond()
        {
            Formacarga.Crea(this);
        }

        public void carga()
        {
            string[] record = Formacarga.Lee(Clientid + new Clasedata().inforLcorp, Servidor, true);
            Formacarga.Llena(this, record, 0);
            bsumadetodoslosanejosaexpotrtar = Formacarga.Suma(record, 101, 119).ToString();
        }
    }
}
