using System.Windows.Forms;
using automlib;

namespace Tribtipo2
{
    /// <summary>
    /// Schedule X1 of a pass-through entity. carga reads the record Clientid + "XC" + dt.incent
    /// through BinRecordLector, as the conduit print screen does (ImpresionConducto.cs:1079);
    /// part p, line n is slot 20 * p + n. sumaparaexpo adds the lines of part II
    /// (esumadetodoslosanejosaexpotrtar), part IV (d...), part V (f...) and part VIII (b...).
    /// </summary>
    public class FormCondX1 : Form
    {
        public string Ano, Clientid, Servidor;
        public int EfileConfirmado;
        public bool datasalidasyactivado;
        public string bsumadetodoslosanejosaexpotrtar = "0", dsumadetodoslosanejosaexpotrtar = "0",
            esumadetodoslosanejosaexpotrtar = "0", fsumadetodoslosanejosaexpotrtar = "0";
        private string[] record;

        public void carga()
        {
            record = Formacarga.Lee(Clientid + "XC" + new Clasedata().incent, Servidor, true);
        }

        public void sumaparaexpo()
        {
            esumadetodoslosanejosaexpotrtar = Formacarga.Suma(record, 41, 59).ToString();
            dsumadetodoslosanejosaexpotrtar = Formacarga.Suma(record, 81, 99).ToString();
            fsumadetodoslosanejosaexpotrtar = Formacarga.Suma(record, 101, 119).ToString();
            bsumadetodoslosanejosaexpotrtar = Formacarga.Suma(record, 161, 179).ToString();
        }
    }
}
