/*
 * Holds the choices for one e-filing export as plain properties, each reading and writing its own
 * private field with no checks, so any value, including null for the strings, is kept as given.
 * Callers fill in the properties first, then pass the object to the code that writes the filing
 * file, which reads them back. Nothing in the class enforces an order of calls or links one
 * setting to another. Defaults: schedule A is on, every other schedule and form flag is off, the
 * form type is 0, Verciongratis is "Yes", and the remaining strings are empty.
 */
using System.Windows.Forms;
namespace Garmebex{
      public partial class ClassXLMLARGA:automlib.Clasedata
    {
        /// <summary>
        /// Backs TipoPlanilla; starts at 0, and any int is accepted, including negatives.
        /// </summary>
        int tipoplanilla=0;
           /// <summary>
           /// Backs Servidor; stays an empty string until a caller assigns it.
           /// </summary>
           string servr="";
        /// <summary>
        /// Backs CantidadaReintNeto; the refund amount is kept as text and never parsed, so a
        /// caller must format it before storing it.
        /// </summary>
        string mmm="";
         /// <summary>
         /// Backs TipoAnejA and is the only schedule flag that starts true, so schedule A stays
         /// selected unless a caller clears it.
         /// </summary>
         bool lla1 = true;
        bool lla2 = false;
        bool lla3 = false;
         bool lla3bb = false;
         bool lla4 = false;
         bool lla41 = false;
         bool lla412 = false;
         bool lla412ee = false;
         bool lla412f = false;
         bool lla4122 = false;
        automlib.Classfechas1 fc = new automlib.Classfechas1();
        automlib.Cautom c = new automlib.Cautom();
         /// <summary>
         /// The field order differs from the property order: lla8 backs TipoAnejCH, lla411 backs
         /// TipoAnejE and lla6 backs TipoAnejCO, so match fields to properties by the getters, not
         /// by position.
         /// </summary>
         bool lla8 = false;
         bool lla411 = false;
         bool lla6 = false;
         bool lla5 = false;
         bool lla5k = false;
         bool lla5l = false;
         bool lla5m = false;
         bool lla5n = false;
         bool lla5o = false;
         bool lla5p = false;
         bool lla5r = false;
         bool lla7 = false;
         bool lla7j = false;
         bool lla7jt = false;
         /// <summary>
         /// Backs Verciongratis; the flag is a string with a default of "Yes", not a bool, so any
         /// text can be stored and readers must compare the exact text.
         /// </summary>
         string mmm1 = "Yes";
         /// <summary>
         /// Backs EfileChek2008; starts false.
         /// </summary>
         bool valbool79 = false;
         /// <summary>
         /// lla18 backs TipoW2 and lla18pru backs Prueva; both start false, so by default no W2 is
         /// included and test mode is off.
         /// </summary>
         bool lla18 = false;
         bool lla18pru = false;
         
         /// <summary>
         /// These four fields back, in order, TSoftwareIdm, TFormVersion, TipopreparadorEsp1ind2
         /// and TSoftwareVersion; each starts empty until a caller sets it.
         /// </summary>
         string softwareidm = "";
         string formversion = "";
         string tmacolp = "";
         string softwareversion = "";
        
         /// <summary>
         /// Plain pass-through to tipoplanilla with no range check, so an unsupported form type is
         /// stored unchanged.
         /// </summary>
         public int TipoPlanilla
         {
             get
             {
                 return tipoplanilla;
             }
             set
             {
                 tipoplanilla = value;
             }
         }
       /// <summary>
       /// Returns whatever was last assigned, or an empty string if nothing was set.
       /// </summary>
       public string Servidor { 
      
        get
        {
            return servr;
        }set 
        {
            servr = value;
        }
    }

       public string CantidadaReintNeto
        {

            get
            {
                return mmm;
            }
            set
            {
                mmm = value;
            }
        }
       /// <summary>
       /// True from construction, unlike every other TipoAnej property.
       /// </summary>
       public bool TipoAnejA
        {

            get
            {
                return lla1;
            }
            set
            {
                lla1 = value;
            }
        }
       /// <summary>
       /// Reads and writes lla2, which is independent of TipoAnejA, so enabling A1 does not enable
       /// A.
       /// </summary>
       public bool TipoAnejA1
        {

            get
            {
                return lla2;
            }
            set
            {
                lla2 = value;
            }
        }
       public bool TipoAnejB
        {

            get
            {
                return lla3;
            }
            set
            {
                lla3 = value;
            }
        }
       /// <summary>
       /// Reads and writes lla3bb, which is separate from lla3 behind TipoAnejB.
       /// </summary>
       public bool TipoAnejB2
        {

            get
            {
                return lla3bb;
            }
            set
            {
                lla3bb = value;
            }
        }

       public bool TipoAnejC
        {

            get
            {
                return lla4;
            }
            set
            {
                lla4 = value;
            }
        }
       public bool TipoAnejD
        {

            get
            {
                return lla41;
            }
            set
            {
                lla41 = value;
            }
        }
       public bool TipoAnejD1
        {

            get
            {
                return lla412;
            }
            set
            {
                lla412 = value;
            }
        }
       public bool TipoAnejD2
        {

            get
            {
                return lla412ee;
            }
            set
            {
                lla412ee = value;
            }
        }
       public bool TipoAnejF
        {

            get
            {
                return lla412f;
            }
            set
            {
                lla412f = value;
            }
        }
       public bool TipoAnejG
        {

            get
            {
                return lla4122;
            }
            set
            {
                lla4122 = value;
            }
        }
       /// <summary>
       /// Maps to lla8, which is declared among the fields after fc and c rather than next to the
       /// TipoAnejC field lla4.
       /// </summary>
       public bool TipoAnejCH
        {

            get
            {
                return lla8;
            }
            set
            {
                lla8 = value;
            }
        }
       public bool TipoAnejE
        {

            get
            {
                return lla411;
            }
            set
            {
                lla411 = value;
            }
        }

       public bool TipoAnejCO
        {

            get
            {
                return lla6;
            }
            set
            {
                lla6 = value;
            }
        }
       public bool TipoAnejI
        {

            get
            {
                return lla5;
            }
            set
            {
                lla5 = value;
            }
        }
       public bool TipoAnejK
        {

            get
            {
                return lla5k;
            }
            set
            {
                lla5k = value;
            }
        }
       public bool TipoAnejL
        {

            get
            {
                return lla5l;
            }
            set
            {
                lla5l = value;
            }
        }
       public bool TipoAnejM
        {

            get
            {
                return lla5m;
            }
            set
            {
                lla5m = value;
            }
        }
       public bool TipoAnejN
        {

            get
            {
                return lla5n;
            }
            set
            {
                lla5n = value;
            }
        }
       public bool TipoAnejO
        {

            get
            {
                return lla5o;
            }
            set
            {
                lla5o = value;
            }
        }
       public bool TipoAnejP
        {

            get
            {
                return lla5p;
            }
            set
            {
                lla5p = value;
            }
        }
       public bool TipoAnejR
        {

            get
            {
                return lla5r;
            }
            set
            {
                lla5r = value;
            }
        }
       public bool TipoAnejH
        {

            get
            {
                return lla7;
            }
            set
            {
                lla7 = value;
            }
        }
       public bool TipoAnejJ
        {

            get
            {
                return lla7j;
            }
            set
            {
                lla7j = value;
            }
        }
       public bool TipoAnejT
        {

            get
            {
                return lla7jt;
            }
            set
            {
                lla7jt = value;
            }
        }
       /// <summary>
       /// Reads and writes valbool79; false until a caller sets it.
       /// </summary>
       public bool EfileChek2008
        {

            get
            {
                return valbool79;
            }
            set
            {
                valbool79 = value;
            }
        }

       public bool TipoW2
        {

            get
            {
                return lla18;
            }
            set
            {
                lla18 = value;
            }
        }
       /// <summary>
       /// Reads and writes lla18pru; when true, the export is flagged as a test run.
       /// </summary>
       public bool Prueva
        {

            get
            {
                return lla18pru;
            }
            set
            {
                lla18pru = value;
            }
        }
       /// <summary>
       /// Returns "Yes" until a caller overwrites it.
       /// </summary>
       public string Verciongratis
       {
           get
           {
               return mmm1;
           }
           set
           {
               mmm1 = value;
           }
       }
       /// <summary>
       /// Reads and writes softwareidm, the software identifier written into the filing file.
       /// </summary>
       public string TSoftwareIdm
       {
           get
           {
               return softwareidm;
           }
           set
           {
               softwareidm = value;
           }

       }
       public string TFormVersion
       {
           get
           {
               return formversion;
           }
           set
           {
               formversion = value;
           }

       }
       /// <summary>
       /// Reads and writes tmacolp; the value is free text with no fixed set of allowed values.
       /// </summary>
       public string TipopreparadorEsp1ind2
       {
           get
           {
               return tmacolp;
           }
           set
           {
               tmacolp = value;
           }

       }
       /// <summary>
       /// Reads and writes softwareversion, the software version, which is kept separate from the form
       /// version in TFormVersion.
       /// </summary>
       public string TSoftwareVersion
       {
           get
           {
               return softwareversion;
           }
           set
           {
               softwareversion = value;
           }

       } 
    }
  }
