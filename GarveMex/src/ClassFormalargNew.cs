/*
 * Holds the settings and entered values of one return as plain fields behind get/set properties,
 * with no logic of its own. About seventy boolean fields are on/off flags, more than a hundred
 * string arrays hold entered values, and a few strings hold server, client, year, edition and
 * output-path text. Each property reads or writes exactly one backing field, so callers may set
 * things in any order and read them back later, and no property affects another. Arrays are handed
 * out by reference, so one form filling an array it got from a getter changes what every later
 * reader of this instance sees.
 */
namespace GarveMex
{
    public partial class ClassFormalargNew
    {
        /// <summary>
        /// Backs AnejoB3, which unlike its siblings is a bool with no CKB prefix; the default is
        /// false, so a fresh instance reports it as off.
        /// </summary>
        private bool anej = false;
        /// <summary>
        /// The ban and bannnn arrays each start as 100 null slots; Bdatas, Bdatas1, Bdatas3,
        /// Bdatas3p2 and the six BNdatas properties each expose one of them, so valid indexes are 0
        /// to 99 unless a caller assigns a different array.
        /// </summary>
        private string[] ban = new string[100];
        private string[] ban1 = new string[100];
        private string[] ban3 = new string[100];
        private string[] ban3p2 = new string[100];
        private string[] bannnn = new string[100];
        private string[] bannnn18 = new string[100];
        private string[] bannnn19 = new string[100];
        private string[] bannnnx = new string[100];
        private string[] bannnnx18 = new string[100];
        private string[] bannnnx19 = new string[100];
        /// <summary>
        /// Backs CKB2909, the only flag in its group with no matching array field.
        /// </summary>
        private bool broun1911380 = false;
        /// <summary>
        /// Backs Ano; the empty-string initializer means Ano reads as "" rather than null before it
        /// is set, so a length check on it never throws on a new instance.
        /// </summary>
        private string ano = "";
        private string[] can = new string[100];
        private string[] chan = new string[100];
        private string[] chanm92 = new string[100];
        /// <summary>
        /// The ck flags are independent fields whose suffixes do not follow the property names:
        /// ck56 backs CKBAnejoB while ck5 backs CKBAnejoB2, and ck12 backs CKBAnejoM. Check the
        /// property body before renaming or reusing one of these.
        /// </summary>
        private bool ck1 = false;
        private bool ck10 = false;
        private bool ck11 = false;
        private bool ck12 = false;
        private bool ck12l = false;
        private bool ck12n = false;
        private bool ck13 = false;
        private bool ck1fua = false;
        private bool ck2 = false;
        private bool ck25 = false;
        private bool ck27 = false;
        private bool ck3 = false;
        private bool ck31 = false;
        private bool ck31f = false;
        private bool ck31ff = false;
        private bool ck31g = false;
        private bool ck35 = false;
        private bool ck35r = false;
        private bool ck35r1 = false;
        private bool ck35r11 = false;
        private bool ck35r11ppq = false;
        private bool ck4 = false;
        private bool ck41 = false;
        private bool ck4dd = false;
        private bool ck4dd1 = false;
        private bool ck4dd1d = false;
        private bool ck4ddf = false;
        private bool ck4f1 = false;
        private bool ck4f1b4 = false;
        private bool ck4f1b4222 = false;
        private bool ck4f1b4222ppq = false;
        /// <summary>
        /// Each member of this long ck4f1b4222 family is a separate flag; the CKBDETT properties
        /// map onto them out of numeric order, for example CKBDETT7 reads ck4f1b4222ppq686l320 and
        /// CKBDETT8 reads ck4f1b4222ppq686l32.
        /// </summary>
        private bool ck4f1b4222ppq686 = false;
        private bool ck4f1b4222ppq6862 = false;
        private bool ck4f1b4222ppq6863 = false;
        private bool ck4f1b4222ppq6864 = false;
        private bool ck4f1b4222ppq6865 = false;
        private bool ck4f1b4222ppq686l = false;
        private bool ck4f1b4222ppq686l320 = false;
        private bool ck4f1b4222ppq686l32611 = false;
        private bool ck4f1b4222ppq686l32611j = false;
        private bool ck4f1b4222ppq686l32611jl = false;
        private bool ck4f1b4222ppq686l32611jl1 = false;
        private bool ck4f1b4222ppq686l32611jl11 = false;
        private bool ck4f1b4222ppq686l32611jl11f = false;
        private bool ck4f1b4222ppq686l32611jl119 = false;
        private bool ck4f1b4222ppq686l32611jl119de = false;
        private bool ck4f1b4222ppq686l32611jl119demp = false;
        private bool ck4f1b4222ppq686l32611jl119dempri = false;
        private bool ck4f1b4222ppq686l32611jl119dempricz = false;
        private bool ck4f1b4222ppq686l32611jl11fzo = false;
        private bool ck4f1b4222ppq686l326 = false;
        private bool ck4f1b4222ppq686l3261 = false;
        private bool ck4f1b4222ppq686l32 = false;
        private bool ck5 = false;
        private bool ck56 = false;
        private bool ck6 = false;
        private bool ck7 = false;
        private bool ck7tf = false;
        private bool ck8 = false;
        /// <summary>
        /// Each eef1f1f1bCKB6042 array is its own 100-slot array behind properties such as
        /// data6042, data2668, data2668h, the datadetll set and w2; writing through one of these
        /// properties never touches another, even where the field names share a long prefix.
        /// </summary>
        private string[] eef1f1f1bCKB6042 = new string[100];
        private string[] eef1f1f1bCKB6042m2 = new string[100];
        private string[] eef1f1f1bCKB6042m2clp = new string[100];
        private string[] eef1f1f1bCKB6042m2686 = new string[100];
        private string[] eef1f1f1bCKB6042m2686q5 = new string[100];
        private string[] eef1f1f1bCKB6042m2686q5rx = new string[100];
        private string[] eef1f1f1bCKB6042m2686q5rxs = new string[100];
        private string[] eef1f1f1bCKB6042m2686q5rxf = new string[100];
        private string[] eef1f1f1bCKB6042m2686q5rxf6 = new string[100];
        private string[] eef1f1f1bCKB6042m2686q5rxf61 = new string[100];
        private string[] eef1f1f1bCKB6042m2686q5rxf611 = new string[100];
        private string[] eef1f1f1bCKB6042m2686q5rxf611f = new string[100];
        private string[] eef1f1f1bCKB6042m2686q5rxf611fj = new string[100];
        private string[] eef1f1f1bCKB6042m2686q5rxf611fjl = new string[100];
        private string[] eef1f1f1bCKB6042m2686q5rxf611fjl1 = new string[100];
        private string[] eef1f1f1bCKB6042m2686q5rxf611fjl119 = new string[100];
        private string[] eef1f1f1bCKB6042m2686q5rxf611fjl119br = new string[100];
        private string[] eef1f1f1bCKB6042m2686q5rxf611fjl119brmp = new string[100];
        private string[] eef1f1f1bCKB6042m2686q5rxf611fjl119brmpri = new string[100];
        private string[] eef1f1f1bCKB6042m2686q5rxf611fjl119brmpricz = new string[100];
        private string[] eef1f1f1bCKB6042m2686q5rxf611fjl11 = new string[100];
        private string[] eef1f1f1bCKB6042m2686q5rxf611fjl11oz = new string[100];
        private string[] eef1f1f1bCKB6042m2686q5rxf611q = new string[100];
        private string[] eef1f1f1bCKB6042m2686q5rxf611qa = new string[100];
        private string[] eef1f1f1bCKB6042m2686q5rxf611qa1 = new string[100];
        private string[] eef1f1f1bCKB6042m26862 = new string[100];
        private string[] eef1f1f1bCKB6042m26863 = new string[100];
        private string[] eef1f1f1bCKB6042m26864 = new string[100];
        private string[] eef1f1f1bCKB6042m26865 = new string[100];
        private string[] eef1f1f1bCKB6042m26865usp75 = new string[100];
        private string[] eef1f1f1bCKB6042m268631 = new string[100];
        /// <summary>
        /// Back CKBAnejoT, CKBAnejoV and CKBAnejoW in that order.
        /// </summary>
        private bool emtt = false;
        private bool emtt40 = false;
        private bool emtt940 = false;
        /// <summary>
        /// The eef1f1f1gg arrays back dataF1, dataF12, dataF1LISTVIEW3 and dataF14, and eef1f1f1bgg
        /// backs dataB4.
        /// </summary>
        private string[] eef1f1f1gg = new string[100];
        private string[] eef1f1f1gg2 = new string[100];
        private string[] eef1f1f1gg3 = new string[100];
        private string[] eef1f1f1gg4 = new string[100];
        private string[] eef1f1f1bgg = new string[100];
        private string[] eetm = new string[100];
        /// <summary>
        /// Sized 120, unlike its neighbours. The Edatas1 property does not read this array; it
        /// returns eef1f1f1bCKB6042m26865uspc.
        /// </summary>
        private string[] Edatas = new string[120];
        private string[] eef1f1f1bCKB6042m26865uspc = new string[100];
        /// <summary>
        /// The aneja arrays back Anejoa, A1dat and Anejoa2, while anejappq backs prestestudi and
        /// anejappq44m backs datasira.
        /// </summary>
        private string[] aneja = new string[100];
        private string[] aneja1 = new string[100];
        private string[] aneja2 = new string[100];
        private string[] anejappq = new string[100];
        private string[] anejappq44m = new string[100];
        /// <summary>
        /// The cort arrays back DatasCO, CodatasCOW, CodatasCOY and CodatasCOX; CodatasCOX reads
        /// cort1631, not cort163, so the suffix order does not match the property order.
        /// </summary>
        private string[] cort1631 = new string[100];
        private string[] cort16 = new string[100];
        private string[] cort162 = new string[100];
        private string[] cort163 = new string[100];
        /// <summary>
        /// The dchan arrays back the Ddatas group: Ddatasii reads dchaniixxx, Ddatasiii reads
        /// dchanii92xxx and DdatasiiD reads dchaniid, so similar-looking names point to different
        /// arrays.
        /// </summary>
        private string[] dchan = new string[100];
        private string[] dchan1 = new string[100];
        private string[] dchanp = new string[100];
        private string[] dchani = new string[100];
        private string[] dchaniid = new string[100];
        private string[] dchaniixxx = new string[100];
        private string[] dchanii92xxx = new string[100];
        /// <summary>
        /// Backs basio.
        /// </summary>
        private bool dfdfdfco2 = false;
        /// <summary>
        /// These back D1datas, D2datas and IEdatas respectively; IEdatas reads d2nppnp, not a field
        /// named after IE.
        /// </summary>
        private string[] d1np = new string[100];
        private string[] d2np = new string[100];
        private string[] d2nppnp = new string[100];
        private string[] fnp = new string[100];
        /// <summary>
        /// Backs AnejoU, the value array next to the CKBAnejoU flag.
        /// </summary>
        private string[] fs92stgnp1dp226 = new string[100];
        private string[] fs92stgnp1dp226x = new string[100];
        private string[] fs92stgnp1dp226xj = new string[100];
        /// <summary>
        /// Backs UsarCO, which is separate from the CKBAnejoCO flag held in ck4.
        /// </summary>
        private bool fxx = false;
        private bool valbool15 = false;
        private bool valboojl80 = false;
        private bool valboojl80g = false;
        private bool valbool = false;
        /// <summary>
        /// Has no initializer, so EileHora returns null until a caller sets it; code that formats
        /// or compares it needs a null check first.
        /// </summary>
        private string valbool89;
        /// <summary>
        /// Also starts null, so pdf_generado is null, not "", on a fresh instance; a test for an
        /// empty value has to cover both cases.
        /// </summary>
        private string pdfgenerado;
        /// <summary>
        /// valff backs Vercionestudiantyl and valff92 backs Borrador; both start false.
        /// </summary>
        private bool valff = false;
        private bool valff92 = false;
        /// <summary>
        /// The gnp arrays back Gdatas, Gdatas1, AnejoD3 and the AnejoB1 series; AnejoB1_3 reads
        /// gnp1dpppq686 and AnejoB1_2 reads gnp1dpppq63.
        /// </summary>
        private string[] gnp = new string[100];
        private string[] gnp1 = new string[100];
        private string[] gnp1d = new string[100];
        private string[] gnp1dp226 = new string[100];
        private string[] gnp1dpppq = new string[100];
        private string[] gnp1dpppq63 = new string[100];
        private string[] gnp1dpppq686 = new string[100];
        /// <summary>
        /// hkusp45t backs CKBAnejoU and hkusp45t226 backs CKBAnejoX.
        /// </summary>
        private bool hkusp45t = false;
        private bool hkusp45t226j = false;
        private bool hkusp45t226 = false;
        /// <summary>
        /// hnpxxppq backs Hdatas, hnpxxi backs HdatasinF, Ilhnp backs ILdatas, and jhnp, jhnp2,
        /// khnp and lhnp back adatas2, AAdatas2, Kdatas and Ldatas.
        /// </summary>
        private string[] hnpxxi = new string[100];
        private string[] hnpxxppq = new string[100];
        private string[] Ilhnp = new string[100];
        private string[] jhnp = new string[100];
        private string[] jhnp2 = new string[100];
        private string[] khnp = new string[100];
        private string[] lhnp = new string[100];
        private bool lla6x = false;
        private bool lla6xria = false;
        private bool lla6xde1 = false;
        private bool lla6xde11 = false;
        /// <summary>
        /// These back Mdatas, Ndatas, Odatas and Pdatas one to one.
        /// </summary>
        private string[] mhnp = new string[100];
        private string[] nhnp = new string[100];
        private string[] onp = new string[100];
        private string[] ponp = new string[100];
        /// <summary>
        /// sw6861ppq backs CKBAnejoQ and sw6861ppq1 backs CKBAnejoQ1; each is set on its own.
        /// </summary>
        private bool sw6861ppq = false;
        private bool sw6861ppq1 = false;
        /// <summary>
        /// sw63p226 backs AnejoQ and the longer names back AnejoQ1 to AnejoQ4 in order of length;
        /// sw6866 backs Wdatas2.
        /// </summary>
        private string[] sw63p226 = new string[100];
        private string[] sw63p2261 = new string[100];
        private string[] sw63p22612 = new string[100];
        private string[] sw63p22613 = new string[100];
        private string[] sw63p226134 = new string[100];
        private string[] sw6866 = new string[100];
        /// <summary>
        /// Back Tdatas, T2datas, Wdatas, Vdatas, Rdatas and R1datas; note Vdatas reads ttp226 while
        /// Wdatas reads ttppq226.
        /// </summary>
        private string[] tt = new string[100];
        private string[] tt2 = new string[100];
        private string[] ttppq226 = new string[100];
        private string[] ttp226 = new string[100];
        private string[] ttr2 = new string[100];
        private string[] ttr21 = new string[100];
        /// <summary>
        /// The ttrf arrays back Fdatas2, Fdatas2x, Fdatas6, FFdatalistvieu1, FFdatas,
        /// Ffdatalistview2 and Ffdatalistview3; FFdatas reads ttrf3m while FFdatalistvieu1 reads
        /// ttrf3.
        /// </summary>
        private string[] ttrf2 = new string[100];
        private string[] ttrf2x = new string[100];
        private string[] ttrf2x6 = new string[100];
        private string[] ttrf3 = new string[100];
        private string[] ttrf3m = new string[100];
        private string[] ttrf3ppq = new string[100];
        private string[] ttrf3ppqm = new string[100];
        /// <summary>
        /// Sized 150 while unicb2 and unicb3 are sized 100, so through datas index 149 is valid but
        /// through datas2 and datas3 the last valid index is 99.
        /// </summary>
        private string[] unicb = new string[150];
        private string[] unicb2 = new string[100];
        private string[] unicb3 = new string[100];
        /// <summary>
        /// Created when the instance is built, so every new instance runs the automlib.Cautom
        /// constructor once, and each instance holds its own object rather than a shared one.
        /// </summary>
        private automlib.Cautom c = new automlib.Cautom();
        /// <summary>
        /// Backs Direcion_Generar_pdf and starts as "", not null.
        /// </summary>
        private string direciongenerarpdf = "";
        /// <summary>
        /// dt and fc are likewise created per instance at construction.
        /// </summary>
        private automlib.Clasedata dt = new automlib.Clasedata();
        /// <summary>
        /// Backs Servidor and starts as "".
        /// </summary>
        private string servr = "";
        private automlib.Classfechas1 fc = new automlib.Classfechas1();
        private bool ffff = false;
        /// <summary>
        /// The unicbde arrays are sized 150 like unicb.
        /// </summary>
        private string[] unicbde = new string[150];
        private string[] unicbde4 = new string[150];
        private string[] unicbde41 = new string[150];
        private string[] unicbde41x = new string[150];
        private string[] unicbde41x1 = new string[150];
        private string[] unicbde41x12 = new string[150];
        private string[] unicbdedb = new string[150];
        /// <summary>
        /// Backs estadopersonalfinalano and starts as "".
        /// </summary>
        private string vala = "";
        /// <summary>
        /// No initializer, so Vercionedicion reads null until assigned.
        /// </summary>
        private string valbool821;
        /// <summary>
        /// Backs Clientid and starts as "".
        /// </summary>
        private string clien = "";

        /// <summary>
        /// Returns null, not an empty string, until a value is assigned, because its field has no
        /// initializer.
        /// </summary>
        public string Vercionedicion
        {
            get { return this.valbool821; }
            set { this.valbool821 = value; }
        }
        public bool especialista
        {
            get { return this.valboojl80g; }
            set { this.valboojl80g = value; }
        }
        /// <summary>
        /// Starts as an empty string; any text, including null, is stored as given with no trimming
        /// or checks.
        /// </summary>
        public string Servidor
        {
            get { return this.servr; }
            set { this.servr = value; }
        }
        public bool datasalidasyactivado
        {
            get { return this.valbool; }
            set { this.valbool = value; }
        }

        public bool Vercionestudiantyl
        {
            get { return this.valff; }
            set { this.valff = value; }
        }

        /// <summary>
        /// Null until set, like pdf_generado and Vercionedicion.
        /// </summary>
        public string EileHora
        {
            get { return this.valbool89; }
            set { this.valbool89 = value; }
        }

        public string estadopersonalfinalano
        {
            get { return this.vala; }
            set { this.vala = value; }
        }

        public string Clientid
        {
            get { return this.clien; }
            set { this.clien = value; }
        }

        public string pdf_generado
        {
            get { return this.pdfgenerado; }
            set { this.pdfgenerado = value; }
        }

        /// <summary>
        /// Starts as ""; the setter stores any path text as given, without checking that it exists
        /// or is well formed.
        /// </summary>
        public string Direcion_Generar_pdf
        {
            get { return this.direciongenerarpdf; }
            set { this.direciongenerarpdf = value; }
        }
        /// <summary>
        /// Getter returns the live 150-slot array and setter replaces it whole. For example, after
        /// datas = new string[10], a later write to datas[20] throws IndexOutOfRangeException,
        /// because nothing restores the original size.
        /// </summary>
        public string[] datas
        {
            get { return this.unicb; }
            set { this.unicb = value; }
        }

        /// <summary>
        /// Starts as 100 null slots, so reading datas2[0] before any write gives null, not "".
        /// </summary>
        public string[] datas2
        {
            get { return this.unicb2; }
            set { this.unicb2 = value; }
        }

        public string[] datas3
        {
            get { return this.unicb3; }
            set { this.unicb3 = value; }
        }

        /// <summary>
        /// Returns the field itself, not a copy: after x = obj.Anejoa; x[0] = "5"; the value
        /// obj.Anejoa[0] is also "5".
        /// </summary>
        public string[] Anejoa
        {
            get { return this.aneja; }
            set { this.aneja = value; }
        }

        /// <summary>
        /// Reads anejappq, not a field named after the property.
        /// </summary>
        public string[] prestestudi
        {
            get { return this.anejappq; }
            set { this.anejappq = value; }
        }

        /// <summary>
        /// Reads anejappq44m.
        /// </summary>
        public string[] datasira
        {
            get { return this.anejappq44m; }
            set { this.anejappq44m = value; }
        }

        public string[] Anejoa2
        {
            get { return this.aneja2; }
            set { this.aneja2 = value; }
        }

        public string[] A1dat
        {
            get { return this.aneja1; }
            set { this.aneja1 = value; }
        }

        public string[] Bdatas
        {
            get { return this.ban; }
            set { this.ban = value; }
        }

        public string[] Bdatas3
        {
            get { return this.ban3; }
            set { this.ban3 = value; }
        }

        public string[] Bdatas3p2
        {
            get { return this.ban3p2; }
            set { this.ban3p2 = value; }
        }

        /// <summary>
        /// BNdatas, BNdatasx, BNdatas18, BNdatasx18, BNdatas19 and BNdatasx19 each have their own
        /// array, so writing into BNdatas18 leaves BNdatas unchanged.
        /// </summary>
        public string[] BNdatas
        {
            get { return this.bannnn; }
            set { this.bannnn = value; }
        }
        public string[] BNdatasx
        {
            get { return this.bannnnx; }
            set { this.bannnnx = value; }
        }

        public string[] BNdatas18
        {
            get { return this.bannnn18; }
            set { this.bannnn18 = value; }
        }
        public string[] BNdatasx18
        {
            get { return this.bannnnx18; }
            set { this.bannnnx18 = value; }
        }

        public string[] BNdatas19
        {
            get { return this.bannnn19; }
            set { this.bannnn19 = value; }
        }
        public string[] BNdatasx19
        {
            get { return this.bannnnx19; }
            set { this.bannnnx19 = value; }
        }

        /// <summary>
        /// Reads ban1; Bdatas reads ban and Bdatas3 reads ban3.
        /// </summary>
        public string[] Bdatas1
        {
            get { return this.ban1; }
            set { this.ban1 = value; }
        }

        public string[] Cdatas
        {
            get { return this.can; }
            set { this.can = value; }
        }

        public string[] Chdatas
        {
            get { return this.chan; }
            set { this.chan = value; }
        }

        /// <summary>
        /// Reads chanm92, not a chan1 field.
        /// </summary>
        public string[] Chdatas1
        {
            get { return this.chanm92; }
            set { this.chanm92 = value; }
        }

        public string[] Ddatas
        {
            get { return this.dchan; }
            set { this.dchan = value; }
        }

        public string[] Ddatasi
        {
            get { return this.dchani; }
            set { this.dchani = value; }
        }
        /// <summary>
        /// Reads dchaniixxx; the next property, Ddatasiii, reads dchanii92xxx.
        /// </summary>
        public string[] Ddatasii
        {
            get { return this.dchaniixxx; }
            set { this.dchaniixxx = value; }
        }
        public string[] Ddatasiii
        {
            get { return this.dchanii92xxx; }
            set { this.dchanii92xxx = value; }
        }
        public string[] DdatasiiD
        {
            get { return this.dchaniid; }
            set { this.dchaniid = value; }
        }


        public string[] Ddatas1
        {
            get { return this.dchan1; }
            set { this.dchan1 = value; }
        }

        public string[] Ddatasp
        {
            get { return this.dchanp; }
            set { this.dchanp = value; }
        }

        /// <summary>
        /// CKBOFL reads ck25 and CKBOFL2 reads ck27; each is set on its own.
        /// </summary>
        public bool CKBOFL
        {
           get { return this.ck25;}
           set { this.ck25 = value; }
        }
        public bool CKBOFL2
       {
       get { return this.ck27;}
       set { this.ck27 = value; }
        }

        /// <summary>
        /// Setting this flag does not fill or clear the Anejoa array; flags and arrays are kept in
        /// separate fields and callers update each one themselves.
        /// </summary>
        public bool CKBAnejoa
       {
       get { return this.ck1;}
       set { this.ck1 = value; }
       }

        public bool CKBAnejoA1
        {
        get { return this.ck2;}
        set { this.ck2 = value; }
       }


        public bool CKBAnejoA2
        {
        get { return this.ck3;}
        set { this.ck3 = value; }
       }

        /// <summary>
        /// Reads ck56, while CKBAnejoB2 below reads ck5.
        /// </summary>
        public bool CKBAnejoB
        {
        get { return this.ck56;}
        set { this.ck56 = value; }
       }

        public bool CKBAnejoB2
       {
       get { return this.ck5;}
       set { this.ck5 = value; }
       }

        /// <summary>
        /// A plain bool stored in anej; it is not a string array like AnejoU or AnejoQ.
        /// </summary>
        public bool AnejoB3
        {
        get { return this.anej;}
        set { this.anej = value; }
       }
        public bool CKBAnejoC
       {
        get { return this.ck1fua;}
        set { this.ck1fua = value; }
       }
        /// <summary>
        /// Reads ck4 and is separate from UsarCO, which reads fxx.
        /// </summary>
        public bool CKBAnejoCO
       {
        get { return this.ck4;}
        set { this.ck4 = value; }
       }
        public bool CKBAnejoCh
        {
        get { return this.ck41;}
        set { this.ck41 = value; }
       }
        /// <summary>
        /// CKBAnejoD, CKBAnejoDp, CKBAnejoD1 and CKBAnejoD2 read ck4dd, ck4ddf, ck4dd1 and ck4dd1d;
        /// CKBAnejoD3 further down reads ck35r11 instead.
        /// </summary>
        public bool CKBAnejoD
        {
        get { return this.ck4dd;}
        set { this.ck4dd = value; }
       }
        public bool CKBAnejoDp
        {
        get { return this.ck4ddf;}
        set { this.ck4ddf = value; }
       }
        public bool CKBAnejoD1
        {
        get { return this.ck4dd1;}
        set { this.ck4dd1 = value; }
       }
        public bool CKBAnejoD2
        {
        get { return this.ck4dd1d;}
        set { this.ck4dd1d = value; }
       }

        public bool CKBAnejoE
        {
        get { return this.ck6;}
        set { this.ck6 = value; }
       }

        /// <summary>
        /// Reads eef1f1f1bCKB6042m26865uspc, not the 120-slot Edatas field.
        /// </summary>
        public string[] Edatas1
        {
            get { return this.eef1f1f1bCKB6042m26865uspc; }
            set { this.eef1f1f1bCKB6042m26865uspc = value; }
       }

        /// <summary>
        /// CKBAnejoF, CKBAnejoF2 and CKBAnejoF3 read ck31, ck31f and ck31ff; CKBAnejoF1 further
        /// down reads ck4f1, a separate flag.
        /// </summary>
        public bool CKBAnejoF
        {
        get { return this.ck31;}
        set { this.ck31 = value; }
       }

        public bool CKBAnejoF2
        {
        get { return this.ck31f;}
        set { this.ck31f = value; }
       }
        public bool CKBAnejoF3
        {
        get { return this.ck31ff;}
        set { this.ck31ff = value; }
       }
        public bool CKBAnejoG
        {
        get { return this.ck31g;}
        set { this.ck31g = value; }
       }

        public string[] D1datas
        {
            get { return this.d1np; }
            set { this.d1np = value; }
       }

        public bool CKBAnejoH
        {
        get { return this.ck7;}
        set { this.ck7 = value; }
       }

        public string[] D2datas
        {
            get { return this.d2np; }
            set { this.d2np = value; }
       }

        /// <summary>
        /// Reads ck8; its values are held in IEdatas, which this setter does not touch.
        /// </summary>
        public bool CKBAnejoIE
       {
        get { return this.ck8;}
        set { this.ck8 = value; }
       }

        public string[] IEdatas
        {
            get { return this.d2nppnp; }
            set { this.d2nppnp = value; }
       }

        public string[] Fdatas
        {
            get { return this.fnp; }
            set { this.fnp = value; }
       }

        public bool tratamiento86
        {
            get { return this.ck7tf; }
            set { this.ck7tf = value; }
       }

        public string[] Fdatas2
        {
            get { return this.ttrf2; }
            set { this.ttrf2 = value; }
       }
        public string[] Fdatas2x
        {
            get { return this.ttrf2x; }
            set { this.ttrf2x = value; }
       }

        /// <summary>
        /// Reads ttrf3m, while FFdatalistvieu1 reads ttrf3.
        /// </summary>
        public string[] FFdatas
        {
            get { return this.ttrf3m; }
            set { this.ttrf3m = value; }
       }

        public string[] FFdatalistvieu1
        {
            get { return this.ttrf3; }
            set { this.ttrf3 = value; }
       }

        public string[] Ffdatalistview2
        {
            get { return this.ttrf3ppq; }
            set { this.ttrf3ppq = value; }
       }

        public string[] Ffdatalistview3
        {
            get { return this.ttrf3ppqm; }
            set { this.ttrf3ppqm = value; }
       }

        public string[] Fdatas6
        {
            get { return this.ttrf2x6; }
            set { this.ttrf2x6 = value; }
       }

        public bool CKBAnejoK
        {
        get { return this.ck10;}
        set { this.ck10 = value; }
       }
        public bool FF
        {
        get { return this.ffff;}
        set { this.ffff = value; }
       }
        public string[] Gdatas1
        {
            get { return this.gnp1; }
            set { this.gnp1 = value; }
       }
        public string[] Gdatas
        {
            get { return this.gnp; }
            set { this.gnp = value; }
       }

        /// <summary>
        /// Reads ck11, while CKBAnejoN below reads ck12n, so these two similar names are two
        /// separate flags that can disagree.
        /// </summary>
        public bool CKBOAnejoN
        {
        get { return this.ck11;}
        set { this.ck11 = value; }
       }

        public string[] Hdatas
        {
            get { return this.hnpxxppq; }
            set { this.hnpxxppq = value; }
       }
        public string[] HdatasinF
        {
            get { return this.hnpxxi; }
            set { this.hnpxxi = value; }
       }

        /// <summary>
        /// CKBAnejoL reads ck12l and CKBAnejoM reads ck12.
        /// </summary>
        public bool CKBAnejoL
        {
        get { return this.ck12l;}
        set { this.ck12l = value; }
       }

        public bool CKBAnejoM
        {
        get { return this.ck12;}
        set { this.ck12 = value; }
       }

        public bool CKBAnejoN
        {
        get { return this.ck12n;}
        set { this.ck12n = value; }
       }
        public string[] ILdatas
        {
            get { return this.Ilhnp; }
            set { this.Ilhnp = value; }
       }

        /// <summary>
        /// CKBAnejoO, P, R and R1 read ck13, ck35, ck35r and ck35r1.
        /// </summary>
        public bool CKBAnejoO
       {
        get { return this.ck13;}
        set { this.ck13 = value; }
       }

        public bool CKBAnejoP
        {
        get { return this.ck35;}
        set { this.ck35 = value; }
       }

        public bool CKBAnejoR
       {
        get { return this.ck35r;}
        set { this.ck35r = value; }
       }

        /// <summary>
        /// CKBAnejoT, V and W read emtt, emtt40 and emtt940.
        /// </summary>
        public bool CKBAnejoT
        {
        get { return this.emtt;}
        set { this.emtt = value; }
       }

        public bool CKBAnejoV
        {
        get { return this.emtt40;}
        set { this.emtt40 = value; }
       }

        public bool CKBAnejoW
        {
        get { return this.emtt940;}
        set { this.emtt940 = value; }
       }

        /// <summary>
        /// Reads hkusp45t; the AnejoU array below holds its values in a separate field.
        /// </summary>
        public bool CKBAnejoU
        {
        get { return this.hkusp45t;}
        set { this.hkusp45t = value; }
       }

        public string[] AnejoU
        {
            get { return this.fs92stgnp1dp226; }
            set { this.fs92stgnp1dp226 = value; }
       }

        public string[] adatas2
        {
            get { return this.jhnp; }
            set { this.jhnp = value; }
       }
        public string[] AAdatas2
        {
            get { return this.jhnp2; }
            set { this.jhnp2 = value; }
       }

        public string[] Mdatas
        {
            get { return this.mhnp; }
            set { this.mhnp = value; }
       }

        public string[] Kdatas
        {
            get { return this.khnp; }
            set { this.khnp = value; }
       }

        public string[] Ldatas
        {
            get { return this.lhnp; }
            set { this.lhnp = value; }
       }

        public string[] Ndatas
        {
            get { return this.nhnp; }
            set { this.nhnp = value; }
       }

        public string[] Odatas
        {
            get { return this.onp; }
            set { this.onp = value; }
       }

        public string[] Pdatas
        {
            get { return this.ponp; }
            set { this.ponp = value; }
       }

        public string[] arraytemporero
        {
            get { return this.eetm; }
            set { this.eetm = value; }
       }
        /// <summary>
        /// DatasCO and the three Codatas properties read cort16, cort162, cort163 and cort1631 in
        /// that order.
        /// </summary>
        public string[] DatasCO
        {
            get { return this.cort16; }
            set { this.cort16 = value; }
        }
        public string[] CodatasCOW
        {
            get { return this.cort162; }
            set { this.cort162 = value; }
        }
        public string[] CodatasCOY
        {
            get { return this.cort163; }
            set { this.cort163 = value; }
        }
        public string[] CodatasCOX
        {
            get { return this.cort1631; }
            set { this.cort1631 = value; }
        }

        public bool UsarCO
        {
            get { return this.fxx; }
            set { this.fxx = value; }
        }

        public bool Verciongratis
        {
            get { return this.valboojl80; }
            set { this.valboojl80 = value; }
        }
        public bool basio
        {
            get { return this.dfdfdfco2; }
            set { this.dfdfdfco2 = value; }
        }

        /// <summary>
        /// Stored as text in ano with no parsing, so any string, including an empty one, is
        /// kept as given.
        /// </summary>
        public string Ano
        {
            get { return this.ano; }
            set { this.ano = value; }
        }

        public string[] Tdatas
        {
            get { return this.tt; }
            set { this.tt = value; }
        }

        public string[] T2datas
        {
            get { return this.tt2; }
            set { this.tt2 = value; }
        }

        public string[] Rdatas
        {
            get { return this.ttr2; }
            set { this.ttr2 = value; }
        }

        public string[] R1datas
        {
            get { return this.ttr21; }
            set { this.ttr21 = value; }
        }

        /// <summary>
        /// Vdatas reads ttp226 and Wdatas reads ttppq226, so the suffixes are swapped relative to
        /// the letter order.
        /// </summary>
        public string[] Vdatas
        {
            get { return this.ttp226; }
            set { this.ttp226 = value; }
        }

        public string[] Wdatas
        {
            get { return this.ttppq226; }
            set { this.ttppq226 = value; }
        }

        public string[] Wdatas2
        {
            get { return this.sw6866; }
            set { this.sw6866 = value; }
        }

        public bool autoryefile
        {
            get { return this.valbool15; }
            set { this.valbool15 = value; }
        }

        /// <summary>
        /// Reads ck4f1, separate from the ck31 family behind CKBAnejoF.
        /// </summary>
        public bool CKBAnejoF1
        {
                get { return this.ck4f1; }
                set { this.ck4f1 = value; }
        }

        /// <summary>
        /// dataF1, dataF12, dataF1LISTVIEW3 and dataF14 read eef1f1f1gg, gg2, gg3 and gg4.
        /// </summary>
        public string[] dataF1
        {
            get { return this.eef1f1f1gg; }
            set { this.eef1f1f1gg = value; }
        }

        public string[] dataF12
        {
            get { return this.eef1f1f1gg2; }
            set { this.eef1f1f1gg2 = value; }
        }
        public string[] dataF1LISTVIEW3
        {
            get { return this.eef1f1f1gg3; }
            set { this.eef1f1f1gg3 = value; }
        }
        public string[] dataF14
        {
            get { return this.eef1f1f1gg4; }
            set { this.eef1f1f1gg4 = value; }
        }            

        public bool CKBAnejoB4
        {
            get { return this.ck4f1b4; }
            set { this.ck4f1b4 = value; }
        }

        public string[] dataB4
        {
            get { return this.eef1f1f1bgg; }
            set { this.eef1f1f1bgg = value; }
        }

        public bool CKB6042
        {
            get { return this.ck4f1b4222; }
            set { this.ck4f1b4222 = value; }
        }

        public string[] data6042
        {
            get { return this.eef1f1f1bCKB6042; }
            set { this.eef1f1f1bCKB6042 = value; }
        }


        /// <summary>
        /// data2668 and data2668h below use two separate arrays; changing this flag leaves both of
        /// them as they are.
        /// </summary>
        public bool CKB2668
        {
            get { return this.ck4f1b4222ppq; }
            set { this.ck4f1b4222ppq = value; }
        }
        
        public string[] data2668
        {
            get { return this.eef1f1f1bCKB6042m2; }
            set { this.eef1f1f1bCKB6042m2 = value; }
        }
        public string[] data2668h
        {
            get { return this.eef1f1f1bCKB6042m2clp; }
            set { this.eef1f1f1bCKB6042m2clp = value; }
        }
        /// <summary>
        /// Reads broun1911380 and has no array property beside it.
        /// </summary>
        public bool CKB2909
        {
            get { return this.broun1911380; }
            set { this.broun1911380 = value; }
        }


        public bool CKBAnejoR1
        {
            get { return this.ck35r1; }
            set { this.ck35r1 = value; }
        }

        /// <summary>
        /// Reads ck35r11, unlike CKBAnejoD, D1 and D2, which read the ck4dd fields.
        /// </summary>
        public bool CKBAnejoD3
        {
            get { return this.ck35r11; }
            set { this.ck35r11 = value; }
        }
        public string[] AnejoD3
        {
            get { return this.gnp1d; }
            set { this.gnp1d = value; }
        }

        /// <summary>
        /// Reads ck35r11ppq; the AnejoB1 arrays below are separate fields.
        /// </summary>
        public bool CKBAnejoB1
        {
            get { return this.ck35r11ppq; }
            set { this.ck35r11ppq = value; }
        }
        public string[] AnejoB1
        {
            get { return this.gnp1dp226; }
            set { this.gnp1dp226 = value; }
        }

        /// <summary>
        /// AnejoB1_1, B1_2 and B1_3 read gnp1dpppq, gnp1dpppq63 and gnp1dpppq686.
        /// </summary>
        public string[] AnejoB1_1
        {
            get { return this.gnp1dpppq; }
            set { this.gnp1dpppq = value; }
        }

        public string[] AnejoB1_2
        {
            get { return this.gnp1dpppq63; }
            set { this.gnp1dpppq63 = value; }
        }

        public string[] AnejoB1_3
        {
            get { return this.gnp1dpppq686; }
            set { this.gnp1dpppq686 = value; }
        }

        public bool CKBAnejoQ
        {
            get { return this.sw6861ppq; }
            set { this.sw6861ppq = value; }
        }

        public string[] AnejoQ
        {
            get { return this.sw63p226; }
            set { this.sw63p226 = value; }
        }


        /// <summary>
        /// Reads sw6861ppq1; AnejoQ1 to AnejoQ4 below each keep their own 100-slot array.
        /// </summary>
        public bool CKBAnejoQ1
        {
            get { return this.sw6861ppq1; }
            set { this.sw6861ppq1 = value; }
        }
        public string[] AnejoQ1
        {
            get { return this.sw63p2261; }
            set { this.sw63p2261 = value; }
        }
        public string[] AnejoQ2
        {
            get { return this.sw63p22612; }
            set { this.sw63p22612 = value; }
        }
        public string[] AnejoQ3
        {
            get { return this.sw63p22613; }
            set { this.sw63p22613 = value; }
        }
        public string[] AnejoQ4
        {
            get { return this.sw63p226134; }
            set { this.sw63p226134 = value; }
        }


        /// <summary>
        /// Reads valff92 and starts false, so a new instance does not report this as a draft until
        /// a caller sets it.
        /// </summary>
        public bool Borrador
        {
            get { return this.valff92; }
            set { this.valff92 = value; }
        }


        /// <summary>
        /// The CKBDETT flags and datadetll arrays are separate fields, so each flag and its array
        /// must be set by the caller in its own step.
        /// </summary>
        public bool CKBDETT1
        {
            get { return this.ck4f1b4222ppq686; }
            set { this.ck4f1b4222ppq686 = value; }
        }

        public string[] datadetll1
        {
            get { return this.eef1f1f1bCKB6042m2686; }
            set { this.eef1f1f1bCKB6042m2686 = value; }
        }

        public bool CKBDETT6
        {
            get { return this.ck4f1b4222ppq686l; }
            set { this.ck4f1b4222ppq686l = value; }
        }

        public string[] datadetll6
        {
            get { return this.eef1f1f1bCKB6042m2686q5; }
            set { this.eef1f1f1bCKB6042m2686q5 = value; }
        }

        /// <summary>
        /// Reads ck4f1b4222ppq686l320; both datadetll7 and datadetll7s sit beside it as separate
        /// arrays.
        /// </summary>
        public bool CKBDETT7
        {
            get { return this.ck4f1b4222ppq686l320; }
            set { this.ck4f1b4222ppq686l320 = value; }
        }

        public string[] datadetll7
        {
            get { return this.eef1f1f1bCKB6042m2686q5rx; }
            set { this.eef1f1f1bCKB6042m2686q5rx = value; }
        }
        public string[] datadetll7s
        {
            get { return this.eef1f1f1bCKB6042m2686q5rxs; }
            set { this.eef1f1f1bCKB6042m2686q5rxs = value; }
        }

        /// <summary>
        /// Reads ck4f1b4222ppq686l32, a shorter name than the flag behind CKBDETT7.
        /// </summary>
        public bool CKBDETT8
        {
            get { return this.ck4f1b4222ppq686l32; }
            set { this.ck4f1b4222ppq686l32 = value; }
        }
      
        public string[] datadetll8
        {
            get { return this.eef1f1f1bCKB6042m2686q5rxf; }
            set { this.eef1f1f1bCKB6042m2686q5rxf = value; }
        }

        public bool CKBDETT2
        {
            get { return this.ck4f1b4222ppq6862; }
            set { this.ck4f1b4222ppq6862 = value; }
        }
    
        public string[] datadetll2
        {
            get { return this.eef1f1f1bCKB6042m26862; }
            set { this.eef1f1f1bCKB6042m26862 = value; }
        }

        public bool CKBDETT3
        {
            get { return this.ck4f1b4222ppq6863; }
            set { this.ck4f1b4222ppq6863 = value; }
        }
    
        public string[] datadetll3
        {
            get { return this.eef1f1f1bCKB6042m26863; }
            set { this.eef1f1f1bCKB6042m26863 = value; }
        }

        public bool CKBDETT4
        {
            get { return this.ck4f1b4222ppq6864; }
            set { this.ck4f1b4222ppq6864 = value; }
        }
    
        public string[] datadetll4
        {
            get { return this.eef1f1f1bCKB6042m26864; }
            set { this.eef1f1f1bCKB6042m26864 = value; }
        }

        /// <summary>
        /// Reads ck4f1b4222ppq686l326, and CKBDETT26 reads ck4f1b4222ppq686l3261.
        /// </summary>
        public bool CKBDETT25
        {
            get { return this.ck4f1b4222ppq686l326; }
            set { this.ck4f1b4222ppq686l326 = value; }
        }

        public string[] datadetll25
        {
            get { return this.eef1f1f1bCKB6042m2686q5rxf6; }
            set { this.eef1f1f1bCKB6042m2686q5rxf6 = value; }
        }

        public bool CKBDETT26
        {
            get { return this.ck4f1b4222ppq686l3261; }
            set { this.ck4f1b4222ppq686l3261 = value; }
        }

        /// <summary>
        /// datadetll26, 26k, 26l, 26m and 26n each read their own array from the
        /// eef1f1f1bCKB6042m2686q5rxf61 family.
        /// </summary>
        public string[] datadetll26
        {
            get { return this.eef1f1f1bCKB6042m2686q5rxf61; }
            set { this.eef1f1f1bCKB6042m2686q5rxf61 = value; }
        }

        public string[] datadetll26k
        {
            get { return this.eef1f1f1bCKB6042m2686q5rxf611; }
            set { this.eef1f1f1bCKB6042m2686q5rxf611 = value; }
        }

        public string[] datadetll26l
        {
            get { return this.eef1f1f1bCKB6042m2686q5rxf611q; }
            set { this.eef1f1f1bCKB6042m2686q5rxf611q = value; }
        }

        public string[] datadetll26m
        {
            get { return this.eef1f1f1bCKB6042m2686q5rxf611qa; }
            set { this.eef1f1f1bCKB6042m2686q5rxf611qa = value; }
        }

        public string[] datadetll26n
        {
            get { return this.eef1f1f1bCKB6042m2686q5rxf611qa1; }
            set { this.eef1f1f1bCKB6042m2686q5rxf611qa1 = value; }
        }

        /// <summary>
        /// Reads ck4f1b4222ppq6865; datadetll5 and w2 sit beside it as separate arrays.
        /// </summary>
        public bool CKBDETT5
        {
            get { return this.ck4f1b4222ppq6865; }
            set { this.ck4f1b4222ppq6865 = value; }
        }
        
        public string[] datadetll5
        {
            get { return this.eef1f1f1bCKB6042m26865; }
            set { this.eef1f1f1bCKB6042m26865 = value; }
        }            
        /// <summary>
        /// Reads eef1f1f1bCKB6042m26865usp75, a separate array from datadetll5.
        /// </summary>
        public string[] w2
        {
            get { return this.eef1f1f1bCKB6042m26865usp75; }
            set { this.eef1f1f1bCKB6042m26865usp75 = value; }
        }

        /// <summary>
        /// Reads hkusp45t226, separate from hkusp45t behind CKBAnejoU.
        /// </summary>
        public bool CKBAnejoX
        {
            get { return this.hkusp45t226; }
            set { this.hkusp45t226 = value; }
        }
    }
}
