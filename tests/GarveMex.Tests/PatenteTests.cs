using Xunit;

namespace GarveMex.Tests
{
    public class PatenteTests
    {
        // Impresion.3 boxes 139/138/77: the business-volume declaration, three pages a record.
        [Fact]
        public void PatentePrintsThreePagesARecordWithTheYearFromAno()
        {
            using (var cl = new Cliente())
            {
                string[] intro = cl.SaveI(cl.dt.Intro, Cliente.Record(270));
                string[] datos = cl.SaveI(cl.dt.FormaPatente, Cliente.Record(270, 0, cl.dt.DSP, 98, "SAN JUAN"));
                var p = new Classpatentepdf { Direcion_Generar_pdf = cl.Salida, datasalidasyactivado = true, TipoPlanilla = 1, Ano = "2024" };

                Assert.True(p.Patente1(datos, intro, 0));
                // Printed again: the first file is closed, so the same PDF can be written twice.
                Assert.True(p.Patente1(datos, intro, 0));

                Assert.Equal(cl.Salida + "Patnte1.pdf", p.pdf_generado);
                Assert.Equal(3, PdfTexts.Pages(p.pdf_generado));
                var page = PdfTexts.Read(p.pdf_generado, 1);
                PdfTexts.At(page, "DECLARACION SOBRE VOLUMEN DE NEGOCIOS", 33, 726.66f);
                PdfTexts.At(page, "SAN JUAN", 500, 701.66f);
                Assert.Contains(page, t => t.Text.StartsWith("PARA EL AÑO NATURAL 2024 U OTRO") && t.X == 33);
            }
        }

        // Impresion.3 box 134: the extension request, from its "#####RTF" record.
        [Fact]
        public void PatenteExtensionPrintsItsRecord()
        {
            using (var cl = new Cliente())
            {
                string[] intro = cl.Save(cl.dt.Intro, Cliente.Record(270));
                string[] datos = cl.Save(cl.dt.PRorogaPatente, Cliente.Record(200, 0, "#####RTF", 1, "2024", 30, "01/01/2024", 31, "12/31/2024", 35, "CAROLINA"));
                var p = new Classpatentepdf { Direcion_Generar_pdf = cl.Salida, datasalidasyactivado = true, TipoPlanilla = 2, Ano = "2024" };

                Assert.True(p.Patente1Proroga(datos, intro, 0));

                Assert.Equal(cl.Salida + "PatntepRO.pdf", p.pdf_generado);
                Assert.Equal(2, PdfTexts.Pages(p.pdf_generado));
                var page = PdfTexts.Read(p.pdf_generado, 1);
                PdfTexts.At(page, "SOLICITUD DE PRORROGA DE DECLARACION", 33, 726.66f);
                PdfTexts.At(page, "CAROLINA", 505, 701.66f);
                Assert.True(PdfTexts.Has(page, "01/01"));
            }
        }
    }
}
