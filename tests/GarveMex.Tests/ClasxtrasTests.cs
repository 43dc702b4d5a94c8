using Xunit;

namespace GarveMex.Tests
{
    public class ClasxtrasTests
    {
        // ImpresionConducto boxes 1/2 and ImpresionSociedades box 1: the 480.6 S and 480.6 SE of
        // the forma4806se record, two pages a partner.
        [Fact]
        public void Forms4806SAndSEPrintThePartnerOfEachRecord()
        {
            using (var cl = new Cliente())
            {
                string[] intro = cl.Save(cl.dt.Intro, Cliente.Record(270, 12, "01", 140, "24", 37, "SOCIEDAD ABC"));
                string[] socios = cl.Save(cl.dt.forma4806se, Cliente.Record(200, 0, cl.dt.DSP, 1, "ANA RIOS", 2, "123-45-6789"));

                var s = new Clasxtras { Direcion_Generar_pdf = cl.Salida, datasalidasyactivado = true, S480Spelada = true };
                Assert.True(s.forma406s(socios, intro, 0));
                Assert.Equal(cl.Salida + "Informat4806.pdf", s.pdf_generado);
                Assert.Equal(2, PdfTexts.Pages(s.pdf_generado));
                var page = PdfTexts.Read(s.pdf_generado, 1);
                PdfTexts.At(page, "01", 234, 687);
                PdfTexts.At(page, "2024", 516, 704);
                PdfTexts.At(page, "ANA RIOS", 40, 663);
                PdfTexts.At(page, "123-45-6789", 380, 663);

                var se = new Clasxtras { Direcion_Generar_pdf = cl.Salida, datasalidasyactivado = true };
                Assert.True(se.forma406se(socios, intro, 0));
                Assert.Equal(cl.Salida + "Informat4806se.pdf", se.pdf_generado);
                page = PdfTexts.Read(se.pdf_generado, 1);
                PdfTexts.At(page, "01", 249, 687);
                PdfTexts.At(page, "ANA RIOS", 40, 665);
                PdfTexts.At(page, "123-45-6789", 380, 665);
            }
        }
    }
}
