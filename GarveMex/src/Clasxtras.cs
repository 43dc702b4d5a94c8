/*
 * Builds a one-page PDF form. It imports page 7 of a PDF template embedded in the assembly, writes
 * header strings from heding and values from datas at fixed page coordinates, and saves the result
 * as InformatU.pdf in the folder held by Direcion_Generar_pdf. The properties are plain accessors
 * over backing fields, so callers set the folder and the flags before calling AnejoGinformat.
 * AnejoGinformat writes the final path into pdf_generado and reads Vercionestudiantyl and
 * datasalidasyactivado to choose the overlays. Unless one of those two flags is true, a large VOID
 * stamp is printed over the form.
 */
using System;
using System.IO;
using automlib;
using System.Reflection;
using iTextSharp.text;
using iTextSharp.text.pdf;

namespace GarveMex
{
	public partial class Clasxtras
	{
		/// <summary>
		/// Backs datasalidasyactivado. When it is false at the end of AnejoGinformat, the VOID
		/// stamp is drawn. Student mode sets it to true and nothing resets it, so it stays true for
		/// later calls on the same instance.
		/// </summary>
		private bool valbool;
		/// <summary>
		/// Backs Vercionestudiantyl. When it is true, AnejoGinformat adds the rotated student
		/// banner and suppresses the VOID stamp.
		/// </summary>
		private bool valff;
		private string pdfgenerado;
		/// <summary>
		/// Output folder. AnejoGinformat appends the file name to it directly, so it must already
		/// end with a path separator.
		/// </summary>
		private string direciongenerarpdf;
		private bool valff1;
		private bool valff2;
		private bool valff3;
		private bool valff11;
		private bool valff2f;
		private bool valff2fa;
		private bool valff1ar15;
		private Clasedata dt = new Clasedata();
		private string servr = "";
		private string clien = "";
		private string ano = "";
		private string servr234 = "";
		/// <summary>
		/// Each of these arrays starts as 100 null slots. The matching datas property setter
		/// replaces the reference and does not copy into the existing array.
		/// </summary>
		private string[] lagrg2 = new string[100];
		private string[] lagrg22 = new string[100];
		private string[] lagrg222 = new string[100];
		private string[] lagrg222cz = new string[100];
		private string[] lagrg222czpita = new string[100];
		private string[] lagrg222cz75 = new string[100];
		private string[] lagrg222cz75ria = new string[100];
		private bool cks18;
		private bool cks18h44;
		private bool cks18226;
		private string[] vars188 = new string[100];
		private string[] vars188e226 = new string[100];
		private bool redhaw44;
		private string redhaw44de = "";
		private bool vall;

		public Clasxtras()
		{
		}

		public bool datasalidasyactivado
		{
			set
			{
				valbool = value;
			}
			get
			{
				return valbool;
			}
		}

		public bool Vercionestudiantyl
		{
			set
			{
				valff = value;
			}
			get
			{
				return valff;
			}
		}

		/// <summary>
		/// Overwritten by AnejoGinformat with the final output path, the folder as given.
		/// </summary>
		public string pdf_generado
		{
			set
			{
				pdfgenerado = value;
			}
			get
			{
				return pdfgenerado;
			}
		}

		public string Direcion_Generar_pdf
		{
			set
			{
				direciongenerarpdf = value;
			}
			get
			{
				return direciongenerarpdf;
			}
		}

		public string Servidor
		{
			set
			{
				servr = value;
			}
			get
			{
				return servr;
			}
		}

		public string Clientid
		{
			set
			{
				clien = value;
			}
			get
			{
				return clien;
			}
		}

		public string Ano
		{
			set
			{
				ano = value;
			}
			get
			{
				return ano;
			}
		}

		public string numeroregist
		{
			set
			{
				servr234 = value;
			}
			get
			{
				return servr234;
			}
		}

		public bool Uno
		{
			set
			{
				valff1 = value;
			}
			get
			{
				return valff1;
			}
		}

		public bool Dos
		{
			set
			{
				valff2 = value;
			}
			get
			{
				return valff2;
			}
		}

		public bool Tres
		{
			set
			{
				valff3 = value;
			}
			get
			{
				return valff3;
			}
		}

		public bool Cuatro
		{
			set
			{
				valff11 = value;
			}
			get
			{
				return valff11;
			}
		}

		public bool Cinco
		{
			set
			{
				valff2f = value;
			}
			get
			{
				return valff2f;
			}
		}

		public bool AanejoA
		{
			set
			{
				valff2fa = value;
			}
			get
			{
				return valff2fa;
			}
		}

		public string[] datas3
		{
			set
			{
				lagrg2 = value;
			}
			get
			{
				return lagrg2;
			}
		}

		public string[] datas32
		{
			set
			{
				lagrg22 = value;
			}
			get
			{
				return lagrg22;
			}
		}

		public string[] datas4
		{
			set
			{
				lagrg222 = value;
			}
			get
			{
				return lagrg222;
			}
		}

		public string[] datasA
		{
			set
			{
				lagrg222cz = value;
			}
			get
			{
				return lagrg222cz;
			}
		}

		public string[] datasAup
		{
			set
			{
				lagrg222czpita = value;
			}
			get
			{
				return lagrg222czpita;
			}
		}

		public string[] datasAgrid
		{
			set
			{
				lagrg222cz75 = value;
			}
			get
			{
				return lagrg222cz75;
			}
		}

		public bool basio
		{
			set
			{
				valff1ar15 = value;
			}
			get
			{
				return valff1ar15;
			}
		}

		public string[] datasAgrid2
		{
			set
			{
				lagrg222cz75ria = value;
			}
			get
			{
				return lagrg222cz75ria;
			}
		}



		/// <summary>
		/// Needs heding to have at least 38 entries (index 37 is read) and datas at least 193
		/// (index 192 is read). A tIp of 1 applies small offsets throughout to fit the template's
		/// layout; any other value uses the base positions. Returns true once the document is
		/// closed, and false after any exception.
		/// </summary>
		public bool AnejoGinformat(string[] datas, string[] heding, int tIp)
		{
			bool AnejoGinformatRet = default(bool);
			try
			{
				Assembly myAssembly;
				myAssembly = Assembly.GetExecutingAssembly();
				string toL;
				// The manifest resource name must match the embedded template exactly, including
				// its namespace and folder prefix.
				toL = "GarveMex.clasescorp.corpor.4801S.pdf";
				Stream myStream = myAssembly.GetManifestResourceStream(toL);

				int pagi;
				// Page 7 of the template gives the page size and is also the background that is
				// imported and drawn.
				pagi = 7;
				bool dewscr;
				dewscr = false;

				PdfReader sss = new PdfReader(myStream);
				int actik;
				actik = sss.NumberOfPages;
				Rectangle sff;
				sff = sss.GetPageSize(pagi);
				float lvbegxo;
				// Almost every coordinate below is computed as page width or height minus an
				// offset, so positions are measured from the right and top edges. The one
				// exception is the fixed ellipse drawn when tIp is not 1.
				lvbegxo = sff.Width;
				float heaity;
				heaity = sff.Height;
				float swPost;
				swPost = lvbegxo;
				float wpos666;
				wpos666 = heaity;
				Cautom pldefio;
				pldefio = new Cautom();
				float jkbikll;
				jkbikll = swPost;
				float kwla;
				kwla = wpos666;
				float jaty;
				jaty = swPost;
				float ghk;
				ghk = wpos666;
				float jsldoh;
				jsldoh = 12.1f;
				float waiot;
				waiot = wpos666;
				float capital;
				capital = swPost;
				// If the folder is null, this concatenation still succeeds and yields
				// "InformatU.pdf". The Replace call on the folder two lines down then throws, and
				// the method returns false.
				pdf_generado = Direcion_Generar_pdf + "InformatU.pdf";
				// Spaces are removed from the whole path, folder included, so the output folder
				// would have to be named without spaces; the next line puts the folder back.
				pdf_generado = pdf_generado.Replace(" ", "");
				// Example: with the folder "C:\My Out\", the spaceless path is
				// "C:\MyOut\InformatU.pdf". The substring after the 9 characters of "C:\MyOut\" is
				// "InformatU.pdf", giving "C:\My Out\InformatU.pdf".
				pdf_generado = Direcion_Generar_pdf + pdf_generado.Substring(Direcion_Generar_pdf.Replace(" ", "").Length);
				Document iTextSharpdoc = new Document(sff, 50, 50, 50, 50);
				// FileMode.Create overwrites any existing file, so every call replaces the
				// previous InformatU.pdf in that folder.
				PdfWriter pwrigt = PdfWriter.GetInstance(iTextSharpdoc, new FileStream(pdf_generado, FileMode.Create));
				iTextSharpdoc.Open();
				PdfContentByte cb = pwrigt.DirectContent;
				iTextSharpdoc.NewPage();
				PdfImportedPage page = pwrigt.GetImportedPage(sss, pagi);
				// The template is placed first so that all text drawn afterwards appears on top of
				// it.
				cb.AddTemplate(page, 0, 0);
				BaseFont bf = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, false);
				// bf is used for every field and for the VOID stamp. fz is only used for the
				// student banner.
				BaseFont fz = BaseFont.CreateFont(BaseFont.COURIER, BaseFont.CP1250, false);
				cb.SetFontAndSize(bf, 8.5f);
				float x;
				float y;
				float w;
				float h;
				x = swPost;
				y = wpos666;
				cb.BeginText();
				cb.SetFontAndSize(bf, 15);
				cb.SetFontAndSize(bf, 9);
				cb.EndText();
				x = swPost;
				y = wpos666;
				// Covers a spot on the template with a white ellipse. For tIp 1 it sits 544 from
				// the right edge and 88 from the top and is 57 by 50; otherwise it is a 44 by 44
				// ellipse at the absolute point (73, 706).
				if (tIp == 1) {
					x -= 544;
					y -= 88;
					cb.Ellipse(0 + x, y, 57 + x, 50 + y);
					cb.SetColorFill(iTextSharp.text.Color.WHITE);
					cb.Fill();
					cb.Stroke();
					// The blue fill colour set here is the colour used for all the text drawn
					// after this point.
					cb.SetColorFill(iTextSharp.text.Color.BLUE);
				} else {
					x = 73;
					y = 850 - 144;
					cb.Ellipse(0 + x, y, 44 + x, 44 + y);
					cb.SetColorFill(iTextSharp.text.Color.WHITE);
					cb.Fill();
					cb.Stroke();
					cb.SetColorFill(iTextSharp.text.Color.BLUE);
				}

				// Header row: baseline 84 below the top edge (92 for tIp 1), starting 350 from the
				// right edge.
				h = wpos666;
				w = swPost - 350;
				h -= 84;

				if (tIp == 1) {
					h -= 8;
				}

				cb.BeginText();
				cb.SetFontAndSize(bf, 9f);

				// Header indices are printed in the order 12, 13, 14, 21, 16, 15, which is not
				// index order.
				cb.ShowTextAligned(0, heding[12], w, h, 0);
				w += 30;
				cb.ShowTextAligned(0, heding[13], w, h, 0);
				w += 28.5f;
				// Drops the first two characters of any value longer than 3, for example "ABCD"
				// becomes "CD". A value of exactly 3 characters is kept whole. The change is
				// written back into the caller's heding array.
				if (heding[14].Length > 3) {
					heding[14] = heding[14].Remove(0, 2);
				}
				cb.ShowTextAligned(0, heding[14], w, h, 0);
				w += 48;

				if (tIp == 1) {
					w += 2;
				}

				cb.ShowTextAligned(0, heding[21], w, h, 0);
				w += 29;
				cb.ShowTextAligned(0, heding[16], w, h, 0);
				w += 30;

				if (tIp == 1) {
					w -= 2;
				}
				if (heding[15].Length > 3) {
					heding[15] = heding[15].Remove(0, 2);
				}
				cb.ShowTextAligned(0, heding[15], w, h, 0);

				// Second header line: 580 from the right edge and 105 below the top edge (117 for
				// tIp 1).
				jkbikll -= 580;
				kwla -= 105;

				if (tIp == 1) {
					kwla -= 12;
				}
				    cb.ShowTextAligned(0, heding[37], jkbikll, kwla, 0);
				// The decrement inside the argument lasts, so heding[10] and both X marks below
				// share a baseline 16 lower than heding[37].
				cb.ShowTextAligned(0, heding[10], jkbikll + 420, kwla -= 16, 0);
				cb.SetFontAndSize(bf, 8.5f);

				if (tIp == 1) {
					jkbikll -= 20.5f;
				}

				// X positions: with tIp other than 1 they are width − 462 and width − 299. With
				// tIp 1 they are width − 482.5 and width − 341.
				jkbikll += 118;
				//SETEA SI ES  O NO ESTATAL
				if (datas[191] == "1") {
					cb.ShowTextAligned(0, "X", jkbikll, kwla, 0);
				}
				jkbikll += 163;

				if (tIp == 1) {
					jkbikll -= 21.5f;
				}
				if (datas[192] == "1") {
					cb.ShowTextAligned(0, "X", jkbikll, kwla, 0);
				}

				// First table starts 58 + 12.1 × 10.5 = 185.05 below the top edge, or 189.05 for
				// tIp 1. For example, a page 792 high gives a baseline of 606.95.
				ghk -= 58;
				ghk -= jsldoh * 10.5f;
				if (tIp == 1) {
					ghk -= 4;
				}
				// Columns sit at width − 560, then +195, +41.14, +110, +90 and +90. Alignment 0 is
				// left-aligned text; alignment 2 right-aligns the amounts so they end at jaty.
				jaty = swPost - 560;
				cb.ShowTextAligned(0, datas[1], jaty, ghk, 0);
				jaty += 195;
				cb.ShowTextAligned(0, datas[2], jaty, ghk, 0);

				jaty += jsldoh * 3.4f;
				cb.ShowTextAligned(0, datas[3], jaty, ghk, 0);

				jaty += 110;
				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[4], 8), jaty, ghk, 0);

				jaty += 90;
				if (tIp == 1) {
					jaty += 2.5f;
				}

				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[7], 8), jaty, ghk, 0);

				jaty += 90;
				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[8], 8), jaty, ghk, 0);

				// Rows in this table are 24.2 apart (two units of 12.1). Indices 5, 6, 13, 14, 21
				// and 22 are never read.
				ghk -= jsldoh * 2;
				jaty = swPost - 560;
				cb.ShowTextAligned(0, datas[9], jaty, ghk, 0);
				jaty += 195;
				cb.ShowTextAligned(0, datas[10], jaty, ghk, 0);

				jaty += jsldoh * 3.4f;
				cb.ShowTextAligned(0, datas[11], jaty, ghk, 0);

				jaty += 110;
				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[12], 8), jaty, ghk, 0);

				jaty += 90;

				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[15], 8), jaty, ghk, 0);

				jaty += 90;
				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[16], 8), jaty, ghk, 0);

				ghk -= jsldoh * 2;
				jaty = swPost - 560;
				cb.ShowTextAligned(0, datas[17], jaty, ghk, 0);
				jaty += 195;
				cb.ShowTextAligned(0, datas[18], jaty, ghk, 0);

				jaty += jsldoh * 3.4f;
				cb.ShowTextAligned(0, datas[19], jaty, ghk, 0);

				jaty += 110;
				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[20], 8), jaty, ghk, 0);

				jaty += 90;

				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[23], 8), jaty, ghk, 0);

				jaty += 90;
				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[24], 8), jaty, ghk, 0);

				// Indices 25–27 are stacked under the last column, first 14.73 lower and then 12.1
				// apart.
				ghk -= jsldoh * 1.3f;
				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[25], 8), jaty, ghk, 0);


				ghk -= jsldoh * 1;
				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[26], 8), jaty, ghk, 0);

				ghk -= jsldoh * 1;
				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[27], 8), jaty, ghk, 0);




				// Second table starts 68.97 lower, or 62.97 for tIp 1. Its column offsets from
				// width − 560 are 114.95, 156.09, 240.79, 310.97, 382.36, 453.75 and 525.14.
				ghk -= jsldoh * 5.7f;
				if (tIp == 1) {
					ghk += 6;
				}
				jaty = swPost - 560;
				cb.ShowTextAligned(0, datas[28], jaty, ghk, 0);
				jaty += jsldoh * 9.5f;
				cb.ShowTextAligned(0, datas[29], jaty, ghk, 0);

				jaty += jsldoh * 3.4f;
				cb.ShowTextAligned(0, datas[30], jaty, ghk, 0);
				jaty += jsldoh * 7;
				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[31], 8), jaty, ghk, 0);

				jaty += jsldoh * 5.8f;
				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[32], 8), jaty, ghk, 0);

				jaty += jsldoh * 5.9f;
				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[33], 8), jaty, ghk, 0);

				jaty += jsldoh * 5.9f;
				// This +2.5 is not reset until the next row, so the fourth and fifth amount
				// columns are both shifted for tIp 1.
				if (tIp == 1) {
					jaty += 2.5f;
				}

				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[34], 8), jaty, ghk, 0);

				jaty += jsldoh * 5.9f;
				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[35], 8), jaty, ghk, 0);

				ghk -= jsldoh * 2;
				jaty = swPost - 560;
				cb.ShowTextAligned(0, datas[36], jaty, ghk, 0);
				jaty += jsldoh * 9.5f;
				cb.ShowTextAligned(0, datas[37], jaty, ghk, 0);

				jaty += jsldoh * 3.4f;
				cb.ShowTextAligned(0, datas[38], jaty, ghk, 0);
				jaty += jsldoh * 7;
				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[39], 8), jaty, ghk, 0);

				jaty += jsldoh * 5.8f;
				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[40], 8), jaty, ghk, 0);

				jaty += jsldoh * 5.9f;
				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[41], 8), jaty, ghk, 0);

				jaty += jsldoh * 5.9f;
				if (tIp == 1) {
					jaty += 2.5f;
				}

				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[42], 8), jaty, ghk, 0);

				jaty += jsldoh * 5.9f;
				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[43], 8), jaty, ghk, 0);
				ghk -= jsldoh * 2;
				jaty = swPost - 560;
				cb.ShowTextAligned(0, datas[44], jaty, ghk, 0);
				jaty += jsldoh * 9.5f;
				cb.ShowTextAligned(0, datas[45], jaty, ghk, 0);

				jaty += jsldoh * 3.4f;
				cb.ShowTextAligned(0, datas[46], jaty, ghk, 0);
				jaty += jsldoh * 7;
				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[47], 8), jaty, ghk, 0);

				jaty += jsldoh * 5.8f;
				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[48], 8), jaty, ghk, 0);

				jaty += jsldoh * 5.9f;
				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[49], 8), jaty, ghk, 0);

				jaty += jsldoh * 5.9f;
				if (tIp == 1) {
					jaty += 2.5f;
				}

				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[50], 8), jaty, ghk, 0);

				jaty += jsldoh * 5.9f;
				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[51], 8), jaty, ghk, 0);

				// Indices 52–54 are stacked under the last column, 12.1 apart.
				ghk -= jsldoh * 1;
				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[52], 8), jaty, ghk, 0);

				ghk -= jsldoh * 1;
				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[53], 8), jaty, ghk, 0);
				ghk -= jsldoh * 1;

				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[54], 8), jaty, ghk, 0);


				// Third table starts 62.92 lower. Each row's amounts come from two ranges, for
				// example 58, 59, 90, 91, 60, so indices 90–95 fill the middle columns.
				ghk -= jsldoh * 5.2f;
				jaty = swPost - 560;
				cb.ShowTextAligned(0, datas[55], jaty, ghk, 0);
				jaty += jsldoh * 9.5f;
				if (tIp == 1) {
					jaty -= 7;
				}
				cb.ShowTextAligned(0, datas[56], jaty, ghk, 0);

				jaty += jsldoh * 3.4f;
				cb.ShowTextAligned(0, datas[57], jaty, ghk, 0);
				jaty += jsldoh * 7;
				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[58], 8), jaty, ghk, 0);

				jaty += jsldoh * 5.8f;
				// For tIp 1 these nudges add up across the row, moving the last amount 26 to the
				// right of its base position (19 to the right of the +7 fixed at the start of the
				// row, then the net shift after the −7).
				if (tIp == 1) {
					jaty += 7;
				}

				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[59], 8), jaty, ghk, 0);

				jaty += jsldoh * 5.9f;
				if (tIp == 1) {
					jaty += 7;
				}

				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[90], 8), jaty, ghk, 0);

				jaty += jsldoh * 5.9f;
				if (tIp == 1) {
					jaty += 7;
				}

				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[91], 8), jaty, ghk, 0);

				jaty += jsldoh * 5.9f;
				if (tIp == 1) {
					jaty += 5;
				}

				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[60], 8), jaty, ghk, 0);

				ghk -= jsldoh * 2;
				jaty = swPost - 560;
				cb.ShowTextAligned(0, datas[61], jaty, ghk, 0);
				jaty += jsldoh * 9.5f;
				if (tIp == 1) {
					jaty -= 7;
				}
				cb.ShowTextAligned(0, datas[62], jaty, ghk, 0);

				jaty += jsldoh * 3.4f;
				cb.ShowTextAligned(0, datas[63], jaty, ghk, 0);
				jaty += jsldoh * 7;
				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[64], 8), jaty, ghk, 0);

				jaty += jsldoh * 5.8f;
				if (tIp == 1) {
					jaty += 7;
				}

				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[65], 8), jaty, ghk, 0);

				jaty += jsldoh * 5.9f;
				if (tIp == 1) {
					jaty += 5;
				}

				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[92], 8), jaty, ghk, 0);

				jaty += jsldoh * 5.9f;
				if (tIp == 1) {
					jaty += 5;
				}

				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[93], 8), jaty, ghk, 0);

				jaty += jsldoh * 5.9f;
				if (tIp == 1) {
					jaty += 5;
				}

				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[66], 8), jaty, ghk, 0);

				ghk -= jsldoh * 2;
				jaty = swPost - 560;
				cb.ShowTextAligned(0, datas[67], jaty, ghk, 0);
				jaty += jsldoh * 9.5f;
				if (tIp == 1) {
					jaty -= 7;
				}
				cb.ShowTextAligned(0, datas[68], jaty, ghk, 0);

				jaty += jsldoh * 3.4f;
				cb.ShowTextAligned(0, datas[69], jaty, ghk, 0);
				jaty += jsldoh * 7;
				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[70], 8), jaty, ghk, 0);

				jaty += jsldoh * 5.8f;
				if (tIp == 1) {
					jaty += 7;
				}

				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[71], 8), jaty, ghk, 0);

				jaty += jsldoh * 5.9f;
				if (tIp == 1) {
					jaty += 5;
				}

				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[94], 8), jaty, ghk, 0);

				jaty += jsldoh * 5.9f;
				if (tIp == 1) {
					jaty += 5;
				}

				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[95], 8), jaty, ghk, 0);

				jaty += jsldoh * 5.9f;
				if (tIp == 1) {
					jaty += 5;
				}

				// Indices 72–75 run down the last column 12.1 apart. Indices 76–85 follow after a
				// 25.41 gap and indices 86–89 after a 24.2 gap.
				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[72], 8), jaty, ghk, 0);
				ghk -= jsldoh * 1;
				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[73], 8), jaty, ghk, 0);

				ghk -= jsldoh * 1;
				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[74], 8), jaty, ghk, 0);
				ghk -= jsldoh * 1;

				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[75], 8), jaty, ghk, 0);


				ghk -= jsldoh * 2.1f;
				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[76], 8), jaty, ghk, 0);
				ghk -= jsldoh * 1;

				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[77], 8), jaty, ghk, 0);
				ghk -= jsldoh * 1;
				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[78], 8), jaty, ghk, 0);
				ghk -= jsldoh * 1;
				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[79], 8), jaty, ghk, 0);
				ghk -= jsldoh * 1;

				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[80], 8), jaty, ghk, 0);
				ghk -= jsldoh * 1;
				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[81], 8), jaty, ghk, 0);
				ghk -= jsldoh * 1;
				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[82], 8), jaty, ghk, 0);
				ghk -= jsldoh * 1;

				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[83], 8), jaty, ghk, 0);
				ghk -= jsldoh * 1;
				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[84], 8), jaty, ghk, 0);
				ghk -= jsldoh * 1;

				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[85], 8), jaty, ghk, 0);


				ghk -= jsldoh * 2;
				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[86], 8), jaty, ghk, 0);
				ghk -= jsldoh * 1;

				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[87], 8), jaty, ghk, 0);

				ghk -= jsldoh * 1;
				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[88], 8), jaty, ghk, 0);
				ghk -= jsldoh * 1;
				cb.ShowTextAligned(2, pldefio.FormatNumeroComayCent(datas[89], 8), jaty, ghk, 0);

				cb.SetFontAndSize(bf, 6f);
				if (dewscr) {
					cb.ShowTextAligned(2, pldefio.Company, capital - 27, waiot - waiot + 10, 0);
				}
				cb.EndText();

				// Student mode draws two Courier lines rotated 90 degrees. It also sets
				// datasalidasyactivado, so the VOID check below is skipped on this call and on
				// later calls on this instance.
				if (Vercionestudiantyl) {
					datasalidasyactivado = true;

					cb.SetFontAndSize(fz, 17f);
					cb.BeginText();

					cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL" + "                      " + "LICENCIA ESTUDIANTIL", capital - 370 - 50, waiot - 45 - 7, 90);
					cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL" + "                      " + "LICENCIA ESTUDIANTIL", capital - 220 - 0, waiot - 45 - 7, 90);
					cb.EndText();
				}

				// A 170-point VOID is drawn, right-aligned 20 from the right edge and 352 below
				// the top, over the finished form.
				if ((datasalidasyactivado == false)) {
					//especificar fildes de la fuente
					cb.SetFontAndSize(bf, 170f);
					cb.BeginText();
					cb.ShowTextAligned(2, "VOID", capital - 20, waiot - 352, 0);
					cb.EndText();

				}

				// Closing the document writes the PDF to the file created above. The path in
				// pdf_generado is set before any drawing, so it holds the path even when this
				// method returns false.
				iTextSharpdoc.Close();
				AnejoGinformatRet = true;
				return AnejoGinformatRet;


			} catch (Exception) {
				// Any failure, such as a missing resource page, a short array or an unwritable
				// folder, is reported through trampa and the method returns false.
				new Cautom().trampa(1, ".errror  creando d1");
				AnejoGinformatRet = false;
				return AnejoGinformatRet;
			}
		}
	}

}
