using System.Windows.Forms;
using automlib;

namespace Tribtipo2
{
    /// <summary>
    /// Model SC 6042. carga reads the record Clientid + nombrearchivo (the record name the caller
    /// gives) through BinRecordLectorI when TipoPlanilla is 1 or 3, the individual returns, and
    /// through BinRecordLector otherwise (the rule of Impresion.3.cs:1841). One entry per plan:
    /// +1 plan type, +5 and +6 the dates of part 5, and the amounts the conduit print screen tests
    /// (ImpresionConducto.cs:520) at +11, +12, +17, +20, +27 and +46.
    /// suma_de_anejos_axportar adds those amounts into sumadeanejosaexportarPropiedad; tiene tells
    /// that a plan has an amount, faltaescogertipoplan that it has no type and faltaescfechas that
    /// it lacks a date of part 5.
    /// </summary>
    public class AnejoSc6042 : Form
    {
        public string Ano, Clientid, Servidor, nombrearchivo;
        public int TipoPlanilla;
        public int sumadeanejosaexportarPropiedad;
        public bool tiene, faltaescogertipoplan, faltaescfechas;
        private string[] record;
        private static readonly int[] Montos = { 11, 12, 17, 20, 27, 46 };

        public void carga()
        {
            record = Formacarga.Lee(Clientid + nombrearchivo, Servidor, TipoPlanilla != 1 && TipoPlanilla != 3);
        }

        public void suma_de_anejos_axportar()
        {
            Cautom c = new Cautom();
            long total = 0;
            tiene = faltaescogertipoplan = faltaescfechas = false;
            foreach (int i in Formacarga.Entradas(record))
            {
                bool conmonto = false;
                foreach (int m in Montos)
                {
                    long v = c.tranformacadealong(Formacarga.Slot(record, i + m));
                    total += v;
                    if (v != 0) conmonto = true;
                }
                if (!conmonto) continue;
                tiene = true;
                if (Formacarga.Slot(record, i + 1).Trim() == "") faltaescogertipoplan = true;
                if (Formacarga.Slot(record, i + 5).Trim() == "" || Formacarga.Slot(record, i + 6).Trim() == "") faltaescfechas = true;
            }
            sumadeanejosaexportarPropiedad = (int)total;
        }
    }
}
