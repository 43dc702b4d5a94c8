using System.Windows.Forms;

namespace automlib
{
    /// <summary>
    /// Schedule U (net income attributable to Puerto Rico sources, section 1123(f)). carga reads
    /// the record Clientid + dt.AnejoU through BinRecordLector, one entry per activity: +1
    /// description, +2 net income attributable to Puerto Rico. sumaparaexpo adds the entries'
    /// income; TieneeU tells that the schedule holds an entry with income.
    /// </summary>
    public class anejoU : Form
    {
        public string Ano, Clientid, Servidor;
        public string[] Heading;
        public int EfileConfirmado;
        public bool UsarCO;
        public bool TieneeU;
        public string sumadetodoslosanejosaexpotrtar = "0";
        private string[] record;

        public void carga()
        {
            record = Formacarga.Lee(Clientid + new Clasedata().AnejoU, Servidor, true);
        }

        public void sumaparaexpo()
        {
            Cautom c = new Cautom();
            long total = 0;
            TieneeU = false;
            foreach (int i in Formacarga.Entradas(record))
            {
                long ingreso = c.tranformacadealong(Formacarga.Slot(record, i + 2));
                total += ingreso;
                if (ingreso != 0) TieneeU = true;
            }
            sumadetodoslosanejosaexpotrtar = total.ToString();
        }
    }
}
