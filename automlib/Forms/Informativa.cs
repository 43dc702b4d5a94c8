namespace automlib
{
    /// <summary>
    /// The vouchers of an informative return (480.6C, 480.6D, 480.6F, 480.7A, 480.7C/D), one entry
    /// per voucher in the form's record: +1 payer name, +2 payer id, +3 amount paid,
    /// +4 amount withheld, +5 recipient id, +6 zip code, +7 control number, +8 confirmation number
    /// of the voucher's electronic filing. The totals and the checks the forms report are made here
    /// once for all of them.
    /// </summary>
    internal class Informativa
    {
        internal long cuantos, pagado, retenido;
        internal bool zipMalo, faltaControl, controlRepetido, faltaConfirmacion, noCuadraInicio, faltaPagador;

        /// <summary>heading is the return's header: a recipient id must equal its id, Heading[10].</summary>
        internal Informativa(string[] record, string[] heading)
        {
            Cautom c = new Cautom();
            string id = Singuion(Formacarga.Slot(heading, 10));
            foreach (int i in Formacarga.Entradas(record))
            {
                cuantos++;
                pagado += c.tranformacadealong(Formacarga.Slot(record, i + 3));
                retenido += c.tranformacadealong(Formacarga.Slot(record, i + 4));
                if (Formacarga.Slot(record, i + 1).Trim() == "" || Formacarga.Slot(record, i + 2).Trim() == "") faltaPagador = true;
                if (Singuion(Formacarga.Slot(record, i + 5)) != id) noCuadraInicio = true;
                if (Formacarga.ZipMalo(Formacarga.Slot(record, i + 6))) zipMalo = true;
                if (Formacarga.Slot(record, i + 7).Trim() == "") faltaControl = true;
                if (Formacarga.Slot(record, i + 8).Trim() == "") faltaConfirmacion = true;
            }
            controlRepetido = Formacarga.FaltaORepetido(record, 7);
        }

        private static string Singuion(string id)
        {
            return id.Replace("-", "").Trim();
        }
    }
}
