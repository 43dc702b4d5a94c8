/*
 * Overlays values from several string arrays onto an embedded multi-page PDF template and writes
 * the result to Direcion_Generar_pdf plus "Informat1.pdf". C_Sosiespecial1 picks the template by
 * tIp and imports page 1. Then, for each of the class flags Uno, Dos, Tres and Cuatro that is set,
 * it draws one page: heding and datas on page 1, datas2 on page 2, the class arrays datas3 and
 * datas32 on page 3, and datas4 plus a setup record on page 4. All drawing goes through one
 * PdfContentByte at absolute coordinates, and tIp == 1 nudges many positions. Any exception is
 * logged through Cautom.trampa and turns into a false result.
 */
using System;
using System.IO;
using System.Reflection;
using TributaLib;
using iTextSharp.text;
using iTextSharp.text.pdf;
using automlib;

namespace GarveMex
{
	
	
	public partial class Clasxtras
	{
		
		/// <summary>
		/// Returns true once the PDF is closed and false if anything throws. For the pages that are
		/// drawn, heding needs at least 141 entries (index 140), datas at least 103, datas2 at
		/// least 105, datas3 at least 92, datas32 at least 36, datas4 at least 51 and the setup
		/// record at least 22; an array that is too short throws and ends in false. When page 1 is
		/// drawn, heding[10], heding[14] and heding[15] are rewritten in place, so the caller's
		/// array holds the edited strings afterwards.
		/// </summary>
		public bool C_Sosiespecial1(string[] datas, string[] heding, int tIp, string[] datas2, bool syseros)
		{
			// One try wraps the whole build, so a failure at any step, from loading the resource
			// to closing the document, skips the remaining steps and goes to the catch, which logs
			// it and returns false.
			try
			{
				// showCompany is not changed anywhere in this method, so the cautom.Company footer
				// is drawn by every page block that runs.
				bool showCompany = true;
				Assembly assembly = Assembly.GetExecutingAssembly();
				// The template is read from the assembly's manifest resources, and tIp == 1
				// selects a second resource; the tIp == 1 offsets further down apply only when
				// that second resource is in use.
				string resourceName = "GarveMex.clasescorp.pdfinf.4801E.pdf";
				if (tIp == 1)
				{
					resourceName = "GarveMex.clasescorp.sosespeccorpindenglis.4801E.pdf";
				}
				// Pages are later imported by number, 1 to 4, so the template must contain at
				// least as many pages as the highest page block that runs, or the import fails and
				// the method returns false.
				PdfReader pdfReader = new PdfReader(assembly.GetManifestResourceStream(resourceName));
				int numberOfPages = pdfReader.NumberOfPages;
				// The output document takes the size of template page 1, and pageWidth and
				// pageHeight anchor the relative coordinates on every page; PDF user space has its
				// origin at the bottom left, so subtracting from pageHeight moves text down the
				// page.
				Rectangle pageSize = pdfReader.GetPageSize(1);
				float pageWidth = pageSize.Width;
				float pageHeight = pageSize.Height;
				// The running cursors start at the top-right corner; each drawing block moves them
				// by fixed offsets from there or overwrites them with absolute positions.
				float baseX = pageWidth;
				float baseY = pageHeight;
				// One Cautom instance formats every amount in the method and supplies the Company
				// text and the setup record reader for all four pages.
				Cautom cautom = new Cautom();
				// This is set before any formatting call, so every FormatNumeroComayCent call on
				// this instance runs with the caller's syseros value.
				cautom.pegaserosibasio = syseros;
				float valueX = baseX;
				float valueY = baseY;
				float markX = baseX;
				float markY = baseY;
				// lineStep is the vertical row pitch in points. Sections multiply it by factors
				// such as 1.7 or 0.9 to skip gaps in the form, and narrow it locally, for example
				// to 11.4 and then 10.7 on page 1, before widening it again.
				float lineStep = 12.1f;
				float headerY = baseY;
				float headerX = baseX;
				// pdf_generado is an instance field, so the output path stays set on the object
				// after the call; FileMode.Create overwrites any earlier file at that path.
				pdf_generado = Direcion_Generar_pdf + "Informat1.pdf";
				// The 50-point margins only affect flowed content; everything here is drawn
				// through DirectContent at absolute positions, so the margins move nothing.
				Document document = new Document(pageSize, 50f, 50f, 50f, 50f);
				PdfWriter pdfWriter = PdfWriter.GetInstance(document, new FileStream(pdf_generado, FileMode.Create));
				// Open must come before the writer's content and NewPage are used, and the Close
				// at the end finalises the file.
				document.Open();
				// DirectContent draws over the imported template, so each template page appears
				// underneath everything drawn after its AddTemplate call on that page.
				PdfContentByte directContent = pdfWriter.DirectContent;
				// Template page 1 is imported and placed before Uno is tested, so the output
				// always starts with the page 1 layout; Uno only decides whether its overlay text
				// is drawn.
				document.NewPage();
				PdfImportedPage firstPage = pdfWriter.GetImportedPage(pdfReader, 1);
				directContent.AddTemplate(firstPage, 0f, 0f);
				// Both fonts are standard fonts created without embedding. Helvetica-Bold carries
				// all values and marks, and Courier is used only for the licence overlay.
				BaseFont boldFont = BaseFont.CreateFont("Helvetica-Bold", "Cp1252", false);
				BaseFont courierFont = BaseFont.CreateFont("Courier", "Cp1250", false);
				// For a page 612 points wide and 792 high this gives headerX 180 and headerY 695,
				// and tIp == 1 shifts them to 179 and 700. Only the tIp == 1 header branch uses
				// these values; the other branch overwrites them with 185 and 701.
				headerY -= 97f;
				headerX -= 432f;
				if (tIp == 1)
				{
					headerY += 5f;
				}
				if (tIp == 1)
				{
					headerX -= 1f;
				}
				// Uno gates the page 1 overlay: title, header fields, digit boxes, address blocks,
				// check marks and the numeric columns. All of its text sits between this BeginText
				// and the EndText at the end of the block.
				if (Uno)
				{
					directContent.BeginText();
					float titleX = 187f;
					float titleY = 747f;
					// heding[140] is printed twice on the title line. With tIp != 1 it goes at x
					// 189 and 410 on baseline 754; with tIp == 1 it goes at x 189 and 408 with the
					// baseline lowered to 747.5.
					if (tIp != 1)
					{
						directContent.SetFontAndSize(boldFont, 14f);
						directContent.ShowTextAligned(0, heding[140], titleX + 2f, titleY + 7f, 0f);
						titleX += 222f;
						directContent.ShowTextAligned(0, heding[140], titleX + 1f, titleY + 7f, 0f);
					}
					if (tIp == 1)
					{
						titleY -= 6.5f;
						directContent.SetFontAndSize(boldFont, 14f);
						directContent.ShowTextAligned(0, heding[140], titleX + 2f, titleY + 7f, 0f);
						titleX += 220f;
						directContent.ShowTextAligned(0, heding[140], titleX + 1f, titleY + 7f, 0f);
					}
					// Six header fields are drawn at 6 points in one row, each offset from the
					// previous by a fixed gap. The branches differ in the starting point, in the
					// third and fifth gaps (72 and 55 against 62 and 45) and in a 4-point left
					// shift of heding[14] and heding[15].
					directContent.SetFontAndSize(boldFont, 6f);
					if (tIp == 1)
					{
						directContent.ShowTextAligned(0, heding[12], headerX, headerY, 0f);
						headerX += 30f;
						directContent.ShowTextAligned(0, heding[13], headerX, headerY, 0f);
						headerX += 50f;
						// When heding[14] is longer than three characters, its first two
						// characters are dropped in place: "ABCDE" becomes "CDE". Values of three
						// characters or fewer print unchanged. Because the array slot is
						// overwritten, a later call with the same array trims again.
						if (heding[14].Length > 3)
						{
							heding[14] = heding[14].Remove(0, 2);
						}
						directContent.ShowTextAligned(0, heding[14], headerX - 4f, headerY, 0f);
						headerX += 72f;
						directContent.ShowTextAligned(0, heding[21], headerX, headerY, 0f);
						headerX += 30f;
						directContent.ShowTextAligned(0, heding[16], headerX, headerY, 0f);
						headerX += 55f;
						// Applies the same two-character trim to heding[15], also in place.
						if (heding[15].Length > 3)
						{
							heding[15] = heding[15].Remove(0, 2);
						}
						directContent.ShowTextAligned(0, heding[15], headerX - 4f, headerY, 0f);
					}
					else
					{
						headerX = 185f;
						headerY = 701f;
						directContent.ShowTextAligned(0, heding[12], headerX, headerY, 0f);
						headerX += 30f;
						directContent.ShowTextAligned(0, heding[13], headerX, headerY, 0f);
						headerX += 50f;
						if (heding[14].Length > 3)
						{
							heding[14] = heding[14].Remove(0, 2);
						}
						directContent.ShowTextAligned(0, heding[14], headerX, headerY, 0f);
						headerX += 62f;
						directContent.ShowTextAligned(0, heding[21], headerX, headerY, 0f);
						headerX += 30f;
						directContent.ShowTextAligned(0, heding[16], headerX, headerY, 0f);
						headerX += 45f;
						if (heding[15].Length > 3)
						{
							heding[15] = heding[15].Remove(0, 2);
						}
						directContent.ShowTextAligned(0, heding[15], headerX, headerY, 0f);
					}
					// markX and markY become absolute positions from here on. The X at (545, 728)
					// appears only when datas[48] is exactly "1" and the class field basio is
					// false.
					directContent.SetFontAndSize(boldFont, 9f);
					markX = 545f;
					markY = 728f;
					if (datas[48] == "1" && !basio)
					{
						directContent.ShowTextAligned(0, "X", markX, markY, 0f);
					}
					markX = 42f;
					markY = 676f;
					// Both branches draw heding[37] at the same point, (42, 676).
					if (tIp == 1)
					{
						directContent.ShowTextAligned(0, heding[37], markX, markY, 0f);
					}
					else
					{
						directContent.ShowTextAligned(0, heding[37], markX, markY, 0f);
					}
					// The 5-point drop puts the digit row baseline at 671, or 673 with tIp == 1,
					// since only digitY gets the extra 2 points.
					markY -= 5f;
					// The digit boxes are 13.8 points apart starting at x 309, or 307 with tIp ==
					// 1, so the nine boxes run from 309 to 419.4.
					float digitStep = 13.8f;
					int idIndex = 10;
					// The separators \, /, -, . and , are removed from heding[10] in place before
					// the value is split into single characters. They never take a box, and the
					// stripped value stays in the caller's array for the page headers below.
					heding[idIndex] = heding[idIndex].Replace("\\", "");
					heding[idIndex] = heding[idIndex].Replace("/", "");
					heding[idIndex] = heding[idIndex].Replace("-", "");
					heding[idIndex] = heding[idIndex].Replace(".", "");
					heding[idIndex] = heding[idIndex].Replace(",", "");
					float digitX = 309f;
					float digitY = markY;
					if (tIp == 1)
					{
						digitX -= 2f;
					}
					if (tIp == 1)
					{
						digitY += 2f;
					}
					directContent.SetFontAndSize(boldFont, 10f);
					// The value is right-justified into nine boxes: each box shows the character
					// at a fixed distance from the end, and boxes before the start stay empty. For
					// example, "12-345678" becomes "12345678" (8 characters), so the first box is
					// blank and "1" through "8" fill the next eight; a value longer than nine
					// characters shows only its last nine.
					if (heding[idIndex].Length > 8)
					{
						directContent.ShowTextAligned(0, heding[idIndex].Substring(heding[idIndex].Length - 9, 1), digitX, digitY, 0f);
					}
					digitX += digitStep;
					if (heding[idIndex].Length > 7)
					{
						directContent.ShowTextAligned(0, heding[idIndex].Substring(heding[idIndex].Length - 8, 1), digitX, digitY, 0f);
					}
					digitX += digitStep;
					if (heding[idIndex].Length > 6)
					{
						directContent.ShowTextAligned(0, heding[idIndex].Substring(heding[idIndex].Length - 7, 1), digitX, digitY, 0f);
					}
					digitX += digitStep;
					if (heding[idIndex].Length > 5)
					{
						directContent.ShowTextAligned(0, heding[idIndex].Substring(heding[idIndex].Length - 6, 1), digitX, digitY, 0f);
					}
					digitX += digitStep;
					if (heding[idIndex].Length > 4)
					{
						directContent.ShowTextAligned(0, heding[idIndex].Substring(heding[idIndex].Length - 5, 1), digitX, digitY, 0f);
					}
					digitX += digitStep;
					if (heding[idIndex].Length > 3)
					{
						directContent.ShowTextAligned(0, heding[idIndex].Substring(heding[idIndex].Length - 4, 1), digitX, digitY, 0f);
					}
					digitX += digitStep;
					if (heding[idIndex].Length > 2)
					{
						directContent.ShowTextAligned(0, heding[idIndex].Substring(heding[idIndex].Length - 3, 1), digitX, digitY, 0f);
					}
					digitX += digitStep;
					if (heding[idIndex].Length > 1)
					{
						directContent.ShowTextAligned(0, heding[idIndex].Substring(heding[idIndex].Length - 2, 1), digitX, digitY, 0f);
					}
					digitX += digitStep;
					// The last box tests Length != 0, so an empty value prints nothing instead of
					// failing on Substring(-1, 1).
					if (heding[idIndex].Length != 0)
					{
						directContent.ShowTextAligned(0, heding[idIndex].Substring(heding[idIndex].Length - 1, 1), digitX, digitY, 0f);
					}
					// The first address block starts at x 40, y 651, for both templates.
					// heding[4], heding[5] and heding[76] + heding[74] are stacked 9 points apart,
					// and heding[6] + heding[83] goes 200 points to the right on the middle row;
					// both branches draw the same thing.
					markY -= 20f;
					markX = 40f;
					if (tIp == 1)
					{
						directContent.ShowTextAligned(0, heding[4], markX, markY, 0f);
						directContent.ShowTextAligned(0, heding[5], markX, markY - 9f, 0f);
						directContent.ShowTextAligned(0, heding[76] + " " + heding[74], markX, markY - 18f, 0f);
						directContent.ShowTextAligned(0, heding[6] + " " + heding[83], markX + 200f, markY - 9f, 0f);
					}
					else
					{
						directContent.ShowTextAligned(0, heding[4], markX, markY, 0f);
						directContent.ShowTextAligned(0, heding[5], markX, markY - 9f, 0f);
						directContent.ShowTextAligned(0, heding[76] + " " + heding[74], markX, markY - 18f, 0f);
						directContent.ShowTextAligned(0, heding[6] + " " + heding[83], markX + 200f, markY - 9f, 0f);
					}
					// The second block is 45 points lower, at y 606, at 7.5 points. The branches
					// differ only in when the size returns to 8.5: with tIp == 1 all four values
					// stay at 7.5, while the other template draws its last two at 8.5.
					markY -= 45f;
					if (tIp == 1)
					{
						directContent.SetFontAndSize(boldFont, 7.5f);
						directContent.ShowTextAligned(0, heding[7], markX, markY, 0f);
						directContent.ShowTextAligned(0, heding[8], markX, markY - 6.5f, 0f);
						directContent.ShowTextAligned(0, heding[75] + "  " + heding[77], markX, markY - 17f, 0f);
						directContent.ShowTextAligned(0, heding[3] + " " + heding[84], markX + 200f, markY - 9f, 0f);
						directContent.SetFontAndSize(boldFont, 8.5f);
					}
					else
					{
						directContent.SetFontAndSize(boldFont, 7.5f);
						directContent.ShowTextAligned(0, heding[7], markX, markY, 0f);
						directContent.ShowTextAligned(0, heding[8], markX, markY - 6.5f, 0f);
						directContent.SetFontAndSize(boldFont, 8.5f);
						directContent.ShowTextAligned(0, heding[75] + "  " + heding[77], markX, markY - 17f, 0f);
						directContent.ShowTextAligned(0, heding[3] + " " + heding[84], markX + 200f, markY - 9f, 0f);
					}
					// heding[127] lands at x 315, y 646, measured from the block's left edge and
					// 40 points above it rather than from a fixed coordinate.
					float extraX = markX + 275f;
					float extraY = markY + 40f;
					directContent.ShowTextAligned(0, heding[127], extraX, extraY, 0f);
					// heding[9] lands at y 566, or 569 with tIp == 1. datas[33] goes 20 points
					// lower less 2, at y 544 (552). datas[34] uses the fixed point (370, 645),
					// whatever the cursor holds.
					markY -= 40f;
					if (tIp == 1)
					{
						markY += 3f;
					}
					directContent.ShowTextAligned(0, heding[9], markX, markY, 0f);
					markY -= 20f;
					if (tIp == 1)
					{
						markY += 5f;
					}
					directContent.ShowTextAligned(0, datas[33], markX, markY - 2f, 0f);
					directContent.ShowTextAligned(0, datas[34], 370f, 645f, 0f);
					// markX jumps to 320 and markY climbs 73 points to 619, or 629 with tIp == 1,
					// to start a column of heding fields on the right.
					markX = 320f;
					markY += 73f;
					if (tIp == 1)
					{
						markY += 2f;
					}
					directContent.ShowTextAligned(0, heding[2], markX, markY, 0f);
					markX += 12f;
					// Only values of eight or more characters are split, and shorter ones print
					// neither piece. Remove(4, 4) keeps the first four characters plus anything
					// past the eighth, so "ABCDEFGH" prints "ABCD" at x 352, and the second piece
					// goes 25 points further right at x 377.
					if (heding[26].Length >= 8)
					{
						directContent.ShowTextAligned(0, heding[26].Remove(4, 4), markX + 20f, markY, 0f);
					}
					markX += 25f;
					// The second piece starts after the first four characters: "EFGH".
					if (heding[26].Length >= 8)
					{
						directContent.ShowTextAligned(0, heding[26].Remove(0, 4), markX + 20f, markY, 0f);
					}
					// heding[17], [18] and [19] share y 592 at x 337, 367 and 404; stepping back
					// 72 points returns to x 332 for heding[20] at y 567.
					markY -= 27f;
					markX -= 20f;
					directContent.ShowTextAligned(0, heding[17], markX, markY, 0f);
					markX += 30f;
					directContent.ShowTextAligned(0, heding[18], markX, markY, 0f);
					markX += 37f;
					directContent.ShowTextAligned(0, heding[19], markX, markY, 0f);
					directContent.SetFontAndSize(boldFont, 8f);
					markY -= 25f;
					markX -= 72f;
					directContent.ShowTextAligned(0, heding[20], markX, markY, 0f);
					// datas[1] goes 18 points lower, less 5, at y 544, and heding[78] goes 105
					// points to the right at y 549.
					markY -= 18f;
					directContent.ShowTextAligned(0, datas[1], markX, markY - 5f, 0f);
					float noteX = markX + 105f;
					float noteY = markY;
					if (tIp == 1)
					{
						noteY -= 0f;
					}
					directContent.ShowTextAligned(0, heding[78], noteX, noteY, 0f);
					if (tIp == 1)
					{
						markY -= 0f;
					}
					if (tIp == 1)
					{
						markX += 0f;
					}
					// The check boxes start at the absolute point (566, 522). A datas flag exactly
					// equal to "1" draws an X; each row has two boxes 15 points apart, and the
					// rows are 10 points apart. Any other value, including "0" or null, leaves the
					// box blank.
					markX = 566f;
					markY = 522f;
					if (datas[41] == "1")
					{
						directContent.ShowTextAligned(0, "X", markX, markY, 0f);
					}
					if (datas[42] == "1")
					{
						directContent.ShowTextAligned(0, "X", markX + 15f, markY, 0f);
					}
					// datas[39] prints on the first check row at x 366. After the third row,
					// datas[40] and datas[61] print at y 492, at x 166 and 446.
					directContent.ShowTextAligned(0, datas[39], markX - 200f, markY, 0f);
					markY -= 10f;
					if (datas[43] == "1")
					{
						directContent.ShowTextAligned(0, "X", markX, markY, 0f);
					}
					if (datas[44] == "1")
					{
						directContent.ShowTextAligned(0, "X", markX + 15f, markY, 0f);
					}
					markY -= 10f;
					if (datas[45] == "1")
					{
						directContent.ShowTextAligned(0, "X", markX, markY, 0f);
					}
					if (datas[46] == "1")
					{
						directContent.ShowTextAligned(0, "X", markX + 15f, markY, 0f);
					}
					directContent.ShowTextAligned(0, datas[40], markX - 400f, markY - 10f, 0f);
					directContent.ShowTextAligned(0, datas[61], markX - 120f, markY - 10f, 0f);
					// This starts the right-aligned numeric area (alignment 2): the main column
					// ends at x 487, a second column at 577 and, on some rows, a third at 397.
					// Every value passes through cautom.FormatNumeroComayCent(value, 8) before it
					// is drawn, and the row pitch is narrowed from 12.1 to 11.4 points.
					valueX = 487f;
					lineStep -= 0.7f;
					valueY = 456f;
					// For example, the first row sits at y 456 and the next two at 444.6 and
					// 433.2; the 1.7 factor then skips a gap in the form and puts datas[4] at
					// 413.82.
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[2], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[28], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[3], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1.7f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[4], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[5], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[6], 8), valueX, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[7], 8), valueX + 90f, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[37], 8), valueX - 90f, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[72], 8), valueX, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[73], 8), valueX + 90f, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[38], 8), valueX - 90f, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[74], 8), valueX, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[75], 8), valueX + 90f, valueY, 0f);
					// The 0.71 factor sets this row only 8.094 points below the one above.
					valueY -= lineStep * 0.71f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[8], 8), valueX, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[9], 8), valueX + 90f, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[62], 8), valueX, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[63], 8), valueX + 90f, valueY, 0f);
					valueY -= lineStep * 1.6f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[10], 8), valueX, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[11], 8), valueX + 90f, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[76], 8), valueX, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[77], 8), valueX + 90f, valueY, 0f);
					valueY -= lineStep;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[12], 8), valueX, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[13], 8), valueX + 90f, valueY, 0f);
					// The pitch drops again, to 10.7, for the rows from datas[14] to
					// datas[67]/datas[78], and is restored to 11.4 after them, when the main
					// column moves to x 577.
					lineStep -= 0.7f;
					valueY -= lineStep * 1.8f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[14], 8), valueX, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[15], 8), valueX + 90f, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[16], 8), valueX, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[17], 8), valueX + 90f, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[35], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[64], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[65], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[66], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[67], 8), valueX, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[78], 8), valueX + 90f, valueY, 0f);
					lineStep += 0.7f;
					valueX += 90f;
					if (tIp == 1)
					{
						valueY += 0f;
					}
					// From here the main cursor stays at x 577, and the pair datas[68]/datas[69]
					// uses a 90-point left offset for its inner column.
					valueY -= lineStep * 2.2f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[18], 8), valueX, valueY, 0f);
					valueY -= lineStep * 0.9f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[19], 8), valueX, valueY, 0f);
					valueY -= lineStep * 0.9f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[20], 8), valueX, valueY, 0f);
					valueY -= lineStep * 0.9f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[21], 8), valueX, valueY, 0f);
					valueY -= lineStep * 0.9f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[71], 8), valueX, valueY, 0f);
					valueY -= lineStep * 0.9f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[24], 8), valueX, valueY, 0f);
					valueY -= lineStep * 3f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[68], 8), valueX - 90f, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[69], 8), valueX, valueY, 0f);
					if (tIp == 1)
					{
						valueY -= 0f;
					}
					valueY -= lineStep * 2.5f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[25], 8), valueX, valueY, 0f);
					// The cursor moves to x 487 for datas[26], datas[27] and datas[29], then back
					// to 577. There datas[29] is drawn again on the next row, followed by
					// datas[30] and datas[31].
					valueX -= 90f;
					valueY -= lineStep * 1.6f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[26], 8), valueX, valueY, 0f);
					valueY -= lineStep * 0.8f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[27], 8), valueX, valueY, 0f);
					valueY -= lineStep * 0.8f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[29], 8), valueX, valueY, 0f);
					valueX += 90f;
					valueY -= lineStep * 0.8f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[29], 8), valueX, valueY, 0f);
					valueY -= lineStep * 0.8f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[30], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas[31], 8), valueX, valueY, 0f);
					// The footer and overlays use 6 points; cautom.Company is right-aligned so
					// that it ends at (550, 9).
					directContent.SetFontAndSize(boldFont, 6f);
					if (showCompany)
					{
						directContent.ShowTextAligned(2, cautom.Company, 550f, 9f, 0f);
					}
					// When Vercionestudiantyl is set, two 17-point Courier strings are drawn
					// rotated 90 degrees, right-aligned to x = pageWidth - 420 and pageWidth - 220
					// at pageHeight - 52. The class field datasalidasyactivado is also set to
					// true, and this method never clears it, so it stays true for later pages and
					// later calls.
					if (Vercionestudiantyl)
					{
						datasalidasyactivado = true;
						directContent.SetFontAndSize(courierFont, 17f);
						directContent.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", pageWidth - 420f, pageHeight - 52f, 90f);
						directContent.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", pageWidth - 220f, pageHeight - 52f, 90f);
					}
					// While datasalidasyactivado is false, a 170-point "VOID" is drawn
					// right-aligned at (pageWidth - 20, pageHeight - 352). The licence branch sets
					// the flag just before this test, so the two overlays never appear together on
					// one page.
					if (!datasalidasyactivado)
					{
						directContent.SetFontAndSize(boldFont, 170f);
						directContent.ShowTextAligned(2, "VOID", pageWidth - 20f, pageHeight - 352f, 0f);
					}
					// BeginText and EndText must pair up; each later page block opens its own text
					// object.
					directContent.EndText();
				}
				// Dos draws page 2. The cursors and the pitch are reset to the page corner and
				// 12.1 so that nothing from page 1 carries over. NewPage then ends the current
				// page, and template page 2 is placed under the text.
				if (Dos)
				{
					valueX = pageWidth;
					valueY = pageHeight;
					markX = pageWidth;
					markY = pageHeight;
					lineStep = 12.1f;
					headerY = pageHeight;
					headerX = pageWidth;
					document.NewPage();
					PdfImportedPage secondPage = pdfWriter.GetImportedPage(pdfReader, 2);
					directContent.AddTemplate(secondPage, 0f, 0f);
					directContent.SetFontAndSize(boldFont, 9f);
					markX -= 470f;
					markY -= 8f;
					directContent.BeginText();
					// The header heding[37] + " " + heding[10] is drawn at (pageWidth - 420,
					// pageHeight - 8). When page 1 ran first, heding[10] already has its
					// separators stripped; pages 3 and 4 repeat this header.
					directContent.ShowTextAligned(0, heding[37] + " " + heding[10], markX + 50f, markY, 0f);
					markX += 73.2f;
					markY -= 55f;
					if (tIp == 1)
					{
						markX += 4f;
					}
					// "XX" marks are drawn when datas[101] or datas[102] equals "1". They sit 40
					// points apart at pageHeight - 63, starting at x pageWidth - 396.8, or 4
					// points further right with tIp == 1.
					if (datas[101] == "1")
					{
						directContent.ShowTextAligned(0, "XX", markX, markY, 0f);
					}
					markX += 40f;
					if (datas[102] == "1")
					{
						directContent.ShowTextAligned(0, "XX", markX, markY, 0f);
					}
					// The value column is anchored at the absolute point (480, 754), or (484, 752)
					// with tIp == 1, with values right-aligned and the cursor stepping about 90
					// points between columns.
					valueX = 480f;
					valueY = 754f;
					if (tIp == 1)
					{
						valueY -= 2f;
					}
					if (tIp == 1)
					{
						valueX += 4f;
					}
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[1], 8), valueX, valueY, 0f);
					// Trace of x with tIp != 1: 480 for datas2[1], then 390 for datas2[2]-[8], 300
					// for datas2[9]-[11], 390 and 480 for datas2[12] and datas2[13], 569 for
					// datas2[14]-[21], and 459 for the two-column block. Each position is 4 points
					// higher with tIp == 1.
					valueX -= 90f;
					valueY -= lineStep * 3f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[2], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[3], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[4], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[5], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[6], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[7], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[8], 8), valueX, valueY, 0f);
					// The second pair of XX marks sits 7.9 rows (95.59 points) below the first
					// pair, at x pageWidth - 394.8 and pageWidth - 356.8, and tests datas2[103]
					// and datas2[104].
					markX -= 38f;
					markY -= lineStep * 7.9f;
					if (datas2[103] == "1")
					{
						directContent.ShowTextAligned(0, "XX", markX, markY, 0f);
					}
					markX += 38f;
					if (datas2[104] == "1")
					{
						directContent.ShowTextAligned(0, "XX", markX, markY, 0f);
					}
					valueX -= 90f;
					valueY -= lineStep * 1.9f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[9], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[10], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[11], 8), valueX, valueY, 0f);
					valueX += 90f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[12], 8), valueX, valueY, 0f);
					valueX += 90f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[13], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1f;
					valueX += 89f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[14], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[15], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[16], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[17], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[18], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[19], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[20], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1.35f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[21], 8), valueX, valueY, 0f);
					if (tIp == 1)
					{
						valueY += 4f;
					}
					// The pitch narrows to 11.3, and columnOffset 110 sets up a two-column block:
					// left values end at 459 and right values at 569 on the same row, for example
					// datas2[22] and datas2[67] on the first row.
					lineStep -= 0.8f;
					float columnOffset = 110f;
					valueX -= columnOffset;
					valueY -= lineStep * 1.8f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[22], 8), valueX, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[67], 8), valueX + columnOffset, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[23], 8), valueX, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[68], 8), valueX + columnOffset, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[24], 8), valueX, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[69], 8), valueX + columnOffset, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[25], 8), valueX, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[70], 8), valueX + columnOffset, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[26], 8), valueX, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[71], 8), valueX + columnOffset, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[27], 8), valueX, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[72], 8), valueX + columnOffset, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[28], 8), valueX, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[73], 8), valueX + columnOffset, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[29], 8), valueX, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[74], 8), valueX + columnOffset, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[30], 8), valueX, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[75], 8), valueX + columnOffset, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[31], 8), valueX, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[76], 8), valueX + columnOffset, valueY, 0f);
					valueY -= lineStep * 1f;
					// With tIp == 1 the cursor moves 38 points left only while datas2[32] and
					// datas2[33] are drawn, at valueX - 227 and valueX - 115, and is then restored
					// so that datas2[34] stays in the main column. With tIp != 1 those two values
					// end at x 232 and 344.
					if (tIp == 1)
					{
						valueX -= 38f;
					}
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[32], 8), valueX - 227f, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[33], 8), valueX - 115f, valueY, 0f);
					if (tIp == 1)
					{
						valueX += 38f;
					}
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[34], 8), valueX, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[77], 8), valueX + columnOffset, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[62], 8), valueX, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[96], 8), valueX + columnOffset, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[35], 8), valueX, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[78], 8), valueX + columnOffset, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[36], 8), valueX, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[79], 8), valueX + columnOffset, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[37], 8), valueX, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[43], 8), valueX - 275f, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[80], 8), valueX + columnOffset, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[44], 8), valueX, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[81], 8), valueX + columnOffset, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[38], 8), valueX - 202f, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[39], 8), valueX, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[82], 8), valueX + columnOffset, valueY, 0f);
					valueY -= lineStep * 0.9f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[40], 8), valueX, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[83], 8), valueX + columnOffset, valueY, 0f);
					valueY -= lineStep * 0.9f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[41], 8), valueX, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[84], 8), valueX + columnOffset, valueY, 0f);
					valueY -= lineStep * 0.9f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[42], 8), valueX, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[85], 8), valueX + columnOffset, valueY, 0f);
					valueY -= lineStep * 0.9f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[45], 8), valueX, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[86], 8), valueX + columnOffset, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[46], 8), valueX, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[87], 8), valueX + columnOffset, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[94], 8), valueX, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[95], 8), valueX + columnOffset, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[47], 8), valueX, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[88], 8), valueX + columnOffset, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[48], 8), valueX, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[89], 8), valueX + columnOffset, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[49], 8), valueX, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[90], 8), valueX + columnOffset, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[63], 8), valueX, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[91], 8), valueX + columnOffset, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[50], 8), valueX, valueY, 0f);
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[92], 8), valueX + columnOffset, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[51], 8), valueX, valueY, 0f);
					// The cursor moves to the right column (569) for datas2[93] and datas2[52],
					// then 288 points left, to 281, for a separate lower block.
					valueX += columnOffset;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[93], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[52], 8), valueX, valueY, 0f);
					valueX -= 288f;
					valueY -= lineStep * 1.7f;
					// blockTopY stores the block's top row. After datas2[53]-[59] are stacked in
					// the left column, the right column (datas2[60] onward) starts on that same
					// row instead of below them.
					float blockTopY = valueY;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[53], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[54], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[55], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[56], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[57], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[58], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[59], 8), valueX, valueY, 0f);
					valueY = blockTopY;
					valueX += 288f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[60], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[61], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[64], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[65], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1.5f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas2[66], 8), valueX, valueY, 0f);
					// The company footer uses the current 9-point size and ends at (pageWidth -
					// 50, 40), since pageHeight - pageHeight + 40 is just 40.
					if (showCompany)
					{
						directContent.ShowTextAligned(2, cautom.Company, pageWidth - 50f, pageHeight - pageHeight + 40f, 0f);
					}
					// Same licence and VOID rule as on page 1: VOID appears only while
					// datasalidasyactivado is still false.
					if (Vercionestudiantyl)
					{
						datasalidasyactivado = true;
						directContent.SetFontAndSize(courierFont, 17f);
						directContent.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", pageWidth - 420f, pageHeight - 52f, 90f);
						directContent.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", pageWidth - 220f, pageHeight - 52f, 90f);
					}
					if (!datasalidasyactivado)
					{
						directContent.SetFontAndSize(boldFont, 170f);
						directContent.ShowTextAligned(2, "VOID", pageWidth - 20f, pageHeight - 352f, 0f);
					}
					directContent.EndText();
				}
				// Tres draws page 3 from the class arrays datas3 and datas32 rather than from the
				// parameters, after the same reset of cursors and pitch and the import of template
				// page 3.
				if (Tres)
				{
					valueX = pageWidth;
					valueY = pageHeight;
					markX = pageWidth;
					markY = pageHeight;
					lineStep = 12.1f;
					headerY = pageHeight;
					headerX = pageWidth;
					document.NewPage();
					PdfImportedPage thirdPage = pdfWriter.GetImportedPage(pdfReader, 3);
					directContent.AddTemplate(thirdPage, 0f, 0f);
					directContent.SetFontAndSize(boldFont, 9f);
					markX -= 470f;
					markY -= 8f;
					directContent.BeginText();
					directContent.ShowTextAligned(0, heding[37] + " " + heding[10], markX + 50f, markY, 0f);
					directContent.SetFontAndSize(boldFont, 8.5f);
					markX = pageWidth - 333f;
					markY = pageHeight - 512f;
					// With tIp == 1 the starting y is raised 7 points before the six-row drop, so
					// the first table row sits at pageHeight - 65.6 instead of pageHeight - 72.6.
					if (tIp == 1)
					{
						valueY += 7f;
					}
					// A five-row table in which each row prints six datas3 entries: five
					// left-aligned text cells at widths 135, 100, 75, 94 and 130 from x pageWidth
					// - 568, then a right-aligned amount ending 534 points right of the row start.
					// Row r, counting from 0, uses datas3[6r+1] to datas3[6r+6], and valueX is
					// reset to rowStartX at the start of each row.
					valueX = pageWidth - 568f;
					float rowStartX = valueX;
					valueY -= lineStep * 6f;
					float col1Width = 135f;
					float col2Width = 100f;
					float col3Width = 75f;
					float col4Width = 94f;
					float col5Width = 130f;
					directContent.ShowTextAligned(0, datas3[1], valueX, valueY, 0f);
					valueX += col1Width;
					directContent.ShowTextAligned(0, datas3[2], valueX, valueY, 0f);
					valueX += col2Width;
					directContent.ShowTextAligned(0, datas3[3], valueX, valueY, 0f);
					valueX += col3Width;
					directContent.ShowTextAligned(0, datas3[4], valueX, valueY, 0f);
					valueX += col4Width;
					directContent.ShowTextAligned(0, datas3[5], valueX, valueY, 0f);
					valueX += col5Width;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[6], 8), valueX, valueY, 0f);
					valueX = rowStartX;
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(0, datas3[7], valueX, valueY, 0f);
					valueX += col1Width;
					directContent.ShowTextAligned(0, datas3[8], valueX, valueY, 0f);
					valueX += col2Width;
					directContent.ShowTextAligned(0, datas3[9], valueX, valueY, 0f);
					valueX += col3Width;
					directContent.ShowTextAligned(0, datas3[10], valueX, valueY, 0f);
					valueX += col4Width;
					directContent.ShowTextAligned(0, datas3[11], valueX, valueY, 0f);
					valueX += col5Width;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[12], 8), valueX, valueY, 0f);
					valueX = rowStartX;
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(0, datas3[13], valueX, valueY, 0f);
					valueX += col1Width;
					directContent.ShowTextAligned(0, datas3[14], valueX, valueY, 0f);
					valueX += col2Width;
					directContent.ShowTextAligned(0, datas3[15], valueX, valueY, 0f);
					valueX += col3Width;
					directContent.ShowTextAligned(0, datas3[16], valueX, valueY, 0f);
					valueX += col4Width;
					directContent.ShowTextAligned(0, datas3[17], valueX, valueY, 0f);
					valueX += col5Width;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[18], 8), valueX, valueY, 0f);
					valueX = rowStartX;
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(0, datas3[19], valueX, valueY, 0f);
					valueX += col1Width;
					directContent.ShowTextAligned(0, datas3[20], valueX, valueY, 0f);
					valueX += col2Width;
					directContent.ShowTextAligned(0, datas3[21], valueX, valueY, 0f);
					valueX += col3Width;
					directContent.ShowTextAligned(0, datas3[22], valueX, valueY, 0f);
					valueX += col4Width;
					directContent.ShowTextAligned(0, datas3[23], valueX, valueY, 0f);
					valueX += col5Width;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[24], 8), valueX, valueY, 0f);
					valueX = rowStartX;
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(0, datas3[25], valueX, valueY, 0f);
					valueX += col1Width;
					directContent.ShowTextAligned(0, datas3[26], valueX, valueY, 0f);
					valueX += col2Width;
					directContent.ShowTextAligned(0, datas3[27], valueX, valueY, 0f);
					valueX += col3Width;
					directContent.ShowTextAligned(0, datas3[28], valueX, valueY, 0f);
					valueX += col4Width;
					directContent.ShowTextAligned(0, datas3[29], valueX, valueY, 0f);
					valueX += col5Width;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[30], 8), valueX, valueY, 0f);
					// After the fifth row the cursor is left at the amount column, so datas3[43]
					// prints right-aligned one row lower, under the amounts.
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[43], 8), valueX, valueY, 0f);
					// Starts a grid of four right-aligned columns. With tIp != 1 the columns end
					// at 313, 402.2, 487.4 and 576.6: the base, the base plus one step, and the
					// base plus two or three steps less 4. With tIp == 1 the step is 85.2 and the
					// base 309, and the 16-point nudge before the third column puts columns 3 and
					// 4 at 491.4 and 576.6.
					float columnStep = 89.2f;
					if (tIp == 1)
					{
						columnStep -= 4f;
					}
					float columnBaseX = 313f;
					if (tIp == 1)
					{
						columnBaseX -= 4f;
					}
					valueX = columnBaseX;
					// Rows are mostly one lineStep apart, with 0.9 and 0.91 factors where rows sit
					// closer and 1.9 where the form leaves a gap. Each row rebuilds valueX from
					// columnBaseX, so an offset added in one row does not carry into the next.
					valueY -= lineStep * 4f;
					valueX += columnStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[44], 8), valueX, valueY, 0f);
					if (tIp == 1)
					{
						valueX += 17f;
					}
					valueX += columnStep * 2f;
					valueX -= 4f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[45], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[46], 8), valueX, valueY, 0f);
					if (tIp == 1)
					{
						valueX += 16f;
					}
					valueX += columnStep * 2f;
					valueX -= 4f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[47], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[48], 8), valueX, valueY, 0f);
					valueX += columnStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[49], 8), valueX, valueY, 0f);
					if (tIp == 1)
					{
						valueX += 16f;
					}
					valueX += columnStep * 1f;
					valueX -= 4f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[50], 8), valueX, valueY, 0f);
					valueX += columnStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[51], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 1f;
					valueX += columnStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[52], 8), valueX, valueY, 0f);
					if (tIp == 1)
					{
						valueX += 16f;
					}
					valueX += columnStep * 1f;
					valueX += columnStep * 1f;
					valueX -= 4f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[53], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 1f;
					valueX += columnStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[54], 8), valueX, valueY, 0f);
					valueX += columnStep * 1f;
					if (tIp == 1)
					{
						valueX += 16f;
					}
					valueX += columnStep * 1f;
					valueX -= 4f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[55], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 1f;
					valueX += columnStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[56], 8), valueX, valueY, 0f);
					valueX += columnStep * 1f;
					if (tIp == 1)
					{
						valueX += 16f;
					}
					valueX += columnStep * 1f;
					valueX -= 4f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[57], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 1f;
					valueX += columnStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[58], 8), valueX, valueY, 0f);
					valueX += columnStep * 1f;
					if (tIp == 1)
					{
						valueX += 16f;
					}
					valueX += columnStep * 1f;
					valueX -= 4f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[59], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[60], 8), valueX, valueY, 0f);
					valueX += columnStep * 1f;
					valueX += columnStep * 1f;
					if (tIp == 1)
					{
						valueX += 16f;
					}
					valueX -= 4f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[62], 8), valueX, valueY, 0f);
					valueX += columnStep * 1f;
					valueX = columnBaseX;
					valueY -= lineStep * 0.91f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[61], 8), valueX, valueY, 0f);
					valueX += columnStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[64], 8), valueX, valueY, 0f);
					valueX += columnStep * 1f;
					if (tIp == 1)
					{
						valueX += 16f;
					}
					valueX -= 4f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[63], 8), valueX, valueY, 0f);
					valueX += columnStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[65], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 0.9f;
					valueX += columnStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[66], 8), valueX, valueY, 0f);
					valueX += columnStep * 1f;
					if (tIp == 1)
					{
						valueX += 16f;
					}
					valueX += columnStep * 1f;
					valueX -= 4f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[67], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 0.9f;
					valueX += columnStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[88], 8), valueX, valueY, 0f);
					valueX += columnStep * 1f;
					if (tIp == 1)
					{
						valueX += 16f;
					}
					valueX += columnStep * 1f;
					valueX -= 4f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[89], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 1f;
					valueX += columnStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[68], 8), valueX, valueY, 0f);
					valueX += columnStep * 1f;
					if (tIp == 1)
					{
						valueX += 16f;
					}
					valueX += columnStep * 1f;
					valueX -= 4f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[69], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 1.9f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[70], 8), valueX, valueY, 0f);
					valueX += columnStep * 1f;
					valueX += columnStep * 1f;
					if (tIp == 1)
					{
						valueX += 16f;
					}
					valueX -= 4f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[71], 8), valueX, valueY, 0f);
					valueX += columnStep * 1f;
					valueX = columnBaseX;
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[72], 8), valueX, valueY, 0f);
					valueX += columnStep * 1f;
					valueX += columnStep * 1f;
					if (tIp == 1)
					{
						valueX += 16f;
					}
					valueX -= 4f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[73], 8), valueX, valueY, 0f);
					valueX += columnStep * 1f;
					valueX = columnBaseX;
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[74], 8), valueX, valueY, 0f);
					valueX += columnStep * 1f;
					valueX += columnStep * 1f;
					if (tIp == 1)
					{
						valueX += 16f;
					}
					valueX -= 4f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[75], 8), valueX, valueY, 0f);
					valueX += columnStep * 1f;
					valueX = columnBaseX;
					valueY -= lineStep * 0.9f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[76], 8), valueX, valueY, 0f);
					valueX += columnStep * 1f;
					valueX += columnStep * 1f;
					if (tIp == 1)
					{
						valueX += 16f;
					}
					valueX -= 4f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[77], 8), valueX, valueY, 0f);
					valueX += columnStep * 1f;
					valueX = columnBaseX;
					valueY -= lineStep * 0.9f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[90], 8), valueX, valueY, 0f);
					valueX += columnStep * 1f;
					valueX += columnStep * 1f;
					if (tIp == 1)
					{
						valueX += 16f;
					}
					valueX -= 4f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[91], 8), valueX, valueY, 0f);
					valueX += columnStep * 1f;
					valueX = columnBaseX;
					valueY -= lineStep * 1f;
					valueX += columnStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[78], 8), valueX, valueY, 0f);
					valueX += columnStep * 1f;
					if (tIp == 1)
					{
						valueX += 16f;
					}
					valueX += columnStep * 1f;
					valueX -= 4f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[79], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 1.9f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[80], 8), valueX, valueY, 0f);
					valueX += columnStep * 1f;
					valueX += columnStep * 1f;
					if (tIp == 1)
					{
						valueX += 16f;
					}
					valueX -= 4f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[81], 8), valueX, valueY, 0f);
					valueX += columnStep * 1f;
					valueX = columnBaseX;
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[82], 8), valueX, valueY, 0f);
					valueX += columnStep * 1f;
					valueX += columnStep * 1f;
					if (tIp == 1)
					{
						valueX += 16f;
					}
					valueX -= 4f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[83], 8), valueX, valueY, 0f);
					valueX += columnStep * 1f;
					valueX = columnBaseX;
					valueY -= lineStep * 1f;
					valueX += columnStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[84], 8), valueX, valueY, 0f);
					valueX += columnStep * 1f;
					if (tIp == 1)
					{
						valueX += 16f;
					}
					valueX += columnStep * 1f;
					valueX -= 4f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[85], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 1f;
					valueX += columnStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[86], 8), valueX, valueY, 0f);
					valueX += columnStep * 1f;
					if (tIp == 1)
					{
						valueX += 16f;
					}
					valueX += columnStep * 1f;
					valueX -= 4f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas3[87], 8), valueX, valueY, 0f);
					// With tIp == 1 the base moves 10 points right for the datas32 section.
					// sectionTopY records this row's y before the first value raises it.
					if (tIp == 1)
					{
						columnBaseX += 10f;
					}
					valueX = columnBaseX;
					valueY -= lineStep * 2.6f;
					float sectionTopY = valueY;
					// The += 5 inside the argument raises the cursor for good, so every later
					// datas32 row in the left column is measured from 5 points higher. The right
					// column restarts from sectionTopY, which does not include these 5 points.
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas32[1], 8), valueX, valueY += 5f, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 1.7f;
					// Left-column values end at the base less 1.2 steps (313 - 107.04 = 205.96
					// with tIp != 1); datas32[5] returns to the base itself, and later rows use
					// the base less one step (223.8).
					valueX -= columnStep * 1.2f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas32[2], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 0.81f;
					valueX -= columnStep * 1.2f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas32[3], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 0.81f;
					valueX -= columnStep * 1.2f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas32[4], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 0.5f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas32[5], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					// With tIp == 1, the 3-point raise here and the three 3-point drops that
					// follow add up: datas32[8] lines up with the other template, datas32[34] sits
					// 3 points lower, and datas32[35] and the rows after it sit 6 points lower.
					if (tIp == 1)
					{
						valueY += 3f;
					}
					valueY -= lineStep * 3.5f;
					valueX -= columnStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas32[6], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 1f;
					valueX -= columnStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas32[7], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 1.3f;
					valueX -= columnStep * 1f;
					if (tIp == 1)
					{
						valueY -= 3f;
					}
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas32[8], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 1.8f;
					valueX -= columnStep * 1f;
					if (tIp == 1)
					{
						valueY -= 3f;
					}
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas32[34], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 2.5f;
					valueX -= columnStep * 1f;
					if (tIp == 1)
					{
						valueY -= 3f;
					}
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas32[35], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 0.5f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas32[9], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas32[10], 8), valueX, valueY, 0f);
					// The right-hand column is measured from sectionTopY again, with the base
					// moved a further 6 points right for tIp == 1. With tIp != 1, values end at
					// the base plus 1.8 steps (473.56) or plus 2.9 steps (571.68).
					if (tIp == 1)
					{
						columnBaseX += 6f;
					}
					valueX = columnBaseX;
					valueY = sectionTopY;
					valueY -= lineStep * 2.1f;
					valueX += columnStep * 1.8f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas32[11], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 1f;
					valueX += columnStep * 1.8f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas32[12], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 1f;
					valueX += columnStep * 1.8f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas32[13], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 0.9f;
					valueX += columnStep * 2.9f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas32[14], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 3f;
					valueX += columnStep * 1.8f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas32[15], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 1f;
					valueX += columnStep * 1.8f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas32[16], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 1f;
					valueX += columnStep * 1.8f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas32[17], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 0.9f;
					valueX += columnStep * 2.9f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas32[18], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 1f;
					valueX += columnStep * 2.9f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas32[19], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 2f;
					valueX += columnStep * 2.9f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas32[20], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 3.4f;
					// lowerBlockY stores the first row of the last block so the far-right column
					// (datas32[28]-[33]) can start on the same row after the left side is drawn.
					// With tIp == 1 the values at the base shift 5.5 points left, while those at
					// the base less 1.2 steps do not.
					float lowerBlockY = valueY;
					if (tIp == 1)
					{
						valueX -= 5.5f;
					}
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas32[21], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 1f;
					if (tIp == 1)
					{
						valueX -= 5.5f;
					}
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas32[22], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 2f;
					valueX -= columnStep * 1.2f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas32[23], 8), valueX, valueY, 0f);
					valueX += columnStep * 1.2f;
					if (tIp == 1)
					{
						valueX -= 5.5f;
					}
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas32[24], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 1f;
					valueX -= columnStep * 1.2f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas32[25], 8), valueX, valueY, 0f);
					valueX += columnStep * 1.2f;
					if (tIp == 1)
					{
						valueX -= 5.5f;
					}
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas32[26], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 1f;
					if (tIp == 1)
					{
						valueX -= 5.5f;
					}
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas32[27], 8), valueX, valueY, 0f);
					valueY = lowerBlockY;
					// columnBaseX is lowered by 2 before the far-right column, so with tIp != 1
					// those values end at 569.68 instead of 571.68.
					columnBaseX -= 2f;
					valueX = columnBaseX;
					valueX += columnStep * 2.9f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas32[28], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 1f;
					valueX += columnStep * 2.9f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas32[29], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 1f;
					valueX += columnStep * 2.9f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas32[30], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 1f;
					valueX += columnStep * 2.9f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas32[31], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 1f;
					valueX += columnStep * 2.9f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas32[32], 8), valueX, valueY, 0f);
					valueX = columnBaseX;
					valueY -= lineStep * 2f;
					valueX += columnStep * 2.9f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas32[33], 8), valueX, valueY, 0f);
					// The company footer uses the current 8.5-point size and ends at (pageWidth -
					// 50, 15).
					if (showCompany)
					{
						directContent.ShowTextAligned(2, cautom.Company, pageWidth - 50f, pageHeight - pageHeight + 15f, 0f);
					}
					// This page closes its text object before the overlays, so the licence and
					// VOID branches below each open their own BeginText/EndText pair.
					directContent.EndText();
					if (Vercionestudiantyl)
					{
						datasalidasyactivado = true;
						directContent.SetFontAndSize(courierFont, 17f);
						directContent.BeginText();
						directContent.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", pageWidth - 420f, pageHeight - 52f, 90f);
						directContent.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", pageWidth - 220f, pageHeight - 52f, 90f);
						directContent.EndText();
					}
					if (!datasalidasyactivado)
					{
						directContent.SetFontAndSize(boldFont, 170f);
						directContent.BeginText();
						directContent.ShowTextAligned(2, "VOID", pageWidth - 20f, pageHeight - 352f, 0f);
						directContent.EndText();
					}
				}
				// Cuatro draws page 4 from the class array datas4, a setup record read through
				// Cautom, and heding[139]. The cursors and pitch are reset and template page 4 is
				// placed first.
				if (Cuatro)
				{
					valueX = pageWidth;
					valueY = pageHeight;
					markX = pageWidth;
					markY = pageHeight;
					lineStep = 12.1f;
					headerY = pageHeight;
					headerX = pageWidth;
					document.NewPage();
					PdfImportedPage fourthPage = pdfWriter.GetImportedPage(pdfReader, 4);
					directContent.AddTemplate(fourthPage, 0f, 0f);
					directContent.SetFontAndSize(boldFont, 8.5f);
					markX -= 470f;
					markY -= 8f;
					directContent.BeginText();
					directContent.ShowTextAligned(0, heding[37] + " " + heding[10], markX + 50f, markY, 0f);
					directContent.SetFontAndSize(boldFont, 8.5f);
					valueX -= 570f;
					// The first row sits 6.5 rows down, at pageHeight - 78.65, or pageHeight -
					// 76.65 with tIp == 1.
					valueY -= lineStep * 6.5f;
					if (tIp == 1)
					{
						valueY += 2f;
					}
					if (tIp == 1)
					{
						valueX -= 8f;
					}
					// The top row holds datas4[1], [2] and [3], left-aligned at pageWidth - 570,
					// then 285 and 431 points further right; with tIp == 1 the row starts at
					// pageWidth - 578 and the 7-point nudge applies only to datas4[2]. The amount
					// column then ends 106 points further right, at pageWidth - 33 (pageWidth -
					// 41).
					directContent.ShowTextAligned(0, datas4[1], valueX, valueY, 0f);
					valueX += 285f;
					if (tIp == 1)
					{
						valueX += 7f;
					}
					directContent.ShowTextAligned(0, datas4[2], valueX, valueY, 0f);
					if (tIp == 1)
					{
						valueX -= 7f;
					}
					valueX += 146f;
					directContent.ShowTextAligned(0, datas4[3], valueX, valueY, 0f);
					valueX += 106f;
					valueY -= lineStep * 1.4f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas4[4], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas4[5], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1f;
					// datas4[6] and datas4[8] are drawn 20 points left of the amount column, and
					// with tIp == 1 the rows from datas4[7] down are raised 4 points.
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas4[6], 8), valueX - 20f, valueY, 0f);
					if (tIp == 1)
					{
						valueY += 4f;
					}
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas4[7], 8), valueX, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(2, cautom.FormatNumeroComayCent(datas4[8], 8), valueX - 20f, valueY, 0f);
					// Yes/no pairs work like this: a value of exactly "1" puts an X at markX,
					// exactly "0" puts it 13 points to the right, and any other value leaves both
					// boxes empty. datas4[31] uses the pair at (285, 610).
					markX = 285f;
					markY = 610f;
					if (datas4[31] == "1")
					{
						directContent.ShowTextAligned(0, "X", markX, markY, 0f);
					}
					if (datas4[31] == "0")
					{
						directContent.ShowTextAligned(0, "X", markX + 13f, markY, 0f);
					}
					if (tIp == 1)
					{
						valueY += 4f;
					}
					// The text values datas4[9]-[11], datas4[21] and datas4[22] are stacked below
					// the amounts at x 90, 90, 56, 139 and 94, each measured from 149.
					valueX = 149f;
					valueY -= lineStep * 5f;
					directContent.ShowTextAligned(0, datas4[9], valueX - 59f, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(0, datas4[10], valueX - 59f, valueY, 0f);
					valueY -= lineStep * 1f;
					directContent.ShowTextAligned(0, datas4[11], valueX - 93f, valueY, 0f);
					valueY -= lineStep * 0.9f;
					directContent.ShowTextAligned(0, datas4[21], valueX - 10f, valueY, 0f);
					valueY -= lineStep * 0.9f;
					directContent.ShowTextAligned(0, datas4[22], valueX - 55f, valueY, 0f);
					markX = 60f;
					if (tIp == 1)
					{
						markY += 0f;
					}
					if (tIp == 1)
					{
						markX += 0f;
					}
					// Single check boxes sit at x 60 and 149 on y 520 and at x 60 on the next row,
					// and are marked only for "1". datas4[12] prints 75 points right of the last
					// box, 2 points above it.
					markY = 520f;
					if (datas4[32] == "1")
					{
						directContent.ShowTextAligned(0, "X", markX, markY, 0f);
					}
					if (datas4[33] == "1")
					{
						directContent.ShowTextAligned(0, "X", markX + 89f, markY, 0f);
					}
					if (tIp == 1)
					{
						markX -= 0f;
					}
					markY -= lineStep * 1f;
					if (datas4[34] == "1")
					{
						directContent.ShowTextAligned(0, "X", markX, markY, 0f);
					}
					if (tIp == 1)
					{
						markY += 2f;
					}
					directContent.ShowTextAligned(0, datas4[12], markX + 75f, markY + 2f, 0f);
					// A column of yes/no pairs at x 285 covers datas4[35] to datas4[42], spaced by
					// factors from 0.8 to 3 rows; the tIp == 1 adjustments raise several rows by
					// fractions of lineStep.
					markX = 285f;
					if (tIp == 1)
					{
						markY += lineStep * 0.5f;
					}
					markY -= lineStep * 1.5f;
					if (datas4[35] == "1")
					{
						directContent.ShowTextAligned(0, "X", markX, markY, 0f);
					}
					if (datas4[35] == "0")
					{
						directContent.ShowTextAligned(0, "X", markX + 13f, markY, 0f);
					}
					if (tIp == 1)
					{
						markY += lineStep * 0.9f;
					}
					markY -= lineStep * 1f;
					if (datas4[36] == "1")
					{
						directContent.ShowTextAligned(0, "X", markX, markY, 0f);
					}
					if (datas4[36] == "0")
					{
						directContent.ShowTextAligned(0, "X", markX + 13f, markY, 0f);
					}
					markY -= lineStep * 2f;
					if (datas4[37] == "1")
					{
						directContent.ShowTextAligned(0, "X", markX, markY, 0f);
					}
					if (datas4[37] == "0")
					{
						directContent.ShowTextAligned(0, "X", markX + 13f, markY, 0f);
					}
					if (tIp == 1)
					{
						markY += lineStep * 0.4f;
					}
					markY -= lineStep * 2.5f;
					if (datas4[38] == "1")
					{
						directContent.ShowTextAligned(0, "X", markX, markY, 0f);
					}
					if (datas4[38] == "0")
					{
						directContent.ShowTextAligned(0, "X", markX + 13f, markY, 0f);
					}
					markY -= lineStep * 0.9f;
					if (datas4[39] == "1")
					{
						directContent.ShowTextAligned(0, "X", markX, markY, 0f);
					}
					if (datas4[39] == "0")
					{
						directContent.ShowTextAligned(0, "X", markX + 13f, markY, 0f);
					}
					markY -= lineStep * 2.9f;
					if (datas4[40] == "1")
					{
						directContent.ShowTextAligned(0, "X", markX, markY, 0f);
					}
					if (datas4[40] == "0")
					{
						directContent.ShowTextAligned(0, "X", markX + 13f, markY, 0f);
					}
					markY -= lineStep * 0.8f;
					if (datas4[41] == "1")
					{
						directContent.ShowTextAligned(0, "X", markX, markY, 0f);
					}
					if (datas4[41] == "0")
					{
						directContent.ShowTextAligned(0, "X", markX + 13f, markY, 0f);
					}
					markY -= lineStep * 3f;
					if (datas4[42] == "1")
					{
						directContent.ShowTextAligned(0, "X", markX, markY, 0f);
					}
					if (datas4[42] == "0")
					{
						directContent.ShowTextAligned(0, "X", markX + 13f, markY, 0f);
					}
					// A second column of yes/no pairs at x 571 starts at y 610 and covers
					// datas4[43]-[50]. The text values datas4[13]-[20] are placed between them at
					// offsets to the left of the boxes.
					markX = 571f;
					markY = 610f;
					if (datas4[43] == "1")
					{
						directContent.ShowTextAligned(0, "X", markX, markY, 0f);
					}
					if (datas4[43] == "0")
					{
						directContent.ShowTextAligned(0, "X", markX + 13f, markY, 0f);
					}
					markY -= lineStep * 2.8f;
					if (datas4[44] == "1")
					{
						directContent.ShowTextAligned(0, "X", markX, markY, 0f);
					}
					if (datas4[44] == "0")
					{
						directContent.ShowTextAligned(0, "X", markX + 13f, markY, 0f);
					}
					markY -= lineStep * 1.7f;
					if (datas4[45] == "1")
					{
						directContent.ShowTextAligned(0, "X", markX, markY, 0f);
					}
					if (datas4[45] == "0")
					{
						directContent.ShowTextAligned(0, "X", markX + 13f, markY, 0f);
					}
					markY -= lineStep * 1.9f;
					if (datas4[46] == "1")
					{
						directContent.ShowTextAligned(0, "X", markX, markY, 0f);
					}
					if (datas4[46] == "0")
					{
						directContent.ShowTextAligned(0, "X", markX + 13f, markY, 0f);
					}
					markY -= lineStep * 1.7f;
					if (datas4[47] == "1")
					{
						directContent.ShowTextAligned(0, "X", markX, markY, 0f);
					}
					if (datas4[47] == "0")
					{
						directContent.ShowTextAligned(0, "X", markX + 13f, markY, 0f);
					}
					directContent.ShowTextAligned(0, datas4[13], markX - 80f, markY - lineStep * 1f, 0f);
					markY -= lineStep * 3f;
					if (datas4[48] == "1")
					{
						directContent.ShowTextAligned(0, "X", markX, markY, 0f);
					}
					if (datas4[48] == "0")
					{
						directContent.ShowTextAligned(0, "X", markX + 13f, markY, 0f);
					}
					directContent.ShowTextAligned(0, datas4[14], markX - 180f, markY - lineStep * 0.8f, 0f);
					markY -= lineStep * 2.7f;
					if (datas4[49] == "1")
					{
						directContent.ShowTextAligned(0, "X", markX, markY, 0f);
					}
					if (datas4[49] == "0")
					{
						directContent.ShowTextAligned(0, "X", markX + 13f, markY, 0f);
					}
					if (tIp == 1)
					{
						markY += lineStep * 0.3f;
					}
					// The -= inside each argument moves the cursor down as the text is drawn. Each
					// of these values therefore lands below the previous one, and the datas4[50]
					// pair is measured from the last of them.
					directContent.ShowTextAligned(0, datas4[15], markX - 200f, markY -= lineStep * 0.8f, 0f);
					if (tIp == 1)
					{
						markY += lineStep * 0.3f;
					}
					directContent.ShowTextAligned(0, datas4[16], markX - 200f, markY -= lineStep * 1.8f, 0f);
					if (tIp == 1)
					{
						markY += lineStep * 0.3f;
					}
					directContent.ShowTextAligned(0, datas4[17], markX - 180f, markY -= lineStep * 0.8f, 0f);
					directContent.ShowTextAligned(0, datas4[18], markX - 210f, markY -= lineStep * 1.8f, 0f);
					markY -= lineStep * 2f;
					if (datas4[50] == "1")
					{
						directContent.ShowTextAligned(0, "X", markX, markY, 0f);
					}
					if (datas4[50] == "0")
					{
						directContent.ShowTextAligned(0, "X", markX + 13f, markY, 0f);
					}
					directContent.ShowTextAligned(0, datas4[19], markX - 160f, markY -= lineStep * 1f, 0f);
					// With tIp == 1, markX grows by 66 here and keeps the extra amount. datas4[20]
					// shifts right, and the later X for setupRecord[16] lands at x 595 instead of
					// 541.
					if (tIp == 1)
					{
						markX += 66f;
					}
					directContent.ShowTextAligned(0, datas4[20], markX - 160f, markY -= lineStep * 1f, 0f);
					valueY = 195f;
					valueX = 50f;
					// The fallback record has 100 entries of two spaces. Using it in place of a
					// null result makes the setup fields below print blanks instead of throwing.
					string[] emptyRecord = new string[100];
					for (int i = 0; i < emptyRecord.Length; i++)
					{
						emptyRecord[i] = "  ";
					}
					// The setup record is read from the class member dt.SetupyConfig with an empty
					// second argument, and its fields are used by index below.
					string[] setupRecord = cautom.BinRecordLector(dt.SetupyConfig, "");
					if (setupRecord == null)
					{
						setupRecord = emptyRecord;
					}
					// Setup fields 1, 2, 6 and 7 are joined with single spaces on one row at (50,
					// 195).
					directContent.ShowTextAligned(0, setupRecord[1] + " " + setupRecord[2] + " " + setupRecord[6] + " " + setupRecord[7], 50f, valueY, 0f);
					// Field 12 is right-justified into six boxes 11 points apart starting at x
					// 258, by the same last-characters rule as the page 1 digit row: "12345"
					// leaves the first box blank. With the fallback record the value is two
					// spaces, so the last two boxes receive spaces.
					float boxStep = 11f;
					valueX += 208f;
					int fieldIndex = 12;
					if (setupRecord[fieldIndex].Length > 5)
					{
						directContent.ShowTextAligned(0, setupRecord[fieldIndex].Substring(setupRecord[fieldIndex].Length - 6, 1), valueX, valueY, 0f);
					}
					valueX += boxStep;
					if (setupRecord[fieldIndex].Length > 4)
					{
						directContent.ShowTextAligned(0, setupRecord[fieldIndex].Substring(setupRecord[fieldIndex].Length - 5, 1), valueX, valueY, 0f);
					}
					valueX += boxStep;
					if (setupRecord[fieldIndex].Length > 3)
					{
						directContent.ShowTextAligned(0, setupRecord[fieldIndex].Substring(setupRecord[fieldIndex].Length - 4, 1), valueX, valueY, 0f);
					}
					valueX += boxStep;
					if (setupRecord[fieldIndex].Length > 2)
					{
						directContent.ShowTextAligned(0, setupRecord[fieldIndex].Substring(setupRecord[fieldIndex].Length - 3, 1), valueX, valueY, 0f);
					}
					valueX += boxStep;
					if (setupRecord[fieldIndex].Length > 1)
					{
						directContent.ShowTextAligned(0, setupRecord[fieldIndex].Substring(setupRecord[fieldIndex].Length - 2, 1), valueX, valueY, 0f);
					}
					valueX += boxStep;
					if (setupRecord[fieldIndex].Length != 0)
					{
						directContent.ShowTextAligned(0, setupRecord[fieldIndex].Substring(setupRecord[fieldIndex].Length - 1, 1), valueX, valueY, 0f);
					}
					// Field 8 is stripped of \ / - . , in the record array and then
					// right-justified into nine boxes from x 485 at y 170, or 174 with tIp == 1.
					// The box pitch is 11 - 1.6 + 1.4 = 10.8 with tIp == 1 and 11 + 1.4 = 12.4
					// otherwise.
					valueX += 172f;
					valueY -= 25f;
					if (tIp == 1)
					{
						boxStep -= 1.6f;
					}
					if (tIp == 1)
					{
						valueY += 4f;
					}
					boxStep += 1.4f;
					int taxIdIndex = 8;
					setupRecord[taxIdIndex] = setupRecord[taxIdIndex].Replace("\\", "");
					setupRecord[taxIdIndex] = setupRecord[taxIdIndex].Replace("/", "");
					setupRecord[taxIdIndex] = setupRecord[taxIdIndex].Replace("-", "");
					setupRecord[taxIdIndex] = setupRecord[taxIdIndex].Replace(".", "");
					setupRecord[taxIdIndex] = setupRecord[taxIdIndex].Replace(",", "");
					if (setupRecord[taxIdIndex].Length > 8)
					{
						directContent.ShowTextAligned(0, setupRecord[taxIdIndex].Substring(setupRecord[taxIdIndex].Length - 9, 1), valueX, valueY, 0f);
					}
					valueX += boxStep;
					if (setupRecord[taxIdIndex].Length > 7)
					{
						directContent.ShowTextAligned(0, setupRecord[taxIdIndex].Substring(setupRecord[taxIdIndex].Length - 8, 1), valueX, valueY, 0f);
					}
					valueX += boxStep;
					if (setupRecord[taxIdIndex].Length > 6)
					{
						directContent.ShowTextAligned(0, setupRecord[taxIdIndex].Substring(setupRecord[taxIdIndex].Length - 7, 1), valueX, valueY, 0f);
					}
					valueX += boxStep;
					if (setupRecord[taxIdIndex].Length > 5)
					{
						directContent.ShowTextAligned(0, setupRecord[taxIdIndex].Substring(setupRecord[taxIdIndex].Length - 6, 1), valueX, valueY, 0f);
					}
					valueX += boxStep;
					if (setupRecord[taxIdIndex].Length > 4)
					{
						directContent.ShowTextAligned(0, setupRecord[taxIdIndex].Substring(setupRecord[taxIdIndex].Length - 5, 1), valueX, valueY, 0f);
					}
					valueX += boxStep;
					if (setupRecord[taxIdIndex].Length > 3)
					{
						directContent.ShowTextAligned(0, setupRecord[taxIdIndex].Substring(setupRecord[taxIdIndex].Length - 4, 1), valueX, valueY, 0f);
					}
					valueX += boxStep;
					if (setupRecord[taxIdIndex].Length > 2)
					{
						directContent.ShowTextAligned(0, setupRecord[taxIdIndex].Substring(setupRecord[taxIdIndex].Length - 3, 1), valueX, valueY, 0f);
					}
					valueX += boxStep;
					if (setupRecord[taxIdIndex].Length > 1)
					{
						directContent.ShowTextAligned(0, setupRecord[taxIdIndex].Substring(setupRecord[taxIdIndex].Length - 2, 1), valueX, valueY, 0f);
					}
					valueX += boxStep;
					if (setupRecord[taxIdIndex].Length != 0)
					{
						directContent.ShowTextAligned(0, setupRecord[taxIdIndex].Substring(setupRecord[taxIdIndex].Length - 1, 1), valueX, valueY, 0f);
					}
					// Moving back up 31 points, plus 3 with tIp == 1, sets the row for the
					// setupRecord[16] check. That X is drawn at 10 points, and the size is
					// restored to 8.5 only inside the same branch, when the field is exactly "1".
					valueY += 31f;
					if (tIp == 1)
					{
						valueY += 3f;
					}
					if (tIp == 1)
					{
						markX -= 12f;
					}
					if (setupRecord[16] == "1")
					{
						directContent.SetFontAndSize(boldFont, 10f);
						directContent.ShowTextAligned(0, "X", markX - 30f, valueY, 0f);
						directContent.SetFontAndSize(boldFont, 8.5f);
					}
					valueY -= lineStep * 3f;
					if (tIp == 1)
					{
						valueY -= 3f;
					}
					// The -= 520 inside the call both positions the text and moves the cursor.
					// After the nine boxes the cursor stood at 584.2, or 571.4 with tIp == 1, so
					// setupRecord[3] prints at x 64.2 (51.4).
					directContent.ShowTextAligned(0, setupRecord[3], valueX -= 520f, valueY + lineStep * 0.7f, 0f);
					valueY -= lineStep * 1.3f;
					valueX = 230f;
					if (tIp == 1)
					{
						valueY += 3f;
					}
					// Setup fields 4, 10, 11, 13, 14 and 21 are joined with fixed runs of spaces
					// into one string starting at x 230; the spaces, not separate coordinates, set
					// the gaps between the fields.
					directContent.ShowTextAligned(0, string.Concat(new string[]
					{
						setupRecord[4],
						" ",
						setupRecord[10],
						"  ",
						setupRecord[11],
						"  ",
						setupRecord[13],
						"                  ",
						setupRecord[14],
						"  ",
						setupRecord[21]
					}), valueX, valueY, 0f);
					// The text object is closed before the ellipse because path operators are not
					// allowed inside a text object; the oval is drawn between two text blocks.
					directContent.EndText();
					float ovalX = 251f;
					float ovalY = 127f;
					// When heding[139] is "1", a 12-by-6-point oval at (251, 127) is filled; any
					// other value fills the same oval 24 points to the right, at x 275. The blue
					// fill color stays in effect for the rest of the page, so the company footer
					// and any overlay drawn after it are blue.
					if (heding[139] == "1")
					{
						directContent.Ellipse(0f + ovalX, ovalY, 12f + ovalX, 6f + ovalY);
						directContent.SetColorFill(iTextSharp.text.Color.BLUE);
						directContent.Fill();
						directContent.Stroke();
					}
					else
					{
						ovalX += 24f;
						if (tIp == 1)
						{
							valueX += 2f;
						}
						directContent.Ellipse(0f + ovalX, ovalY, 12f + ovalX, 6f + ovalY);
						directContent.SetColorFill(iTextSharp.text.Color.BLUE);
						directContent.Fill();
						directContent.Stroke();
					}
					directContent.BeginText();
					directContent.SetFontAndSize(boldFont, 6f);
					// The company footer uses 6 points and ends at (pageWidth - 40, 115).
					if (showCompany)
					{
						directContent.ShowTextAligned(2, cautom.Company, pageWidth - 40f, pageHeight - pageHeight + 115f, 0f);
					}
					directContent.EndText();
					if (Vercionestudiantyl)
					{
						datasalidasyactivado = true;
						directContent.SetFontAndSize(courierFont, 17f);
						directContent.BeginText();
						directContent.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", pageWidth - 420f, pageHeight - 52f, 90f);
						directContent.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", pageWidth - 220f, pageHeight - 52f, 90f);
						directContent.EndText();
					}
					if (!datasalidasyactivado)
					{
						directContent.SetFontAndSize(boldFont, 170f);
						directContent.BeginText();
						directContent.ShowTextAligned(2, "VOID", pageWidth - 20f, pageHeight - 352f, 0f);
						directContent.EndText();
					}
				}
				// Close writes out the document and finishes the output file; the method reports
				// true only after this succeeds.
				document.Close();
				return true;
			}
			catch (Exception ex)
			{
				// Any exception, whether from a missing template page, a short array or a file
				// error, is passed to a new Cautom's trampa with code 1 and the message plus a
				// fixed suffix, and the method returns false instead of rethrowing.
				new Cautom().trampa(1, ex.Message + ".errror  creando d1");
				return false;
			}
		}
	}
}
