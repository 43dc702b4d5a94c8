/*
 * Fills the first page of an embedded sales and use tax form template with the filer's header data
 * and monthly return values, then saves it as Mensualivu.pdf under Direcion_Generar_pdf. The
 * caller sets TipoPlanilla (2 prints business fields, 1 prints personal name fields),
 * Vercionestudiantyl and the output directory, then calls mensualidad with the header array and
 * the return data array. Each value in datas is drawn at a fixed coordinate matching a box on the
 * template, so array positions and template layout must stay in step. Errors are passed to
 * Cautom.trampa, and the call returns false.
 */
using System;
using System.IO;
using System.Reflection;
using TributaLib;
using iTextSharp.text.pdf;
using iTextSharp.text;
using System.Windows.Forms;
using automlib;

namespace GarveMex
{
    //imprime mensualidad letra
    public class Classpdfsaletax
    {
        string servr = "";
        public string Servidor
        {
            get { return servr; }

            set { servr = value; }
        }
        private bool valbool = false;
        public bool datasalidasyactivado
        {
            get { return valbool; }

            set { valbool = value; }
        }
        private bool valff = false;
        public bool Vercionestudiantyl
        {
            get { return valff; }

            set { valff = value; }
        }
        private string valbool81 = "";
        public string Eileconfirmacionnum
        {
            // The getter always adds the label, so an unset value still reads as "NUMERO DE
            // CONFIRMACION " followed by nothing.
            get { return "NUMERO DE CONFIRMACION " + valbool81; }

            set { valbool81 = value; }

        }
        private string valbool82 = "";
        public string EFFechaHoradeRadicacion
        {
            // As with Eileconfirmacionnum, the stored value is wrapped in fixed text on every
            // read, while setting it stores only the bare value.
            get { return "submission date:" + valbool82 + " FIRMADA ELECTRONICAMENTE"; }

            set { valbool82 = value; }

        }
        string clien = "";
        public string Clientid
        {
            get { return clien; }

            set { clien = value; }
        }
        private string pdfgenerado;
        public string pdf_generado
        {
            get { return pdfgenerado; }

            set { pdfgenerado = value; }
        }
        string direciongenerarpdf = "";
        public string Direcion_Generar_pdf
        {
            get { return direciongenerarpdf; }

            set { direciongenerarpdf = value; }
        }
        Clasedata dt = new Clasedata();
        private bool valbool85 = false;
        public bool EfileConfirmado
        {
            get { return valbool85; }

            set { valbool85 = value; }
        }
        string[] ban = new string[100];
        public string[] Bdatas
        {
            get { return ban; }

            set { ban = value; }
        }
        /// <summary>
        /// Chooses which header fields are printed: 2 prints heding[10] and heding[37], 1 prints
        /// heding[28] and the joined name parts, and any other value leaves both spots empty.
        /// </summary>
        private int tipoplanilla = 0;//2 empresa 
        public int TipoPlanilla
        {
            get { return tipoplanilla; }

            set { tipoplanilla = value; }
        }

		/// <summary>
		/// Draws one page. datas must hold at least 67 entries because index 66 is read, and heding
		/// needs at least 30 entries for type 1 and 38 for type 2. A shorter array throws, and the
		/// call returns false.
		/// </summary>
		public bool mensualidad(string[] heding, string[] datas)
		{	
			FileStream salida = null;
			try
			{
				Assembly myAssembly = Assembly.GetExecutingAssembly();
                // Page 1 supplies the size, the background and the reference for all field
                // positions.
                int tIp = 1;
                string sourc = "GarveMex.pdf.PRO_SPANISH_2915_A.pdf";
                PdfReader reader = new PdfReader(myAssembly.GetManifestResourceStream(sourc));
                int numberOfPages = reader.NumberOfPages;
                Rectangle psize = reader.GetPageSize(tIp);
                float width = psize.Width;
                float height = psize.Height;
                float newFileWidth = width;
                float newFileHeight = height;
                Cautom cu = new Cautom();
                float my = newFileHeight;
                float mx = newFileWidth;
                float lineoffset = 12.1f;
                // The file name is fixed, so each call overwrites the previous monthly return in
                // that directory.
                pdf_generado = Direcion_Generar_pdf + "Mensualivu.pdf";

				Document document = new Document(psize, 50, 50, 50, 50);
                PdfWriter writer = PdfWriter.GetInstance(document, salida = new FileStream(pdf_generado, FileMode.Create));
				document.Open();

                PdfContentByte pdfc = writer.DirectContent;

                BaseFont bf = BaseFont.CreateFont(BaseFont.HELVETICA, BaseFont.CP1252, false);

                float[] widths = { 170f, 80f, 145f, 67f, 67f, 67f, 67f, 67f, 67f};

                mx = newFileWidth;
                my = newFileHeight;
                lineoffset = 12.1f;

                document.NewPage();
                PdfImportedPage page1 = writer.GetImportedPage(reader, tIp);
                pdfc.AddTemplate(page1, 0.0f, 0.0f);

                pdfc.BeginText();
                pdfc.SetFontAndSize(bf, 9);
                my = 717;
                mx = 85;
                {
                    // datas[1] is split on '-': the first part prints at x = 85 and the second at
                    // x = 195. With no dash only the whole value prints, and any third part is
                    // dropped.
                    string[] tstr = datas[1].Split('-');
                    pdfc.ShowTextAligned(0, tstr[0], mx, my, 0);
                    if (tstr.Length > 1) { pdfc.ShowTextAligned(0, tstr[1], mx + 110, my, 0); }
                }
                my = 690;
                mx = 41;
                if (tipoplanilla == 2)
                {	//'empresa 
                    pdfc.ShowTextAligned(0, heding[10], mx, my, 0);
                }
                if (tipoplanilla == 1)
                {
                    pdfc.ShowTextAligned(0, heding[28], mx, my, 0);
                }
                // datas[41] is printed here beside the identifier and again lower on the page at x
                // = 43, together with datas[42] and datas[43].
                pdfc.ShowTextAligned(0, datas[41], mx + 210, my, 0);

                my = 659;
                mx = 34;
                if (tipoplanilla == 2)
                {//'empresa 
                    // Names longer than 25 characters drop to 7 points to fit the box. The size is
                    // reset to 9 right after the name so the rest of the page is not shrunk.
                    if (heding[37].Length > 25) { pdfc.SetFontAndSize(bf, 7); }
                    pdfc.ShowTextAligned(0, heding[37], mx, my, 0);
                }
                if (tipoplanilla == 1)
                {
                    pdfc.ShowTextAligned(0, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29], mx, my, 0);
                }
                pdfc.SetFontAndSize(bf, 9);


                my = 747;
                mx = 312;
                pdfc.ShowTextAligned(0, datas[56], mx, my, 0);
                pdfc.ShowTextAligned(0, datas[55], mx + 35, my, 0);

                mx = 428;
                // Only the exact text "1" marks these boxes; the two X marks sit 5 and 13 points
                // above the row to meet their boxes.
                if (datas[60] == "1") { pdfc.ShowTextAligned(2, "X", mx, my + 5, 0); }
                if (datas[61] == "1") { pdfc.ShowTextAligned(2, "X", mx + 82, my + 13, 0); }


                //PARTE 2
                my = 633;
                // Part 2 values run down a column at x = 290, with spacing in 12.1-point units.
                // For example, datas[5] lands at 633 - 12.1 * 3 = 596.7 and datas[6] at 560.4.
                mx = 90;
                pdfc.ShowTextAligned(0, datas[4], mx, my, 0);	//amount
                mx = mx + 200;

                my = my - lineoffset * 3;
                pdfc.ShowTextAligned(2, datas[5], mx, my, 0);
                my = my - lineoffset * 3;
                pdfc.ShowTextAligned(2, datas[6], mx, my, 0);
                my = my - lineoffset * 1.5f;
                pdfc.ShowTextAligned(2, datas[7], mx, my, 0);
                my = my - lineoffset * 1.7f;
                pdfc.ShowTextAligned(2, datas[8], mx, my, 0);
                my = my - lineoffset * 2.9f;
                pdfc.ShowTextAligned(2, datas[9], mx, my, 0);
                my = my - lineoffset * 1.8f;
                pdfc.ShowTextAligned(2, datas[10], mx, my, 0);
                my = my - lineoffset * 1.8f;
                pdfc.ShowTextAligned(2, datas[11], mx, my, 0);
                my = my - lineoffset * 1.8f;
                pdfc.ShowTextAligned(2, datas[12], mx, my, 0);
                my = my - lineoffset * 1.8f;
                pdfc.ShowTextAligned(2, datas[13], mx, my, 0);
                my = my - lineoffset * 3f;
                // These rows take datas[18] down to datas[14] in reverse index order, so the
                // indexes map to template lines from bottom to top.
                pdfc.ShowTextAligned(2, datas[18], mx, my, 0);
                my = my - lineoffset * 1.8f;
                pdfc.ShowTextAligned(2, datas[17], mx, my, 0);
                my = my - lineoffset * 1.8f;
                pdfc.ShowTextAligned(2, datas[16], mx, my, 0);
                my = my - lineoffset * 1.8f;

                pdfc.ShowTextAligned(2, datas[15], mx, my, 0);
                my = my - lineoffset * 1.8f;

                pdfc.ShowTextAligned(2, datas[14], mx, my, 0);


                // The right-hand column uses 13.3-point units, so each 1.8 step moves 23.94
                // points: datas[19] sits at y = 725 and datas[20] at 701.06.
                lineoffset += 1.2f;
                my = 725;
                mx = 570;

                pdfc.ShowTextAligned(2, datas[19], mx, my, 0);

                my = my - lineoffset * 1.8f;

                pdfc.ShowTextAligned(2, datas[20], mx, my, 0);
                my = my - lineoffset * 1.8f;

                pdfc.ShowTextAligned(2, datas[21], mx, my, 0);
                my = my - lineoffset * 1.8f;


                pdfc.ShowTextAligned(2, datas[22], mx, my, 0);
                my = my - lineoffset * 1.8f;

                pdfc.ShowTextAligned(2, datas[23], mx, my, 0);
                my = my - lineoffset * 1.8f;

                pdfc.ShowTextAligned(2, datas[24], mx, my, 0);
                my = my - lineoffset * 1.8f;

                pdfc.ShowTextAligned(2, datas[25], mx, my, 0);
                my = my - lineoffset * 1.8f;

                pdfc.ShowTextAligned(2, datas[26], mx, my, 0);
                my = my - lineoffset * 1.8f;

                pdfc.ShowTextAligned(2, datas[27], mx, my, 0);
                my = my - lineoffset * 1.8f;

                pdfc.ShowTextAligned(2, datas[28], mx, my, 0);
                my = my - lineoffset * 1.8f;


                pdfc.ShowTextAligned(2, datas[29], mx, my, 0);
                my = my - lineoffset * 1.7f;

                pdfc.ShowTextAligned(2, datas[30], mx, my, 0);


                mx = 315;
                my = 380;
                // The account number and its confirmation sit 131 points apart on one row at y =
                // 380.
                pdfc.ShowTextAligned(0, datas[31], mx, my, 0);			//'Account No
                pdfc.ShowTextAligned(0, datas[32], mx + 131, my, 0);		//'Account No confirmta
                my = my - lineoffset * 2.2f;
                mx = mx + 131;

                {
                    // A value of the form a/b/c is split on '/' and its three parts drawn at x =
                    // 446, 478 and 506. Missing parts are skipped and extra ones dropped.
                    string[] tstr = datas[33].Split('/');
                    pdfc.ShowTextAligned(0, tstr[0], mx, my, 0);

                    if (tstr.Length > 1) { pdfc.ShowTextAligned(0, tstr[1], mx + 32, my, 0); }

                    if (tstr.Length > 2) { pdfc.ShowTextAligned(0, tstr[2], mx + 60, my, 0); }
                }
                mx = 43;
                my = 235;
                // Three boxes at x = 43, 96 and 174 are each marked only when their datas entry is
                // exactly "1", and several can be marked at once.
                if (datas[64] == "1") { pdfc.ShowTextAligned(2, "X", mx, my, 0); }
                if (datas[65] == "1") { pdfc.ShowTextAligned(2, "X", mx + 53, my, 0); }
                if (datas[66] == "1") { pdfc.ShowTextAligned(2, "X", mx + 131, my, 0); }
                pdfc.ShowTextAligned(0, datas[34], mx + 220, my + 4, 0);
                pdfc.ShowTextAligned(0, datas[35], mx + 360, my + 4, 0);
                // The next row is 235 - 13.3 * 2.6 = 200.42.
                my = my - lineoffset * 2.6f;
                pdfc.ShowTextAligned(0, datas[38], mx, my, 0);
                pdfc.ShowTextAligned(0, datas[37], mx + 301, my, 0);
                mx = mx + 400;
                {
                    // Same three-part split as above, drawn here at x = 443, 475 and 503.
                    string[] tstr = datas[36].Split('/');
                    pdfc.ShowTextAligned(0, tstr[0], mx, my, 0);
                    if (tstr.Length > 1) { pdfc.ShowTextAligned(0, tstr[1], mx + 32, my, 0); }
                    if (tstr.Length > 2) { pdfc.ShowTextAligned(0, tstr[2], mx + 60, my, 0); }
                }
                mx = 43;
                my = 158;
                pdfc.ShowTextAligned(0, datas[39], mx, my, 0);
                my = my - lineoffset * 1.9f;
                pdfc.ShowTextAligned(0, datas[40], mx, my, 0);
                my = my - lineoffset * 2f;
                pdfc.ShowTextAligned(0, datas[41], mx, my, 0);
                pdfc.ShowTextAligned(0, datas[42], mx + 224, my, 0);
                pdfc.ShowTextAligned(0, datas[43], mx + 270, my, 0);

                my = my - lineoffset * 2.1f;
                pdfc.ShowTextAligned(0, datas[46], mx, my, 0);
                pdfc.ShowTextAligned(0, datas[45], mx + 160, my, 0);
                pdfc.ShowTextAligned(0, datas[44], mx + 245, my, 0);
                my = my - lineoffset * 1.7f;
                // The += moves mx to 58 before the call, so datas[47] prints 15 points right of
                // the rows above it.
                pdfc.ShowTextAligned(0, datas[47], mx += 15, my, 0);

                //'marca licente estudiantil
                if (Vercionestudiantyl == true)
                {
                    // For the student license, two repeated "LICENCIA ESTUDIANTIL" lines are
                    // placed relative to the page size, 420 and 220 points in from the right edge
                    // and 52 below the top.
                    datasalidasyactivado = true;
                    pdfc.SetFontAndSize(bf, 17);
                    pdfc.ShowTextAligned(2, "LICENCIA ESTUDIANTIL" +
                                             "                      LICENCIA ESTUDIANTIL", newFileWidth - 420, newFileHeight - 52, 90);
                    pdfc.ShowTextAligned(2, "LICENCIA ESTUDIANTIL" +
                                                "                      LICENCIA ESTUDIANTIL", newFileWidth - 220, newFileHeight - 52, 90);
                }
                if (!datasalidasyactivado)
                {
                    pdfc.SetFontAndSize(bf, 170);
                }
                // Closes the text block opened before the header fields; closing the document then
                // writes the file.
                pdfc.EndText();
                document.Close();
                return (true);
            }
            catch (Exception ex)
            {
                // Any failure, including an index past the end of heding or datas, is reported
                // through trampa and ends in false.
                Cautom cu = new Cautom();
                cu.trampa(1, ex.Message);
                if (salida != null) salida.Close();
                return (false);
            }
        }
    }
}
