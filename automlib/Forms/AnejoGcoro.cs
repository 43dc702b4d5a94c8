using System.Windows.Forms;

namespace automlib
{
    /// <summary>
    /// Schedule G of a corporation (net operating losses of previous years). carga reads part 1
    /// from Clientid + "1" + dt.AnejoG into listView1 and part 2 from Clientid + "2" + dt.AnejoG
    /// into listView2, through BinRecordLector, with the parts numbered as the conduit's G records
    /// are ("1c", "2c", ImpresionConducto.cs:1133). Each entry is a year's row as the G writer
    /// reads it (ClassXLMLIncent.AnejoAYAnejoG.cs:452): +1 the year's date, +2 to +6 columns A to E,
    /// +7 expiration date. NetLossWorksheet asks for the worksheet of losses brought from
    /// previous years: some row of either part has an amount.
    /// </summary>
    public class AnejoGcoro : Form
    {
        public string Ano, Clientid, Servidor;
        public int EfileConfirmado;
        public bool datasalidasyactivado;
        public bool NetLossWorksheet;
        public ListView listView1, listView2;

        public AnejoGcoro()
        {
            Formacarga.Crea(this);
        }

        public void carga()
        {
            Clasedata dt = new Clasedata();
            Cautom c = new Cautom();
            Formacarga.Filas(listView1, Formacarga.Lee(Clientid + "1" + dt.AnejoG, Servidor, true));
            Formacarga.Filas(listView2, Formacarga.Lee(Clientid + "2" + dt.AnejoG, Servidor, true));
            NetLossWorksheet = false;
            foreach (ListView lista in new ListView[] { listView1, listView2 })
                foreach (ListViewItem fila in lista.Items)
                    for (int col = 1; col <= 5 && col < fila.SubItems.Count; col++)
                        if (c.tranformacadealong(fila.SubItems[col].Text) != 0) NetLossWorksheet = true;
        }
    }
}
