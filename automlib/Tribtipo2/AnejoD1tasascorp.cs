using System.Windows.Forms;
using automlib;

namespace Tribtipo2
{
    /// <summary>
    /// Schedule D1 (rates) of a corporation. carga reads the record Clientid + dt.AnejoD1 through
    /// BinRecordLector: line 1, columns A to G, is slots 1 to 7 and line 2(a) slots 8 to 14.
    /// comparaAnejoD1aespecial is line 2(a), net long-term capital gain under special laws,
    /// columns E, F and G added.
    /// </summary>
    public class AnejoD1tasascorp : Form
    {
        public string Ano, Clientid, Servidor;
        public int EfileConfirmado;
        public long comparaAnejoD1aespecial;

        public void carga()
        {
            comparaAnejoD1aespecial = Formacarga.Suma(Formacarga.Lee(Clientid + new Clasedata().AnejoD1, Servidor, true), 12, 14);
        }
    }
}
