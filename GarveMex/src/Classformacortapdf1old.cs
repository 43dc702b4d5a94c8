/*
 * Stores settings and report data for PDF generation as plain field-backed properties with no
 * logic of their own. Each getter returns its field and each setter overwrites it. Callers fill
 * these values before handing the object on.
 */
using System.Runtime.CompilerServices;
using System.Security.Principal;
using System.Windows.Forms;
namespace GarveMex
{
    public partial class Classformacortapdf1old
    {
		/// <summary>
		/// Every bool property here starts false until it is set.
		/// </summary>
		private bool valbool;
		public bool datasalidasyactivado
		{
		  get { return valbool;}
		  set { valbool = value;}
		}
		
		private bool valff;
		public bool Vercionestudiantyl
		{
		  get { return valff;}
		  set { valff = value;}
		}
		/// <summary>
		/// There is no initializer, so pdf_generado returns null until assigned, unlike Clientid,
		/// Direcion_Generar_pdf and Servidor, which start as empty strings.
		/// </summary>
		private string pdfgenerado;
		public string pdf_generado
		{
		  get { return pdfgenerado;}
		  set { pdfgenerado = value;}
		}

        private string clien = "";
        public string Clientid
        {
            get { return clien; }
            set { clien = value; }
        }
		
        /// <summary>
        /// Both objects are created once per instance at construction, and no property exposes
        /// them.
        /// </summary>
        private automlib.Cautom c = new automlib.Cautom();
        private automlib.Clasedata dt = new automlib.Clasedata();

        private string direciongenerarpdf = "";
        public string Direcion_Generar_pdf
        {
            get { return direciongenerarpdf; }
            set { direciongenerarpdf = value; }
        }

        private string servr = "";
        public string Servidor
        {
            get { return servr; }
            set { servr = value; }
        }
        
        
		/// <summary>
		/// This starts null, like pdf_generado.
		/// </summary>
		private string valbool89;
		public string EileHora
		{
		  get { return valbool89;}
		  set { valbool89 = value;}
		}
		
		/// <summary>
		/// There are ten flags, all false by default. The setter stores the caller's array itself,
		/// so its length may differ from ten, and later element changes through either reference
		/// are seen by both.
		/// </summary>
		private bool[] ck = new bool[10];
        
        public bool[] CKBO
        {
            get { return ck; }
            set { ck = value; }
        }
		private bool valbool10;
		public bool pagina4
		{
		  get { return valbool10;}
		  set { valbool10 = value;}
		}
		
		
        /// <summary>
        /// By default this holds 200 slots, all null. As with CKBO, assigning replaces the array
        /// reference rather than copying elements, so the sizes of 100 and 300 below are only
        /// defaults.
        /// </summary>
        private string[] cort = new string[200];
        public string[] Codatas
        {
            get { return cort; }
            set { cort = value; }
        }   
      private string[] cort2 = new string[100];
        public string[] Codatas2
        {
            get { return cort2; }
            set { cort2 = value; }
        }
        private string[] cort3 = new string[100];
        public string[] Codatas3
        {
            get { return cort3; }
            set { cort3 = value; }
        }
        private string[] cort4 = new string[100];
        public string[] Codatas4
        {
            get { return cort4; }
            set { cort4 = value; }
        }   
         private string[] cort5 = new string[300];
        public string[] Codatas5
        {
            get { return cort5; }
            set { cort5 = value; }
        }
		
		private bool ck111;
        public bool CKBOCO
        {
            get { return ck111; }
            set { ck111 = value; }
        }
		/// <summary>
		/// The same pattern gives CodatasCO, CodatasCOX, CodatasCOY and CodatasCOW 100 null slots
		/// each.
		/// </summary>
		private string[] cort16 = new string[100];
        public string[] CodatasCO
        {
            get { return cort16; }
            set { cort16 = value; }
        } 
		
		 private string[] F20 = new string[100];
        public string[] CodatasCOX
        {
            get { return F20; }
            set { F20 = value; }
        } 
		 private string[] F21 = new string[100];
        public string[] CodatasCOY
        {
            get { return F21; }
            set { F21 = value; }
        } 
 private string[] F22 = new string[100];
        public string[] CodatasCOW
        {
            get { return F22; }
            set { F22 = value; }
        } 
		
		private bool ck1112;
        public bool CKBOCO2
        {
            get { return ck1112; }
            set { ck1112 = value; }
        }
		
		
		private bool fxx;
		public bool UsarCO
		{
		  get { return fxx;}
		  set { fxx = value;}
		}
		
		
		/// <summary>
		/// emty is only a stored flag, and nothing here inspects the arrays to set it.
		/// </summary>
		private bool bl;
		public bool emty
		{
		  get { return bl;}
		  set { bl = value;}
		}
		
		private bool valboojl80;
		public bool Verciongratis
		{
		  get { return valboojl80;}
		  set { valboojl80 = value;}
		}
		
		private bool valbool15;
		public bool autoryefile
		{
		  get { return valbool15;}
		  set { valbool15 = value;}
		}
    }
}
