using automlib;
using Xunit;

namespace GarveMex.Tests
{
    public class EfileTests
    {
        // PrintCortaEF box 182 (and the VB e-file screens): the receipt of a confirmed e-filed return.
        [Fact]
        public void ReceiptPrintsTheTaxpayerAndTheSavedConfirmation()
        {
            using (var cl = new Cliente())
            {
                string[] intro = cl.SaveI(cl.dt.Intro, Cliente.Record(270, 24, "JUAN", 23, "DEL", 22, "PUEBLO", 29, "JR", 28, "123-45-6789"));
                var ef = new Efiledataextra(cl.Servidor, Cliente.Id);
                ef.EfileConfirmado = 2;
                ef.Eileconfirmacionnum = "PR-2024-000123";
                ef.pagoaefectuarElectr = "1,500";
                ef.guarda();
                var r = new ClassPdfConfirmacEfile { Direcion_Generar_pdf = cl.Salida, datasalidasyactivado = true, Servidor = cl.Servidor, Clientid = Cliente.Id };

                Assert.True(r.Eflieconfirmado(intro, 1));

                Assert.Equal(cl.Salida + "123-45-6789ConfirmEfile.pdf", r.pdf_generado);
                var page = PdfTexts.Read(r.pdf_generado, 1);
                PdfTexts.At(page, "JUAN  DEL  PUEBLO  JR", 343, 621);
                PdfTexts.At(page, "123-45-6789", 343, 591);
                PdfTexts.At(page, "PR-2024-000123", 343, 489);
                PdfTexts.At(page, "1500", 343, 489 - 34 - 34 - 32);
            }
        }
    }
}
