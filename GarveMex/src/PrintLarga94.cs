/*
 * Lets the preparer tick pages and schedules of a return, renders each selected group into PDFs,
 * and hands each finished file to AcroRd32.exe for preview or printing. All rendering happens in
 * one click handler. It reads the client's intro record and each ticked schedule's record through
 * the shared Cautom reader. Where data is missing or blank forms are wanted, it substitutes one
 * common blank record. It then sets flags on two generator objects and calls one render method per
 * group. Most boxes are cleared as they are consumed, so a second click renders only what was
 * ticked again. A separate auto-select pass ticks boxes for saved records that hold nonzero
 * amounts, and the caller must set the client id, server and e-file properties before either runs.
 */
using System;
using System.Drawing;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;
using System.Drawing.Printing;
using automlib;
namespace GarveMex
{
/// <summary>
/// Selection form whose public properties are inputs from the calling form; they are copied onto a
/// generator object just before each render call.
/// </summary>
public class PrintLarga94 : System.Windows.Forms.Form
{
		/// <summary>
		/// Set by the folder prompt and never reset to false, so once a folder is chosen every
		/// later click on this form keeps writing there even with the save box unticked.
		/// </summary>
		bool aDirectorio=false;
		/// <summary>
		/// Chosen folder with a backslash appended; when aDirectorio is true it replaces
		/// c.DirecionDataI as the output folder on every generator.
		/// </summary>
		string adondevaElPDF="";

/// <summary>
/// Shared reader behind every record load and existence check; it also supplies the default output
/// folder DirecionDataI and holds the encripta switch.
/// </summary>
automlib.Cautom c = new              automlib.Cautom();
/// <summary>
/// Supplies the record-name suffixes appended to Clientid and the DSP marker that is written into
/// blank records and searched for during auto-select.
/// </summary>
automlib.Clasedata dt = new                  automlib.Clasedata();
// variables que llegan de la forma principal
private bool valbool;

private bool valff = false;
private bool valbool80;
private string valbool81;
private string valbool82;
private string[] dataspublica;
/// <summary>
/// Passed as the last argument to most render calls; the click handler only ever assigns 0, which
/// is also its default.
/// </summary>
private int lenguaje;
public bool Vercioprofecinal = false;
/// <summary>
/// Copied onto moverA4, pagina2 and the list generator before their render calls; this form reads
/// it nowhere else.
/// </summary>
public bool datasalidasyactivado
{
get
{
return valbool;
}
set
{
valbool = value;
}
}

/// <summary>
/// Copied onto every generator alongside datasalidasyactivado.
/// </summary>
public bool Vercionestudiantyl
{
get
{
return valff;
}
set
{
valff = value;
}
}
/// <summary>
/// E-file status travels with Eileconfirmacionnum and EFFechaHoradeRadicacion to moverA4 only;
/// pagina2 never receives these three values.
/// </summary>
public bool EfileConfirmado
{
get
{
return valbool80;
}
set
{
valbool80 = value;
}
}
public string Eileconfirmacionnum
{
get
{
return valbool81;
}
set
{
valbool81 = value;
}
}
public string EFFechaHoradeRadicacion
{
get
{
return valbool82;
}
set
{
valbool82 = value;
}
}
private string clien = "";
/// <summary>
/// Prefix of every record key read here, so it must be set before the print button or auto-select
/// runs.
/// </summary>
public string Clientid
{
get
{
return clien;
}
set
{
clien = value;
}
}
private string servr = "";
/// <summary>
/// Passed with each key to the reader and copied onto the generators.
/// </summary>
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


// que se esta listando
private string planillaaimprimirse = "";// 0 planilla independiente 1 planilla para incorporacion 2
private int tipoprog;
public int syesIndi_1_siesCorp_2_otra_3
{
get
{
return tipoprog;
}
set
{
tipoprog = value;
}
}
private int tipoplanilla;
/// <summary>
/// Picks how the intro record is read: 1 and 3 use BinRecordLectorI, 2 uses BinRecordLector. Any
/// other value leaves infodatos as 20 nulls, which the null check then cannot catch. It is also
/// handed to the detail-list generator.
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
private int vall;
public int TipodeEstadoSituacion
{
get
{
return vall;
}
set
{
vall = value;
}
}
private string nombre = "";
private string ano = "";
/// <summary>
/// Copied onto moverA4 only for the extra-line renders, and onto the list generator.
/// </summary>
public string Ano
{
get
{
return ano;
}
set
{
ano = value;
}
}
// volarga del 2008 otras forma cortas
private bool valboojl80;
/// <summary>
/// Copied onto moverA4 for the long-form render and onto pagina2 for both short-form renders.
/// </summary>
public bool Verciongratis
{
get
{
return valboojl80;
}
set
{
valboojl80 = value;
}
}
/// <summary>
/// Left holding the last record name the detail-list loop tried.
/// </summary>
public string nombrearchivoaguardar = "";
// valirable temporal
private string temporal = "";
//informacion de la data
private string sessrvr = "";
public string Topesegurososial
{
get
{
return sessrvr;
}
set
{
sessrvr = value;
}
}
    public PrintLarga94()
	{
		// Builds the controls and wires the print button and the auto-select box. Auto-select does
		// not run on open, because its box starts unticked.
		InitializeComponent();
	}
private void PrintLarga94_Load(System.Object sender, System.EventArgs e)
{
}

/// <summary>
/// Renders in a fixed order: long form, schedule F pages with B2, schedule R, short form, short B2,
/// extra lines, then detail lists. Each group that produces a PDF builds and launches its own
/// viewer, so one click can open several Reader windows.
/// </summary>
private void button8_Click(object sender, System.EventArgs e)
{
       try
            {
                // forzando le evento
                System.Windows.Forms.Application.DoEvents();

                // forzando aparece la pantalla mostrando esperar
                FormFavorEsperer frmesp = new FormFavorEsperer();
                // The wait form shares this form's MDI parent, so it shows in the same container;
                // parar is called on it at the end.
                frmesp.MdiParent = this.MdiParent;
                frmesp.Show();

   //selecionando language de la forma

    if (checkBox113.Checked == true)
	{
	  folderBrowserDialog1.Description = "Favor de escoger le Folder para exportar los PDF's ";
	  // The dialog result is ignored. On cancel SelectedPath keeps its previous value, so
	  // cancelling after an earlier pick reuses that earlier folder.
	  folderBrowserDialog1.ShowDialog(this);

	  // With no folder ever picked, aDirectorio stays false and output stays in c.DirecionDataI.
	  if (folderBrowserDialog1.SelectedPath != "")
		{
	    aDirectorio = true;
	    adondevaElPDF = folderBrowserDialog1.SelectedPath;
	    // Example: picking folder P leaves adondevaElPDF as P followed by a backslash.
	    adondevaElPDF = adondevaElPDF+"\\";
		}

	}



        // checkBox24 and checkBox58 are created hidden; ticking 24 would force lenguaje to 0 and
        // clear 58.
        if (checkBox24.Checked == true)
			{lenguaje= 0;
             checkBox58.Checked=false;
			}
            //saca informacion de la forma
            // informacion guardada en
            string[] infodatos = new string[20];
          // encripta is forced false before the intro read and again after it. The dependants and
          // BN reads below reset it the same way.
          c.encripta = false;
             if (TipoPlanilla == 1)
                infodatos = c.BinRecordLectorI(Clientid + dt.Intro, Servidor);
            if (TipoPlanilla == 2)
                infodatos = c.BinRecordLector(Clientid + dt.Intro, Servidor);
            if (TipoPlanilla == 3)
                infodatos = c.BinRecordLectorI(Clientid + dt.Intro, Servidor);
            c.encripta = false;
			// The one blank record: 270 entries of four spaces each. Every substitution below
			// assigns this same instance, so a write through any holder, such as setting element
			// 0, is seen by every other holder for the rest of the click.
			string[] arraybasilo = new string[270];
			int infs;
			for (infs = 0; infs < arraybasilo.Length; infs++)
				arraybasilo[infs] = "    ";


			// In blank-forms mode the header loses client data too.
			if (checkBox59.Checked == true)
				{
                 
				infodatos = arraybasilo;
				}
				// A failed intro read falls back to the blank record.
				if (infodatos == null)
			infodatos = arraybasilo;
			// moverA4 renders the long form and its schedules, plus F, B2, R and the extra lines;
			// pagina2 renders the short form. Both are new on each click, so their flags do not
			// carry into the next click.
			ClasspdfFormalargaind moverA4 = new ClasspdfFormalargaind();
			Classformacortapdf1old pagina2 = new Classformacortapdf1old();
			pagina2.Clientid = Clientid;
			bool entroAlformal = false;
			// These three start as 100 nulls and reach FomaLargaPagina1 that way when neither
			// long-form page box is ticked.
			string[] datoslarga = new string[100];
			string[] datosanejoCO = new string[100];
			string[] datosanejoCO2 = new string[100];
			// Page 1 loads the main long-form record plus two CO records; each CO record falls
			// back to blank when missing.
			if (checkBox25.Checked == true)
			{
			entroAlformal = true;
		    datoslarga = c.BinRecordLectorI(Clientid+"94"+dt.FLarga, Servidor);
			datosanejoCO = c.BinRecordLectorI(Clientid + dt.FLargaco, Servidor);
			datosanejoCO2 = c.BinRecordLectorI(Clientid + dt.FLargaco2, Servidor);
			if (datosanejoCO == null)
				datosanejoCO = arraybasilo;
			if (datosanejoCO2 == null)
				datosanejoCO2 = arraybasilo;

            // Every schedule below follows one pattern: load its records, set the generator flag,
            // and clear the box so the selection is used once.
            moverA4.CKBO25 = true;
			checkBox25.Checked = false;
						if (checkBox59.Checked == true)
				{
				datoslarga = arraybasilo;
                datosanejoCO = arraybasilo;
                datosanejoCO2 = arraybasilo;
				}


			}
			// Page 2 reads the same key into datoslarga as page 1, so ticking both reads it twice.
			if (checkBox27.Checked == true)
			{
			datoslarga = c.BinRecordLectorI(Clientid + "94" + dt.FLarga, Servidor);
			if (datoslarga == null)
				datoslarga = arraybasilo;
			if (checkBox59.Checked == true)
				{
				datoslarga = arraybasilo;
				}
			entroAlformal = true;
			moverA4.CKBO27 = true;
			checkBox27.Checked = false;
			}
			if (checkBox1.Checked == true)
			{
            moverA4.Anejoa = c.BinRecordLectorI(Clientid + "94" + dt.AnejA, Servidor);
			moverA4.CKBO1 = true;
			entroAlformal = true;
			checkBox1.Checked = false;
			// Both a null result and blank-forms mode yield the shared blank record, so the
			// generator always gets a non-null array here.
			if (moverA4.Anejoa == null || checkBox59.Checked == true)
				moverA4.Anejoa = arraybasilo;
			}
			if (checkBox2.Checked == true)
			{
			// encripta is set false both before and after the dependants read, so later reads
			// still see it false.
			c.encripta = false;
			moverA4.A1dat = c.BinRecordLectorI(Clientid + dt.AnejDEP, Servidor);
			c.encripta = false;
			moverA4.CKBO2 = true;
			entroAlformal = true;
			checkBox2.Checked = false;
			if (moverA4.A1dat == null || checkBox59.Checked == true)
				moverA4.A1dat = arraybasilo;
			}
			if (checkBox3.Checked == true)
			{
			moverA4.Bdatas = c.BinRecordLectorI(Clientid + "94" + dt.AnejoB,Servidor);
			// B page 1 takes two records, and each falls back on its own; one can carry client
			// data while the other is blank.
			moverA4.Bdatas1 = c.BinRecordLectorI(Clientid + dt.AnejoBcb,Servidor);
			if (moverA4.Bdatas == null || checkBox59.Checked == true)
				moverA4.Bdatas = arraybasilo;
			if (moverA4.Bdatas1 == null || checkBox59.Checked == true)
				moverA4.Bdatas1 = arraybasilo;
			moverA4.CKBO3 = true;
			entroAlformal = true;
			checkBox3.Checked = false;
			}
			if (checkBox56.Checked == true)
			{
			moverA4.CKBO56 = true;
			entroAlformal = true;
			// B page 2 loads Bdatas2, and Bdatas21 goes through the same fallback test.
			moverA4.Bdatas2 = c.BinRecordLectorI(Clientid + "94" + dt.AnejoB2, Servidor);
			if (moverA4.Bdatas2 == null || checkBox59.Checked == true)
				moverA4.Bdatas2 = arraybasilo;
			if (moverA4.Bdatas21 == null || checkBox59.Checked == true)
				moverA4.Bdatas21 = arraybasilo;
			 checkBox56.Checked = false;
			}
			if (checkBox5.Checked == true)
			{

				// Schedule C uses a key without the "94" part, unlike B and B2 above.
				moverA4.Cdatas = c.BinRecordLectorI(Clientid + dt.AnejoC, Servidor);
			if (moverA4.Cdatas == null || checkBox59.Checked == true)
				moverA4.Cdatas = arraybasilo;
			moverA4.CKBO5 = true;
			entroAlformal = true;
			checkBox5.Checked = false;

			}
			if (checkBox4.Checked == true)
			{
			moverA4.Chdatas = c.BinRecordLectorI(Clientid + dt.AnejoCH,Servidor);
			if (moverA4.Chdatas == null || checkBox59.Checked == true)
				moverA4.Chdatas = arraybasilo;
			moverA4.CKBO4 = true;
			entroAlformal = true;
			checkBox4.Checked = false;
			}

			if (checkBox164.Checked == true)
			{
			moverA4.UsarCO = true;
			 // The four CO arrays fall back together, and the test looks at DatasCO alone. If
			 // DatasCO was read, the other three are passed exactly as read.
			 moverA4.DatasCO = c.BinRecordLectorI(Clientid+"94"+dt.AnejoCOL,Servidor);
             moverA4.CodatasCOW = c.BinRecordLectorI(Clientid+dt.AnejoCOW,Servidor);
             moverA4.CodatasCOY = c.BinRecordLectorI(Clientid+dt.AnejoCOY,Servidor);
             moverA4.CodatasCOX = c.BinRecordLectorI(Clientid+dt.AnejoCOX,Servidor);
             if (moverA4.DatasCO == null || checkBox59.Checked == true)
				{
				moverA4.DatasCO = arraybasilo;
                moverA4.CodatasCOW = arraybasilo;
                moverA4.CodatasCOY = arraybasilo;
                moverA4.CodatasCOX = arraybasilo;
				}
            moverA4.CO1 = true;
			entroAlformal = true;
			}
            // CO page 2 reads DatasCO again and sets CO2; with both CO boxes ticked the second
            // read replaces the first. Unlike most boxes, 164 and 165 stay ticked after the click.
            if (checkBox165.Checked == true)
			{
			moverA4.UsarCO = true;
			moverA4.DatasCO = c.BinRecordLectorI(Clientid+"94"+dt.AnejoCOL,Servidor);
			if (moverA4.DatasCO == null || checkBox59.Checked == true)
				{
				moverA4.DatasCO = arraybasilo;
				}
			moverA4.CO2 = true;
			entroAlformal = true;
			}
			if (checkBox6.Checked == true)
			{
				moverA4.CKBO6 = true;
			entroAlformal = true;
			// enviando datos
			moverA4.Ddatas = c.BinRecordLectorI(Clientid + dt.AnejoD,Servidor);
			moverA4.Ddatasi = c.BinRecordLectorI(Clientid + dt.AnejoDcb,Servidor);
			moverA4.Ddatasii = c.BinRecordLectorI(Clientid + dt.AnejoDp3,Servidor);
			if (moverA4.Ddatas == null || checkBox59.Checked == true)
				moverA4.Ddatas = arraybasilo;
			if (moverA4.Ddatasi == null || checkBox59.Checked == true)
				moverA4.Ddatasi = arraybasilo;
			if (moverA4.Ddatasii == null || checkBox59.Checked == true)
				moverA4.Ddatasii = arraybasilo;
			checkBox6.Checked = false;
			}
			if (checkBox31.Checked == true)
			{
			moverA4.CKBO31 = true;
			entroAlformal = true;
			// D page 2 reloads Ddatas with the same key as page 1.
			moverA4.Ddatas = c.BinRecordLectorI(Clientid + dt.AnejoD,Servidor);
			if (moverA4.Ddatas == null || checkBox59.Checked == true)
				moverA4.Ddatas = arraybasilo;
			// recoje el valor de la columna L de la pagina 2 de la d
			checkBox31.Checked = false;
			}
			if (checkBox7.Checked == true)
			{
				moverA4.CKBO7 = true;
			entroAlformal = true;
			// enviando datos
			moverA4.D1datas = c.BinRecordLectorI(Clientid + "94" + dt.AnejoD1,Servidor);
			moverA4.D1datasc = c.BinRecordLectorI(Clientid + "94"+ dt.AnejoD1cb,Servidor);
			if (moverA4.D1datas == null || checkBox59.Checked == true)
				moverA4.D1datas = arraybasilo;
			if (moverA4.D1datasc == null || checkBox59.Checked == true)
				moverA4.D1datasc = arraybasilo;
			checkBox7.Checked = false;
			}
			if (checkBox8.Checked == true)
			{
			moverA4.D2datas = c.BinRecordLectorI(Clientid + dt.AnejoD2,Servidor);
			if (moverA4.D2datas == null || checkBox59.Checked == true)
				moverA4.D2datas = arraybasilo;
			moverA4.CKBO8 = true;
			entroAlformal = true;
			checkBox8.Checked = false;
			}
			if (checkBox11.Checked == true)
			{
				          // G loads two records, each with its own fallback.
				          moverA4.Gdatas1  =c.BinRecordLectorI(Clientid+dt.AnejoGcb,Servidor);
							moverA4.Gdatas = c.BinRecordLectorI(Clientid + dt.AnejoG,Servidor);
			if (moverA4.Gdatas == null || checkBox59.Checked == true)
				moverA4.Gdatas = arraybasilo;
            if (moverA4.Gdatas1 == null || checkBox59.Checked == true)
				moverA4.Gdatas1 = arraybasilo;
			entroAlformal = true;
			moverA4.CKBO11 = true;
			checkBox11.Checked = false;
			}
			if (checkBox12.Checked == true)
			{
			   moverA4.Hdatas = c.BinRecordLectorI(Clientid + dt.AnejoH,Servidor);
			// A blank H record gets dt.DSP in element 0. Because the blank record is shared, this
			// writes element 0 of the array every other blank schedule and later group receives.
			// Example: ticking H with no saved H record leaves arraybasilo[0] equal to dt.DSP for
			// the rest of the click.
			if (moverA4.Hdatas == null || checkBox59.Checked == true)
				{moverA4.Hdatas = arraybasilo;
				moverA4.Hdatas[0] = dt.DSP;
				}
			entroAlformal = true;
			moverA4.CKBO12 = true;
			checkBox12.Checked = false;
			}
			if (checkBox13.Checked == true)
			{
				moverA4.CKBO13 = true;
			entroAlformal = true;
			moverA4.ILdatas = c.BinRecordLectorI(Clientid + "94" + dt.AnejoI,Servidor);
			if (moverA4.ILdatas == null || checkBox59.Checked == true)
				moverA4.ILdatas = arraybasilo;
			checkBox13.Checked = false;
			}
			if (checkBox35.Checked == true)
			{
			moverA4.ILdatas = c.BinRecordLectorI(Clientid + "94" + dt.AnejoI,Servidor);
			if (moverA4.ILdatas == null || checkBox59.Checked == true)
				{moverA4.ILdatas = arraybasilo;
				moverA4.emtyyy = true;
				}
			moverA4.CKBO35 = true;
			entroAlformal = true;
			checkBox35.Checked = false;
			}
			if (checkBox14.Checked == true)
			{
				moverA4.Jdatas = c.BinRecordLectorI(Clientid + dt.AnejoJ,Servidor);
			if (moverA4.Jdatas == null || checkBox59.Checked == true)
				{moverA4.Jdatas = arraybasilo;
				entroAlformal = true;
				moverA4.Jdatas[0] = dt.DSP;
				}
			moverA4.CKBO14 = true;
			entroAlformal = true;
			checkBox14.Checked = false;
			}
			if (checkBox15.Checked == true)
			{
				moverA4.Kdatas = c.BinRecordLectorI(Clientid + "94" + dt.AnejoK,Servidor);
			if (moverA4.Kdatas == null || checkBox59.Checked == true)
				{moverA4.Kdatas = arraybasilo;
				moverA4.Kdatas[0] = dt.DSP;
				}
			moverA4.CKBO15 = true;
			entroAlformal = true;
			checkBox15.Checked = false;
			}
			if (checkBox16.Checked == true)
			{
			moverA4.Ldatas = c.BinRecordLectorI(Clientid + "94" + dt.AnejoL,Servidor);
			if (moverA4.Ldatas == null || checkBox59.Checked == true)
				{moverA4.Ldatas = arraybasilo;
				entroAlformal = true;
				moverA4.Ldatas[0] = dt.DSP;
				}
			moverA4.CKBO16 = true;
			entroAlformal = true;
			checkBox16.Checked = false;
			}
			if (checkBox17.Checked == true)
			{
				moverA4.Mdatas = c.BinRecordLectorI(Clientid + "94" + dt.AnejoM,Servidor);
			if (moverA4.Mdatas == null || checkBox59.Checked == true)
				{moverA4.Mdatas = arraybasilo;
				moverA4.Mdatas[0] = dt.DSP;
				}
			moverA4.CKBO17 = true;
			entroAlformal = true;
			checkBox17.Checked = false;
			}
			if (checkBox18.Checked == true)
			{
				moverA4.Ndatas = c.BinRecordLectorI(Clientid + "94" + dt.AnejoN,Servidor);
			if (moverA4.Ndatas == null || checkBox59.Checked == true)
				{moverA4.Ndatas = arraybasilo;
				moverA4.Ndatas[0] = dt.DSP;
				}
			moverA4.CKBO18 = true;
			entroAlformal = true;
			checkBox18.Checked = false;
			}
			if (checkBox19.Checked == true)
			{
				moverA4.Odatas = c.BinRecordLectorI(Clientid + "94" + dt.AnejoO,Servidor);
			if (moverA4.Odatas == null || checkBox59.Checked == true)
				{moverA4.Odatas = arraybasilo;
				}
			moverA4.CKBO19 = true;
			entroAlformal = true;
			checkBox19.Checked = false;
			}
			if (checkBox20.Checked == true)
			{
			moverA4.Pdatas = c.BinRecordLectorI(Clientid + "94" + dt.AnejoP,Servidor);
			if (moverA4.Pdatas == null || checkBox59.Checked == true)
				{moverA4.Pdatas = arraybasilo;
				}
			moverA4.CKBO20 = true;
			entroAlformal = true;
			checkBox20.Checked = false;
			}
			if (checkBox145.Checked == true)
			{
                // T takes two records, each falling back separately, and one flag covers both.
                moverA4.Tdatas = c.BinRecordLectorI(Clientid + "94" + dt.AnejoT, Servidor);
                if (moverA4.Tdatas == null || checkBox59.Checked == true)
                { moverA4.Tdatas = arraybasilo;
                }
                moverA4.T2datas = c.BinRecordLectorI(Clientid + "94" + dt.AnejoT2, Servidor);
                if (moverA4.T2datas == null || checkBox59.Checked == true)
                {
                    moverA4.T2datas = arraybasilo;
                }
                entroAlformal = true;
			moverA4.CKBO145 = true;
			checkBox145.Checked = false;
			}
			// Any of the five depreciation boxes turns on the E group.
			bool Anexosextras = false;
			if (checkBox9.Checked == true)
				Anexosextras = true;
			if (checkBox40.Checked == true)
				Anexosextras = true;
			if (checkBox110.Checked == true)
				Anexosextras = true;
			if (checkBox112.Checked == true)
				Anexosextras = true;
			if (checkBox111.Checked == true)
				Anexosextras = true;
			if (Anexosextras)
			{
			entroAlformal = true;
			// Six slots that default to "1". Each ticked box puts its dt record name into a fixed
			// slot: K into 0, L into 1, M into 2, N into 3, the plain E into 4.
			string[] arraybasico = new string[6];
			arraybasico[0] = "1";
			arraybasico[1] = "1";
			arraybasico[2] = "1";
			arraybasico[3] = "1";
			arraybasico[4] = "1";
			arraybasico[5] = "1";
            if( checkBox111.Checked == true)
				arraybasico[0] = dt.AnejoEk; // valores cambiar sagun el anejo
            if (checkBox40.Checked == true)
				arraybasico[1] = dt.AnejoEl;
			if (checkBox110.Checked == true)
				arraybasico[2] = dt.AnejoEm;
			if (checkBox112.Checked == true)
				arraybasico[3] = dt.AnejoEn;
			if (checkBox9.Checked == true)
				arraybasico[4] = dt.AnejoE;
			// Blank forms put "2" in slot 5 and reset slots 0 to 4, so one blank E page prints.
			// Example: with L and plain E ticked the array is {"1", dt.AnejoEl, "1", "1",
			// dt.AnejoE, "1"}. With blank forms also ticked it becomes {"1", "1", "1", "1",
			// "1", "2"}.
			if (checkBox59.Checked == true)
			  //basico
			  {
			   arraybasico[5] = "2";
			   arraybasico[0] = "1";
			   arraybasico[1] = "1";
			   arraybasico[2] = "1";
			   arraybasico[3] = "1";
			   arraybasico[4] = "1";
			   }

			// The generator gets the blank record as arraytemporero and the slot array as
			// Enombres; EE switches the depreciation pages on.
			moverA4.arraytemporero=arraybasilo;
			moverA4.Enombres = arraybasico;
			moverA4.Clientid = Clientid;
			moverA4.EE = true;
            checkBox9.Checked = false;
            checkBox40.Checked = false;
            checkBox110.Checked = false;
            checkBox112.Checked = false;
            checkBox111.Checked = false;
            }
            	// One FomaLargaPagina1 call renders every long-form flag set above. Afterwards the
            	// file path is read from pdf_generado.
            	if (entroAlformal)
			{// arribillo si todo ha salido bien
			 moverA4.Clientid = Clientid;
             moverA4.basio = checkBox59.Checked;
             moverA4.Vercionestudiantyl=Vercionestudiantyl;
             moverA4.datasalidasyactivado=datasalidasyactivado;
		     // Output defaults to c.DirecionDataI and switches to the chosen folder when
		     // aDirectorio is true; the same override repeats before each render below.
		     moverA4.Direcion_Generar_pdf = c.DirecionDataI;
		     moverA4.Servidor = Servidor;
		     moverA4.Ano = Ano;
		     moverA4.EfileConfirmado = EfileConfirmado;
		     moverA4.EFFechaHoradeRadicacion = EFFechaHoradeRadicacion;
		     moverA4.Eileconfirmacionnum = Eileconfirmacionnum;
		     moverA4.Verciongratis = Verciongratis;
		     if (aDirectorio==true) {
		     moverA4.Direcion_Generar_pdf = adondevaElPDF;
		     }
		     string Parametros = "";
		     // The viewer launches only on true. A false result here shows no message, unlike the
		     // groups below.
		     if (moverA4.FomaLargaPagina1(datoslarga, infodatos, datosanejoCO, datosanejoCO2, lenguaje))
			 {
			   string pdffFile = "AcroRd32.exe";
			   // Preview passes the bare path. Print prefixes " /p ", Reader's print switch; for
			   // path P the argument is " /p P".
			   if (radioButton1.Checked)
			     Parametros = moverA4.pdf_generado;
			   else
			     Parametros = " /p " + moverA4.pdf_generado;

			   // The automlib launcher gets the Reader executable and the argument string. Every
			   // render block builds its own launcher.
			   automlib.lasador_de_programas concilador = new automlib.              lasador_de_programas(pdffFile, Parametros, true, "");


			   concilador.Launch();

			 }
			// fin de erroes
			}

			//salidas de anejos f y b
			bool estaImprimiendo = false;
			// F pages 1 to 3 and B2 share one AnejoFyB2 render. The F arrays start as the shared
			// blank record and are replaced only when their box is ticked.
			string[] infoF = arraybasilo;
			string[] infoF2 = arraybasilo;
			string[] infoF3 = arraybasilo;
			if (checkBox10.Checked == true)
			{
			infoF = c.BinRecordLectorI(Clientid+"94"+dt.AnejoF,Servidor);
			if (checkBox59.Checked == true || infoF == null)
				{infoF = arraybasilo;
				   infoF[0] = dt.DSP;
				}
			// checkBox10 is cleared only after the render below, not here.
			moverA4.FF = true;
			estaImprimiendo = true;
			}
            if (checkBox33.Checked == true)
			{
			checkBox33.Checked = false;
			infoF2 = c.BinRecordLectorI(Clientid+"94"+dt.AnejoFp2,Servidor);
			if (checkBox59.Checked == true || infoF2 == null)
				{infoF2 = arraybasilo;
				   infoF2[0] = dt.DSP;
				}
			moverA4.FF2 = true;
			estaImprimiendo = true;
			}
			if (checkBox34.Checked == true)
			{
			checkBox34.Checked = false;
			infoF3 = c.BinRecordLectorI(Clientid+"94"+dt.AnejoFp3,Servidor);
			if (checkBox59.Checked == true || infoF3 == null)
				{infoF3 = arraybasilo;
				  infoF3[0] = dt.DSP;
				}
			moverA4.FF3 = true;
			estaImprimiendo = true;
			}
			// anejo blindado
			if (checkBox183.Checked == true)
			{
			// encripta is reset false around the BN read, as for the dependants.
			c.encripta = false;
			moverA4.BNdatas =c.BinRecordLectorI(Clientid+dt.AnejoBN,Servidor);
			c.encripta = false;
			if (moverA4.BNdatas == null || checkBox59.Checked == true)
				moverA4.BNdatas = arraybasilo;
			moverA4.AnejoB2 = true;
			estaImprimiendo = true;
			checkBox183.Checked = false;
			}
			// final de anejo blindado
			if (estaImprimiendo)
			{
			 moverA4.Clientid = Clientid;
             moverA4.Vercionestudiantyl=Vercionestudiantyl;
             moverA4.datasalidasyactivado=datasalidasyactivado;
		     moverA4.Direcion_Generar_pdf = c.DirecionDataI;
		     moverA4.Servidor = Servidor;
		     moverA4.EfileConfirmado = EfileConfirmado;
		     moverA4.EFFechaHoradeRadicacion = EFFechaHoradeRadicacion;
		     moverA4.Eileconfirmacionnum = Eileconfirmacionnum;
		     if (aDirectorio==true) {
		     moverA4.Direcion_Generar_pdf = adondevaElPDF;
		     }
		     string  Parametros = "";
             // On false the message suggests Reader has the file open. The click then goes on to
             // the next group.
             if (moverA4.AnejoFyB2(infoF, infoF2, infoF3, infodatos, lenguaje))
			  {
			  string pdffFile = "AcroRd32.exe";
			   if (radioButton1.Checked)
			    Parametros = moverA4.pdf_generado;
			   else
			    Parametros = " /p " + moverA4.pdf_generado;
			   automlib.lasador_de_programas concilador = new automlib.              lasador_de_programas(pdffFile, Parametros, true, "");

			   concilador.Launch();
			  }
			  else
			  System.Windows.Forms.MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo "+ moverA4.pdf_generado +" abierto, \n verificar y intentar de nuevo.??");

			checkBox10.Checked = false;
			}

			if (checkBox23.Checked == true)
			{
		     // Schedule R renders alone through AnejoRcorrejido, with the header record.
		     string[] infoR = c.BinRecordLectorI(Clientid+dt.AnejoR,Servidor);
		     if (infoR == null || checkBox59.Checked == true)
				{
				infoR = arraybasilo;
				infoR[0] = dt.DSP;
				}
		     moverA4.datasalidasyactivado=datasalidasyactivado;
		     moverA4.Direcion_Generar_pdf = c.DirecionDataI;
		     moverA4.Vercionestudiantyl = Vercionestudiantyl;
		     moverA4.EfileConfirmado = EfileConfirmado;
		     moverA4.EFFechaHoradeRadicacion = EFFechaHoradeRadicacion;
		     moverA4.Eileconfirmacionnum = Eileconfirmacionnum;
		     if (aDirectorio==true) {
		     moverA4.Direcion_Generar_pdf = adondevaElPDF;
		     }
		     string  Parametros = "";
		     if (moverA4.AnejoRcorrejido(infoR, infodatos, lenguaje))
		      {
		      string pdffFile = "AcroRd32.exe";
		       if (radioButton1.Checked)
		        Parametros = moverA4.pdf_generado;
		       else
		        Parametros = " /p " + moverA4.pdf_generado;
		       automlib.lasador_de_programas concilador = new automlib.              lasador_de_programas(pdffFile, Parametros, true, "");

		       concilador.Launch();
		      }
		      else
		        System.Windows.Forms.MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + moverA4.pdf_generado + " abierto, \n verificar y intentar de nuevo.??");

		    checkBox23.Checked = false;
			}
			// Any of these boxes triggers one FomaCorta1 render on pagina2. All of them are
			// created hidden, so only code, such as auto-select, can tick them.
			bool esladejave = false;
			if (checkBox26.Checked == true)
				esladejave = true;
			if (checkBox28.Checked == true)
				esladejave = true;
			if (checkBox29.Checked == true)
				esladejave = true;
			if (checkBox188.Checked == true)
				esladejave = true;
			if (checkBox37.Checked == true)
				esladejave = true;
			if (checkBox44.Checked == true)
				esladejave = true;
			if (checkBox38.Checked == true)
				esladejave = true;
			if (checkBox39.Checked == true)
				esladejave = true;
			if (checkBox45.Checked == true)
				esladejave = true;
            if (checkBox162.Checked == true)
				esladejave = true;
            if (checkBox163.Checked == true)
				esladejave = true;
			if (esladejave)
			{
				if (checkBox26.Checked == true)
				{// pagina 1 de cor
				// Box to CKBO slot: 26 to 1, 28 to 2, 188 to 3, 37 to 4, 44 to 5, 38 to 6, 39 to
				// 7, 45 to 8. Box 29 sets pagina4 instead.
				pagina2.CKBO[1] = true;
				checkBox26.Checked = false;
				}
				if (checkBox28.Checked == true)
				{
				pagina2.CKBO[2] = true;
				checkBox28.Checked = false;
				}
				if (checkBox188.Checked == true)
				{
				pagina2.CKBO[3] = true;
				checkBox188.Checked = false;

				if (checkBox59.Checked == false)
				_ = pagina2.Codatas;

				}
				if (checkBox29.Checked == true)
				{
				pagina2.pagina4 = true;
                checkBox29.Checked = false;
				}
				if (checkBox37.Checked == true)
				{
				pagina2.CKBO[4] = true;
				checkBox37.Checked = false;
				pagina2.Codatas2 = c.BinRecordLectorI(Clientid+dt.AnejA1,Servidor);
				if (checkBox59.Checked == true || pagina2.Codatas2 == null)
					pagina2.Codatas2 = arraybasilo;
				}
				if (checkBox44.Checked == true)
				{
				pagina2.CKBO[5] = true;
				checkBox44.Checked = false;
					 pagina2.Codatas3 = c.BinRecordLectorI(Clientid+dt.AnejoCH,Servidor);
				if (checkBox59.Checked == true || pagina2.Codatas3 == null)
					pagina2.Codatas3 = arraybasilo;

				}
				if (checkBox38.Checked == true)
				{
				pagina2.CKBO[6] = true;
				checkBox38.Checked = false;
				// Envío de datos pagina 2
				pagina2.Codatas4 = c.BinRecordLectorI(Clientid+dt.AnejoH,Servidor);
                // A blank H record is marked with dt.DSP in element 0 of the shared array, as in
                // the long-form group.
                if (checkBox59.Checked == true || pagina2.Codatas4 == null)
					{pagina2.Codatas4 = arraybasilo;
					pagina2.Codatas4[0] = dt.DSP;
					}
				}
				if (checkBox39.Checked == true)
				{
				pagina2.CKBO[7] = true;
				checkBox39.Checked = false;
				pagina2.Codatas5 = c.BinRecordLectorI(Clientid+dt.AnejoI,Servidor);
				if (checkBox59.Checked == true || pagina2.Codatas5 == null)
					pagina2.Codatas5 = arraybasilo;
				}
				if (checkBox45.Checked == true)
				{
				pagina2.CKBO[8] = true;
				checkBox45.Checked = false;
				// Reads the same Codatas5 key as box 39, and also sets emty when it fell back to
				// blank.
				pagina2.Codatas5 = c.BinRecordLectorI(Clientid+dt.AnejoI,Servidor);
				if (checkBox59.Checked == true || pagina2.Codatas5 == null)
					{pagina2.Codatas5 = arraybasilo;
                    pagina2.emty = true;
					}
				}
				if (checkBox162.Checked == true)
				{
				pagina2.UsarCO = true;
				pagina2.CKBOCO = true;
				checkBox162.Checked = false;
				 pagina2.CodatasCO = c.BinRecordLectorI(Clientid+dt.AnejoCO,Servidor);
				 pagina2.CodatasCOW = c.BinRecordLectorI(Clientid+dt.AnejoCOW,Servidor);
				 pagina2.CodatasCOY = c.BinRecordLectorI(Clientid+dt.AnejoCOY,Servidor);
				 pagina2.CodatasCOX = c.BinRecordLectorI(Clientid+dt.AnejoCOX,Servidor);
				// The four CO holders all point at the one blank array. The four writes to element
				// 0 therefore set the same slot, and emty records the fallback.
				if (checkBox59.Checked == true || pagina2.CodatasCO == null)
					{pagina2.CodatasCO = arraybasilo;
					pagina2.CodatasCOW = arraybasilo;
					pagina2.CodatasCOY = arraybasilo;
					pagina2.CodatasCOX = arraybasilo;
                    // marcando uno vacion por algun sitio
                    pagina2.emty = true;
				 	pagina2.CodatasCO[0]="";
				 	pagina2.CodatasCOW[0]="";
				 	pagina2.CodatasCOY[0]="";
				 	pagina2.CodatasCOX[0]="";
					}
				}
				if (checkBox163.Checked == true)
				{
				pagina2.UsarCO = true;
				pagina2.CKBOCO2 = true;
				checkBox163.Checked = false;
				 pagina2.CodatasCO = c.BinRecordLectorI(Clientid+dt.AnejoCO,Servidor);
				if (checkBox59.Checked == true || pagina2.CodatasCO == null)
				{
					pagina2.CodatasCO = arraybasilo;
					pagina2.emty = true;
					 pagina2.CodatasCO[0]="";
				}
				}

				// pagina2 gets these settings but none of the e-file fields.
				pagina2.Verciongratis = Verciongratis;
				pagina2.Vercionestudiantyl = Vercionestudiantyl;
				pagina2.datasalidasyactivado=datasalidasyactivado;
				pagina2.Direcion_Generar_pdf = c.DirecionDataI;
				if (aDirectorio==true) {
				pagina2.Direcion_Generar_pdf = adondevaElPDF;
				}
				string Parametros = "";
				pagina2.Servidor = Servidor;
				pagina2.Ano = Ano;
				// The blank-forms flag goes to FomaCorta1 directly, in addition to the blank
				// arrays.
				if (pagina2.FomaCorta1(infodatos, checkBox59.Checked, lenguaje))
				{
				string pdffFile = "AcroRd32.exe";
				if (radioButton1.Checked)
				Parametros = pagina2.pdf_generado;
				else
				Parametros = " /p " + pagina2.pdf_generado;

				automlib.lasador_de_programas concilador = new automlib.lasador_de_programas(pdffFile, Parametros, true, "");

				concilador.Launch();
				}
				else
				System.Windows.Forms.MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo "+ pagina2.pdf_generado +" abierto, \n verificar y intentar de nuevo.??");



			}
			// Renders separately on the same pagina2 object, so CKBO flags and data set in the
			// short-form block still hold during FomaCortaAnchos.
			if (checkBox224.Checked == true)
				{
				pagina2.Verciongratis = Verciongratis;
				pagina2.Vercionestudiantyl = Vercionestudiantyl;
				pagina2.datasalidasyactivado=datasalidasyactivado;
				pagina2.Direcion_Generar_pdf = c.DirecionDataI;
				if (aDirectorio==true) {
				pagina2.Direcion_Generar_pdf = adondevaElPDF;
				}

				string Parametros = "";
				pagina2.Servidor = Servidor;
				if (pagina2.FomaCortaAnchos(infodatos, checkBox59.Checked, lenguaje))
				{
				string pdffFile = "AcroRd32.exe";
				if (radioButton1.Checked)
				Parametros = pagina2.pdf_generado;
				else
				Parametros = " /p " + pagina2.pdf_generado;

				automlib.lasador_de_programas concilador = new automlib.lasador_de_programas(pdffFile, Parametros, true, "");

				concilador.Launch();
				}
				else
				System.Windows.Forms.MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo "+ pagina2.pdf_generado +" abierto, \n verificar y intentar de nuevo.??");


				checkBox224.Checked = false;
				}

			if (checkBox32.Checked == true)
			{
				if (c.chekeaexitefile(Clientid + dt.LineaX,Servidor) )
				{
				string[] datoslineasX = c.BinRecordLector(Clientid + dt.LineaX,Servidor);
				if (checkBox59.Checked)
				{
				datoslineasX = arraybasilo;
				}
				if (datoslineasX == null)
				datoslineasX = arraybasilo;
				moverA4.Vercionestudiantyl = Vercionestudiantyl;
				moverA4.datasalidasyactivado=datasalidasyactivado;
				moverA4.EfileConfirmado = EfileConfirmado;
				moverA4.EFFechaHoradeRadicacion = EFFechaHoradeRadicacion;
				moverA4.Eileconfirmacionnum = Eileconfirmacionnum;
				moverA4.Ano = Ano;
				string Parametros = "";
				moverA4.Direcion_Generar_pdf = c.DirecionDataI;
				if (aDirectorio==true) {
				moverA4.Direcion_Generar_pdf = adondevaElPDF;
				}
				// The third argument is 0 in every call. The fourth is the record's position: 0
				// for LineaX up to 6 for LineaX6.
				if (moverA4.Lineaextrad_Individuo_f(datoslineasX, infodatos, 0, 0))
				{
				string pdffFile = "AcroRd32.exe";
				if (radioButton1.Checked)
				Parametros = moverA4.pdf_generado;
				else
				Parametros = " /p " + moverA4.pdf_generado;

				automlib.lasador_de_programas concilador = new automlib.lasador_de_programas(pdffFile, Parametros, true, "");


				concilador.Launch();
				}
			  else
			  {
				 System.Windows.Forms.MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo "+ moverA4.pdf_generado +" abierto, \n verificar y intentar de nuevo.??");
			  }

				}

				if (c.chekeaexitefile(Clientid + dt.LineaX1, Servidor))
				{
				// Reuses datoslarga, overwriting the long-form record; the long-form render has
				// already run above.
				datoslarga = c.BinRecordLector(Clientid + dt.LineaX1, Servidor);
				if (checkBox59.Checked)
				{
				datoslarga = arraybasilo;
				}
				if (datoslarga == null)
				datoslarga = arraybasilo;
				moverA4.Vercionestudiantyl = Vercionestudiantyl;
				moverA4.EfileConfirmado = EfileConfirmado;
				moverA4.EFFechaHoradeRadicacion = EFFechaHoradeRadicacion;
				moverA4.Eileconfirmacionnum = Eileconfirmacionnum;
				moverA4.datasalidasyactivado=datasalidasyactivado;
				moverA4.Ano = Ano;
				string Parametros = "";
				moverA4.Direcion_Generar_pdf = c.DirecionDataI;
				if (aDirectorio==true) {
				moverA4.Direcion_Generar_pdf = adondevaElPDF;
				}
				if (moverA4.Lineaextrad_Individuo_f(datoslarga, infodatos, 0, 1))
				{
				string pdffFile = "AcroRd32.exe";
				if (radioButton1.Checked)
				Parametros = moverA4.pdf_generado;
				else
				Parametros = " /p " + moverA4.pdf_generado;

				automlib.lasador_de_programas concilador = new automlib.lasador_de_programas(pdffFile, Parametros, true, "");


				concilador.Launch();
				}
				else
				{
				System.Windows.Forms.MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo "+ moverA4.pdf_generado +" abierto, \n verificar y intentar de nuevo.??");
				}

				}



				if (c.chekeaexitefile(Clientid + dt.LineaX2, Servidor) )
				{
				string[] datoslineasX = c.BinRecordLector(Clientid + dt.LineaX2, Servidor);
				if (checkBox59.Checked)
				{
				datoslineasX = arraybasilo;
				}
				if (datoslineasX == null)
				datoslineasX = arraybasilo;
				moverA4.Vercionestudiantyl = Vercionestudiantyl;
				moverA4.EfileConfirmado = EfileConfirmado;
				moverA4.EFFechaHoradeRadicacion = EFFechaHoradeRadicacion;
				moverA4.Eileconfirmacionnum = Eileconfirmacionnum;
				moverA4.datasalidasyactivado=datasalidasyactivado;
				moverA4.Ano = Ano;
				string Parametros = "";
				moverA4.Direcion_Generar_pdf = c.DirecionDataI;
				if (aDirectorio==true) {
				moverA4.Direcion_Generar_pdf = adondevaElPDF;
				}
				if (moverA4.Lineaextrad_Individuo_f(datoslineasX, infodatos, 0, 2))
				{
				string pdffFile = "AcroRd32.exe";
				if (radioButton1.Checked)
				Parametros = moverA4.pdf_generado;
				else
				Parametros = " /p " + moverA4.pdf_generado;

				automlib.lasador_de_programas concilador = new automlib.lasador_de_programas(pdffFile, Parametros, true, "");

				concilador.Launch();
				}
			   else
			   {
				 System.Windows.Forms.MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo "+ moverA4.pdf_generado +" abierto, \n verificar y intentar de nuevo.??");
			  }
				}

			   if (c.chekeaexitefile(Clientid + dt.LineaX3, Servidor) )
				{
				string[] jjj = c.BinRecordLector(Clientid + dt.LineaX3, Servidor);
				if (checkBox59.Checked)
				{
				jjj = arraybasilo;
				}
				if (jjj == null)
				jjj = arraybasilo;
				moverA4.Vercionestudiantyl = Vercionestudiantyl;
				moverA4.EfileConfirmado = EfileConfirmado;
				moverA4.EFFechaHoradeRadicacion = EFFechaHoradeRadicacion;
				moverA4.Eileconfirmacionnum = Eileconfirmacionnum;
				moverA4.datasalidasyactivado=datasalidasyactivado;
				moverA4.Ano = Ano;
				string Parametros = "";
				moverA4.Direcion_Generar_pdf = c.DirecionDataI;
				if (aDirectorio==true) {
				moverA4.Direcion_Generar_pdf = adondevaElPDF;
				}
				if (moverA4.Lineaextrad_Individuo_f(jjj, infodatos, 0, 3))
				{
				string pdffFile = "AcroRd32.exe";
				if (radioButton1.Checked)
				Parametros = moverA4.pdf_generado;
				else
				Parametros = " /p " + moverA4.pdf_generado;

				automlib.lasador_de_programas concilador = new automlib.lasador_de_programas(pdffFile, Parametros, true, "");

				concilador.Launch();
				}
			   else
			   {
                   System.Windows.Forms.MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + moverA4.pdf_generado + " abierto, \n verificar y intentar de nuevo.??");
			  	}

				}




				if (c.chekeaexitefile(Clientid + dt.LineaX4, Servidor) )
				{
				string[] datoslineasX = c.BinRecordLector(Clientid + dt.LineaX4, Servidor);
				if (checkBox59.Checked)
				{
				datoslineasX = arraybasilo;
				}
				if (datoslineasX == null)
				datoslineasX = arraybasilo;
				moverA4.Vercionestudiantyl = Vercionestudiantyl;
				moverA4.EfileConfirmado = EfileConfirmado;
				moverA4.EFFechaHoradeRadicacion = EFFechaHoradeRadicacion;
				moverA4.Eileconfirmacionnum = Eileconfirmacionnum;
				moverA4.datasalidasyactivado=datasalidasyactivado;
				moverA4.Ano = Ano;
				string Parametros = "";
				moverA4.Direcion_Generar_pdf = c.DirecionDataI;
				if (aDirectorio==true) {
				moverA4.Direcion_Generar_pdf = adondevaElPDF;
				}
				if (moverA4.Lineaextrad_Individuo_f(datoslineasX, infodatos, 0, 4))
				{
				string pdffFile = "AcroRd32.exe";
				if (radioButton1.Checked)
				Parametros = moverA4.pdf_generado;
				else
				Parametros = " /p " + moverA4.pdf_generado;

				automlib.lasador_de_programas concilador = new automlib.lasador_de_programas(pdffFile, Parametros, true, "");

				concilador.Launch();
				}
				else
				{
				System.Windows.Forms.MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo "+ moverA4.pdf_generado +" abierto, \n verificar y intentar de nuevo.??");
				}

				}


			    if (c.chekeaexitefile(Clientid + dt.LineaX5, Servidor) )
				{
				string[] datoslineasX = c.BinRecordLector(Clientid + dt.LineaX5, Servidor);
				if (checkBox59.Checked)
				{
				datoslineasX = arraybasilo;
				}
				if (datoslineasX == null)
				datoslineasX = arraybasilo;
				moverA4.EfileConfirmado = EfileConfirmado;
				moverA4.EFFechaHoradeRadicacion = EFFechaHoradeRadicacion;
				moverA4.Eileconfirmacionnum = Eileconfirmacionnum;
				moverA4.Vercionestudiantyl = Vercionestudiantyl;
				moverA4.datasalidasyactivado=datasalidasyactivado;
				moverA4.Ano = Ano;
				string Parametros = "";
				moverA4.Direcion_Generar_pdf = c.DirecionDataI;
				if (aDirectorio==true) {
				moverA4.Direcion_Generar_pdf = adondevaElPDF;
				}
				if (moverA4.Lineaextrad_Individuo_f(datoslineasX, infodatos, 0, 5))
				{
				string pdffFile = "AcroRd32.exe";
				if (radioButton1.Checked)
				Parametros = moverA4.pdf_generado;
				else
				Parametros = " /p " + moverA4.pdf_generado;

				automlib.lasador_de_programas concilador = new automlib.lasador_de_programas(pdffFile, Parametros, true, "");


				concilador.Launch();
				}
				else
				{
				System.Windows.Forms.MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo "+ moverA4.pdf_generado +" abierto, \n verificar y intentar de nuevo.??");
			}

			}

			   if (c.chekeaexitefile(Clientid + dt.LineaX6, Servidor) )
			   {
			   string[] datoslineasX = c.BinRecordLector(Clientid + dt.LineaX6, Servidor);
			   if (checkBox59.Checked)
				{
				datoslineasX = arraybasilo;
				}
				if (datoslineasX == null)
				datoslineasX = arraybasilo;
			   moverA4.Vercionestudiantyl = Vercionestudiantyl;
			   moverA4.EfileConfirmado = EfileConfirmado;
			   moverA4.EFFechaHoradeRadicacion = EFFechaHoradeRadicacion;
			   moverA4.Eileconfirmacionnum = Eileconfirmacionnum;
			   moverA4.Ano = Ano;
			   moverA4.datasalidasyactivado=datasalidasyactivado;
			   string Parametros = "";
			   moverA4.Direcion_Generar_pdf = c.DirecionDataI;
			   if (aDirectorio==true) {
			   moverA4.Direcion_Generar_pdf = adondevaElPDF;
			   }
			   if (moverA4.Lineaextrad_Individuo_f(datoslineasX, infodatos, 0, 6))
				{
				string pdffFile = "AcroRd32.exe";
				if (radioButton1.Checked)
				Parametros = moverA4.pdf_generado;
				else
				Parametros = " /p " + moverA4.pdf_generado;

				automlib.lasador_de_programas concilador = new automlib.lasador_de_programas(pdffFile, Parametros, true, "");

				concilador.Launch();
				}
				else
				{
				System.Windows.Forms.MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo "+ moverA4.pdf_generado +" abierto, \n verificar y intentar de nuevo.??");
				}
				}


			 	// The box is cleared only after all seven record checks.
			 	checkBox32.Checked = false;
			}
			if (checkBox53.Checked == true)
			{
				// Detail lists: every named record found is flattened into one string array and
				// rendered by a single Listagenerica call.
				System.Collections.ArrayList listascompletas = new System.Collections.ArrayList();
				string[] nombres = new string[20];
				// Fixed record-name suffixes. listb.amf sits in slots 1 and 3, so its rows are
				// appended twice.
				nombres[0] = "list1fl.amf";
				nombres[1] = "listb.amf";
				nombres[2] = "listb1.amf";
				nombres[3] = "listb.amf";
				nombres[4] = "listbp2.amf";
				nombres[5] = "lid.amf";
				nombres[6] = "lid2.amf";
				nombres[7] = "lid3.amf";
				nombres[8] = "listdp3.amf";
				nombres[9] = "listdp4.amf";
				nombres[10] = "listk.amf";
				nombres[11] = "list1k.amf";
				nombres[12] = "lsl.amf";
				nombres[13] = "lsl2.amf";
				nombres[14] = "lism.amf";
				nombres[15] = "lism2.amf";
				nombres[16] = "lisN.amf";
				nombres[17] = "lisN2.amf";

				int x, y;
				// Goes over all 20 slots; a slot whose read returns null adds nothing.
				for (x = 0; x < 20; x++)
				{
					printDocument1.DefaultPageSettings.Landscape = false;

					nombrearchivoaguardar = nombres[x];
					datoslarga = c.BinRecordLectorI(Clientid + nombrearchivoaguardar,Servidor);
					if (datoslarga != null)
					{
						for (y = 0; y < datoslarga.Length; y++)
						{
							// Empty entries become a single space before being added; a record
							// {"A", "", "B"} adds "A", " ", "B".
							if (datoslarga[y] == "")
								datoslarga[y] = " ";
							listascompletas.Add(datoslarga[y]);

						}

					}
					// Clearing the box inside the loop does not end it; the loop tests only x.
					checkBox53.Checked = false;
				}


				// CopyTo fills Anexos in insertion order, so rows follow the order of the names
				// table.
				listascompletas.TrimToSize();
				string[] Anexos = new string[listascompletas.Count];
				listascompletas.CopyTo(Anexos);
				Classpdflistasgenericas listas = new Classpdflistasgenericas();
				listas.Direcion_Generar_pdf = adondevaElPDF;
			    listas.Servidor = Servidor;
				listas.Ano = Ano;
				// Replaces the folder assigned just above, so output goes to c.DirecionDataI or
				// the chosen folder.
				listas.Direcion_Generar_pdf = c.DirecionDataI;
				if (aDirectorio==true) {
				listas.Direcion_Generar_pdf = adondevaElPDF;
				}
				listas.TipoPlanilla = tipoplanilla;
				listas.datasalidasyactivado=datasalidasyactivado;
				listas.Vercionestudiantyl = Vercionestudiantyl;
				// Listagenerica receives the header record, the flattened rows and 1.
				bool listaGenerada = listas.Listagenerica(infodatos, Anexos, 1);
					string Parametros = "";

					// The viewer is launched whatever Listagenerica returned; a false result only
					// adds a message afterwards.
					string pdffFile = "AcroRd32.exe";
					if (radioButton1.Checked)
						Parametros = listas.pdf_generado;
					else
						Parametros = " /p " + listas.pdf_generado;

					automlib.lasador_de_programas concilador = new automlib.lasador_de_programas(pdffFile, Parametros, true, "");


					concilador.Launch();
				if (!listaGenerada)
				{
					System.Windows.Forms.MessageBox.Show("pdf abierto");
				}

			}

			// parar is called on the wait form only when nothing above threw.
			frmesp.parar();
		}
		catch (System.ObjectDisposedException)
		{
         // A disposed-object error is logged under its own tag through c.trampa, and the click
         // ends there.
         c.trampa(1, "fallayamadaaprinter");
       }
		catch (System.Exception excp)
		{
				// Any other failure is logged with its message, and the groups after the failing
				// one are skipped for this click.
				this.c.trampa(1, excp.Message + "fallorutina al empesar setup");
		}

}

/// <summary>
/// Auto-select runs only when the box becomes ticked; unticking it changes nothing.
/// </summary>
private void checkBox30_CheckedChanged(object sender, System.EventArgs e)
{
    if (checkBox30.Checked == true)
    {
        PReselectFormas();
    }
}

/// <summary>
/// Ticks a box when its saved record exists and, for some schedules, when chosen amount fields are
/// above zero. It never clears a tick. Order matters: the long-form box 25 and the short-form box
/// 26 are ticked before the A1, H, I, BN and CO checks, which tick the long or short variant
/// depending on them.
/// </summary>
private void PReselectFormas()
{

 try
 {

    if (c.chekeaexitefileI(Clientid + "94"+dt.AnejA, Servidor))
    {
        string[] pasar = c.BinRecordLectorI(Clientid + "94"+dt.AnejA, Servidor);
        if (pasar != null)
        {
            bool esanejo = false;
            // A is ticked when any of fields 43, 67 or 19, converted by tranformacadealong, is
            // above 0.
            long est = c.tranformacadealong(pasar[43]);
            if (est > 0)
                esanejo = true;
            est = c.tranformacadealong(pasar[67]);
            if (est > 0)
                esanejo = true;
            est = c.tranformacadealong(pasar[19]);
            if (est > 0)
                esanejo = true;
            if (esanejo)
                checkBox1.Checked = true;
        }
    }
    if (c.chekeaexitefileI(Clientid + "94"+dt.AnejoB, Servidor))
    {
        // A saved B record with an amount in field 8, 11, 32, 34 or 35 ticks both B pages.
        string[] pasar = c.BinRecordLectorI(Clientid +"94"+ dt.AnejoB, Servidor);
        if (pasar != null)
        {
            bool esanejo = false;
            long est = c.tranformacadealong(pasar[8]);
            if (est > 0)
                esanejo = true;
            est = c.tranformacadealong(pasar[11]);
            if (est > 0)
                esanejo = true;
            est = c.tranformacadealong(pasar[32]);
            if (est > 0)
                esanejo = true;
            est = c.tranformacadealong(pasar[34]);
            if (est > 0)
                esanejo = true;
            est = c.tranformacadealong(pasar[35]);
            if (est > 0)
                esanejo = true;
            if (esanejo)
                checkBox3.Checked = true;
            if (esanejo)
                checkBox56.Checked = true;
        }
    }
    if (c.chekeaexitefileI(Clientid + dt.AnejoB2, Servidor))
    {
        // The B2 record, read without the "94" part, also ticks both B pages rather than a B2 box.
        string[] pasar = c.BinRecordLectorI(Clientid + dt.AnejoB2, Servidor);
        if (pasar != null)
        {
            bool esanejo = false;
            long est = c.tranformacadealong(pasar[17]);
            if (est > 0)
                esanejo = true;
            est = c.tranformacadealong(pasar[31]);
            if (est > 0)
                esanejo = true;
            if (esanejo)
                checkBox3.Checked = true;
            if (esanejo)
                checkBox56.Checked = true;
        }
    }
    // anejos que estan comprendidos en 482
    if (c.chekeaexitefileI(Clientid + dt.AnejoCH, Servidor))
    {
        // CH and the C, D, D1, D2, F and G checks that follow tick their box when the record
        // merely exists.
        checkBox4.Checked = true;
    }
   if (c.chekeaexitefileI(Clientid +"94"+ dt.AnejoC, Servidor))
    {
        checkBox5.Checked = true;
    }
    if (c.chekeaexitefileI(Clientid +"94"+ dt.AnejoD, Servidor))
    {
        checkBox6.Checked = true;
    }
    if (c.chekeaexitefileI(Clientid + "94" + dt.AnejoD1, Servidor))
    {
        checkBox7.Checked = true;
    }
    if (c.chekeaexitefileI(Clientid + "94" + dt.AnejoD2, Servidor))
    {
        checkBox8.Checked = true;
    }
    if (c.chekeaexitefileI(Clientid +"94"+ dt.AnejoF, Servidor))
    {
        checkBox10.Checked = true;
    }
    if (c.chekeaexitefileI(Clientid + "94" + dt.AnejoG,Servidor))
    {
        checkBox11.Checked = true;
    }
    if (c.chekeaexitefileI(Clientid +"94"+ dt.AnejoJ,Servidor))
    {
        string[] pasarj = c.BinRecordLectorI(Clientid +"94"+ dt.AnejoJ, Servidor);
        if (pasarj != null)
        {
            bool esanejo = false;
            long v = 0;
            // Scans for every element equal to dt.DSP and adds the two fields 51 and 58 positions
            // after it. Example: if element 10 matches, elements 61 and 68 are added to v, and any
            // positive total ticks J.
            for (int x = 0; x < pasarj.Length; x++)
            {
                if (pasarj[x] == dt.DSP)
                {
                    v = v + c.tranformacadealong(pasarj[x + 51]);
                    v = v + c.tranformacadealong(pasarj[x + 58]);
                }
            }
            if (v > 0)
                esanejo = true;
            if (esanejo)
                checkBox14.Checked = true;
        }
    }
    if (c.chekeaexitefileI(Clientid +"94"+ dt.AnejoK, Servidor))
    {
        string[] pasark = c.BinRecordLectorI(Clientid + "94"+ dt.AnejoK, Servidor);
        if (pasark != null)
        {
            bool esanejo = false;
            long v = 0;
            // Same scan with offsets 9 and 50. L below uses 8 and 48, M 6 and 33, N 6 and 34.
            for (int x = 0; x < pasark.Length; x++)
            {
                if (pasark[x] == dt.DSP)
                {
                    v = v + c.tranformacadealong(pasark[x + 9]);
                    v = v + c.tranformacadealong(pasark[x + 50]);
                }
            }
            if (v > 0)
                esanejo = true;
            if (esanejo)
                checkBox15.Checked = true;
        }
    }
    if (c.chekeaexitefileI(Clientid +"94"+ dt.AnejoL, Servidor))
    {
        string[] pasarl = c.BinRecordLectorI(Clientid + "94"+ dt.AnejoL, Servidor);
        if (pasarl != null)
        {
            bool esanejo = false;
            long v = 0;
            for (int x = 0; x < pasarl.Length; x++)
            {
                if (pasarl[x] == dt.DSP)
                {
                    v = v + c.tranformacadealong(pasarl[x + 8]);
                    v = v + c.tranformacadealong(pasarl[x + 48]);
                }
            }
            if (v > 0)
                esanejo = true;
         if (esanejo)
                checkBox16.Checked = true;
        }
    }
    if (c.chekeaexitefileI(Clientid + "94"+dt.AnejoM, Servidor))
    {
        string[] pasarm = c.BinRecordLectorI(Clientid + "94"+dt.AnejoM, Servidor);
        if (pasarm != null)
        {
            bool esanejo = false;
            long v = 0;
            for (int x = 0; x < pasarm.Length; x++)
            {
            if (pasarm[x] == dt.DSP)
            {
             v = v + c.tranformacadealong(pasarm[x + 6]);
             v = v + c.tranformacadealong(pasarm[x + 33]);

            }
            }
            if (v > 0)
            esanejo = true;
            if (v > 0)
            esanejo = true;
            if (esanejo)
                checkBox17.Checked = true;
        }
    }
    if (c.chekeaexitefileI(Clientid +"94"+ dt.AnejoN, Servidor))
    {
        string[] pasarn = c.BinRecordLectorI(Clientid + "94"+dt.AnejoN, Servidor);
        if (pasarn != null)
        {
            bool esanejo = false;
            long v = 0;
            for (int x = 0; x < pasarn.Length; x++)
            {
                if (pasarn[x] == dt.DSP)
                {
                    v = v + c.tranformacadealong(pasarn[x + 6]);
                    v = v + c.tranformacadealong(pasarn[x + 34]);
                }
            }
            if (v > 0)
                esanejo = true;
            if (esanejo)
                checkBox18.Checked = true;
        }
    }
    if (c.chekeaexitefileI(Clientid + "94"+ dt.AnejoO, Servidor))
    {
        string[] pasaro = c.BinRecordLectorI(Clientid +"94"+ dt.AnejoO, Servidor);
        if (pasaro != null)
        {
            bool esanejo = false;
            long v = 0;
            // O and P check fixed fields instead of scanning: O fields 44 and 144, P fields 8 and
            // 28.
            v = v + c.tranformacadealong(pasaro[44]);
            v = v + c.tranformacadealong(pasaro[144]);
            if (v > 0)
                esanejo = true;
            if (esanejo)
                checkBox19.Checked = true;
        }
    }
    if (c.chekeaexitefileI(Clientid + "94"+dt.AnejoP, Servidor))
    {
        string[] pasarp = c.BinRecordLectorI(Clientid + "94"+dt.AnejoP, Servidor);
        if (pasarp != null)
        {
            bool esanejo = false;
            long v = 0;
            v = v + c.tranformacadealong(pasarp[8]);
            v = v + c.tranformacadealong(pasarp[28]);
            if (v > 0)
                esanejo = true;
            if (esanejo)
                checkBox20.Checked = true;
        }
    }
    if (c.chekeaexitefileI(Clientid + "94"+ dt.AnejoR, Servidor))
    {
        checkBox23.Checked = true;
    }

     // The long-form record ticks both long pages, 25 and 27. The short form's page 1 depends on
     // FCorta1 instead.
     if (c.chekeaexitefileI(Clientid +"94"+ dt.FLarga, Servidor))
    {
        checkBox25.Checked = true;
    }

    if (c.chekeaexitefileI(Clientid +"94"+ dt.FCorta1, Servidor))
    {
        checkBox26.Checked = true;
    }

    if (c.chekeaexitefileI(Clientid +"94"+ dt.FLarga, Servidor))
    {
        checkBox27.Checked = true;
    }
    if (c.chekeaexitefileI(Clientid + dt.FCorta2, Servidor))
    {
        checkBox28.Checked = true;
    }
    if (c.chekeaexitefileI(Clientid + dt.FCorta3, Servidor))
    {
        checkBox29.Checked = true;
    }
    if (c.chekeaexitefileI(Clientid + "94"+dt.AnejoDp3, Servidor))
    {
        checkBox31.Checked = true;
    }
    // The extra-lines box is ticked from the AnejoDp4 record, not from the LineaX records its
    // render reads.
    if (c.chekeaexitefileI(Clientid + "94"+ dt.AnejoDp4, Servidor))
    {
        checkBox32.Checked = true;
    }
    if (c.chekeaexitefileI(Clientid +"94"+ dt.AnejoFp2, Servidor))
    {
        checkBox33.Checked = true;
    }
    if (c.chekeaexitefileI(Clientid +"94"+ dt.AnejoFp3, Servidor))
    {
        checkBox34.Checked = true;
    }
    // new select
    if (c.chekeaexitefileI(Clientid + dt.AnejA1, Servidor))
    {
        // Nonzero field 7, 15 or 113 ticks the short-form A1 box when 26 is ticked, and the
        // long-form dependants box when 25 is ticked.
        string[] pasarl = c.BinRecordLectorI(Clientid +  dt.AnejA1, Servidor);
        if (pasarl != null)
        {
            bool esanejo = false;
            long v = c.tranformacadealong(pasarl[7]);
            if (v > 0)
                esanejo = true;
            v = c.tranformacadealong(pasarl[15]);
            if (v > 0)
                esanejo = true;
            v = c.tranformacadealong(pasarl[113]);
            if (v > 0)
                esanejo = true;
            if (checkBox26.Checked)
            {
                if (esanejo)
                    checkBox37.Checked = true;
            }
            if (checkBox25.Checked)
            {
                   if (esanejo)
                            checkBox2.Checked = true;
            }
        }
    }
    if (c.chekeaexitefileI(Clientid+ dt.AnejoH, Servidor))
    {
        string[] pasarH = c.BinRecordLectorI(Clientid + dt.AnejoH, Servidor);
        if (pasarH != null)
        {
            bool esanejo = false;
            long v = 0;
            for (int x = 0; x < pasarH.Length; x++)
            {
                if (pasarH[x] == dt.DSP)
                {
                    // H adds the field 12 positions after each dt.DSP match, then ticks the long
                    // or short H box by the form boxes.
                    v = v + c.tranformacadealong(pasarH[x + 12]);
                }
            }
            if (v > 0)
                esanejo = true;
            if (checkBox25.Checked)
            {
                if (esanejo)
                         checkBox12.Checked = true;
            }
            if (checkBox26.Checked)
            {
                    if (esanejo)
                        checkBox38.Checked = true;
            }
        }
    }

    if (c.chekeaexitefileI(Clientid + "94"+ dt.AnejoI, Servidor))
    {
        if (checkBox25.Checked)
        {
            checkBox13.Checked=true;
            checkBox35.Checked=true;
        }
        if (checkBox26.Checked)
        {
            checkBox39.Checked = true;
            checkBox45.Checked = true;
        }
    }
    if (c.chekeaexitefileI(Clientid +  dt.AnejoBN, Servidor))
    {
            if (checkBox26.Checked)
            {
                checkBox224.Checked = true;
            }
            if (checkBox25.Checked)
            {
                checkBox183.Checked = true;
            }

    }
    // The CH record under the literal "ch.amf" key ticks the short-form CH box whatever form is
    // ticked.
    if (c.chekeaexitefileI(Clientid + "ch.amf", Servidor))
    {
        checkBox44.Checked = true;
    }
    if (c.chekeaexitefileI(Clientid +"94"+ dt.AnejoT, Servidor))
    {
        checkBox145.Checked = true;
    }
    if (c.chekeaexitefileI(Clientid + dt.AnejoEk, Servidor))
    {
        checkBox111.Checked = true;
    }
    if (c.chekeaexitefileI(Clientid + dt.AnejoEm, Servidor))
    {
        checkBox110.Checked = true;
    }
    if (c.chekeaexitefileI(Clientid + dt.AnejoEn, Servidor))
    {
        checkBox112.Checked = true;
    }
    if (c.chekeaexitefileI(Clientid + dt.AnejoEl, Servidor))
    {
        checkBox40.Checked = true;
    }
   if (checkBox26.Checked)
    {
        // The CO pages follow the form that is ticked: short CO boxes 162 and 163 with 26, long CO
        // boxes 164 and 165 with 25.
        if (c.chekeaexitefileI(Clientid + "94"+ dt.AnejoCO, Servidor))
        {
            checkBox162.Checked = true;
            checkBox163.Checked = true;
        }
     }
    if (checkBox25.Checked)
    {
        if (c.chekeaexitefileI(Clientid +"94"+ dt.AnejoCOL, Servidor))
        {
            checkBox164.Checked = true;
            checkBox165.Checked = true;
        }
     }
 }
 catch (System.Exception ff)
 {
   // Any exception, such as an index beyond a short record, is logged and ends the remaining
   // checks; ticks already made stay.
   c.trampa(1, ff.Message);
 }
}


    /// <summary>
    /// Clean up any resources being used.
    /// </summary>
    protected override void Dispose(bool disposing)
    {
        // Owned components are released only on an explicit dispose, never from a finalizer.
        if (disposing)
        {
            if (components != null)
            {
                components.Dispose();
            }
        }
        base.Dispose(disposing);
    }

			#region Windows Form Designer generated code
			/// <summary>
			/// Required method for Designer support - do not modify
			/// the contents of this method with the code editor.
			/// </summary>
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(PrintLarga94));
			this.checkBox113 = new System.Windows.Forms.CheckBox();
			this.checkBox59 = new System.Windows.Forms.CheckBox();
			this.checkBox58 = new System.Windows.Forms.CheckBox();
			this.radioButton2 = new System.Windows.Forms.RadioButton();
			this.radioButton1 = new System.Windows.Forms.RadioButton();
			this.button8 = new System.Windows.Forms.Button();
			this.checkBox24 = new System.Windows.Forms.CheckBox();
			this.checkBox30 = new System.Windows.Forms.CheckBox();
			this.tabControl1 = new System.Windows.Forms.TabControl();
			this.tabPage1 = new System.Windows.Forms.TabPage();
			this.checkBox21 = new System.Windows.Forms.CheckBox();
			this.checkBox224 = new System.Windows.Forms.CheckBox();
			this.checkBox183 = new System.Windows.Forms.CheckBox();
			this.checkBox163 = new System.Windows.Forms.CheckBox();
			this.checkBox162 = new System.Windows.Forms.CheckBox();
			this.checkBox56 = new System.Windows.Forms.CheckBox();
			this.checkBox37 = new System.Windows.Forms.CheckBox();
			this.checkBox38 = new System.Windows.Forms.CheckBox();
			this.checkBox39 = new System.Windows.Forms.CheckBox();
			this.checkBox44 = new System.Windows.Forms.CheckBox();
			this.checkBox45 = new System.Windows.Forms.CheckBox();
			this.checkBox26 = new System.Windows.Forms.CheckBox();
			this.checkBox4 = new System.Windows.Forms.CheckBox();
			this.checkBox3 = new System.Windows.Forms.CheckBox();
			this.checkBox2 = new System.Windows.Forms.CheckBox();
			this.checkBox1 = new System.Windows.Forms.CheckBox();
			this.checkBox25 = new System.Windows.Forms.CheckBox();
			this.checkBox27 = new System.Windows.Forms.CheckBox();
			this.checkBox28 = new System.Windows.Forms.CheckBox();
			this.checkBox188 = new System.Windows.Forms.CheckBox();
			this.checkBox29 = new System.Windows.Forms.CheckBox();
			this.tabPage2 = new System.Windows.Forms.TabPage();
			this.label15 = new System.Windows.Forms.Label();
			this.label14 = new System.Windows.Forms.Label();
			this.checkBox165 = new System.Windows.Forms.CheckBox();
			this.checkBox164 = new System.Windows.Forms.CheckBox();
			this.checkBox112 = new System.Windows.Forms.CheckBox();
			this.checkBox111 = new System.Windows.Forms.CheckBox();
			this.checkBox110 = new System.Windows.Forms.CheckBox();
			this.checkBox9 = new System.Windows.Forms.CheckBox();
			this.checkBox5 = new System.Windows.Forms.CheckBox();
			this.checkBox6 = new System.Windows.Forms.CheckBox();
			this.checkBox7 = new System.Windows.Forms.CheckBox();
			this.checkBox8 = new System.Windows.Forms.CheckBox();
			this.checkBox31 = new System.Windows.Forms.CheckBox();
			this.checkBox32 = new System.Windows.Forms.CheckBox();
			this.checkBox40 = new System.Windows.Forms.CheckBox();
			this.checkBox10 = new System.Windows.Forms.CheckBox();
			this.checkBox33 = new System.Windows.Forms.CheckBox();
			this.checkBox34 = new System.Windows.Forms.CheckBox();
			this.tabPage3 = new System.Windows.Forms.TabPage();
			this.checkBox145 = new System.Windows.Forms.CheckBox();
			this.checkBox53 = new System.Windows.Forms.CheckBox();
			this.checkBox11 = new System.Windows.Forms.CheckBox();
			this.checkBox12 = new System.Windows.Forms.CheckBox();
			this.checkBox13 = new System.Windows.Forms.CheckBox();
			this.checkBox14 = new System.Windows.Forms.CheckBox();
			this.checkBox15 = new System.Windows.Forms.CheckBox();
			this.checkBox16 = new System.Windows.Forms.CheckBox();
			this.checkBox35 = new System.Windows.Forms.CheckBox();
			this.checkBox17 = new System.Windows.Forms.CheckBox();
			this.checkBox18 = new System.Windows.Forms.CheckBox();
			this.checkBox19 = new System.Windows.Forms.CheckBox();
			this.checkBox20 = new System.Windows.Forms.CheckBox();
			this.checkBox23 = new System.Windows.Forms.CheckBox();
			this.label13 = new System.Windows.Forms.Label();
			this.printDocument1 = new System.Drawing.Printing.PrintDocument();
			this.folderBrowserDialog1 = new System.Windows.Forms.FolderBrowserDialog();
			this.tabControl1.SuspendLayout();
			this.tabPage1.SuspendLayout();
			this.tabPage2.SuspendLayout();
			this.tabPage3.SuspendLayout();
			this.SuspendLayout();
			// 
			// checkBox113
			// 
			this.checkBox113.AutoSize = true;
			this.checkBox113.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox113.Location = new System.Drawing.Point(213, 7);
			this.checkBox113.Name = "checkBox113";
			this.checkBox113.Size = new System.Drawing.Size(156, 19);
			this.checkBox113.TabIndex = 126;
			this.checkBox113.Text = "SAVE / DIRECTORIO";
			// 
			// checkBox59
			// 
			this.checkBox59.AutoSize = true;
			this.checkBox59.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox59.Location = new System.Drawing.Point(213, 34);
			this.checkBox59.Name = "checkBox59";
			this.checkBox59.Size = new System.Drawing.Size(164, 19);
			this.checkBox59.TabIndex = 125;
			this.checkBox59.Text = "FORMAS EN BLANCO";
			// 
			// checkBox58
			// 
			this.checkBox58.AutoSize = true;
			this.checkBox58.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox58.Location = new System.Drawing.Point(32, 34);
			this.checkBox58.Name = "checkBox58";
			this.checkBox58.Size = new System.Drawing.Size(76, 19);
			this.checkBox58.TabIndex = 124;
			this.checkBox58.Text = "INGLES";
			this.checkBox58.Visible = false;
			// 
			// radioButton2
			// 
			this.radioButton2.AutoSize = true;
			this.radioButton2.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.radioButton2.Location = new System.Drawing.Point(120, 34);
			this.radioButton2.Name = "radioButton2";
			this.radioButton2.Size = new System.Drawing.Size(70, 19);
			this.radioButton2.TabIndex = 123;
			this.radioButton2.Text = "PRINT ";
			// 
			// radioButton1
			// 
			this.radioButton1.AutoSize = true;
			this.radioButton1.Checked = true;
			this.radioButton1.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.radioButton1.Location = new System.Drawing.Point(120, 7);
			this.radioButton1.Name = "radioButton1";
			this.radioButton1.Size = new System.Drawing.Size(86, 19);
			this.radioButton1.TabIndex = 122;
			this.radioButton1.TabStop = true;
			this.radioButton1.Text = "PREVIEW";
			// 
			// button8
			// 
			this.button8.BackColor = System.Drawing.Color.PeachPuff;
			this.button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.button8.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.button8.ForeColor = System.Drawing.SystemColors.ControlText;
			this.button8.Image = ((System.Drawing.Image)(resources.GetObject("button8.Image")));
			this.button8.ImageAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.button8.Location = new System.Drawing.Point(612, 6);
			this.button8.Name = "button8";
			this.button8.Size = new System.Drawing.Size(101, 43);
			this.button8.TabIndex = 121;
			this.button8.Text = "ALT-&I";
			this.button8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			this.button8.UseVisualStyleBackColor = false;
			this.button8.Click += new System.EventHandler(this.button8_Click);
			// 
			// checkBox24
			// 
			this.checkBox24.AutoSize = true;
			this.checkBox24.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox24.Location = new System.Drawing.Point(32, 7);
			this.checkBox24.Name = "checkBox24";
			this.checkBox24.Size = new System.Drawing.Size(89, 19);
			this.checkBox24.TabIndex = 120;
			this.checkBox24.Text = "ESPAÑOL";
			this.checkBox24.Visible = false;
			// 
			// checkBox30
			// 
			this.checkBox30.AutoSize = true;
			this.checkBox30.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox30.Location = new System.Drawing.Point(411, 7);
			this.checkBox30.Name = "checkBox30";
			this.checkBox30.Size = new System.Drawing.Size(118, 19);
			this.checkBox30.TabIndex = 119;
			this.checkBox30.Text = "AUTO SELECT";
			this.checkBox30.CheckedChanged += new System.EventHandler(this.checkBox30_CheckedChanged);
			// 
			// tabControl1
			// 
			this.tabControl1.Controls.Add(this.tabPage1);
			this.tabControl1.Controls.Add(this.tabPage2);
			this.tabControl1.Controls.Add(this.tabPage3);
			this.tabControl1.Location = new System.Drawing.Point(7, 57);
			this.tabControl1.Name = "tabControl1";
			this.tabControl1.SelectedIndex = 0;
			this.tabControl1.Size = new System.Drawing.Size(780, 313);
			this.tabControl1.TabIndex = 127;
			// 
			// tabPage1
			// 
			this.tabPage1.Controls.Add(this.checkBox21);
			this.tabPage1.Controls.Add(this.checkBox224);
			this.tabPage1.Controls.Add(this.checkBox183);
			this.tabPage1.Controls.Add(this.checkBox163);
			this.tabPage1.Controls.Add(this.checkBox162);
			this.tabPage1.Controls.Add(this.checkBox56);
			this.tabPage1.Controls.Add(this.checkBox37);
			this.tabPage1.Controls.Add(this.checkBox38);
			this.tabPage1.Controls.Add(this.checkBox39);
			this.tabPage1.Controls.Add(this.checkBox44);
			this.tabPage1.Controls.Add(this.checkBox45);
			this.tabPage1.Controls.Add(this.checkBox26);
			this.tabPage1.Controls.Add(this.checkBox4);
			this.tabPage1.Controls.Add(this.checkBox3);
			this.tabPage1.Controls.Add(this.checkBox2);
			this.tabPage1.Controls.Add(this.checkBox1);
			this.tabPage1.Controls.Add(this.checkBox25);
			this.tabPage1.Controls.Add(this.checkBox27);
			this.tabPage1.Controls.Add(this.checkBox28);
			this.tabPage1.Controls.Add(this.checkBox188);
			this.tabPage1.Controls.Add(this.checkBox29);
			this.tabPage1.Location = new System.Drawing.Point(4, 22);
			this.tabPage1.Name = "tabPage1";
			this.tabPage1.Padding = new System.Windows.Forms.Padding(3);
			this.tabPage1.Size = new System.Drawing.Size(772, 287);
			this.tabPage1.TabIndex = 0;
			this.tabPage1.Text = "HACIENDA OPCION 94";
			this.tabPage1.UseVisualStyleBackColor = true;
			// 
			// checkBox21
			// 
			this.checkBox21.AutoSize = true;
			this.checkBox21.BackColor = System.Drawing.Color.Black;
			this.checkBox21.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox21.ForeColor = System.Drawing.Color.LawnGreen;
			this.checkBox21.Location = new System.Drawing.Point(3, 207);
			this.checkBox21.Margin = new System.Windows.Forms.Padding(0);
			this.checkBox21.Name = "checkBox21";
			this.checkBox21.Size = new System.Drawing.Size(151, 19);
			this.checkBox21.TabIndex = 233;
			this.checkBox21.Text = "OPCION 94 ANEJO B3 ";
			this.checkBox21.UseVisualStyleBackColor = false;
			// 
			// checkBox224
			// 
			this.checkBox224.AutoSize = true;
			this.checkBox224.BackColor = System.Drawing.Color.Black;
			this.checkBox224.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox224.ForeColor = System.Drawing.Color.Yellow;
			this.checkBox224.Location = new System.Drawing.Point(414, 251);
			this.checkBox224.Margin = new System.Windows.Forms.Padding(0);
			this.checkBox224.Name = "checkBox224";
			this.checkBox224.Size = new System.Drawing.Size(353, 19);
			this.checkBox224.TabIndex = 232;
			this.checkBox224.Text = "OPCION 94 B2 CREDITO DE LA OPORTUNIDAD AMERICANA";
			this.checkBox224.UseVisualStyleBackColor = false;
			this.checkBox224.Visible = false;
			// 
			// checkBox183
			// 
			this.checkBox183.AutoSize = true;
			this.checkBox183.BackColor = System.Drawing.Color.Black;
			this.checkBox183.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox183.ForeColor = System.Drawing.Color.LawnGreen;
			this.checkBox183.Location = new System.Drawing.Point(3, 172);
			this.checkBox183.Margin = new System.Windows.Forms.Padding(0);
			this.checkBox183.Name = "checkBox183";
			this.checkBox183.Size = new System.Drawing.Size(329, 19);
			this.checkBox183.TabIndex = 230;
			this.checkBox183.Text = "OPCION 94 ANEJO B2 CREDITO DE LA OP. AMERICANA";
			this.checkBox183.UseVisualStyleBackColor = false;
			// 
			// checkBox163
			// 
			this.checkBox163.AutoSize = true;
			this.checkBox163.BackColor = System.Drawing.Color.Black;
			this.checkBox163.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox163.ForeColor = System.Drawing.Color.Yellow;
			this.checkBox163.Location = new System.Drawing.Point(414, 169);
			this.checkBox163.Name = "checkBox163";
			this.checkBox163.Size = new System.Drawing.Size(288, 19);
			this.checkBox163.TabIndex = 219;
			this.checkBox163.Text = "OPCION 94 ANEJO CO COMPUTO OPCIONAL  2";
			this.checkBox163.UseVisualStyleBackColor = false;
			this.checkBox163.Visible = false;
			// 
			// checkBox162
			// 
			this.checkBox162.AutoSize = true;
			this.checkBox162.BackColor = System.Drawing.Color.Black;
			this.checkBox162.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox162.ForeColor = System.Drawing.Color.Yellow;
			this.checkBox162.Location = new System.Drawing.Point(414, 149);
			this.checkBox162.Name = "checkBox162";
			this.checkBox162.Size = new System.Drawing.Size(285, 19);
			this.checkBox162.TabIndex = 218;
			this.checkBox162.Text = "OPCION 94 ANEJO CO COMPUTO OPCIONAL 1";
			this.checkBox162.UseVisualStyleBackColor = false;
			this.checkBox162.Visible = false;
			// 
			// checkBox56
			// 
			this.checkBox56.AutoSize = true;
			this.checkBox56.BackColor = System.Drawing.Color.Black;
			this.checkBox56.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox56.ForeColor = System.Drawing.Color.LawnGreen;
			this.checkBox56.Location = new System.Drawing.Point(3, 145);
			this.checkBox56.Margin = new System.Windows.Forms.Padding(0);
			this.checkBox56.Name = "checkBox56";
			this.checkBox56.Size = new System.Drawing.Size(324, 19);
			this.checkBox56.TabIndex = 228;
			this.checkBox56.Text = "OPCION 94 ANEJO B REC. CREDS, PAGOS Y RETE. P 2";
			this.checkBox56.UseVisualStyleBackColor = false;
			// 
			// checkBox37
			// 
			this.checkBox37.AutoSize = true;
			this.checkBox37.BackColor = System.Drawing.Color.Black;
			this.checkBox37.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox37.ForeColor = System.Drawing.Color.Yellow;
			this.checkBox37.Location = new System.Drawing.Point(414, 109);
			this.checkBox37.Name = "checkBox37";
			this.checkBox37.Size = new System.Drawing.Size(240, 19);
			this.checkBox37.TabIndex = 216;
			this.checkBox37.Text = "OPCION 94 ANEJO A1 DEPENDIENTES ";
			this.checkBox37.UseVisualStyleBackColor = false;
			this.checkBox37.Visible = false;
			// 
			// checkBox38
			// 
			this.checkBox38.AutoSize = true;
			this.checkBox38.BackColor = System.Drawing.Color.Black;
			this.checkBox38.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox38.ForeColor = System.Drawing.Color.Yellow;
			this.checkBox38.Location = new System.Drawing.Point(414, 189);
			this.checkBox38.Name = "checkBox38";
			this.checkBox38.Size = new System.Drawing.Size(331, 19);
			this.checkBox38.TabIndex = 220;
			this.checkBox38.Text = "OPCION 94 ANEJO H ING. ANUALIDADES O PENSIONES";
			this.checkBox38.UseVisualStyleBackColor = false;
			this.checkBox38.Visible = false;
			// 
			// checkBox39
			// 
			this.checkBox39.AutoSize = true;
			this.checkBox39.BackColor = System.Drawing.Color.Black;
			this.checkBox39.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox39.ForeColor = System.Drawing.Color.Yellow;
			this.checkBox39.Location = new System.Drawing.Point(414, 209);
			this.checkBox39.Name = "checkBox39";
			this.checkBox39.Size = new System.Drawing.Size(293, 19);
			this.checkBox39.TabIndex = 222;
			this.checkBox39.Text = "OPCION 94 ANEJO I GASTOS ORDIN. Y NECES. 1";
			this.checkBox39.UseVisualStyleBackColor = false;
			this.checkBox39.Visible = false;
			// 
			// checkBox44
			// 
			this.checkBox44.AutoSize = true;
			this.checkBox44.BackColor = System.Drawing.Color.Black;
			this.checkBox44.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox44.ForeColor = System.Drawing.Color.Yellow;
			this.checkBox44.Location = new System.Drawing.Point(414, 129);
			this.checkBox44.Name = "checkBox44";
			this.checkBox44.Size = new System.Drawing.Size(287, 19);
			this.checkBox44.TabIndex = 217;
			this.checkBox44.Text = "OPCION 94 ANEJO CH CESION DEPENDIENTES ";
			this.checkBox44.UseVisualStyleBackColor = false;
			this.checkBox44.Visible = false;
			// 
			// checkBox45
			// 
			this.checkBox45.AutoSize = true;
			this.checkBox45.BackColor = System.Drawing.Color.Black;
			this.checkBox45.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox45.ForeColor = System.Drawing.Color.Yellow;
			this.checkBox45.Location = new System.Drawing.Point(414, 229);
			this.checkBox45.Name = "checkBox45";
			this.checkBox45.Size = new System.Drawing.Size(293, 19);
			this.checkBox45.TabIndex = 221;
			this.checkBox45.Text = "OPCION 94 ANEJO I GASTOS ORDIN. Y NECES. 2";
			this.checkBox45.UseVisualStyleBackColor = false;
			this.checkBox45.Visible = false;
			// 
			// checkBox26
			// 
			this.checkBox26.AutoSize = true;
			this.checkBox26.BackColor = System.Drawing.Color.Black;
			this.checkBox26.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox26.ForeColor = System.Drawing.Color.Yellow;
			this.checkBox26.Location = new System.Drawing.Point(414, 25);
			this.checkBox26.Name = "checkBox26";
			this.checkBox26.Size = new System.Drawing.Size(288, 19);
			this.checkBox26.TabIndex = 213;
			this.checkBox26.Text = "OPCION 94 CORTA FORMULARIO 481 PAGINA 1";
			this.checkBox26.UseVisualStyleBackColor = false;
			this.checkBox26.Visible = false;
			// 
			// checkBox4
			// 
			this.checkBox4.AutoSize = true;
			this.checkBox4.BackColor = System.Drawing.Color.Black;
			this.checkBox4.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox4.ForeColor = System.Drawing.Color.LawnGreen;
			this.checkBox4.Location = new System.Drawing.Point(3, 238);
			this.checkBox4.Margin = new System.Windows.Forms.Padding(0);
			this.checkBox4.Name = "checkBox4";
			this.checkBox4.Size = new System.Drawing.Size(326, 19);
			this.checkBox4.TabIndex = 229;
			this.checkBox4.Text = "OPCION 94 ANEJO CH CESION DEPENDIENTES LARGA";
			this.checkBox4.UseVisualStyleBackColor = false;
			// 
			// checkBox3
			// 
			this.checkBox3.AutoSize = true;
			this.checkBox3.BackColor = System.Drawing.Color.Black;
			this.checkBox3.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox3.ForeColor = System.Drawing.Color.LawnGreen;
			this.checkBox3.Location = new System.Drawing.Point(3, 118);
			this.checkBox3.Margin = new System.Windows.Forms.Padding(0);
			this.checkBox3.Name = "checkBox3";
			this.checkBox3.Size = new System.Drawing.Size(335, 19);
			this.checkBox3.TabIndex = 227;
			this.checkBox3.Text = "OPCION 94 ANEJO B REC. CREDITOS, PAGOS Y RET. P 1";
			this.checkBox3.UseVisualStyleBackColor = false;
			// 
			// checkBox2
			// 
			this.checkBox2.AutoSize = true;
			this.checkBox2.BackColor = System.Drawing.Color.Black;
			this.checkBox2.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox2.ForeColor = System.Drawing.Color.LawnGreen;
			this.checkBox2.Location = new System.Drawing.Point(3, 90);
			this.checkBox2.Margin = new System.Windows.Forms.Padding(0);
			this.checkBox2.Name = "checkBox2";
			this.checkBox2.Size = new System.Drawing.Size(240, 19);
			this.checkBox2.TabIndex = 226;
			this.checkBox2.Text = "OPCION 94 ANEJO A1 DEPENDIENTES ";
			this.checkBox2.UseVisualStyleBackColor = false;
			// 
			// checkBox1
			// 
			this.checkBox1.AutoSize = true;
			this.checkBox1.BackColor = System.Drawing.Color.Black;
			this.checkBox1.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox1.ForeColor = System.Drawing.Color.LawnGreen;
			this.checkBox1.Location = new System.Drawing.Point(3, 65);
			this.checkBox1.Margin = new System.Windows.Forms.Padding(0);
			this.checkBox1.Name = "checkBox1";
			this.checkBox1.Size = new System.Drawing.Size(355, 19);
			this.checkBox1.TabIndex = 225;
			this.checkBox1.Text = "OPCION 94  A DEDUCCIONES DETALLADAS Y ADICIONALES";
			this.checkBox1.UseVisualStyleBackColor = false;
			// 
			// checkBox25
			// 
			this.checkBox25.AutoSize = true;
			this.checkBox25.BackColor = System.Drawing.Color.Black;
			this.checkBox25.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox25.ForeColor = System.Drawing.Color.LawnGreen;
			this.checkBox25.Location = new System.Drawing.Point(3, 12);
			this.checkBox25.Margin = new System.Windows.Forms.Padding(0);
			this.checkBox25.Name = "checkBox25";
			this.checkBox25.Size = new System.Drawing.Size(246, 19);
			this.checkBox25.TabIndex = 223;
			this.checkBox25.Text = "OPCION 94 FORMULARIO 482 PAGINA 1";
			this.checkBox25.UseVisualStyleBackColor = false;
			// 
			// checkBox27
			// 
			this.checkBox27.AutoSize = true;
			this.checkBox27.BackColor = System.Drawing.Color.Black;
			this.checkBox27.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox27.ForeColor = System.Drawing.Color.LawnGreen;
			this.checkBox27.Location = new System.Drawing.Point(3, 38);
			this.checkBox27.Margin = new System.Windows.Forms.Padding(0);
			this.checkBox27.Name = "checkBox27";
			this.checkBox27.Size = new System.Drawing.Size(249, 19);
			this.checkBox27.TabIndex = 224;
			this.checkBox27.Text = "OPCION 94  FORMULARIO 482 PAGINA 2";
			this.checkBox27.UseVisualStyleBackColor = false;
			// 
			// checkBox28
			// 
			this.checkBox28.AutoSize = true;
			this.checkBox28.BackColor = System.Drawing.Color.Black;
			this.checkBox28.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox28.ForeColor = System.Drawing.Color.Yellow;
			this.checkBox28.Location = new System.Drawing.Point(414, 46);
			this.checkBox28.Name = "checkBox28";
			this.checkBox28.Size = new System.Drawing.Size(288, 19);
			this.checkBox28.TabIndex = 214;
			this.checkBox28.Text = "OPCION 94 CORTA FORMULARIO 481 PAGINA 2";
			this.checkBox28.UseVisualStyleBackColor = false;
			this.checkBox28.Visible = false;
			// 
			// checkBox188
			// 
			this.checkBox188.AutoSize = true;
			this.checkBox188.BackColor = System.Drawing.Color.Black;
			this.checkBox188.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox188.ForeColor = System.Drawing.Color.Yellow;
			this.checkBox188.Location = new System.Drawing.Point(414, 67);
			this.checkBox188.Name = "checkBox188";
			this.checkBox188.Size = new System.Drawing.Size(288, 19);
			this.checkBox188.TabIndex = 231;
			this.checkBox188.Text = "OPCION 94 CORTA FORMULARIO 481 PAGINA 3";
			this.checkBox188.UseVisualStyleBackColor = false;
			this.checkBox188.Visible = false;
			// 
			// checkBox29
			// 
			this.checkBox29.AutoSize = true;
			this.checkBox29.BackColor = System.Drawing.Color.Black;
			this.checkBox29.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox29.ForeColor = System.Drawing.Color.Yellow;
			this.checkBox29.Location = new System.Drawing.Point(414, 88);
			this.checkBox29.Name = "checkBox29";
			this.checkBox29.Size = new System.Drawing.Size(288, 19);
			this.checkBox29.TabIndex = 215;
			this.checkBox29.Text = "OPCION 94 CORTA FORMULARIO 481 PAGINA 4";
			this.checkBox29.UseVisualStyleBackColor = false;
			this.checkBox29.Visible = false;
			// 
			// tabPage2
			// 
			this.tabPage2.Controls.Add(this.label15);
			this.tabPage2.Controls.Add(this.label14);
			this.tabPage2.Controls.Add(this.checkBox165);
			this.tabPage2.Controls.Add(this.checkBox164);
			this.tabPage2.Controls.Add(this.checkBox112);
			this.tabPage2.Controls.Add(this.checkBox111);
			this.tabPage2.Controls.Add(this.checkBox110);
			this.tabPage2.Controls.Add(this.checkBox9);
			this.tabPage2.Controls.Add(this.checkBox5);
			this.tabPage2.Controls.Add(this.checkBox6);
			this.tabPage2.Controls.Add(this.checkBox7);
			this.tabPage2.Controls.Add(this.checkBox8);
			this.tabPage2.Controls.Add(this.checkBox31);
			this.tabPage2.Controls.Add(this.checkBox32);
			this.tabPage2.Controls.Add(this.checkBox40);
			this.tabPage2.Controls.Add(this.checkBox10);
			this.tabPage2.Controls.Add(this.checkBox33);
			this.tabPage2.Controls.Add(this.checkBox34);
			this.tabPage2.Location = new System.Drawing.Point(4, 22);
			this.tabPage2.Name = "tabPage2";
			this.tabPage2.Padding = new System.Windows.Forms.Padding(3);
			this.tabPage2.Size = new System.Drawing.Size(772, 287);
			this.tabPage2.TabIndex = 1;
			this.tabPage2.Text = "ANEJOS C-F OPCION 94 LARGA";
			this.tabPage2.UseVisualStyleBackColor = true;
			// 
			// label15
			// 
			this.label15.AutoSize = true;
			this.label15.BackColor = System.Drawing.Color.Transparent;
			this.label15.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.label15.ForeColor = System.Drawing.Color.Red;
			this.label15.Location = new System.Drawing.Point(551, 120);
			this.label15.Name = "label15";
			this.label15.Size = new System.Drawing.Size(79, 15);
			this.label15.TabIndex = 191;
			this.label15.Text = "OPCION 94";
			// 
			// label14
			// 
			this.label14.AutoSize = true;
			this.label14.BackColor = System.Drawing.Color.Transparent;
			this.label14.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.label14.ForeColor = System.Drawing.Color.Red;
			this.label14.Location = new System.Drawing.Point(551, 8);
			this.label14.Name = "label14";
			this.label14.Size = new System.Drawing.Size(79, 15);
			this.label14.TabIndex = 190;
			this.label14.Text = "OPCION 94";
			// 
			// checkBox165
			// 
			this.checkBox165.AutoSize = true;
			this.checkBox165.BackColor = System.Drawing.Color.Black;
			this.checkBox165.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox165.ForeColor = System.Drawing.Color.LawnGreen;
			this.checkBox165.Location = new System.Drawing.Point(8, 63);
			this.checkBox165.Name = "checkBox165";
			this.checkBox165.Size = new System.Drawing.Size(372, 19);
			this.checkBox165.TabIndex = 189;
			this.checkBox165.Text = "OPCION 94 ANEJO CO COMPUTO OPCIONAL LARGA PAGINA 2";
			this.checkBox165.UseVisualStyleBackColor = false;
			// 
			// checkBox164
			// 
			this.checkBox164.AutoSize = true;
			this.checkBox164.BackColor = System.Drawing.Color.Black;
			this.checkBox164.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox164.ForeColor = System.Drawing.Color.LawnGreen;
			this.checkBox164.Location = new System.Drawing.Point(8, 40);
			this.checkBox164.Name = "checkBox164";
			this.checkBox164.Size = new System.Drawing.Size(372, 19);
			this.checkBox164.TabIndex = 188;
			this.checkBox164.Text = "OPCION 94 ANEJO CO COMPUTO OPCIONAL LARGA PAGINA 1";
			this.checkBox164.UseVisualStyleBackColor = false;
			// 
			// checkBox112
			// 
			this.checkBox112.AutoSize = true;
			this.checkBox112.BackColor = System.Drawing.Color.Black;
			this.checkBox112.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox112.ForeColor = System.Drawing.Color.LawnGreen;
			this.checkBox112.Location = new System.Drawing.Point(472, 95);
			this.checkBox112.Name = "checkBox112";
			this.checkBox112.Size = new System.Drawing.Size(249, 19);
			this.checkBox112.TabIndex = 187;
			this.checkBox112.Text = "ANEJO E DEPRECIACION (DEL ANEJO N)";
			this.checkBox112.UseVisualStyleBackColor = false;
			// 
			// checkBox111
			// 
			this.checkBox111.AutoSize = true;
			this.checkBox111.BackColor = System.Drawing.Color.Black;
			this.checkBox111.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox111.ForeColor = System.Drawing.Color.LawnGreen;
			this.checkBox111.Location = new System.Drawing.Point(472, 29);
			this.checkBox111.Name = "checkBox111";
			this.checkBox111.Size = new System.Drawing.Size(249, 19);
			this.checkBox111.TabIndex = 186;
			this.checkBox111.Text = "ANEJO E DEPRECIACION (DEL ANEJO K)";
			this.checkBox111.UseVisualStyleBackColor = false;
			// 
			// checkBox110
			// 
			this.checkBox110.AutoSize = true;
			this.checkBox110.BackColor = System.Drawing.Color.Black;
			this.checkBox110.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox110.ForeColor = System.Drawing.Color.LawnGreen;
			this.checkBox110.Location = new System.Drawing.Point(472, 73);
			this.checkBox110.Name = "checkBox110";
			this.checkBox110.Size = new System.Drawing.Size(251, 19);
			this.checkBox110.TabIndex = 185;
			this.checkBox110.Text = "ANEJO E DEPRECIACION (DEL ANEJO M)";
			this.checkBox110.UseVisualStyleBackColor = false;
			// 
			// checkBox9
			// 
			this.checkBox9.AutoSize = true;
			this.checkBox9.BackColor = System.Drawing.Color.Black;
			this.checkBox9.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox9.ForeColor = System.Drawing.Color.LawnGreen;
			this.checkBox9.Location = new System.Drawing.Point(472, 7);
			this.checkBox9.Name = "checkBox9";
			this.checkBox9.Size = new System.Drawing.Size(68, 19);
			this.checkBox9.TabIndex = 180;
			this.checkBox9.Text = "Anejo E";
			this.checkBox9.UseVisualStyleBackColor = false;
			this.checkBox9.Visible = false;
			// 
			// checkBox5
			// 
			this.checkBox5.AutoSize = true;
			this.checkBox5.BackColor = System.Drawing.Color.Black;
			this.checkBox5.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox5.ForeColor = System.Drawing.Color.LawnGreen;
			this.checkBox5.Location = new System.Drawing.Point(8, 12);
			this.checkBox5.Name = "checkBox5";
			this.checkBox5.Size = new System.Drawing.Size(397, 19);
			this.checkBox5.TabIndex = 174;
			this.checkBox5.Text = "OPCION 94 ANEJO C CREDITO CONTRIB. PAGADAS OTROS PAISES";
			this.checkBox5.UseVisualStyleBackColor = false;
			// 
			// checkBox6
			// 
			this.checkBox6.AutoSize = true;
			this.checkBox6.BackColor = System.Drawing.Color.Black;
			this.checkBox6.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox6.ForeColor = System.Drawing.Color.LawnGreen;
			this.checkBox6.Location = new System.Drawing.Point(8, 139);
			this.checkBox6.Name = "checkBox6";
			this.checkBox6.Size = new System.Drawing.Size(347, 19);
			this.checkBox6.TabIndex = 175;
			this.checkBox6.Text = "OPCION 94 ANEJO D GANANC Y PERD ACT. CAP. PAGINA 1";
			this.checkBox6.UseVisualStyleBackColor = false;
			// 
			// checkBox7
			// 
			this.checkBox7.AutoSize = true;
			this.checkBox7.BackColor = System.Drawing.Color.Black;
			this.checkBox7.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox7.ForeColor = System.Drawing.Color.LawnGreen;
			this.checkBox7.Location = new System.Drawing.Point(8, 214);
			this.checkBox7.Name = "checkBox7";
			this.checkBox7.Size = new System.Drawing.Size(392, 19);
			this.checkBox7.TabIndex = 178;
			this.checkBox7.Text = "OPCION 94 ANEJO D1 VENTA O PERMUTA RESIDENCIA PRINCIPAL";
			this.checkBox7.UseVisualStyleBackColor = false;
			// 
			// checkBox8
			// 
			this.checkBox8.AutoSize = true;
			this.checkBox8.BackColor = System.Drawing.Color.Black;
			this.checkBox8.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox8.ForeColor = System.Drawing.Color.LawnGreen;
			this.checkBox8.Location = new System.Drawing.Point(8, 237);
			this.checkBox8.Name = "checkBox8";
			this.checkBox8.Size = new System.Drawing.Size(414, 19);
			this.checkBox8.TabIndex = 179;
			this.checkBox8.Text = "OPCION 94 ANEJO D2 CONT. ESPEC.  GANAN. CAPITAL LARGO PLAZO";
			this.checkBox8.UseVisualStyleBackColor = false;
			// 
			// checkBox31
			// 
			this.checkBox31.AutoSize = true;
			this.checkBox31.BackColor = System.Drawing.Color.Black;
			this.checkBox31.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox31.ForeColor = System.Drawing.Color.LawnGreen;
			this.checkBox31.Location = new System.Drawing.Point(8, 164);
			this.checkBox31.Name = "checkBox31";
			this.checkBox31.Size = new System.Drawing.Size(396, 19);
			this.checkBox31.TabIndex = 176;
			this.checkBox31.Text = "OPCION 94 ANEJO D GANANC Y PERD ACTIVOS CAPITAL PAGINA 2";
			this.checkBox31.UseVisualStyleBackColor = false;
			// 
			// checkBox32
			// 
			this.checkBox32.AutoSize = true;
			this.checkBox32.BackColor = System.Drawing.Color.Black;
			this.checkBox32.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox32.ForeColor = System.Drawing.Color.LawnGreen;
			this.checkBox32.Location = new System.Drawing.Point(447, 237);
			this.checkBox32.Name = "checkBox32";
			this.checkBox32.Size = new System.Drawing.Size(241, 19);
			this.checkBox32.TabIndex = 177;
			this.checkBox32.Text = "LINEAS EXTRAS EN LOS ANEJOS D Y F";
			this.checkBox32.UseVisualStyleBackColor = false;
			// 
			// checkBox40
			// 
			this.checkBox40.AutoSize = true;
			this.checkBox40.BackColor = System.Drawing.Color.Black;
			this.checkBox40.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox40.ForeColor = System.Drawing.Color.LawnGreen;
			this.checkBox40.Location = new System.Drawing.Point(472, 51);
			this.checkBox40.Name = "checkBox40";
			this.checkBox40.Size = new System.Drawing.Size(248, 19);
			this.checkBox40.TabIndex = 181;
			this.checkBox40.Text = "ANEJO E DEPRECIACION (DEL ANEJO L)";
			this.checkBox40.UseVisualStyleBackColor = false;
			// 
			// checkBox10
			// 
			this.checkBox10.AutoSize = true;
			this.checkBox10.BackColor = System.Drawing.Color.Black;
			this.checkBox10.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox10.ForeColor = System.Drawing.Color.LawnGreen;
			this.checkBox10.Location = new System.Drawing.Point(472, 143);
			this.checkBox10.Name = "checkBox10";
			this.checkBox10.Size = new System.Drawing.Size(235, 19);
			this.checkBox10.TabIndex = 182;
			this.checkBox10.Text = "ANEJO F OTROS INGRESOS PAGINA 1";
			this.checkBox10.UseVisualStyleBackColor = false;
			// 
			// checkBox33
			// 
			this.checkBox33.AutoSize = true;
			this.checkBox33.BackColor = System.Drawing.Color.Black;
			this.checkBox33.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox33.ForeColor = System.Drawing.Color.LawnGreen;
			this.checkBox33.Location = new System.Drawing.Point(472, 169);
			this.checkBox33.Name = "checkBox33";
			this.checkBox33.Size = new System.Drawing.Size(235, 19);
			this.checkBox33.TabIndex = 183;
			this.checkBox33.Text = "ANEJO F OTROS INGRESOS PAGINA 2";
			this.checkBox33.UseVisualStyleBackColor = false;
			// 
			// checkBox34
			// 
			this.checkBox34.AutoSize = true;
			this.checkBox34.BackColor = System.Drawing.Color.Black;
			this.checkBox34.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox34.ForeColor = System.Drawing.Color.LawnGreen;
			this.checkBox34.Location = new System.Drawing.Point(472, 195);
			this.checkBox34.Name = "checkBox34";
			this.checkBox34.Size = new System.Drawing.Size(235, 19);
			this.checkBox34.TabIndex = 184;
			this.checkBox34.Text = "ANEJO F OTROS INGRESOS PAGINA 3";
			this.checkBox34.UseVisualStyleBackColor = false;
			// 
			// tabPage3
			// 
			this.tabPage3.Controls.Add(this.checkBox145);
			this.tabPage3.Controls.Add(this.checkBox53);
			this.tabPage3.Controls.Add(this.checkBox11);
			this.tabPage3.Controls.Add(this.checkBox12);
			this.tabPage3.Controls.Add(this.checkBox13);
			this.tabPage3.Controls.Add(this.checkBox14);
			this.tabPage3.Controls.Add(this.checkBox15);
			this.tabPage3.Controls.Add(this.checkBox16);
			this.tabPage3.Controls.Add(this.checkBox35);
			this.tabPage3.Controls.Add(this.checkBox17);
			this.tabPage3.Controls.Add(this.checkBox18);
			this.tabPage3.Controls.Add(this.checkBox19);
			this.tabPage3.Controls.Add(this.checkBox20);
			this.tabPage3.Controls.Add(this.checkBox23);
			this.tabPage3.Location = new System.Drawing.Point(4, 22);
			this.tabPage3.Name = "tabPage3";
			this.tabPage3.Size = new System.Drawing.Size(772, 287);
			this.tabPage3.TabIndex = 2;
			this.tabPage3.Text = "FORMULARIOS";
			this.tabPage3.UseVisualStyleBackColor = true;
			// 
			// checkBox145
			// 
			this.checkBox145.AutoSize = true;
			this.checkBox145.BackColor = System.Drawing.Color.Black;
			this.checkBox145.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox145.ForeColor = System.Drawing.Color.LawnGreen;
			this.checkBox145.Location = new System.Drawing.Point(389, 88);
			this.checkBox145.Name = "checkBox145";
			this.checkBox145.Size = new System.Drawing.Size(290, 19);
			this.checkBox145.TabIndex = 188;
			this.checkBox145.Text = "ANEJO T ADICION A LA CONT. POR FALTA PAGO";
			this.checkBox145.UseVisualStyleBackColor = false;
			// 
			// checkBox53
			// 
			this.checkBox53.AutoSize = true;
			this.checkBox53.BackColor = System.Drawing.Color.Black;
			this.checkBox53.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox53.ForeColor = System.Drawing.Color.LawnGreen;
			this.checkBox53.Location = new System.Drawing.Point(389, 134);
			this.checkBox53.Name = "checkBox53";
			this.checkBox53.Size = new System.Drawing.Size(152, 19);
			this.checkBox53.TabIndex = 184;
			this.checkBox53.Text = "ANEJOS DE DETALLES";
			this.checkBox53.UseVisualStyleBackColor = false;
			// 
			// checkBox11
			// 
			this.checkBox11.AutoSize = true;
			this.checkBox11.BackColor = System.Drawing.Color.Black;
			this.checkBox11.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox11.ForeColor = System.Drawing.Color.LawnGreen;
			this.checkBox11.Location = new System.Drawing.Point(11, 10);
			this.checkBox11.Name = "checkBox11";
			this.checkBox11.Size = new System.Drawing.Size(314, 19);
			this.checkBox11.TabIndex = 172;
			this.checkBox11.Text = "ANEJO G VENTA O PERMUTA ACTIVOS NEG PROPIO";
			this.checkBox11.UseVisualStyleBackColor = false;
			// 
			// checkBox12
			// 
			this.checkBox12.AutoSize = true;
			this.checkBox12.BackColor = System.Drawing.Color.Black;
			this.checkBox12.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox12.ForeColor = System.Drawing.Color.LawnGreen;
			this.checkBox12.Location = new System.Drawing.Point(11, 38);
			this.checkBox12.Name = "checkBox12";
			this.checkBox12.Size = new System.Drawing.Size(308, 19);
			this.checkBox12.TabIndex = 173;
			this.checkBox12.Text = "ANEJO H ING. ANUALIDADES O PENSIONES LARGA";
			this.checkBox12.UseVisualStyleBackColor = false;
			// 
			// checkBox13
			// 
			this.checkBox13.AutoSize = true;
			this.checkBox13.BackColor = System.Drawing.Color.Black;
			this.checkBox13.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox13.ForeColor = System.Drawing.Color.LawnGreen;
			this.checkBox13.Location = new System.Drawing.Point(11, 66);
			this.checkBox13.Name = "checkBox13";
			this.checkBox13.Size = new System.Drawing.Size(315, 19);
			this.checkBox13.TabIndex = 174;
			this.checkBox13.Text = "ANEJO I GASTOS ORDIN. Y NECES. LARGA PAGINA 1";
			this.checkBox13.UseVisualStyleBackColor = false;
			// 
			// checkBox14
			// 
			this.checkBox14.AutoSize = true;
			this.checkBox14.BackColor = System.Drawing.Color.Black;
			this.checkBox14.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox14.ForeColor = System.Drawing.Color.LawnGreen;
			this.checkBox14.Location = new System.Drawing.Point(11, 122);
			this.checkBox14.Name = "checkBox14";
			this.checkBox14.Size = new System.Drawing.Size(262, 19);
			this.checkBox14.TabIndex = 176;
			this.checkBox14.Text = "ANEJO J GASTOS MEDICOS Y DONATIVOS";
			this.checkBox14.UseVisualStyleBackColor = false;
			// 
			// checkBox15
			// 
			this.checkBox15.AutoSize = true;
			this.checkBox15.BackColor = System.Drawing.Color.Black;
			this.checkBox15.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox15.ForeColor = System.Drawing.Color.LawnGreen;
			this.checkBox15.Location = new System.Drawing.Point(11, 150);
			this.checkBox15.Name = "checkBox15";
			this.checkBox15.Size = new System.Drawing.Size(279, 19);
			this.checkBox15.TabIndex = 177;
			this.checkBox15.Text = "ANEJO K INGRESO DE INDUSTRIA O NEGOCIO";
			this.checkBox15.UseVisualStyleBackColor = false;
			// 
			// checkBox16
			// 
			this.checkBox16.AutoSize = true;
			this.checkBox16.BackColor = System.Drawing.Color.Black;
			this.checkBox16.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox16.ForeColor = System.Drawing.Color.LawnGreen;
			this.checkBox16.Location = new System.Drawing.Point(11, 178);
			this.checkBox16.Name = "checkBox16";
			this.checkBox16.Size = new System.Drawing.Size(230, 19);
			this.checkBox16.TabIndex = 178;
			this.checkBox16.Text = "ANEJO L INGRESO DE AGRICULTURA";
			this.checkBox16.UseVisualStyleBackColor = false;
			// 
			// checkBox35
			// 
			this.checkBox35.AutoSize = true;
			this.checkBox35.BackColor = System.Drawing.Color.Black;
			this.checkBox35.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox35.ForeColor = System.Drawing.Color.LawnGreen;
			this.checkBox35.Location = new System.Drawing.Point(11, 94);
			this.checkBox35.Name = "checkBox35";
			this.checkBox35.Size = new System.Drawing.Size(315, 19);
			this.checkBox35.TabIndex = 175;
			this.checkBox35.Text = "ANEJO I GASTOS ORDIN. Y NECES. LARGA PAGINA 2";
			this.checkBox35.UseVisualStyleBackColor = false;
			// 
			// checkBox17
			// 
			this.checkBox17.AutoSize = true;
			this.checkBox17.BackColor = System.Drawing.Color.Black;
			this.checkBox17.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox17.ForeColor = System.Drawing.Color.LawnGreen;
			this.checkBox17.Location = new System.Drawing.Point(11, 206);
			this.checkBox17.Name = "checkBox17";
			this.checkBox17.Size = new System.Drawing.Size(302, 19);
			this.checkBox17.TabIndex = 179;
			this.checkBox17.Text = "ANEJO M INGRESO PROFESIONES Y COMISIONES";
			this.checkBox17.UseVisualStyleBackColor = false;
			// 
			// checkBox18
			// 
			this.checkBox18.AutoSize = true;
			this.checkBox18.BackColor = System.Drawing.Color.Black;
			this.checkBox18.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox18.ForeColor = System.Drawing.Color.LawnGreen;
			this.checkBox18.Location = new System.Drawing.Point(11, 234);
			this.checkBox18.Name = "checkBox18";
			this.checkBox18.Size = new System.Drawing.Size(208, 19);
			this.checkBox18.TabIndex = 180;
			this.checkBox18.Text = "ANEJO N INGRESO DE ALQUILER";
			this.checkBox18.UseVisualStyleBackColor = false;
			// 
			// checkBox19
			// 
			this.checkBox19.AutoSize = true;
			this.checkBox19.BackColor = System.Drawing.Color.Black;
			this.checkBox19.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox19.ForeColor = System.Drawing.Color.LawnGreen;
			this.checkBox19.Location = new System.Drawing.Point(389, 10);
			this.checkBox19.Name = "checkBox19";
			this.checkBox19.Size = new System.Drawing.Size(268, 19);
			this.checkBox19.TabIndex = 181;
			this.checkBox19.Text = "ANEJO O CONTRIBUCION BASICA ALTERNA";
			this.checkBox19.UseVisualStyleBackColor = false;
			// 
			// checkBox20
			// 
			this.checkBox20.AutoSize = true;
			this.checkBox20.BackColor = System.Drawing.Color.Black;
			this.checkBox20.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox20.ForeColor = System.Drawing.Color.LawnGreen;
			this.checkBox20.Location = new System.Drawing.Point(389, 36);
			this.checkBox20.Name = "checkBox20";
			this.checkBox20.Size = new System.Drawing.Size(182, 19);
			this.checkBox20.TabIndex = 182;
			this.checkBox20.Text = "ANEJO P AJUSTE GRADUAL";
			this.checkBox20.UseVisualStyleBackColor = false;
			// 
			// checkBox23
			// 
			this.checkBox23.AutoSize = true;
			this.checkBox23.BackColor = System.Drawing.Color.Black;
			this.checkBox23.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.checkBox23.ForeColor = System.Drawing.Color.LawnGreen;
			this.checkBox23.Location = new System.Drawing.Point(389, 62);
			this.checkBox23.Name = "checkBox23";
			this.checkBox23.Size = new System.Drawing.Size(197, 19);
			this.checkBox23.TabIndex = 183;
			this.checkBox23.Text = "ANEJO R SOCIEDAD ESPECIAL";
			this.checkBox23.UseVisualStyleBackColor = false;
			// 
			// label13
			// 
			this.label13.AutoSize = true;
			this.label13.BackColor = System.Drawing.Color.Transparent;
			this.label13.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.label13.ForeColor = System.Drawing.Color.Red;
			this.label13.Location = new System.Drawing.Point(425, 36);
			this.label13.Name = "label13";
			this.label13.Size = new System.Drawing.Size(79, 15);
			this.label13.TabIndex = 189;
			this.label13.Text = "OPCION 94";
			this.label13.Visible = false;
			// 
			// PrintLarga94
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(792, 374);
			this.Controls.Add(this.label13);
			this.Controls.Add(this.tabControl1);
			this.Controls.Add(this.checkBox113);
			this.Controls.Add(this.checkBox59);
			this.Controls.Add(this.checkBox58);
			this.Controls.Add(this.radioButton2);
			this.Controls.Add(this.radioButton1);
			this.Controls.Add(this.button8);
			this.Controls.Add(this.checkBox24);
			this.Controls.Add(this.checkBox30);
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.Name = "PrintLarga94";
			this.Text = "OPCION 94";
			this.Load += new System.EventHandler(this.PrintLarga94_Load);
			this.tabControl1.ResumeLayout(false);
			this.tabPage1.ResumeLayout(false);
			this.tabPage1.PerformLayout();
			this.tabPage2.ResumeLayout(false);
			this.tabPage2.PerformLayout();
			this.tabPage3.ResumeLayout(false);
			this.tabPage3.PerformLayout();
			this.ResumeLayout(false);
			this.PerformLayout();

		}
			#endregion

		/// <summary>
		/// Stays null unless assigned; Dispose checks for that.
		/// </summary>
		private System.ComponentModel.IContainer components;
		/// <summary>
		/// Save to folder: when ticked, each click prompts for an output folder.
		/// </summary>
		private System.Windows.Forms.CheckBox checkBox113;
		/// <summary>
		/// Blank forms: replaces every loaded record with the blank record and is passed to the
		/// generators.
		/// </summary>
		private System.Windows.Forms.CheckBox checkBox59;
		private System.Windows.Forms.CheckBox checkBox58;
		private System.Windows.Forms.RadioButton radioButton2;
		/// <summary>
		/// Preview when checked, which is the default; otherwise the PDF path goes to Reader with
		/// the print switch.
		/// </summary>
		private System.Windows.Forms.RadioButton radioButton1;
		/// <summary>
		/// Runs the whole selection and render pass.
		/// </summary>
		private System.Windows.Forms.Button button8;
		private System.Windows.Forms.CheckBox checkBox24;
		/// <summary>
		/// Auto-select: ticking it runs PReselectFormas.
		/// </summary>
		private System.Windows.Forms.CheckBox checkBox30;
		private System.Windows.Forms.TabControl tabControl1;
		private System.Windows.Forms.TabPage tabPage1;
		private System.Windows.Forms.TabPage tabPage2;
		private System.Windows.Forms.CheckBox checkBox224;
		private System.Windows.Forms.CheckBox checkBox183;
		private System.Windows.Forms.CheckBox checkBox163;
		private System.Windows.Forms.CheckBox checkBox162;
		private System.Windows.Forms.CheckBox checkBox56;
		private System.Windows.Forms.CheckBox checkBox37;
		private System.Windows.Forms.CheckBox checkBox38;
		private System.Windows.Forms.CheckBox checkBox39;
		private System.Windows.Forms.CheckBox checkBox44;
		private System.Windows.Forms.CheckBox checkBox45;
		private System.Windows.Forms.CheckBox checkBox26;
		private System.Windows.Forms.CheckBox checkBox4;
		private System.Windows.Forms.CheckBox checkBox3;
		private System.Windows.Forms.CheckBox checkBox2;
		private System.Windows.Forms.CheckBox checkBox1;
		private System.Windows.Forms.CheckBox checkBox25;
		private System.Windows.Forms.CheckBox checkBox27;
		private System.Windows.Forms.CheckBox checkBox28;
		private System.Windows.Forms.CheckBox checkBox188;
		private System.Windows.Forms.CheckBox checkBox29;
		private System.Windows.Forms.Label label15;
		private System.Windows.Forms.Label label14;
		private System.Windows.Forms.CheckBox checkBox165;
		private System.Windows.Forms.CheckBox checkBox164;
		private System.Windows.Forms.CheckBox checkBox112;
		private System.Windows.Forms.CheckBox checkBox111;
		private System.Windows.Forms.CheckBox checkBox110;
		private System.Windows.Forms.CheckBox checkBox9;
		private System.Windows.Forms.CheckBox checkBox5;
		private System.Windows.Forms.CheckBox checkBox6;
		private System.Windows.Forms.CheckBox checkBox7;
		private System.Windows.Forms.CheckBox checkBox8;
		private System.Windows.Forms.CheckBox checkBox31;
		private System.Windows.Forms.CheckBox checkBox32;
		private System.Windows.Forms.CheckBox checkBox40;
		private System.Windows.Forms.CheckBox checkBox10;
		private System.Windows.Forms.CheckBox checkBox33;
		private System.Windows.Forms.CheckBox checkBox34;
		private System.Windows.Forms.TabPage tabPage3;
		private System.Windows.Forms.Label label13;
		private System.Windows.Forms.CheckBox checkBox145;
		private System.Windows.Forms.CheckBox checkBox53;
		private System.Windows.Forms.CheckBox checkBox11;
		private System.Windows.Forms.CheckBox checkBox12;
		private System.Windows.Forms.CheckBox checkBox13;
		private System.Windows.Forms.CheckBox checkBox14;
		private System.Windows.Forms.CheckBox checkBox15;
		private System.Windows.Forms.CheckBox checkBox16;
		private System.Windows.Forms.CheckBox checkBox35;
		private System.Windows.Forms.CheckBox checkBox17;
		private System.Windows.Forms.CheckBox checkBox18;
		private System.Windows.Forms.CheckBox checkBox19;
		private System.Windows.Forms.CheckBox checkBox20;
		private System.Windows.Forms.CheckBox checkBox23;
		/// <summary>
		/// Only its page orientation is set, inside the detail-list loop.
		/// </summary>
		private System.Drawing.Printing.PrintDocument printDocument1;
		/// <summary>
		/// Reused across clicks, so its SelectedPath persists between prompts.
		/// </summary>
		private System.Windows.Forms.FolderBrowserDialog folderBrowserDialog1;
		private System.Windows.Forms.CheckBox checkBox21;

}
}
