/*
 * Keeps ClassCrimnuevopdf1's settings in private fields exposed through public get/set properties,
 * which do no checks or other work on either access.
 */
using automlib;
using System.Web;
using iTextSharp.text;
using iTextSharp.text.html;
using iTextSharp.text.pdf;

namespace GarveMex
{
    public partial class ClassCrimnuevopdf1
    {
        private bool valbool;
        private bool valff;
        private string pdfgenerado;
        private int tipoplanilla;
        /// <summary>
        /// Created with each instance and exposed by no property.
        /// </summary>
        private Clasedata dt = new Clasedata();
        private string direciongenerarpdf = "";
        private string servr = "";
        private string[] ncis;
        /// <summary>
        /// Starts as forty false flags. Idck returns this same array, so writes through the getter
        /// change the instance's flags, and the setter swaps in the caller's array.
        /// </summary>
        private bool[] idck = new bool[40];
        private bool valffF;
        private string ano = "";
        /// <summary>
        /// requiereef starts true; the other three bool fields start false.
        /// </summary>
        private bool valffFhk = true;
        public bool datasalidasyactivado { get => valbool; set => valbool = value; }
        public bool Vercionestudiantyl { get => valff; set => valff = value; }
        public string pdf_generado { get => pdfgenerado; set => pdfgenerado = value; }
        public string Direcion_Generar_pdf { get => direciongenerarpdf; set => direciongenerarpdf = value; }
        public int TipoPlanilla { get => tipoplanilla; set => tipoplanilla = value; }
        public string Servidor { get => servr; set => servr = value; }
        /// <summary>
        /// Null until a caller sets it.
        /// </summary>
        public string[] DataTopr { get => ncis; set => ncis = value; }
        public bool BAsiootrue { get => valffF; set => valffF = value; }
        public bool[] Idck { get => idck; set => idck = value; }
        public string Ano { get => ano; set => ano = value; }
        public bool requiereef { get => valffFhk; set => valffFhk = value; }
    }
}
