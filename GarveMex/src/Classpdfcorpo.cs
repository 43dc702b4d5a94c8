/*
 * Holds one object's bundle of form input: dozens of string arrays, each created with 100 null
 * slots, plus boolean switches, a few strings and some counters. Almost every public member is a
 * property that reads or writes exactly one private field, with no checks, conversion or side
 * effects, so callers can fill arrays and set switches in any order. Array setters store the
 * caller's reference rather than a copy, so the caller and this object then share one array and
 * writes through either are visible to both. Only two flags start true and only three strings
 * start empty; the other flags, counters and the two path strings start at false, zero or null.
 */
namespace GarveMex
{
    using automlib;

    public partial class Classpdfcorpo
    {
       /// <summary>
       /// Built once per instance as the object is constructed, so each Classpdfcorpo owns its own
       /// Clasedata; it is private and no property hands it out.
       /// </summary>
       private Clasedata dt = new Clasedata();
        /// <summary>
        /// valbool backs datasalidasyactivado and valff backs Vercionestudiantyl; both read false
        /// until a caller sets them.
        /// </summary>
        private bool valbool;
        private bool valff;
        /// <summary>
        /// pdfgenerado and direciongenerarpdf start null, unlike servr, ano and clien, which start
        /// as empty strings, so code reading pdf_generado or Direcion_Generar_pdf before a set must
        /// allow for null.
        /// </summary>
        private string pdfgenerado;
        private string direciongenerarpdf;
        /// <summary>
        /// servr backs Servidor and ano backs Ano; both begin as empty strings rather than null.
        /// </summary>
        private string servr = "";
        private string ano = "";

        /// <summary>
        /// Every array in the class is allocated with length 100, so valid indices run 0 to 99 and
        /// each slot holds null until written; index 100 throws IndexOutOfRangeException. That
        /// length holds only until a setter swaps in another array, which may have any length or be
        /// null. Here var backs DataCorp and ck backs CKBO.
        /// </summary>
        private string[] var = new string[100]; private bool ck;
        /// <summary>
        /// varkpe backs DataCoNDU and ckcomdu backs CKBOCONDUCTO.
        /// </summary>
        private string[] varkpe = new string[100]; private bool ckcomdu;
        /// <summary>
        /// var2hkusp backs DataCorpPag2, while var2 on the next line backs Datacb, so field names
        /// do not track property names; check the accessor before changing either.
        /// </summary>
        private string[] var2hkusp = new string[100];
        private string[] var2 = new string[100]; private bool ck2;
        private string[] var3 = new string[100];
        /// <summary>
        /// var3r backs datasR and ck3m2 backs CKBOR, while ck3 below backs CKBOcor3; ttr21 backs
        /// R1datas.
        /// </summary>
        private string[] var3r = new string[100]; private bool ck3m2;
        private string[] ttr21 = new string[100];
        /// <summary>
        /// ck100 backs CKBO2652, which sits beside var100 (Data2652) and var101 (Data26521).
        /// </summary>
        private bool ck3; private bool ck100;
        private string[] var100 = new string[100];

        private string[] var101 = new string[100];
        private bool ck4;
        /// <summary>
        /// ck5 backs CKBOcor5 and ck566 backs CKBOcor6; ck4we backs AnejoB3, which is a bool even
        /// though AnejoB1_1 to AnejoB1_3 are string arrays.
        /// </summary>
        private bool ck5; private bool ck566;
        private bool ck4we;

        /// <summary>
        /// vars backs DataS; vars3ppd backs datas32 while vars3 backs DataS32, two properties whose
        /// names differ only in case and, because C# is case-sensitive, reach different arrays.
        /// </summary>
        private string[] vars = new string[100];
        private string[] vars3ppd = new string[100];
        private string[] vars3 = new string[100];
        private string[] vars4 = new string[100];
        private string[] vars5 = new string[100];
        private string[] vars51 = new string[100];
        private string[] vars6 = new string[100];
        private string[] vars7 = new string[100];
        /// <summary>
        /// cks5 backs CKBOA and cks6 backs CKBOB; the cks series below backs the remaining CKBO
        /// flags, for example cks13 backs CKBOE.
        /// </summary>
        private bool cks5; bool cks6;

        /// <summary>
        /// Fields declared without an access modifier are private, the C# default for class
        /// members, so these bools are reachable from outside only through their properties.
        /// </summary>
        bool cks7; bool cks8;
        bool cks9; bool cks10;
        bool cks11; bool cks12;
        bool cks13; bool cks14;
        bool cks15; bool cks16;
        bool cks17; bool cks18;
        bool cks18g; bool cks18ge;

        /// <summary>
        /// All four flags come from one declaration: cks169 backs CKBOG, cks169cz75 backs
        /// CKBAnejoQ, cks169cz751 backs CKBAnejoQ1, and cks13c backs CKBOD1, not the cks13 behind
        /// CKBOE.
        /// </summary>
        bool cks169, cks169cz75, cks169cz751, cks13c;
        private string[] vars9 = new string[100];
        /// <summary>
        /// Starts true, so especialista reads true until a caller sets it false; it is one of the
        /// only two flags here that do not start false.
        /// </summary>
        private bool cks23 = true;
        /// <summary>
        /// gnp1dpppq, gnp1dpppq63 and gnp1dpppq686 back AnejoB1_1, AnejoB1_2 and AnejoB1_3 in that
        /// order.
        /// </summary>
        private string[] gnp1dpppq = new string[100];
        private string[] gnp1dpppq63 = new string[100];
        private string[] gnp1dpppq686 = new string[100];
        private string[] vars10 = new string[100];
        private string[] vars11 = new string[100];
        private string[] vars12 = new string[100];
        private string[] vars13 = new string[100];
        private string[] vars133 = new string[100];
        private string[] vars134 = new string[100];
        private string[] vars135 = new string[100];
        private string[] vars136 = new string[100];
        private string[] vars14 = new string[100];
        private string[] vars15 = new string[100];
        private string[] vars16 = new string[100];
        private string[] vars161 = new string[100];
        private string[] vars162 = new string[100];
        private string[] vars17 = new string[100];
        private string[] vars17b3 = new string[100];
        private string[] vars18 = new string[100];
        private string[] vars188 = new string[100];
        private string[] vars188g = new string[100];
        private string[] vars188g1 = new string[100];
        private string[] vars188gak = new string[100];
        /// <summary>
        /// clien backs Clientid and starts as an empty string.
        /// </summary>
        private string clien = "";
        private string[] vars226e = new string[100];
        private string[] vars226e1 = new string[100];
        private string[] vars179 = new string[100];
        private string[] vars1796 = new string[100];
        private string[] vars1796mp = new string[100];
        private string[] vars15cz = new string[100];
        /// <summary>
        /// This series backs the datadetll arrays, but its suffixes do not follow the property
        /// numbers; for example ...2686324 backs datadetl24 and ...2686112ss backs data6042.
        /// </summary>
        private string[] eef1f1f1bCKB6042m2686 = new string[100];
        private string[] eef1f1f1bCKB6042m26862 = new string[100];
        private string[] eef1f1f1bCKB6042m26863 = new string[100];
        private string[] eef1f1f1bCKB6042m2686324 = new string[100];
        private string[] eef1f1f1bCKB6042m26864 = new string[100];
        private string[] eef1f1f1bCKB6042m26865 = new string[100];
        private string[] eef1f1f1bCKB6042m26866 = new string[100];
        private string[] eef1f1f1bCKB6042m26867 = new string[100];
        private string[] eef1f1f1bCKB6042m26868 = new string[100];
        private string[] eef1f1f1bCKB6042m26869 = new string[100];
        private string[] eef1f1f1bCKB6042m26869x = new string[100];
        private string[] eef1f1f1bCKB6042m268610 = new string[100];
        private string[] eef1f1f1bCKB6042m268611 = new string[100];
        private string[] eef1f1f1bCKB6042m2686112 = new string[100];
        private string[] eef1f1f1bCKB6042m2686113 = new string[100];
        private string[] eef1f1f1bCKB6042m2686114 = new string[100];
        private string[] eef1f1f1bCKB6042m2686114hk = new string[100];
        private string[] eef1f1f1bCKB6042m2686112ss = new string[100];


         /// <summary>
         /// This series backs the CKBDETT flags and all start false; as with the arrays, suffixes
         /// and property numbers do not line up one to one.
         /// </summary>
         bool ck4f1b4222ppq686;
         bool ck4f1b4222ppq6862;
         bool ck4f1b4222ppq6863;
         bool ck4f1b4222ppq6864;
         bool ck4f1b4222ppq6865;

         bool ck4f1b4222ppq6866;
         bool ck4f1b4222ppq6867;
         bool ck4f1b4222ppq6868;
         bool ck4f1b4222ppq6869;
         bool ck4f1b4222ppq68610;
         bool ck4f1b4222ppq68611;
         bool ck4f1b4222ppq686112;
         bool ck4f1b4222ppq686113;
         bool ck4f1b4222ppq686114;
         bool ck4f1b4222ppq68611421;
         /// <summary>
         /// ck100vp backs CKB6042, ck100320 backs CKBSuportindocs, ck100320c backs CKB2909 and
         /// ck100320car backs hojaderabajo.
         /// </summary>
         bool ck100vp;
         bool ck100320;
         bool ck100320c;
         bool ck100320car;
        /// <summary>
        /// eef1f1f1bCKB6042m26864br backs datadetll25 and its flag ck4f1b4222ppq6865br backs
        /// CKBDETT25; the br223 pair below backs datadetll26 and CKBDETT26.
        /// </summary>
        private string[] eef1f1f1bCKB6042m26864br = new string[100];
        bool ck4f1b4222ppq6865br;
        private string[] eef1f1f1bCKB6042m26864br223 = new string[100];
        bool ck4f1b4222ppq6865br223;
        bool ck4f1b4222ppq6865br223m;
        /// <summary>
        /// Starts true, so EFILEREQUERIDO reads true by default; it is a separate field from
        /// ck100320car, which starts false and backs hojaderabajo.
        /// </summary>
        bool ck100320car1 = true;
        /// <summary>
        /// razondenoifile backs CKNOEFILE, razondenoifile44 backs Organisacionexenta and
        /// razondenoifiletan backs llamadaplanillanocorp.
        /// </summary>
        bool razondenoifile;
        bool razondenoifile44;
        bool razondenoifiletan;
        private string[] eef1f1f1bCKB6042m26865usp = new string[100];
        /// <summary>
        /// hkusp45t226 backs CKBAnejoX, paired by name with fs92stgnp1dp226x behind AnejoX.
        /// </summary>
        bool hkusp45t226;

        private string[] fs92stgnp1dp226x = new string[100];
        /// <summary>
        /// hkusp45t2269 backs CKBAnejoPCI; the xt and xtv arrays back AnejoPCI and AnejoPCI1, and
        /// xar backs sta22.
        /// </summary>
        bool hkusp45t2269;
        private string[] fs92stgnp1dp226xt = new string[100];
        private string[] fs92stgnp1dp226xtv = new string[100];
        private string[] fs92stgnp1dp226xar = new string[100];
        /// <summary>
        /// numeroder1s, derbuging, valbool856 and bookmarkdelosr1echos have no property, so callers
        /// cannot reach them; they start at 0, false, false and 0, the last by the int default.
        /// </summary>
        int numeroder1s = 0;
        bool derbuging = false;
        bool valbool856 = false;
        int bookmarkdelosr1echos;
        /// <summary>
        /// A public field, not a property, so callers read and write it directly; it starts false.
        /// </summary>
        public bool basio = false;
        /// <summary>
        /// Each property from here on reads and writes one backing field with nothing else in the
        /// accessor, so setting one never changes any other member.
        /// </summary>
        public bool datasalidasyactivado
        {
            get { return valbool; } set { valbool = value; }
        }
        public bool Vercionestudiantyl
        {
            get { return valff; } set { valff = value; }
        }
        public string pdf_generado
        {
            get { return pdfgenerado; } set { pdfgenerado = value; }
        }
        public string Direcion_Generar_pdf
        {
            get { return direciongenerarpdf; } set { direciongenerarpdf = value; }
        }
        public string Servidor { get { return servr; } set { servr = value; } }
        public string Ano { get { return ano; } set { ano = value; } }
        /// <summary>
        /// The setter keeps the reference it is given: after x = new string[5] and DataCorp = x,
        /// writing DataCorp[4] also changes x[4], while DataCorp[5] now throws, because the length
        /// is 5 rather than 100.
        /// </summary>
        public string[] DataCorp
        {
            // The @ prefix makes var read as an identifier; it names the field var declared above,
            // not the keyword.
            get { return @var; } set { @var = value; }
        }
        public bool CKBO { get { return ck; } set { ck = value; } }
        public bool CKBOCONDUCTO { get { return ckcomdu; } set { ckcomdu = value; } }
        public string[] DataCoNDU
        {
            get { return varkpe; } set { varkpe = value; }
        }
        public string[] DataCorpPag2 { get { return var2hkusp; } set { var2hkusp = value; } }
        public string[] Datacb { get { return var2; } set { var2 = value; } }
        public bool CKBOcoppag2 { get { return ck2; } set { ck2 = value; } }
        public string[] DataC3 { get { return var3; } set { var3 = value; } }
        public bool CKBOR { get { return ck3m2; } set { ck3m2 = value; } }
        public string[] datasR { get { return var3r; } set { var3r = value; } }
        public string[] R1datas { get { return ttr21; } set { ttr21 = value; } }
        public bool CKBOcor3 { get { return ck3; } set { ck3 = value; } }
        public bool CKBO2652 { get { return ck100; } set { ck100 = value; } }
        public string[] Data2652 { get { return var100; } set { var100 = value; } }
        public string[] Data26521 { get { return var101; } set { var101 = value; } }
        public bool CKBOcor4 { get { return ck4; } set { ck4 = value; } }
        public bool CKBOcor5 { get { return ck5; } set { ck5 = value; } }
        public bool CKBOcor6 { get { return ck566; } set { ck566 = value; } }
        public bool AnejoB3 { get { return ck4we; } set { ck4we = value; } }
        public string[] DataS { get { return vars; } set { vars = value; } }
        /// <summary>
        /// datas32 and DataS32 are separate properties on separate arrays; a caller that mixes up
        /// the case will read or fill the wrong data.
        /// </summary>
        public string[] datas32 { get { return vars3ppd; } set { vars3ppd = value; } }
        public string[] DataS32 { get { return vars3; } set { vars3 = value; } }
        public string[] DataS4 { get { return vars4; } set { vars4 = value; } }
        public string[] DataA { get { return vars5; } set { vars5 = value; } }
        public string[] DataA1 { get { return vars51; } set { vars51 = value; } }
        public bool CKBOA { get { return cks5; } set { cks5 = value; } }
        public string[] DataB { get { return vars6; } set { vars6 = value; } }
        public string[] DataBcb { get { return vars7; } set { vars7 = value; } }
        public bool CKBOB { get { return cks6; } set { cks6 = value; } }
        public bool CKBOBP2 { get { return cks7; } set { cks7 = value; } }
        public string[] DataB1 { get { return vars9; } set { vars9 = value; } }
        public bool CKBOB1 { get { return cks8; } set { cks8 = value; } }
        /// <summary>
        /// Reads true on a new object because its field cks23 is initialized to true.
        /// </summary>
        public bool especialista { get { return cks23; } set { cks23 = value; } }

        public string[] AnejoB1_1 { get { return gnp1dpppq; } set { gnp1dpppq = value; } }
        public string[] AnejoB1_2 { get { return gnp1dpppq63; } set { gnp1dpppq63 = value; } }
        public string[] AnejoB1_3 { get { return gnp1dpppq686; } set { gnp1dpppq686 = value; } }

        public string[] DataB1p2 { get { return vars10; } set { vars10 = value; } }
        public bool CKBOB12 { get { return cks9; } set { cks9 = value; } }
        public string[] DataBC { get { return vars11; } set { vars11 = value; } }
        public bool CKBOC { get { return cks10; } set { cks10 = value; } }
        public string[] DataBD { get { return vars12; } set { vars12 = value; } }
        public bool CKBOD { get { return cks11; } set { cks11 = value; } }
        public string[] DataBD2 { get { return vars13; } set { vars13 = value; } }
        public string[] DataBD3 { get { return vars133; } set { vars133 = value; } }
        public string[] DataAnejoDparte3 { get { return vars134; } set { vars134 = value; } }
        public string[] DataBD5 { get { return vars135; } set { vars135 = value; } }
        public string[] DataBD6 { get { return vars136; } set { vars136 = value; } }
        public bool CKBOD2 { get { return cks12; } set { cks12 = value; } }
        public string[] DataBE { get { return vars14; } set { vars14 = value; } }
        public bool CKBOE { get { return cks13; } set { cks13 = value; } }
        public string[] DataBF { get { return vars15; } set { vars15 = value; } }
        public bool CKBOF { get { return cks14; } set { cks14 = value; } }
        public bool CKBOF2 { get { return cks15; } set { cks15 = value; } }
        public string[] DataBS { get { return vars16; } set { vars16 = value; } }
        public string[] DataBS1 { get { return vars161; } set { vars161 = value; } }
        public string[] DataBS2 { get { return vars162; } set { vars162 = value; } }
        public bool CKBOS { get { return cks16; } set { cks16 = value; } }
        public string[] DataBT { get { return vars17; } set { vars17 = value; } }
        public string[] Bdatas3 { get { return vars17b3; } set { vars17b3 = value; } }
        public bool CKBOT { get { return cks17; } set { cks17 = value; } }
        public string[] DataBT2 { get { return vars18; } set { vars18 = value; } }
        public bool CKBOT2 { get { return cks18; } set { cks18 = value; } }
        /// <summary>
        /// CK2877 and CK2879 are plain flags; setting them does not touch Data2877, Data2877G or
        /// Data2879.
        /// </summary>
        public bool CK2877 { get { return cks18g; } set { cks18g = value; } }
        public bool CK2879 { get { return cks18ge; } set { cks18ge = value; } }
        public string[] DataIE { get { return vars188; } set { vars188 = value; } }
        public string[] Data2877 { get { return vars188g; } set { vars188g = value; } }
        public string[] Data2877G { get { return vars188g1; } set { vars188g1 = value; } }
        public string[] Data2879 { get { return vars188gak; } set { vars188gak = value; } }
        public string Clientid { get { return clien; } set { clien = value; } }
        public bool CKBOG { get { return cks169; } set { cks169 = value; } }
        public bool CKBAnejoQ { get { return cks169cz75; } set { cks169cz75 = value; } }
        public string[] AnejoQ { get { return vars226e; } set { vars226e = value; } }
        public bool CKBAnejoQ1 { get { return cks169cz751; } set { cks169cz751 = value; } }
        public string[] AnejoQ1 { get { return vars226e1; } set { vars226e1 = value; } }
        public string[] DataG { get { return vars179; } set { vars179 = value; } }
        public string[] DataG1 { get { return vars1796; } set { vars1796 = value; } }
        public string[] DataG2 { get { return vars1796mp; } set { vars1796mp = value; } }
        public bool CKBOD1 { get { return cks13c; } set { cks13c = value; } }
        public string[] DataBD1 { get { return vars15cz; } set { vars15cz = value; } }
        /// <summary>
        /// Each CKBDETT flag and datadetll array pair stores its values independently; a flag and
        /// an array with the same number are not linked in code.
        /// </summary>
        public bool CKBDETT1 { get { return ck4f1b4222ppq686; } set { ck4f1b4222ppq686 = value; } }
        public string[] datadetll1 { get { return eef1f1f1bCKB6042m2686; } set { eef1f1f1bCKB6042m2686 = value; } }
        public bool CKBDETT2 { get { return ck4f1b4222ppq6862; } set { ck4f1b4222ppq6862 = value; } }
        public string[] datadetll2 { get { return eef1f1f1bCKB6042m26862; } set { eef1f1f1bCKB6042m26862 = value; } }
        public bool CKBDETT3 { get { return ck4f1b4222ppq6863; } set { ck4f1b4222ppq6863 = value; } }
        public string[] datadetll3 { get { return eef1f1f1bCKB6042m26863; } set { eef1f1f1bCKB6042m26863 = value; } }
        /// <summary>
        /// datadetl24, spelled with one l, reads the ...2686324 array and has no flag of its own.
        /// </summary>
        public string[] datadetl24 { get { return eef1f1f1bCKB6042m2686324; } set { eef1f1f1bCKB6042m2686324 = value; } }
        public bool CKBDETT4 { get { return ck4f1b4222ppq6864; } set { ck4f1b4222ppq6864 = value; } }
        public string[] datadetll4 { get { return eef1f1f1bCKB6042m26864; } set { eef1f1f1bCKB6042m26864 = value; } }
        public bool CKBDETT5 { get { return ck4f1b4222ppq6865; } set { ck4f1b4222ppq6865 = value; } }
        public string[] datadetll5 { get { return eef1f1f1bCKB6042m26865; } set { eef1f1f1bCKB6042m26865 = value; } }
        public bool CKBDETT6 { get { return ck4f1b4222ppq6866; } set { ck4f1b4222ppq6866 = value; } }
        public string[] datadetll6 { get { return eef1f1f1bCKB6042m26866; } set { eef1f1f1bCKB6042m26866 = value; } }
        public bool CKBDETT7 { get { return ck4f1b4222ppq6867; } set { ck4f1b4222ppq6867 = value; } }
        public string[] datadetll7 { get { return eef1f1f1bCKB6042m26867; } set { eef1f1f1bCKB6042m26867 = value; } }
        public bool CKBDETT8 { get { return ck4f1b4222ppq6868; } set { ck4f1b4222ppq6868 = value; } }
        public string[] datadetll8 { get { return eef1f1f1bCKB6042m26868; } set { eef1f1f1bCKB6042m26868 = value; } }
        public bool CKBDETT9 { get { return ck4f1b4222ppq6869; } set { ck4f1b4222ppq6869 = value; } }
        public string[] datadetll9 { get { return eef1f1f1bCKB6042m26869; } set { eef1f1f1bCKB6042m26869 = value; } }
        /// <summary>
        /// datadetll9x is a second array next to datadetll9, backed by ...26869x; neither is tied
        /// to CKBDETT9 in code.
        /// </summary>
        public string[] datadetll9x { get { return eef1f1f1bCKB6042m26869x; } set { eef1f1f1bCKB6042m26869x = value; } }
        public bool CKBDETT10 { get { return ck4f1b4222ppq68610; } set { ck4f1b4222ppq68610 = value; } }
        public string[] datadetll10 { get { return eef1f1f1bCKB6042m268610; } set { eef1f1f1bCKB6042m268610 = value; } }
        public bool CKBDETT11 { get { return ck4f1b4222ppq68611; } set { ck4f1b4222ppq68611 = value; } }
        public string[] datadetll11 { get { return eef1f1f1bCKB6042m268611; } set { eef1f1f1bCKB6042m268611 = value; } }
        public bool CKBDETT12 { get { return ck4f1b4222ppq686112; } set { ck4f1b4222ppq686112 = value; } }
        public string[] datadetll12 { get { return eef1f1f1bCKB6042m2686112; } set { eef1f1f1bCKB6042m2686112 = value; } }
        /// <summary>
        /// CKBDETT15 reads ck4f1b4222ppq686113, the flag whose suffix matches the array behind
        /// datadetll13, and not a field numbered 15.
        /// </summary>
        public bool CKBDETT15 { get { return ck4f1b4222ppq686113; } set { ck4f1b4222ppq686113 = value; } }
        public string[] datadetll13 { get { return eef1f1f1bCKB6042m2686113; } set { eef1f1f1bCKB6042m2686113 = value; } }
        public bool CKBDETT14 { get { return ck4f1b4222ppq686114; } set { ck4f1b4222ppq686114 = value; } }
        /// <summary>
        /// CKBDETT21 reads ck4f1b4222ppq68611421, a field separate from the ck4f1b4222ppq686114
        /// behind CKBDETT14.
        /// </summary>
        public bool CKBDETT21 { get { return ck4f1b4222ppq68611421; } set { ck4f1b4222ppq68611421 = value; } }
        public string[] datadetll14 { get { return eef1f1f1bCKB6042m2686114; } set { eef1f1f1bCKB6042m2686114 = value; } }
        /// <summary>
        /// datadetll15 reads eef1f1f1bCKB6042m2686114hk, a field distinct from the one behind
        /// datadetll14.
        /// </summary>
        public string[] datadetll15 { get { return eef1f1f1bCKB6042m2686114hk; } set { eef1f1f1bCKB6042m2686114hk = value; } }
        /// <summary>
        /// data6042 reads the ...2686112ss array, while CKB6042 on the next line reads ck100vp; the
        /// shared number links them only by name.
        /// </summary>
        public string[] data6042 { get { return eef1f1f1bCKB6042m2686112ss; } set { eef1f1f1bCKB6042m2686112ss = value; } }
        public bool CKB6042 { get { return ck100vp; } set { ck100vp = value; } }
        public bool CKBSuportindocs { get { return ck100320; } set { ck100320 = value; } }
        public bool CKB2909 { get { return ck100320c; } set { ck100320c = value; } }
        public bool hojaderabajo { get { return ck100320car; } set { ck100320car = value; } }
        public string[] datadetll25 { get { return eef1f1f1bCKB6042m26864br; } set { eef1f1f1bCKB6042m26864br = value; } }
        public bool CKBDETT25 { get { return ck4f1b4222ppq6865br; } set { ck4f1b4222ppq6865br = value; } }
        public string[] datadetll26 { get { return eef1f1f1bCKB6042m26864br223; } set { eef1f1f1bCKB6042m26864br223 = value; } }
        public bool CKBDETT26 { get { return ck4f1b4222ppq6865br223; } set { ck4f1b4222ppq6865br223 = value; } }
        /// <summary>
        /// CKBDETT27 reads ck4f1b4222ppq6865br223m; no array is named with the same suffix.
        /// </summary>
        public bool CKBDETT27 { get { return ck4f1b4222ppq6865br223m; } set { ck4f1b4222ppq6865br223m = value; } }
        /// <summary>
        /// Reads true on a new object because ck100320car1 is initialized to true.
        /// </summary>
        public bool EFILEREQUERIDO { get { return ck100320car1; } set { ck100320car1 = value; } }
        /// <summary>
        /// dataNOefile reads the ...26865usp array, separate from the ...26865 array behind
        /// datadetll5.
        /// </summary>
        public string[] dataNOefile { get { return eef1f1f1bCKB6042m26865usp; } set { eef1f1f1bCKB6042m26865usp = value; } }
        public bool CKNOEFILE { get { return razondenoifile; } set { razondenoifile = value; } }
        public bool Organisacionexenta { get { return razondenoifile44; } set { razondenoifile44 = value; } }
        public bool llamadaplanillanocorp { get { return razondenoifiletan; } set { razondenoifiletan = value; } }
        public bool CKBAnejoX { get { return hkusp45t226; } set { hkusp45t226 = value; } }
        public string[] AnejoX { get { return fs92stgnp1dp226x; } set { fs92stgnp1dp226x = value; } }
        public bool CKBAnejoPCI { get { return hkusp45t2269; } set { hkusp45t2269 = value; } }
        public string[] AnejoPCI { get { return fs92stgnp1dp226xt; } set { fs92stgnp1dp226xt = value; } }
        public string[] AnejoPCI1 { get { return fs92stgnp1dp226xtv; } set { fs92stgnp1dp226xtv = value; } }
        /// <summary>
        /// sta22 reads fs92stgnp1dp226xar, which no flag property is named after.
        /// </summary>
        public string[] sta22 { get { return fs92stgnp1dp226xar; } set { fs92stgnp1dp226xar = value; } }
    }
}
