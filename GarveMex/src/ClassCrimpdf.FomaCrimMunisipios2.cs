/*
 * Fills a PDF form: page 1 of an embedded template is laid over a new page, rotated text is drawn
 * on top, and the result is written to the folder in Direcion_Generar_pdf under a fixed file name.
 * Separators are stripped from both input arrays, then a heading and a boxed digit field are drawn
 * from heding, then 23 table rows are drawn from datas. Row 0 totals a fixed group of names, rows
 * 1 to 21 each show one named entry, and row 22 shows the running totals. Each number is drawn one
 * character per box, right-aligned by reading characters from the end of its string. A student
 * banner or a large VOID mark follows, depending on two class flags, and the method returns true
 * only when the document closes without an exception.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Text;
using System.Drawing.Printing;
using System.IO;
using System.Reflection;
using System.Windows.Forms;
using automlib;
using iTextSharp.text;
using iTextSharp.text.pdf;
using iTextSharp.text.html;
using iTextSharp.text.xml;



namespace GarveMex
{
	public partial class ClassCrimpdf
	{
		/*
		 * Funcion para la planilla
		 * */
        public bool FomaCrimMunisipios2(string[] datas, string[] heding, int tIp)// Arreglo de datos de cuanto subtotal
        {
            // Set to true only after the document is closed, so any exception leaves it false
            // through the catch block.
            Boolean resultado;
            
            
            // Declared outside the try so the catch can close the output file if it was opened
            // before the failure.
            FileStream salida = null;
            try{
                int a, e;
                // Removes backslash, slash, hyphen, period and comma from every entry in place, so
                // "1,234.56" becomes "123456". Arrays are passed by reference, so the caller's
                // datas and heding arrays are changed as well. A null entry throws here, and the
                // method then returns false.
                for (a = 0; a < datas.Length; a++)
                {
                    datas[a] = datas[a].Replace("\\", "");
                    datas[a] = datas[a].Replace("/", "");
                    datas[a] = datas[a].Replace("-", "");
                    datas[a] = datas[a].Replace(".", "");
                    datas[a] = datas[a].Replace(",", "");
                }
                // Same cleaning for the heading values, so the digit field drawn from heding holds
                // only the characters that remain.
                for (e = 0; e < heding.Length; e++)
                {
                    heding[e] = heding[e].Replace("\\", "");
                    heding[e] = heding[e].Replace("/", "");
                    heding[e] = heding[e].Replace("-", "");
                    heding[e] = heding[e].Replace(".", "");
                    heding[e] = heding[e].Replace(",", "");
                }
                
        		// The template is read from a manifest resource. GetManifestResourceStream returns
        		// null when the name is not found, PdfReader then throws, and control lands in the
        		// catch.
        		Assembly assm = Assembly.GetExecutingAssembly();
            	string wqrplantilla = "GarveMex.crim.38316B.PDF";
				Stream sseccrim = assm.GetManifestResourceStream(wqrplantilla);
				
				PdfReader reader = new PdfReader(sseccrim);
				// The output page takes the size of the template's first page, and every
				// coordinate below is an offset from that page's width and height.
				iTextSharp.text.Rectangle pagsakmas1= reader.GetPageSize(1);
				float ws = pagsakmas1.Width;
				float hs = pagsakmas1.Height;
				
				
				
				float wc_crim = ws;
				float hc_crim = hs;
				
				// This one helper instance converts table strings into long values for the totals,
				// formats the totals for printing and supplies the Company text.
				Cautom noni_c_crim = new Cautom();
				
				
			
				//CORdenADAS
				float psesc=hc_crim;
				float psesd=wc_crim;
				
				// CORdenADAS INICIAL
				float dbxx=wc_crim;   // Datos desde esquina derrecha.
				float dbyy=hc_crim;   // Datos desde esquina abajo.
				// Base spacing between character boxes. It is cut to 14.4 for the heading field
				// and then to 12.9 for the table.
				float increm_crim =17f;
				
       	     // pdf_generado is a class member, so after the call it still holds the path of the
       	     // last file written.
       	     pdf_generado = Direcion_Generar_pdf + "AnejoCrimM2.pdf";
				//Se crea el documento a escribir el pdf
				Document documentcrim= new Document(pagsakmas1,50,50,50,50);
				// The FileStream is assigned to salida inside the call so the catch can reach it.
				// FileMode.Create overwrites any existing file with that name.
				PdfWriter writed = PdfWriter.GetInstance(documentcrim, salida = new FileStream(pdf_generado, FileMode.Create));
				//Se abre el documento
				documentcrim.Open();
				
				
				// DirectContent is the raw layer that takes both the imported template and all the
				// text, and it can only be used after Open.
				PdfContentByte cb4crim = writed.DirectContent;
				documentcrim.NewPage();
				
				// Page 1 of the template is placed at the origin with no scaling. It is drawn
				// before any text so that the text sits on top of it.
				PdfImportedPage document1 = writed.GetImportedPage(reader, 1);
				cb4crim.AddTemplate(document1, 0,0);
				
				//Se crea un objeto respecto al la fuente y tamaño
				BaseFont bfcrim= BaseFont.CreateFont("TributaLib.TributaLib.text.pdf.fonts.ARIAL.ttf",BaseFont.CP1252, BaseFont.EMBEDDED);
				
				// Courier is used only for the student banner.
				BaseFont fontparavoid=BaseFont.CreateFont ("Courier",BaseFont.CP1250,false);
				// Size 13 applies to the heading line and to the heading digit field.
				cb4crim.SetFontAndSize(bfcrim, 13);
				
				// Every ShowTextAligned call up to the Company line must stay between this
				// BeginText and the matching EndText.
				cb4crim.BeginText();

				// Table start x: for page width ws it is ws-496.5 here, and it moves by +2.5 to
				// ws-494 before the rows are drawn.
				dbxx -= 496.5f;

				// Table start y is height-632 here and drops by 34 to height-666 before the rows
				// are drawn.
				dbyy -= 632f;

				
				// Type 2 prints one heading value, type 1 joins four values with two spaces, and
				// any other type prints no heading line. Both draw at the same spot, rotated 90
				// degrees so the text runs up the page. Type 2 needs at least 38 heding entries
				// and type 1 at least 30.
				if(TipoPlanilla == 2){
				cb4crim.ShowTextAligned (0,heding[37], wc_crim-600, hc_crim-650, 90);
				}
				
				if(TipoPlanilla == 1){
				cb4crim.ShowTextAligned (0,heding[24]+"  "+heding[23]+"  "+heding[22]+"  "+heding[29], wc_crim-600, hc_crim-650, 90);
				}
				
			    // 17 - 2.6 = 14.4 points between the heading digit boxes.
			    increm_crim-=2.6f;
				// Index of the heading value shown in the digit field: 10 for type 2, and 28 for
				// type 1 or any other type, so heding needs at least 29 entries in every case.
				int unaposi=28;
				if(TipoPlanilla == 1){
					unaposi=28;
				}else{
					if(TipoPlanilla == 2){
						unaposi=10;
					}
				}
				
				
				//--------------------------------
				psesd=wc_crim-547.5f;
				psesc=hc_crim-215f;
				// Draws the last nine characters of the chosen heading value, one per box, moving
				// up 14.4 each time. A box is drawn only if the string is long enough, so a short
				// value leaves the first boxes blank: "12345" skips boxes one to four and puts 1
				// to 5 in boxes five to nine. Characters before the last nine are never drawn.
				if(heding[unaposi].Length>8)cb4crim.ShowTextAligned (0,heding[unaposi].Substring(heding[unaposi].Length-9,1),psesd, psesc, 90);
				psesc+=increm_crim;
				if(heding[unaposi].Length>7)cb4crim.ShowTextAligned (0,heding[unaposi].Substring(heding[unaposi].Length-8,1),psesd, psesc, 90);
				psesc+=increm_crim;
				if(heding[unaposi].Length>6)cb4crim.ShowTextAligned (0,heding[unaposi].Substring(heding[unaposi].Length-7,1),psesd, psesc, 90);
				// This double step leaves a 28.8-point gap after the third box. A second one
				// follows the fifth box, so the nine boxes form groups of three, two and four.
				psesc+=increm_crim*2;
				if(heding[unaposi].Length>5)cb4crim.ShowTextAligned (0,heding[unaposi].Substring(heding[unaposi].Length-6,1),psesd, psesc, 90);
				psesc+=increm_crim;
				if(heding[unaposi].Length>4)cb4crim.ShowTextAligned (0,heding[unaposi].Substring(heding[unaposi].Length-5,1),psesd, psesc, 90);
				psesc+=increm_crim*2;
				if(heding[unaposi].Length>3)cb4crim.ShowTextAligned (0,heding[unaposi].Substring(heding[unaposi].Length-4,1),psesd, psesc, 90);
				psesc+=increm_crim;
				if(heding[unaposi].Length>2)cb4crim.ShowTextAligned (0,heding[unaposi].Substring(heding[unaposi].Length-3,1),psesd, psesc, 90);
				psesc+=increm_crim;
				if(heding[unaposi].Length>1)cb4crim.ShowTextAligned (0,heding[unaposi].Substring(heding[unaposi].Length-2,1),psesd, psesc, 90);
				psesc+=increm_crim;
				// Length!=0 guards the last box, so an empty value draws nothing at all.
				if(heding[unaposi].Length!=0)cb4crim.ShowTextAligned (0,heding[unaposi].Substring(heding[unaposi].Length-1,1),psesd, psesc, 90);
				
				
				// Table digits use size 11 and, after the next step, a box spacing of 14.4 - 1.5 =
				// 12.9 points.
				cb4crim.SetFontAndSize(bfcrim, 11);
				
				//Distancia entre numeros
				increm_crim-=1.5f;
				
				dbyy-=34f;
				dbxx+=2.5f;
				unaposi=1;
				// Saved start point: every row resets y to posini, and x moves right from
				// posinilol one row at a time.
				float posini = dbyy;
				float posinilol = dbxx;
				int sardina;
				// Running totals for five columns. They are never reset, so after row 0 they hold
				// the first group's sums and by row 22 they hold the sums of every matched name.
				// The sixth slot is never written.
				long[] pastos= new long[6];
				// 23 rows in all: row 0 is a group total, rows 1 to 21 each show one name's entry,
				// and row 22 shows the grand total.
				for(int wr=0; wr<23 ;  wr++){
				// The column strings start empty on each row. If a row's name is not found in
				// datas they stay empty, and that row draws nothing. treomai stays empty on rows 0
				// and 22 because it is never summed.
				string treomai="";
				
				string mugen="";
				string simbad="";
				string populik="";
				string sagi="";
				string telnas="";
				
				
				// Every row starts its first box at the same y, so the columns line up across
				// rows.
				dbyy=posini;
				// Adds every occurrence of each of sixteen names into the totals. datas is read as
				// a flat list in which each name is followed by six values; offsets 1, 2, 3, 4 and
				// 6 are summed and offset 5 is skipped. A matched name needs at least six entries
				// after it, or the index throws and the method returns false.
				if(wr==0){
				
					for(sardina=0; sardina<datas.Length; sardina++){
				    		if("Adjuntas"==datas[sardina]){
					      		pastos[0]+=noni_c_crim.tranformacadealong(datas[sardina+1]);
					      		pastos[1]+=noni_c_crim.tranformacadealong(datas[sardina+2]);
					      		pastos[2]+=noni_c_crim.tranformacadealong(datas[sardina+3]);
					      		pastos[3]+=noni_c_crim.tranformacadealong(datas[sardina+4]);
					      		pastos[4]+=noni_c_crim.tranformacadealong(datas[sardina+6]);
				    		}
					}
					for(sardina=0; sardina<datas.Length; sardina++){
				    		if("Aguada"==datas[sardina]){
					      		pastos[0]+=noni_c_crim.tranformacadealong(datas[sardina+1]);
					      		pastos[1]+=noni_c_crim.tranformacadealong(datas[sardina+2]);
					      		pastos[2]+=noni_c_crim.tranformacadealong(datas[sardina+3]);
					      		pastos[3]+=noni_c_crim.tranformacadealong(datas[sardina+4]);
					      		pastos[4]+=noni_c_crim.tranformacadealong(datas[sardina+6]);
				    		}
					}
					for(sardina=0; sardina<datas.Length; sardina++){
				    		if("Aguadilla"==datas[sardina]){
					      		pastos[0]+=noni_c_crim.tranformacadealong(datas[sardina+1]);
					      		pastos[1]+=noni_c_crim.tranformacadealong(datas[sardina+2]);
					      		pastos[2]+=noni_c_crim.tranformacadealong(datas[sardina+3]);
					      		pastos[3]+=noni_c_crim.tranformacadealong(datas[sardina+4]);
					      		pastos[4]+=noni_c_crim.tranformacadealong(datas[sardina+6]);
				    		}
					}
					for(sardina=0; sardina<datas.Length; sardina++){
				    		if("Aguas Buenas"==datas[sardina]){
					      		pastos[0]+=noni_c_crim.tranformacadealong(datas[sardina+1]);
					      		pastos[1]+=noni_c_crim.tranformacadealong(datas[sardina+2]);
					      		pastos[2]+=noni_c_crim.tranformacadealong(datas[sardina+3]);
					      		pastos[3]+=noni_c_crim.tranformacadealong(datas[sardina+4]);
					      		pastos[4]+=noni_c_crim.tranformacadealong(datas[sardina+6]);
				    		}
					}
					for(sardina=0; sardina<datas.Length; sardina++){
				    		if("Aibonito"==datas[sardina]){
					      		pastos[0]+=noni_c_crim.tranformacadealong(datas[sardina+1]);
					      		pastos[1]+=noni_c_crim.tranformacadealong(datas[sardina+2]);
					      		pastos[2]+=noni_c_crim.tranformacadealong(datas[sardina+3]);
					      		pastos[3]+=noni_c_crim.tranformacadealong(datas[sardina+4]);
					      		pastos[4]+=noni_c_crim.tranformacadealong(datas[sardina+6]);
				    		}
					}
					for(sardina=0; sardina<datas.Length; sardina++){
				    		if("Añasco"==datas[sardina]){
					      		pastos[0]+=noni_c_crim.tranformacadealong(datas[sardina+1]);
					      		pastos[1]+=noni_c_crim.tranformacadealong(datas[sardina+2]);
					      		pastos[2]+=noni_c_crim.tranformacadealong(datas[sardina+3]);
					      		pastos[3]+=noni_c_crim.tranformacadealong(datas[sardina+4]);
					      		pastos[4]+=noni_c_crim.tranformacadealong(datas[sardina+6]);
				    		}
					}
					for(sardina=0; sardina<datas.Length; sardina++){
				    		if("Arecibo"==datas[sardina]){
					      		pastos[0]+=noni_c_crim.tranformacadealong(datas[sardina+1]);
					      		pastos[1]+=noni_c_crim.tranformacadealong(datas[sardina+2]);
					      		pastos[2]+=noni_c_crim.tranformacadealong(datas[sardina+3]);
					      		pastos[3]+=noni_c_crim.tranformacadealong(datas[sardina+4]);
					      		pastos[4]+=noni_c_crim.tranformacadealong(datas[sardina+6]);
				    		}
					}
					
					for(sardina=0; sardina<datas.Length; sardina++){
				    		if("Arroyo"==datas[sardina]){
					      		pastos[0]+=noni_c_crim.tranformacadealong(datas[sardina+1]);
					      		pastos[1]+=noni_c_crim.tranformacadealong(datas[sardina+2]);
					      		pastos[2]+=noni_c_crim.tranformacadealong(datas[sardina+3]);
					      		pastos[3]+=noni_c_crim.tranformacadealong(datas[sardina+4]);
					      		pastos[4]+=noni_c_crim.tranformacadealong(datas[sardina+6]);
				    		}
					}
					for(sardina=0; sardina<datas.Length; sardina++){
				    		if("Barceloneta"==datas[sardina]){
					      		pastos[0]+=noni_c_crim.tranformacadealong(datas[sardina+1]);
					      		pastos[1]+=noni_c_crim.tranformacadealong(datas[sardina+2]);
					      		pastos[2]+=noni_c_crim.tranformacadealong(datas[sardina+3]);
					      		pastos[3]+=noni_c_crim.tranformacadealong(datas[sardina+4]);
					      		pastos[4]+=noni_c_crim.tranformacadealong(datas[sardina+6]);
				    		}
					}
					for(sardina=0; sardina<datas.Length; sardina++){
				    		if("Barranquitas"==datas[sardina]){
					      		pastos[0]+=noni_c_crim.tranformacadealong(datas[sardina+1]);
					      		pastos[1]+=noni_c_crim.tranformacadealong(datas[sardina+2]);
					      		pastos[2]+=noni_c_crim.tranformacadealong(datas[sardina+3]);
					      		pastos[3]+=noni_c_crim.tranformacadealong(datas[sardina+4]);
					      		pastos[4]+=noni_c_crim.tranformacadealong(datas[sardina+6]);
				    		}
					}
					for(sardina=0; sardina<datas.Length; sardina++){
				    		if("Bayamón"==datas[sardina]){
					      		pastos[0]+=noni_c_crim.tranformacadealong(datas[sardina+1]);
					      		pastos[1]+=noni_c_crim.tranformacadealong(datas[sardina+2]);
					      		pastos[2]+=noni_c_crim.tranformacadealong(datas[sardina+3]);
					      		pastos[3]+=noni_c_crim.tranformacadealong(datas[sardina+4]);
					      		pastos[4]+=noni_c_crim.tranformacadealong(datas[sardina+6]);
				    		}
					}
					for(sardina=0; sardina<datas.Length; sardina++){
				    		if("Cabo Rojo"==datas[sardina]){
					      		pastos[0]+=noni_c_crim.tranformacadealong(datas[sardina+1]);
					      		pastos[1]+=noni_c_crim.tranformacadealong(datas[sardina+2]);
					      		pastos[2]+=noni_c_crim.tranformacadealong(datas[sardina+3]);
					      		pastos[3]+=noni_c_crim.tranformacadealong(datas[sardina+4]);
					      		pastos[4]+=noni_c_crim.tranformacadealong(datas[sardina+6]);
				    		}
					}
					for(sardina=0; sardina<datas.Length; sardina++){
				    		if("Caguas"==datas[sardina]){
					      		pastos[0]+=noni_c_crim.tranformacadealong(datas[sardina+1]);
					      		pastos[1]+=noni_c_crim.tranformacadealong(datas[sardina+2]);
					      		pastos[2]+=noni_c_crim.tranformacadealong(datas[sardina+3]);
					      		pastos[3]+=noni_c_crim.tranformacadealong(datas[sardina+4]);
					      		pastos[4]+=noni_c_crim.tranformacadealong(datas[sardina+6]);
				    		}
					}
					for(sardina=0; sardina<datas.Length; sardina++){
				    		if("Camuy"==datas[sardina]){
					      		pastos[0]+=noni_c_crim.tranformacadealong(datas[sardina+1]);
					      		pastos[1]+=noni_c_crim.tranformacadealong(datas[sardina+2]);
					      		pastos[2]+=noni_c_crim.tranformacadealong(datas[sardina+3]);
					      		pastos[3]+=noni_c_crim.tranformacadealong(datas[sardina+4]);
					      		pastos[4]+=noni_c_crim.tranformacadealong(datas[sardina+6]);
				    		}
					}
					for(sardina=0; sardina<datas.Length; sardina++){
				    		if("Canovanas"==datas[sardina]){
					      		pastos[0]+=noni_c_crim.tranformacadealong(datas[sardina+1]);
					      		pastos[1]+=noni_c_crim.tranformacadealong(datas[sardina+2]);
					      		pastos[2]+=noni_c_crim.tranformacadealong(datas[sardina+3]);
					      		pastos[3]+=noni_c_crim.tranformacadealong(datas[sardina+4]);
					      		pastos[4]+=noni_c_crim.tranformacadealong(datas[sardina+6]);
				    		}
					}
					
					
				// Row 0 shows the group sums, formatted by quitarcentabosSolamente, in five of the
				// six columns.
				mugen=noni_c_crim.quitarcentabosSolamente( pastos[0].ToString());
				populik=noni_c_crim.quitarcentabosSolamente( pastos[1].ToString());
				telnas=noni_c_crim.quitarcentabosSolamente( pastos[2].ToString());
				sagi=noni_c_crim.quitarcentabosSolamente( pastos[3].ToString());
				simbad=noni_c_crim.quitarcentabosSolamente( pastos[4].ToString());
				}
				// Rows 1 to 21 copy the raw strings after one name for display and also add them
				// to the running totals. If the name occurs more than once, every occurrence is
				// added, but the strings shown come from the last one.
				if(wr==1){

					for(sardina=0; sardina<datas.Length; sardina++){
						// String == compares contents, so the entry must match the name exactly,
						// including accents and case, after separator stripping.
						if("Carolina"==datas[sardina]){
							mugen=datas[sardina+1];
							pastos[0]+=noni_c_crim.tranformacadealong(datas[sardina+1]);
							populik=datas[sardina+2];pastos[1]+=noni_c_crim.tranformacadealong(datas[sardina+2]);
							telnas=datas[sardina+3];pastos[2]+=noni_c_crim.tranformacadealong(datas[sardina+3]);
							sagi=datas[sardina+4];pastos[3]+=noni_c_crim.tranformacadealong(datas[sardina+4]);
							// The offset-5 value is displayed but not added to any total.
							treomai=datas[sardina+5];
							simbad=datas[sardina+6];pastos[4]+=noni_c_crim.tranformacadealong(datas[sardina+6]);
						}
					}
		}
		if(wr==2){
			for(sardina=0; sardina<datas.Length; sardina++){
				if("Cataño"==datas[sardina]){
					mugen=datas[sardina+1];
					pastos[0]+=noni_c_crim.tranformacadealong(datas[sardina+1]);
					populik=datas[sardina+2];pastos[1]+=noni_c_crim.tranformacadealong(datas[sardina+2]);
					telnas=datas[sardina+3];pastos[2]+=noni_c_crim.tranformacadealong(datas[sardina+3]);
					sagi=datas[sardina+4];pastos[3]+=noni_c_crim.tranformacadealong(datas[sardina+4]);
					treomai=datas[sardina+5];
					simbad=datas[sardina+6];pastos[4]+=noni_c_crim.tranformacadealong(datas[sardina+6]);
				}
			}
		}
		if(wr==3){
			for(sardina=0; sardina<datas.Length; sardina++){
				if("Cayey"==datas[sardina]){
					mugen=datas[sardina+1];
					pastos[0]+=noni_c_crim.tranformacadealong(datas[sardina+1]);
					populik=datas[sardina+2];pastos[1]+=noni_c_crim.tranformacadealong(datas[sardina+2]);
					telnas=datas[sardina+3];pastos[2]+=noni_c_crim.tranformacadealong(datas[sardina+3]);
					sagi=datas[sardina+4];pastos[3]+=noni_c_crim.tranformacadealong(datas[sardina+4]);
					treomai=datas[sardina+5];
					simbad=datas[sardina+6];pastos[4]+=noni_c_crim.tranformacadealong(datas[sardina+6]);
				}
			}
		}
		
		if(wr==4){		
			for(sardina=0; sardina<datas.Length; sardina++){
				if("Ceiba"==datas[sardina]){
					mugen=datas[sardina+1];
					pastos[0]+=noni_c_crim.tranformacadealong(datas[sardina+1]);
					populik=datas[sardina+2];pastos[1]+=noni_c_crim.tranformacadealong(datas[sardina+2]);
					telnas=datas[sardina+3];pastos[2]+=noni_c_crim.tranformacadealong(datas[sardina+3]);
					sagi=datas[sardina+4];pastos[3]+=noni_c_crim.tranformacadealong(datas[sardina+4]);
					treomai=datas[sardina+5];
					simbad=datas[sardina+6];pastos[4]+=noni_c_crim.tranformacadealong(datas[sardina+6]);
				}
			}
		}
		if(wr==5){
			for(sardina=0; sardina<datas.Length; sardina++){
				if("Ciales"==datas[sardina]){
					mugen=datas[sardina+1];
					pastos[0]+=noni_c_crim.tranformacadealong(datas[sardina+1]);
					populik=datas[sardina+2];pastos[1]+=noni_c_crim.tranformacadealong(datas[sardina+2]);
					telnas=datas[sardina+3];pastos[2]+=noni_c_crim.tranformacadealong(datas[sardina+3]);
					sagi=datas[sardina+4];pastos[3]+=noni_c_crim.tranformacadealong(datas[sardina+4]);
					treomai=datas[sardina+5];
					simbad=datas[sardina+6];pastos[4]+=noni_c_crim.tranformacadealong(datas[sardina+6]);
				}
			}
		}
		if(wr==6){
			for(sardina=0; sardina<datas.Length; sardina++){
				if("Cidra"==datas[sardina]){
					mugen=datas[sardina+1];
					pastos[0]+=noni_c_crim.tranformacadealong(datas[sardina+1]);
					populik=datas[sardina+2];pastos[1]+=noni_c_crim.tranformacadealong(datas[sardina+2]);
					telnas=datas[sardina+3];pastos[2]+=noni_c_crim.tranformacadealong(datas[sardina+3]);
					sagi=datas[sardina+4];pastos[3]+=noni_c_crim.tranformacadealong(datas[sardina+4]);
					treomai=datas[sardina+5];
					simbad=datas[sardina+6];pastos[4]+=noni_c_crim.tranformacadealong(datas[sardina+6]);
				}
			}
		}
		if(wr==7){
			for(sardina=0; sardina<datas.Length; sardina++){
				if("Coamo"==datas[sardina]){
					mugen=datas[sardina+1];
					pastos[0]+=noni_c_crim.tranformacadealong(datas[sardina+1]);
					populik=datas[sardina+2];pastos[1]+=noni_c_crim.tranformacadealong(datas[sardina+2]);
					telnas=datas[sardina+3];pastos[2]+=noni_c_crim.tranformacadealong(datas[sardina+3]);
					sagi=datas[sardina+4];pastos[3]+=noni_c_crim.tranformacadealong(datas[sardina+4]);
					treomai=datas[sardina+5];
					simbad=datas[sardina+6];pastos[4]+=noni_c_crim.tranformacadealong(datas[sardina+6]);
				}
			}
		}
		if(wr==8){
			for(sardina=0; sardina<datas.Length; sardina++){
				if("Comerío"==datas[sardina]){
					mugen=datas[sardina+1];
					pastos[0]+=noni_c_crim.tranformacadealong(datas[sardina+1]);
					populik=datas[sardina+2];pastos[1]+=noni_c_crim.tranformacadealong(datas[sardina+2]);
					telnas=datas[sardina+3];pastos[2]+=noni_c_crim.tranformacadealong(datas[sardina+3]);
					sagi=datas[sardina+4];pastos[3]+=noni_c_crim.tranformacadealong(datas[sardina+4]);
					treomai=datas[sardina+5];
					simbad=datas[sardina+6];pastos[4]+=noni_c_crim.tranformacadealong(datas[sardina+6]);
				}
			}
		}
		if(wr==9){
			for(sardina=0; sardina<datas.Length; sardina++){
				if("Corozal"==datas[sardina]){
					mugen=datas[sardina+1];
					pastos[0]+=noni_c_crim.tranformacadealong(datas[sardina+1]);
					populik=datas[sardina+2];pastos[1]+=noni_c_crim.tranformacadealong(datas[sardina+2]);
					telnas=datas[sardina+3];pastos[2]+=noni_c_crim.tranformacadealong(datas[sardina+3]);
					sagi=datas[sardina+4];pastos[3]+=noni_c_crim.tranformacadealong(datas[sardina+4]);
					treomai=datas[sardina+5];
					simbad=datas[sardina+6];pastos[4]+=noni_c_crim.tranformacadealong(datas[sardina+6]);
				}
			}
		}
		if(wr==10){
			for(sardina=0; sardina<datas.Length; sardina++){
				if("Culebra"==datas[sardina]){
					mugen=datas[sardina+1];
					pastos[0]+=noni_c_crim.tranformacadealong(datas[sardina+1]);
					populik=datas[sardina+2];pastos[1]+=noni_c_crim.tranformacadealong(datas[sardina+2]);
					telnas=datas[sardina+3];pastos[2]+=noni_c_crim.tranformacadealong(datas[sardina+3]);
					sagi=datas[sardina+4];pastos[3]+=noni_c_crim.tranformacadealong(datas[sardina+4]);
					treomai=datas[sardina+5];
					simbad=datas[sardina+6];pastos[4]+=noni_c_crim.tranformacadealong(datas[sardina+6]);
				}
			}
		}
		if(wr==11){
			for(sardina=0; sardina<datas.Length; sardina++){
				if("Dorado"==datas[sardina]){
					mugen=datas[sardina+1];
					pastos[0]+=noni_c_crim.tranformacadealong(datas[sardina+1]);
					populik=datas[sardina+2];pastos[1]+=noni_c_crim.tranformacadealong(datas[sardina+2]);
					telnas=datas[sardina+3];pastos[2]+=noni_c_crim.tranformacadealong(datas[sardina+3]);
					sagi=datas[sardina+4];pastos[3]+=noni_c_crim.tranformacadealong(datas[sardina+4]);
					treomai=datas[sardina+5];
					simbad=datas[sardina+6];pastos[4]+=noni_c_crim.tranformacadealong(datas[sardina+6]);
				}
			}
		}
		if(wr==12){
			for(sardina=0; sardina<datas.Length; sardina++){
				if("Fajardo"==datas[sardina]){
					mugen=datas[sardina+1];
					pastos[0]+=noni_c_crim.tranformacadealong(datas[sardina+1]);
					populik=datas[sardina+2];pastos[1]+=noni_c_crim.tranformacadealong(datas[sardina+2]);
					telnas=datas[sardina+3];pastos[2]+=noni_c_crim.tranformacadealong(datas[sardina+3]);
					sagi=datas[sardina+4];pastos[3]+=noni_c_crim.tranformacadealong(datas[sardina+4]);
					treomai=datas[sardina+5];
					simbad=datas[sardina+6];pastos[4]+=noni_c_crim.tranformacadealong(datas[sardina+6]);
				}
			}
		}
		if(wr==13){
			for(sardina=0; sardina<datas.Length; sardina++){
				if("Florida"==datas[sardina]){
					mugen=datas[sardina+1];
					pastos[0]+=noni_c_crim.tranformacadealong(datas[sardina+1]);
					populik=datas[sardina+2];pastos[1]+=noni_c_crim.tranformacadealong(datas[sardina+2]);
					telnas=datas[sardina+3];pastos[2]+=noni_c_crim.tranformacadealong(datas[sardina+3]);
					sagi=datas[sardina+4];pastos[3]+=noni_c_crim.tranformacadealong(datas[sardina+4]);
					treomai=datas[sardina+5];
					simbad=datas[sardina+6];pastos[4]+=noni_c_crim.tranformacadealong(datas[sardina+6]);
				}
			}
		}
		if(wr==14){
			
			for(sardina=0; sardina<datas.Length; sardina++){
				if("Guánica"==datas[sardina]){
					mugen=datas[sardina+1];
					pastos[0]+=noni_c_crim.tranformacadealong(datas[sardina+1]);
					populik=datas[sardina+2];pastos[1]+=noni_c_crim.tranformacadealong(datas[sardina+2]);
					telnas=datas[sardina+3];pastos[2]+=noni_c_crim.tranformacadealong(datas[sardina+3]);
					sagi=datas[sardina+4];pastos[3]+=noni_c_crim.tranformacadealong(datas[sardina+4]);
					treomai=datas[sardina+5];
					simbad=datas[sardina+6];pastos[4]+=noni_c_crim.tranformacadealong(datas[sardina+6]);
				}
			}
			
		}
		if(wr==15){
			for(sardina=0; sardina<datas.Length; sardina++){
				if("Guayama"==datas[sardina]){
					mugen=datas[sardina+1];
					pastos[0]+=noni_c_crim.tranformacadealong(datas[sardina+1]);
					populik=datas[sardina+2];pastos[1]+=noni_c_crim.tranformacadealong(datas[sardina+2]);
					telnas=datas[sardina+3];pastos[2]+=noni_c_crim.tranformacadealong(datas[sardina+3]);
					sagi=datas[sardina+4];pastos[3]+=noni_c_crim.tranformacadealong(datas[sardina+4]);
					treomai=datas[sardina+5];
					simbad=datas[sardina+6];pastos[4]+=noni_c_crim.tranformacadealong(datas[sardina+6]);
				}
			}
		}
		if(wr==16){
			for(sardina=0; sardina<datas.Length; sardina++){
				if("Guayanilla"==datas[sardina]){
					mugen=datas[sardina+1];
					pastos[0]+=noni_c_crim.tranformacadealong(datas[sardina+1]);
					populik=datas[sardina+2];pastos[1]+=noni_c_crim.tranformacadealong(datas[sardina+2]);
					telnas=datas[sardina+3];pastos[2]+=noni_c_crim.tranformacadealong(datas[sardina+3]);
					sagi=datas[sardina+4];pastos[3]+=noni_c_crim.tranformacadealong(datas[sardina+4]);
					treomai=datas[sardina+5];
					simbad=datas[sardina+6];pastos[4]+=noni_c_crim.tranformacadealong(datas[sardina+6]);
				}
			}
		}
		if(wr==17){
			for(sardina=0; sardina<datas.Length; sardina++){
				if("Guaynabo"==datas[sardina]){
					mugen=datas[sardina+1];
					pastos[0]+=noni_c_crim.tranformacadealong(datas[sardina+1]);
					populik=datas[sardina+2];pastos[1]+=noni_c_crim.tranformacadealong(datas[sardina+2]);
					telnas=datas[sardina+3];pastos[2]+=noni_c_crim.tranformacadealong(datas[sardina+3]);
					sagi=datas[sardina+4];pastos[3]+=noni_c_crim.tranformacadealong(datas[sardina+4]);
					treomai=datas[sardina+5];
					simbad=datas[sardina+6];pastos[4]+=noni_c_crim.tranformacadealong(datas[sardina+6]);
				}
			}
		}
		if(wr==18){
			for(sardina=0; sardina<datas.Length; sardina++){
				if("Gurabo"==datas[sardina]){
					mugen=datas[sardina+1];
					pastos[0]+=noni_c_crim.tranformacadealong(datas[sardina+1]);
					populik=datas[sardina+2];pastos[1]+=noni_c_crim.tranformacadealong(datas[sardina+2]);
					telnas=datas[sardina+3];pastos[2]+=noni_c_crim.tranformacadealong(datas[sardina+3]);
					sagi=datas[sardina+4];pastos[3]+=noni_c_crim.tranformacadealong(datas[sardina+4]);
					treomai=datas[sardina+5];
					simbad=datas[sardina+6];pastos[4]+=noni_c_crim.tranformacadealong(datas[sardina+6]);
				}
			}
		}
		if(wr==19){
			for(sardina=0; sardina<datas.Length; sardina++){
				if("Hatillo"==datas[sardina]){
					mugen=datas[sardina+1];
					pastos[0]+=noni_c_crim.tranformacadealong(datas[sardina+1]);
					populik=datas[sardina+2];pastos[1]+=noni_c_crim.tranformacadealong(datas[sardina+2]);
					telnas=datas[sardina+3];pastos[2]+=noni_c_crim.tranformacadealong(datas[sardina+3]);
					sagi=datas[sardina+4];pastos[3]+=noni_c_crim.tranformacadealong(datas[sardina+4]);
					treomai=datas[sardina+5];
					simbad=datas[sardina+6];pastos[4]+=noni_c_crim.tranformacadealong(datas[sardina+6]);
				}
			}
		}
		if(wr==20){
			for(sardina=0; sardina<datas.Length; sardina++){
				if("Hormigueros"==datas[sardina]){
					mugen=datas[sardina+1];
					pastos[0]+=noni_c_crim.tranformacadealong(datas[sardina+1]);
					populik=datas[sardina+2];pastos[1]+=noni_c_crim.tranformacadealong(datas[sardina+2]);
					telnas=datas[sardina+3];pastos[2]+=noni_c_crim.tranformacadealong(datas[sardina+3]);
					sagi=datas[sardina+4];pastos[3]+=noni_c_crim.tranformacadealong(datas[sardina+4]);
					treomai=datas[sardina+5];
					simbad=datas[sardina+6];pastos[4]+=noni_c_crim.tranformacadealong(datas[sardina+6]);
				}
			}
		}
		if(wr==21){
			for(sardina=0; sardina<datas.Length; sardina++){
				if("Humacao"==datas[sardina]){
					mugen=datas[sardina+1];
					pastos[0]+=noni_c_crim.tranformacadealong(datas[sardina+1]);
					populik=datas[sardina+2];pastos[1]+=noni_c_crim.tranformacadealong(datas[sardina+2]);
					telnas=datas[sardina+3];pastos[2]+=noni_c_crim.tranformacadealong(datas[sardina+3]);
					sagi=datas[sardina+4];pastos[3]+=noni_c_crim.tranformacadealong(datas[sardina+4]);
					treomai=datas[sardina+5];
					simbad=datas[sardina+6];pastos[4]+=noni_c_crim.tranformacadealong(datas[sardina+6]);
				}
			}
		}
		// The last row prints the running totals, which now hold the first group plus rows 1 to
		// 21. So row 22 equals row 0's sums plus every single-name row.
		if(wr==22){
				
			
		mugen=noni_c_crim.quitarcentabosSolamente( pastos[0].ToString());
		populik=noni_c_crim.quitarcentabosSolamente( pastos[1].ToString());
		telnas=noni_c_crim.quitarcentabosSolamente( pastos[2].ToString());
		sagi=noni_c_crim.quitarcentabosSolamente( pastos[3].ToString());
		simbad=noni_c_crim.quitarcentabosSolamente( pastos[4].ToString());
		}
				// Each column prints its value right-aligned in a fixed number of boxes spaced
				// 12.9 apart upward. For "1234" in this nine-box column, boxes one to five stay
				// blank and 1, 2, 3, 4 land in boxes six to nine. Longer strings lose their
				// leading characters.
				if(mugen.Length>8)cb4crim.ShowTextAligned (0, mugen.Substring(mugen.Length-9,1),  dbxx, dbyy, 90);
				dbyy+=increm_crim;
				if(mugen.Length>7)cb4crim.ShowTextAligned (0, mugen.Substring(mugen.Length-8,1),  dbxx, dbyy, 90);
				dbyy+=increm_crim;
				if(mugen.Length>6)cb4crim.ShowTextAligned (0, mugen.Substring(mugen.Length-7,1),  dbxx, dbyy, 90);
				dbyy+=increm_crim;
				if(mugen.Length>5)cb4crim.ShowTextAligned (0, mugen.Substring(mugen.Length-6,1),  dbxx, dbyy, 90);
				dbyy+=increm_crim;
				if(mugen.Length>4)cb4crim.ShowTextAligned (0, mugen.Substring(mugen.Length-5,1),  dbxx, dbyy, 90);
				dbyy+=increm_crim;
				if(mugen.Length>3)cb4crim.ShowTextAligned (0, mugen.Substring(mugen.Length-4,1),  dbxx, dbyy, 90);
				dbyy+=increm_crim;
				if(mugen.Length>2)cb4crim.ShowTextAligned (0, mugen.Substring(mugen.Length-3,1),  dbxx, dbyy, 90);
				dbyy+=increm_crim;
				if(mugen.Length>1)cb4crim.ShowTextAligned (0, mugen.Substring(mugen.Length-2,1),  dbxx, dbyy, 90);
				dbyy+=increm_crim;
				if(mugen.Length!=0)cb4crim.ShowTextAligned (0, mugen.Substring(mugen.Length-1,1),  dbxx, dbyy, 90);
				// After nine boxes y has moved 8*12.9 = 103.2. Adding 130 and taking away 103.2
				// makes the next column start exactly 130 points above this column's first box,
				// whatever the spacing is.
				dbyy+=130f;
				dbyy-=increm_crim*8;
				if(populik.Length>8)cb4crim.ShowTextAligned (0, populik.Substring(populik.Length-9,1),  dbxx, dbyy, 90);
				dbyy+=increm_crim;
				if(populik.Length>7)cb4crim.ShowTextAligned (0, populik.Substring(populik.Length-8,1),  dbxx, dbyy, 90);
				dbyy+=increm_crim;
				if(populik.Length>6)cb4crim.ShowTextAligned (0, populik.Substring(populik.Length-7,1),  dbxx, dbyy, 90);
				dbyy+=increm_crim;
				if(populik.Length>5)cb4crim.ShowTextAligned (0, populik.Substring(populik.Length-6,1),  dbxx, dbyy, 90);
				dbyy+=increm_crim;
				if(populik.Length>4)cb4crim.ShowTextAligned (0, populik.Substring(populik.Length-5,1),  dbxx, dbyy, 90);
				dbyy+=increm_crim;
				if(populik.Length>3)cb4crim.ShowTextAligned (0, populik.Substring(populik.Length-4,1),  dbxx, dbyy, 90);
				dbyy+=increm_crim;
				if(populik.Length>2)cb4crim.ShowTextAligned (0, populik.Substring(populik.Length-3,1),  dbxx, dbyy, 90);
				dbyy+=increm_crim;
				if(populik.Length>1)cb4crim.ShowTextAligned (0, populik.Substring(populik.Length-2,1),  dbxx, dbyy, 90);
				dbyy+=increm_crim;
				if(populik.Length!=0)cb4crim.ShowTextAligned (0, populik.Substring(populik.Length-1,1),  dbxx, dbyy, 90);
				// Same adjustment: the third column starts 130 points above the second.
				dbyy+=130f;
				dbyy-=increm_crim*8;
				// The third column has only five boxes, so at most the last five characters of
				// telnas are shown.
				if(telnas.Length>4)cb4crim.ShowTextAligned (0, telnas.Substring(telnas.Length-5,1),  dbxx, dbyy, 90);
				dbyy+=increm_crim;
				if(telnas.Length>3)cb4crim.ShowTextAligned (0, telnas.Substring(telnas.Length-4,1),  dbxx, dbyy, 90);
				dbyy+=increm_crim;
				if(telnas.Length>2)cb4crim.ShowTextAligned (0, telnas.Substring(telnas.Length-3,1),  dbxx, dbyy, 90);
				dbyy+=increm_crim;
				if(telnas.Length>1)cb4crim.ShowTextAligned (0, telnas.Substring(telnas.Length-2,1),  dbxx, dbyy, 90);
				dbyy+=increm_crim;
				if(telnas.Length!=0)cb4crim.ShowTextAligned (0, telnas.Substring(telnas.Length-1,1),  dbxx, dbyy, 90);
				// Four steps of 12.9 were taken, so +78.5 and then -4*12.9 puts the fourth column
				// 78.5 points above the third column's first box.
				dbyy+=78.5f;
				
				
				dbyy-=increm_crim*4;
				if(sagi.Length>8)cb4crim.ShowTextAligned (0, sagi.Substring(sagi.Length-9,1),  dbxx, dbyy, 90);
				dbyy+=increm_crim;
				if(sagi.Length>7)cb4crim.ShowTextAligned (0, sagi.Substring(sagi.Length-8,1),  dbxx, dbyy, 90);
				dbyy+=increm_crim;
				if(sagi.Length>6)cb4crim.ShowTextAligned (0, sagi.Substring(sagi.Length-7,1),  dbxx, dbyy, 90);
				dbyy+=increm_crim;
				if(sagi.Length>5)cb4crim.ShowTextAligned (0, sagi.Substring(sagi.Length-6,1),  dbxx, dbyy, 90);
				dbyy+=increm_crim;
				if(sagi.Length>4)cb4crim.ShowTextAligned (0, sagi.Substring(sagi.Length-5,1),  dbxx, dbyy, 90);
				dbyy+=increm_crim;
				if(sagi.Length>3)cb4crim.ShowTextAligned (0, sagi.Substring(sagi.Length-4,1),  dbxx, dbyy, 90);
				dbyy+=increm_crim;
				if(sagi.Length>2)cb4crim.ShowTextAligned (0, sagi.Substring(sagi.Length-3,1),  dbxx, dbyy, 90);
				dbyy+=increm_crim;
				if(sagi.Length>1)cb4crim.ShowTextAligned (0, sagi.Substring(sagi.Length-2,1),  dbxx, dbyy, 90);
				dbyy+=increm_crim;
				if(sagi.Length!=0)cb4crim.ShowTextAligned (0, sagi.Substring(sagi.Length-1,1),  dbxx, dbyy, 90);
				// The fourth column has nine boxes, and the net offset to the fifth column is 129
				// points.
				dbyy+=129f;
				dbyy-=increm_crim*8;
				// The fifth column shows at most three characters of the offset-5 value, which is
				// filled only on rows 1 to 21.
				if(treomai.Length>2)cb4crim.ShowTextAligned (0, treomai.Substring(treomai.Length-3,1),  dbxx, dbyy, 90);
				dbyy+=increm_crim;
				if(treomai.Length>1)cb4crim.ShowTextAligned (0, treomai.Substring(treomai.Length-2,1),  dbxx, dbyy, 90);
				dbyy+=increm_crim;
				if(treomai.Length!=0)cb4crim.ShowTextAligned (0, treomai.Substring(treomai.Length-1,1),  dbxx, dbyy, 90);
				// Net offset to the sixth column is 40.5 points. From a row's start, the six
				// columns begin at 0, 130, 260, 338.5, 467.5 and 508.
				dbyy+=40.5f;
				dbyy-=increm_crim*2;
				// The sixth column has ten boxes, so it is the only one that shows a
				// tenth-from-last character.
				if(simbad.Length>9)cb4crim.ShowTextAligned (0, simbad.Substring(simbad.Length-10,1),  dbxx, dbyy, 90);
				dbyy+=increm_crim;
				if(simbad.Length>8)cb4crim.ShowTextAligned (0, simbad.Substring(simbad.Length-9,1),  dbxx, dbyy, 90);
				dbyy+=increm_crim;
				if(simbad.Length>7)cb4crim.ShowTextAligned (0, simbad.Substring(simbad.Length-8,1),  dbxx, dbyy, 90);
				dbyy+=increm_crim;
				if(simbad.Length>6)cb4crim.ShowTextAligned (0, simbad.Substring(simbad.Length-7,1),  dbxx, dbyy, 90);
				dbyy+=increm_crim;
				if(simbad.Length>5)cb4crim.ShowTextAligned (0, simbad.Substring(simbad.Length-6,1),  dbxx, dbyy, 90);
				dbyy+=increm_crim;
				if(simbad.Length>4)cb4crim.ShowTextAligned (0, simbad.Substring(simbad.Length-5,1),  dbxx, dbyy, 90);
				dbyy+=increm_crim;
				if(simbad.Length>3)cb4crim.ShowTextAligned (0, simbad.Substring(simbad.Length-4,1),  dbxx, dbyy, 90);
				dbyy+=increm_crim;
				if(simbad.Length>2)cb4crim.ShowTextAligned (0, simbad.Substring(simbad.Length-3,1),  dbxx, dbyy, 90);
				// An extra 5 points widens the gap before the last two boxes of this column.
				dbyy+=increm_crim+5;
				if(simbad.Length>1)cb4crim.ShowTextAligned (0, simbad.Substring(simbad.Length-2,1),  dbxx, dbyy, 90);
				dbyy+=increm_crim;
				if(simbad.Length!=0)cb4crim.ShowTextAligned (0, simbad.Substring(simbad.Length-1,1),  dbxx, dbyy, 90);
				
				// The next row sits 12.9 + 7 = 19.9 points to the right, so the last of the 23
				// rows is 22*19.9 = 437.8 points from the first.
				dbxx+=increm_crim+7;
				
				
				}
				
				dbxx=posinilol;
				unaposi=3;
				for(int wr=0; wr<23 ;  wr++){
					dbyy=posini;
					dbxx+=increm_crim+7;
				}
				
				// Size 6 is used for the Company line only.
				cb4crim.SetFontAndSize(bfcrim, 6);
				
		// Company is right-aligned (alignment 2), ending 30 points in from the page width, and
		// rotated like the rest of the text.
		cb4crim.ShowTextAligned (2, noni_c_crim.Company, wc_crim-30, hc_crim-400, 90);
		
		// Closes the text block opened before the heading. The banner and VOID blocks below open
		// their own blocks.
		cb4crim.EndText();
				
		// In student mode datasalidasyactivado is set before the check below, so VOID is skipped
		// for this call and for any later call while the flag stays set.
		if(Vercionestudiantyl){
		datasalidasyactivado=true;
				cb4crim.SetFontAndSize(fontparavoid, 17);
				cb4crim.BeginText();
		// The banner is drawn twice, at x offsets 420 and 220 from the page width, both
		// right-aligned in Courier 17.
		cb4crim.ShowTextAligned (2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL",wc_crim-420, hc_crim-52, 90);
		cb4crim.ShowTextAligned (2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL",wc_crim-220, hc_crim-52, 90);
		
		cb4crim.EndText();
		}
		// VOID is drawn only when datasalidasyactivado is false, at size 170 in the embedded font,
		// over the filled form.
		if(!datasalidasyactivado){
			cb4crim.SetFontAndSize(bfcrim, 170);
			cb4crim.BeginText();
			cb4crim.ShowTextAligned (2, "VOID", wc_crim-20, hc_crim-352, 90);
			cb4crim.EndText();
		
		}
			
				//Cerrarnos el Documento.
				documentcrim.Close();resultado=true;}
				catch(Exception e){
					// Any failure is logged through trampa with the exception message. Causes
					// include a missing resource, a null entry, a short heding array or a name too
					// close to the end of datas.
					Cautom claramaya = new Cautom();
				claramaya.trampa(1,".errror "+e.Message);
						// Closes the output file if it was created so it is no longer held open.
						// The partial file is left on disk.
						if (salida != null) salida.Close();
						resultado = false;
				
				}

				// True when the document closed normally, false after any caught exception.
				return resultado;
        
        
        }
	}
}
