/*
 * Keeps the entries and settings a caller fills in before producing a return: one fixed 100-slot
 * string array per form or schedule, plus a few flags and text settings. Every property passes
 * straight through to its private field with no checks and no copying, so a getter hands out the
 * very array this object holds, and writes through it change this object's state. A setter
 * replaces the stored array outright, so its length and null slots become whatever the caller
 * passes. Nothing here enforces an order of setting values; each one keeps its default until it is
 * assigned.
 */
using System.Windows.Forms;
using System.Data.SqlClient;
using System.Drawing.Drawing2D;
using System.Security.Cryptography;
using Microsoft.Win32.SafeHandles;
using automlib;

namespace GarveMex
{
   partial class Class1040regu
    {

        /// <summary>
        /// Backs datasalidasyactivado and stays false until the property is assigned.
        /// </summary>
        private  bool valbool = false;
        public bool datasalidasyactivado
        {
            get { return valbool; }
            set { valbool = value; }
        }
        
        //pdfs
        private  string pdfgenerado;
        /// <summary>
        /// The text field behind pdf_generado has no initializer, so it reads as null, not an empty
        /// string, until something is assigned; the same holds for Direcion_Generar_pdf.
        /// </summary>
        public string pdf_generado
        {
            get { return pdfgenerado; }
            set { pdfgenerado = value; }
        }

        //Direcion_Generar_pdf
        private  string direciongenerarpdf;
        public string Direcion_Generar_pdf
        {
            get { return direciongenerarpdf; }
            set { direciongenerarpdf = value; }
        }


        //datasalida
        private automlib.Clasedata dt = new automlib.Clasedata();

        //servidor
        private  string servr = "";
        /// <summary>
        /// Starts as an empty string rather than null, unlike the two PDF text settings above.
        /// </summary>
        public string Servidor
        {
            get { return servr; }
            set { servr = value; }
        }


        //estudiantylsga
        private  bool valff = false;
        public bool Vercionestudiantyl
        {
            get { return valff; }
            set { valff = value; }
        }
        //anejosc
        private  string[] aneja = new string[100];
        public  string[] AnejoC
        {
            // Returns the stored array itself, so AnejoC[5] = "x" changes this object's own data,
            // and a caller holding the array sees later writes made through the property.
            get { return aneja; }
            set { aneja = value; }
        }
        //anejo116
        private  string[] aneja116 = new string[100];
        public  string[] Anejo116
        {
            get { return aneja116; }
            set { aneja116 = value; }
        }
        //anejos8812
        private  string[] aneja88 = new string[100];
        public  string[] Anejo8812
        {
            get { return aneja88; }
            set { aneja88 = value; }
        }
        //anejo879
        private  string[] aneja79 = new string[100];
        public  string[] Anejo8879
        {
            get { return aneja79; }
            set { aneja79 = value; }
        }
        //dataperson
        private  string[] aneja88gen = new string[100];
        /// <summary>
        /// Datas has its own array like the schedules, so filling a schedule never touches these
        /// slots.
        /// </summary>
        public  string[] Datas
        {
            get { return aneja88gen; }
            set { aneja88gen = value; }
        }
        //anejoa
        private  string[] ane = new string[100];
        public  string[] AnejoA
        {
            get { return ane; }
            set { ane = value; }
        }

        //aneb
        private  string[] anejaB = new string[100];
        public  string[] AnejoB
        {
            get { return anejaB; }
            set { anejaB = value; }
        }
        //ALTERNA
        private  string[] aneja61 = new string[100];
        public  string[] AnejoALTERNA
        {
            get { return aneja61; }
            set { aneja61 = value; }
        }
        //SE
        private  string[] aneja61s = new string[100];
        public  string[] AnejoSE
        {
            get { return aneja61s; }
            set { aneja61s = value; }
        }
        //anejo67
        private  string[] aneja67s320 = new string[100];
        public  string[] Anejo67
        {
            get { return aneja67s320; }
            set { aneja67s320 = value; }
        }

        //4868
        private  string[] aneja61s40 = new string[100];
        public  string[] Anejo4868
        {
            get { return aneja61s40; }
            set { aneja61s40 = value; }
        }
        //anejov
        private  string[] aneja61s40s = new string[100];
        public  string[] Anejovvvv
        {
            get { return aneja61s40s; }
            set { aneja61s40s = value; }
        }


        //1040
        private bool valff320 = false;
        /// <summary>
        /// Inverter is a plain bool, not an array like the form entries around it, and it starts
        /// false.
        /// </summary>
        public bool Inverter
        {
            get { return valff320; }
            set { valff320 = value; }
        }

        //8863encabezado
        private  string[] aneja61s40320 = new string[100];
        /// <summary>
        /// Anejo8863 and Anejo8863P are separate arrays, so filling one page leaves every slot of
        /// the other null.
        /// </summary>
        public  string[] Anejo8863
        {
            get { return aneja61s40320; }
            set { aneja61s40320 = value; }
        }
        
        //anejo8863 pagina 2
        private  string[] aneja61s40320p = new string[100];
        public  string[] Anejo8863P
        {
            get { return aneja61s40320p; }
            set { aneja61s40320p = value; }
        }

        //datasli
        private  string[] slis = new string[100];
        /// <summary>
        /// dataslis follows the same pattern: 100 null slots by default, returned by reference.
        /// </summary>
        public  string[] dataslis
        {
            get { return slis; }
            set { slis = value; }
        }

        //anejouno
        private string[] ane1 = new string[100];
        /// <summary>
        /// Anejouno through Anejoseis each hold their own 100-slot array, so the same index in two
        /// of them refers to different entries.
        /// </summary>
        public string[] Anejouno
        {
            get { return ane1; }
            set { ane1 = value; }
        }
        //anejodos
        private string[] ane12 = new string[100];
        public string[] Anejodos
        {
            get { return ane12; }
            set { ane12 = value; }
        }
        //anejotres
        private string[] ane123 = new string[100];
        public string[] Anejotres
        {
            get { return ane123; }
            set { ane123 = value; }
        }

        //anejocuatro
        private string[] ane1234 = new string[100];
        public string[] Anejocuatro
        {
            get { return ane1234; }
            set { ane1234 = value; }
        }

        //anejocinco
        private string[] ane12345 = new string[100];
        public string[] Anejocinco
        {
            get { return ane12345; }
            set { ane12345 = value; }
        }

        //anejoseis
        private string[] ane123456 = new string[100];
        public string[] Anejoseis
        {
            get { return ane123456; }
            set { ane123456 = value; }
        }

        //mfjuncionconyuge
        private bool wvalff = false;
        /// <summary>
        /// Defaults to false, so spouse filing stays off unless a caller sets it.
        /// </summary>
        public bool conyugeSy
        {
            get { return wvalff; }
            set { wvalff = value; }
        }
        //forzadocero
        private bool wvalffo = false;
        /// <summary>
        /// Also false by default; like the other flags, the class only stores it and never reads it
        /// itself.
        /// </summary>
        public bool formatosincero
        {
            get { return wvalffo; }
            set { wvalffo = value; }
        }

        
    }
}
