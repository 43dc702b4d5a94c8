/*
 * Holds strings, flags and string arrays that other code fills and reads through get/set
 * properties. The class computes nothing except two getters that add fixed text around a stored
 * value. Each array field starts as its own new array of null slots, but every setter replaces the
 * stored reference, so the array a caller passes in or reads out is the one held here. Changing
 * its elements changes this object's state. No property reads or calls another, so they can be set
 * and read in any order.
 */
using System;
using System.Windows.Forms;
using automlib;
using System.Drawing.Printing;
using System.Web.UI.WebControls;

namespace GarveMex
{
    public partial class Classincentivoindustria
    {
        /// <summary>
        /// servr, clien, direciongenerarpdf, c3p08520 and ano start as "", so their getters return
        /// an empty string before any set. pdfgenerado, valbool81 and valbool82 start as null
        /// instead.
        /// </summary>
        String servr = "";
        String clien = "";
        /// <summary>
        /// Every bool field stays false until its property is set.
        /// </summary>
        bool valbool;
        bool valff;
        string valbool81;
        string valbool82;
        string pdfgenerado;
        bool valbool85;
        string direciongenerarpdf = "";
        bool eee;
        bool cks12;
        bool cks11;
        bool cks5;
        bool cks10;
        bool cks169;

        Cautom c = new Cautom();
        Clasedata dt = new Clasedata();

        /// <summary>
        /// Each array is created once per instance with null elements. No code here checks a
        /// length, so a setter can install an array of any size, or null, which its getter then
        /// returns as is.
        /// </summary>
        string[] ban = new string[100];
        string[] ban84 = new string[100];
        string[] ban84bb = new string[100];
        /// <summary>
        /// DataBE is the only array sized 120, and no property exposes it.
        /// </summary>
        string[] DataBE = new string[120];
        string[] ee = new string[100];

        string[] an1 = new string[100];
        string[] an11 = new string[100];
        string[] an11x = new string[100];
        string[] an11xf = new string[100];
        string[] an11xfup = new string[100];
        string[] an2 = new string[100];
        string[] ban84bbpx4 = new string[100];
        string[] vars226leg1omega1x5 = new string[100];
        string[] vars226leg1omega1q5 = new string[100];
        string[] vars12 = new string[100];
        string[] vars13 = new string[100];
        string[] vars133 = new string[100];
        string[] vars134 = new string[100];
        string[] vars135 = new string[100];
        string[] vars136 = new string[100];
        string[] vars5 = new string[100];
        string[] vars11 = new string[100];
        string[] vars179 = new string[100];
        string[] vars1796 = new string[100];
        string[] vars17963 = new string[100];
        string c3p08520 = "";
        string ano = "";
        string[] an1v1 = new string[100];

        /// <summary>
        /// The constructor adds nothing, so an instance's state comes only from the field
        /// initializers until its properties are set.
        /// </summary>
        public Classincentivoindustria()
        {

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

        /// <summary>
        /// The getter and setter do not match. Set stores the raw value and get adds a label in
        /// front, so setting "123" reads back as "NUMERO DE CONFIRMACION 123". Passing that read
        /// value back into the setter would add the label twice. When the value was never set, the
        /// null field joins as empty text, giving the label with a trailing space.
        /// </summary>
        public string Eileconfirmacionnum
        {
            get { return "NUMERO DE CONFIRMACION " + valbool81; }
            set { valbool81 = value; }
        }

        /// <summary>
        /// This property has the same mismatch. Setting "X" reads back as "submission date:X
        /// FIRMADA ELECTRONICAMENTE", while an unset value leaves nothing between the colon and the
        /// space.
        /// </summary>
        public string EFFechaHoradeRadicacion
        {
            get { return "submission date:" + valbool82 + " FIRMADA ELECTRONICAMENTE"; }
            set { valbool82 = value; }
        }

        public string Clientid
        {
            get { return clien; }
            set { clien = value; }
        }

        /// <summary>
        /// This getter returns null until it is assigned, while Direcion_Generar_pdf below returns
        /// "" from the start.
        /// </summary>
        public string pdf_generado
        {
            get { return pdfgenerado; }
            set { pdfgenerado = value; }
        }
        public string Direcion_Generar_pdf
        {
            get { return direciongenerarpdf; }
            set { direciongenerarpdf = value; }
        }

        public bool EfileConfirmado
        {
            get { return valbool85; }
            set { valbool85 = value; }
        }

        /// <summary>
        /// The getter hands out the stored array itself, not a copy. A caller that edits its
        /// elements edits this object, and every other array property here works the same way.
        /// </summary>
        public string[] Bdatas
        {
            get { return ban; }
            set { ban = value; }
        }

        public string[] Bdatasc
        {
            get { return ban84; }
            set { ban84 = value; }
        }

        public string[] Bdatas1
        {
            get { return ban84bb; }
            set { ban84bb = value; }
        }

        public bool EE
        {
            get { return eee; }
            set { eee = value; }
        }

        public string[] Enombres
        {
            get { return ee; }
            set { ee = value; }
        }

        public string[] datas
        {
            get { return an1; }
            set { an1 = value; }
        }

        public string[] datasx
        {
            get { return an11; }
            set { an11 = value; }
        }

        public string[] datasX
        {
            get { return an11x; }
            set { an11x = value; }
        }

        public string[] datasAA
        {
            get { return an11xf; }
            set { an11xf = value; }
        }

        public string[] datasBB
        {
            get { return an11xfup; }
            set { an11xfup = value; }
        }

        public string[] datas2
        {
            get { return an2; }
            set { an2 = value; }
        }

        public string[] DataBT
        {
            get { return ban84bbpx4; }
            set { ban84bbpx4 = value; }
        }

        public string[] datasY
        {
            get { return vars226leg1omega1x5; }
            set { vars226leg1omega1x5 = value; }
        }
        public string[] datasY1
        {
            get { return vars226leg1omega1q5; }
            set { vars226leg1omega1q5 = value; }
        }

        /// <summary>
        /// CKBOD2 is backed by cks12 and CKBOD by cks11. The flags are linked to their fields by
        /// assignment, not by the digits in their names.
        /// </summary>
        public bool CKBOD2
        {
            get { return cks12; }
            set { cks12 = value; }
        }

        public string[] DataBD
        {
            get { return vars12; }
            set { vars12 = value; }
        }

        public bool CKBOD
        {
            get { return cks11; }
            set { cks11 = value; }
        }

        public string[] DataBD2
        {
            get { return vars13; }
            set { vars13 = value; }
        }

        public string[] DataBD3
        {
            get { return vars133; }
            set { vars133 = value; }
        }

        public string[] DataBD4
        {
            get { return vars134; }
            set { vars134 = value; }
        }

        public string[] DataBD5
        {
            get { return vars135; }
            set { vars135 = value; }
        }

        public string[] DataBD6
        {
            get { return vars136; }
            set { vars136 = value; }
        }

        public string[] DataA
        {
            get { return vars5; }
            set { vars5 = value; }
        }

        public bool CKBOA
        {
            get { return cks5; }
            set { cks5 = value; }
        }
        public string[] DataBC
        {
            get { return vars11; }
            set { vars11 = value; }
        }

        public bool CKBOC
        {
            get { return cks10; }
            set { cks10 = value; }
        }

        /// <summary>
        /// DataG, DataG1 and DataG3 are backed by three separate arrays, so setting one never
        /// affects the others.
        /// </summary>
        public string[] DataG
        {
            get { return vars179; }
            set { vars179 = value; }
        }
        public string[] DataG1
        {
            get { return vars1796; }
            set { vars1796 = value; }
        }
        public string[] DataG3
        {
            get { return vars17963; }
            set { vars17963 = value; }
        }

        public bool CKBOG
        {
            get { return cks169; }
            set { cks169 = value; }
        }

        /// <summary>
        /// Vercionp is backed by c3p08520 and starts as "". Ano below works the same way with ano.
        /// </summary>
        public string Vercionp
        {
            get { return c3p08520; }
            set { c3p08520 = value; }
        }
        public string Ano
        {
            get { return ano; }
            set { ano = value; }
        }



    }
}
