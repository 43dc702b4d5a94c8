/*
 * Fills PDF form templates embedded in the assembly by importing one template page into a new
 * document of the same size and drawing text over it with iTextSharp, saving the result to a path
 * built from Direcion_Generar_pdf and stored in pdf_generado. FomaCrimAS294_Desglose1 fills a
 * table of up to three columns from a flat string array, finding where the second and third column
 * records start by scanning for dt.DSP entries. FomaCrimCuponpago draws identifier digits into
 * fixed boxes, address lines and check marks on a one-page template. Both read instance state:
 * TipoPlanilla picks which heding entry holds the identifier, and Vercionestudiantyl adds a
 * rotated watermark and sets datasalidasyactivado. When datasalidasyactivado is false, a large
 * "VOID" is stamped. On any exception, each method passes the message to Cautom.trampa, closes the
 * output stream and returns false.
 */
using System;
using System.Windows.Forms;
using System.Data.OleDb;
using System.IO;
using System.Reflection;
using iTextSharp.text.pdf;


namespace GarveMex{
public  partial class ClassCrimpdf
{
	 
	
	
	
	  /// <summary>
	  /// Returns true only after the document is closed and written; any exception returns false.
	  /// heding is changed in place, so the caller's array keeps the stripped values. POsrecord is
	  /// the offset in datas where the first column record starts, and it also names the output
	  /// file.
	  /// </summary>
	  public bool FomaCrimAS294_Desglose1(string[]datas,string[]heding,int tIp,int POsrecord){
			
		
				
			       
		// Declared before the try block so the catch block can close the output file if an
		// exception is thrown after it was opened.
		FileStream salida = null;
		try{
				// Strips separators from every heading so the digit boxes below count only the
				// remaining characters; for example, "12-345.678" becomes "12345678". Unlike
				// FomaCrimCuponpago, this step leaves spaces in place.
				for(int i =0;i<heding.Length;i++){

					  heding[i]=heding[i].Replace("\\","");
					  heding[i]=heding[i].Replace("/","");
					  heding[i]=heding[i].Replace("-","");
					  heding[i]=heding[i].Replace(".","");
					  heding[i]=heding[i].Replace(",","");
				}

			       Assembly assembly	=Assembly.GetExecutingAssembly();
					
					// tIp 1 selects the second embedded template, and any other value keeps the
					// first. The name must match the manifest resource name exactly, including the
					// namespace prefix.
					var direccionplantilla="GarveMex.crim.AS-29.4_Desglose.pdf";
					if(tIp==1)
					   direccionplantilla="GarveMex.crim.AS-29.4-I_Breakdownof.pdf";

				var fileStream   =assembly.GetManifestResourceStream(direccionplantilla);

				
				
				 var reader	      =new PdfReader(fileStream);
					
				int totalpaginas  =reader.NumberOfPages;

				// Page 2 of the template sets the size of the new document and is the page
				// imported below, so the template must have at least two pages.
				var size	      =  reader.GetPageSize(2);
				var anchura	      = size.Width;
				var altura	      = size.Height;
				
				 // inch and inchy hold the page width and height. Most positions below are written
				 // as inch-x and inchy-y, which places them relative to the top-right corner,
				 // because the PDF origin is the lower-left corner.
				 float inch	 =  anchura;
				  float inchy	 =  altura;
				// Vertical step between table rows. It starts at 13, drops to 10 for section 1,
				// then to 9 for section 2, and rises to 13.5 for the last block.
				var tablay		 =  13f;
				
				var autm = new automlib.Cautom();
				
				 var inchiesx		=  anchura; 
				 var inchyxes		=  altura; 
				 // Horizontal spacing of the digit boxes. It is reduced by 2.6 before use, giving
				 // 13.9 points per box.
				 var inchiesx_4		=  16.5f; 
				 // postrany and postranx hold the base offsets of the second and third column
				 // records. toggwedx and toggwedy record whether each one was found, and columns
				 // that were not found are left blank.
				 int postranx=0,postrany=0;

			     bool toggwedx=false,toggwedy=false;


                // The file name includes POsrecord before the +60 shift, so each starting record
                // gets its own file. FileMode.Create overwrites an existing file with the same
                // name.
                pdf_generado=Direcion_Generar_pdf+"AnejoCrim2942"+POsrecord.ToString()+".pdf";
				
				
				// The margins have no effect on the output, because all text goes through
				// DirectContent at absolute coordinates.
				var doc			=	new Document(size,50,50,50,50);

				var writer		=	iTextSharp.text.pdf.PdfWriter.GetInstance(doc,salida = new FileStream(pdf_generado,FileMode.Create));
				
				
				doc.Open();

				var cb	=	writer.DirectContent;
				doc.NewPage();

				

				
				var pageoy		=	writer.GetImportedPage(reader,2);
				
				// The template page is drawn first at the origin so that all text added afterwards
				// lies on top of the form.
				cb.AddTemplate(pageoy,0,0);
				
			
						  
				// The Arial font is embedded with CP1252 encoding so that accented Western
				// characters render. The Courier font is built in, is not embedded, and is used
				// only for the watermark.
				var bf				=	BaseFont.CreateFont("TributaLib.TributaLib.text.pdf.fonts.ARIAL.ttf",BaseFont.CP1252,BaseFont.EMBEDDED);
					
					var bfCourier		=	BaseFont.CreateFont(BaseFont.COURIER, BaseFont.CP1250, false);
					
				    cb.SetFontAndSize(bf, 11);	
					
					cb.BeginText();
                    inchiesx_4-=2.6f;	
					
					// TipoPlanilla 2 takes the identifier from heding[10]; 1 or any other value
					// takes it from heding[28].
					var hedsi=28;
					if(TipoPlanilla==1)
					   hedsi=28;
					else
						if(TipoPlanilla==2)
						   hedsi=10;

							// Draws the last nine characters of the identifier one per box,
							// starting with the character at Length-9, at y = height-68. A shorter
							// value leaves the leading boxes empty so it stays right-aligned, and
							// characters beyond the last nine are dropped. For example, "1234567"
							// leaves the first two boxes blank and puts '1' in the third.
							inchiesx=inch-167;
							inchyxes=inchy-68;
							if(heding[hedsi].Length>8){
								cb.ShowTextAligned(0, heding[hedsi].Substring(heding[hedsi].Length-9,1), inchiesx,inchyxes, 0);
							}
							inchiesx+=inchiesx_4;
							
							if(heding[hedsi].Length>7){
								cb.ShowTextAligned(0, heding[hedsi].Substring(heding[hedsi].Length-8,1), inchiesx,inchyxes, 0);
							}
							inchiesx+=inchiesx_4;
							
							if(heding[hedsi].Length>6){
								cb.ShowTextAligned(0, heding[hedsi].Substring(heding[hedsi].Length-7,1), inchiesx,inchyxes, 0);
							}
							// Wider gap after the third box: 2×13.9+1 = 28.8 points. With x
							// starting at width-167, '3' sits at width-139.2 and '4' at
							// width-110.4.
							inchiesx+=inchiesx_4*2;
							
							inchiesx+=1;
							
							if(heding[hedsi].Length>5){
								cb.ShowTextAligned(0, heding[hedsi].Substring(heding[hedsi].Length-6,1), inchiesx,inchyxes, 0);
							}
							inchiesx+=inchiesx_4;
							
							if(heding[hedsi].Length>4){
								cb.ShowTextAligned(0, heding[hedsi].Substring(heding[hedsi].Length-5,1), inchiesx,inchyxes, 0);
							}
							// Wider gap after the fifth box: 2×13.9−1 = 26.8 points.
							inchiesx+=inchiesx_4*2;
							
							inchiesx-=1;
							
							if(heding[hedsi].Length>3){
								cb.ShowTextAligned(0, heding[hedsi].Substring(heding[hedsi].Length-4,1), inchiesx,inchyxes, 0);
							}
							inchiesx+=inchiesx_4;
							
							if(heding[hedsi].Length>2){
								cb.ShowTextAligned(0, heding[hedsi].Substring(heding[hedsi].Length-3,1), inchiesx,inchyxes, 0);
							}
							inchiesx+=inchiesx_4;
							
							if(heding[hedsi].Length>1){
								cb.ShowTextAligned(0, heding[hedsi].Substring(heding[hedsi].Length-2,1), inchiesx,inchyxes, 0);
							}
							inchiesx+=inchiesx_4;
							
							if(heding[hedsi].Length!=0){
								cb.ShowTextAligned(0, heding[hedsi].Substring(heding[hedsi].Length-1,1), inchiesx,inchyxes, 0);
							}
							

			
			// From here on, every datas index is relative to the shifted base. The first column
			// row values are read at POsrecord+20 through +75 after the shift, which is +80
			// through +135 of the original offset.
			POsrecord+=60;
			// Scans for dt.DSP entries from the shifted base. The first match sets postrany = i+60
			// and the second sets postranx = i+60; toggwedx is checked after the first branch, so
			// a single match never fills both. Later matches are ignored. For example, with a
			// shifted base of 60 and matches at 150 and 240, postrany is 210 and postranx is 300.
			for(int i=POsrecord;i<datas.Length;i++){
				
				if(datas [i]==dt.DSP){
					if(toggwedx){
						if(!toggwedy){
							postranx=i+60;
						    toggwedy=true;
					    }
					}
					if(toggwedx==false){  
						postrany=i+60;
					     toggwedx=true;
					}
				}
			}

            // colu[1] is the right edge of the first column, at width-384. colu[2] and colu[3] are
            // the steps to the second and third columns, at width-312 and width-244. Alignment 2
            // draws text right-aligned at x, and alignment 0 draws it left-aligned.
            inchiesx=inch-400;
			inchyxes=inchy-100;
			float[]	colu=	new float[10];
			
			 inchiesx=inch-400;
			 inchiesx+=16;
			colu[1]=inchiesx;
			colu[2]=72;
			colu[3]=68;
			colu[4]=85;
			colu[5]=68;
			colu[6]=72;

            //secion 1
			inchyxes-=11.5f;
			tablay-=3;
			cb.SetFontAndSize(bf, 9.8f);
			
			inchiesx=	colu[1];
			// Each row draws the value at the same offset from each column record's base. If datas
			// is too short for an index, the exception is caught and the method returns false.
			cb.ShowTextAligned(2, datas[POsrecord+20], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[2];
		    if(toggwedx)
			cb.ShowTextAligned(2, datas[postrany+20], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[3];
			if(toggwedy)
				cb.ShowTextAligned(2, datas[postranx+20], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[4];
			inchiesx+=colu[5];
			inchiesx+=colu[6];
                        
			inchyxes-=tablay;

			// Row label taken from the first record at the offset just before the row's value
			// (here +22 before +23), drawn left-aligned at width-590.
			cb.ShowTextAligned(0, datas[POsrecord+22], inch-590,inchyxes, 0);
			
			inchiesx=	colu[1];
			cb.ShowTextAligned(2, datas[POsrecord+23], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[2];
			if(toggwedx)
			cb.ShowTextAligned(2, datas[postrany+23], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[3];
			if(toggwedy)
				cb.ShowTextAligned(2, datas[postranx+23], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[4];
			inchiesx+=colu[5];
			inchiesx+=colu[6];
               
			
			inchyxes-=tablay;

			cb.ShowTextAligned(0, datas[POsrecord+25], inch-590,inchyxes, 0);
			
			inchiesx=	colu[1];
			cb.ShowTextAligned(2, datas[POsrecord+26], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[2];
			if(toggwedx)
			cb.ShowTextAligned(2, datas[postrany+26], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[3];
			if(toggwedy)
				cb.ShowTextAligned(2, datas[postranx+26], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[4];
			inchiesx+=colu[5];
			inchiesx+=colu[6];
               
			
			inchyxes-=tablay;

			cb.ShowTextAligned(0, datas[POsrecord+28], inch-590,inchyxes, 0);
			
			inchiesx=	colu[1];
			cb.ShowTextAligned(2, datas[POsrecord+29], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[2];
			if(toggwedx)
			cb.ShowTextAligned(2, datas[postrany+29], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[3];
			if(toggwedy)
				cb.ShowTextAligned(2, datas[postranx+29], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[4];
			inchiesx+=colu[5];
			inchiesx+=colu[6];
               
			
			inchyxes-=tablay;

			cb.ShowTextAligned(0, datas[POsrecord+31], inch-590,inchyxes, 0);
			
			inchiesx=	colu[1];
			cb.ShowTextAligned(2, datas[POsrecord+32], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[2];
			if(toggwedx)
			cb.ShowTextAligned(2, datas[postrany+32], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[3];
			if(toggwedy)
				cb.ShowTextAligned(2, datas[postranx+32], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[4];
			inchiesx+=colu[5];
			inchiesx+=colu[6];
               
			
			inchyxes-=tablay;

			cb.ShowTextAligned(0, datas[POsrecord+34], inch-590,inchyxes, 0);
			
			inchiesx=	colu[1];
			cb.ShowTextAligned(2, datas[POsrecord+35], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[2];
			if(toggwedx)
			cb.ShowTextAligned(2, datas[postrany+35], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[3];
			if(toggwedy)
				cb.ShowTextAligned(2, datas[postranx+35], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[4];
			inchiesx+=colu[5];
			inchiesx+=colu[6];
               
			inchyxes-=tablay;

	        inchiesx=	colu[1];
			cb.ShowTextAligned(2, datas[POsrecord+37], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[2];
			if(toggwedx)
			cb.ShowTextAligned(2, datas[postrany+37], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[3];
			if(toggwedy)
				cb.ShowTextAligned(2, datas[postranx+37], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[4];
			inchiesx+=colu[5];
			inchiesx+=colu[6];
               
			
			inchyxes-=tablay;
			
			//secion 2
			
			inchyxes-=tablay*2.8f;
			
			inchyxes-=tablay;
			tablay-=1;
			
			inchiesx=	colu[1];
			cb.ShowTextAligned(2, datas[POsrecord+39], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[2];
			if(toggwedx)
			cb.ShowTextAligned(2, datas[postrany+39], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[3];
			if(toggwedy)
				cb.ShowTextAligned(2, datas[postranx+39], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[4];
			inchiesx+=colu[5];
			inchiesx+=colu[6];
               
			
			inchyxes-=tablay;

			cb.ShowTextAligned(0, datas[POsrecord+41], inch-590,inchyxes, 0);
			
			inchiesx=	colu[1];
			cb.ShowTextAligned(2, datas[POsrecord+42], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[2];
			if(toggwedx)
			cb.ShowTextAligned(2, datas[postrany+42], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[3];
			if(toggwedy)
				cb.ShowTextAligned(2, datas[postranx+42], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[4];
			inchiesx+=colu[5];
			inchiesx+=colu[6];
               
			
			inchyxes-=tablay;

			cb.ShowTextAligned(0, datas[POsrecord+44], inch-590,inchyxes, 0);
			
			inchiesx=	colu[1];
			cb.ShowTextAligned(2, datas[POsrecord+45], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[2];
			if(toggwedx)
			cb.ShowTextAligned(2, datas[postrany+45], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[3];
			if(toggwedy)
				cb.ShowTextAligned(2, datas[postranx+45], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[4];
			inchiesx+=colu[5];
			inchiesx+=colu[6];
            
			// A larger step of 1.2 rows (10.8 points) comes before the row read from offset 47.
			inchyxes-=tablay*1.2f;

	        inchiesx=	colu[1];
			cb.ShowTextAligned(2, datas[POsrecord+47], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[2];
			if(toggwedx)
			cb.ShowTextAligned(2, datas[postrany+47], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[3];
			if(toggwedy)
				cb.ShowTextAligned(2, datas[postranx+47], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[4];
			inchiesx+=colu[5];
			inchiesx+=colu[6];
				
			inchyxes-=tablay;

			// A gap of 3.3 rows plus one more (38.7 points) comes before the next block.
			inchyxes-=tablay*3.3f;
			
			inchyxes-=tablay;

			
			inchiesx=	colu[1];
			cb.ShowTextAligned(2, datas[POsrecord+49], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[2];
			if(toggwedx)
			cb.ShowTextAligned(2, datas[postrany+49], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[3];
			if(toggwedy)
				cb.ShowTextAligned(2, datas[postranx+49], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[4];
			inchiesx+=colu[5];
			inchiesx+=colu[6];
			
			inchyxes-=tablay;

			cb.ShowTextAligned(0, datas[POsrecord+51], inch-590,inchyxes, 0);
			
			inchiesx=	colu[1];
			cb.ShowTextAligned(2, datas[POsrecord+52], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[2];
			if(toggwedx)
			cb.ShowTextAligned(2, datas[postrany+52], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[3];
			if(toggwedy)
				cb.ShowTextAligned(2, datas[postranx+52], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[4];
			inchiesx+=colu[5];
			inchiesx+=colu[6];
               
			
			inchyxes-=tablay;

			cb.ShowTextAligned(0, datas[POsrecord+54], inch-590,inchyxes, 0);
			
			inchiesx=	colu[1];
			cb.ShowTextAligned(2, datas[POsrecord+55], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[2];
			if(toggwedx)
			cb.ShowTextAligned(2, datas[postrany+55], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[3];
			if(toggwedy)
				cb.ShowTextAligned(2, datas[postranx+55], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[4];
			inchiesx+=colu[5];
			inchiesx+=colu[6];
               
			
			inchyxes-=tablay*1.2f;

	        inchiesx=	colu[1];
			cb.ShowTextAligned(2, datas[POsrecord+57], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[2];
			if(toggwedx)
			cb.ShowTextAligned(2, datas[postrany+57], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[3];
			if(toggwedy)
				cb.ShowTextAligned(2, datas[postranx+57], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[4];
			inchiesx+=colu[5];
			inchiesx+=colu[6];
               
			
			// The gap before the last block is 3+3.3+2+1+0.8 = 10.1 rows of 9 points, about 90.9
			// points. The step then grows to 13.5 for the remaining rows.
			inchyxes-=tablay;
			inchyxes-=tablay;
			inchyxes-=tablay;

			
			inchyxes-=tablay*3.3f;
			
			inchyxes-=tablay;
			inchyxes-=tablay;

			inchyxes-=tablay;
			
			inchyxes-=tablay*0.8f;

			tablay+=4.5f;
			
			inchiesx=	colu[1];
			cb.ShowTextAligned(2, datas[POsrecord+59], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[2];
			if(toggwedx)
			cb.ShowTextAligned(2, datas[postrany+59], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[3];
			if(toggwedy)
				cb.ShowTextAligned(2, datas[postranx+59], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[4];
			inchiesx+=colu[5];
			inchiesx+=colu[6];
               
			
			inchyxes-=tablay;
		    inchiesx=	colu[1];
			cb.ShowTextAligned(2, datas[POsrecord+61], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[2];
			if(toggwedx)
			cb.ShowTextAligned(2, datas[postrany+61], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[3];
			if(toggwedy)
				cb.ShowTextAligned(2, datas[postranx+61], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[4];
			inchiesx+=colu[5];
			inchiesx+=colu[6];


			inchyxes-=tablay;

	        inchiesx=	colu[1];
			cb.ShowTextAligned(2, datas[POsrecord+63], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[2];
			if(toggwedx)
			cb.ShowTextAligned(2, datas[postrany+63], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[3];
			if(toggwedy)
				cb.ShowTextAligned(2, datas[postranx+63], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[4];
			inchiesx+=colu[5];
			inchiesx+=colu[6];
               
			
			inchyxes-=tablay;
	        inchiesx=	colu[1];
			cb.ShowTextAligned(2, datas[POsrecord+65], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[2];
			if(toggwedx)
			cb.ShowTextAligned(2, datas[postrany+65], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[3];
			if(toggwedy)
				cb.ShowTextAligned(2, datas[postranx+65], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[4];
			inchiesx+=colu[5];
			inchiesx+=colu[6];
               
			
			inchyxes-=tablay;
	        inchiesx=	colu[1];
			cb.ShowTextAligned(2, datas[POsrecord+67], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[2];
			if(toggwedx)
			cb.ShowTextAligned(2, datas[postrany+67], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[3];
			if(toggwedy)
				cb.ShowTextAligned(2, datas[postranx+67], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[4];
			inchiesx+=colu[5];
			inchiesx+=colu[6];
               
			
			inchyxes-=tablay;
	        inchiesx=	colu[1];
			cb.ShowTextAligned(2, datas[POsrecord+69], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[2];
			if(toggwedx)
			cb.ShowTextAligned(2, datas[postrany+69], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[3];
			if(toggwedy)
				cb.ShowTextAligned(2, datas[postranx+69], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[4];
			inchiesx+=colu[5];
			inchiesx+=colu[6];
               
			
			inchyxes-=tablay;
	        inchiesx=	colu[1];
			cb.ShowTextAligned(2, datas[POsrecord+71], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[2];
			if(toggwedx)
			cb.ShowTextAligned(2, datas[postrany+71], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[3];
			if(toggwedy)
				cb.ShowTextAligned(2, datas[postranx+71], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[4];
			inchiesx+=colu[5];
			inchiesx+=colu[6];
               
			
			// Step of 1.5 rows, which is 20.25 points at the 13.5 step.
			inchyxes-=tablay*1.5f;;
			
			

	        inchiesx=	colu[1];
			cb.ShowTextAligned(2, datas[POsrecord+73], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[2];
			if(toggwedx)
			cb.ShowTextAligned(2, datas[postrany+73], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[3];
			if(toggwedy)
				cb.ShowTextAligned(2, datas[postranx+73], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[4];
			inchiesx+=colu[5];
			inchiesx+=colu[6];
               
			inchyxes-=tablay*1.5f;;

	        inchiesx=	colu[1];
			cb.ShowTextAligned(2, datas[POsrecord+75], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[2];
			if(toggwedx)
			cb.ShowTextAligned(2, datas[postrany+75], inchiesx,inchyxes, 0);   
			
			inchiesx+=colu[3];
			if(toggwedy)
				cb.ShowTextAligned(2, datas[postranx+75], inchiesx,inchyxes, 0);
			
			inchiesx+=colu[4];
			inchiesx+=colu[5];
			inchiesx+=colu[6];
			
			inchyxes-=tablay;
			


			// inchy-inchy is zero, so this text is placed 235 points above the bottom edge, in
			// 6-point type.
			cb.SetFontAndSize(bf, 6);

			cb.ShowTextAligned(0, autm.Company, inch-350,inchy-inchy+235, 0);

			cb.EndText();
				
			// Draws two vertical lines of watermark text rotated 90 degrees. They are
			// right-aligned at height-52, so each string ends there and runs down the page.
			if(Vercionestudiantyl){
			   // This method only ever sets the flag to true. Setting it suppresses the VOID stamp
			   // below, and because it is instance state it stays true for later calls on the same
			   // object.
			   datasalidasyactivado=true;       
			   cb.SetFontAndSize(bfCourier, 17);
			   cb.BeginText();
			   cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", inch-420,inchy-52, 90);
			   cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", inch-220,inchy-52, 90);
			   cb.EndText();
			}

			
				// A 170-point "VOID" is drawn whenever the flag is still false at this point.
				if(datasalidasyactivado==false){   

				   cb.SetFontAndSize(bf, 170);	
			       cb.BeginText();			
			       cb.ShowTextAligned(2, "VOID", inch-20,inchy-252, 0);
			       cb.EndText();
				}
	            

				
				// Closing the document flushes the page to the output file, and only then does the
				// method report success.
				doc.Close();
				return true;

			}catch (Exception eee){
				
				
				// The exception message is passed to trampa with code 1. The stream is closed so
				// the file handle is released, but a partly written file can remain on disk.
				var aut = new automlib.Cautom();
				aut.trampa(1,".errror "+ eee.Message );
				if (salida != null) salida.Close();
				return false;
			}
		
		}
	  
	 /// <summary>
	 /// Renders one page into the fixed name PlanillCrim.pdf, which each call overwrites.
	 /// heding[hedsi] and data[1] are changed in place in the caller's arrays. Returns true after
	 /// the document is closed and false on any exception.
	 /// </summary>
	 public bool FomaCrimCuponpago(string[]heding,int tIp,string[]data){
			
		
				
			       
		FileStream salida = null;
		try{
			       Assembly assembly	=Assembly.GetExecutingAssembly();
					
					var direccionplantilla="GarveMex.crim.comprobpago.pdf";
					if(tIp==1)
					direccionplantilla="GarveMex.crim.comprobpago.pdf";

				var fileStream   =assembly.GetManifestResourceStream(direccionplantilla);

				
				
				 var reader	      =new PdfReader(fileStream);
					
				int totalpaginas  =reader.NumberOfPages;

				var size	      =  reader.GetPageSize(1);
				var anchura	      = size.Width;
				var altura	      = size.Height;
				
				
                // tablax and tablay hold the page size and are used only for the watermark and
                // VOID positions. inchx (12.1) is the vertical step unit, and inchy2 (18.75) is
                // the spacing of the digit boxes.
                var tablax		 =  anchura;
				var tablay		 =  altura;
				var inchx		 =  12.1f;
				
				var inchiesx	 =  anchura; 
				var inchyxes	 =  altura; 
				var autm = new automlib.Cautom();
				
				
				
				 var inchy2	=18.75f; 
                

			


                pdf_generado=Direcion_Generar_pdf+"PlanillCrim.pdf";

				var doc			=	new Document(size,50,50,50,50);

				var writer		=	iTextSharp.text.pdf.PdfWriter.GetInstance(doc,salida = new FileStream(pdf_generado,FileMode.Create));

				doc.Open();

				var cb	=	writer.DirectContent;
				doc.NewPage();

				var pagex		=	writer.GetImportedPage(reader,1);
				
				cb.AddTemplate(pagex,0,0);
				

				var bf				=	BaseFont.CreateFont("TributaLib.TributaLib.text.pdf.fonts.ARIAL.ttf",BaseFont.CP1252,BaseFont.EMBEDDED);
				var bfCourier		=	BaseFont.CreateFont(BaseFont.COURIER, BaseFont.CP1250, false);
				
				    cb.SetFontAndSize(bf, 14);	
					
					cb.BeginText();
					
                    // Unlike the first method, the positions here are absolute points from the
                    // lower-left corner rather than offsets from the page size.
                    inchiesx=522;
					inchyxes=690;
					
					// Splits a two-character value into two boxes 17 points apart. For example,
					// "07" gives Remove(1,1) = "0" and Remove(0,1) = "7". A value of one character
					// or fewer draws nothing.
					if(DataTopr[48].Length>1){
					   cb.ShowTextAligned(2, DataTopr[48].Remove(1,1), inchiesx,inchyxes, 0);
					   cb.ShowTextAligned(2, DataTopr[48].Remove(0,1), inchiesx+17,inchyxes, 0);
					}
				
				    // Here the default is heding[10]; TipoPlanilla 1 switches to heding[28].
				    var hedsi=10;
					if(TipoPlanilla==1)
					   hedsi=28;
					else
						if(TipoPlanilla==2)
						   hedsi=10;

					inchiesx=42;
					inchyxes=595;
					
					cb.SetFontAndSize(bf, 14);
					
					// Spaces are also removed here, so a value such as "12 345 678" fills the
					// boxes as "12345678".
					heding[hedsi]=heding[hedsi].Replace("\\","");
					heding[hedsi]=heding[hedsi].Replace("/","");
					heding[hedsi]=heding[hedsi].Replace("-","");
					heding[hedsi]=heding[hedsi].Replace(".","");
					heding[hedsi]=heding[hedsi].Replace(",","");
                    heding[hedsi]=heding[hedsi].Replace(" ","");

							// Same nine-box, right-aligned layout as the first method, with double
							// gaps after the third and fifth boxes. Starting at x=42, the boxes
							// fall at 42, 60.75, 79.5, 117, 135.75, 173.25, 192, 210.75 and 229.5.
							if(heding[hedsi].Length>8){
								cb.ShowTextAligned(0, heding[hedsi].Substring(heding[hedsi].Length-9,1), inchiesx,inchyxes, 0);
							}
							inchiesx+=inchy2;
							
							if(heding[hedsi].Length>7){
								cb.ShowTextAligned(0, heding[hedsi].Substring(heding[hedsi].Length-8,1), inchiesx,inchyxes, 0);
							}
							inchiesx+=inchy2;
							
							if(heding[hedsi].Length>6){
								cb.ShowTextAligned(0, heding[hedsi].Substring(heding[hedsi].Length-7,1), inchiesx,inchyxes, 0);
							}
							inchiesx+=inchy2*2;
							
							
							
							if(heding[hedsi].Length>5){
								cb.ShowTextAligned(0, heding[hedsi].Substring(heding[hedsi].Length-6,1), inchiesx,inchyxes, 0);
							}
							inchiesx+=inchy2;
							
							if(heding[hedsi].Length>4){
								cb.ShowTextAligned(0, heding[hedsi].Substring(heding[hedsi].Length-5,1), inchiesx,inchyxes, 0);
							}
							inchiesx+=inchy2*2;
							
							
							
							if(heding[hedsi].Length>3){
								cb.ShowTextAligned(0, heding[hedsi].Substring(heding[hedsi].Length-4,1), inchiesx,inchyxes, 0);
							}
							inchiesx+=inchy2;
							
							if(heding[hedsi].Length>2){
								cb.ShowTextAligned(0, heding[hedsi].Substring(heding[hedsi].Length-3,1), inchiesx,inchyxes, 0);
							}
							inchiesx+=inchy2;
							
							if(heding[hedsi].Length>1){
								cb.ShowTextAligned(0, heding[hedsi].Substring(heding[hedsi].Length-2,1), inchiesx,inchyxes, 0);
							}
							inchiesx+=inchy2;
							
							if(heding[hedsi].Length!=0){
								cb.ShowTextAligned(0, heding[hedsi].Substring(heding[hedsi].Length-1,1), inchiesx,inchyxes, 0);
							}

					
					
					inchiesx=42;
					// Moves down 3.8×12.1 = 45.98 points, to y ≈ 549.
					inchyxes-=inchx*3.8f;
					
					cb.SetFontAndSize(bf, 10);
					cb.ShowTextAligned(0, DataTopr[5], inchiesx,inchyxes, 0);
					cb.SetFontAndSize(bf, 14);
					// For TipoPlanilla 2, DataTopr[12] is drawn at the same position at 10 points,
					// shrinking to 7 points when heding[37] is longer than 25 characters.
					if(TipoPlanilla==2){
					cb.SetFontAndSize(bf, 10);
					if(heding[37].Length>25)
					cb.SetFontAndSize(bf, 7);
					cb.ShowTextAligned(0, DataTopr[12], inchiesx,inchyxes, 0);
					cb.SetFontAndSize(bf, 10);
					}
					
					// Moves down 36.3 points. The next three lines follow at 10.89-point steps,
					// and the third is passed through formatoZippxxxx_xxxx before drawing.
					inchyxes-=inchx*3f;
					
					cb.SetFontAndSize(bf, 9);
			        cb.ShowTextAligned(0, DataTopr[7] , inchiesx,inchyxes, 0);
					inchyxes-=inchx*0.9f;
			        cb.ShowTextAligned(0, DataTopr[8] , inchiesx,inchyxes, 0);
					cb.SetFontAndSize(bf, 9);					
					inchyxes-=inchx*0.9f;
			        cb.ShowTextAligned(0, autm.formatoZippxxxx_xxxx(DataTopr[13]) , inchiesx,inchyxes, 0);
					cb.SetFontAndSize(bf, 9);
					
                    // Second copy of the two-box value lower on the page, with boxes 14 points
                    // apart instead of 17.
                    inchiesx=516;
					inchyxes=228;
					
					if(DataTopr[48].Length>1){
					   cb.ShowTextAligned(2, DataTopr[48].Remove(1,1), inchiesx,inchyxes, 0);
					   cb.ShowTextAligned(2, DataTopr[48].Remove(0,1), inchiesx+14,inchyxes, 0);
					}

					// Second copy of the identifier boxes at (35,120). The repeated Replace calls
					// have no further effect, because the value was already stripped above.
					inchiesx=35;
					inchyxes=120;
					
					cb.SetFontAndSize(bf, 14);
					
					heding[hedsi]=heding[hedsi].Replace("\\","");
					heding[hedsi]=heding[hedsi].Replace("/","");
					heding[hedsi]=heding[hedsi].Replace("-","");
					heding[hedsi]=heding[hedsi].Replace(".","");
					heding[hedsi]=heding[hedsi].Replace(",","");
                    heding[hedsi]=heding[hedsi].Replace(" ","");

							if(heding[hedsi].Length>8){
								cb.ShowTextAligned(0, heding[hedsi].Substring(heding[hedsi].Length-9,1), inchiesx,inchyxes, 0);
							}
							inchiesx+=inchy2;
							
							if(heding[hedsi].Length>7){
								cb.ShowTextAligned(0, heding[hedsi].Substring(heding[hedsi].Length-8,1), inchiesx,inchyxes, 0);
							}
							inchiesx+=inchy2;
							
							if(heding[hedsi].Length>6){
								cb.ShowTextAligned(0, heding[hedsi].Substring(heding[hedsi].Length-7,1), inchiesx,inchyxes, 0);
							}
							inchiesx+=inchy2*2;
							
							
							
							if(heding[hedsi].Length>5){
								cb.ShowTextAligned(0, heding[hedsi].Substring(heding[hedsi].Length-6,1), inchiesx,inchyxes, 0);
							}
							inchiesx+=inchy2;
							
							if(heding[hedsi].Length>4){
								cb.ShowTextAligned(0, heding[hedsi].Substring(heding[hedsi].Length-5,1), inchiesx,inchyxes, 0);
							}
							inchiesx+=inchy2*2;
							
							
							
							if(heding[hedsi].Length>3){
								cb.ShowTextAligned(0, heding[hedsi].Substring(heding[hedsi].Length-4,1), inchiesx,inchyxes, 0);
							}
							inchiesx+=inchy2;
							
							if(heding[hedsi].Length>2){
								cb.ShowTextAligned(0, heding[hedsi].Substring(heding[hedsi].Length-3,1), inchiesx,inchyxes, 0);
							}
							inchiesx+=inchy2;
							
							if(heding[hedsi].Length>1){
								cb.ShowTextAligned(0, heding[hedsi].Substring(heding[hedsi].Length-2,1), inchiesx,inchyxes, 0);
							}
							inchiesx+=inchy2;
							
							if(heding[hedsi].Length!=0){
								cb.ShowTextAligned(0, heding[hedsi].Substring(heding[hedsi].Length-1,1), inchiesx,inchyxes, 0);
							}




					// y becomes 120−78.65 = 41.35. data[1] is stripped and drawn right-aligned
					// into eleven boxes starting at x=45.
					inchyxes-=inchx*6.5f;
					inchiesx=45;
					hedsi=1;
					
					data[hedsi]=data[hedsi].Replace("\\","");
					data[hedsi]=data[hedsi].Replace("/","");
					data[hedsi]=data[hedsi].Replace("-","");
					data[hedsi]=data[hedsi].Replace(".","");
					data[hedsi]=data[hedsi].Replace(",","");
					data[hedsi]=data[hedsi].Replace(" ","");
					cb.SetFontAndSize(bf, 14);
							if(data[hedsi].Length>10){
								cb.ShowTextAligned(0, data[hedsi].Substring(data[hedsi].Length-11,1), inchiesx,inchyxes, 0);
							}
							inchiesx+=inchy2;
							
							if(data[hedsi].Length>9){
								cb.ShowTextAligned(0, data[hedsi].Substring(data[hedsi].Length-10,1), inchiesx,inchyxes, 0);
							}
							inchiesx+=inchy2;
							
							if(data[hedsi].Length>8){
								cb.ShowTextAligned(0, data[hedsi].Substring(data[hedsi].Length-9,1), inchiesx,inchyxes, 0);
							}
							inchiesx+=inchy2;
							
							if(data[hedsi].Length>7){
								cb.ShowTextAligned(0, data[hedsi].Substring(data[hedsi].Length-8,1), inchiesx,inchyxes, 0);
							}
							inchiesx+=inchy2;
							
							if(data[hedsi].Length>6){
								cb.ShowTextAligned(0, data[hedsi].Substring(data[hedsi].Length-7,1), inchiesx,inchyxes, 0);
							}
							inchiesx+=inchy2;
							
							if(data[hedsi].Length>5){
								cb.ShowTextAligned(0, data[hedsi].Substring(data[hedsi].Length-6,1), inchiesx,inchyxes, 0);
							}
							inchiesx+=inchy2;
							
							if(data[hedsi].Length>4){
								cb.ShowTextAligned(0, data[hedsi].Substring(data[hedsi].Length-5,1), inchiesx,inchyxes, 0);
							}
							inchiesx+=inchy2;
							
							if(data[hedsi].Length>3){
								cb.ShowTextAligned(0, data[hedsi].Substring(data[hedsi].Length-4,1), inchiesx,inchyxes, 0);
							}
							inchiesx+=inchy2;
							
							if(data[hedsi].Length>2){
								cb.ShowTextAligned(0, data[hedsi].Substring(data[hedsi].Length-3,1), inchiesx,inchyxes, 0);
							}
							// An extra 8 points before the last two boxes, so box 9 is at 195, box
							// 10 at 221.75 and box 11 at 240.5.
							inchiesx+=inchy2+8;
							
							if(data[hedsi].Length>1){
								cb.ShowTextAligned(0, data[hedsi].Substring(data[hedsi].Length-2,1), inchiesx,inchyxes, 0);
							}
							inchiesx+=inchy2;
							
							if(data[hedsi].Length!=0){
								cb.ShowTextAligned(0, data[hedsi].Substring(data[hedsi].Length-1,1), inchiesx,inchyxes, 0);
							}
					
					// Starting from x=240.5, the check column is at 281.5. The three marks fall at
					// y ≈ 78.86, 52.24 and 28.04.
					inchyxes+=inchx*3.1f;
					
					inchiesx+=41;
					
					// Only the exact string "1" draws a mark; any other value leaves the box
					// empty.
					if(data[5]=="1"){
					cb.ShowTextAligned(2, "x", inchiesx,inchyxes, 0);
					}
				
					inchyxes-=inchx*2.2f;	
					// A marked row also prints its companion value (data[2] or data[3]) 225 points
					// to the right in 9-point type. The font is set back to 14 afterwards for the
					// next mark.
					if(data[6]=="1"){
					cb.ShowTextAligned(2, "x", inchiesx,inchyxes, 0);
					cb.SetFontAndSize(bf, 9);
					cb.ShowTextAligned(2, data[2], inchiesx+225,inchyxes, 0);
					cb.SetFontAndSize(bf, 14);
					}
						
					inchyxes-=inchx*2;	
					if(data[7]=="1"){
					cb.ShowTextAligned(2, "x", inchiesx,inchyxes, 0);
					cb.SetFontAndSize(bf, 9);
					cb.ShowTextAligned(2, data[3], inchiesx+225,inchyxes, 0);
					cb.SetFontAndSize(bf, 14);
					}
					
					
					cb.EndText();
				
				if(Vercionestudiantyl){
					
				datasalidasyactivado=true;       
				
				cb.SetFontAndSize(bfCourier, 17);
				
				cb.BeginText();
			
				// Uses the page size stored in tablax and tablay, so the two lines sit at the same
				// positions as in the first method.
				cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", tablax-420,tablay-52, 90);
				cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", tablax-220,tablay-52, 90);
				cb.EndText();
				}


				if(datasalidasyactivado==false){
				   cb.SetFontAndSize(bf, 170);	
				   cb.BeginText();			
			       // The stamp sits 100 points lower than in the first method, at height-352.
			       cb.ShowTextAligned(2, "VOID", tablax-20,tablay-352, 0);
			       cb.EndText();
				}

				
				doc.Close();
				
                return true;

			}catch (Exception eee){
				
				
				var aut = new automlib.Cautom();
				aut.trampa(1,".errror "+ eee.Message );
				if (salida != null) salida.Close();
				return false;
			}
		
		}
		
		
		


	    
		
	}//fin clase
}
