/*
 * Fills a PDF form by laying text over a page template that is read from a resource embedded in
 * the assembly. Callers set the properties first: TipoPlanilla, Vercionestudiantyl and
 * Direcion_Generar_pdf. Then they call mensualidad with two string arrays, heding and datas.
 * mensualidad copies the template's first page into a new document written under
 * Direcion_Generar_pdf. It prints array entries at fixed page coordinates and records the output
 * path in pdf_generado. It returns true when the file is written, or false after any exception,
 * once the error message has been passed to trampa.
 */
using System;
using System.IO;
using System.Windows.Forms;
using iTextSharp.text;
using iTextSharp.text.xml;
using iTextSharp.text.pdf;

namespace GarveMex
{
    public class Classpdfsaletax
    {
        private string servr="";
        private bool valbool;
        private bool valff;
        private string valbool81;
        private string valbool82;
        private string clien = "";
        private string pdfgenerado;
        private string direciongenerarpdf = "";
        private bool valbool85;
          automlib.Clasedata dt= new automlib.Clasedata();
        private string[] ban = new string[100];
        private int tipoplanilla;

        public Classpdfsaletax()
        {
              }
        
        // la direccion del servidor.
        public string Servidor
        {
            get { return servr; }
            set { servr = value; }
        }

        //Datas de salida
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

        //Datas de salida
        public string Eileconfirmacionnum
        {
            // The getter adds a label in front of the stored value, so reading it does not give
            // back what was set. Setting "123" reads back as "NUMERO DE CONFIRMACION 123".
            get { return "NUMERO DE CONFIRMACION " + valbool81; }
            set { valbool81 = value; }
        }

        public string EFFechaHoradeRadicacion
        {
            // Like Eileconfirmacionnum, the stored value is read back with text before and after
            // it, not on its own.
            get { return "submission date:" + valbool82 + " FIRMADA ELECTRONICAMENTE"; }
            set { valbool82 = value; }
        }

        //clientid
        public string Clientid
        {
            get { return clien; }
            set { clien = value; }
        }

        public string pdf_generado
        {
            get { return pdfgenerado; }
            set { pdfgenerado = value; }
        }

        // la direccion para generar el pdf.
        public string Direcion_Generar_pdf
        {
            get { return direciongenerarpdf; }
            set { direciongenerarpdf = value; }
        }

        // confirmacion de efile pdf
        public bool EfileConfirmado
        {
            get { return valbool85; }
            set { valbool85 = value; }
        }

        /// <summary>
        /// The array itself is handed out and replaced, so changes made by a caller to the returned
        /// array change this object's data. It starts with 100 null slots.
        /// </summary>
        public string[] Bdatas
        {
            get { return ban; }
            set { ban = value; }
        }

        /// <summary>
        /// mensualidad acts only on 1 and 2, which choose which heding entries fill the name and
        /// occupation lines. Any other value leaves those two spots blank.
        /// </summary>
        public int TipoPlanilla
        {
            get { return tipoplanilla; }
            set { tipoplanilla = value; }
        }


        /// <summary>
        /// datas needs at least 67 entries because index 66 is read. heding needs index 37 when
        /// TipoPlanilla is 2, or index 29 when it is 1. A missing index, or a null entry that is
        /// split, throws, and the call returns false. Direcion_Generar_pdf is joined straight to
        /// the file name, so it must end with a path separator. An existing file at that path is
        /// overwritten.
        /// </summary>
        public bool mensualidad(String[] heding,String[] datas)
        {
            
            // Declared outside the try so the catch block can close the file if writing fails
            // partway.
            System.IO.FileStream salida = null;
            try
            {
               System.Reflection.Assembly cp = System.Reflection.Assembly.GetExecutingAssembly();
                
            
               int nump=1;
               
               string arcp = "GarveMex.pdf.PRO_SPANISH_2915_A.pdf";
               PdfReader reade = new PdfReader(cp.GetManifestResourceStream(arcp));
              int num= reade.NumberOfPages;
              // The new document takes the template's first-page size, so the fixed coordinates
              // below line up with the template's fields.
              iTextSharp.text.Rectangle pa = reade.GetPageSize(nump);
              float anchura = pa.Width;
              float altura = pa.Height;

              float anchu = anchura;
              float alto = altura;

              automlib.Cautom ido = new automlib.Cautom();

              float anch = anchu;
              float altu = alto;

              // Base row spacing in points. Fields further down the page are placed by subtracting
              // multiples of it from the current y.
              float diereal = 12.1F;
              // Set before the file is created, so it holds the path even when the call later
              // fails.
              pdf_generado = Direcion_Generar_pdf + "Mensualivu.pdf";

              Document doc = new Document(pa, 50, 50, 50, 50);
          
             
              // step 2
              PdfWriter writer = PdfWriter.GetInstance(doc, salida = new System.IO.FileStream(pdf_generado, System.IO.FileMode.Create));
            
              // step 3
              doc.Open();
              
              // DirectContent draws at absolute coordinates with the origin at the bottom-left, so
              // document margins have no effect on placement.
              PdfContentByte cb = writer.DirectContent;
              BaseFont bf = BaseFont.CreateFont(BaseFont.HELVETICA, BaseFont.CP1252, BaseFont.NOT_EMBEDDED);

              float[] fl = { 170, 80, 145, 67, 67, 67, 67, 67, 67 };

              anch = anchu;
              altu = alto;


              diereal = 12.1F;

              #region tctctcctdt

              doc.NewPage();

              // The template page is stamped at 0,0 underneath everything drawn after it, so the
              // values appear on the form image.
              PdfImportedPage page = writer.GetImportedPage(reade, nump);

              cb.AddTemplate(page, 0, 0);

              #region forma unida, sobre hojas estandar
              // Every ShowTextAligned call below must stay between BeginText and EndText.
              cb.BeginText();
              cb.SetFontAndSize(bf, 9);


              #region ido

              float porx = 85;
              float pory = 717;

              // Splits on '-' and prints the first two parts 110 points apart. For "12-3456789",
              // "12" goes at x 85 and "3456789" at x 195. Any further parts are dropped. With no
              // hyphen, the whole value prints at x 85.
              string[] ed = datas[1].Split('-');

              if (ed.Length > 0)
              {
                  cb.ShowTextAligned(0, ed[0], porx, pory, 0);

                  if (ed.Length > 1)
                  {
                      cb.ShowTextAligned(0, ed[1], porx + 110, pory, 0);
                  }
              }
           

                #endregion ido
                
                #region tipoplanilla

              pory = 690;
              porx = 41;
              // The two checks are independent, and only one of them can match a given
              // TipoPlanilla.
              if (TipoPlanilla == 2)
                  {
                      cb.ShowTextAligned(0, heding[10], porx, pory, 0);

                  }
              if (TipoPlanilla == 1)
                  {

                      cb.ShowTextAligned(0, heding[28], porx, pory, 0);

                  }
              
                cb.ShowTextAligned(0, datas[41], porx+210, pory, 0);
                #endregion tipoplanilla
                
                #region firman y ocupacion

              pory = 659;
              porx = 34;
              if (TipoPlanilla == 2)
              {

                  // Values longer than 25 characters drop to 7 point so they fit the box. The size
                  // goes back to 9 point after this block.
                  if (heding[37].Length > 25)
                  {
                      cb.SetFontAndSize(bf, 7);
                  }

                  cb.ShowTextAligned(0, heding[37], porx, pory, 0);

              }
              if (TipoPlanilla == 1)
              {
                  
                  // The four entries are joined on one line with two spaces between each.
                  cb.ShowTextAligned(0, heding[24] +"  "+heding[23] + "  "+heding[22]+"  "+
                  heding[29],porx, pory, 0);
              }

              cb.SetFontAndSize(bf, 9);
              #endregion firman y ocupacion
          
    
                #region misaleniuos

              pory = 747;
              porx = 312;

              cb.ShowTextAligned(0, datas[56], porx, pory, 0);
              cb.ShowTextAligned(0, datas[55], porx + 35, pory, 0);


              porx = 428;


              // Only the exact string "1" draws a mark. Alignment 2 right-aligns the "X" on the
              // given x, and 0 left-aligns.
              if (datas[60]=="1")
              {
                 cb.ShowTextAligned(2,"X", porx, pory+5, 0);
              }

              if (datas[61] == "1")
              {
                  cb.ShowTextAligned(2, "X", porx + 82, pory + 13, 0);
              }


              #endregion misaleniuos

                #region impuestoingresos

                pory =633;
                porx = 90;


                cb.ShowTextAligned(0,datas[4], porx, pory, 0);

                porx = porx + 200;
                // The right-aligned column runs at x 290 and steps down by multiples of 12.1. For
                // example, datas[5] prints at 633 - 36.3 = 596.7, datas[6] at 560.4, and datas[7]
                // at 542.25.
                pory = pory - (diereal * 3);


                cb.ShowTextAligned(2, datas[5], porx, pory, 0);

                pory = pory - (diereal * 3);
                cb.ShowTextAligned(2,datas[6], porx, pory, 0);

                pory = pory - (diereal * 1.5F);
                cb.ShowTextAligned(2, datas[7] , porx, pory, 0);

                pory = pory - (diereal * 1.7F);
                cb.ShowTextAligned(2, datas[8] , porx, pory, 0);

                pory = pory - (diereal * 2.9F);
                cb.ShowTextAligned(2,datas[9] , porx, pory, 0);

                pory = pory - (diereal * 1.8F);
                cb.ShowTextAligned(2, datas[10], porx, pory, 0);

                pory = pory - (diereal * 1.8F);
                cb.ShowTextAligned(2, datas[11], porx, pory, 0);

                pory = pory - (diereal * 1.8F);
                cb.ShowTextAligned(2, datas[12], porx, pory, 0);
                
                pory = pory - (diereal * 1.8F);
                cb.ShowTextAligned(2, datas[13] , porx, pory, 0);

                // datas[18] through datas[14] print in descending index order, from top to bottom.
                pory = pory - (diereal * 3);
                cb.ShowTextAligned(2, datas[18] , porx, pory, 0);

                pory = pory - (diereal * 1.8F);
                cb.ShowTextAligned(2, datas[17], porx, pory, 0);

                pory = pory - (diereal * 1.8F);
                cb.ShowTextAligned(2, datas[16], porx, pory, 0);

                pory = pory - (diereal * 1.8F);
                cb.ShowTextAligned(2, datas[15], porx, pory, 0);

                pory = pory - (diereal * 1.8F);
                cb.ShowTextAligned(2, datas[14], porx, pory, 0);

                // Spacing becomes 13.3 for the second column and stays at 13.3 for every later
                // section. Each 1.8 step is therefore 23.94 points, so datas[20] lands at 725 -
                // 23.94 = 701.06.
                diereal = diereal + 1.2F;

                pory = 725;
                porx =570;


                cb.ShowTextAligned(2, datas[19], porx, pory, 0);
                
                pory = pory - (diereal * 1.8F);
                cb.ShowTextAligned(2, datas[20], porx, pory, 0);


                pory = pory - (diereal * 1.8F);
                cb.ShowTextAligned(2, datas[21] , porx, pory, 0);

                pory = pory - (diereal * 1.8F);
                cb.ShowTextAligned(2, datas[22] , porx, pory, 0);

                pory = pory - (diereal * 1.8F);
                cb.ShowTextAligned(2, datas[23], porx, pory, 0);

                pory = pory - (diereal * 1.8F);
                cb.ShowTextAligned(2, datas[24] , porx, pory, 0);

                pory = pory - (diereal * 1.8F);
                cb.ShowTextAligned(2, datas[25] , porx, pory, 0);

                pory = pory - (diereal * 1.8F);
                cb.ShowTextAligned(2, datas[26] , porx, pory, 0);

                pory = pory - (diereal * 1.8F);
                cb.ShowTextAligned(2, datas[27] , porx, pory, 0);

                pory = pory - (diereal * 1.8F);
                cb.ShowTextAligned(2, datas[28] , porx, pory, 0);

                pory = pory - (diereal * 1.8F);
                cb.ShowTextAligned(2, datas[29] , porx, pory, 0);

                pory = pory - (diereal * 1.7F);
                cb.ShowTextAligned(2,datas[30] , porx, pory, 0);





#endregion impuestoingresos
            #region complementarios


                porx = 315;
                pory = 380;
                cb.ShowTextAligned(0,datas[31] , porx, pory, 0);

                cb.ShowTextAligned(0,datas[32] , porx + 131, pory, 0);
                // With spacing at 13.3, this moves down 29.26 points to y 350.74.
                pory = pory - (diereal * 2.2F);
                porx = porx + 131;

                // Splits on '/' and prints up to three parts at offsets 0, 32 and 60 from x 446.
                // For "3/7/9", the parts print at 446, 478 and 506. Missing parts are skipped.
                ed = datas[33].Split('/');

                if (ed.Length > 0)
                {
                    cb.ShowTextAligned(0, ed[0], porx, pory, 0);

                    if (ed.Length > 1)
                    {
                        cb.ShowTextAligned(0, ed[1], porx + 32, pory, 0);
                    }


                    if (ed.Length > 2)
                    {
                        cb.ShowTextAligned(0, ed[2], porx + 60, pory, 0);
                    }
                
                }

                
                porx = 43;
                pory = 235;

                // The three boxes are checked independently, so more than one can be marked.
                if (datas[64]=="1")
                {
                    cb.ShowTextAligned(2, "X", porx, pory, 0);
                }


                if (datas[65] == "1")
                {
                    cb.ShowTextAligned(2, "X", porx + 53, pory, 0);
                }
                if (datas[66] == "1")
                {
                    cb.ShowTextAligned(2, "X", porx + 131, pory, 0);
                }
                // Raised 4 points to sit on the baseline of the text beside the checkboxes.
                cb.ShowTextAligned(0, datas[34], porx+220, pory+4, 0);
                cb.ShowTextAligned(0, datas[35], porx + 360, pory + 4, 0);

                pory = pory - (diereal * 2.6F);


                cb.ShowTextAligned(0, datas[38], porx, pory, 0);
                cb.ShowTextAligned(0, datas[37], porx + 301, pory, 0);


                // Moves x to 443, where the second '/'-split value's parts print at 443, 475 and
                // 503.
                porx = porx + 400;
                ed = datas[36].Split('/');

                if (ed.Length > 0)
                {

                    cb.ShowTextAligned(0, ed[0], porx, pory, 0);

                    if (ed.Length > 1)
                    {

                        cb.ShowTextAligned(0, ed[1], porx + 32, pory, 0);
                    }


                    if (ed.Length > 2)
                    {
                        cb.ShowTextAligned(0, ed[2], porx + 60, pory, 0);
                    }
                }

                // The last block starts again at the left edge, x 43, lower on the page.
                porx = 43;
                pory = 158;



                cb.ShowTextAligned(0,datas[39] , porx, pory, 0);
                pory = pory - (diereal * 1.9F);
                cb.ShowTextAligned(0, datas[40], porx, pory, 0);

                pory = pory - (diereal * 2);
                cb.ShowTextAligned(0, datas[41] , porx, pory, 0);
                cb.ShowTextAligned(0, datas[42] , porx + 224, pory, 0);
                cb.ShowTextAligned(0, datas[43] , porx + 270, pory, 0);

                pory = pory - (diereal * 2.1F);
                cb.ShowTextAligned(0,datas[46] , porx, pory, 0);

                cb.ShowTextAligned(0, datas[45] , porx + 160, pory, 0);
                cb.ShowTextAligned(0, datas[44] , porx + 245, pory, 0);


                pory = pory - (diereal * 1.7F);
                // The final line is indented 15 points from the lines above it.
                porx = porx + 15;
                cb.ShowTextAligned(0, datas[47], porx, pory,0);

#endregion complementarios

            #endregion forma unida, sobre hojas estandar
              

           
              // When set, this also sets datasalidasyactivado. It then draws two 17-point lines
              // rotated 90 degrees, at x width-420 and width-220, near the top of the page.
              if (Vercionestudiantyl)
              {
                  datasalidasyactivado = true;
                  cb.SetFontAndSize(bf, 17);
                  cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", anchu-420, alto-52,90);
                  cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", anchu-220, alto-52,90);
              }


              if (!datasalidasyactivado)
              {
                cb.SetFontAndSize(bf, 170);                
              }
            
                #endregion tctctcctdt
              
            // EndText closes the text block opened at the start. doc.Close then finishes the PDF
            // and writes it through the writer.
            cb.EndText();
            doc.Close();
                 return true;
            }

                catch (Exception e)
                    {
                    // The message goes to trampa with code 1. The stream is then closed so the
                    // output file is not left open.
                    new automlib.Cautom().trampa(1, e.Message);
                    if (salida != null) salida.Close();

                }

                // Reached only when the catch block has run.
                return false;

        }
    }

}
