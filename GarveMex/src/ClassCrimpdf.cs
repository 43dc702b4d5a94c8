/*
 * Fills a blank form by stamping text and check marks onto the first page of a PDF template
 * embedded in the assembly, and writes the result to a new file. Callers set the properties
 * (output folder, form type, license flags and the positional DataTopr array) and then call
 * FomaCrim1 with a second string array. FomaCrim1 reads both arrays by fixed index and places each
 * value at hard-coded page coordinates. A watermark or a large VOID stamp can be added depending
 * on the two flags. The method returns true on success, or logs the exception and returns false.
 */
using System;
using iTextSharp.text;
using iTextSharp.text.pdf;
using System.Reflection;
using System.IO;
namespace GarveMex
{
public partial class ClassCrimpdf
{
	bool valbool,valff;
	string pdfgenerado;
    int tipoplanilla;

    string[] ncis ;
	automlib.Clasedata dt=new automlib.Clasedata (); 
	string direciongenerarpdf="",servr="";
	public ClassCrimpdf ()
	{ 
		
	}
	/// <summary>
	/// Set to true inside FomaCrim1 when the student version is active, so the VOID stamp is
	/// skipped in that case.
	/// </summary>
	public bool datasalidasyactivado {get {return valbool; } set {valbool=value ;}}
	public bool Vercionestudiantyl {get {return valff; } set {valff=value ;}}
	public string pdf_generado {get {return pdfgenerado; } set {pdfgenerado=value ;}}
	public string Direcion_Generar_pdf {get {return direciongenerarpdf; } set {direciongenerarpdf=value ;}}
    public int TipoPlanilla {get {return tipoplanilla; } set {tipoplanilla=value ;}}
	public string Servidor {get {return servr; } set {servr=value ;}}
    /// <summary>
    /// Read positionally by FomaCrim1, which reads up to index 48, so it needs at least 49 entries.
    /// Entry 16 is rewritten in place with its separators removed.
    /// </summary>
    public string[] DataTopr { get { return ncis; } set { ncis = value; } }    

	/// <summary>
	/// Any exception, including an index past the end of either array, is caught and turns into a
	/// false return. heding is changed in place, so the caller sees the cleaned date and the
	/// dash-free heding[26].
	/// </summary>
	public bool FomaCrim1( string[] heding ,int tIp)
	{
		// Declared outside the try so the catch block can close the output file if it was opened.
		FileStream salida = null;
		try 
		{   Assembly asp=Assembly.GetExecutingAssembly ();
		string filename="GarveMex.crim.PlanillaBilingue.pdf";
		if (tIp == 1) {
			filename="GarveMex.crim.PlanillaBilingue.pdf";
		}
		Stream ee = asp.GetManifestResourceStream(filename);
		iTextSharp.text.pdf.PdfReader lector = new iTextSharp.text.pdf.PdfReader(ee);
		int nf=lector .NumberOfPages ;
		Rectangle rect = lector.GetPageSize (1);
		// alto takes the page width and ancho the page height. All later X positions are measured
		// from alto and most Y positions from ancho.
		float alto = rect.Width;
		float ancho = rect.Height ;
		float y =alto;
		float x = ancho;
		float px,py,pin,pinb,hh,hv,bancho,baja;
		// This local Cautom hides the field of the same name, so every dt below refers to this
		// instance.
		automlib.Cautom dt=new automlib.Cautom ();
		px=alto ;
		pinb=ancho;
		py=alto;
		pin=ancho;
		// hv is the vertical step between rows and hh the horizontal step between single-character
		// boxes, both in PDF points.
		hv=  12.1f;
		baja=ancho;
		bancho=alto;
		hh= 18.75f;
		// The file is always named PlanillCrim.pdf and is overwritten on each call, because
		// FileMode.Create is used.
		pdf_generado = Direcion_Generar_pdf + "PlanillCrim.pdf";
		Document pagina = new Document(rect, 50, 50, 50, 50);
		PdfWriter mide = PdfWriter.GetInstance (pagina , salida = new FileStream (pdf_generado, FileMode.Create));
		pagina.Open();
		PdfContentByte over =mide.DirectContent ; 
		// Template page 1 is drawn at the origin, and every later ShowTextAligned call paints on
		// top of it.
		pagina.NewPage();	PdfImportedPage paginaimportada =mide.GetImportedPage (lector, 1);
		over.AddTemplate (paginaimportada ,0,0);
			
		BaseFont bf=BaseFont.CreateFont ("TributaLib.TributaLib.text.pdf.fonts.ARIAL.ttf", "Cp1252", true );
		// The built-in Courier font is used only for the student watermark.
		BaseFont arial=BaseFont .CreateFont ("Courier", "Cp1250",false  );
			
		over.SetFontAndSize (bf,14);			
		px=alto-209;
		// pinb = ancho - 9.7*12.1 = ancho - 117.37, the row used for DataTopr[48] and, after a
		// second drop, for entry 17.
		pinb-= (hv*(9.7f));
		over.BeginText();
            
            // Alignment 2 is right-aligned. For a two-character value such as "AB", Remove(1,1)
            // leaves "A" and Remove(0,1) leaves "B", so the two characters land 17 points apart.
            if(DataTopr [48].Length >1 )
		{
                over.ShowTextAligned(2, DataTopr[48].Remove(1, 1), px, pinb, 0);
                over.ShowTextAligned(2, DataTopr[48].Remove(0, 1), px + 17, pinb, 0);
		}  
		 
		py=baja-95;	pin=bancho-161.5f;
		if(DataTopr [35]=="1")
		{ over.SetFontAndSize (bf,12);
			over.ShowTextAligned (2,"X",pin,py,0);
			over.ShowTextAligned (2,"X",pin,py,0);
			over.SetFontAndSize (bf,14); 
		} 
		py-=  91;
		pin-=262;
		if(DataTopr [36]=="1")
		{ over.SetFontAndSize (bf,12);
			over.ShowTextAligned (2,"X",pin,py,0);
			over.ShowTextAligned (2,"X",pin,py,0);
			over.SetFontAndSize (bf,14); 
		}  	
		
		//COLOCA FECHA 
		int idchf=10;
        if (TipoPlanilla == 1)
        {
            idchf =  28;	
        }
        else if (TipoPlanilla == 2)
        {
            idchf = 10;	
        }  
         
		pin=pin+42;
		py = py-44;
		over.SetFontAndSize (bf,14);		
		// Separators and spaces are removed so that only the date digits remain to be spread over
		// the boxes.
		heding[idchf]=heding[idchf].Replace("\\","");
		heding[idchf]=heding[idchf].Replace("/","");
		heding[idchf]=heding[idchf].Replace("-","");
		heding[idchf]=heding[idchf].Replace(".","");
		heding[idchf]=heding[idchf].Replace(",","");
		heding[idchf]=heding[idchf].Replace(" ","");
		// Digits are counted from the right, so a short value fills the rightmost boxes. For
		// example, "12/05/2023" becomes "12052023", which has length 8. Box 1 stays empty and
		// boxes 2 to 9 get 1,2,0,5,2,0,2,3. Double steps after boxes 3 and 5 skip the printed
		// gaps, and pin ends 10*hh to the right of where it started.
		if(heding[idchf].Length>8)
		{   
			over.ShowTextAligned(0,heding[idchf].Substring(heding[idchf].Length-9,1), pin, py,0);
		} 
		pin += hh;
		if(heding[idchf].Length>7)
		{
			over.ShowTextAligned(0,heding[idchf].Substring(heding[idchf].Length-8,1), pin, py,0);
		} 
		pin += hh;
		if(heding[idchf].Length>6)
		{ 
			over.ShowTextAligned(0,heding[idchf].Substring(heding[idchf].Length-7,1), pin, py,0);
		} 
		  pin += (hh*2f);
		if(heding[idchf].Length>5)
		{ 
			over.ShowTextAligned(0,heding[idchf].Substring(heding[idchf].Length-6,1), pin, py,0);
		}
		pin += hh;
		if(heding[idchf].Length>4)
		{
			over.ShowTextAligned(0,heding[idchf].Substring(heding[idchf].Length-5,1) , pin, py,0);
		} 
		pin += (hh*2f);
		if(heding[idchf].Length>3)
		{
			over.ShowTextAligned(0,heding[idchf].Substring(heding[idchf].Length-4,1), pin, py,0);
		}
		pin += hh;
		if(heding[idchf].Length>2)
		{ 
			over.ShowTextAligned(0,heding[idchf].Substring(heding[idchf].Length-3,1), pin, py,0);
		}  	
		pin +=hh;
		if(heding[idchf].Length>1)
		{ 
			over.ShowTextAligned(0,heding[idchf].Substring(heding[idchf].Length-2,1), pin, py,0);
		}
		pin +=hh;
		if(heding[idchf].Length>0)
		{
			over.ShowTextAligned(0,heding[idchf].Substring(heding[idchf].Length-1,1), pin, py,0); 
		} 
		//codigo del empleador
		over.SetFontAndSize (bf,10);	
		// Values longer than 25 characters drop to size 7 so they fit in the field.
		if (DataTopr[5].Length >25)
		{
			over.SetFontAndSize (bf,7);	
		}
		over.ShowTextAligned(0, DataTopr[5],alto- 570, py,0);//NRO. DE PATRONO
		over.SetFontAndSize (bf,14);			
		
		int idchcodigodelempleadogr=16;		
		// Moves back the 10*hh advanced by the date boxes, so the employer-code boxes start in the
		// same column as the date.
		pin=pin -(hh*10f);
		py=py-(hv*3.8f);	
		// Unlike the date, spaces are kept here, and each one takes a box.
		DataTopr [idchcodigodelempleadogr]=DataTopr [idchcodigodelempleadogr].Replace("\\","");
		DataTopr [idchcodigodelempleadogr]=DataTopr [idchcodigodelempleadogr].Replace("/","");
		DataTopr [idchcodigodelempleadogr]=DataTopr [idchcodigodelempleadogr].Replace("-","");
		DataTopr [idchcodigodelempleadogr]=DataTopr [idchcodigodelempleadogr].Replace(".","");
		DataTopr [idchcodigodelempleadogr]=DataTopr [idchcodigodelempleadogr].Replace(",","");
		if(DataTopr [idchcodigodelempleadogr].Length>8)
		{   
			over.ShowTextAligned(0,DataTopr [idchcodigodelempleadogr].Substring(DataTopr [idchcodigodelempleadogr].Length-9,1), pin, py,0);
		} 
		pin += hh;
		if(DataTopr [idchcodigodelempleadogr].Length>7)
		{ 
			over.ShowTextAligned(0,DataTopr [idchcodigodelempleadogr].Substring(DataTopr [idchcodigodelempleadogr].Length-8,1), pin, py,0);
		} 
		pin += hh;
		if(DataTopr [idchcodigodelempleadogr].Length>6)
		{ 
			over.ShowTextAligned(0,DataTopr [idchcodigodelempleadogr].Substring(DataTopr [idchcodigodelempleadogr].Length-7,1), pin, py,0);
		} 
		pin += (hh*2f);
		if(DataTopr [idchcodigodelempleadogr].Length>5)
		{ 
			over.ShowTextAligned(0,DataTopr [idchcodigodelempleadogr].Substring(DataTopr [idchcodigodelempleadogr].Length-6,1), pin, py,0);
		}
		pin += hh;
		if(DataTopr [idchcodigodelempleadogr].Length>4)
		{ 
			over.ShowTextAligned(0,DataTopr [idchcodigodelempleadogr].Substring(DataTopr [idchcodigodelempleadogr].Length-5,1), pin, py,0);
		} 
		
		pin += (hh*2f);
		if(DataTopr [idchcodigodelempleadogr].Length>3)
		{ 
			over.ShowTextAligned(0,DataTopr [idchcodigodelempleadogr].Substring(DataTopr [idchcodigodelempleadogr].Length-4,1), pin, py,0);
		}   
		pin += hh;
		if(DataTopr [idchcodigodelempleadogr].Length>2)
		{ 
			over.ShowTextAligned(0,DataTopr [idchcodigodelempleadogr].Substring(DataTopr [idchcodigodelempleadogr].Length-3,1), pin, py,0);
		} 
		pin += hh;
		if(DataTopr [idchcodigodelempleadogr].Length>1)
		{ 
			over.ShowTextAligned(0,DataTopr [idchcodigodelempleadogr].Substring(DataTopr [idchcodigodelempleadogr].Length-2,1), pin, py,0);
		}  	
		pin += hh;
		if(DataTopr [idchcodigodelempleadogr].Length>0)
		{ 
			over.ShowTextAligned(0,DataTopr [idchcodigodelempleadogr].Substring(DataTopr [idchcodigodelempleadogr].Length-1,1), pin, py,0); 
		} 
		
		//posicionar en el numero del patron
		int idchnumeropatron=17;		 

		pinb -= (hv*26.8f);
		px =px -201;
		// Only the last two characters of entry 17 are printed, on the pinb row.
		if(DataTopr [idchnumeropatron].Length>1)
		{ 
			over.ShowTextAligned(0,DataTopr [idchnumeropatron].Substring(DataTopr [idchnumeropatron].Length-2,1), px, pinb,0);
		}  	
		px += hh; 
		if(DataTopr [idchnumeropatron].Length>0)
		{ 
			over.ShowTextAligned(0,DataTopr [idchnumeropatron].Substring(DataTopr [idchnumeropatron].Length-1,1), px, pinb,0); 
		} 
		
		over.SetFontAndSize (bf,10);
		over.ShowTextAligned(0, DataTopr [6],alto- 570, py,0);//NOMBRE DEL EMPLEADOR
		over.SetFontAndSize (bf,14);			
		py-=(hv*1.5f);
		over.SetFontAndSize (bf,9);	
		over.ShowTextAligned(0, DataTopr [7] ,alto- 450 , py,0);
		py-=  (hv*1f);
		over.ShowTextAligned(0, DataTopr [8] ,alto- 570, py,0);
		over.SetFontAndSize (bf,9);		
		py-=  (hv*2f);
		over.ShowTextAligned(0,dt.formatoZippxxxx_xxxx( DataTopr [13]) ,alto-300, py,0);
		over.ShowTextAligned(0,DataTopr [9] ,alto- 570, py,0);
		py-=  (hv*(2.2f+0.2f));
		over.ShowTextAligned(0,DataTopr [10] ,alto- 580, py,0);
		py-=  (hv*(0.8f));
		over.ShowTextAligned(0, DataTopr [11],alto- 580, py,0);
		over.SetFontAndSize (bf,12);	
		// Padding an empty value to five spaces keeps Insert(3, ...) valid. A value that is
		// shorter than three characters once dashes are removed still makes Insert throw, and the
		// method then returns false.
		if(heding [26].Length <1)
		{
			heding [26]="     ";
		}
            over.ShowTextAligned(0, heding[2], alto - 320, py + 2, 0);
		heding[26]=heding[26].Replace("-","");
		// Six spaces after the third character push the rest of the value into the next printed
		// segment.
		over.ShowTextAligned(0, heding[26].Insert(3,"      "),alto-265, py +2,0);
		
		py-= (hv*(3f-0.5f));
		over.SetFontAndSize (bf,10);	
		if (DataTopr [12].Length >25)
		{
			over.SetFontAndSize (bf,7);
		}
		over.ShowTextAligned(0, DataTopr [12],alto-580  , py,0);
		over.SetFontAndSize (bf,10);	
	    py-=  hv*2.8f;
		over.ShowTextAligned(0     , DataTopr [9],alto- 530, py,0);
		// Moves back up 7.3 rows to put entries 1, 2 and 3 near the top-right area.
		py +=hv*(6+1.3f);
			over.ShowTextAligned(0,DataTopr [1]+"    "+DataTopr [2]+"           "+DataTopr [3],alto-134  , py,0);			

		px=alto-268.5f;
		py= py -54f;
     
        // Only type 2 forms have this two-way choice. "1" marks the left box, and any other value
        // marks the box 47 points to the right.
        if (TipoPlanilla == 2)
        {
			if (heding [30]=="1")
			{
				over.SetFontAndSize (bf,12);
				over.ShowTextAligned(2,"X",px,py,0);
				over.ShowTextAligned(2,"X",px,py,0);
				over.SetFontAndSize (bf,14); 
			}
			else
			{
				over.SetFontAndSize (bf,12);
				over.ShowTextAligned(2,"X",px+47,py,0);
				over.ShowTextAligned(2,"X",px+47,py,0);
				over.SetFontAndSize (bf,14); 
			}
        }
        py= py -hv*3f;
		// The same two-box rule as above, driven by DataTopr[33], on every form type.
		if (DataTopr [33]=="1")
		{
			over.SetFontAndSize (bf,12);
			over.ShowTextAligned(2,"X",px,py,0);
			over.ShowTextAligned(2,"X",px,py,0);
			over.SetFontAndSize (bf,14); 
		}
		else
		{
			over.SetFontAndSize (bf,12);
			over.ShowTextAligned(2,"X",px+47,py,0);
			over.ShowTextAligned(2,"X",px+47,py,0);
			over.SetFontAndSize (bf,14); 
		}
		// Entries 21 to 27 are laid out as two rows of checkboxes. The odd indexes go on the upper
		// row and the even ones on the lower row, in columns 112 and 103.5 points apart. Entry 27
		// sits 95 points further right on the lower row.
		py= py -hv*(2.6f+1+0.2f);
		px=px-279;
		if(DataTopr [21]=="1")
		{
			over.SetFontAndSize (bf,12);
			over.ShowTextAligned(2,"X",px,py,0);
			over.ShowTextAligned(2,"X",px,py,0);
			over.SetFontAndSize (bf,14); 	
		}
		px+=112; 
		if(DataTopr [23]=="1")
		{
			over.SetFontAndSize (bf,12);
			over.ShowTextAligned(2,"X",px,py,0);
			over.ShowTextAligned(2,"X",px,py,0);
			over.SetFontAndSize (bf,14); 
		}
		px+=(95+8.5f);
		if(DataTopr [25]=="1")
		{
			over.SetFontAndSize (bf,12);
			over.ShowTextAligned(2,"X",px,py,0);
			over.ShowTextAligned(2,"X",px,py,0);
			over.SetFontAndSize (bf,14); 
		} 
		py= py -hv*1.8f;
		// Undoes the two column steps so the lower row starts in the same column as entry 21.
		px=px-(95+8.5f);
		px=px-112; 
		if(DataTopr [22]=="1")
		{ 
			over.SetFontAndSize (bf,12);
			over.ShowTextAligned(2,"X",px,py,0);
			over.ShowTextAligned(2,"X",px,py,0);
			over.SetFontAndSize (bf,14); 	
		}
		px+=112; 
		if(DataTopr [24]=="1")
		{
			over.SetFontAndSize (bf,12);
			over.ShowTextAligned(2,"X",px,py,0);
			over.ShowTextAligned(2,"X",px,py,0);
			over.SetFontAndSize (bf,14); 
		}
		px+=(95+8.5f); 
		if(DataTopr [26]=="1")
		{ 
			over.SetFontAndSize (bf,12);
			over.ShowTextAligned(2,"X",px,py,0);
			over.ShowTextAligned(2,"X",px,py,0);
			over.SetFontAndSize (bf,14); 
		}
		px+=95;
		if(DataTopr [27]=="1")
		{
			over.SetFontAndSize (bf,12);
			over.ShowTextAligned(2,"X",px,py,0);
			over.ShowTextAligned(2,"X",px,py,0);
			over.SetFontAndSize (bf,14); 
		}   
		py= py -hv*3.2f;
		// The next row starts 338 points left of the entry-27 column. Entries 28 to 32 follow with
		// uneven spacing matching the template.
		px=px-338; 
		if(DataTopr [28]=="1")
		{   
			over.SetFontAndSize (bf,12);
			over.ShowTextAligned(2,"X",px,py,0);
			over.ShowTextAligned(2,"X",px,py,0);
			over.SetFontAndSize (bf,14); 	
		}
		px+=68; 
		if(DataTopr [29]=="1")
		{   
			over.SetFontAndSize (bf,12);
			over.ShowTextAligned(2,"X",px,py,0);
			over.ShowTextAligned(2,"X",px,py,0);
			over.SetFontAndSize (bf,14); 
		}
		px+=64; 
		if(DataTopr [30]=="1")
		{   
			over.SetFontAndSize (bf,12);
			over.ShowTextAligned(2,"X",px,py,0);
			over.ShowTextAligned(2,"X",px,py,0);
			over.SetFontAndSize (bf,14); 
		}
		px+=85;
		if(DataTopr [31]=="1")
		{   
			over.SetFontAndSize (bf,12);
			over.ShowTextAligned(2,"X",px,py,0);
			over.ShowTextAligned(2,"X",px,py,0);
			over.SetFontAndSize (bf,14); 
		}
		px+=77;
		if(DataTopr [32]=="1")
		{   
			over.SetFontAndSize (bf,12);
			over.ShowTextAligned(2,"X",px,py,0);
			over.ShowTextAligned(2,"X",px,py,0);
			over.SetFontAndSize (bf,14); 
		}		

		over.SetFontAndSize (bf,8);
			// An absolute Y of 195, independent of the running py.
			baja=195 ;
		over.ShowTextAligned(0, DataTopr [4],alto-570, baja,0);
		over.SetFontAndSize (bf,6);
	
		// compania
		over.ShowTextAligned(0, dt.Company,alto-340, y-y+62,0);
		// The main text block must end before the watermark and VOID blocks each open their own
		// BeginText.
		over.EndText();
		if(Vercionestudiantyl)
		{
			datasalidasyactivado=true;
			over.SetFontAndSize(arial ,17);
			over.BeginText();
			// The 90 in the last argument rotates the text so it runs vertically up the page. It
			// is drawn at two X positions.
			over.ShowTextAligned(2,"LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL",alto-420,ancho-52,90);
			over.ShowTextAligned(2,"LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL",alto-220,ancho-52,90);
			over.EndText();
		}     
		// The large VOID stamp appears only when neither the caller nor the student-version branch
		// has set the flag to true.
		if(!datasalidasyactivado)
		{
			over.SetFontAndSize(bf ,170);
			
			over.BeginText(); 
			over.ShowTextAligned(2,"VOID",alto-20,ancho-352,0);
			
			over.EndText();
		}
		// Closing the document finishes the PDF and writes it out to pdf_generado.
		pagina.Close();	
		return true ;
		} 
		catch (Exception ee)
		{  
			automlib.Cautom dt=new automlib.Cautom ();
		// The exception message is passed to trampa with code 1 before the partly written file is
		// closed.
		dt.trampa (1,".errror "+ee.Message);
		if (salida != null) salida.Close();
		return false ;
		}
	}
}
}
