/*
 * Keeps one client's e-file state in memory and moves it to and from a single string-array record.
 * carga fetches the record keyed by Clientid plus dt.Efile3 on Servidor and copies slots 1 to 53
 * into the properties. guarda builds a 54-slot array from the same properties at the same slots
 * and passes it back with the same key and server. Both methods need Clientid and Servidor set
 * first, which the two-argument constructor does before loading. Errors in either method are
 * caught and handed to c.trampa with code 1 instead of propagating.
 */
using System;


namespace automlib
{
    /// <summary>
    /// The client's saved e-file state: one record under Clientid + Efile3 in the individual
    /// store. EfileConfirmado is the status code (2 = confirmed e-filed).
    /// </summary>
    public class Efiledataextra
    {
        /// <summary>
        /// Servidor and Clientid are assigned before carga runs because carga builds its key and
        /// server argument from them; in the other order the load would use the empty defaults.
        /// </summary>
        public Efiledataextra(string Servi, string Clien)
        {
            Servidor = Servi;
            Clientid = Clien;
            carga();
        }
        /// <summary>
        /// Leaves every property at its default, with Efiletienedata false and nothing loaded, so
        /// the caller must set Clientid and Servidor before calling carga or guarda.
        /// </summary>
        public Efiledataextra()
        {
        }
        /// <summary>
        /// This flag, Vercionestudiantyl, pdf_generado and Direcion_Generar_pdf are not read by
        /// carga or written by guarda, so their values last only as long as this instance.
        /// </summary>
        private bool valbool = false;
        public bool datasalidasyactivado
        {
            get { return valbool; }
            set { valbool = value; }
        }
        private bool valff = false;
        public bool Vercionestudiantyl
        {
            get { return valff; }
            set { valff = value; }
        }
        private string pdfgenerado;
        public string pdf_generado
        {
            get { return pdfgenerado; }
            set { pdfgenerado = value; }
        }
        private string clien = "";
        public string Clientid
        {
            get { return clien; }
            set { clien = value; }
        }
        /// <summary>
        /// carga and guarda make their record and trampa calls through c, and append dt.Efile3 to
        /// Clientid to form the key.
        /// </summary>
        private automlib.Cautom c = new automlib.Cautom();
        private automlib.Clasedata dt = new automlib.Clasedata();
        private string servr = "";
        public string Servidor
        {
            get { return servr; }
            set { servr = value; }
        }
        private string mmmN = "";
        /// <summary>
        /// nombre
        /// </summary>
        public string Nombreusuario
        {
            get { return mmmN; }
            set { mmmN = value; }
        }

        private string mmm1 = "";
        /// <summary>
        /// clave de internet -USUARIO
        /// </summary>
        public string Contrasena
        {
            get { return mmm1; }
            set { mmm1 = value; }
        }
        private string mmm2 = "";
        /// <summary>
        ///clave de segruidad --CONTRASEÑA
        /// </summary>
        public string Contrasena2
        {
            get { return mmm2; }
            set { mmm2 = value; }
        }
        private string mmm3 = "";
        /// <summary>
        /// Nombre de algo que reocuerde como PALABRA CLAVE
        /// </summary>
        public string Pinfamoso
        {
            get { return mmm3; }
            set { mmm3 = value; }
        }
        private string mmm4 = "";
        /// <summary>
        /// Determinacion del no verificable
        /// </summary>
        public string Deternmianoprev
        {
            get { return mmm4; }
            set { mmm4 = value; }
        }
        private string mmm5 = "";
        /// <summary>
        /// Si reintegro previo
        /// </summary>
        public string Reintegroprevio
        {
            get { return mmm5; }
            set { mmm5 = value; }
        }
        private string mmm6 = "";
        /// <summary>
        /// Fecha de nacimiento estudiante
        /// </summary>
        public string DATAD6
        {
            get { return mmm6; }
            set { mmm6 = value; }
        }
        private string mmm7 = "";
        /// <summary>
        /// Mess de fecha de nacimiento estudiante
        /// </summary>
        public string mess
        {
            get { return mmm7; }
            set { mmm7 = value; }
        }
        private string mmm8 = "";
        /// <summary>
        /// Dia de fecha de nacimiento estudiante
        /// </summary>
        public string diaa
        {
            get { return mmm8; }
            set { mmm8 = value; }
        }
        private string mmm9 = "";
        /// <summary>
        /// Año de fecha de nacimiento estudiante
        /// </summary>
        public string ano
        {
            get { return mmm9; }
            set { mmm9 = value; }
        }
        private string mmm10 = "";
        /// <summary>
        /// Numero de dto Iden
        /// </summary>
        public string Resivonumero
        {
            get { return mmm10; }
            set { mmm10 = value; }
        }
        private string mmm11 = "";
        /// <summary>
        /// Exitoso en ls edades
        /// </summary>
        public string Exitosoef
        {
            get { return mmm11; }
            set { mmm11 = value; }
        }
        private string direciongenerarpdf = "";
        public string Direcion_Generar_pdf
        {
            get { return direciongenerarpdf; }
            set { direciongenerarpdf = value; }
        }

        private string valbool81 = "";
        public string Eileconfirmacionnum
        {
            get { return valbool81; }
            set { valbool81 = value; }
        }
        private string valbool82 = "";
        public string Eileconfecha
        {
            get { return valbool82; }
            set { valbool82 = value; }
        }
        private string valbool89 = "";
        public string EileHorarad
        {
            get { return valbool89; }
            set { valbool89 = value; }
        }
        /// <summary>
        /// Held as an int in memory but stored as text in slot 6, and converted back by
        /// c.tranformacadeainte in carga.
        /// </summary>
        private int valbool80 = 0;
        public int EfileConfirmado
        {
            get { return valbool80; }
            set { valbool80 = value; }
        }
        /// <summary>
        /// Only carga sets this, to true, when a record comes back; nothing here resets it to false
        /// and guarda does not save it, so a reused instance keeps an earlier true.
        /// </summary>
        private bool valbool83 = false;
        public bool Efiletienedata
        {
            get { return valbool83; }
            set { valbool83 = value; }
        }
        private string valbool82m = "";
        public string EileUltimomensaje
        {
            get { return valbool82m; }
            set { valbool82m = value; }
        }

        private string valool82m = "";
        public string EileTipoforma
        {
            get { return valool82m; }
            set { valool82m = value; }
        }

        private int nnnn = 0;
        public int Comopaga
        {
            get { return nnnn; }
            set { nnnn = value; }
        }
        private string mmm = "";
        public string CantidadaReint
        {
            get { return mmm; }
            set { mmm = value; }
        }

        private string mmmm = "";
        public string fechapagoarealisar
        {
            get { return mmmm; }
            set { mmmm = value; }
        }
        private string mmmm1 = "";
        public string pagoaefectuarElectr
        {
            get { return mmmm1; }
            set { mmmm1 = value; }
        }
        private string mmmm3 = "";
        public string BalancependdePago
        {
            get { return mmmm3; }
            set { mmmm3 = value; }
        }
        private string srvt = "";
        public string USUARIO
        {
            get { return srvt; }
            set { srvt = value; }
        }

        private string ojeticc = "";
        public string PALABRA_CLAVE
        {
            get { return ojeticc; }
            set { ojeticc = value; }
        }
        /// <summary>
        /// The auto-properties from here down live in slots 12 to 19 and 33 to 53 of the record;
        /// each must use the same index in carga and guarda or values land in the wrong property.
        /// </summary>
        public int IRSEfileConfirmado { get; set; }
        public int ComoReintegra { get; set; }
        /// <summary>
        /// Stored as "1" or "0" in slot 14; on load only the exact text "1" gives true, so text
        /// such as "true" or " 1" reads as false.
        /// </summary>
        public bool ConfirmaElUsUario { get; set; }
        public string EFFechaHoradeRadicacion { get; set; } = "";
        public string efilefechadelserverdeaciendasinmod { get; set; } = "";
        public string EileFechaadicional { get; set; } = "";
        public string Numerodesucuenta { get; set; } = "";
        public string Numeroderuta { get; set; } = "";
        public string cuentaANOMBREDE { get; set; } = "";
        public string cuentaANOMBREDEY { get; set; } = "";
        public string TipocuentaCheke1aorro2 { get; set; } = "";
        public string AprobacionACH1sy2no0noescojido { get; set; } = "";
        public string DeudaContributiva { get; set; } = "";
        public string CantidadaReintBruto { get; set; } = "";
        public string C65antidadaReintBruto { get; set; } = "";
        public string CantidadaReintNeto { get; set; } = "";
        public string Intereses { get; set; } = "";
        public string Recargoypenalis { get; set; } = "";
        public string ContribucionEstimada { get; set; } = "";
        public string EstuarioPutoBalance { get; set; } = "";
        public string UPRaportacion { get; set; } = "";
        public string IRSestatusRechasadoOAceptadoIRS { get; set; } = "";
        public string IRSNumerodeResivoIRS { get; set; } = "";
        public string IRStimestampIRS { get; set; } = "";
        public string Requiereevidencias { get; set; } = "";
        public string Estadoprso { get; set; } = "";
        public string nombreprograma { get; set; } = "";
        public string TSoftwareIdm { get; set; } = "";
        /// <summary>
        /// Copies the record into the properties only when the returned array is not null; on null
        /// nothing changes. Slot 0 is never read.
        /// </summary>
        public void carga()
        {
            try
            {
                string[] nn = c.BinRecordLectorI(Clientid + dt.Efile3, Servidor);
                if (nn != null)
                {
                    // Set before any slot is read, so it stays true even if a later index fails
                    // partway through the load.
                    Efiletienedata = true;
                    Eileconfirmacionnum = nn[1];
                    Eileconfecha = nn[2];
                    EileHorarad = nn[3];
                    EileTipoforma = nn[4];
                    EileUltimomensaje = nn[5];
                    // Slots 6, 7, 12 and 13 go through c.tranformacadeainte to become ints; every
                    // other slot is copied as the raw string.
                    EfileConfirmado = c.tranformacadeainte(nn[6]);
                    Comopaga = c.tranformacadeainte(nn[7]);
                    CantidadaReint = nn[8];
                    fechapagoarealisar = nn[9];
                    pagoaefectuarElectr = nn[10];
                    BalancependdePago = nn[11];

                    // Slots 12 to 19 are read further down, after slot 32; the order of the
                    // assignments does not matter, only the index each property uses.
                    Nombreusuario = nn[20];
                    Contrasena = nn[21];
                    Contrasena2 = nn[22];
                    Pinfamoso = nn[23];
                    Deternmianoprev = nn[24];
                    Reintegroprevio = nn[25];
                    DATAD6 = nn[26];
                    mess = nn[27];
                    diaa = nn[28];
                    ano = nn[29];
                    // With a 30-entry array this is the first index out of range: slots 1 to 11
                    // and 20 to 29 are already loaded, while Exitosoef and everything after it,
                    // including slots 12 to 19, keep their previous values.
                    Exitosoef = nn[30];
                    USUARIO = nn[31];
                    PALABRA_CLAVE = nn[32];
                    IRSEfileConfirmado = c.tranformacadeainte(nn[12]);
                    ComoReintegra = c.tranformacadeainte(nn[13]);
                    ConfirmaElUsUario = nn[14] == "1";
                    EFFechaHoradeRadicacion = nn[15];
                    efilefechadelserverdeaciendasinmod = nn[16];
                    EileFechaadicional = nn[17];
                    Numerodesucuenta = nn[18];
                    Numeroderuta = nn[19];
                    cuentaANOMBREDE = nn[33];
                    cuentaANOMBREDEY = nn[34];
                    TipocuentaCheke1aorro2 = nn[35];
                    AprobacionACH1sy2no0noescojido = nn[36];
                    DeudaContributiva = nn[37];
                    CantidadaReintBruto = nn[38];
                    C65antidadaReintBruto = nn[39];
                    CantidadaReintNeto = nn[40];
                    Intereses = nn[41];
                    Recargoypenalis = nn[42];
                    ContribucionEstimada = nn[43];
                    EstuarioPutoBalance = nn[44];
                    UPRaportacion = nn[45];
                    IRSestatusRechasadoOAceptadoIRS = nn[46];
                    IRSNumerodeResivoIRS = nn[47];
                    IRStimestampIRS = nn[48];
                    Requiereevidencias = nn[49];
                    Estadoprso = nn[50];
                    nombreprograma = nn[51];
                    TSoftwareIdm = nn[52];
                    // Slot 53 is the highest index read, so a full load needs an array of at least
                    // 54 entries.
                    Resivonumero = nn[53];
                }
            }
            catch (Exception ex)
            {
                // Any exception, including one from a short array, ends the load here; only code 1
                // and the message reach c.trampa, and the caller gets no sign that the properties
                // may be half-filled.
                c.trampa(1, ex.Message);
            }
        }
        /// <summary>
        /// Writes each stored property at the slot carga reads it from, so a save followed by a
        /// load gives back the same values; slot 0 is left null.
        /// </summary>
        public void guarda()
        {
            try
            {
                // 54 slots cover indexes 0 to 53. A new stored property needs a slot here, a
                // matching read in carga, and a larger size if its index passes 53.
                string[] tt = new string[54];
                tt[1] = Eileconfirmacionnum;
                tt[2] = Eileconfecha;
                tt[3] = EileHorarad;
                tt[4] = EileTipoforma;
                tt[5] = EileUltimomensaje;
                // Ints are written with ToString; for example, EfileConfirmado 2 becomes "2" in
                // slot 6 and parses back to 2 in carga.
                tt[6] = EfileConfirmado.ToString();
                tt[7] = Comopaga.ToString();
                tt[8] = CantidadaReint;
                tt[9] = fechapagoarealisar;
                tt[10] = pagoaefectuarElectr;
                tt[11] = BalancependdePago;
                tt[20] = Nombreusuario;
                tt[21] = Contrasena;
                tt[22] = Contrasena2;
                tt[23] = Pinfamoso;
                tt[24] = Deternmianoprev;
                tt[25] = Reintegroprevio;
                tt[26] = DATAD6;
                tt[27] = mess;
                tt[28] = diaa;
                tt[29] = ano;
                tt[30] = Exitosoef;
                tt[31] = USUARIO;
                tt[32] = PALABRA_CLAVE;
                tt[12] = IRSEfileConfirmado.ToString();
                tt[13] = ComoReintegra.ToString();
                // Written as "1" or "0" so that the == "1" test in carga restores the same bool.
                tt[14] = ConfirmaElUsUario ? "1" : "0";
                tt[15] = EFFechaHoradeRadicacion;
                tt[16] = efilefechadelserverdeaciendasinmod;
                tt[17] = EileFechaadicional;
                tt[18] = Numerodesucuenta;
                tt[19] = Numeroderuta;
                tt[33] = cuentaANOMBREDE;
                tt[34] = cuentaANOMBREDEY;
                tt[35] = TipocuentaCheke1aorro2;
                tt[36] = AprobacionACH1sy2no0noescojido;
                tt[37] = DeudaContributiva;
                tt[38] = CantidadaReintBruto;
                tt[39] = C65antidadaReintBruto;
                tt[40] = CantidadaReintNeto;
                tt[41] = Intereses;
                tt[42] = Recargoypenalis;
                tt[43] = ContribucionEstimada;
                tt[44] = EstuarioPutoBalance;
                tt[45] = UPRaportacion;
                tt[46] = IRSestatusRechasadoOAceptadoIRS;
                tt[47] = IRSNumerodeResivoIRS;
                tt[48] = IRStimestampIRS;
                tt[49] = Requiereevidencias;
                tt[50] = Estadoprso;
                tt[51] = nombreprograma;
                tt[52] = TSoftwareIdm;
                tt[53] = Resivonumero;
                // Passes the same key and Servidor that carga reads with.
                c.GuardadatabinI(tt, Clientid + dt.Efile3, Servidor);
            }
            catch (Exception ex)
            {
                // The error goes to c.trampa with code 1 and is not rethrown, so the caller cannot
                // tell whether the save went through.
                c.trampa(1, ex.Message);
            }
        }
    }
}
