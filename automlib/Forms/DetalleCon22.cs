using System.Collections;
using System.Windows.Forms;

namespace automlib
{
    /// <summary>
    /// Detail 22 of a pass-through entity. carga reads the record Clientid + "Con" +
    /// dt.AnejDETA21 through BinRecordLector, the record the conduit print screen prints as
    /// statement 22 (ImpresionConducto.cs:658), into cadenadinamica, element by element.
    /// numeroderecord is kept for the caller.
    /// </summary>
    public class DetalleCon22 : Form
    {
        public string Ano, Clientid, Servidor;
        public string[] Heading;
        public int EfileConfirmado;
        public string numeroderecord;
        public ArrayList cadenadinamica = new ArrayList();

        public void carga()
        {
            cadenadinamica = Formacarga.Lista(Formacarga.Lee(Clientid + "Con" + new Clasedata().AnejDETA21, Servidor, true));
        }
    }
}
