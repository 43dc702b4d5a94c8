using System.Windows.Forms;
using automlib;

namespace Tribtipo2
{
    /// <summary>
    /// Schedule D of a corporation. carga reads its four records through BinRecordLector, the ones
    /// the corporation print screens name (ImpresionSociedades.cs:739, 761; Impresion.3.cs:2642):
    /// Clientid + dt.AnejoDCorp fills the text boxes (textBoxN shows slot N), and the entries of
    /// Clientid + dt.AnejoD2Corp, dt.AnejoD3Corp and dt.AnejoD4Corp are the rows of listView1, listView2
    /// and listView3.
    /// </summary>
    public class AnejoDcorpNew : Form
    {
        public string Ano, Clientid, Servidor;
        public int EfileConfirmado;
        public TextBox textBox10, textBox23, textBox77;
        public ListView listView1, listView2, listView3;

        public AnejoDcorpNew()
        {
            Formacarga.Crea(this);
        }

        public void carga()
        {
            Clasedata dt = new Clasedata();
            Formacarga.Llena(this, Formacarga.Lee(Clientid + dt.AnejoDCorp, Servidor, true), 0);
            Formacarga.Filas(listView1, Formacarga.Lee(Clientid + dt.AnejoD2Corp, Servidor, true));
            Formacarga.Filas(listView2, Formacarga.Lee(Clientid + dt.AnejoD3Corp, Servidor, true));
            Formacarga.Filas(listView3, Formacarga.Lee(Clientid + dt.AnejoD4Corp, Servidor, true));
        }
    }
}
