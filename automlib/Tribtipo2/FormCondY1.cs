using System.Windows.Forms;
using automlib;

namespace Tribtipo2
{
    /// <summary>
    /// Schedule Y1 of a pass-through entity. carga reads the record Clientid + "y1" +
    /// dt.FormaSoci3 through BinRecordLector, as the conduit print screen does
    /// (ImpresionConducto.cs:1112); part p, line n is slot 20 * p + n. It adds the lines of
    /// part II (sumadetodoslosanejosaexpotrtar) and part IV (csumadetodoslosanejosaexpotrtar).
    /// </summary>
    public class FormCondY1 : Form
    {
        public string Ano, Clientid, Servidor;
        public int EfileConfirmado;
        public bool datasalidasyactivado;
        public string sumadetodoslosanejosaexpotrtar = "0", csumadetodoslosanejosaexpotrtar = "0";

        public void carga()
        {
            string[] record = Formacarga.Lee(Clientid + "y1" + new Clasedata().FormaSoci3, Servidor, true);
            sumadetodoslosanejosaexpotrtar = Formacarga.Suma(record, 41, 59).ToString();
            csumadetodoslosanejosaexpotrtar = Formacarga.Suma(record, 81, 99).ToString();
        }
    }
}
