/*
 * Holds a set of settings on a partial class derived from automlib.Clasedata: an int, several
 * strings and many booleans, plus a public error list. Each public property reads and writes
 * exactly one private field with no checks, conversion or side effects, so a value comes back
 * exactly as it was set, and values can be set and read in any order. Until they are set, strings
 * read as empty text, Verciongratis reads as "Yes", booleans read as false and TipoPlanilla reads
 * as 0.
 */
namespace Garmebex
{
    public partial class ClassXLMLIncent : automlib.Clasedata
    {
        /// <summary>
        /// The body is empty, but the field initializers run before it, so fc, c, Erororslista and
        /// the starting string values are all in place when the constructor returns.
        /// </summary>
        public ClassXLMLIncent()
        {
          

        }
        /// <summary>
        /// Backs TipoPlanilla and starts at 0, because no initializer is given.
        /// </summary>
        private int tipoplanilla;

        /// <summary>
        /// Backs Servidor. It starts as empty text, so the getter returns null only if null has
        /// been assigned.
        /// </summary>
        private string servr = "";

        /// <summary>
        /// Backs CantidadaReintNeto; the field name does not follow the property name, so find the
        /// pairing through the accessors.
        /// </summary>
        private string mmm = "" ;
        /// <summary>
        /// The lla fields back the TipoAnej properties, but their suffixes do not match the
        /// property letters: lla2 backs TipoAnejA1, lla3 backs TipoAnejB and lla3bb backs
        /// TipoAnejB2.
        /// </summary>
        private bool lla2;
        private bool lla3;
        private bool lla3bb;

        /// <summary>
        /// Pairings in this group: lla4 backs C, lla41 backs D, lla412 backs D1, lla412ee backs D2,
        /// lla412f backs F, lla4122 backs G, lla8 backs CH, lla411 backs E and lla6 backs CO.
        /// </summary>
        private bool lla4;
        private bool lla41;
        private bool lla412;
        private bool lla412ee;
        private bool lla412f;
        private bool lla4122;
        private bool lla8;
        private bool lla411;
        private bool lla6;

        /// <summary>
        /// Pairings in this group: lla5 backs TipoAnejI, and each lettered suffix k, l, m, n, o, p
        /// and r backs the TipoAnej property with the matching capital letter.
        /// </summary>
        private bool lla5;
        private bool lla5k;
        private bool lla5l;
        private bool lla5m;
        private bool lla5n;
        private bool lla5o;
        private bool lla5p;
        private bool lla5r;

        /// <summary>
        /// lla7 backs TipoAnejH, lla7j backs TipoAnejJ and lla7jt backs TipoAnejT.
        /// </summary>
        private bool lla7;
        private bool lla7j;
        private bool lla7jt;

        /// <summary>
        /// Backs EfileChek2008.
        /// </summary>
        private bool valbool79;

        /// <summary>
        /// lla18 backs TipoW2 and lla18pru backs Prueva.
        /// </summary>
        private bool lla18;
        private bool lla18pru;

  

       
        
        /// <summary>
        /// Both helpers are created with new for each instance, so two ClassXLMLIncent objects
        /// never share the same fc or c.
        /// </summary>
        private automlib.Classfechas1 fc = new automlib.Classfechas1();
        private automlib.Cautom c = new automlib.Cautom();

        /// <summary>
        /// The only string field with a non-empty starting value, so Verciongratis reads "Yes"
        /// until it is assigned.
        /// </summary>
        private string mmm1 = "Yes";

        /// <summary>
        /// The next fields back, in order, TSoftwareIdm, ipsdresss, TFormVersion,
        /// TipopreparadorEsp1ind2, IBA, cbasica, EFFechaHoradeRadicacion and TSoftwareVersion.
        /// </summary>
        private string softwareidm = "";
        private string demk19 = "";
        private string formversion = "";
        private string tmacolp = "";
        private string tmacolpXX = "";
        private string tmacolpXXf = "";
        private string tmacolpppkq5m = "";
        private string softwareversion = "";
       
      

        private int idrecirdnumerical;


        private bool  evidencia22;
        private bool evidencia20;

        private int conterntop;
        private int Gesequence;


        /// <summary>
        /// Accepts any int, including negative values and 0, because the setter stores value
        /// unchanged.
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
        /// A public field rather than a property, created once per instance. Because ArrayList
        /// stores object, entries of any type can be added and must be cast when read back. The
        /// field is not readonly, so a caller can replace the list or set it to null, and later
        /// users then see that new value.
        /// </summary>
        public System.Collections.ArrayList Erororslista = new System.Collections.ArrayList();

       
       

 
        public string Servidor
        {
            get
            {
                return servr;
            }
            set
            {
                servr = value;
            }
        }

          
        /// <summary>
        /// Holds the amount as text: nothing here parses it or checks it as a number, so "" and
        /// non-numeric strings are stored as given.
        /// </summary>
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
        /// Reads and writes lla2; it is false until set.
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
        /// Reads and writes lla8, not a field named after CH.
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


        /// <summary>
        /// Reads and writes lla6.
        /// </summary>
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
        /// Reads and writes valbool79, which starts as false.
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
         

        /// <summary>
        /// Reads and writes lla18.
        /// </summary>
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
        /// Reads and writes lla18pru, which starts as false.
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
         /// Reads and writes mmm1. For example, a new instance returns "Yes", and after
         /// Verciongratis = "No" it returns "No".
         /// </summary>
         public string Verciongratis
        {
            get { return mmm1; }
            set { mmm1 = value; }
        }

      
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
         /// <summary>
         /// Reads and writes demk19; the property name is lower-case, unlike the others.
         /// </summary>
         public string ipsdresss
         {
             get
             {
                 return demk19;
             }
             set
             {
                 demk19 = value;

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
         public string IBA
         {
             get
             {
                 return tmacolpXX;
             }
             set
             {
                 tmacolpXX = value;

             }
         }
         public string cbasica
         {
             get
             {
                 return tmacolpXXf;
             }
             set
             {
                 tmacolpXXf = value;

             }
         }
        
      /// <summary>
      /// The date and time are kept as a plain string; no format is applied or checked, so the
      /// getter returns exactly the text that was assigned.
      /// </summary>
      public string  EFFechaHoradeRadicacion
         {
             get
             {
                return tmacolpppkq5m;
           }
             set
             {
                 tmacolpppkq5m = value;

             }
         }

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

        

         /// <summary>
         /// These sequencer strings start as empty text, and no property reads or writes them.
         /// </summary>
         private string AnejoAsequencer = "";
         private string AnejoLsequencer = "";
         private string AnejoL1sequencer = "";
         private string AnejoL2sequencer = "";
         private string AnejoGsequencer = "";
         private string AnejoMsequencer = "";
         private string AnejoKsequencer = "";
         private string B1_Sequencechek = "";
         /// <summary>
         /// Starts as true, unlike the bool fields above, which start as false.
         /// </summary>
         private bool cualificayesno = true;
        
    }
}
