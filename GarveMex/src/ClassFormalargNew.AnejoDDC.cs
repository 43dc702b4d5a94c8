/*
 * Writes one annex onto two consecutive template pages of a PDF. It imports pages 28 and 29 from
 * the reader, lays each on a fresh page of the output document, and draws text and "XX" marks over
 * them at fixed coordinates. Every value comes from two string arrays: a header array read at
 * fixed positions, and a data array read at fixed positions shifted by one offset, so the layout
 * is purely positional. A category number picks which block of data slots fills the amount column,
 * and class-level flags decide whether data is drawn at all and which watermark lines are stamped
 * on each page.
 */
using System;
using System.Windows.Forms;

using TributaLib;
using iTextSharp.text;
using iTextSharp.text.pdf;
using iTextSharp.text.pdf.codec;
using automlib;


namespace GarveMex
{
   /// <summary>
   /// Generador de reportes.
   /// </summary>

   public partial class ClassFormalargNew
   {
		/// <summary>
		/// Fills both annex pages and returns the same document it was given, whether it succeeds
		/// or fails. The reader must have at least 29 pages. heding must have at least 39 entries,
		/// since index 38 is read. dataddc must have more than 325 + iddata entries. Every data
		/// index is offset by iddata, so a caller can point one array at a different set of values.
		/// tIp == 1 shifts only the header-row positions. jklmn (1 to 5) chooses the amount block.
		/// contry12conyuge (1 or 2) places one mark; any other value draws none.
		/// </summary>
		public Document anejoDDC(
         string[] heding
         ,Document document
         ,PdfContentByte cb
         ,Efiledataextra ef
         ,PdfWriter writer
         ,PdfReader reader
         , int tIp
         ,int jklmn
         ,string[] dataddc, int  iddata, int contry12conyuge
       )
		{
         // Any exception lands in the catch below, including an index out of range from a short
         // heding or dataddc array. Pages and text drawn before the failure stay in the document.
         try			{
                  
                  
            float row = 20;
            float col = 780;
            float x = row;
            float y = col;
            // size is used only as the vertical step between rows; the rows themselves are drawn
            // at font size 7 or 8. Each "y -= size" moves one line down by 11 points.
            float size = 11;

            float px = col;
            float coders = row;

            BaseFont bf = BaseFont.CreateFont("Helvetica-Bold", BaseFont.CP1252, BaseFont.NOT_EMBEDDED);
            float[] fa = new float[12];
            BaseFont c0 = BaseFont.CreateFont(BaseFont.COURIER, BaseFont.CP1252, BaseFont.NOT_EMBEDDED);
            BaseFont c1 = BaseFont.CreateFont(BaseFont.COURIER_BOLD, BaseFont.CP1252, BaseFont.NOT_EMBEDDED);
            // The post-increment gives i = 28 here and leaves pagenum at 29, so the second import
            // below gets page 29.
            int pagenum = 28;

            // A new page is started before the template is added, so the template and all the text
            // that follows land on the new page instead of the previous one.
            document.NewPage();
            int i = pagenum++;
            PdfImportedPage page =  writer.GetImportedPage(reader, i);
            // The template is placed at offset 0,0, so every fixed coordinate below is measured in
            // the template page's own space.
            cb.AddTemplate(page, 0, 0);
            cb.BeginText();
            cb.SetFontAndSize(bf, 6);
            // The header row is drawn at y = 710 in font size 6, and coders walks right across it.
            px =710;
            coders=252;
            // With tIp == 1 the header fields shift. Tracing the x positions: otherwise they are
            // 252, 282, 324, 380, 407 and 454; with tIp == 1 they are 268, 291, 319, 381, 408 and
            // 455.
            if (tIp==1){
               coders=coders + 16;
            }
            string strprt ="";
            cb.ShowTextAligned(0, heding[12], coders,px, 0);
            
            coders=coders+30;
            if (tIp==1){
               coders =coders - 7;
            }
            
            strprt ="enero";
            // The value assigned just above is always replaced here by heding[13]. basio then
            // blanks it, so only the two period fields are cleared; heding[12], [14], [21] and
            // [15] are still drawn.
            strprt =heding[13];
            if (basio){
               strprt="";
            }
            cb.ShowTextAligned(0, strprt, coders , px, 0);
            
            coders=coders+42;
            if (tIp==1){
               coders =coders  -14;
            }
            cb.ShowTextAligned(0, heding[14], coders, px, 0);
            
            coders=coders+56;
            if (tIp==1){
               coders =coders  +6;
            }
            cb.ShowTextAligned(0, heding[21], coders, px, 0);
            
            coders=coders+30;
            // The literal "diciembre" is the default. It is replaced by heding[16] only when
            // heding[38] is exactly the string "1".
            strprt ="diciembre";

            if (heding[38]=="1"){
               strprt =heding[16];
            }

            if (basio){
               strprt="";
            }
            // This field is drawn 3 points left of coders, at 407, or at 408 when tIp == 1.
            cb.ShowTextAligned(0,strprt, coders -3 , px, 0);
            
            coders=coders+44;
            cb.ShowTextAligned(0, heding[15], coders, px, 0);
            

            // The font set here is not reset by EndText/BeginText, because font and size belong to
            // the PDF text state. The name line at the next draw therefore comes out in size 9.
            cb.SetFontAndSize(bf, 9);

            cb.EndText();
            cb.BeginText();

            x = 40;
            y =688;
            // When basio is true, all data on this page is skipped, but the header row above and
            // the stamps after this block are still drawn.
            if (!basio)
            {
               // Four header fields are joined with two spaces. A null element becomes empty in C#
               // string concatenation, so a missing field leaves only extra spaces. heding[28]
               // goes 430 points to the right on the same line.
               cb.ShowTextAligned(0,heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29]
                  ,x, y, 0);
               x = x + 430;
               row = x;
               cb.ShowTextAligned(0, heding[28], row, y, 0);
               cb.SetFontAndSize(bf, (float)8);
               y -= (float)25;
               // At y = 663 this puts dataddc[323] and [325] near the top. The same two slots are
               // drawn again lower on the second page.
               cb.ShowTextAligned(0, dataddc[323 + iddata], 50, y, 0);
               cb.ShowTextAligned(0, dataddc[325 + iddata], 320, y, 0);
               // coderx and ooderx are used only by the three-way row further down, at x 67, 168
               // and 269.
               float coderx = 67;
               float ooderx = 168;
               float  ooders =120;
               cb.SetFontAndSize(bf, (float)7);
               // This mark at (559, 636) is drawn whenever basio is false, without reading any
               // data.
               cb.ShowTextAligned(0, "XX", 559, 636, 0);
               y = 610;
               // contry12conyuge 1 marks x = 37 and 2 marks x = 120, both on y = 610. Any other
               // value leaves both empty.
               if (contry12conyuge == 1){
                  cb.ShowTextAligned(0, "XX", 37, y, 0);
               }
               if (contry12conyuge == 2) {
                  cb.ShowTextAligned(0, "XX", 120, y, 0);
               }

               // Category marks form a grid: 1 at (185,609), 2 at (185,595), 3 at (335,609), 4 at
               // (335,595) and 5 at (477,609). A jklmn outside 1 to 5 draws no category mark and
               // no amounts, but the yes/no marks below are still drawn.
               if (jklmn == 1) {   // probado     
                  y = 609;
                  ooders =185;
                  cb.ShowTextAligned(0, "XX", ooders, y, 0);
                  y = 557 ;
                  ooders = 578;
                  // The first row, at y = 557, carries a side value at x = 230 as well as the
                  // first amount. Every amount uses mode 2 at x = 578, so the amounts line up on
                  // one x position.
                  cb.ShowTextAligned(2, dataddc[225 + iddata], (float)230, y, 0);                
                  cb.ShowTextAligned(2, dataddc[153 + iddata], (float)ooders, y, 0);
                  // Tracing rows for category 1: 153 at 557, 155 at 546, 157 at 535, 159 at 524
                  // (with 219 at x 240), 161 at 513 (with 220 at x 300), and so on down to 179 at
                  // 414.
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[155+iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[157 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  
                  cb.ShowTextAligned(2, dataddc[219 + iddata], (float)240, y, 0);// business
                  cb.ShowTextAligned(2, dataddc[159 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  
                  cb.ShowTextAligned(2, dataddc[220 + iddata], (float)300, y, 0);// business                 
                  cb.ShowTextAligned(2, dataddc[161 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[163 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[165 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[167 + iddata], (float)ooders, y, 0);
                  
                  
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[169 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[171 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[173 + iddata], (float)ooders, y, 0);                  
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[175 + iddata], (float)ooders, y, 0);
                  

                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[177 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[179 + iddata], (float)ooders, y, 0);
                  // Two steps without a draw leave one empty row. The three label/value rows then
                  // fall at 392, 381 and 370.
                  y -= size * 1;
                  
                  
                  y -= size * 1;
                  // Slots 300 to 305 are shared by all five categories: a label at x = 60 (mode 0)
                  // and a value at ooders - 100 = 478 (mode 2).
                  cb.ShowTextAligned(0, dataddc[300 + iddata], 60, y, 0);
                  cb.ShowTextAligned(2, dataddc[301 + iddata], ooders- 100, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(0, dataddc[302 + iddata], 60, y, 0);
                  cb.ShowTextAligned(2, dataddc[303 + iddata], ooders - 100, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(0, dataddc[304 + iddata], 60, y, 0);
                  cb.ShowTextAligned(2, dataddc[305 + iddata], ooders - 100, y, 0);

                  y -= size * 1;
                  // After the three shared rows, the last two amounts land at 359 and 348. All
                  // five categories end on these same two rows.
                  cb.ShowTextAligned(2, dataddc[181 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[183 + iddata], (float)ooders, y, 0);
                  
               }
               // Category 2 reads only even slots, 162 to 188 in the main rows and 190 and 192 at
               // the end. Its side values come from 124, 229 and 230.
               if (jklmn == 2) { //probado
                  
                  y = 595; ;
                  ooders = 185;
                  cb.ShowTextAligned(0, "XX", ooders, y, 0);
                  y = 557 ;
                  ooders = 578;
                  cb.ShowTextAligned(2, dataddc[124 + iddata], (float)230, y, 0);
                  cb.ShowTextAligned(2, dataddc[162 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[164 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[166 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  
                  
                  cb.ShowTextAligned(2, dataddc[229 + iddata], (float) 240, y, 0);
                  cb.ShowTextAligned(2, dataddc[168 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[230 + iddata], (float)300, y, 0);
                  cb.ShowTextAligned(2, dataddc[170 + iddata], (float) ooders, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[172 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[174 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[176 + iddata], (float)ooders, y, 0);

                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[178 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[180 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[182 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[184 + iddata], (float)ooders, y, 0);

                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[186 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[188 + iddata], (float)ooders, y, 0);
                  

                  // As in the other categories, two steps without a draw leave the blank row
                  // before the shared label/value rows, which keeps them at 392, 381 and 370.
                  y -= size * 1;



                  y -= size * 1;
                  cb.ShowTextAligned(0, dataddc[300 + iddata], 60, y, 0);
                  cb.ShowTextAligned(2, dataddc[301 + iddata], ooders - 100, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(0, dataddc[302 + iddata], 60, y, 0);
                  cb.ShowTextAligned(2, dataddc[303 + iddata], ooders - 100, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(0, dataddc[304 + iddata], 60, y, 0);
                  cb.ShowTextAligned(2, dataddc[305 + iddata], ooders - 100, y, 0);

                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[190 + iddata], (float) ooders, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[192 + iddata], (float)ooders, y, 0);
                  
               }
               // Categories 3 and 4 read the same amount slots, 157 to 183 and then 185 and 187.
               // They differ only in the mark position and the side slots: 233, 234 and 235 here;
               // 114, 223 and 224 for category 4.
               if (jklmn == 3) {
                  y = 609;                  
                  ooders = 335;
                  cb.ShowTextAligned(0, "XX", ooders, y, 0);
                  y = 557;                  
                  ooders = 578;
                  cb.ShowTextAligned(2, dataddc[233 + iddata], (float)230, y, 0);                 
                  cb.ShowTextAligned(2, dataddc[157 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[159 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[161 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  
                  cb.ShowTextAligned(2, dataddc[234 + iddata], (float)240, y, 0);//business
                  cb.ShowTextAligned(2, dataddc[163 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  
                  cb.ShowTextAligned(2, dataddc[235 + iddata], (float)300, y, 0);                  
                  cb.ShowTextAligned(2, dataddc[165 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                 
                  cb.ShowTextAligned(2, dataddc[167 + iddata], (float)ooders, y, 0);
                  
                  y -= size * 1;

                  cb.ShowTextAligned(2, dataddc[169 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[171 + iddata], (float)ooders, y, 0);

                  y -= size * 1;
             
                  cb.ShowTextAligned(2, dataddc[173 + iddata], (float)ooders, y, 0);                  
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[175 + iddata], (float)ooders, y, 0);

                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[177 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  
                  cb.ShowTextAligned(2, dataddc[179 + iddata], (float)ooders, y, 0);                  
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[181 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[183 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  
                  y -= size * 1;
                  cb.ShowTextAligned(0, dataddc[300 + iddata], 60, y, 0);
                  cb.ShowTextAligned(2, dataddc[301 + iddata], ooders - 100, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(0, dataddc[302 + iddata], 60, y, 0);
                  cb.ShowTextAligned(2, dataddc[303 + iddata], ooders - 100, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(0, dataddc[304 + iddata], 60, y, 0);
                  cb.ShowTextAligned(2, dataddc[305 + iddata], ooders - 100, y, 0);
                  
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[185 + iddata], (float)ooders, y, 0);                  
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[187 + iddata], (float)ooders, y, 0);
                  
                  
                  
               }
               // Category 4 shares its side slots 223 and 224 with category 5, so changing those
               // indexes affects both.
               if (jklmn == 4) {
                  y = 595; ;
                  ooders =335;
                  cb.ShowTextAligned(0, "XX", ooders, y, 0);
                  y = 557;
                  ooders = 578;
                  cb.ShowTextAligned(2, dataddc[114 + iddata], (float)230, y, 0);
                  cb.ShowTextAligned(2, dataddc[157 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[159 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[161 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  

                  cb.ShowTextAligned(2, dataddc[223 + iddata], (float)240, y, 0);
                  cb.ShowTextAligned(2, dataddc[163 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  
                  cb.ShowTextAligned(2, dataddc[224 + iddata], (float)300, y, 0);
                  
                  cb.ShowTextAligned(2, dataddc[165 + iddata], (float) ooders, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[167 + iddata], (float)ooders, y, 0);

                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[169 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[171 + iddata], (float)ooders, y, 0);

                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[173 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[175 + iddata], (float)ooders, y, 0);

                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[177 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[179 + iddata], (float)ooders, y, 0);

                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[181 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[183 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  
                  y -= size * 1;
                  cb.ShowTextAligned(0, dataddc[300 + iddata], 60, y, 0);
                  cb.ShowTextAligned(2, dataddc[301 + iddata], ooders - 100, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(0, dataddc[302 + iddata], 60, y, 0);
                  cb.ShowTextAligned(2, dataddc[303 + iddata], ooders - 100, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(0, dataddc[304 + iddata], 60, y, 0);
                  cb.ShowTextAligned(2, dataddc[305 + iddata], ooders - 100, y, 0);

                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[185 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[187 + iddata], (float)ooders, y, 0);
                 
               }//probado p=5
               // Category 5 reads odd slots 145, 147 and 149, then switches to even slots 152 to
               // 172, skipping 150 and 151. That still gives 14 main rows, ending at y = 414 like
               // the others, and 174 and 176 close the block.
               if (jklmn == 5) {
                  y = 609;; ;
                  ooders = 477;
                  cb.ShowTextAligned(0, "XX", ooders, y, 0);
                  y = 557 ;
                  ooders = 578;
                  cb.ShowTextAligned(2, dataddc[123 + iddata], (float)230, y, 0);
                  cb.ShowTextAligned(2, dataddc[145 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[147 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[149 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  
                  cb.ShowTextAligned(2, dataddc[223 + iddata], (float)240, y, 0);
                  
                  cb.ShowTextAligned(2, dataddc[152 + iddata], (float)ooders, y, 0);
                  y -= size * 1;                 
                  cb.ShowTextAligned(2, dataddc[224 + iddata], (float)300, y, 0);
                  cb.ShowTextAligned(2, dataddc[154 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[156 + iddata], (float)ooders, y, 0);

                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[158 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[160 + iddata], (float)ooders, y, 0);

                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[162 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[164 + iddata], (float)ooders, y, 0);

                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[166 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[168 + iddata], (float)ooders, y, 0);
                  
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[170 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[172 + iddata], (float)ooders, y, 0);
                  
                  y -= size * 1;

                  
                  y -= size * 1;
                  cb.ShowTextAligned(0, dataddc[300 + iddata], 60, y, 0);
                  cb.ShowTextAligned(2, dataddc[301 + iddata], ooders - 100, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(0, dataddc[302 + iddata], 60, y, 0);
                  cb.ShowTextAligned(2, dataddc[303 + iddata], ooders - 100, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(0, dataddc[304 + iddata], 60, y, 0);
                  cb.ShowTextAligned(2, dataddc[305 + iddata], ooders - 100, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[174 + iddata], (float)ooders, y, 0);
                  y -= size * 1;
                  cb.ShowTextAligned(2, dataddc[176 + iddata], (float)ooders, y, 0);
                  
               }
               

               
               // The yes/no section starts at y = 299. ooderp keeps the left column at x = 521,
               // and each row resets to it before stepping right to the second column.
               y = 299;               
               ooders =521;
               


               float ooderp = ooders;
               // A mark is drawn only when the slot is exactly "1". Other text, such as "true",
               // "X" or " 1", leaves the box empty.
               if (dataddc[290 + iddata] == "1") {
                  // The first pair is drawn 10 points below y, at 289. Its second column is 42
                  // points right (563), while every later pair uses 44.
                  cb.ShowTextAligned(0, "XX", ooders, y - 10, 0);
               }
               ooders = ooders + 42;
               if (tIp == 1) {
                  ooders =ooders - 0;
                  y =y+0;
               }if (dataddc[291 + iddata] == "1") {
                  cb.ShowTextAligned(0, "XX", ooders, y - 10, 0);
               }
               // 11 × 2.9 = 31.9, so the second pair (292/293) sits at y = 267.1, at x 521 and
               // 565.
               y =y- (size * (float)2.9);
               ooders = ooderp;


               if (dataddc[292 + iddata] == "1") {
                  cb.ShowTextAligned(0, "XX", ooders, y, 0);
               }
               ooders =ooders+44;
               if (tIp == 1) {
                  ooders =ooders - 0;
                  y =y+0;
               }
               if (dataddc[293 + iddata] == "1") {
                  cb.ShowTextAligned(0, "XX", ooders, y, 0);
               }
               
               					
               ooders = ooderp;
               // 11 × 2.8 = 30.8 puts the three-way row at y = 236.3. Slots 294, 295 and 296 mark
               // x 67, 168 and 269, and slot 297 is free text at x 310.
               y =y - (size * (float)2.8);         
							if (dataddc[294 + iddata] == "1") {
									cb.ShowTextAligned(0, "XX", coderx, y, 0);
							}
							if (dataddc[295 + iddata] == "1") {
									cb.ShowTextAligned(0, "XX", ooderx, y, 0);
							}
							if (dataddc[296 + iddata] == "1") {
									cb.ShowTextAligned(0, "XX", ooderx + 101, y, 0);
							}                     
							cb.ShowTextAligned(0, dataddc[297 + iddata], 310, y, 0);            

               ooders = ooderp;
               // This step is only 8.91 points, so the 298/299 pair sits close under the three-way
               // row, at y = 227.39.
               y =y - (size * (float) 0.81);
               if (dataddc[298 + iddata] == "1") {
                  cb.ShowTextAligned(0, "XX", ooders, y, 0);
               }
               ooders =ooders+44;
               if (tIp == 1) {
                  ooders =ooders - 0;
                  y =y+0;
               }
               if (dataddc[299 + iddata] == "1") {
                  cb.ShowTextAligned(0, "XX", ooders, y, 0);
               }

               ooders = ooderp;
               y = y - (size * (float) 1);
               // The slot numbers jump from 299 to 306 because 300 to 305 are the shared
               // label/value rows used in the amount section. This pair is at y = 216.39.
               if (dataddc[306 + iddata] == "1") {
                  cb.ShowTextAligned(0, "XX", ooders, y, 0);
               }
               ooders =ooders+44;
               if (tIp == 1) {
                  ooders =ooders - 0;
                  y =y+0;
               }
               if (dataddc[307 + iddata] == "1") {
                  cb.ShowTextAligned(0, "XX", ooders, y, 0);
               }


               ooders = ooderp;
               // A 66-point gap puts the 308/309 pair at y = 150.39. The next pairs follow at
               // 133.89 (310/311) and 111.89 (312/313).
               y = y - (size * (float) 6.0);
               if (dataddc[308+ iddata] == "1") {
                  cb.ShowTextAligned(0, "XX", ooders, y, 0);
               }
               ooders =ooders+44;
               if (tIp == 1) {
                  ooders =ooders - 0;
                  y =y+0;
               }
               if (dataddc[309 + iddata] == "1") {
                  cb.ShowTextAligned(0, "XX", ooders, y, 0);
               }
               ooders = ooderp;
               y = y - (size * (float)1.5);
               if (dataddc[310 + iddata] == "1") {
                  cb.ShowTextAligned(0, "XX", ooders, y, 0);
               }
               ooders =ooders+44;
               if (tIp == 1) {
                  ooders =ooders - 0;
                  y =y+0;
               }
               if (dataddc[311 + iddata] == "1") {
                  cb.ShowTextAligned(0, "XX", ooders, y, 0);
               }

               
               ooders = ooderp;
               y = y - (size * (float)2.0);
               if (dataddc[312 + iddata] == "1") {
                  cb.ShowTextAligned(0, "XX", ooders, y, 0);
               }
               ooders =ooders+44;
               if (tIp == 1) {
                  ooders =ooders - 0;
                  y =y+0;
               }
               if (dataddc[313 + iddata] == "1") {
                  cb.ShowTextAligned(0, "XX", ooders, y, 0);
               }
               ooders = ooderp;
               // 11 × 3.7 = 40.7 puts the last pair, 314/315, at y = 71.19.
               y = y - (size * (float)3.7);
               if (dataddc[314 + iddata] == "1") {
                  cb.ShowTextAligned(0, "XX", ooders, y, 0);
               }
               ooders =ooders+44;
               if (tIp == 1) {
                  ooders =ooders - 0;
                  y =y+0;
               }
               if (dataddc[315 + iddata] == "1") {
                  cb.ShowTextAligned(0, "XX", ooders, y, 0);
               }
            }

            // Stamps are drawn whether or not basio suppressed the data.
            cb.SetFontAndSize(bf, 6);
            // EfileConfirmado == 2 draws the text rotated 90 degrees at (300, 652) and a
            // confirmation number at (40, 20). The second page places the number at (40, 40).
            if (ef.EfileConfirmado == 2){
               cb.SetFontAndSize(bf, 17);
               cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 300, 652, 90);
               cb.SetFontAndSize(bf, 7);
               cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 40, 20, 0);
            }

            // This set and the one guarded by datasalidasyactivado && EfileConfirmado == 0 never
            // both appear, because one needs the flag false and the other needs it true. The
            // Borrador set is independent, and its lines sit 20 to 30 points lower, so it can
            // appear alongside either one without overlapping.
            if (!datasalidasyactivado){
               cb.SetFontAndSize(bf, 15);
               cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 652, 0);
               cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 500, 0);
               cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 400, 0);
               cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 252, 0);
               cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 100, 0);
            }
            if (Borrador)
            {
               cb.SetFontAndSize(bf, 15);
               cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 622, 0);
               cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 480, 0);
               cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 380, 0);
               cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 232, 0);
               cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 80, 0);
            }
            // With EfileConfirmado == 1, neither the confirmation stamp nor this set is drawn.
            if (datasalidasyactivado && (ef.EfileConfirmado == 0)){
               cb.SetFontAndSize(bf, 15);
               cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 652, 0);
               cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 500, 0);
               cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 400, 0);
               cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 252, 0);
               cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 100, 0);
            }
            // The text block is closed before the next NewPage, so the page ends outside a
            // BeginText/EndText pair.
            cb.EndText();
            document.NewPage();
			   // i becomes 29, the page right after the first template.
			   i = pagenum++;
            PdfImportedPage page1 = writer.GetImportedPage(reader, i);
			   cb.AddTemplate(page1, 0, 0);
            // The second page repeats the joined name line at (80, 772) in size 6, only when basio
            // is false.
            x = 80;
            y = 772;
            
            cb.BeginText();
            if (!basio){
               cb.SetFontAndSize(bf, 6);
               cb.ShowTextAligned(0,heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29]
                  ,x, y, 0);
               cb.SetFontAndSize(bf, 7);
               y = 730;
               x = 510;
               // Slots 316, 317 and 318 are stacked at x = 50, at y = 730, 719 and 708.
               cb.ShowTextAligned(0, dataddc[316 + iddata], 50, y, 0);
               y -= size * (float)1;
               cb.ShowTextAligned(0, dataddc[317 + iddata], 50, y, 0);
               y -= size * (float)1;
               cb.ShowTextAligned(0, dataddc[318 + iddata], 50, y, 0);

               // The yes/no columns reuse x = 521 and 565 from the first page. Tracing the rows:
               // 708 - 12.1 = 695.9, so the marks for 319 and 320 sit 3 points lower, at 692.9.
               float xOfsett = 521;
               x = xOfsett;
               y -= size * (float)1.1;
               if (dataddc[319 + iddata] == "1") {
                  cb.ShowTextAligned(0, "XX", x, y - 3, 0);
               }
               x =x+44;
               if (tIp == 1) {
                  x =x - 0;
                  y =y+0;
               }
               if (dataddc[320 + iddata] == "1") {
                  cb.ShowTextAligned(0, "XX", x, y - 3, 0);
               }
               x = xOfsett;
               // 11 × 2.4 = 26.4 moves the second pair (321/322) to y = 669.5, with its marks
               // drawn at 666.5.
               y = y - (size * (float)2.4);
               if (dataddc[321 + iddata] == "1") {
                  cb.ShowTextAligned(0, "XX", x, y - 3, 0);
               }

               x =x+44;
               if (tIp == 1) {
                  x =x - 0;
                  y =y+0;
               }
               if (dataddc[322 + iddata] == "1") {
                  cb.ShowTextAligned(0, "XX", x, y - 3, 0);
               }

               // dataddc[323] goes at (50, 225). Slots 324 and 325 share y = 176, at x 120 and x
               // 370.
               x = 50;
               y = 225;
               cb.ShowTextAligned(0, dataddc[323 + iddata], x, y, 0);

               y = y - 49;
               x = x + 70;
               cb.ShowTextAligned(0, dataddc[324 + iddata], x, y, 0);
               x = x + 250;
               if (tIp == 1) {
                  x =x - 0;
                  y =y+0;
               }
               cb.ShowTextAligned(0, dataddc[325 + iddata], x, y, 0);
            }

            // The stamps repeat the first page's logic, so the same flags produce the same marks
            // on both pages, except for the confirmation number's height.
            cb.SetFontAndSize(bf, 6);
            if (ef.EfileConfirmado == 2){
               cb.SetFontAndSize(bf, 17);
               cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 300, 652, 90);
               cb.SetFontAndSize(bf, 7);
               cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 40, 40, 0);
            }
            if (!datasalidasyactivado){
               cb.SetFontAndSize(bf, 15);
               cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 652, 0);
               cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 500, 0);
               cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 400, 0);
               cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 252, 0);
               cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR", 500, 100, 0);
            }
            if (Borrador)
            {
               cb.SetFontAndSize(bf, 15);
               cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 622, 0);
               cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 480, 0);
               cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 380, 0);
               cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 232, 0);
               cb.ShowTextAligned(2, "BORRADOR   BORRADOR   BORRADOR", 500, 80, 0);
            }
            if (datasalidasyactivado && (ef.EfileConfirmado == 0)){
               cb.SetFontAndSize(bf, 15);
               cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 652, 0);
               cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 500, 0);
               cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 400, 0);
               cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 252, 0);
               cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA", 500, 100, 0);
            }
            cb.EndText();
		}//try
      catch (Exception e)
      {
         // The exception message is passed on with a fixed suffix. The same document is then
         // returned, so the return value does not tell the caller that drawing stopped early.
         c.trampa(1, e.Message + ".errror  creando d1");
         return document;
      }
      // On success, the returned document has both annex pages added after the writer's current
      // page.
      return document;
   }
   } // clas
} // ns
