/*
 * Builds two PDF pages from templates embedded in this assembly: a confirmation sheet for an
 * electronically filed return and a short error report. Both methods read the client's filing data
 * through Efiledataextra using Servidor and Clientid. Those two properties and
 * Direcion_Generar_pdf must therefore be set before either call. Each method opens a Document the
 * size of the template's first page and, when tIp is 1, stamps that page as a background. It then
 * writes text at fixed coordinates, closes the document and leaves the output path in
 * pdf_generado. Any exception goes to Cautom.trampa and comes back to the caller as false instead
 * of being thrown.
 */
using System;
using System.Windows.Forms;
using System.Web;
using System.IO;
using System.Reflection;
using TributaLib;
using iTextSharp.text.pdf;
using iTextSharp.text;
using automlib;


namespace GarveMex
{
    //imprime confirmacion Efile
    public partial class ClassPdfConfirmacEfile
    {
        /// <summary>
        /// Shared date helper: it reformats the payment date on the confirmation sheet and supplies
        /// the HORA value on the error report.
        /// </summary>
        Classfechas1 fc = new Classfechas1();
        string servr = "";
        string clien = "";
        string direciongenerarpdf = "";
        /// <summary>
        /// Supplies the record keys (AnejDETA12, DSP, AnejoCR65) that are appended to Clientid when
        /// stored records are read.
        /// </summary>
        Clasedata dt = new Clasedata();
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
        /// <summary>
        /// Passed with Clientid to Efiledataextra and to BinRecordLectorI in both methods to locate
        /// the client's data.
        /// </summary>
        public string Servidor
        {
            get { return servr; }

            set { servr = value; }
        }
        private int valbool80 = 0;
        /// <summary>
        /// Selects the confirmation template: 2 picks the Confirmaclarga resource, and any other
        /// value keeps the default confirm resource.
        /// </summary>
        public int Tipodeforma
        {
            get { return valbool80; }

            set { valbool80 = value; }
        }
        private string valbool89 = "";
        /// <summary>
        /// Filled by Eflieconfirmado from Efiledataextra.EileHorarad, so it holds a value only
        /// after that call.
        /// </summary>
        public string EileHora
        {
            get { return valbool89; }

            set { valbool89 = value; }

        }
        public string Clientid
        {
            get { return clien; }

            set { clien = value; }
        }
        private string pdfgenerado;
        /// <summary>
        /// Full path of the last PDF written. It is assigned before the file is created, so it is
        /// already set even when generation fails later.
        /// </summary>
        public string pdf_generado
        {
            get { return pdfgenerado; }

            set { pdfgenerado = value; }
        }
        /// <summary>
        /// Directory prefix for output files. File names are appended with no separator, so the
        /// value must end with one.
        /// </summary>
        public string Direcion_Generar_pdf
        {
            get { return direciongenerarpdf; }

            set { direciongenerarpdf = value; }
        }
        /// <summary>
        /// Writes the confirmation sheet. heding must hold at least 60 entries because indexes up
        /// to 59 are read, and tIp == 1 puts the template page behind the text. Returns true once
        /// the document is closed.
        /// </summary>
        public bool Eflieconfirmado(string[] heding, int tIp)
        {

            try
            {
                //lee rutina
                Efiledataextra ef = new Efiledataextra(Servidor, Clientid);
                // Copies the filing time out so callers can read it through EileHora after this
                // method returns.
                EileHora = ef.EileHorarad;
                bool cuser = ef.ConfirmaElUsUario;

                Assembly myAssembly = Assembly.GetExecutingAssembly();
                string sourc = "GarveMex.planillreg.confirm_2011.pdf";
                if (Tipodeforma == 2) { sourc = "GarveMex.planillreg.Confirmaclarga.pdf"; }
                // Only page 1 of the template is used, both for the page size and as the
                // background.
                PdfReader reader = new PdfReader(myAssembly.GetManifestResourceStream(sourc));
                Rectangle psize = reader.GetPageSize(1);
                float width = psize.Width;
                float height = psize.Height;
                float newFileWidth = width;
                float newFileHeight = height;
                Cautom cu = new Cautom();
                float lineoffset = 20;
                float my = newFileHeight;
                float mx = newFileWidth;
                long tlon = 0;
                // The output name embeds heding[28], so each identifier gets its own file;
                // FileMode.Create overwrites an earlier file with the same name.
                pdf_generado = Direcion_Generar_pdf + heding[28] + "ConfirmEfile.pdf";
                if (versionprueva)
                {
                    pdf_generado = Direcion_Generar_pdf + heding[28] + "ConfirmEfile.pdf";
                }

                // Sizing the new document to the template's page lets the imported page sit at
                // origin 0,0 without scaling.
                Document document = new Document(psize, 50, 50, 50, 50);
                PdfWriter writer = PdfWriter.GetInstance(document, new FileStream(pdf_generado, FileMode.Create));
                document.Open();

                PdfContentByte pdfc = writer.DirectContent;

                // The CP1252 encoding covers the ñ in the year heading printed below.
                BaseFont bf = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, false);

                document.NewPage();

                // With any other tIp the text is written on a blank page of the same size, and the
                // template is not included.
                if (tIp == 1)	//planilla regular enviada por email
                {

                    iTextSharp.text.pdf.PdfImportedPage page1 = writer.GetImportedPage(reader, 1);
                    pdfc.AddTemplate(page1, 0.0f, 0.0f);

                }
                my = my - 50;
                mx = 35;
                pdfc.BeginText();
                pdfc.SetFontAndSize(bf, 9);
                my = my - lineoffset;
                my = 741;
                mx = 306;
                pdfc.SetFontAndSize(bf, 8);

                pdfc.SetFontAndSize(bf, 9);
                // PDF y coordinates grow upward, so each step subtracts from my to move down one
                // row. Rows start at 665: the name row lands at 665 - 20 * 2.2 = 621 and the next
                // row at 621 - 30 = 591.
                my = 665;
                mx = 35;
                pdfc.ShowTextAligned(1, "Año 2023- Tax Year 2023", 306, my - 4, 0);
                my = my - lineoffset * 2.2f;
                // Name parts are joined from heding 24, 23, 22 and 29 in that order, with two
                // spaces between them. All values in this column share x = 343 (35 + 308).
                pdfc.ShowTextAligned(0, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29], mx + 308, my, 0);
                my = my - lineoffset * 1.5f;
                string ar = heding[28];
                pdfc.ShowTextAligned(0, ar, mx + 308, my, 0);
                my = my - lineoffset * 1.7f;
                pdfc.ShowTextAligned(0, heding[43] + " " + heding[59] + " " + heding[44] + " " + heding[45], mx + 308, my, 0);
                my = my - lineoffset * 1.7f;
                pdfc.ShowTextAligned(0, heding[46], mx + 308, my, 0);
                my = my - lineoffset * 1.7f;
                pdfc.ShowTextAligned(0, ef.Eileconfirmacionnum, mx + 308, my, 0);
                my = my - lineoffset * 1.7f;
                string str = "";
                str = ef.EFFechaHoradeRadicacion;
                pdfc.ShowTextAligned(0, str, mx + 308, my, 0);
                my = my - lineoffset * 1.7f;
                str = "";
                // If the helper returns "00-00-" the field stays blank. Otherwise every dash
                // becomes a slash, so a-b-c prints as a/b/c.
                str = fc.fechaEntraYYYY_MM_DDsaled_m_YYYY(ef.fechapagoarealisar);
                if (str == "00-00-") { str = ""; }
                str = str.Replace("-", "/");
                pdfc.ShowTextAligned(0, str, mx + 308, my, 0);
                my = my - lineoffset * 1.6f;

                str = "";
                // The amount is converted to a whole number by tranformacadealong. This field
                // prints "0" when nothing is paid, unlike the rows below, which blank a zero.
                tlon = cu.tranformacadealong(ef.pagoaefectuarElectr);
                str = tlon.ToString();
                pdfc.ShowTextAligned(0, str, mx + 308, my, 0);
                str = ""; // margen pagina de confirmacion pago a debitar
                my = my - lineoffset * 1.6f;
                // Route and account number appear only when there is no gross refund. The row
                // position still advances either way, so later rows stay on their template lines.
                if (cu.tranformacadealong(ef.CantidadaReintBruto) <= 0) { pdfc.ShowTextAligned(0, ef.Numeroderuta, mx + 308, my, 0); }
                my = my - lineoffset * 1.6f;
                if (cu.tranformacadealong(ef.CantidadaReintBruto) <= 0) { pdfc.ShowTextAligned(0, ef.Numerodesucuenta, mx + 308, my, 0); }
                my = my - lineoffset * 1.6f;
                // Balance left after the electronic payment. A debt of 1500 with a payment of 1000
                // prints 500; a payment of 2000 gives -500, which is clamped to 0 and then printed
                // as blank.
                tlon = cu.tranformacadealong(ef.DeudaContributiva);
                tlon -= cu.tranformacadealong(ef.pagoaefectuarElectr);
                if (tlon < 0)
                {
                    tlon = 0;
                }
                str = tlon.ToString();
                if (str == "0") { str = ""; }
                pdfc.ShowTextAligned(0, str, mx + 308, my, 0);
                my = my - lineoffset * 1.6f;
                tlon = cu.tranformacadealong(ef.CantidadaReintBruto);
                str = tlon.ToString();
                if (str == "0") { str = ""; }

                pdfc.ShowTextAligned(0, str, mx + 308, my, 0);		// total
                my = my - lineoffset * 1.5f;
                // The estimated contribution is printed exactly as stored, without conversion.
                // This group of values sits at x = 535 (35 + 500) and uses mode 2 instead of 0.
                str =  ef.ContribucionEstimada;
                pdfc.ShowTextAligned(2, str, mx + 500, my, 0);	// estimada
                my = my - lineoffset * 1.3f;
                tlon = cu.tranformacadealong(ef.EstuarioPutoBalance);
                str = tlon.ToString();
                if (str == "0") { str = ""; }
                pdfc.ShowTextAligned(2, str, mx + 500, my, 0);

                my = my - lineoffset * 1.3f;
                tlon = cu.tranformacadealong(ef.UPRaportacion);
                str = tlon.ToString();
                if (str == "0") { str = ""; }
                pdfc.ShowTextAligned(2, str, mx + 500, my, 0);	// upr reintegra


                my = my - lineoffset * 1.3f;
                tlon = cu.tranformacadealong(ef.CantidadaReintNeto);
                str = tlon.ToString();
                if (str == "0") { str = ""; }
                pdfc.ShowTextAligned(2, str, mx + 500, my, 0);	// Isef reintegra
                my = my - lineoffset * 0.8f;

                // tlon still holds the net refund here, so the refund-method box is marked only
                // when that amount is positive. ComoReintegra 2 marks the upper box, 1 marks the
                // box 9 points lower, and any other value marks neither.
                if (tlon > 0)
                {//isef reintegra
                    if (ef.ComoReintegra == 2)
                    {
                        pdfc.ShowTextAligned(0, "X", mx + 68, my, 0);
                    }
                    else if (ef.ComoReintegra == 1)
                    {
                        pdfc.ShowTextAligned(0, "X", mx + 68, my - 9, 0);
                    }
                }
                my = my - lineoffset * 1.8f;

                // Scans the client's stored record list for an entry equal to dt.DSP and treats a
                // non-empty value two positions after it as present. That result moves the final X
                // between two boxes 9 points apart.
                string[] lin3 = cu.BinRecordLectorI(Clientid + "help" + dt.AnejDETA12, Servidor);
                bool marcaestevillon = false;

                if (lin3 != null && lin3.Length != 0)
                {
                    for (int i = 0; i < lin3.Length; i++)
                    {
                        if (lin3[i] == dt.DSP) //lee memoria ver detalle
                        {
                           
                            if (lin3[i+2] != "")
                            {
                                marcaestevillon = true;
                            }
                        }
                    }
                }
                if (marcaestevillon == true)
                {
                    pdfc.ShowTextAligned(0, "X", mx + 327, my, 0);
                }
                else
                {
                    pdfc.ShowTextAligned(0, "X", mx + 327, my-9, 0);
                }

				//*************************margen abajo*************
				pdfc.ShowTextAligned(1, cu.Company, mx + 271, 30, 0);
				pdfc.EndText();
				// Closing the document flushes the page and finishes the file at pdf_generado.
				document.Close();

				return (true);
            }
            catch (Exception ex)
            {
                // Failures are reported through trampa with the message only; the method then
                // returns false, so callers must check the result.
                Cautom cu = new Cautom();
                cu.trampa(1, ex.Message);
                return (false);
            }
        }
        /// <summary>
        /// Mensage and Mensage2 form the body text of the error report, joined by a single space.
        /// </summary>
        private string mensag = "";
        public string Mensage
        {
            get { return mensag; }

            set { mensag = value; }
        }
        private string mensag2 = "";
        public string Mensage2
        {
            get { return mensag2; }

            set { mensag2 = value; }
        }
        private string mensag3 = "";
        public string Mensage3
        {
            get { return mensag3; }

            set { mensag3 = value; }
        }
        private string mensag4 = "";
        public string Pregunta
        {
            get { return mensag4; }

            set { mensag4 = value; }
        }
        private string mensag5 = "";
        public string Contesta
        {
            get { return mensag5; }

            set { mensag5 = value; }
        }
        private bool mensag6 = false;
        public bool versionprueva
        {
            get { return mensag6; }

            set { mensag6 = value; }
        }
        /// <summary>
        /// Writes the error report as ConfiErr.pdf on a blank embedded page. It lists name,
        /// identifier, time and day, followed by the Mensage and Mensage2 text in a wrapped column.
        /// </summary>
        public bool EflieconfiRepoteror(string[] heding, int tIp)
        {

            try
            {
                //lee rutina
                Efiledataextra ef = new Efiledataextra(Servidor, Clientid);
                bool cuser = ef.ConfirmaElUsUario;

				Assembly myAssembly = Assembly.GetExecutingAssembly();
                string sourc = "GarveMex.PDFENBLANCO.pdf";
                PdfReader reader = new PdfReader(myAssembly.GetManifestResourceStream(sourc));
                Rectangle psize = reader.GetPageSize(1);
                float width = psize.Width;
                float height = psize.Height;
                float newFileWidth = width;
                float newFileHeight = height;
                Cautom cu = new Cautom();
                // encripta is switched on only for this single read of the AnejoCR65 record and
                // switched off right after, so later Cautom calls run with it off.
                cu.encripta = true;
				cu.BinRecordLectorI(Clientid + dt.AnejoCR65, Servidor);
				cu.encripta = false;


				float lineoffset = 20;
                float my = newFileHeight;
                float mx = newFileWidth;
                // The file name is fixed, so each report replaces the previous one in the same
                // directory.
                pdf_generado = Direcion_Generar_pdf + "ConfiErr.pdf";

				Document document = new Document(psize, 50, 50, 50, 50);
                PdfWriter writer = PdfWriter.GetInstance(document, new FileStream(pdf_generado, FileMode.Create));
				document.Open();

				PdfContentByte pdfc = writer.DirectContent;

				BaseFont bf = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, false);

                document.NewPage();

                if (tIp == 1)	//planilla regular enviada por email
                {

                    iTextSharp.text.pdf.PdfImportedPage page1 = writer.GetImportedPage(reader, 1);
                    pdfc.AddTemplate(page1, 0.0f, 0.0f);

                }

				float mx2 = 88;
				float my2 = 306;

                if (tIp == 1)
                {
                    mx2 -= 0;
                    my2 += 0;
                }

                pdfc.BeginText();
                pdfc.SetFontAndSize(bf, 9);
                // Heading lines step down 20 points each from 730: 730, 710, 690, 670 and 650.
                // This leaves my at 630 for the top of the message column.
                my = 730;
                mx = 35;
                pdfc.ShowTextAligned(0, "TRIBUTA INDIVIDUOS 2016", mx, my, 0);
                my = my - lineoffset * 1;
                pdfc.ShowTextAligned(0, "NOMBRE CONTRIBUYENTE: " + heding[24] + " " + heding[23] + " " + heding[22] + " " + heding[29], mx, my, 0);
                my = my - lineoffset * 1;
                pdfc.ShowTextAligned(0, "NUMERO SEGURO SOCIAL: " + heding[28], mx, my, 0);
                my = my - lineoffset * 1;
                pdfc.ShowTextAligned(0, "HORA: " + fc.horahuy(), mx, my, 0);
                my = my - lineoffset * 1;
                pdfc.ShowTextAligned(0, "DIA: " + ef.EileFechaadicional, mx, my, 0);
                string str2 = mensag + " " +mensag2;

                
                my = my - lineoffset * 1;
                pdfc.SetFontAndSize(bf, 7);
                ColumnText myColumn = new ColumnText(pdfc);
                // The column spans the rectangle between (35, 630) and (450, 450), so the joined
                // message wraps at x = 450 and has 180 points of height available.
                myColumn.SetSimpleColumn(mx, my, 450, 450);
                Paragraph parph = new Paragraph(str2);
                parph.Alignment = Element.ALIGN_LEFT;
                myColumn.AddElement(parph);
                myColumn.Go();
				pdfc.EndText();
				document.Close();

				return (true);
            }
            catch (Exception ex)
            {
                // Same failure path as the confirmation sheet: the message goes to trampa and the
                // result is false.
                Cautom cu = new Cautom();
                cu.trampa(1, ex.Message);
                return (false);
            }
        }
    }
}
