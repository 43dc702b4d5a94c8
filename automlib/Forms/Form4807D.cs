using System.Windows.Forms;

namespace automlib
{
    /// <summary>
    /// Informative returns 480.7C/D. carga reads the record Clientid + dt.forma4807D through
    /// BinRecordLector, one voucher per entry as Informativa describes, and lists them in
    /// listView1 (text: payer name, SubItems[2]: amount paid); sumaparaexpo counts them and
    /// makes the checks.
    /// </summary>
    public class Form4807D : Form
    {
        public string Clientid, Servidor;
        public string[] Heading;
        public bool callateplese;
        public bool Noefilezip, Noifile1, Noefileconradielect, Noifilenumcontrol;
        public long cantidaddecomprobates;
        public ListView listView1;
        private string[] record;

        public Form4807D()
        {
            Formacarga.Crea(this);
        }

        public void carga()
        {
            record = Formacarga.Lee(Clientid + new Clasedata().forma4807D, Servidor, true);
            Formacarga.Filas(listView1, record);
        }

        public void sumaparaexpo()
        {
            Informativa v = new Informativa(record, Heading);
            cantidaddecomprobates = v.cuantos;
            Noefilezip = v.zipMalo;
            Noifilenumcontrol = v.faltaControl;
            Noefileconradielect = v.faltaConfirmacion;
            // The income the vouchers report may not exceed what schedules K, L, M and F declare.
            Noifile1 = v.pagado > Formacarga.IngresoAnejosKLMF(Clientid, Servidor);
        }
    }
}
