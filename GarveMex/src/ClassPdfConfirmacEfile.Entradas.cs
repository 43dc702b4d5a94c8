// The receipt of an e-filed credit return (the senior and low-income credit that PrintCortaEF and
// the e-file screens print once EfileConfirmado is 3), beside the return receipt Eflieconfirmado.
using System;
using System.IO;
using System.Reflection;
using automlib;
using iTextSharp.text;
using iTextSharp.text.pdf;

namespace GarveMex
{
    public partial class ClassPdfConfirmacEfile
    {
        /// <summary>
        /// Writes heding[28] + "ConfirmCredito.pdf": the taxpayer's names, social security number
        /// and address from heding, then the saved filing of Efiledataextra (Servidor, Clientid):
        /// confirmation number, filing date and time, the credit (C65antidadaReintBruto), the
        /// refund method, and the route and account of the deposit. tIp 1 puts the template page
        /// behind the text. False after any exception, which goes to trampa.
        /// </summary>
        public bool Eflieconfirmadocreditop(string[] heding, int tIp)
        {
            try
            {
                Efiledataextra ef = new Efiledataextra(Servidor, Clientid);
                EileHora = ef.EileHorarad;
                PdfReader reader = new PdfReader(Assembly.GetExecutingAssembly().GetManifestResourceStream("GarveMex.planillreg.confirmcredito.pdf"));
                Rectangle psize = reader.GetPageSize(1);
                Cautom cu = new Cautom();
                pdf_generado = Direcion_Generar_pdf + heding[28] + "ConfirmCredito.pdf";
                Document document = new Document(psize, 50, 50, 50, 50);
                PdfWriter writer = PdfWriter.GetInstance(document, new FileStream(pdf_generado, FileMode.Create));
                document.Open();
                PdfContentByte pdfc = writer.DirectContent;
                BaseFont bf = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, false);
                document.NewPage();
                if (tIp == 1)
                {
                    pdfc.AddTemplate(writer.GetImportedPage(reader, 1), 0.0f, 0.0f);
                }
                float mx = 343, my = 621, paso = 20 * 1.7f;
                pdfc.BeginText();
                pdfc.SetFontAndSize(bf, 9);
                pdfc.ShowTextAligned(0, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29], mx, my, 0);
                my -= 20 * 1.5f;
                pdfc.ShowTextAligned(0, heding[28], mx, my, 0);
                my -= paso;
                pdfc.ShowTextAligned(0, heding[43] + " " + heding[59] + " " + heding[44] + " " + heding[45], mx, my, 0);
                my -= paso;
                pdfc.ShowTextAligned(0, heding[46], mx, my, 0);
                my -= paso;
                pdfc.ShowTextAligned(0, ef.Eileconfirmacionnum, mx, my, 0);
                my -= paso;
                pdfc.ShowTextAligned(0, ef.EFFechaHoradeRadicacion, mx, my, 0);
                my -= paso;
                // The credit to refund, as the XML sends it, blank when zero.
                long credito = cu.tranformacadealong(ef.C65antidadaReintBruto);
                pdfc.ShowTextAligned(0, credito == 0 ? "" : credito.ToString(), mx, my, 0);
                my -= paso;
                // ComoReintegra 2 marks the upper box, 1 the box 9 points lower, as on the return receipt.
                if (ef.ComoReintegra == 2) pdfc.ShowTextAligned(0, "X", mx, my, 0);
                if (ef.ComoReintegra == 1) pdfc.ShowTextAligned(0, "X", mx, my - 9, 0);
                my -= paso;
                pdfc.ShowTextAligned(0, ef.Numeroderuta, mx, my, 0);
                pdfc.ShowTextAligned(0, ef.Numerodesucuenta, mx, my - 20 * 1.6f, 0);
                pdfc.ShowTextAligned(1, cu.Company, 35 + 271, 30, 0);
                pdfc.EndText();
                document.Close();
                return true;
            }
            catch (Exception ex)
            {
                new Cautom().trampa(1, ex.Message);
                return false;
            }
        }
    }
}
