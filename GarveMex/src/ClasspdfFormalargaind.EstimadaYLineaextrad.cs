/*
 * Renders filled-in PDF pages by importing one page of a PDF embedded in the assembly as a
 * background and drawing text and shapes over it at fixed offsets from the page's width and
 * height. Estimada uses page 34 of one template: it places header and body fields from datas and
 * heding, fills bubbles for "1" flags, and adds banners depending on EfileConfirmado and
 * Vercionestudiantyl. Lineaextrad_Individuo_f uses page 1 of a blank template: it draws a framed
 * table whose title and columns depend on tipo, and writes one row per dt.DSP marker found in
 * datas. Both write to a file named from Direcion_Generar_pdf by plain concatenation, store that
 * path in pdf_generado, and read datasalidasyactivado to decide whether to stamp VOID. Estimada
 * can set that flag to true, which also suppresses VOID in later calls.
 */
using System;
using System.Reflection;
using System.IO;
using iTextSharp.text.pdf;
using iTextSharp.text;
namespace GarveMex
{
    /// <summary>
    ///  Esta clase genera la forma 482 en extendida y generica
    /// </summary>
    public partial class ClasspdfFormalargaind
    {

        /// <summary>
        ///  Estimada en extendida
        /// </summary>
        /// <param name="datas">Datos de la forma</param>
        /// <param name="heding">Encabezado de la forma</param>
        /// <param name="corp">Estatus que guarda si esta forma es corporativa</param>
        /// <param name="tIp">1=nomina;2=planilla;3=ingresos;4=reemboso;5=consolidado</param>
        /// <returns>True o false si se halla encontrado error o no</returns>

        public Boolean Estimada(string[] datas,string[] heding,Boolean corp,int tIp)
        {

            // Everything runs inside this try, so any exception ends in return false. That
            // includes a short datas (it needs at least 33 entries) or heding (at least 79), a
            // template with fewer than 34 pages, or an unwritable output path.
            try
            {
                /// direccion del proyecto
                Assembly assembly = System.Reflection.Assembly.GetExecutingAssembly();
                /// Pdf que generara la "forma impresa"
                string RutaDelPDF_saldrada = "GarveMex.planillreg.PLANILLALARGAPDF.pdf";
                // Se abre el documento, de merera de solo lectura
                Stream stream = assembly.GetManifestResourceStream(RutaDelPDF_saldrada);
                // GetManifestResourceStream returns null when no resource has this name, so the
                // resource name must match the embedded file exactly.
                PdfReader reader = new PdfReader(stream);
                //variable de la Prueba que abre o importa
                int n = reader.NumberOfPages;
                // numero de paginas del documento
                int page = 34;
                /// tamaño del documento
                Rectangle pagesize = reader.GetPageSize(page);
                /// cargar el alto y el ancho del documento
                float ancho = pagesize.Width;
                // The imported page also sets the new document's page size, so X1 and Y1 below are
                // the page's right edge and top edge. Every coordinate in this method is an offset
                // from them; on a hypothetical 612 by 792 page, X1 − 460 is 152.
                float alto = pagesize.Height;
                /// variable que cargara dos punto X, Y
                float X = ancho;
                // X1 and Y1 keep the page size unchanged, while the coordinate variables below are
                // moved step by step.
                float Y = alto;
                float X1 = ancho;
                float Y1 = alto;
                // cau supplies the Company text printed in the footer.
                automlib.Cautom cau = new automlib.Cautom();
                float anchopuntoX = X;
                float altopuntoY = Y;
                float iCoordXImpresora = X1;
                float iCoordYImpresora = Y1;
                // Base line spacing in points; the body steps below use multiples of it (2.5× =
                // 30.25, 2.2× = 26.62, 2× = 24.2).
                float interlineado = 12.1f;
                float iCoordYImpresora5 = Y1;
                // Despite its name, iCoordYImpresora6 starts at the page width and serves as a
                // horizontal coordinate; iCoordYImpresora5 is its vertical partner.
                float iCoordYImpresora6 = X1;
                ///15.4 es un movimiento en el Y de 20 por cada uno por la interlinea
                ///31.5 es un movimiento en el Y de 20
                ///47.5 es un movimiento en el Y de 30
                /// Se crea el pdf rellenado
                pdf_generado = Direcion_Generar_pdf + "Estimada.pdf";
                //se inicializa
                Document documento = new Document(pagesize, 50.0F, 50.0F, 50.0F, 50.0F);
                //Hacemos una instancia del objeto para crear el acrchivo
                PdfWriter writer = PdfWriter.GetInstance(documento,
                       new FileStream(pdf_generado, FileMode.Create));
                //Se abre el documento
                documento.Open();
                //Instaciamos un pdfContenidoBypte para insertar la informacion
                PdfContentByte cb = writer.DirectContent;
                //Creamos paginas por si acaso son necesarias.
                documento.NewPage();
                //recibiendo los datos de la pagina, rectangulo
                PdfImportedPage page1 = writer.GetImportedPage(reader, page);
                // The template page is drawn first at the origin and full size, so every later
                // text and shape call lands on top of it. This is why the call must come after
                // Open and NewPage.
                cb.AddTemplate(page1, 0, 0);
                //CABECERO
                BaseFont fuente = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD,
                                                      BaseFont.CP1252, false);
                // Courier is used only for the stamped banners and confirmation text; Helvetica
                // Bold carries the field data.
                BaseFont fuente1 = BaseFont.CreateFont(BaseFont.COURIER,
                                                     BaseFont.CP1250, false);
                float tapapunto = 0;
                // The header row sits 70 points below the top, starting 405 points left of the
                // right edge; tapapunto remembers that starting x so the cursor can be reset
                // afterwards.
                iCoordYImpresora5 -= 70;
                iCoordYImpresora6 -= 405;
                tapapunto = iCoordYImpresora6;
                cb.BeginText();
                cb.SetFontAndSize(fuente, 6);
                // Alignment 0 left-aligns, so each field starts at x. The six fields
                // datas[27]..datas[32] land at cumulative offsets 0, 30, 70, 120, 153 and 193 from
                // the starting x.
                cb.ShowTextAligned(0, datas[27], iCoordYImpresora6, iCoordYImpresora5, 0);/// derecho
                iCoordYImpresora6 += 30;
                cb.ShowTextAligned(0, datas[28], iCoordYImpresora6, iCoordYImpresora5, 0);/// derecho
                iCoordYImpresora6 += 40;
                cb.ShowTextAligned(0, datas[29], iCoordYImpresora6, iCoordYImpresora5, 0);/// derecho
                iCoordYImpresora6 += 50;
                cb.ShowTextAligned(0, datas[30], iCoordYImpresora6, iCoordYImpresora5, 0);/// derecho
                iCoordYImpresora6 += 33;
                cb.ShowTextAligned(0, datas[31], iCoordYImpresora6, iCoordYImpresora5, 0);/// derecho
                iCoordYImpresora6 += 40;
                cb.ShowTextAligned(0, datas[32], iCoordYImpresora6, iCoordYImpresora5, 0);/// derecho
                cb.SetFontAndSize(fuente, 9);////
                iCoordYImpresora5 -= 10;
                iCoordYImpresora6 = tapapunto;
                //Centro
                iCoordYImpresora6 += 15;
                cb.SetFontAndSize(fuente, 9);////
                iCoordYImpresora6 += 45;/// derecho
                iCoordYImpresora6 += 65;/// derecho
                iCoordYImpresora6 += 33;/// derecho

                // The body cursor moves to 460 from the right and 120 from the top. On a 612 by
                // 792 page, datas[13] starts at (152, 672).
                iCoordXImpresora -= 460;
                iCoordYImpresora -= 120;
                cb.ShowTextAligned(0, datas[13], iCoordXImpresora, iCoordYImpresora, 0);/// derecho
                float uPuntoX = iCoordXImpresora + 170;
                float uPuntoY = iCoordYImpresora;
                // heding[78] shares datas[13]'s baseline, 150 points to its right (170 − 20).
                cb.ShowTextAligned(0, heding[78], uPuntoX - 20, uPuntoY, 0);/// derecho
                // The text object must be closed before drawing ellipses, because path painting is
                // not allowed between BeginText and EndText.
                cb.EndText();

                // The bubble row starts 215.5 from the right edge and 118 from the top; each
                // bubble is a 12 by 8 ellipse whose lower-left corner is this point.
                iCoordYImpresora6 = X1 - 215.5f;//
                iCoordYImpresora = Y1 - 118;////

                // Only the exact string "1" fills a bubble. Any other value, including null,
                // compares false and leaves the bubble blank without throwing.
                if (datas[15] == "1")
                {
                    cb.Ellipse(0 + iCoordYImpresora6, iCoordYImpresora, 12 + iCoordYImpresora6, 8 + iCoordYImpresora);
                    // The fill colour is set to black before Fill, so the bubble is painted solid.
                    cb.SetColorFill(iTextSharp.text.Color.BLACK);
                    cb.Fill();
                    cb.Stroke();
                }///
                // The second bubble is 66.5 points to the right of the first, and the third (at
                // 135) is a further 70 to the right.
                iCoordYImpresora6 += 66.5f;//
                if (datas[16] == "1")
                {
                    cb.Ellipse(0 + iCoordYImpresora6, iCoordYImpresora, 12 + iCoordYImpresora6, 8 + iCoordYImpresora);
                    cb.SetColorFill(iTextSharp.text.Color.BLACK);
                    cb.Fill();
                    cb.Stroke();
                }
                iCoordYImpresora6 += 70;
                if (datas[17] == "1")
                {
                    cb.Ellipse(0 + iCoordYImpresora6, iCoordYImpresora, 12 + iCoordYImpresora6, 8 + iCoordYImpresora);
                    cb.SetColorFill(iTextSharp.text.Color.BLACK);
                    cb.Fill();
                    cb.Stroke();
                }

                // The fourth bubble drops 29 points to a second row and moves back 78. That puts
                // it 58.5 to the right of the first bubble (66.5 + 70 − 78).
                iCoordYImpresora -= 29;
                iCoordYImpresora6 -= 78;
                if (datas[18] == "1")
                {
                    cb.Ellipse(0 + iCoordYImpresora6, iCoordYImpresora, 12 + iCoordYImpresora6, 8 + iCoordYImpresora);
                    cb.SetColorFill(iTextSharp.text.Color.BLACK);
                    cb.Fill();
                    cb.Stroke();
                }

                //INICIA DATOS
                cb.BeginText();

                iCoordYImpresora = Y1 - 215;
                cb.SetFontAndSize(fuente, 8.5f);

                // Body fields hang off a column edge 208 points from the right edge; the vertical
                // cursor starts 248 below the top. With a page height of 792, datas[2] sits at y
                // 544.
                iCoordXImpresora = X1 - 208;
                float iCoordYImpresora1 = Y1 - 248;
                // datas[1] and the lines under it (datas[24], datas[25]) are left-aligned 380
                // points left of the column edge, placed 80, 45 and 30 above the cursor's starting
                // y.
                cb.ShowTextAligned(0, datas[1], iCoordXImpresora - 380, iCoordYImpresora1 + 80, 0);/// derecho

                cb.SetFontAndSize(fuente, 7);
                // The line at +65 receives only blank text, so it stays empty between datas[1] and
                // datas[24].
                cb.ShowTextAligned(0, "  ", iCoordXImpresora - 380, iCoordYImpresora1 + 65, 0);/// derecho
                cb.ShowTextAligned(0, datas[24], iCoordXImpresora - 380, iCoordYImpresora1 + 45, 0);/// derecho
                cb.ShowTextAligned(0, datas[25], iCoordXImpresora - 380, iCoordYImpresora1 + 30, 0);/// derecho

                cb.SetFontAndSize(fuente, 8.5f);

                // Alignment 2 right-aligns, so values end at the column edge and line up on their
                // right side, as amounts do.
                cb.ShowTextAligned(2, datas[2], iCoordXImpresora, iCoordYImpresora1, 0);/// izquierdo

                // The first four body lines step down 30.25 points each. With height 792,
                // datas[3], datas[4] and datas[5] land at 513.75, 483.5 and 453.25; later lines
                // step 26.62.
                iCoordYImpresora1 -= interlineado * 2.5f;
                cb.ShowTextAligned(2, datas[3], iCoordXImpresora, iCoordYImpresora1, 0);/// izquierdo

                iCoordYImpresora1 -= interlineado * 2.5f;
                cb.ShowTextAligned(2, datas[4], iCoordXImpresora, iCoordYImpresora1, 0);/// izquierdo

                iCoordYImpresora1 -= interlineado * 2.5f;
                cb.ShowTextAligned(2, datas[5], iCoordXImpresora, iCoordYImpresora1, 0);/// izquierdo


                iCoordYImpresora1 -= interlineado * 2.2f;
                cb.ShowTextAligned(2, datas[6], iCoordXImpresora, iCoordYImpresora1, 0);/// izquierdo
                iCoordYImpresora1 -= interlineado * 2.2f;
                iCoordXImpresora += 170;
                cb.ShowTextAligned(2, datas[7], iCoordXImpresora, iCoordYImpresora1, 0);/// izquierdo
                iCoordYImpresora1 -= interlineado * 2.2f;
                cb.ShowTextAligned(2, datas[8], iCoordXImpresora, iCoordYImpresora1, 0);/// izquierdo

                iCoordXImpresora -= 170;
                iCoordYImpresora1 -= interlineado * 2.2f;
                cb.ShowTextAligned(2, datas[9], iCoordXImpresora, iCoordYImpresora1, 0);/// izquierdo

                iCoordYImpresora1 -= interlineado * 2.2f;
                cb.ShowTextAligned(2, datas[10], iCoordXImpresora, iCoordYImpresora1, 0);/// izquierdo

                iCoordYImpresora1 -= interlineado * 2.2f;
                cb.ShowTextAligned(2, datas[11], iCoordXImpresora, iCoordYImpresora1, 0);/// izquierdo

                // The last line uses a smaller 24.2-point step.
                iCoordYImpresora1 -= interlineado * 2;
                cb.ShowTextAligned(2, datas[12], iCoordXImpresora, iCoordYImpresora1, 0);/// izquierdo

                cb.EndText();
                // FIN DATOS

                // VOID
                float PuntoX = X1;
                // A white-filled circle of 33 by 33 points is painted 553 from the right and 70
                // from the top, covering whatever the template shows there.
                float PuntoY = Y1;
                PuntoX -= 553;
                PuntoY -= 70;
                cb.Ellipse(0 + PuntoX, PuntoY, 33 + PuntoX, 33 + PuntoY);
                cb.SetColorFill(iTextSharp.text.Color.WHITE);
                cb.Fill();
                cb.Stroke();
                // Text is painted with the fill colour, so it is reset to black after the white
                // circle; otherwise the later text would be invisible.
                cb.SetColorFill(iTextSharp.text.Color.BLACK);

                // PONEDOR DE DATOS
                cb.BeginText();
                cb.SetFontAndSize(fuente, 6);
                // Y1 − Y1 is zero, so the company name sits 17 points above the bottom,
                // right-aligned 20 points from the right edge.
                cb.ShowTextAligned(2, cau.Company, X1 - 20, Y1 - Y1 + 17, 0);/// izquierdo 

                // For a confirmed e-file, a Courier banner is drawn rotated 90 degrees so it runs
                // vertically, and the confirmation number goes near the bottom-left corner at (40,
                // 6).
                if (EfileConfirmado)
                {
                    cb.SetFontAndSize(fuente1, 17);
                    cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", X1 - 300, Y1 - 352, 90);/// derecho
                    cb.SetFontAndSize(fuente1, 10);
                    cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + Eileconfirmacionnum, 40, 6, 0);/// estremos
                }

                cb.EndText();

                if (Vercionestudiantyl)
                {
                    // Setting the flag before the VOID check below suppresses the VOID stamp in
                    // this call. The field keeps the value, so later calls to either method also
                    // skip it.
                    datasalidasyactivado = true;

                    cb.SetFontAndSize(fuente1, 17);
                    cb.BeginText();
                    // Two vertical banners are drawn, one 420 and one 220 points from the right
                    // edge, both starting 52 points below the top.
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", X1 - 420, Y1 - 52, 90);/// derecho
                    cb.ShowTextAligned(2, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", X1 - 220, Y1 - 52, 90);/// derecho
                    cb.EndText();


                }

                // Unless datasalidasyactivado is true, a 170-point VOID is drawn right-aligned 20
                // points from the right edge, over everything drawn before it.
                if (datasalidasyactivado == false)
                {
                    //VOID
                    cb.SetFontAndSize(fuente, 170);
                    cb.BeginText();
                    cb.ShowTextAligned(2, "VOID", X1 - 20, Y1 - 352, 0);/// estremos
                    cb.EndText();
                }

                //cerramo el documento
                documento.Close();
                // true is returned only after Close has finished writing the file.
                return true;
            }
            catch (Exception e)
            {
                // Failures are not reported here: the caller sees only false, and the exception is
                // dropped.
                return false;
            }
        }

        ///***********************************************
        /// <summary>
        /// Los anejos que generan en tabla o extendida 
        /// </summary>
        /// <param name="datas"></param>
        /// <param name="heding"></param>
        /// <param name="i"></param>
        /// <param name="tipo">Como maximo 7 grupo</param>
        /// <returns></returns>
        ///***********************************************
        public Boolean Lineaextrad_Individuo_f(string[] datas,  string[] heding, int i, int tipo) //Heding= encabezado
        {
            // Any exception, such as a record marker too near the end of datas or a short heding
            // (it needs at least 30 entries), is passed to cau.trampa and turns into false.
            try
            {
                // ii is the maximum number of table rows: 40 plus i. Because the cap is checked
                // after a row is written, any ii of 1 or less still prints exactly one row.
                int ii = 40 + i;
                string datacollect = "";
                // tipo selects the title printed under the header. Values outside 0–6 leave it
                // empty, draw no column headings and no row text, but still draw a separator line
                // per record.
                if (tipo == 0)
                {
                    datacollect = "Anejo D parte 1";
                }
                if (tipo == 1)
                {
                    datacollect = "Anejo D parte 2";
                }
                if (tipo == 2)
                {
                    datacollect = "Anejo F parte 1";
                }
                if (tipo == 3)
                {
                    datacollect = "Anejo F parte 2";
                }
                if (tipo == 4)
                {
                    datacollect = "Anejo F parte 4";
                }
                if (tipo == 5)
                {
                    datacollect = "Anejo F parte 6";
                }
                if (tipo == 6)
                {
                    datacollect = "Anejo F parte 7";
                }
                /// direccion del proyecto
                Assembly assembly = System.Reflection.Assembly.GetExecutingAssembly();
                /// Pdf que generara la "forma impresa"
                string RutaDelPDF_saldrada = "GarveMex.PDFENBLANCO.pdf";
                // Se abre el documento, de merera de solo lectura
                Stream stream = assembly.GetManifestResourceStream(RutaDelPDF_saldrada);
                // The table is drawn over page 1 of the blank template, which also supplies the
                // page size.
                PdfReader reader = new PdfReader(stream);
                //variable de la Prueba que abre o importa
                int n = reader.NumberOfPages;
                /// tamaño del documento
                Rectangle pagesize = reader.GetPageSize(1);
                /// cargar el alto y el ancho del documento
                float ancho = pagesize.Width;
                float alto = pagesize.Height;
                /// variable que cargara dos punto X, Y
                float X = ancho;
                float Y = alto;
                float X1 = ancho;
                float Y1 = alto;
                automlib.Cautom cau = new automlib.Cautom();
                float anchopuntoX = X;
                float altopuntoY = Y;
                float iCoordXImpresora = X1;
                float iCoordYImpresora = Y1;
                float interlineado = 12.1f;
                float iCoordYImpresora5 = Y1;
                float iCoordYImpresora6 = X1;
                ///15.4 es un movimiento en el Y de 20 por cada uno por la interlinea
                ///31.5 es un movimiento en el Y de 20
                ///47.5 es un movimiento en el Y de 30
                /// Se crea el pdf rellenado
                pdf_generado = Direcion_Generar_pdf + tipo.ToString() + "EXtraD_F.pdf";
                //se inicializa
                Document documento = new Document(pagesize, 50.0F, 50.0F, 50.0F, 50.0F);
                //Hacemos una instancia del objeto para crear el acrchivo
                PdfWriter writer = PdfWriter.GetInstance(documento,
                       new FileStream(pdf_generado, FileMode.Create));
                //Se abre el documento
                documento.Open();
                //Instaciamos un pdfContenidoBypte para insertar la informacion
                PdfContentByte cb = writer.DirectContent;
                //Creamos paginas por si acaso son necesarias.
                documento.NewPage();
                //recibiendo los datos de la pagina, rectangulo
                PdfImportedPage page1 = writer.GetImportedPage(reader, 1);
                // The output file name includes tipo, so each table type gets its own file; calls
                // with the same tipo overwrite it, whatever i is.
                cb.AddTemplate(page1, 0, 0);

                BaseFont fuente = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD,
                                                      BaseFont.CP1252, false);
                // Font and size are set once here and reused by the header text until they are
                // changed below.
                cb.SetFontAndSize(fuente, 8.5f);

                cb.BeginText();

                // The table's left edge is 582 points left of the right edge, which is 30 on a
                // 612-wide page. Its top band starts 48.4 points below the top (4 × 12.1).
                iCoordYImpresora6 -= 582;
                iCoordYImpresora -= interlineado * 4;//

                iCoordYImpresora5 -= interlineado * 4;//
                cb.EndText();
                // The outer frame runs from 700 below the band's base up to 20 above it, so its
                // top lines up with the 20-point header band drawn next. A single Stroke paints
                // both rectangles.
                cb.Rectangle(iCoordYImpresora6, iCoordYImpresora5 - 700, 550, 720);
                cb.SetLineWidth(2);
                cb.Rectangle(iCoordYImpresora6, iCoordYImpresora5, 550, 20);
                cb.SetLineWidth(1);
                cb.Stroke();

                cb.BeginText();
                // Raising the text 7.26 points (0.6 × 12.1) puts the header baseline inside the
                // 20-point band.
                iCoordYImpresora += interlineado * 0.6f;
                // Header text starts 570 from the right edge, 12 inside the frame.
                // iCoordYImpresora1 keeps this baseline so the title can be placed 18 points below
                // it later.
                iCoordXImpresora -= 570;
                float iCoordYImpresora1 = iCoordYImpresora;
                // Five heading values are joined with double spaces; a null entry concatenates as
                // empty rather than throwing.
                cb.ShowTextAligned(0, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29] + " SS=" + heding[28], iCoordXImpresora, iCoordYImpresora1, 0);/// derecho

                iCoordYImpresora -= interlineado * 2.5f;//
                // The period line sits 30.25 below the header, 3 points inside the frame's left
                // edge.
                cb.ShowTextAligned(0, "PARA EL AÑO NATURAL 2008 U OTRO AÑO CONTRIBUTIVO DESDE __________HASTA__________      ", iCoordYImpresora6 + 3, iCoordYImpresora, 0);/// derecho
                float uPuntoY = iCoordYImpresora + 2;
                anchopuntoX -= 290;
                cb.SetFontAndSize(fuente, 9);
                cb.ShowTextAligned(0, heding[12], anchopuntoX, uPuntoY, 0);/// derecho
                anchopuntoX += 14;//un poco el carga significado
                cb.ShowTextAligned(0, heding[13], anchopuntoX, uPuntoY, 0);/// derecho
                anchopuntoX += 62;
                cb.ShowTextAligned(0, heding[21], anchopuntoX, uPuntoY, 0);/// derecho
                anchopuntoX += 15;
                cb.ShowTextAligned(0, heding[16], anchopuntoX, uPuntoY, 0);/// derecho
                anchopuntoX += 15;
                cb.ShowTextAligned(0, heding[15], anchopuntoX, uPuntoY, 0);/// derecho
                // The column headings go 15 points below the period line. For tipos 0 and 1, the
                // row below moves them down another 15.
                iCoordYImpresora -= 15;
                ///
                float[] itaio = new float[] { 150, 200, 250, 300, 350, 400, 450, 500, 550 };
                /// Se utilizan dependiendo del anejo el tipo de alineacion.
                //ESTABLESIMIENTOS
                if (tipo == 2)
                {
                    // Table type 2 has nine columns after the name, so its offsets shrink to 130,
                    // 180, 230, 270, 313, 363, 410, 460 and 510. The last column still starts
                    // inside the 550-point frame.
                    itaio[0] -= 20;
                    itaio[1] -= 20;
                    itaio[2] -= 20;

                    itaio[3] -= 30;
                    itaio[4] -= 37;
                    itaio[5] -= 37;

                    itaio[6] -= 40;
                    itaio[7] -= 40;
                    itaio[8] -= 40;
                }
                /// anejo d
                if (tipo == 0)
                {
                    // The -= inside the argument lowers the cursor by 15 before drawing; the other
                    // headings on this row reuse the lowered value.
                    cb.ShowTextAligned(0, "PROPIEDAD ", iCoordYImpresora6 + 2, iCoordYImpresora -= 15, 0);/// derecho 
                    cb.ShowTextAligned(0, " A", iCoordYImpresora6 + itaio[0], iCoordYImpresora, 0);/// derecho 
                    cb.ShowTextAligned(0, " B", iCoordYImpresora6 + itaio[1], iCoordYImpresora, 0);/// derecho
                    cb.ShowTextAligned(0, " C ", iCoordYImpresora6 + itaio[2], iCoordYImpresora, 0);/// derecho
                    cb.ShowTextAligned(0, " D", iCoordYImpresora6 + itaio[3], iCoordYImpresora, 0);/// derecho
                    cb.ShowTextAligned(0, " E", iCoordYImpresora6 + itaio[4], iCoordYImpresora, 0);/// derecho
                    cb.ShowTextAligned(0, " F", iCoordYImpresora6 + itaio[5], iCoordYImpresora, 0);/// derecho
                }
                if (tipo == 1)
                {
                    cb.ShowTextAligned(0, "PROPIEDAD ", iCoordYImpresora6 + 2, iCoordYImpresora -= 15, 0);/// derecho 
                    cb.ShowTextAligned(0, " A", iCoordYImpresora6 + itaio[0], iCoordYImpresora, 0);/// derecho 
                    cb.ShowTextAligned(0, " B", iCoordYImpresora6 + itaio[1], iCoordYImpresora, 0);/// derecho
                    cb.ShowTextAligned(0, " C ", iCoordYImpresora6 + itaio[2], iCoordYImpresora, 0);/// derecho
                    cb.ShowTextAligned(0, " D", iCoordYImpresora6 + itaio[3], iCoordYImpresora, 0);/// derecho
                    cb.ShowTextAligned(0, " E", iCoordYImpresora6 + itaio[4], iCoordYImpresora, 0);/// derecho
                    cb.ShowTextAligned(0, " F", iCoordYImpresora6 + itaio[5], iCoordYImpresora, 0);/// derecho
                }
                /// anejo f parte 1
                if (tipo == 2)
                {
                    cb.SetFontAndSize(fuente, 7.5f);
                    cb.ShowTextAligned(0, "PERSONA ", iCoordYImpresora6 + 2, iCoordYImpresora, 0);/// derecho 
                    cb.ShowTextAligned(0, "#Patronal ", iCoordYImpresora6 + itaio[0], iCoordYImpresora, 0);/// derecho 
                    cb.ShowTextAligned(0, "Cuenta ", iCoordYImpresora6 + itaio[1], iCoordYImpresora, 0);/// derecho
                    cb.ShowTextAligned(0, " A", iCoordYImpresora6 + itaio[2], iCoordYImpresora, 0);/// derecho
                    cb.ShowTextAligned(0, " B", iCoordYImpresora6 + itaio[3], iCoordYImpresora, 0);/// derecho
                    cb.ShowTextAligned(0, " C ", iCoordYImpresora6 + itaio[4], iCoordYImpresora, 0);/// derecho
                    cb.ShowTextAligned(0, " D", iCoordYImpresora6 + itaio[5], iCoordYImpresora, 0);/// derecho
                    cb.ShowTextAligned(0, " E", iCoordYImpresora6 + itaio[6], iCoordYImpresora, 0);/// derecho
                    cb.ShowTextAligned(0, " F", iCoordYImpresora6 + itaio[7], iCoordYImpresora, 0);/// derecho
                    cb.ShowTextAligned(0, " G", iCoordYImpresora6 + itaio[8], iCoordYImpresora, 0);/// derecho
                    cb.SetFontAndSize(fuente, 8.5f);//y se pone a cambiar el estilo
                }
                if (tipo == 3)
                {
                    cb.ShowTextAligned(0, "PERSONA ", iCoordYImpresora6 + 2, iCoordYImpresora, 0);/// derecho 
                    cb.ShowTextAligned(0, "#Patronal ", iCoordYImpresora6 + itaio[0], iCoordYImpresora, 0);/// derecho 
                    cb.ShowTextAligned(0, "Cuenta ", iCoordYImpresora6 + itaio[1], iCoordYImpresora, 0);/// derecho
                    cb.ShowTextAligned(0, " A", iCoordYImpresora6 + itaio[2], iCoordYImpresora, 0);/// derecho
                    cb.ShowTextAligned(0, " B", iCoordYImpresora6 + itaio[3], iCoordYImpresora, 0);/// derecho
                    cb.ShowTextAligned(0, " C ", iCoordYImpresora6 + itaio[4], iCoordYImpresora, 0);/// derecho
                    cb.ShowTextAligned(0, " D", iCoordYImpresora6 + itaio[5], iCoordYImpresora, 0);/// derecho

                }
                // anejo f parte 4
                if (tipo == 4)
                {
                    // Table type 4 has only three columns: the name, then two at offsets 150 and
                    // 200.
                    cb.ShowTextAligned(0, "NOMBRE", iCoordYImpresora6 + 2, iCoordYImpresora, 0);/// derecho 
                    cb.ShowTextAligned(0, "#Patronal ", iCoordYImpresora6 + itaio[0], iCoordYImpresora, 0);/// derecho 
                    cb.ShowTextAligned(0, "BENEFICIOS O PERDIDAS ", iCoordYImpresora6 + itaio[1], iCoordYImpresora, 0);/// derecho
                }
                // anejo f parte 6
                if (tipo == 5)
                {
                    cb.ShowTextAligned(0, "NOMBRE ", iCoordYImpresora6 + 2, iCoordYImpresora, 0);/// derecho 
                    cb.ShowTextAligned(0, "#Patronal ", iCoordYImpresora6 + itaio[0], iCoordYImpresora, 0);/// derecho 
                    cb.ShowTextAligned(0, "Cuenta ", iCoordYImpresora6 + itaio[1], iCoordYImpresora, 0);/// derecho
                    cb.ShowTextAligned(0, " A", iCoordYImpresora6 + itaio[2], iCoordYImpresora, 0);/// derecho
                    cb.ShowTextAligned(0, " B", iCoordYImpresora6 + itaio[3], iCoordYImpresora, 0);/// derecho
                    cb.ShowTextAligned(0, " C ", iCoordYImpresora6 + itaio[4], iCoordYImpresora, 0);/// derecho
                    cb.ShowTextAligned(0, " D", iCoordYImpresora6 + itaio[5], iCoordYImpresora, 0);/// derecho

                }
                if (tipo == 6)
                {
                    cb.ShowTextAligned(0, "NOMBRE ", iCoordYImpresora6 + 2, iCoordYImpresora, 0);/// derecho 
                    cb.ShowTextAligned(0, "#Patronal ", iCoordYImpresora6 + itaio[0], iCoordYImpresora, 0);/// derecho 
                    cb.ShowTextAligned(0, "Cuenta ", iCoordYImpresora6 + itaio[1], iCoordYImpresora, 0);/// derecho
                    cb.ShowTextAligned(0, " A", iCoordYImpresora6 + itaio[2], iCoordYImpresora, 0);/// derecho
                    cb.ShowTextAligned(0, " B", iCoordYImpresora6 + itaio[3], iCoordYImpresora, 0);/// derecho
                    cb.ShowTextAligned(0, " C ", iCoordYImpresora6 + itaio[4], iCoordYImpresora, 0);/// derecho
                    cb.ShowTextAligned(0, " D", iCoordYImpresora6 + itaio[5], iCoordYImpresora, 0);/// derecho
                    cb.ShowTextAligned(0, " E", iCoordYImpresora6 + itaio[6], iCoordYImpresora, 0);/// derecho
                    cb.ShowTextAligned(0, " F", iCoordYImpresora6 + itaio[7], iCoordYImpresora, 0);/// derecho
                }
                // A 30.25-point gap separates the headings from the first data row.
                iCoordYImpresora -= 2.5f * interlineado;
                int row = 0;
                // Every element equal to dt.DSP starts a record, and the following elements are
                // its fields. For tipos 0 to 6 a record has 7, 6, 10, 7, 3, 7 and 9 fields.
                // Because x advances one at a time, field values are also compared with the
                // marker.
                for (int x = 0; x < datas.Length; x++)
                {
                    if (datas[x] == dt.DSP)
                    {

                        if (tipo == 0)
                        {
                            // Arguments are evaluated left to right, so each row first moves the
                            // cursor 15 points down and then uses that baseline for all its cells.
                            // With i = 0 and tipo 0, the 40th row lands 731.64 below the top, just
                            // above the frame bottom at 748.4; each extra unit of i adds a row 15
                            // points lower.
                            cb.ShowTextAligned(0, datas[x + 1], iCoordYImpresora6 + 2, iCoordYImpresora -= 15, 0);/// derecho 
                            cb.ShowTextAligned(0, datas[x + 2], iCoordYImpresora6 + itaio[0], iCoordYImpresora, 0);/// derecho 
                            cb.ShowTextAligned(0, datas[x + 3], iCoordYImpresora6 + itaio[1], iCoordYImpresora, 0);/// derecho
                            cb.ShowTextAligned(0, datas[x + 4], iCoordYImpresora6 + itaio[2], iCoordYImpresora, 0);/// derecho
                            cb.ShowTextAligned(0, datas[x + 5], iCoordYImpresora6 + itaio[3], iCoordYImpresora, 0);/// derecho
                            cb.ShowTextAligned(0, datas[x + 6], iCoordYImpresora6 + itaio[4], iCoordYImpresora, 0);/// derecho
                            cb.ShowTextAligned(0, datas[x + 7], iCoordYImpresora6 + itaio[5], iCoordYImpresora, 0);/// derecho
                        }
                        if (tipo == 1)
                        {
                            cb.ShowTextAligned(0, datas[x + 1], iCoordYImpresora6 + 2, iCoordYImpresora -= 15, 0);/// derecho 
                            cb.ShowTextAligned(0, datas[x + 2], iCoordYImpresora6 + itaio[0], iCoordYImpresora, 0);/// derecho 
                            cb.ShowTextAligned(0, datas[x + 3], iCoordYImpresora6 + itaio[1], iCoordYImpresora, 0);/// derecho
                            cb.ShowTextAligned(0, datas[x + 4], iCoordYImpresora6 + itaio[2], iCoordYImpresora, 0);/// derecho
                            cb.ShowTextAligned(0, datas[x + 5], iCoordYImpresora6 + itaio[3], iCoordYImpresora, 0);/// derecho
                            cb.ShowTextAligned(0, datas[x + 6], iCoordYImpresora6 + itaio[4], iCoordYImpresora, 0);/// derecho
                        }
                        //anejo f parte 1
                        if (tipo == 2)
                        {
                            cb.ShowTextAligned(0, datas[x + 1], iCoordYImpresora6 + 2, iCoordYImpresora -= 15, 0);/// derecho 
                            cb.ShowTextAligned(0, datas[x + 2], iCoordYImpresora6 + itaio[0], iCoordYImpresora, 0);/// derecho 
                            cb.ShowTextAligned(0, datas[x + 3], iCoordYImpresora6 + itaio[1], iCoordYImpresora, 0);/// derecho
                            cb.ShowTextAligned(0, datas[x + 4], iCoordYImpresora6 + itaio[2], iCoordYImpresora, 0);/// derecho
                            cb.ShowTextAligned(0, datas[x + 5], iCoordYImpresora6 + itaio[3], iCoordYImpresora, 0);/// derecho
                            cb.ShowTextAligned(0, datas[x + 6], iCoordYImpresora6 + itaio[4], iCoordYImpresora, 0);/// derecho
                            cb.ShowTextAligned(0, datas[x + 7], iCoordYImpresora6 + itaio[5], iCoordYImpresora, 0);/// derecho
                            cb.ShowTextAligned(0, datas[x + 8], iCoordYImpresora6 + itaio[6], iCoordYImpresora, 0);/// derecho
                            cb.ShowTextAligned(0, datas[x + 9], iCoordYImpresora6 + itaio[7], iCoordYImpresora, 0);/// derecho
                            cb.ShowTextAligned(0, datas[x + 10], iCoordYImpresora6 + itaio[8], iCoordYImpresora, 0);/// derecho
                        }
                        if (tipo == 3)
                        {
                            cb.ShowTextAligned(0, datas[x + 1], iCoordYImpresora6 + 2, iCoordYImpresora -= 15, 0);/// derecho 
                            cb.ShowTextAligned(0, datas[x + 2], iCoordYImpresora6 + itaio[0], iCoordYImpresora, 0);/// derecho 
                            cb.ShowTextAligned(0, datas[x + 3], iCoordYImpresora6 + itaio[1], iCoordYImpresora, 0);/// derecho
                            cb.ShowTextAligned(0, datas[x + 4], iCoordYImpresora6 + itaio[2], iCoordYImpresora, 0);/// derecho
                            cb.ShowTextAligned(0, datas[x + 5], iCoordYImpresora6 + itaio[3], iCoordYImpresora, 0);/// derecho
                            cb.ShowTextAligned(0, datas[x + 6], iCoordYImpresora6 + itaio[4], iCoordYImpresora, 0);/// derecho
                            cb.ShowTextAligned(0, datas[x + 7], iCoordYImpresora6 + itaio[5], iCoordYImpresora, 0);/// derecho
                        }
                        // anejo f parte 4
                        if (tipo == 4)
                        {
                            cb.ShowTextAligned(0, datas[x + 1], iCoordYImpresora6 + 2, iCoordYImpresora -= 15, 0);/// derecho 
                            cb.ShowTextAligned(0, datas[x + 2], iCoordYImpresora6 + itaio[0], iCoordYImpresora, 0);/// derecho 
                            cb.ShowTextAligned(0, datas[x + 3], iCoordYImpresora6 + itaio[1], iCoordYImpresora, 0);/// derecho

                        }
                        // anejo f parte 6
                        if (tipo == 5)
                        {
                            cb.ShowTextAligned(0, datas[x + 1], iCoordYImpresora6 + 2, iCoordYImpresora -= 15, 0);/// derecho 
                            cb.ShowTextAligned(0, datas[x + 2], iCoordYImpresora6 + itaio[0], iCoordYImpresora, 0);/// derecho 
                            cb.ShowTextAligned(0, datas[x + 3], iCoordYImpresora6 + itaio[1], iCoordYImpresora, 0);/// derecho
                            cb.ShowTextAligned(0, datas[x + 4], iCoordYImpresora6 + itaio[2], iCoordYImpresora, 0);/// derecho
                            cb.ShowTextAligned(0, datas[x + 5], iCoordYImpresora6 + itaio[3], iCoordYImpresora, 0);/// derecho
                            cb.ShowTextAligned(0, datas[x + 6], iCoordYImpresora6 + itaio[4], iCoordYImpresora, 0);/// derecho
                            cb.ShowTextAligned(0, datas[x + 7], iCoordYImpresora6 + itaio[5], iCoordYImpresora, 0);/// derecho


                        }
                        if (tipo == 6)
                        {
                            cb.ShowTextAligned(0, datas[x + 1], iCoordYImpresora6 + 2, iCoordYImpresora -= 15, 0);/// derecho 
                            cb.ShowTextAligned(0, datas[x + 2], iCoordYImpresora6 + itaio[0], iCoordYImpresora, 0);/// derecho 
                            cb.ShowTextAligned(0, datas[x + 3], iCoordYImpresora6 + itaio[1], iCoordYImpresora, 0);/// derecho
                            cb.ShowTextAligned(0, datas[x + 4], iCoordYImpresora6 + itaio[2], iCoordYImpresora, 0);/// derecho
                            cb.ShowTextAligned(0, datas[x + 5], iCoordYImpresora6 + itaio[3], iCoordYImpresora, 0);/// derecho
                            cb.ShowTextAligned(0, datas[x + 6], iCoordYImpresora6 + itaio[4], iCoordYImpresora, 0);/// derecho
                            cb.ShowTextAligned(0, datas[x + 7], iCoordYImpresora6 + itaio[5], iCoordYImpresora, 0);/// derecho
                            cb.ShowTextAligned(0, datas[x + 8], iCoordYImpresora6 + itaio[6], iCoordYImpresora, 0);/// derecho
                            cb.ShowTextAligned(0, datas[x + 9], iCoordYImpresora6 + itaio[7], iCoordYImpresora, 0);/// derecho

                        }
                        // The text object is closed so a 1-point-high rule can be stroked 5 points
                        // under the row across the full 550-point width. It is then reopened for
                        // the next row.
                        cb.EndText();
                        cb.Rectangle(iCoordYImpresora6, iCoordYImpresora - 5, 550, 1);
                        cb.SetLineWidth(1);
                        cb.Stroke();
                        cb.BeginText();
                        row++;
                        // The row counter reaches the ii cap, and the scan stops even if more
                        // markers remain.
                        if (row >= ii)
                        {
                            break;
                        }
                    }
                }

                // This text goes into the object left open after the last row, or opened at 373 if
                // there were no rows. The title is drawn at 12 points, 180 right of the header
                // start and 18 below its baseline.
                cb.SetFontAndSize(fuente, 12);
                cb.ShowTextAligned(0, datacollect, iCoordXImpresora + 180, iCoordYImpresora1 - 18, 0);///
                cb.SetFontAndSize(fuente, 6.5f);
                // Y1 − Y1 is zero, so the company name is right-aligned at the page's right edge,
                // 2 points above the bottom.
                cb.ShowTextAligned(2, cau.Company, X1, Y1 - Y1+ 2, 0);///
                // This closes the text object, which must happen before the VOID check opens a new
                // one.
                cb.EndText();

                // The VOID stamp is governed by the same field Estimada sets, so a student-license
                // run earlier suppresses it here too.
                if (datasalidasyactivado == false)
                {
                    //VOID
                    cb.SetFontAndSize(fuente, 170);
                    cb.BeginText();
                    cb.ShowTextAligned(2, "VOID", X1 - 20, Y1 - 352, 0);/// estremos
                    cb.EndText();
                }

                //cerramo el documento
                documento.Close();

                // Close has already flushed the writer and the output file, so true means the file
                // is complete.
                return true;
            }
            catch (Exception e)
            {
                // A new Cautom receives the code 1 and the exception message through trampa before
                // false is returned.
                automlib.Cautom cau = new automlib.Cautom();
                cau.trampa(1, e.Message);
                return false;

            }


        }
    }
}
