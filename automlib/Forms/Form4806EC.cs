using System.Collections;
using System.Windows.Forms;

namespace automlib
{
    /// <summary>
    /// Informative return 480.6EC of a pass-through entity. carga reads the record
    /// Clientid + dt.forma4806EC through BinRecordLector, as the conduit print screen does
    /// (ImpresionConducto.cs:774), into cadenadinamica. One entry per voucher, at the offsets the
    /// checker reads (+20 control number, +28 merchant registration, +133 to +135, +145, +146,
    /// +294, +295 marks) and these: +3 the member's social security number, +21 the original
    /// control number of an amended voucher, +29 the month the entity's year closes.
    /// </summary>
    public class Form4806EC : Form
    {
        public string Clientid, Servidor, estadopersonalfinalano;
        public string[] Heading;
        public ArrayList cadenadinamica = new ArrayList();
        public bool NoefileID, NoefileIDControl, Noefile;
        private string[] record;

        public void carga()
        {
            record = Formacarga.Lee(Clientid + new Clasedata().forma4806EC, Servidor, true);
            cadenadinamica = Formacarga.Lista(record);
        }

        public void sumaparaexpo()
        {
            Cautom c = new Cautom();
            NoefileID = NoefileIDControl = Noefile = false;
            foreach (int i in Formacarga.Entradas(record))
            {
                if (Formacarga.Slot(record, i + 3).Trim() == "") NoefileID = true;
                // An original control number follows the checker's rule for control numbers:
                // 9 characters, not starting with 9.
                string original = Formacarga.Slot(record, i + 21).Trim();
                if (original != "" && (original.Length != 9 || original.StartsWith("9"))) NoefileIDControl = true;
                string cierre = Formacarga.Slot(record, i + 29).Trim();
                if (cierre != "" && c.tranformacadeainte(cierre) != 12) Noefile = true;
            }
        }
    }
}
