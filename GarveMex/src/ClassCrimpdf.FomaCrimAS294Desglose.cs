/*
 * Fills an embedded PDF form template with values from a header array and a flat data array, and
 * writes the result to a file whose name includes the record position. The method strips separator
 * characters from every heading string, picks the template by tIp, copies template page 1 as a
 * background and draws text on top at absolute coordinates. It scans datas for up to two dt.DSP
 * markers after POsrecord+20, then prints each row in three columns: the record at POsrecord, then
 * the first and second marker positions when present. It reads shared class state (TipoPlanilla,
 * DataTopr, Vercionestudiantyl, Direcion_Generar_pdf, datasalidasyactivado) and sets pdf_generado.
 * It returns true after closing the document; any exception is logged through Cautom.trampa, the
 * file stream is closed and it returns false.
 */
using automlib;
using iTextSharp.text;
using iTextSharp.text.pdf;
using System;
using System.IO;
using System.Windows.Forms;
namespace GarveMex
{
	public partial class ClassCrimpdf
	{
		/// <summary>
		/// imprimir desglose.
		/// </summary>
		public bool FomaCrimAS294_Desglose(string[] datas, string[] heding,int tIp, int POsrecord)
		{ int f;
			// Declared outside the try so the catch block can close the output stream if a later
			// step throws.
			System.IO.FileStream salida = null;
			try
			{
				// Changes the caller's array in place, so the caller also sees the stripped
				// strings; for example "12-34.5" becomes "12345" before its characters are placed
				// in boxes.
				for (f = 0; f < heding.Length; f++)
				{
					heding[f] = heding[f].Replace("\\", "");
					heding[f] = heding[f].Replace("/", "");
					heding[f] = heding[f].Replace("-", "");
					heding[f] = heding[f].Replace(".", "");
					heding[f] = heding[f].Replace(",", "");

				}


				System.Reflection.Assembly assembly = System.Reflection.Assembly.GetExecutingAssembly();
				string recurso = "GarveMex.crim.AS-29.4_Desglose.pdf";
				// A tIp of 1 selects the alternate template; every other value keeps the default
				// resource.
				if (tIp == 1)
				{
					recurso = "GarveMex.crim.AS-29.4-I_Breakdownof.pdf";

				}
					// GetManifestResourceStream returns null when no embedded resource has this
					// exact name.
					Stream s = assembly.GetManifestResourceStream(recurso);

				PdfReader reader = new PdfReader(s);

				int n = reader.NumberOfPages;
				// The first page's size sets both the output document size and the reference for
				// every coordinate below.
				Rectangle pageSize = reader.GetPageSize(1);

				float width = pageSize.Width;
				float height = pageSize.Height;

				// leftside and headserinch are simply the page width and height, so every position
				// below is an offset from the right or top edge; for example x01 = width - 167.
				float leftside = width;
				float headserinch = height;


				Cautom c = new Cautom();
				float x = leftside;
				float y = headserinch;
				// Vertical step between rows; it is reduced or enlarged several times further down
				// as sections change.
				float espaciovertodos = 13;
				float y01 = headserinch;
				float x01 = leftside;
				float espaciohorizdatos = 16.5f;
				// pri and pro keep the indexes of the first and second marker found in datas; they
				// stay 0 when no marker is found.
				int pri = 0;
				int pro = 0;



				// FileMode.Create below replaces any existing file with the same record number.
				pdf_generado = Direcion_Generar_pdf + "AnejoCrim294" +POsrecord.ToString() + ".pdf";

				Document document = new Document(pageSize, 50, 50, 50, 50);
				// salida is assigned inside the call so the catch block can reach the stream it
				// opened.
				PdfWriter writer = PdfWriter.GetInstance(document, salida = new System.IO.FileStream(pdf_generado, System.IO.FileMode.Create));
				document.Open();
				PdfContentByte cb = writer.DirectContent;
				document.NewPage();

				// Only template page 1 is imported; it is drawn at the origin as the background
				// for all text.
				PdfImportedPage page1 = writer.GetImportedPage(reader, 1);
				cb.AddTemplate(page1, 0, 0);

				// Arial is embedded with CP1252 for the form text; the Courier font below is used
				// only for the student watermark.
				BaseFont bf = BaseFont.CreateFont(@"TributaLib.TributaLib.text.pdf.fonts.ARIAL.ttf", BaseFont.CP1252, true);
				BaseFont bfbar = BaseFont.CreateFont("Courier", BaseFont.CP1250, false);

				cb.SetFontAndSize(bf, 11);
				// Every ShowTextAligned call up to the EndText further down belongs to this one
				// text block.
				cb.BeginText();

				// Box spacing becomes 16.5 - 2.6 = 13.9 points.
				espaciohorizdatos -= 2.6f;
				// The heading index is 10 when TipoPlanilla is 2; any other value uses index 28.
				int posarena = 28;
				if (TipoPlanilla == 1)
				{
					posarena = 28;

				}
				else if (TipoPlanilla == 2)
				{
					posarena = 10;

				}
				x01 = leftside - 167;
				y01 = height - 195;

				// The last nine characters of the value are placed one per box, filled from the
				// right. A shorter value leaves its leading boxes empty: for "12345" (length 5)
				// the first four checks fail, and the fifth box prints index 0 ("1"), followed by
				// "2" through "5". Characters before the last nine are not printed.
				if (heding[posarena].Length > 8)
				{
					cb.ShowTextAligned(0, heding[posarena].Substring(heding[posarena].Length - 9, 1), x01, y01, 0);
				}

				x01 += espaciohorizdatos;

				if (heding[posarena].Length > 7)
				{
					cb.ShowTextAligned(0, heding[posarena].Substring(heding[posarena].Length - 8, 1), x01, y01, 0);
				}

				x01 += espaciohorizdatos;
				if (heding[posarena].Length > 6)
				{
					cb.ShowTextAligned(0, heding[posarena].Substring(heding[posarena].Length - 7, 1), x01, y01, 0);
				}

				// Wider gap between box groups: 2 * 13.9 + 1 = 28.8 points, giving groups of
				// three, two and four boxes.
				x01 += espaciohorizdatos*2;
				x01 += 1;
				if (heding[posarena].Length > 5)
				{
					cb.ShowTextAligned(0, heding[posarena].Substring(heding[posarena].Length - 6, 1), x01, y01, 0);
				}

				x01 += espaciohorizdatos;
				if (heding[posarena].Length > 4)
				{
					cb.ShowTextAligned(0, heding[posarena].Substring(heding[posarena].Length - 5, 1), x01, y01, 0);
				}

				// Second group gap is 2 * 13.9 - 1 = 26.8 points.
				x01 += espaciohorizdatos*2;
				x01 -= 1;
				if (heding[posarena].Length > 3)
				{
					cb.ShowTextAligned(0, heding[posarena].Substring(heding[posarena].Length - 4, 1), x01, y01, 0);
				}

				x01 += espaciohorizdatos;
				if (heding[posarena].Length > 2)
				{
					cb.ShowTextAligned(0, heding[posarena].Substring(heding[posarena].Length - 3, 1), x01, y01, 0);
				}

				x01 += espaciohorizdatos;
				if (heding[posarena].Length > 1)
				{
					cb.ShowTextAligned(0, heding[posarena].Substring(heding[posarena].Length - 2, 1), x01, y01, 0);
				}

				x01 += espaciohorizdatos;
				if (heding[posarena].Length > 0)
				{
					cb.ShowTextAligned(0, heding[posarena].Substring(heding[posarena].Length - 1, 1), x01, y01, 0);
				}
				// The name block starts at x = width - 550 and y = height - 178.
				x = leftside - 400;
				y = headserinch - 100;

				x -= 150;
				y -= 78;
				// Alignment 2 is right-aligned in iText, so DataTopr[48] ends at x + 59; this item
				// is skipped when DataTopr is null.
				if (DataTopr != null)
				{
					cb.ShowTextAligned(2, DataTopr[48], x + 59, y + 17, 0);
				}
				// Both lines stay empty when TipoPlanilla is neither 1 nor 2.
				string Nenter="";
				string EMail="";

				if (TipoPlanilla == 1)
				{
					 Nenter = heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29] ;
					 EMail = heding[4] + " " + heding[5]  + " " +heding[76] + " " + heding[74] ;
				}
				else if (TipoPlanilla == 2)
				{
					 Nenter =  heding[37];
					 EMail = heding[4] + " " + heding[5]  + " " +heding[76] + " " + heding[74] ;
				}


				// Caps the second line at 64 characters; any string of 65 or more is cut.
				if (EMail.Length >= 65) EMail = EMail.Substring(0, 64);


				// The smaller font depends on heding[37] for both TipoPlanilla values, including
				// type 1, where the printed name is built from other fields.
				if (heding[37].Length > 25)
				{
					cb.SetFontAndSize(bf, 8);
				}
				cb.ShowTextAligned(0, Nenter, x, y, 0);

				y -= espaciovertodos + 2;
				// Restores 11 points in case the name line switched to 8.
				cb.SetFontAndSize(bf, 11);
				cb.ShowTextAligned(0, EMail, x, y, 0);







				bool Note = false;
				bool Notet = false;
				// Records the first dt.DSP index in pri and the second in pro; later markers are
				// ignored. Note is tested before it is set, so the first match cannot also fill
				// pro. Example: markers at 150 and 230 give pri = 150 and pro = 230.
				for (f = POsrecord+20; f < datas.Length; f++)
				{
					if (datas[f] == dt.DSP)
					{
						if (Note)
						{
							if (Notet == false) pro = f;
							Notet = true;
						}
						if (Note == false)
						{
							pri = f;
							Note = true;
						}
					}
				}
				// Index 1 holds the first column's x, and indexes 2 and 3 hold the steps to the
				// second and third columns. Steps 4 to 6 are added after each row, but x is reset
				// before it is read again.
				float[] anchodatos = new float[10];
				x = leftside-400;
				// The first column's right edge is at width - 384, the second is 72 points further
				// right and the third 140 points further right.
				x += 16;
				anchodatos[1] = x;
				anchodatos[2] = 72;
				anchodatos[3] = 68;
				anchodatos[4] = 85;
				anchodatos[5] = 68;
				anchodatos[6] = 72;
				y -= 58;
				// Row step becomes 9 points for the first section.
				espaciovertodos -= 4;
				cb.SetFontAndSize(bf, 9.8f);

				x = anchodatos[1];
				// Each row reads the same offset k from POsrecord, pri and pro, so every record
				// must share one field layout. datas needs at least POsrecord + 79 elements and,
				// for each marker found, that marker's index + 79; an out-of-range read goes to
				// the catch block.
				cb.ShowTextAligned(2, datas[POsrecord+1], x, y, 0);


				x += anchodatos[2];
				if (Note)
				{
					cb.ShowTextAligned(2, datas[pri + 1], x, y, 0);
				}


				x += anchodatos[3];
				if (Notet)
				{
					cb.ShowTextAligned(2, datas[pro + 1], x, y, 0);
				}

				x += anchodatos[4];
				x += anchodatos[5];
				x += anchodatos[6];
				y -= espaciovertodos;
				x = anchodatos[1];
				cb.ShowTextAligned(2, datas[POsrecord + 4], x, y, 0);


				x += anchodatos[2];
				if (Note)
				{
					cb.ShowTextAligned(2, datas[pri + 4], x, y, 0);
				}


				x += anchodatos[3];
				if (Notet)
				{
					cb.ShowTextAligned(2, datas[pro + 4], x, y, 0);
				}

				x += anchodatos[4];
				x += anchodatos[5];
				x += anchodatos[6];
				y -= espaciovertodos;
				x = anchodatos[1];

				cb.ShowTextAligned(2, datas[POsrecord + 7], x, y, 0);


				x += anchodatos[2];
				if (Note)
				{
					cb.ShowTextAligned(2, datas[pri + 7], x, y, 0);
				}


				x += anchodatos[3];
				if (Notet)
				{
					cb.ShowTextAligned(2, datas[pro + 7], x, y, 0);
				}

				x += anchodatos[4];
				x += anchodatos[5];
				x += anchodatos[6];
				y -= espaciovertodos;
				x = anchodatos[1];
				cb.ShowTextAligned(2, datas[POsrecord + 9], x, y, 0);


				x += anchodatos[2];
				if (Note)
				{
					cb.ShowTextAligned(2, datas[pri + 9], x, y, 0);
				}


				x += anchodatos[3];
				if (Notet)
				{
					cb.ShowTextAligned(2, datas[pro + 9], x, y, 0);
				}

				x += anchodatos[4];
				x += anchodatos[5];
				x += anchodatos[6];
				// Section gap of 9 * 4.5 = 40.5 points.
				y -= espaciovertodos * 4.5f;
				x = anchodatos[1];

				cb.ShowTextAligned(2, datas[POsrecord + 11], x, y, 0);


				x += anchodatos[2];
				if (Note)
				{
					cb.ShowTextAligned(2, datas[pri + 11], x, y, 0);
				}


				x += anchodatos[3];
				if (Notet)
				{
					cb.ShowTextAligned(2, datas[pro + 11], x, y, 0);
				}

				x += anchodatos[4];
				x += anchodatos[5];
				x += anchodatos[6];
				y -= espaciovertodos;
				x = anchodatos[1];


				cb.ShowTextAligned(2, datas[POsrecord + 14], x, y, 0);


				x += anchodatos[2];
				if (Note)
				{
					cb.ShowTextAligned(2, datas[pri + 14], x, y, 0);
				}


				x += anchodatos[3];
				if (Notet)
				{
					cb.ShowTextAligned(2, datas[pro + 14], x, y, 0);
				}

				x += anchodatos[4];
				x += anchodatos[5];
				x += anchodatos[6];
				y -= espaciovertodos;
				x = anchodatos[1];
				cb.ShowTextAligned(2, datas[POsrecord + 17], x, y, 0);


				x += anchodatos[2];
				if (Note)
				{
					cb.ShowTextAligned(2, datas[pri + 17], x, y, 0);
				}


				x += anchodatos[3];
				if (Notet)
				{
					cb.ShowTextAligned(2, datas[pro + 17], x, y, 0);
				}

				x += anchodatos[4];
				x += anchodatos[5];
				x += anchodatos[6];
				y -= espaciovertodos;
				x = anchodatos[1];
				cb.ShowTextAligned(2, datas[POsrecord + 19], x, y, 0);


				x += anchodatos[2];
				if (Note)
				{
					cb.ShowTextAligned(2, datas[pri + 19], x, y, 0);
				}


				x += anchodatos[3];
				if (Notet)
				{
					cb.ShowTextAligned(2, datas[pro + 19], x, y, 0);
				}

				x += anchodatos[4];
				x += anchodatos[5];
				x += anchodatos[6];
				y -= espaciovertodos;
				// Drops 9 + 83.7 points to the next section, then rows are 12 points apart in
				// 11-point text.
				y -= espaciovertodos*9.3f;
				espaciovertodos += 3;
				cb.SetFontAndSize(bf, 11);
				x = anchodatos[1];
				cb.ShowTextAligned(2, datas[POsrecord + 21], x, y, 0);


				x += anchodatos[2];
				if (Note)
				{
					cb.ShowTextAligned(2, datas[pri + 21], x, y, 0);
				}


				x += anchodatos[3];
				if (Notet)
				{
					cb.ShowTextAligned(2, datas[pro + 21], x, y, 0);
				}

				x += anchodatos[4];
				x += anchodatos[5];
				x += anchodatos[6];
				// A slightly larger step here: 12 * 1.3 = 15.6 points.
				y -= espaciovertodos *1.3f;
				x = anchodatos[1];
				cb.ShowTextAligned(2, datas[POsrecord + 23], x, y, 0);


				x += anchodatos[2];
				if (Note)
				{
					cb.ShowTextAligned(2, datas[pri + 23], x, y, 0);
				}


				x += anchodatos[3];
				if (Notet)
				{
					cb.ShowTextAligned(2, datas[pro + 23], x, y, 0);
				}

				x += anchodatos[4];
				x += anchodatos[5];
				x += anchodatos[6];
				y -= espaciovertodos;
				// Row step becomes 13.5 points for the rest of this section.
				espaciovertodos += 1.5f;
				x = anchodatos[1];
				cb.ShowTextAligned(2, datas[POsrecord + 25], x, y, 0);


				x += anchodatos[2];
				if (Note)
				{
					cb.ShowTextAligned(2, datas[pri + 25], x, y, 0);
				}


				x += anchodatos[3];
				if (Notet)
				{
					cb.ShowTextAligned(2, datas[pro + 25], x, y, 0);
				}

				x += anchodatos[4];
				x += anchodatos[5];
				x += anchodatos[6];
				y -= espaciovertodos;
				x = anchodatos[1];
				cb.ShowTextAligned(2, datas[POsrecord + 27], x, y, 0);

				x += anchodatos[2];
				if (Note)
				{
					cb.ShowTextAligned(2, datas[pri + 27], x, y, 0);
				}


				x += anchodatos[3];
				if (Notet)
				{
					cb.ShowTextAligned(2, datas[pro + 27], x, y, 0);
				}

				x += anchodatos[4];
				x += anchodatos[5];
				x += anchodatos[6];
				y -= espaciovertodos;
				x = anchodatos[1];
				cb.ShowTextAligned(2, datas[POsrecord + 29], x, y, 0);


				x += anchodatos[2];
				if (Note)
				{
					cb.ShowTextAligned(2, datas[pri + 29], x, y, 0);
				}


				x += anchodatos[3];
				if (Notet)
				{
					cb.ShowTextAligned(2, datas[pro + 29], x, y, 0);
				}

				x += anchodatos[4];
				x += anchodatos[5];
				x += anchodatos[6];
				y -= espaciovertodos;
				x = anchodatos[1];

				cb.ShowTextAligned(2, datas[POsrecord + 31], x, y, 0);


				x += anchodatos[2];
				if (Note)
				{
					cb.ShowTextAligned(2, datas[pri + 31], x, y, 0);
				}


				x += anchodatos[3];
				if (Notet)
				{
					cb.ShowTextAligned(2, datas[pro + 31], x, y, 0);
				}

				x += anchodatos[4];
				x += anchodatos[5];
				x += anchodatos[6];
				y -= espaciovertodos;
				x = anchodatos[1];

				cb.ShowTextAligned(2, datas[POsrecord + 33], x, y, 0);


				x += anchodatos[2];
				if (Note)
				{
					cb.ShowTextAligned(2, datas[pri + 33], x, y, 0);
				}


				x += anchodatos[3];
				if (Notet)
				{
					cb.ShowTextAligned(2, datas[pro + 33], x, y, 0);
				}

				x += anchodatos[4];
				x += anchodatos[5];
				x += anchodatos[6];
				y -= espaciovertodos;
				x = anchodatos[1];
				cb.ShowTextAligned(2, datas[POsrecord + 35], x, y, 0);


				x += anchodatos[2];
				if (Note)
				{
					cb.ShowTextAligned(2, datas[pri + 35], x, y, 0);
				}


				x += anchodatos[3];
				if (Notet)
				{
					cb.ShowTextAligned(2, datas[pro + 35], x, y, 0);
				}

				x += anchodatos[4];
				x += anchodatos[5];
				x += anchodatos[6];
				y -= espaciovertodos;
				x = anchodatos[1];
				cb.ShowTextAligned(2, datas[POsrecord + 37], x, y, 0);


				x += anchodatos[2];
				if (Note)
				{
					cb.ShowTextAligned(2, datas[pri + 37], x, y, 0);
				}


				x += anchodatos[3];
				if (Notet)
				{
					cb.ShowTextAligned(2, datas[pro + 37], x, y, 0);
				}

				x += anchodatos[4];
				x += anchodatos[5];
				x += anchodatos[6];
				y -= espaciovertodos;
				x = anchodatos[1];
				cb.ShowTextAligned(2, datas[POsrecord + 39], x, y, 0);


				x += anchodatos[2];
				if (Note)
				{
					cb.ShowTextAligned(2, datas[pri + 39], x, y, 0);
				}


				x += anchodatos[3];
				if (Notet)
				{
					cb.ShowTextAligned(2, datas[pro + 39], x, y, 0);
				}

				x += anchodatos[4];
				x += anchodatos[5];
				x += anchodatos[6];
				y -= espaciovertodos;
				x = anchodatos[1];
				cb.ShowTextAligned(2, datas[POsrecord + 41], x, y, 0);


				x += anchodatos[2];
				if (Note)
				{
					cb.ShowTextAligned(2, datas[pri + 41], x, y, 0);
				}


				x += anchodatos[3];
				if (Notet)
				{
					cb.ShowTextAligned(2, datas[pro + 41], x, y, 0);
				}

				x += anchodatos[4];
				x += anchodatos[5];
				x += anchodatos[6];
				y -= espaciovertodos;
				x = anchodatos[1];

				cb.ShowTextAligned(2, datas[POsrecord + 43], x, y, 0);


				x += anchodatos[2];
				if (Note)
				{
					cb.ShowTextAligned(2, datas[pri + 43], x, y, 0);
				}


				x += anchodatos[3];
				if (Notet)
				{
					cb.ShowTextAligned(2, datas[pro + 43], x, y, 0);
				}

				x += anchodatos[4];
				x += anchodatos[5];
				x += anchodatos[6];
				y -= espaciovertodos;
				x = anchodatos[1];

				cb.ShowTextAligned(2, datas[POsrecord + 45], x, y, 0);


				x += anchodatos[2];
				if (Note)
				{
					cb.ShowTextAligned(2, datas[pri + 45], x, y, 0);
				}

				x += anchodatos[3];
				if (Notet)
				{
					cb.ShowTextAligned(2, datas[pro + 45], x, y, 0);
				}

				x += anchodatos[4];
				x += anchodatos[5];
				x += anchodatos[6];
				// Spacing grows to 13.5 * 1.2 = 16.2 points, and to 13.5 * 1.4 = 18.9 points for
				// the next row.
				y -= espaciovertodos*1.2f;
				x = anchodatos[1];
				cb.ShowTextAligned(2, datas[POsrecord + 47], x, y, 0);


				x += anchodatos[2];
				if (Note)
				{
					cb.ShowTextAligned(2, datas[pri + 47], x, y, 0);
				}

				x += anchodatos[3];
				if (Notet)
				{
					cb.ShowTextAligned(2, datas[pro + 47], x, y, 0);
				}

				x += anchodatos[4];
				x += anchodatos[5];
				x += anchodatos[6];
				y -= espaciovertodos *1.4f;
				x = anchodatos[1];
				cb.ShowTextAligned(2, datas[POsrecord + 49], x, y, 0);


				x += anchodatos[2];
				if (Note)
				{
					cb.ShowTextAligned(2, datas[pri + 49], x, y, 0);
				}

				x += anchodatos[3];
				if (Notet)
				{
					cb.ShowTextAligned(2, datas[pro + 49], x, y, 0);
				}

				x += anchodatos[4];
				x += anchodatos[5];
				x += anchodatos[6];
				y -= espaciovertodos;
				// Drops 13.5 + 51.3 points to the last section, where rows are 10.1 points apart
				// in 9-point text.
				y -= espaciovertodos*3.8f;
				espaciovertodos -= 3.4f;
				cb.SetFontAndSize(bf, 9);
				x = anchodatos[1];

				// The field offset jumps from 49 to 61 here.
				cb.ShowTextAligned(2, datas[POsrecord +61], x, y, 0);


				x += anchodatos[2];
				if (Note)
				{
					cb.ShowTextAligned(2, datas[pri + 61], x, y, 0);
				}


				x += anchodatos[3];
				if (Notet)
				{
					cb.ShowTextAligned(2, datas[pro + 61], x, y, 0);
				}

				x += anchodatos[4];
				x += anchodatos[5];
				x += anchodatos[6];
				y -= espaciovertodos;





				// A left-aligned label taken only from the current record sits at width - 590 on
				// rows 64 through 76. It has no matching entry for the pri or pro columns.
				cb.ShowTextAligned(0, datas[POsrecord + 63], leftside - 590, y, 0);

				x = anchodatos[1];

				cb.ShowTextAligned(2, datas[POsrecord + 64], x, y, 0);


				x += anchodatos[2];
				if (Note)
				{
					cb.ShowTextAligned(2, datas[pri + 64], x, y, 0);
				}



				x += anchodatos[3];
				if (Notet)
				{
					cb.ShowTextAligned(2, datas[pro + 64], x, y, 0);
				}

				x += anchodatos[4];
				x += anchodatos[5];
				x += anchodatos[6];
				y -= espaciovertodos;

				cb.ShowTextAligned(0, datas[POsrecord+ 66], leftside - 590, y, 0);

				x = anchodatos[1];

				cb.ShowTextAligned(2, datas[POsrecord + 67], x, y, 0);

				x += anchodatos[2];
				if (Note)
				{
					cb.ShowTextAligned(2, datas[pri + 67], x, y, 0);
				}



				x += anchodatos[3];
				if (Notet)
				{
					cb.ShowTextAligned(2, datas[pro + 67], x, y, 0);
				}
				x += anchodatos[4];
				x += anchodatos[5];
				x += anchodatos[6];
				y -= espaciovertodos;

				cb.ShowTextAligned(0, datas[POsrecord + 69], leftside - 590, y, 0);

				x = anchodatos[1];

				cb.ShowTextAligned(2, datas[POsrecord + 70], x, y, 0);


				x += anchodatos[2];
				if (Note)
				{
					cb.ShowTextAligned(2, datas[pri + 70], x, y, 0);
				}



				x += anchodatos[3];
				if (Notet)
				{
					cb.ShowTextAligned(2, datas[pro + 70], x, y, 0);
				}

				x += anchodatos[4];
				x += anchodatos[5];
				x += anchodatos[6];
				y -= espaciovertodos;

				cb.ShowTextAligned(0, datas[POsrecord + 72], leftside - 590, y, 0);

				x = anchodatos[1];

				cb.ShowTextAligned(2, datas[POsrecord + 73], x, y, 0);


				x += anchodatos[2];
				if (Note)
				{
					cb.ShowTextAligned(2, datas[pri + 73], x, y, 0);
				}



				x += anchodatos[3];
				if (Notet)
				{
					cb.ShowTextAligned(2, datas[pro + 73], x, y, 0);
				}

				x += anchodatos[4];
				x += anchodatos[5];
				x += anchodatos[6];
				y -= espaciovertodos;

				cb.ShowTextAligned(0, datas[POsrecord + 75], leftside - 590, y, 0);

				x = anchodatos[1];

				cb.ShowTextAligned(2, datas[POsrecord + 76], x, y, 0);


				x += anchodatos[2];
				if (Note)
				{
					cb.ShowTextAligned(2, datas[pri + 76], x, y, 0);
				}



				x += anchodatos[3];
				if (Notet)
				{
					cb.ShowTextAligned(2, datas[pro + 76], x, y, 0);
				}
				x += anchodatos[4];
				x += anchodatos[5];
				x += anchodatos[6];


				y -= espaciovertodos;
				x = anchodatos[1];
				// The final row, at offset 78, has no label.
				cb.ShowTextAligned(2, datas[POsrecord +78], x, y, 0);


				x += anchodatos[2];
				if (Note)
				{
					cb.ShowTextAligned(2, datas[pri + 78], x, y, 0);
				}



				x += anchodatos[3];
				if (Notet)
				{
					cb.ShowTextAligned(2, datas[pro + 78], x, y, 0);
				}

				x += anchodatos[4];
				x += anchodatos[5];
				x += anchodatos[6];

				y -= espaciovertodos;
				cb.SetFontAndSize(bf, 6);
				// y evaluates to 15, so the Company text is printed in 6-point type near the
				// bottom edge.
				cb.ShowTextAligned(0, c.Company, leftside-350, headserinch-headserinch+15, 0);

				cb.EndText();

				// Student mode prints two rotated watermark lines and sets datasalidasyactivado,
				// which also stops the VOID stamp below.
				if (Vercionestudiantyl == true)
				{
					datasalidasyactivado = true;
					cb.SetFontAndSize(bfbar, 17);
					cb.BeginText();
					cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", leftside-420, headserinch - 52, 90);
					cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", leftside-220, headserinch - 52, 90);

					cb.EndText();

				}

				// When the shared flag is still false, a 170-point VOID is stamped across the
				// page.
				if (!datasalidasyactivado)
				{
					cb.SetFontAndSize(bf, 170);
					cb.BeginText();
					cb.ShowTextAligned(2, "VOID", leftside-20, headserinch - 252, 0);
					cb.EndText();


				}


				// Only this path closes the document; the catch block closes just its file stream.
				document.Close();

				return true;
			}
			catch (Exception error)
			{
				// The error is logged with code 1. The file created earlier stays on disk at
				// pdf_generado after the stream is closed.
				Cautom c = new Cautom();
				c.trampa(1, ".errror " + error.Message);
				if (salida != null) salida.Close();
				return false;
			}


		}
	}
}
