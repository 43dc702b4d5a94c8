namespace Garmebex
{
    /// <summary>
    /// The client's e-file confirmation as the printed forms stamp it, read from the saved
    /// automlib.Efiledataextra record: EfileConfirmado is true when its status is 2 (confirmed
    /// e-filed).
    /// </summary>
    public class ClassEfilesuport
    {
        public ClassEfilesuport(string Servidor, string Clientid)
        {
            automlib.Efiledataextra ef = new automlib.Efiledataextra(Servidor, Clientid);
            EfileConfirmado = ef.EfileConfirmado == 2;
            Eileconfecha = ef.Eileconfecha;
            Eileconfirmacionnum = ef.Eileconfirmacionnum;
            EileHorarad = ef.EileHorarad;
        }

        public bool EfileConfirmado { get; private set; }
        public string Eileconfecha { get; private set; }
        public string Eileconfirmacionnum { get; private set; }
        public string EileHorarad { get; private set; }
    }
}
