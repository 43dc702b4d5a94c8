using System.Windows.Forms;

namespace automlib
{
    /// <summary>
    /// Schedule E (depreciation) of a corporation or a pass-through entity. carga reads the six
    /// records Clientid + "1".."6" + dt.AnejoE through BinRecordLector, as the corporation and
    /// conduit printers do (Classpdfcorpo.AnejoE.cs:35, ClassCONDUTOpdf1.AnejoE.cs:43). Records 1 to 5 are
    /// lines 1(a) current depreciation, (b) flexible, (c) accelerated, (d) amortisation and
    /// (e) automobiles; each entry holds +1 description, +2 class, +3 date, +4 cost, +6 prior
    /// depreciation, +7 method, +8 deduction of the year, +11 record number, +12 return type.
    /// Record 6 is line (f), leased automobiles: +1 number of vehicles, +2 amount. Both returns
    /// read the same records, so Conducto changes nothing here.
    /// </summary>
    public class AnejoEProto : Form
    {
        public string Ano, Clientid, Servidor;
        public bool Conducto;
        public bool NoifileClase;
        public string sumadeDresiacionCoriente = "0", sumadeDresiacionFlesible = "0", sumadeDresiacionAcelerada = "0",
            sumadeAmortisacion = "0", sumadeAutomoviles = "0", sumaderentas = "0", sumadeanejosaexportarPropiedad = "0";
        public int sumadeautomoviles;
        public long sumadeautomoviles4807DE;
        private string[][] lineas = new string[7][];

        public void carga()
        {
            Clasedata dt = new Clasedata();
            for (int n = 1; n <= 6; n++) lineas[n] = Formacarga.Lee(Clientid + n + dt.AnejoE, Servidor, true);
        }

        /// <summary>
        /// Adds each line's deductions (+8; line (f): +2), the cost of the property of lines (a) to
        /// (e) (+4) and the leased vehicles (+1); sumadeautomoviles4807DE is line (e) as a number.
        /// NoifileClase marks an entry of lines (a) to (e)
        /// without a class or with a description of 2 characters or fewer.
        /// </summary>
        public void suma_de_anejos_axportar()
        {
            Cautom c = new Cautom();
            long[] deduccion = new long[7];
            long propiedad = 0, vehiculos = 0;
            NoifileClase = false;
            for (int n = 1; n <= 5; n++)
                foreach (int i in Formacarga.Entradas(lineas[n]))
                {
                    deduccion[n] += c.tranformacadealong(Formacarga.Slot(lineas[n], i + 8));
                    propiedad += c.tranformacadealong(Formacarga.Slot(lineas[n], i + 4));
                    if (Formacarga.Slot(lineas[n], i + 1).Trim().Length <= 2 || Formacarga.Slot(lineas[n], i + 2).Trim() == "") NoifileClase = true;
                }
            foreach (int i in Formacarga.Entradas(lineas[6]))
            {
                vehiculos += c.tranformacadealong(Formacarga.Slot(lineas[6], i + 1));
                deduccion[6] += c.tranformacadealong(Formacarga.Slot(lineas[6], i + 2));
            }
            sumadeDresiacionCoriente = deduccion[1].ToString();
            sumadeDresiacionFlesible = deduccion[2].ToString();
            sumadeDresiacionAcelerada = deduccion[3].ToString();
            sumadeAmortisacion = deduccion[4].ToString();
            sumadeAutomoviles = deduccion[5].ToString();
            sumaderentas = deduccion[6].ToString();
            sumadeanejosaexportarPropiedad = propiedad.ToString();
            sumadeautomoviles = (int)vehiculos;
            sumadeautomoviles4807DE = deduccion[5];
        }
    }
}
