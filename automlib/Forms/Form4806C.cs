using System.Windows.Forms;

namespace automlib
{
    /// <summary>
    /// Informative return 480.6C. carga reads the record Clientid + dt.forma4806C through
    /// BinRecordLector (the corporate store), one voucher per entry as Informativa describes;
    /// sumaparaexpo counts the vouchers, adds what they withheld and makes the checks.
    /// </summary>
    public class Form4806C : Form
    {
        public string Clientid, Servidor;
        public string[] Heading;
        public bool callateplese;
        public bool Noefilezip, Noifile1, Noefileconradielect, Noifilenumcontrol;
        public long cantidaddecomprobates, retenido;
        private string[] record;

        public void carga()
        {
            record = Formacarga.Lee(Clientid + new Clasedata().forma4806C, Servidor, true);
        }

        public void sumaparaexpo()
        {
            Informativa v = new Informativa(record, Heading);
            cantidaddecomprobates = v.cuantos;
            retenido = v.retenido;
            Noefilezip = v.zipMalo;
            Noifilenumcontrol = v.faltaControl;
            Noefileconradielect = v.faltaConfirmacion;
            // The income the vouchers report may not exceed what schedules K, L, M and F declare.
            Noifile1 = v.pagado > Formacarga.IngresoAnejosKLMF(Clientid, Servidor);
        }
    }
}
