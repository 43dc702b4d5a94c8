using System.Windows.Forms;

namespace automlib
{
    /// <summary>
    /// Schedule Q1 (credits certified by the Secretary of the Treasury). carga reads the record
    /// Clientid + dt.AnejoQ1 through BinRecordLector, one entry per certificate: +1 description,
    /// +2 credit, +3 second credit column, +4 amount withheld. sumaparaexpo adds each column
    /// over the entries into salidaparad, salidaparad2 and Retenido.
    /// </summary>
    public class anejoQ1 : Form
    {
        public string Ano, Clientid, Servidor;
        public int EfileConfirmado;
        public long salidaparad, salidaparad2, Retenido;
        private string[] record;

        public void carga()
        {
            record = Formacarga.Lee(Clientid + new Clasedata().AnejoQ1, Servidor, true);
        }

        public void sumaparaexpo()
        {
            Cautom c = new Cautom();
            salidaparad = salidaparad2 = Retenido = 0;
            foreach (int i in Formacarga.Entradas(record))
            {
                salidaparad += c.tranformacadealong(Formacarga.Slot(record, i + 2));
                salidaparad2 += c.tranformacadealong(Formacarga.Slot(record, i + 3));
                Retenido += c.tranformacadealong(Formacarga.Slot(record, i + 4));
            }
        }
    }
}
