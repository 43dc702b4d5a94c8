using System.Collections;
using System.Windows.Forms;

namespace automlib
{
    /// <summary>
    /// Detail 8. carga reads the record Clientid + dt.AnejDETA8 through BinRecordLector into
    /// cadenadinamica, element by element; the checkers read each entry's dates at +1, +3 and +6.
    /// </summary>
    public class Detalle8 : Form
    {
        public string Ano, Clientid, Servidor;
        public string[] Heading;
        public int EfileConfirmado;
        public ArrayList cadenadinamica = new ArrayList();

        public void carga()
        {
            cadenadinamica = Formacarga.Lista(Formacarga.Lee(Clientid + new Clasedata().AnejDETA8, Servidor, true));
        }
    }
}
