/*
 * Holds a set of settings as plain mutable state: server, client id, year and folder strings, a
 * public basio field, and many boolean flags and string arrays, each reached through a get/set
 * property. Every accessor passes its backing field straight through, with no validation,
 * defaulting or copying. As a result, a caller that gets an array receives the live array stored
 * here, and a caller that sets one hands over its own reference. No property reads another and
 * nothing enforces an order of calls, so values can be set in any sequence and overwritten freely.
 * Three automlib objects are also built for each instance as fields.
 */
using System.Windows;
using System.Web;
using System.Net.Mail;
using automlib;
namespace GarveMex
{
    partial class ClassCONDUTOpdf1
    {
        /// <summary>
        /// Backs especialista. Like every bool field here, it starts false, so each flag is off on
        /// a new instance until a caller sets it.
        /// </summary>
        bool valboojl80g;
        string servr = "";
        bool valbool;
        bool valff;
        string clien = "";
         /// <summary>
         /// pdfgenerado has no initializer, so pdf_generado returns null until something assigns it.
         /// Servidor, Clientid, Ano and Direcion_Generar_pdf start as empty strings instead, so a
         /// caller checking for "not set" has to treat null and "" separately.
         /// </summary>
         string pdfgenerado;
        /// <summary>
        /// The ck and cks fields are matched to properties whose names follow a different pattern
        /// (CKBO7 reads ck77, CKBO8 reads ck68). Check each accessor before assuming which field a
        /// flag lives in.
        /// </summary>
        bool ck1;
        bool ck2;
        bool ck3;
        bool ck4;
        bool ck5;
        bool ck6;
        bool ck77;
        bool ck68;
        bool cks13;
        bool cks13z;
        bool cks13zmp;
        bool cks13z75;
        bool ck3cz;
        bool ck3cz75;
        bool ck3cz75u;
        bool ck3cz75ub;
        bool ck3cz75ubom;
        bool sig229legion;
        bool sig229legion1;
        bool sig229legion16;
        bool ck3cz75ubom1;
        bool ck3cz75ubom1kg;
        bool ck3cz75ubom1kgx226;
        bool ck3cz75ubom1kgx2261;
        bool ck3cz75ubom1kgx2261x5;
        bool ck3cz75ubom1kgx2261q5;
        bool ck3cz75ubom1kg40;
        /// <summary>
        /// Field initializers run before the empty constructor body, so these three objects exist
        /// as soon as the instance does. Each ClassCONDUTOpdf1 gets its own set.
        /// </summary>
        automlib.Clasedata dt = new automlib.Clasedata();
        automlib.Cautom c = new automlib.Cautom();
        automlib.Classfechas1 fc = new automlib.Classfechas1();
        /// <summary>
        /// Each string array starts with 100 slots, all null. Indexing 100 or beyond on a default
        /// array throws IndexOutOfRangeException. After a caller assigns its own array, the length
        /// is whatever that array has.
        /// </summary>
        string[] dchanp = new string[100];
        string[] dchanp1 = new string[100];
        string[] vars14 = new string[100];
        string[] vars14z = new string[100];
        string[] vars14zmp = new string[100];
        string[] vars14zde = new string[100];
        string[] vars14zde2 = new string[100];
        string[] vars14zde3 = new string[100];
        string[] vars14z75 = new string[100];
        string[] var3r = new string[100];
        string[] ttr21 = new string[100];
        string[] vars188 = new string[100];
        string[] vars188cz = new string[100];
        string[] vars188cz7 = new string[100];
        string[] vars188cz75 = new string[100];
        string[] vars188cz75b = new string[100];
        string[] vars188cz75bf = new string[100];
        string[] vars226leg = new string[100];
        string[] vars188czp07 = new string[100];
        string[] vars188czp071 = new string[100];
        string[] vars188czp071hk = new string[100];
        string[] vars226leg1 = new string[100];
        string[] vars226leg1omega = new string[100];
        string[] vars226leg1omega1 = new string[100];
        string[] vars226leg1omega1x5 = new string[100];
        string[] vars226leg1omega1q5 = new string[100];
        /// <summary>
        /// Backs Ano. It is a single string, not an array, although it is declared among the array
        /// fields.
        /// </summary>
        string aa8 = "";
        string[] vars226leg1omega1q5hk = new string[100];
        bool deck100vp;
        bool ck100320c;
        bool ck100vp;
        string[] fs92stgnp1dp226xar = new string[100];
        /// <summary>
        /// Backs CKBAnejoPCI even though it sits apart from the other flags. Its default is false
        /// like theirs.
        /// </summary>
        bool hkusp45t2269;
        string[] eef1f1f1bCKB6042m2686112ss = new string[100];
        string[] fs92stgnp1dp226xt = new string[100];
        string[] fs92stgnp1dp226xtv = new string[100];
        string[] fs92stgnp1dp226xtvde = new string[100];
        bool ck100vpde;
        /// <summary>
        /// A public field rather than a property, so callers read and write it directly. It
        /// defaults to false.
        /// </summary>
        public bool basio;
        string direciongenerarpdf = "";
        /// <summary>
        /// Does nothing itself. A fresh instance is fully described by the field initializers: bool
        /// fields false, the listed strings "", pdfgenerado null and each array 100 nulls.
        /// </summary>
        public ClassCONDUTOpdf1()
        {
        }
     
        /// <summary>
        /// Reads and writes valboojl80g. The property name and field name differ, as they do for
        /// most members here.
        /// </summary>
        public bool especialista
        {
            get { return valboojl80g; }
            set { valboojl80g = value; }
        }
        public string Servidor
        {
            get { return servr; }
            set { servr = value; }
        }
        public bool datasalidasyactivado
        {
            get { return valbool; }
            set { valbool = value; }
        }
        public bool Vercionestudiantyl
        {
            get { return valff; }
            set { valff = value; }
        }
        public string Clientid
        {
            get { return clien; }
            set { clien = value; }
        }
       
        /// <summary>
        /// Reads null before the first assignment, not "". See the note on pdfgenerado.
        /// </summary>
        public string pdf_generado
        {
            // Returns the field as is, with no fallback to "", so a reader that calls string
            // methods on it before it is assigned gets a NullReferenceException.
            get { return pdfgenerado; }
            set { pdfgenerado = value; }
        }
        public string Direcion_Generar_pdf
        {
            get { return direciongenerarpdf; }
            set { direciongenerarpdf = value; }
        }
        /// <summary>
        /// Hands out the stored array itself. A caller that writes datas[0] changes what every
        /// later reader of datas sees. Setting datas to null makes the getter return null.
        /// </summary>
        public string[] datas
        {
            get { return dchanp; }
            set { dchanp = value; }
        }
        public string[] datas1
        {
            get { return dchanp1; }
            set { dchanp1 = value; }
        }
        public bool CKBO1
        {
            get { return ck1; }
            set { ck1 = value; }
        }
        public bool CKBO2
        {
            get { return ck2; }
            set { ck2 = value; }
        }
        public bool CKBO3
        {
            get { return ck3; }
            set { ck3 = value; }
        }
        public bool CKBO4
        {
            get { return ck4; }
            set { ck4 = value; }
        }
        public bool CKBO5
        {
            get { return ck5; }
            set { ck5 = value; }
        }
        public bool CKBO6
        {
            get { return ck6; }
            set { ck6 = value; }
        }
        public bool CKBO7
        {
            get { return ck77; }
            set { ck77 = value; }
        }
        public bool CKBO8
        {
            get { return ck68; }
            set { ck68 = value; }
        }
        /// <summary>
        /// Pairs of flag and array properties such as CKBOE and DataBE are independent fields.
        /// Turning a flag on does not allocate or fill the array, and replacing the array does not
        /// change the flag.
        /// </summary>
        public string[] DataBE
        {
            get { return vars14; }
            set { vars14 = value; }
        }
        public bool CKBOE
        {
            get { return cks13; }
            set { cks13 = value; }
        }
        public bool CKBOD
        {
            get { return cks13z; }
            set { cks13z = value; }
        }
         public string[] DataBD
        {
            get { return vars14z; }
            set { vars14z = value; }
        }
        public bool CKBODDC
        {
            get { return cks13zmp; }
            set { cks13zmp = value; }
        }
         public string[] DataBDDDC
        {
            get { return vars14zmp; }
            set { vars14zmp = value; }
        }
        /// <summary>
        /// datasD1, datasD2 and datasD3 each start with their own 100-slot array. They only share
        /// storage if a caller assigns the same array to more than one of them.
        /// </summary>
        public string[] datasD1
        {
            get { return vars14zde; }
            set { vars14zde = value; }
        }
        public string[] datasD2
        {
            get { return vars14zde2; }
            set { vars14zde2 = value; }
        }
        public string[] datasD3
        {
            get { return vars14zde3; }
            set { vars14zde3 = value; }
        }
        public bool CKBOAA
        {
            get { return cks13z75; }
            set { cks13z75 = value; }
        }
        public string[] DataAA
        {
            get { return vars14z75; }
            set { vars14z75 = value; }
        }
        public string[] datasR
        {
            get { return var3r; }
            set { var3r = value; }
        }
        public bool CKBOR
        {
            get { return ck3cz; }
            set { ck3cz = value; }
        }
        public string[] R1datas
        {
            get { return ttr21; }
            set { ttr21 = value; }
        }
        public string[] DataIE
        {
            get { return vars188; }
            set { vars188 = value; }
        }
        public bool CKBOIE
        {
            get { return ck3cz75; }
            set { ck3cz75 = value; }
        }
        public string[] Ldatas
        {
            get { return vars188cz; }
            set { vars188cz = value; }
        }
        public bool CKBOL
        {
            get { return ck3cz75u; }
            set { ck3cz75u = value; }
        }
        public string[] Gidatas
        {
            get { return vars188cz7; }
            set { vars188cz7 = value; }
        }
        public bool CKBOGI
        {
            get { return ck3cz75ub; }
            set { ck3cz75ub = value; }
        }
        /// <summary>
        /// Gidatas1, Gidatas2 and Gidatas3 are separate arrays. If one array is assigned to two of
        /// these properties, a write through either name shows up in both.
        /// </summary>
        public string[] Gidatas1
        {
            get { return vars188cz75; }
            set { vars188cz75 = value; }
        }
        public string[] Gidatas2
        {
            get { return vars188cz75b; }
            set { vars188cz75b = value; }
        }
        public string[] Gidatas3
        {
            get { return vars188cz75bf; }
            set { vars188cz75bf = value; }
        }
        public bool CKBOV
        {
            get { return ck3cz75ubom; }
            set { ck3cz75ubom = value; }
        }
        public string[] datasV
        {
            get { return vars226leg; }
            set { vars226leg = value; }
        }
        public bool CKBOB
        {
            get { return sig229legion; }
            set { sig229legion = value; }
        }
        public string[] Bdatas
        {
            get { return vars188czp07; }
            set { vars188czp07 = value; }
        }
        public bool CKBOB1
        {
            get { return sig229legion1; }
            set { sig229legion1 = value; }
        }
         public string[] Bdatas1
        {
            get { return vars188czp071; }
            set { vars188czp071 = value; }
        }
         /// <summary>
         /// CKBOBB and BBdatas read sig229legion16 and vars188czp071hk, not the fields of CKBOB1
         /// and Bdatas1.
         /// </summary>
         public bool CKBOBB
         {
             get { return sig229legion16; }
             set { sig229legion16 = value; }
         }
         public string[] BBdatas
         {
             get { return vars188czp071hk; }
             set { vars188czp071hk = value; }
         }
        
        public bool CKBOV1
        {
            get { return ck3cz75ubom1; }
            set { ck3cz75ubom1 = value; }
        }
        public string[] datasV1
        {
            get { return vars226leg1; }
            set { vars226leg1 = value; }
        }
        public bool CKBOW
        {
            get { return ck3cz75ubom1kg; }
            set { ck3cz75ubom1kg = value; }
        }
         public string[] datasX
        {
            get { return vars226leg1omega; }
            set { vars226leg1omega = value; }
        }
        public bool CKBOX
        {
            get { return ck3cz75ubom1kgx226; }
            set { ck3cz75ubom1kgx226 = value; }
        }
         public string[] datasX1
        {
            get { return vars226leg1omega1; }
            set { vars226leg1omega1 = value; }
        }
         public bool CKBOX1
        {
            get { return ck3cz75ubom1kgx2261; }
            set { ck3cz75ubom1kgx2261 = value; }
        }
          public string[] datasY
        {
            get { return vars226leg1omega1x5; }
            set { vars226leg1omega1x5 = value; }
        }
        public bool CKBOY
        {
            get { return ck3cz75ubom1kgx2261x5; }
            set { ck3cz75ubom1kgx2261x5 = value; }
        }
        public string[] datasY1
        {
            get { return vars226leg1omega1q5; }
            set { vars226leg1omega1q5 = value; }
        }
        public bool CKBOY1
        {
            get { return ck3cz75ubom1kgx2261q5; }
            set { ck3cz75ubom1kgx2261q5 = value; }
        }
        /// <summary>
        /// Reads ck3cz75ubom1kg40. Unlike most flags in this class, it has no array property beside
        /// it.
        /// </summary>
        public bool CKBOZ
        {
            get { return ck3cz75ubom1kg40; }
            set { ck3cz75ubom1kg40 = value; }
        }
        /// <summary>
        /// Stored as free text with no parsing or range check, so a value such as "abc" is kept
        /// exactly as given.
        /// </summary>
        public string Ano
        {
            get { return aa8; }
            set { aa8 = value; }
        }
        public string[] Datasgener
        {
            get { return vars226leg1omega1q5hk; }
            set { vars226leg1omega1q5hk = value; }
        }
        /// <summary>
        /// A bool flag backed by deck100vp, although other properties beginning with Data hold
        /// string arrays.
        /// </summary>
        public bool DataDetalles
        {
            get { return deck100vp; }
            set { deck100vp = value; }
        }
        public string[] sta22
        {
            get { return fs92stgnp1dp226xar; }
            set { fs92stgnp1dp226xar = value; }
        }
        /// <summary>
        /// Backed by ck100320c, while CKB6042 below is backed by ck100vp. The digits in these
        /// property names do not appear in their field names.
        /// </summary>
        public bool CKB2909
        {
            get { return ck100320c; }
            set { ck100320c = value; }
        }
        public bool CKB6042
        {
            get { return ck100vp; }
            set { ck100vp = value; }
        }
        /// <summary>
        /// Backed by eef1f1f1bCKB6042m2686112ss, the array declared next to hkusp45t2269 rather
        /// than next to ck100vp.
        /// </summary>
        public string[] data6042
        {
            get { return eef1f1f1bCKB6042m2686112ss; }
            set { eef1f1f1bCKB6042m2686112ss = value; }
        }
        public bool CKBAnejoPCI
        {
            get { return hkusp45t2269; }
            set { hkusp45t2269 = value; }
        }
        /// <summary>
        /// AnejoPCI and AnejoPCI1 are two distinct arrays, fs92stgnp1dp226xt and
        /// fs92stgnp1dp226xtv. CKBAnejoPCI is stored separately from both.
        /// </summary>
        public string[] AnejoPCI
        {
            get { return fs92stgnp1dp226xt; }
            set { fs92stgnp1dp226xt = value; }
        }
        public string[] AnejoPCI1
        {
            get { return fs92stgnp1dp226xtv; }
            set { fs92stgnp1dp226xtv = value; }
        }
        public string[] datasECCOMP
        {
            get { return fs92stgnp1dp226xtvde; }
            set { fs92stgnp1dp226xtvde = value; }
        }
         /// <summary>
         /// Backed by ck100vpde. It is independent of datasECCOMP just above, which holds its own
         /// array in fs92stgnp1dp226xtvde.
         /// </summary>
         public bool CKBEC4806
        {
            get { return ck100vpde; }
            set { ck100vpde = value; }
        }
      
    }
}
