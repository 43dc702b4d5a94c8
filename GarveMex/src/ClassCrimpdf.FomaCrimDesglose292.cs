/*
 * Fills page 2 of an embedded PDF form template with header identifiers and a table of figures,
 * and writes the result as AnejoCrim292p.pdf under Direcion_Generar_pdf. It first strips separator
 * characters from both input arrays, in place. It then picks a template by tIp, copies its second
 * page as the background and draws every value at fixed offsets from that page's right and top
 * edges. The instance fields shape the output: TipoPlanilla chooses the header values,
 * DataTopr[48] adds one footer value, and Vercionestudiantyl and datasalidasyactivado decide the
 * watermarks. Any exception is logged through Cautom.trampa and the method returns false;
 * otherwise it returns true once the document is closed.
 */
using System;
using System.Drawing;
using System.IO;
using System.Reflection;
using iTextSharp.text.pdf;
using iTextSharp.text;
using automlib;

namespace GarveMex
{
    /// <summary>
    /// CLASE PARA IMCRSIMIR EN DISTINTOS FORMATOS291
    /// </summary>
    public partial class ClassCrimpdf
    {

        #region [*** METODOS PARA CONSTURIR PDF, declaracion(291p),cuadranetes desglozan las declaraciones. ***]

        /// <summary>
        /// CONSTRUYE EL DESGLOSE DE LA PLANILLA AS-29.2
        /// </summary>
        /// <param name="datas">ARRAY PARA ESCRIBIR EN EL RECIBO</param>
        /// <param name="heding">CONTIEN LOS NUEROS DE RIF NUMERICOS</param>
        /// <param name="tIp">TIPO DE PDF GENERA</param>
        /// <returns></returns>
        public bool FomaCrimdesglose292( string[] datas, string[] heding, int tIp)
        {
            // Declared outside the try so the catch block can close the output file if it was
            // already created when the error happened.
            FileStream salida = null;
            try
            {
               


                //SENA LISTO '''PAS 29-1 desglose,2.918_desgloze/

                //**********ELIMINA EL PUNTO EL GUION COMA********//
                for (int i = 0; i < datas.Length; i++)
                {
                    // Removes backslashes and slashes from every datas entry in place, so the
                    // caller's array is changed as well. A null entry throws here, and the method
                    // returns false through the catch.
                    datas[i] = datas[i].Replace("\\", "");
                    datas[i] = datas[i].Replace("/", "");
                }

                // Header values also lose hyphens, dots and commas, leaving only the characters
                // that are later drawn one per box; for example "J-12.345,6" becomes "J123456".
                for (int i = 0; i < heding.Length; i++)
                {
                    heding[i] = heding[i].Replace("\\", "");
                    heding[i] = heding[i].Replace("/", "");
                    heding[i] = heding[i].Replace("-", "");
                    heding[i] = heding[i].Replace(".", "");
                    heding[i] = heding[i].Replace(",", "");
                }

                //*******FIN CAMBIOS**********************//

                Assembly asm = Assembly.GetExecutingAssembly();
                // Default embedded template. A tIp of 1 selects the other resource; any other
                // value keeps this one.
                string ruta = "GarveMex.crim.AS-29.2_Desglosede.pdf";
                if (tIp == 1)
                {
                    //DUTS CRIM EN INGLES
                    ruta = "GarveMex.crim.AS-29.2-I_Breakdownof.pdf";
                }
                // The template is read from the assembly's embedded resources, so the name must
                // match the embedded resource path exactly, including the namespace prefix.
                Stream fs = asm.GetManifestResourceStream(ruta);
                PdfReader cent = new PdfReader(fs);

                int totalpaginas = cent.NumberOfPages;
                // Page 2 of the template supplies both the background and the size of the output
                // page.
                iTextSharp.text.Rectangle rectPagina = cent.GetPageSize(2);
                // The names are crossed: AltoPg holds the page width and is the horizontal base,
                // and AnchoPg holds the height and is the vertical base. xc and yc copy them.
                // Every position below is therefore an offset from the right edge or from the top.
                float AltoPg = rectPagina.Width;
                float AnchoPg = rectPagina.Height;
                float xc = AltoPg;
                float yc = AnchoPg;
                Cautom AUTOM = new Cautom();

                //SENA LISTO '''PAS 29-1 desglose,2.918_desgloze/
                float x = xc;
                float y = yc;
                // yLine is the table row pitch and is reduced to 11.7 further down; xLine is the
                // spacing of the single-character boxes.
                float yLine = 13;
                float yini = yc;
                float xini = xc;
                float xLine = 13.9f;
                //******************************************//
                pdf_generado = this.Direcion_Generar_pdf + "AnejoCrim292p.pdf";
                // The 50-point margins have no effect on placement, because all content is drawn
                // at absolute positions on the direct content layer.
                var documento = new Document(rectPagina, 50, 50, 50, 50);
                // FileMode.Create replaces any earlier file with the same name. The stream is also
                // kept in salida so the catch can close it.
                var escritor = PdfWriter.GetInstance(documento, salida = new FileStream(pdf_generado, FileMode.Create));
                documento.Open();
                var cb = escritor.DirectContent;
                documento.NewPage();
                // Page 2 of the template is stamped at the origin as the background, so all text
                // drawn afterwards lands on top of the form.
                PdfImportedPage pagina = escritor.GetImportedPage(cent, 2);
                cb.AddTemplate(pagina, 0, 0);
                
                // The main font is embedded with CP1252 encoding. ft1 (Courier) is used only for
                // the student watermark further down.
                var fuente = BaseFont.CreateFont("TributaLib.TributaLib.text.pdf.fonts.ARIAL.ttf", BaseFont.CP1252, BaseFont.EMBEDDED);
                BaseFont ft1 = BaseFont.CreateFont("Courier", BaseFont.CP1250, BaseFont.NOT_EMBEDDED);
                cb.SetFontAndSize(fuente, 11);



                // Every ShowTextAligned call up to EndText belongs to this text block. Alignment 0
                // is left and 2 is right, so amounts end at their x instead of starting there.
                cb.BeginText();
                
                //**** RIF PROVEEDOR *******
                if (TipoPlanilla == 2)
                {
                    // TipoPlanilla 2 prints heding[37] alone, and TipoPlanilla 1 prints
                    // heding[24], [23], [22] and [29] joined by two spaces. Both start 550 points
                    // left of the right edge and 10 below the top. Any other value leaves this
                    // spot empty.
                    cb.ShowTextAligned(0, heding[37], AltoPg - 550, AnchoPg - 10, 0);
                }
                if (TipoPlanilla == 1)
                {
                    cb.ShowTextAligned(0, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29], AltoPg - 550, AnchoPg - 10, 0);
                }
                //**** RIF PROVEEDOR *******


                //**** MUNICIPIO *******
                int pisonumerico = 10;
                // Chooses which heding entry fills the nine boxes: index 28 for TipoPlanilla 1,
                // and index 10 for every other value, including 2.
                if (TipoPlanilla == 1)
                {
                    pisonumerico = 28; //DEL ZULIA
                }
                else
                {
                    if (TipoPlanilla == 2)
                    {
                        pisonumerico = 10; //SENIAT
                    }
                }

                // The boxes are filled from the right. Each check draws one character counted from
                // the end, so a short value leaves the leading boxes blank and a value longer than
                // nine shows only its last nine. For "12345", the checks for the first four boxes
                // fail, and '1' to '5' land in boxes five to nine. An empty value passes no check,
                // so every box stays blank.
                x = AltoPg - 166.5f;
                y = AnchoPg - 38;
                if (heding[pisonumerico].Length > 8)
                {
                    cb.ShowTextAligned(0, heding[pisonumerico].Substring(heding[pisonumerico].Length - 9, 1), x, y, 0);
                }
                // Boxes step 13.9 points, with a double step after the third and fifth boxes.
                // Measured from the first box x0, they sit at x0, +13.9, +27.8, +55.6, +69.5,
                // +97.3, +111.2, +125.1 and +139.
                x = x + xLine;
                if (heding[pisonumerico].Length > 7)
                {
                    cb.ShowTextAligned(0, heding[pisonumerico].Substring(heding[pisonumerico].Length - 8, 1), x, y, 0);
                }
                x = x + xLine;
                if (heding[pisonumerico].Length > 6)
                {
                    cb.ShowTextAligned(0, heding[pisonumerico].Substring(heding[pisonumerico].Length - 7, 1), x, y, 0);
                }
                x = x + (xLine * 2);
                if (heding[pisonumerico].Length > 5)
                {
                    cb.ShowTextAligned(0, heding[pisonumerico].Substring(heding[pisonumerico].Length - 6, 1), x, y, 0);
                }
                x = x + xLine;
                if (heding[pisonumerico].Length > 4)
                {
                    cb.ShowTextAligned(0, heding[pisonumerico].Substring(heding[pisonumerico].Length - 5, 1), x, y, 0);
                }
                x = x + (xLine * 2);
                if (heding[pisonumerico].Length > 3)
                {
                    cb.ShowTextAligned(0, heding[pisonumerico].Substring(heding[pisonumerico].Length - 4, 1), x, y, 0);
                }
                x = x + xLine;
                if (heding[pisonumerico].Length > 2)
                {
                    cb.ShowTextAligned(0, heding[pisonumerico].Substring(heding[pisonumerico].Length - 3, 1), x, y, 0);
                }
                x = x + xLine;
                if (heding[pisonumerico].Length > 1)
                {
                    cb.ShowTextAligned(0, heding[pisonumerico].Substring(heding[pisonumerico].Length - 2, 1), x, y, 0);
                }
                x = x + xLine;
                if (heding[pisonumerico].Length != 0)
                {
                    cb.ShowTextAligned(0, heding[pisonumerico].Substring(heding[pisonumerico].Length - 1, 1), x, y, 0);
                }
                //**** MUNICIPIO *******


                
                x = AltoPg - 264f;
                y = AnchoPg - 103f;


                // After this step, the first amount column ends 234.5 points left of the right
                // edge (264 - 29.5). The first row sits 104 points below the top (103 plus the
                // one-point decrement).
                y--;
                x = x + 29.5f;


                // salto[1] holds the right edge of the first column, and salto[2] to salto[4] hold
                // the 72-point step to each following column. The four amounts in a row therefore
                // end at salto[1], +72, +144 and +216.
                float[] salto = new float[10];

                salto[1] = x;
                salto[2] = 72;
                salto[3] = 72;
                salto[4] = 72;

                // The row pitch becomes 11.7 points. Every later row moves down by this amount or
                // by twice it.
                yLine = yLine - 1.3f;

                x = salto[1];

                cb.SetFontAndSize(fuente, 9);
                // From datas[1] to datas[30], rows alternate between a line with only a size-9
                // text and a line that adds four amounts. The size-9 text is right-aligned 75
                // points left of the first column. The font goes back to 11 right after each small
                // text because the amounts use size 11. On text-only lines x is still advanced,
                // but it is reset to salto[1] before the next draw.
                cb.ShowTextAligned(2, datas[1], x - 75, y, 0);
                cb.SetFontAndSize(fuente, 11);
                x = x + salto[2];
                x = x + salto[3];
                x = x + salto[4];

                y = y - yLine;
                x = salto[1];
                cb.SetFontAndSize(fuente, 9);
                cb.ShowTextAligned(2, datas[2], x - 75, y, 0);
                cb.SetFontAndSize(fuente, 11);
                cb.ShowTextAligned(2, datas[3], x, y, 0);
                x = x + salto[2];
                cb.ShowTextAligned(2, datas[4], x, y, 0);
                x = x + salto[3];
                cb.ShowTextAligned(2, datas[5], x, y, 0);
                x = x + salto[4];
                cb.ShowTextAligned(2, datas[6], x, y, 0);

                y = y - yLine;
                x = salto[1];
                cb.SetFontAndSize(fuente, 9);
                cb.ShowTextAligned(2, datas[7], x - 75, y, 0);
                cb.SetFontAndSize(fuente, 11);
                x = x + salto[2];
                x = x + salto[3];
                x = x + salto[4];

                y = y - yLine;
                x = salto[1];
                cb.SetFontAndSize(fuente, 9);
                // From this row on, the small text sits 2 points above the baseline of its row's
                // amounts.
                cb.ShowTextAligned(2, datas[8], x - 75, y + 2, 0);
                cb.SetFontAndSize(fuente, 11);
                cb.ShowTextAligned(2, datas[9], x, y, 0);
                x = x + salto[2];
                cb.ShowTextAligned(2, datas[10], x, y, 0);
                x = x + salto[3];
                cb.ShowTextAligned(2, datas[11], x, y, 0);
                x = x + salto[4];
                cb.ShowTextAligned(2, datas[12], x, y, 0);

                y = y - yLine;
                x = salto[1];
                cb.SetFontAndSize(fuente, 9);
                cb.ShowTextAligned(2, datas[13], x - 75, y + 2, 0);
                cb.SetFontAndSize(fuente, 11);
                x = x + salto[2];
                x = x + salto[3];
                x = x + salto[4];
                
                y = y - yLine;
                x = salto[1];
                cb.SetFontAndSize(fuente, 9);
                cb.ShowTextAligned(2, datas[14], x - 75, y + 2, 0);
                cb.SetFontAndSize(fuente, 11);
                cb.ShowTextAligned(2, datas[15], x, y, 0);
                x = x + salto[2];
                cb.ShowTextAligned(2, datas[16], x, y, 0);
                x = x + salto[3];
                cb.ShowTextAligned(2, datas[17], x, y, 0);
                x = x + salto[4];
                cb.ShowTextAligned(2, datas[18], x, y, 0);

                y = y - yLine;
                x = salto[1];
                cb.SetFontAndSize(fuente, 9);
                cb.ShowTextAligned(2, datas[19], x - 75, y + 2, 0);
                cb.SetFontAndSize(fuente, 11);
                x = x + salto[2];
                x = x + salto[3];
                x = x + salto[4];

                y = y - yLine;
                x = salto[1];
                cb.SetFontAndSize(fuente, 9);
                cb.ShowTextAligned(2, datas[20], x - 75, y + 2, 0);
                cb.SetFontAndSize(fuente, 11);
                cb.ShowTextAligned(2, datas[21], x, y, 0);
                x = x + salto[2];
                cb.ShowTextAligned(2, datas[22], x, y, 0);
                x = x + salto[3];
                cb.ShowTextAligned(2, datas[23], x, y, 0);
                x = x + salto[4];
                cb.ShowTextAligned(2, datas[24], x, y, 0);

                y = y - yLine;
                x = salto[1];
                cb.SetFontAndSize(fuente, 9);
                cb.ShowTextAligned(2, datas[25], x - 75, y + 2, 0);
                cb.SetFontAndSize(fuente, 11);
                x = x + salto[2];
                x = x + salto[3];
                x = x + salto[4];
                
                y = y - yLine;
                x = salto[1];
                cb.SetFontAndSize(fuente, 9);
                cb.ShowTextAligned(2, datas[26], x - 75, y + 2, 0);
                cb.SetFontAndSize(fuente, 11);
                cb.ShowTextAligned(2, datas[27], x, y, 0);
                x = x + salto[2];
                cb.ShowTextAligned(2, datas[28], x, y, 0);
                x = x + salto[3];
                cb.ShowTextAligned(2, datas[29], x, y, 0);
                x = x + salto[4];
                cb.ShowTextAligned(2, datas[30], x, y, 0);

                y = y - yLine;
                x = salto[1];
                // From datas[31] to datas[118], each row holds four right-aligned amounts and no
                // small text, which makes 22 rows. These rows use size 11, which is still set from
                // the last small-text row.
                cb.ShowTextAligned(2, datas[31], x, y, 0);
                x = x + salto[2];
                cb.ShowTextAligned(2, datas[32], x, y, 0);
                x = x + salto[3];
                cb.ShowTextAligned(2, datas[33], x, y, 0);
                x = x + salto[4];
                cb.ShowTextAligned(2, datas[34], x, y, 0);

                y = y - yLine;
                x = salto[1];
                cb.ShowTextAligned(2, datas[35], x, y, 0);
                x = x + salto[2];
                cb.ShowTextAligned(2, datas[36], x, y, 0);
                x = x + salto[3];
                cb.ShowTextAligned(2, datas[37], x, y, 0);
                x = x + salto[4];
                cb.ShowTextAligned(2, datas[38], x, y, 0);

                y = y - yLine;
                x = salto[1];
                cb.ShowTextAligned(2, datas[39], x, y, 0);
                x = x + salto[2];
                cb.ShowTextAligned(2, datas[40], x, y, 0);
                x = x + salto[3];
                cb.ShowTextAligned(2, datas[41], x, y, 0);
                x = x + salto[4];
                cb.ShowTextAligned(2, datas[42], x, y, 0);

                y = y - yLine;
                x = salto[1];
                cb.ShowTextAligned(2, datas[43], x, y, 0);
                x = x + salto[2];
                cb.ShowTextAligned(2, datas[44], x, y, 0);
                x = x + salto[3];
                cb.ShowTextAligned(2, datas[45], x, y, 0);
                x = x + salto[4];
                cb.ShowTextAligned(2, datas[46], x, y, 0);

                y = y - yLine;
                x = salto[1];
                cb.ShowTextAligned(2, datas[47], x, y, 0);
                x = x + salto[2];
                cb.ShowTextAligned(2, datas[48], x, y, 0);
                x = x + salto[3];
                cb.ShowTextAligned(2, datas[49], x, y, 0);
                x = x + salto[4];
                cb.ShowTextAligned(2, datas[50], x, y, 0);

                y = y - yLine;
                x = salto[1];
                cb.ShowTextAligned(2, datas[51], x, y, 0);
                x = x + salto[2];
                cb.ShowTextAligned(2, datas[52], x, y, 0);
                x = x + salto[3];
                cb.ShowTextAligned(2, datas[53], x, y, 0);
                x = x + salto[4];
                cb.ShowTextAligned(2, datas[54], x, y, 0);

                y = y - yLine;
                x = salto[1];
                cb.ShowTextAligned(2, datas[55], x, y, 0);
                x = x + salto[2];
                cb.ShowTextAligned(2, datas[56], x, y, 0);
                x = x + salto[3];
                cb.ShowTextAligned(2, datas[57], x, y, 0);
                x = x + salto[4];
                cb.ShowTextAligned(2, datas[58], x, y, 0);

                // A double step leaves one empty row height before the datas[59] row, and again
                // before the datas[63] row.
                y = y - (yLine * 2);
                x = salto[1];
                cb.ShowTextAligned(2, datas[59], x, y, 0);
                x = x + salto[2];
                cb.ShowTextAligned(2, datas[60], x, y, 0);
                x = x + salto[3];
                cb.ShowTextAligned(2, datas[61], x, y, 0);
                x = x + salto[4];
                cb.ShowTextAligned(2, datas[62], x, y, 0);

                y = y - (yLine * 2);
                x = salto[1];
                cb.ShowTextAligned(2, datas[63], x, y, 0);
                x = x + salto[2];
                cb.ShowTextAligned(2, datas[64], x, y, 0);
                x = x + salto[3];
                cb.ShowTextAligned(2, datas[65], x, y, 0);
                x = x + salto[4];
                cb.ShowTextAligned(2, datas[66], x, y, 0);

                y = y - yLine;
                x = salto[1];
                cb.ShowTextAligned(2, datas[67], x, y, 0);
                x = x + salto[2];
                cb.ShowTextAligned(2, datas[68], x, y, 0);
                x = x + salto[3];
                cb.ShowTextAligned(2, datas[69], x, y, 0);
                x = x + salto[4];
                cb.ShowTextAligned(2, datas[70], x, y, 0);


                y = y - yLine;
                x = salto[1];
                cb.ShowTextAligned(2, datas[71], x, y, 0);
                x = x + salto[2];
                cb.ShowTextAligned(2, datas[72], x, y, 0);
                x = x + salto[3];
                cb.ShowTextAligned(2, datas[73], x, y, 0);
                x = x + salto[4];
                cb.ShowTextAligned(2, datas[74], x, y, 0);

                y = y - yLine;
                x = salto[1];
                cb.ShowTextAligned(2, datas[75], x, y, 0);
                x = x + salto[2];
                cb.ShowTextAligned(2, datas[76], x, y, 0);
                x = x + salto[3];
                cb.ShowTextAligned(2, datas[77], x, y, 0);
                x = x + salto[4];
                cb.ShowTextAligned(2, datas[78], x, y, 0);

                y = y - yLine;
                x = salto[1];
                cb.ShowTextAligned(2, datas[79], x, y, 0);
                x = x + salto[2];
                cb.ShowTextAligned(2, datas[80], x, y, 0);
                x = x + salto[3];
                cb.ShowTextAligned(2, datas[81], x, y, 0);
                x = x + salto[4];
                cb.ShowTextAligned(2, datas[82], x, y, 0);

                y = y - yLine;
                x = salto[1];
                cb.ShowTextAligned(2, datas[83], x, y, 0);
                x = x + salto[2];
                cb.ShowTextAligned(2, datas[84], x, y, 0);
                x = x + salto[3];
                cb.ShowTextAligned(2, datas[85], x, y, 0);
                x = x + salto[4];
                cb.ShowTextAligned(2, datas[86], x, y, 0);

                y = y - yLine;
                x = salto[1];
                cb.ShowTextAligned(2, datas[87], x, y, 0);
                x = x + salto[2];
                cb.ShowTextAligned(2, datas[88], x, y, 0);
                x = x + salto[3];
                cb.ShowTextAligned(2, datas[89], x, y, 0);
                x = x + salto[4];
                cb.ShowTextAligned(2, datas[90], x, y, 0);

                y = y - yLine;
                x = salto[1];
                cb.ShowTextAligned(2, datas[91], x, y, 0);
                x = x + salto[2];
                cb.ShowTextAligned(2, datas[92], x, y, 0);
                x = x + salto[3];
                cb.ShowTextAligned(2, datas[93], x, y, 0);
                x = x + salto[4];
                cb.ShowTextAligned(2, datas[94], x, y, 0);

                y = y - yLine;
                x = salto[1];
                cb.ShowTextAligned(2, datas[95], x, y, 0);
                x = x + salto[2];
                cb.ShowTextAligned(2, datas[96], x, y, 0);
                x = x + salto[3];
                cb.ShowTextAligned(2, datas[97], x, y, 0);
                x = x + salto[4];
                cb.ShowTextAligned(2, datas[98], x, y, 0);

                y = y - yLine;
                x = salto[1];
                cb.ShowTextAligned(2, datas[99], x, y, 0);
                x = x + salto[2];
                cb.ShowTextAligned(2, datas[100], x, y, 0);
                x = x + salto[3];
                cb.ShowTextAligned(2, datas[101], x, y, 0);
                x = x + salto[4];
                cb.ShowTextAligned(2, datas[102], x, y, 0);

                y = y - yLine;
                x = salto[1];
                cb.ShowTextAligned(2, datas[103], x, y, 0);
                x = x + salto[2];
                cb.ShowTextAligned(2, datas[104], x, y, 0);
                x = x + salto[3];
                cb.ShowTextAligned(2, datas[105], x, y, 0);
                x = x + salto[4];
                cb.ShowTextAligned(2, datas[106], x, y, 0);

                y = y - yLine;
                x = salto[1];
                cb.ShowTextAligned(2, datas[107], x, y, 0);
                x = x + salto[2];
                cb.ShowTextAligned(2, datas[108], x, y, 0);
                x = x + salto[3];
                cb.ShowTextAligned(2, datas[109], x, y, 0);
                x = x + salto[4];
                cb.ShowTextAligned(2, datas[110], x, y, 0);

                y = y - yLine;
                x = salto[1];
                cb.ShowTextAligned(2, datas[111], x, y, 0);
                x = x + salto[2];
                cb.ShowTextAligned(2, datas[112], x, y, 0);
                x = x + salto[3];
                cb.ShowTextAligned(2, datas[113], x, y, 0);
                x = x + salto[4];
                cb.ShowTextAligned(2, datas[114], x, y, 0);

                y = y - yLine;
                x = salto[1];
                cb.ShowTextAligned(2, datas[115], x, y, 0);
                x = x + salto[2];
                cb.ShowTextAligned(2, datas[116], x, y, 0);
                x = x + salto[3];
                cb.ShowTextAligned(2, datas[117], x, y, 0);
                x = x + salto[4];
                cb.ShowTextAligned(2, datas[118], x, y, 0);

                // After another double step comes the closing block. datas[119] is left-aligned
                // 225 points left of the first column and 2 points up, at size 9.
                y = y - (yLine * 2);
                x = salto[1];
                cb.SetFontAndSize(fuente, 9);
                cb.ShowTextAligned(0, datas[119], x - 225, y + 2, 0);

                //DuTs
                cb.SetFontAndSize(fuente, 9);
                // DataTopr[48] goes on the same row, right-aligned 77 points left of the first
                // column and 4 points up, at size 9. The amounts datas[120] to datas[123] follow
                // at size 11.
                cb.ShowTextAligned(2, this.DataTopr[48], x - 77, y + 4, 0);
                // FIN DUTS
                cb.SetFontAndSize(fuente, 11);
                cb.ShowTextAligned(2, datas[120], x, y, 0);
                x = x + salto[2];
                cb.ShowTextAligned(2, datas[121], x, y, 0);
                x = x + salto[3];
                cb.ShowTextAligned(2, datas[122], x, y, 0);
                x = x + salto[4];
                cb.ShowTextAligned(2, datas[123], x, y, 0);

                // This row reads datas[124] to datas[127], the highest indexes used, so datas
                // needs at least 128 entries or the method ends in the catch. From the first row
                // there are 30 single and 3 double steps, which is 36 × 11.7 = 421.2 points, so
                // this row sits 525.2 below the top.
                y = y - yLine;
                x = salto[1];
                cb.ShowTextAligned(2, datas[124], x, y, 0);
                x = x + salto[2];
                cb.ShowTextAligned(2, datas[125], x, y, 0);
                x = x + salto[3];
                cb.ShowTextAligned(2, datas[126], x, y, 0);
                x = x + salto[4];
                cb.ShowTextAligned(2, datas[127], x, y, 0);

                y = y - yLine;
                cb.SetFontAndSize(fuente, 6);
                // Company from the Cautom created above is drawn at size 6, right-aligned 270
                // points left of the right edge. The expression yc - yc + 10 always equals 10,
                // which puts it 10 points above the bottom of the page.
                cb.ShowTextAligned(2, AUTOM.Company, xc - 270, yc - yc + 10, 0);





                // Closes the main text block before the watermarks, which each open their own
                // block.
                cb.EndText();

                // With a student licence, the instance field datasalidasyactivado is set to true.
                // Two lines of text are then drawn in Courier 17, rotated 90 degrees, at 420 and
                // 220 points left of the right edge. The flag stays true on this instance after
                // the call returns.
                if (Vercionestudiantyl == true)
                {
                    datasalidasyactivado = true;
                    cb.SetFontAndSize(ft1, 17);
                    cb.BeginText();
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", xc - 420, yc - 52, 90);
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", xc - 220, yc - 52, 90);
                    cb.EndText();
                }

                // While the flag is still false, a 170-point VOID stamp is right-aligned 20 points
                // left of the right edge and 252 below the top. Because the student branch sets
                // the flag first, the two watermarks never appear together.
                if (datasalidasyactivado == false)
                {
                    cb.SetFontAndSize(fuente, 170);
                    cb.BeginText();
                    cb.ShowTextAligned(2, "VOID", xc - 20, yc - 252, 0);
                    cb.EndText();
                }
                // Closing the document writes the page and finishes the output file. true is
                // returned only if this close succeeds.
                documento.Close();
                return true;

            }
            catch (System.Exception excepcion)
            {
                Cautom AUTOM = new Cautom();
                // A short array, a null entry, an unwritable output path or any other exception is
                // reported through trampa with code 1 and the exception message.
                AUTOM.trampa(1, @".errror " + excepcion.Message);
                // The output stream is closed only if it was created before the failure, and the
                // method then returns false.
                if (salida != null) salida.Close();
                return false;
            };
        }
        #endregion

    }
}
