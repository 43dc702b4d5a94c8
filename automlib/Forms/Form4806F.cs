using System.Collections;
using System.Windows.Forms;

namespace automlib
{
    /// <summary>
    /// Informative return 480.6F. carga reads the record Clientid + dt.forma4806F through
    /// BinRecordLector, one voucher per entry as Informativa describes, each with three more
    /// amounts of part 3: +9 line 1A (distribution of a local retirement plan), +10 its column C,
    /// +11 line 1L (professional services). cadenadinamdepruevaaRQ holds the record's elements;
    /// sumaparaexpo adds the amounts.
    /// </summary>
    public class Form4806F : Form
    {
        public string Clientid, Servidor, estadopersonalfinalano;
        public string[] Heading;
        public ArrayList cadenadinamdepruevaaRQ = new ArrayList();
        public long Distriblocalplanretiro, DistriblocalplanretiroC, Distribserviciosprofec, Retenidototal;
        public bool Noefileconradielect;
        private string[] record;

        public void carga()
        {
            record = Formacarga.Lee(Clientid + new Clasedata().forma4806F, Servidor, true);
            cadenadinamdepruevaaRQ = Formacarga.Lista(record);
        }

        public void sumaparaexpo()
        {
            Cautom c = new Cautom();
            Informativa v = new Informativa(record, Heading);
            Retenidototal = v.retenido;
            Noefileconradielect = v.faltaConfirmacion;
            Distriblocalplanretiro = DistriblocalplanretiroC = Distribserviciosprofec = 0;
            foreach (int i in Formacarga.Entradas(record))
            {
                Distriblocalplanretiro += c.tranformacadealong(Formacarga.Slot(record, i + 9));
                DistriblocalplanretiroC += c.tranformacadealong(Formacarga.Slot(record, i + 10));
                Distribserviciosprofec += c.tranformacadealong(Formacarga.Slot(record, i + 11));
            }
        }
    }
}
