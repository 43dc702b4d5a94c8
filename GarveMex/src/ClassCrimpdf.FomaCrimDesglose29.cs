/*
 * Fills a one-page PDF form: it loads a template page embedded in the assembly, stamps it as the
 * background of a new document, and draws text over it at fixed coordinates. It reads the caller's
 * arrays for header fields and amounts. It also uses the class members TipoPlanilla, DataTopr,
 * Direcion_Generar_pdf, Vercionestudiantyl and datasalidasyactivado, and writes the result to the
 * path stored in pdf_generado. Positions come from running x and y cursors that start at offsets
 * from the template's page size, so the order of the steps is what puts each value in its box. Any
 * exception is caught and reported as a false return.
 */
using System;
using System.IO;
using iTextSharp.text;
using iTextSharp.text.pdf;
using System.Reflection;
using automlib;
using Garmebex;

namespace GarveMex
{
    public partial class ClassCrimpdf
    {
        /// <summary>
        /// Returns true once the output file has been closed, and false if anything throws. heding
        /// is changed in place by the punctuation stripping below, so the caller sees the cleaned
        /// values afterwards. datas is read at indexes 1 through 134, so it needs at least 135
        /// entries. tIp picks which of the two embedded templates is used.
        /// </summary>
        public Boolean FomaCrimdesglose29(string[] datas, string[] heding,int tIp)
        {
            // Declared outside the try so the catch block can close the output stream if it was
            // already opened.
            FileStream salida = null;
            try
            {
                

              // Templates are read from this assembly's embedded resources, not from the file
              // system.
              Assembly asm = Assembly.GetExecutingAssembly();
                string fichero = "GarveMex.crim.AS-29.2_Desglosede.pdf";
            // Any tIp other than 1 keeps the default template resource name.
            if (tIp == 1)
            {
                fichero = "GarveMex.crim.AS-29.2-I_Breakdownof.pdf";
            }
            // The name must match the resource's full manifest name; GetManifestResourceStream
            // returns null when no resource has that name.
            Stream ficherosoporte = asm.GetManifestResourceStream(fichero);
            PdfReader reader = new PdfReader(ficherosoporte);
            int n = reader.NumberOfPages;


            // Every coordinate below is derived from the first template page's size. The new
            // document uses the same page size, so the imported page lines up at the origin.
            Rectangle schedule = reader.GetPageSize(1);
            float x = schedule.Width;
            float Pdf_Height = schedule.Height;
            // height holds the page width and height2 the page height. Every x offset below is
            // measured back from the right edge (height - n) and every y offset down from the top
            // (height2 - n).
            float height = x;
            float height2 = Pdf_Height;
            // Used only for the footer text near the end.
            Cautom Ecautom = new Cautom();

            float fact_x = height;
            float fact_y = height2;

            // Base row pitch in points; it is reduced to 12.2 before the amount grid is drawn.
            float rectHeight = 13;

            float Pdf_y = height2;
            float Pdf_x = height;
            // Spacing between the single-character boxes of the identifier drawn below; it becomes
            // 13.9 after the 2.6 adjustment.
            float xtotdiv1 = 16.5F;
            // The fixed file name is appended to the directory member by plain concatenation, so
            // that member needs its trailing separator for the file to land inside the directory.
            this.pdf_generado = Direcion_Generar_pdf + "AnejoCrim292.pdf";
            
            // The margins have no effect on the output, since all text is placed at absolute
            // coordinates through the direct content.
            Document facture = new Document(schedule, 50, 50, 50, 50);
            // FileMode.Create replaces any existing file with the same name. The stream is
            // assigned to salida inline so the catch can close it.
            PdfWriter writer = PdfWriter.GetInstance(facture, salida = new FileStream( pdf_generado, FileMode.Create));
            
            facture.Open();

            // Direct content is drawn above the page content, so everything written through cb
            // lands on top of the imported template.
            PdfContentByte cb = writer.DirectContent;
            facture.NewPage();            
           
            PdfImportedPage page1 = writer.GetImportedPage(reader, 1);
            // Stamps the template's first page, unscaled, at the origin as the background.
            cb.AddTemplate(page1, 0, 0);
            
            // Loaded by resource name with embedding enabled and CP1252 encoding; this font is
            // used for every value except the license banner.
            BaseFont Arial_tipegrafica = BaseFont.CreateFont("TributaLib.TributaLib.text.pdf.fonts.ARIAL.ttf",
                BaseFont.CP1252, true);

            // Built-in Courier, not embedded, used only for the student-license banner.
            BaseFont Arialgrafica = BaseFont.CreateFont("Courier", BaseFont.CP1250, false);

            cb.SetFontAndSize(Arial_tipegrafica, 11);

            // Removes backslashes, slashes, hyphens, periods and commas from every header entry.
            // For example, "123-45-6789" becomes "123456789" before its characters are placed one
            // per box.
            for (int i = 0; i < heding.Length; i++)
            {
                heding[i] = heding[i].Replace("\\", "");
                heding[i] = heding[i].Replace("/", "");
                heding[i] = heding[i].Replace("-", "");
                heding[i] = heding[i].Replace(".", "");
                heding[i] = heding[i].Replace(",", "");
            }
            cb.BeginText();

            // Box spacing becomes 16.5 - 2.6 = 13.9 points.
            xtotdiv1 -= 2.6F;
            // Chooses which header entry holds the identifier: index 28 when TipoPlanilla is 1,
            // and index 10 for any other value.
            int signo = 10;
            if (TipoPlanilla == 1)
            {  signo = 28;}
            else if(TipoPlanilla == 2)
            {  signo = 10;}
            
            
            // The identifier is right-aligned into nine boxes. Each Length > k check draws the
            // character k+1 places from the end, so the last character always lands in the ninth
            // box. Boxes start 167 points from the right edge and advance by 13.9, with a double
            // step after the third and fifth boxes (plus one and minus one point). On a
            // 612-point-wide page the boxes sit at 445, 458.9, 472.8, 501.6, 515.5, 542.3, 556.2,
            // 570.1 and 584.
            Pdf_x = height - 167;
            Pdf_y = height2 - 182;
            // Example: "12345" (length 5) fails the first four checks, so the first four boxes
            // stay empty and the characters 1 to 5 fill boxes five through nine.
            if (heding[signo].Length > 8)
                cb.ShowTextAligned(0, heding[signo].Substring((heding[signo].Length - 9), 1), Pdf_x, Pdf_y, 0);
            Pdf_x += xtotdiv1;
            if (heding[signo].Length > 7)
                cb.ShowTextAligned(0, heding[signo].Substring((heding[signo].Length - 8), 1), Pdf_x, Pdf_y, 0);
            Pdf_x += xtotdiv1;
            if (heding[signo].Length > 6)
                cb.ShowTextAligned(0, heding[signo].Substring((heding[signo].Length - 7), 1), Pdf_x, Pdf_y, 0);
            Pdf_x += xtotdiv1 * 2;
            Pdf_x++;
            if (heding[signo].Length > 5)
                cb.ShowTextAligned(0, heding[signo].Substring((heding[signo].Length - 6), 1), Pdf_x, Pdf_y, 0);
            Pdf_x += xtotdiv1;
            if (heding[signo].Length > 4)
                cb.ShowTextAligned(0, heding[signo].Substring((heding[signo].Length - 5), 1), Pdf_x, Pdf_y, 0);
            Pdf_x += xtotdiv1 * 2;
            Pdf_x--;
            if (heding[signo].Length > 3)
                cb.ShowTextAligned(0, heding[signo].Substring((heding[signo].Length - 4), 1), Pdf_x, Pdf_y, 0);
            Pdf_x += xtotdiv1;
            if (heding[signo].Length > 2)
                cb.ShowTextAligned(0, heding[signo].Substring((heding[signo].Length - 3), 1), Pdf_x, Pdf_y, 0);
            Pdf_x += xtotdiv1;
            if (heding[signo].Length > 1)
                cb.ShowTextAligned(0, heding[signo].Substring((heding[signo].Length - 2), 1), Pdf_x, Pdf_y, 0);
            Pdf_x += xtotdiv1;
            if (heding[signo].Length > 0)
                cb.ShowTextAligned(0, heding[signo].Substring((heding[signo].Length - 1), 1), Pdf_x, Pdf_y, 0);
            


            // Anchor for the upper header; x is measured from the page width and y from the page
            // height.
            Pdf_x = height - 400;
            Pdf_y = height2 - 100;

            // DataTopr is optional; when it is null, both upper header values are skipped.
            if (DataTopr != null)
            {
                // Maps DataTopr[48] to the value drawn upper right: "08" gives "09", "09" gives
                // "10", "10" gives "11", and any other value falls back to "09". It is
                // right-aligned (alignment 2) 227 points right of the anchor and 25 below.
                // DataTopr[48] itself goes 75 left and 43 below.
                string numpro = "09";
                if (DataTopr[48] == "08")
                    numpro = "09";
                if (DataTopr[48] == "09")
                    numpro = "10";
                if (DataTopr[48] == "10")
                    numpro = "11";
                cb.ShowTextAligned((int)2, numpro, Pdf_x + 227, Pdf_y - 25, 0);
                cb.ShowTextAligned((int)2, DataTopr[48], Pdf_x - 75, Pdf_y - 43, 0);
            }

            // Moves the anchor to 550 points in from the right edge and 168 below the top. The two
            // left-aligned name lines start there.
            Pdf_x -= 150;
            Pdf_y -= 68;


            // Both lines stay empty strings for any TipoPlanilla other than 1 or 2.
            string c = "";
            string d = "";
            if (TipoPlanilla == 1)
            {
                // Type 1 joins four header entries with double spaces, while type 2 takes entry 37
                // as a single value. The second line is built the same way for both types.
                c = heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29];
                d = heding[4] + " " + heding[5] + " " + heding[76] + " " + heding[74];
            }
            else if (TipoPlanilla == 2)
            {
                c = heding[37];
                d = heding[4] + " " + heding[5] + " " + heding[76] + " " + heding[74];
            }


            // Caps the second line at 65 characters; shorter strings are unchanged.
            if (d.Length > 65)
                d = d.Substring(0, 65);

            // Draws the first line at 8 pt when entry 37 is longer than 25 characters. The size
            // goes back to 11 before the second line is drawn.
            if ( heding[37].Length > 25)
                cb.SetFontAndSize(Arial_tipegrafica, 8);

            cb.ShowTextAligned((int)0, c, Pdf_x, Pdf_y, 0);

            cb.SetFontAndSize(Arial_tipegrafica, 11);


             // The second line sits 15 points below the first (pitch 13 plus 2).
             Pdf_y = Pdf_y - rectHeight - (float)2 ;

            cb.ShowTextAligned((int)0, d, Pdf_x, Pdf_y, 0);
            
             
            // Column layout for the amount grid: index 1 holds the absolute x of the first column,
            // and indexes 2 to 4 hold the step to each following column.
            float[] Param_x = new float[10];


            // The first column edge is the anchor plus 314, which is 236 points in from the right
            // edge. On a 612-point page the four columns end at 376, 449, 521 and 594. Values are
            // right-aligned, so digits end on these edges.
            Param_x[1] = Pdf_x = Pdf_x + 314 ;
            Param_x[2] = (float)73;
            Param_x[3] = (float)72;
            Param_x[4] = (float)73;
            // The first grid row is 84 points below the second name line. The pitch then becomes
            // 12.2 for every following row.
            Pdf_y = Pdf_y - 84;
            rectHeight = rectHeight - (float)0.8;
            Pdf_x = Param_x[1] ;
            // Each row follows the same pattern: reset x to the first column, then draw four
            // consecutive datas entries, stepping right by 73, 72 and 73.
            cb.ShowTextAligned((int)2, datas[1], Pdf_x, Pdf_y, 0);
            Pdf_x +=Param_x[2];
            cb.ShowTextAligned((int)2, datas[2], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[3];
            cb.ShowTextAligned((int)2, datas[3], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[4];
            cb.ShowTextAligned((int)2, datas[4], Pdf_x, Pdf_y, 0);

            Pdf_y -= rectHeight;
            Pdf_x = Param_x[1];
            cb.ShowTextAligned((int)2, datas[5], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[2];
            cb.ShowTextAligned((int)2, datas[6], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[3];
            cb.ShowTextAligned((int)2, datas[7], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[4];
            cb.ShowTextAligned((int)2, datas[8], Pdf_x, Pdf_y, 0);

            Pdf_y -= rectHeight;
            Pdf_x = Param_x[1];
            cb.ShowTextAligned((int)2, datas[9], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[2];
            cb.ShowTextAligned((int)2, datas[10], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[3];
            cb.ShowTextAligned((int)2, datas[11], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[4];
            cb.ShowTextAligned((int)2, datas[12], Pdf_x, Pdf_y, 0);

            // A row with no values: y still moves down one pitch so the rows below stay level with
            // the template. The x steps in such blocks draw nothing.
            Pdf_y -= rectHeight;
            Pdf_x = Param_x[1];

            Pdf_x += Param_x[2];
            Pdf_x += Param_x[3];
            Pdf_x += Param_x[4];

            Pdf_y -= rectHeight;
            Pdf_x = Param_x[1];
            cb.ShowTextAligned((int)2, datas[13], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[2];
            cb.ShowTextAligned((int)2, datas[14], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[3];
            cb.ShowTextAligned((int)2, datas[15], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[4];
            cb.ShowTextAligned((int)2, datas[16], Pdf_x, Pdf_y, 0);

            // A double pitch here skips one template row before the next four values.
            Pdf_y -= rectHeight * 2;
            Pdf_x = Param_x[1];
            cb.ShowTextAligned((int)2, datas[17], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[2];
            cb.ShowTextAligned((int)2, datas[18], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[3];
            cb.ShowTextAligned((int)2, datas[19], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[4];
            cb.ShowTextAligned((int)2, datas[20], Pdf_x, Pdf_y, 0);

            Pdf_y -= rectHeight;
            Pdf_x = Param_x[1];
            cb.ShowTextAligned((int)2, datas[21], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[2];
            cb.ShowTextAligned((int)2, datas[22], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[3];
            cb.ShowTextAligned((int)2, datas[23], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[4];
            cb.ShowTextAligned((int)2, datas[24], Pdf_x, Pdf_y, 0);

            Pdf_y -= rectHeight;
            Pdf_x = Param_x[1];
            cb.ShowTextAligned((int)2, datas[25], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[2];
            cb.ShowTextAligned((int)2, datas[26], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[3];
            cb.ShowTextAligned((int)2, datas[27], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[4];
            cb.ShowTextAligned((int)2, datas[28], Pdf_x, Pdf_y, 0);

            Pdf_y -= rectHeight;
            Pdf_x = Param_x[1];

            Pdf_x += Param_x[2];
            Pdf_x += Param_x[3];
            Pdf_x += Param_x[4];

            Pdf_y -= rectHeight;
            Pdf_x = Param_x[1];
            cb.ShowTextAligned((int)2, datas[29], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[2];
            cb.ShowTextAligned((int)2, datas[30], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[3];
            cb.ShowTextAligned((int)2, datas[31], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[4];
            cb.ShowTextAligned((int)2, datas[32], Pdf_x, Pdf_y, 0);

            Pdf_y -= rectHeight;
            Pdf_x = Param_x[1];
            cb.ShowTextAligned((int)2, datas[33], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[2];
            cb.ShowTextAligned((int)2, datas[34], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[3];
            cb.ShowTextAligned((int)2, datas[35], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[4];
            cb.ShowTextAligned((int)2, datas[36], Pdf_x, Pdf_y, 0);

            Pdf_y -= rectHeight;
            Pdf_x = Param_x[1];
            cb.ShowTextAligned((int)2, datas[37], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[2];
            cb.ShowTextAligned((int)2, datas[38], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[3];
            cb.ShowTextAligned((int)2, datas[39], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[4];
            cb.ShowTextAligned((int)2, datas[40], Pdf_x, Pdf_y, 0);

            Pdf_y -= rectHeight;
            Pdf_x = Param_x[1];
            cb.ShowTextAligned((int)2, datas[41], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[2];
            cb.ShowTextAligned((int)2, datas[42], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[3];
            cb.ShowTextAligned((int)2, datas[43], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[4];
            cb.ShowTextAligned((int)2, datas[44], Pdf_x, Pdf_y, 0);

            // This row moves by 0.9 of the pitch (about 10.98 points), so every later row sits
            // about 1.22 points higher than full pitches would place it.
            Pdf_y -= rectHeight * 0.9F;
            Pdf_x = Param_x[1];
            cb.ShowTextAligned((int)2, datas[45], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[2];
            cb.ShowTextAligned((int)2, datas[46], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[3];
            cb.ShowTextAligned((int)2, datas[47], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[4];
            cb.ShowTextAligned((int)2, datas[48], Pdf_x, Pdf_y, 0);

            Pdf_y -= rectHeight;
            Pdf_x = Param_x[1];

            Pdf_x += Param_x[2];
            Pdf_x += Param_x[3];
            Pdf_x += Param_x[4];

            Pdf_y -= rectHeight;
            Pdf_x = Param_x[1];
            cb.ShowTextAligned((int)2, datas[49], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[2];
            cb.ShowTextAligned((int)2, datas[50], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[3];
            cb.ShowTextAligned((int)2, datas[51], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[4];
            cb.ShowTextAligned((int)2, datas[52], Pdf_x, Pdf_y, 0);

            Pdf_y -= rectHeight;
            Pdf_x = Param_x[1];
            cb.ShowTextAligned((int)2, datas[53], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[2];
            cb.ShowTextAligned((int)2, datas[54], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[3];
            cb.ShowTextAligned((int)2, datas[55], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[4];
            cb.ShowTextAligned((int)2, datas[56], Pdf_x, Pdf_y, 0);

            Pdf_y -= rectHeight;
            Pdf_x = Param_x[1];
            cb.ShowTextAligned((int)2, datas[57], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[2];
            cb.ShowTextAligned((int)2, datas[58], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[3];
            cb.ShowTextAligned((int)2, datas[59], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[4];
            cb.ShowTextAligned((int)2, datas[60], Pdf_x, Pdf_y, 0);

            Pdf_y -= rectHeight;
            Pdf_x = Param_x[1];
            cb.ShowTextAligned((int)2, datas[61], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[2];
            cb.ShowTextAligned((int)2, datas[62], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[3];
            cb.ShowTextAligned((int)2, datas[63], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[4];
            cb.ShowTextAligned((int)2, datas[64], Pdf_x, Pdf_y, 0);

            Pdf_y -= rectHeight;
            Pdf_x = Param_x[1];

            Pdf_x += Param_x[2];
            Pdf_x += Param_x[3];
            Pdf_x += Param_x[4];

            Pdf_y -= rectHeight;
            Pdf_x = Param_x[1];
            cb.ShowTextAligned((int)2, datas[65], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[2];
            cb.ShowTextAligned((int)2, datas[66], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[3];
            cb.ShowTextAligned((int)2, datas[67], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[4];
            cb.ShowTextAligned((int)2, datas[68], Pdf_x, Pdf_y, 0);

            Pdf_y -= rectHeight;
            Pdf_x = Param_x[1];
            cb.ShowTextAligned((int)2, datas[69], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[2];
            cb.ShowTextAligned((int)2, datas[70], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[3];
            cb.ShowTextAligned((int)2, datas[71], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[4];
            cb.ShowTextAligned((int)2, datas[72], Pdf_x, Pdf_y, 0);

            Pdf_y -= rectHeight;
            Pdf_x = Param_x[1];
            cb.ShowTextAligned((int)2, datas[73], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[2];
            cb.ShowTextAligned((int)2, datas[74], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[3];
            cb.ShowTextAligned((int)2, datas[75], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[4];
            cb.ShowTextAligned((int)2, datas[76], Pdf_x, Pdf_y, 0);

            Pdf_y -= rectHeight;
            Pdf_x = Param_x[1];
            cb.ShowTextAligned((int)2, datas[77], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[2];
            cb.ShowTextAligned((int)2, datas[78], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[3];
            cb.ShowTextAligned((int)2, datas[79], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[4];
            cb.ShowTextAligned((int)2, datas[80], Pdf_x, Pdf_y, 0);

            Pdf_y -= rectHeight;
            Pdf_x = Param_x[1];
            cb.ShowTextAligned((int)2, datas[81], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[2];
            cb.ShowTextAligned((int)2, datas[82], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[3];
            cb.ShowTextAligned((int)2, datas[83], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[4];
            cb.ShowTextAligned((int)2, datas[84], Pdf_x, Pdf_y, 0);

            Pdf_y -= rectHeight;
            Pdf_x = Param_x[1];
            cb.ShowTextAligned((int)2, datas[85], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[2];
            cb.ShowTextAligned((int)2, datas[86], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[3];
            cb.ShowTextAligned((int)2, datas[87], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[4];
            cb.ShowTextAligned((int)2, datas[88], Pdf_x, Pdf_y, 0);

            Pdf_y -= rectHeight;
            Pdf_x = Param_x[1];
            cb.ShowTextAligned((int)2, datas[89], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[2];
            cb.ShowTextAligned((int)2, datas[90], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[3];
            cb.ShowTextAligned((int)2, datas[91], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[4];
            cb.ShowTextAligned((int)2, datas[92], Pdf_x, Pdf_y, 0);

            Pdf_y -= rectHeight;
            Pdf_x = Param_x[1];
            cb.ShowTextAligned((int)2, datas[93], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[2];
            cb.ShowTextAligned((int)2, datas[94], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[3];
            cb.ShowTextAligned((int)2, datas[95], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[4];
            cb.ShowTextAligned((int)2, datas[96], Pdf_x, Pdf_y, 0);

            Pdf_y -= rectHeight;
            Pdf_x = Param_x[1];
            cb.ShowTextAligned((int)2, datas[97], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[2];
            cb.ShowTextAligned((int)2, datas[98], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[3];
            cb.ShowTextAligned((int)2, datas[99], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[4];
            cb.ShowTextAligned((int)2, datas[100], Pdf_x, Pdf_y, 0);

            Pdf_y -= rectHeight;
            Pdf_x = Param_x[1];
            cb.ShowTextAligned((int)2, datas[101], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[2];
            cb.ShowTextAligned((int)2, datas[102], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[3];
            cb.ShowTextAligned((int)2, datas[103], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[4];
            cb.ShowTextAligned((int)2, datas[104], Pdf_x, Pdf_y, 0);

            Pdf_y -= rectHeight;
            Pdf_x = Param_x[1];

            Pdf_x += Param_x[2];
            Pdf_x += Param_x[3];
            Pdf_x += Param_x[4];

            Pdf_y -= rectHeight;
            Pdf_x = Param_x[1];
            cb.ShowTextAligned((int)2, datas[105], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[2];
            cb.ShowTextAligned((int)2, datas[106], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[3];
            cb.ShowTextAligned((int)2, datas[107], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[4];
            cb.ShowTextAligned((int)2, datas[108], Pdf_x, Pdf_y, 0);

            //109
            Pdf_y -= rectHeight;
            // Label-style row: a single entry is drawn at 9 pt, right-aligned 75 points left of
            // the first column and 2 points up. The size is then restored to 11 so the later
            // values keep the regular size.
            Pdf_x = Param_x[1];
            cb.SetFontAndSize(Arial_tipegrafica, 9);
            cb.ShowTextAligned((int)2, datas[109], Pdf_x - 75, Pdf_y + 2, 0);
            cb.SetFontAndSize(Arial_tipegrafica, 11);

            Pdf_x += Param_x[2];
            Pdf_x += Param_x[3];
            Pdf_x += Param_x[4];


            //110
            Pdf_y -= rectHeight;
            Pdf_x = Param_x[1];
            cb.SetFontAndSize(Arial_tipegrafica, 9);
            // Same small label as above, but this row continues with four regular 11 pt values in
            // the columns.
            cb.ShowTextAligned((int)2, datas[110], Pdf_x - 75, Pdf_y + 2, 0);
            cb.SetFontAndSize(Arial_tipegrafica, 11);
            cb.ShowTextAligned((int)2, datas[111], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[2];
            cb.ShowTextAligned((int)2, datas[112], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[3];
            cb.ShowTextAligned((int)2, datas[113], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[4];
            cb.ShowTextAligned((int)2, datas[114], Pdf_x, Pdf_y, 0);

            //115
            Pdf_y -= rectHeight;
            Pdf_x = Param_x[1];
            cb.ShowTextAligned((int)2, datas[115], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[2];
            cb.ShowTextAligned((int)2, datas[116], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[3];
            cb.ShowTextAligned((int)2, datas[117], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[4];
            cb.ShowTextAligned((int)2, datas[118], Pdf_x, Pdf_y, 0);

            //119
            Pdf_y -= rectHeight;
            Pdf_x = Param_x[1];
            cb.ShowTextAligned((int)2, datas[119], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[2];
            cb.ShowTextAligned((int)2, datas[120], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[3];
            cb.ShowTextAligned((int)2, datas[121], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[4];
            cb.ShowTextAligned((int)2, datas[122], Pdf_x, Pdf_y, 0);

            //123
            Pdf_y -= rectHeight;
            Pdf_x = Param_x[1];
            // Another label-only row; nothing is drawn in the four columns.
            cb.SetFontAndSize(Arial_tipegrafica, 9);
            cb.ShowTextAligned((int)2, datas[123], Pdf_x - 75, Pdf_y + 2, 0);
            cb.SetFontAndSize(Arial_tipegrafica, 11);

            Pdf_x += Param_x[2];
            Pdf_x += Param_x[3];
            Pdf_x += Param_x[4];

            //124
            Pdf_y -= rectHeight;
            Pdf_x = Param_x[1];
            // Label followed by four column values, as in the earlier mixed row.
            cb.SetFontAndSize(Arial_tipegrafica, 9);
            cb.ShowTextAligned((int)2, datas[124], Pdf_x - 75, Pdf_y + 2, 0);
            cb.SetFontAndSize(Arial_tipegrafica, 11);
            cb.ShowTextAligned((int)2, datas[125], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[2];
            cb.ShowTextAligned((int)2, datas[126], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[3];
            cb.ShowTextAligned((int)2, datas[127], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[4];
            cb.ShowTextAligned((int)2, datas[128], Pdf_x, Pdf_y, 0);

            //129
            Pdf_y -= rectHeight;
            Pdf_x = Param_x[1];
            cb.SetFontAndSize(Arial_tipegrafica, 9);
            cb.ShowTextAligned((int)2, datas[129], Pdf_x - 75, Pdf_y + 2, 0);
            cb.SetFontAndSize(Arial_tipegrafica, 11);
            Pdf_x += Param_x[2];
            Pdf_x += Param_x[3];
            Pdf_x += Param_x[4];


            //130
            Pdf_y -= rectHeight;
            // An extra 10-point gap before the last row, whose label is raised 4 points instead of
            // 2.
            Pdf_y -= 10;

            Pdf_x = Param_x[1];
            cb.SetFontAndSize(Arial_tipegrafica, 9);
            cb.ShowTextAligned((int)2, datas[130], Pdf_x - 75, Pdf_y + 4, 0);
            cb.SetFontAndSize(Arial_tipegrafica, 11);

            cb.ShowTextAligned((int)2, datas[131], Pdf_x, Pdf_y, 0);

            Pdf_x += Param_x[2];

            cb.ShowTextAligned((int)2, datas[132], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[3];
            cb.ShowTextAligned((int)2, datas[133], Pdf_x, Pdf_y, 0);
            Pdf_x += Param_x[4];
            cb.ShowTextAligned((int)2, datas[134], Pdf_x, Pdf_y, 0);


            //texto pie pagina
            cb.SetFontAndSize(Arial_tipegrafica, 6);
            // Footer at 6 pt, right-aligned 20 points from the right edge. The y expression height
            // - height + 17 cancels to a fixed 17 points above the bottom. The text is the Company
            // value of the Cautom instance created earlier.
            cb.ShowTextAligned(2, Ecautom.Company, Pdf_x= height -20  , Pdf_y = height - height + 17, 0);

            // Closes the text block opened before the identifier; the banner and the watermark
            // below each open their own block.
            cb.EndText();



            // When the student flag is set, two banners are drawn in 17 pt Courier, rotated 90
            // degrees, right-aligned at width - 420 and width - 220, at page height - 52.
            // datasalidasyactivado is set to true first, which suppresses the VOID watermark
            // below.
            if (Vercionestudiantyl)
            {
                this.datasalidasyactivado = true;
                cb.SetFontAndSize(Arialgrafica, 17);
                cb.BeginText();
                cb.ShowTextAligned((int)2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", height - 420, height2 - 52 , 90);
                cb.ShowTextAligned((int)2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", height - 220, height2 - 52, 90);
               cb.EndText();

            }


            // If datasalidasyactivado is still false at this point, a 170 pt "VOID" is drawn
            // right-aligned 20 points from the right edge and 252 below the top.
            if(!this.datasalidasyactivado)
            {
                cb.SetFontAndSize(Arial_tipegrafica, 170);
                cb.BeginText();

                cb.ShowTextAligned((int)2, "VOID", height - 20, height2-252, 0);
                  

                cb.EndText();

            }


            // Closing the document finishes the writer and the output file; success is reported
            // only after this.
            facture.Close();
            return true;
            }
            catch (Exception exp)
            {
                // Passes code 1 and the exception message to trampa, closes the output stream if
                // it was opened, and returns false. Every failure inside the try ends here,
                // including an index past the end of datas or heding, or a null header entry.
                Cautom Ecausot = new Cautom() ;
                Ecausot.trampa(1,".errror "+exp.Message);
                if (salida != null) salida.Close();
                return false;

            }
        }

    }
}
