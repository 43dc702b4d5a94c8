using System.Windows.Forms;

namespace automlib
{
    /// <summary>
    /// Informative return 480.7A. carga reads the record Clientid + dt.forma4807A through
    /// BinRecordLector, one voucher per entry as Informativa describes; sumaparaexpo makes the
    /// checks: confirmation number, control number missing or repeated, zip code, and the
    /// recipient id against the return's header.
    /// </summary>
    public class Form4807a : Form
    {
        public string Clientid, Servidor;
        public string[] Heading;
        public bool Noefileconradielect, NoifileErrornumcontrol, NoifileErrorZipcodigo, NoefileInicio;
        private string[] record;

        public void carga()
        {
            record = Formacarga.Lee(Clientid + new Clasedata().forma4807A, Servidor, true);
        }

        public void sumaparaexpo()
        {
            Informativa v = new Informativa(record, Heading);
            Noefileconradielect = v.faltaConfirmacion;
            NoifileErrornumcontrol = v.controlRepetido;
            NoifileErrorZipcodigo = v.zipMalo;
            NoefileInicio = v.noCuadraInicio;
        }
    }
}
