/*
 * Keeps settings in private fields behind plain get/set properties that have no validation or
 * logic, so a value read back is exactly the last one assigned. The properties don't depend on
 * each other and no call order is required; reading before assigning returns the field's default.
 */
using System.Windows.Forms;
using System.Drawing.Imaging;
using System.Drawing.Printing;
using automlib;
using System.Data.SqlClient;

namespace GarveMex
{
	public class ClassCrimnuevopdf1
    {
        bool valbool;
        bool valff;

        /// <summary>
        /// Unlike the other strings, this field has no initializer, so pdf_generado returns null
        /// until it is set.
        /// </summary>
        string pdfgenerado;

        bool valffF;
        int tipoplanilla;
        automlib.Clasedata dt = new automlib.Clasedata();
        /// <summary>
        /// This field starts as an empty string, as do servr and ano, so their properties never
        /// return null before they are assigned.
        /// </summary>
        string direciongenerarpdf = "";
        string servr = "";

        /// <summary>
        /// This array stays null until DataTopr is assigned, so readers must handle null.
        /// </summary>
        string[] ncis;

        /// <summary>
        /// The array starts with 40 entries, all false.
        /// </summary>
        bool[] idck = new bool[40];

        string ano = "";

        bool conyugeprimario;

        public ClassCrimnuevopdf1()
		{


		}

        public bool datasalidasyactivado
        {
            get
            { return this.valbool; }
            set
            { this.valbool = value; }
        }

        public bool Vercionestudiantyl
        {
            get
            { return this.valff; }
            set
            { this.valff = value; }
        }

        public string pdf_generado
        {
            get
            { return pdfgenerado; }
            set
            { this.pdfgenerado = value; }
        }

        public string Direcion_Generar_pdf
        {
            get
            { return direciongenerarpdf; }
            set
            { this.direciongenerarpdf = value; }

        }

        public int TipoPlanilla
        {
            get
            { return this.tipoplanilla; }
            set
            { this.tipoplanilla = value; }
        }

        public string Servidor
        {
            get
            { return this.servr; }
            set
            { this.servr = value; }

        }

        public string[] DataTopr
        {
            get
            { return this.ncis; }
            set
            { this.ncis = value; }
        }

        public bool BAsiootrue
        {
            get
            { return this.valffF; }
            set
            { this.valffF = value; }
        }

        /// <summary>
        /// The getter returns the array itself, so callers can change entries in place. The setter
        /// replaces it with no length check, so its length may no longer be 40.
        /// </summary>
        public bool[] Idck
        {
            get
            { return this.idck; }
            set
            { this.idck = value; }
        }

        public string Ano
        {
            get
            { return this.ano; }
            set
            { this.ano = value; }
        }

    }
}
