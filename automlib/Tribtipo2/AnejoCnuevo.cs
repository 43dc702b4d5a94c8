using System.Windows.Forms;
using automlib;

namespace Tribtipo2
{
    /// <summary>
    /// Schedule C of a corporation (credit for taxes paid abroad). carga reads the record
    /// Clientid + dt.AnejoCCorp through BinRecordLector, as the corporation print screen does
    /// (ImpresionSociedades.cs:715); one entry per country: +1 place of incorporation, +2 "1" when
    /// the tax was paid, +3 "1" when it was accrued, +4 tax. sumaparaexpo: TengoC when a credit is
    /// claimed, errorfilefaltalugarinc when an entry with tax lacks its place of incorporation,
    /// errorfileacumol when it is marked neither paid nor accrued.
    /// </summary>
    public class AnejoCnuevo : Form
    {
        public string Ano, Clientid, Servidor;
        public string[] Heading;
        public int EfileConfirmado;
        public bool TengoC, errorfilefaltalugarinc, errorfileacumol;
        private string[] record;

        public void carga()
        {
            record = Formacarga.Lee(Clientid + new Clasedata().AnejoCCorp, Servidor, true);
        }

        public void sumaparaexpo()
        {
            Cautom c = new Cautom();
            TengoC = errorfilefaltalugarinc = errorfileacumol = false;
            foreach (int i in Formacarga.Entradas(record))
            {
                if (c.tranformacadealong(Formacarga.Slot(record, i + 4)) == 0) continue;
                TengoC = true;
                if (Formacarga.Slot(record, i + 1).Trim() == "") errorfilefaltalugarinc = true;
                if (Formacarga.Slot(record, i + 2) != "1" && Formacarga.Slot(record, i + 3) != "1") errorfileacumol = true;
            }
        }
    }
}
