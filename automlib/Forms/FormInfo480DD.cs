using System.Windows.Forms;

namespace automlib
{
    /// <summary>
    /// Informative return 480.6D. carga reads the record Clientid + dt.forma4806D through
    /// BinRecordLector, one voucher per entry as Informativa describes; sumaparaexpo counts the
    /// vouchers and makes the checks. A voucher without its payer's name or id fails the
    /// integrity check.
    /// </summary>
    public class FormInfo480DD : Form
    {
        public string Clientid, Servidor;
        public string[] Heading;
        public bool Noefileconradielect, NoefileInicio, NoifileErrorZipcodigo, NoefileIntegrity;
        public long cuantoshay;
        private string[] record;

        public void carga()
        {
            record = Formacarga.Lee(Clientid + new Clasedata().forma4806D, Servidor, true);
        }

        public void sumaparaexpo()
        {
            Informativa v = new Informativa(record, Heading);
            cuantoshay = v.cuantos;
            Noefileconradielect = v.faltaConfirmacion;
            NoefileInicio = v.noCuadraInicio;
            NoifileErrorZipcodigo = v.zipMalo;
            NoefileIntegrity = v.faltaPagador;
        }
    }
}
