/*
 * Holds the settings and data used for PDF generation as a plain property bag. Each public
 * property reads or writes one private field, with no checks and no side effects. Boolean flags
 * start false, and string arrays start as 100 null slots. Array properties hand out the live
 * array, so a caller filling elements changes this object's state, while assigning the property
 * swaps in a whole new array. No property here touches another's field, so the order of set and
 * get calls does not matter.
 */
using System.Drawing.Imaging;
using System.Windows.Forms;


namespace GarveMex
{
    public partial class ClasspdfFormalargaind
    {
        /// <summary>
        /// This class only stores values and checks none of them. servr, clien and direciongenerarpdf start as
        /// empty strings, while valbool81, valbool82, valbool89 and pdfgenerado start as null. A reader
        /// testing for "no value" must allow for both.
        /// </summary>
        private string servr = "";
        private string clien = "";
        private string direciongenerarpdf = "";
        /// <summary>
        /// The boolean fields from here through fxx have no initializer, so they take the C#
        /// default of false. Every flag property therefore reads false until a caller sets it.
        /// </summary>
        private bool valbool;
        private bool valff;
        private bool valbool80;
        /// <summary>
        /// Despite their names, valbool81, valbool82 and valbool89 are strings. They back
        /// Eileconfirmacionnum, Eileconfecha and EileHora respectively. Any text is kept as given,
        /// with no parsing of dates, times or numbers.
        /// </summary>
        private string valbool81;
        private string valbool82;
        private string valbool89;
        private string pdfgenerado;
        private bool valbool85;
        private bool ck25;
        private bool ck27;
        private bool ck1;
        private bool ck2;
        private bool ck3;
        private bool ck56;
        private bool ck5;
        private bool anej;
        private bool ck4;
        private bool ck6;
        private bool ck31;
        private bool ck7;
        private bool ck8;
        private bool ck10;
        private bool ffff;
        private bool ffff2;
        private bool ffff3;
        private bool ck11;
        private bool ck12;
        private bool ck13;
        private bool ck35;
        private bool emt;
        private bool ck14;
        private bool ck17;
        private bool ck15;
        private bool ck16;
        private bool ck18;
        private bool ck19;
        private bool ck20;
        private bool ck145;
        private bool eee;
        private bool co1;
        private bool co2;
        private bool fxx;

        /// <summary>
        /// Field initializers run before any constructor body, so every instance gets its own
        /// Clasedata object at creation. No property in this class exposes it.
        /// </summary>
        automlib.Clasedata dt = new automlib.Clasedata();


        /// <summary>
        /// Each array is a separate instance with 100 slots whose elements start null. Valid
        /// indexes are 0 to 99, and index 100 throws IndexOutOfRangeException. Two objects of this
        /// class never share these arrays unless a caller assigns the same array to both.
        /// </summary>
        string[] lagrg2 = new string[100];
        string[] aneja = new string[100];
        string[] aneja1 = new string[100];
        string[] ban = new string[100];
        string[] bannnn = new string[100];
        string[] ban1 = new string[100];
        string[] ban11 = new string[100];
        string[] ban111 = new string[100];
        string[] can = new string[100];
        string[] chan = new string[100];
        string[] dchan = new string[100];
        string[] dchan1 = new string[100];
        string[] dchanp = new string[100];
        string[] d1np = new string[100];
        string[] d1npc = new string[100];
        string[] d2np = new string[100];
        string[] fnp = new string[100];
        string[] gnp1 = new string[100];
        string[] gnp = new string[100];
        string[] hnp = new string[100];
        string[] Ilhnp = new string[100];
        string[] Ilhnp2 = new string[100];
        string[] jhnp = new string[100];
        string[] mhnp = new string[100];
        string[] khnp = new string[100];
        string[] lhnp = new string[100];
        string[] nhnp = new string[100];
        string[] onp = new string[100];
        string[] ponp = new string[100];
        string[] tt = new string[100];
        string[] tt2 = new string[100];
        string[] ee = new string[100];
        string[] eetm = new string[100];
        string[] cort16 = new string[100];
        string[] cort162 = new string[100];
        string[] cort163 = new string[100];
        string[] cort1631 = new string[100];
        /// <summary>
        /// Edatas has 120 slots, unlike the 100-slot arrays above, so indexes 100 to 119 are valid
        /// only here. No property in this class exposes it.
        /// </summary>
        string[] Edatas = new string[120];

        /// <summary>
        /// The setter takes any value, including null, which then replaces the empty-string
        /// default.
        /// </summary>
        public string Servidor { get { return servr; } set { servr = value; } }
                
                public bool datasalidasyactivado { get { return valbool; } set { valbool = value; } }

                public bool Vercionestudiantyl { get { return valff; } set { valff = value; } }

                public bool EfileConfirmado { get { return valbool80; } set { valbool80 = value; } }
                /// <summary>
                /// These three properties store text only, so a confirmation number like "00123"
                /// keeps its leading zeros.
                /// </summary>
                public string Eileconfirmacionnum { get { return valbool81; } set { valbool81 = value; } }
                public string Eileconfecha { get { return valbool82; } set { valbool82 = value; } }
                public string EileHora { get { return valbool89; } set { valbool89 = value; } }

        public string Clientid { get { return clien; } set { clien = value; } }

        public string pdf_generado { get { return pdfgenerado; } set { pdfgenerado = value; } }

        public string Direcion_Generar_pdf { get { return direciongenerarpdf; } set { direciongenerarpdf = value; } }

        public bool SucsefulEile2008 { get { return valbool85; } set { valbool85 = value; } }

        /// <summary>
        /// The getter returns the stored array itself, not a copy. After obj.DatasL2[3] = "x",
        /// reading obj.DatasL2[3] gives "x" without any setter call. The setter replaces the
        /// reference. Assigning new string[10] makes index 10 throw from then on, and assigning
        /// null makes any indexing throw NullReferenceException. The same rules hold for every
        /// array property below.
        /// </summary>
        public string[] DatasL2 { get { return lagrg2; } set { lagrg2 = value; } }
        public string[] Anejoa { get { return aneja; } set { aneja = value; } }
         public string[] A1dat { get { return aneja1; } set { aneja1 = value; } }

        /// <summary>
        /// Bdatas, BNdatas, Bdatas1, Bdatas2 and Bdatas21 map to ban, bannnn, ban1, ban11 and
        /// ban111. Each is a distinct array, so writing one leaves the others unchanged.
        /// </summary>
        public string[] Bdatas { get { return ban; } set { ban = value; } }
        public string[] BNdatas { get { return bannnn; } set { bannnn = value; } }
                public string[] Bdatas1 { get { return ban1; } set { ban1 = value; } }
        public string[] Bdatas2 { get { return ban11; } set { ban11 = value; } }
        public string[] Bdatas21 { get { return ban111; } set { ban111 = value; } }

        public string[] Cdatas { get { return can; } set { can = value; } }

        public string[] Chdatas { get { return chan; } set { chan = value; } }

        public string[] Ddatas { get { return dchan; } set { dchan = value; } }
        public string[] Ddatas1 { get { return dchan1; } set { dchan1 = value; } }
        public string[] Ddatasp { get { return dchanp; } set { dchanp = value; } }
        
       /// <summary>
       /// Each CKBO property maps to the ck field with the same number, for example CKBO56 to ck56.
       /// AnejoB2, placed among them, maps to anej. Setting one flag never clears or sets another.
       /// </summary>
       public bool CKBO25 { get { return ck25; } set { ck25 = value; } }
        public bool CKBO27 { get { return ck27; } set { ck27 = value; } }
        public bool CKBO1 { get { return ck1; } set { ck1 = value; } }
        public bool CKBO2 { get { return ck2; } set { ck2 = value; } }
        public bool CKBO3 { get { return ck3; } set { ck3 = value; } }
        public bool CKBO56 { get { return ck56; } set { ck56 = value; } }
                public bool CKBO5 { get { return ck5; } set { ck5 = value; } }
                public bool AnejoB2 { get { return anej; } set { anej = value; } }
                public bool CKBO4 { get { return ck4; } set { ck4 = value; } }
                public bool CKBO6 { get { return ck6; } set { ck6 = value; } }
                public bool CKBO31 { get { return ck31; } set { ck31 = value; } }
                /// <summary>
                /// D1datas and D1datasc are separate arrays, d1np and d1npc, so a value written
                /// through one is not visible through the other.
                /// </summary>
                public string[] D1datas { get { return d1np; } set { d1np = value; } }
                public string[] D1datasc { get { return d1npc; } set { d1npc = value; } }
                public bool CKBO7 { get { return ck7; } set { ck7 = value; } }

                public string[] D2datas { get { return d2np; } set { d2np = value; } }
                public bool CKBO8 { get { return ck8; } set { ck8 = value; } }

                public string[] Fdatas { get { return fnp; } set { fnp = value; } }
                public bool CKBO10 { get { return ck10; } set { ck10 = value; } }
                /// <summary>
                /// FF, FF2 and FF3 map to ffff, ffff2 and ffff3 and are independent of each other.
                /// </summary>
                public bool FF { get { return ffff; } set { ffff = value; } }
                public bool FF2 { get { return ffff2; } set { ffff2 = value; } }
                public bool FF3 { get { return ffff3; } set { ffff3 = value; } }

                /// <summary>
                /// Gdatas1 maps to gnp1 and Gdatas maps to gnp. Despite the similar names, they are
                /// two different arrays.
                /// </summary>
                public string[] Gdatas1 { get { return gnp1; } set { gnp1 = value; } }
                public string[] Gdatas { get { return gnp; } set { gnp = value; } }
                public bool CKBO11 { get { return ck11; } set { ck11 = value; } }

                public string[] Hdatas { get { return hnp; } set { hnp = value; } }
                public bool CKBO12 { get { return ck12; } set { ck12 = value; } }

                /// <summary>
                /// ILdatas maps to Ilhnp and ILdatas2 to Ilhnp2. CKBO13 and CKBO35, placed between
                /// them, are unrelated flags.
                /// </summary>
                public string[] ILdatas { get { return Ilhnp; } set { Ilhnp = value; } }
                public bool CKBO13 { get { return ck13; } set { ck13 = value; } }
                public string[] ILdatas2 { get { return Ilhnp2; } set { Ilhnp2 = value; } }   
                public bool CKBO35 { get { return ck35; } set { ck35 = value; } }

                 /// <summary>
                 /// emtyyy maps to emt and reads false until set.
                 /// </summary>
                 public bool emtyyy { get { return emt; } set { emt = value; } }

                public string[] Jdatas { get { return jhnp; } set { jhnp = value; } }
                public bool CKBO14 { get { return ck14; } set { ck14 = value; } }

                public string[] Mdatas { get { return mhnp; } set { mhnp = value; } }
                public bool CKBO17 { get { return ck17; } set { ck17 = value; } }

                public string[] Kdatas { get { return khnp; } set { khnp = value; } }
                public bool CKBO15 { get { return ck15; } set { ck15 = value; } }

                public string[] Ldatas { get { return lhnp; } set { lhnp = value; } }
                public bool CKBO16 { get { return ck16; } set { ck16 = value; } }

                public string[] Ndatas { get { return nhnp; } set { nhnp = value; } }
                public bool CKBO18 { get { return ck18; } set { ck18 = value; } }

                public string[] Odatas { get { return onp; } set { onp = value; } }
                public bool CKBO19 { get { return ck19; } set { ck19 = value; } }

                public string[] Pdatas { get { return ponp; } set { ponp = value; } }
                public bool CKBO20 { get { return ck20; } set { ck20 = value; } }

                /// <summary>
                /// Tdatas and T2datas map to tt and tt2, two independent 100-slot arrays.
                /// </summary>
                public string[] Tdatas { get { return tt; } set { tt = value; } }
                public string[] T2datas { get { return tt2; } set { tt2 = value; } }
                public bool CKBO145 { get { return ck145; } set { ck145 = value; } }

                public bool EE { get { return eee; } set { eee = value; } }
                public string[] Enombres { get { return ee; } set { ee = value; } }
                /// <summary>
                /// arraytemporero maps to eetm. It follows the same reference rules as the other
                /// arrays, so callers using it as scratch space share it with anyone else holding
                /// this object.
                /// </summary>
                public string[] arraytemporero { get { return eetm; } set { eetm = value; } }

                public bool CO1 { get { return co1; } set { co1 = value; } }
                public bool CO2 { get { return co2; } set { co2 = value; } }

                /// <summary>
                /// CodatasCOX maps to cort1631, not to a field numbered in sequence, while
                /// CodatasCOW and CodatasCOY map to cort162 and cort163.
                /// </summary>
                public string[] DatasCO { get { return cort16; } set { cort16 = value; } }
                public string[] CodatasCOW { get { return cort162; } set { cort162 = value; } }
                public string[] CodatasCOY { get { return cort163; } set { cort163 = value; } }
                public string[] CodatasCOX { get { return cort1631; } set { cort1631 = value; } }
                
                /// <summary>
                /// UsarCO maps to fxx. Setting it does not change CO1, CO2 or any of the CO data
                /// arrays.
                /// </summary>
                public bool UsarCO { get { return fxx; } set { fxx = value; } }

              }
}
