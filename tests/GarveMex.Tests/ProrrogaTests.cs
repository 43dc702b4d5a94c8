using iTextSharp.text.pdf;
using Xunit;

namespace GarveMex.Tests
{
    public class ProrrogaTests
    {
        static readonly BaseFont Bold = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, false);

        // Impresion.3 button8: the extension SC 2644, pages 1 and 2, from the AneProroga record.
        [Fact]
        public void ExtensionPrintsTheHeadingAndTheRecordOnBothPages()
        {
            using (var cl = new Cliente())
            {
                string[] intro = cl.SaveI(cl.dt.Intro, Cliente.Record(270, 28, "123-45-6789", 37, "ACME INC", 10, "660123456", 12, "01"));
                string[] anejo = cl.SaveI(cl.dt.AneProroga, Cliente.Record(100, 18, "SAN JUAN", 52, "1"));
                var p = new Classprorogapdf { Direcion_Generar_pdf = cl.Salida, datasalidasyactivado = true };

                Assert.True(p.proroga_pdf(anejo, intro, 1, true, true));

                Assert.Equal(cl.Salida + "AnejoProrroga.pdf", p.pdf_generado);
                Assert.Equal(2, PdfTexts.Pages(p.pdf_generado));
                var page1 = PdfTexts.Read(p.pdf_generado, 1);
                PdfTexts.At(page1, "1", 22, 616);
                PdfTexts.At(page1, "9", 160, 616);
                PdfTexts.At(page1, "ACME INC", 33, 544);
                PdfTexts.At(page1, "01", 186, 687);
                PdfTexts.At(page1, "SAN JUAN", 440, 466);
                PdfTexts.RightAt(page1, "X", 426, 717, Bold);
                Assert.False(PdfTexts.Has(page1, "VOID"));
                PdfTexts.At(PdfTexts.Read(p.pdf_generado, 2), "ACME INC " + cl.c.formatear_seguro_sexsualPatron("660123456"), 150, 774);
            }
        }

        // The copy that isn't activated is marked VOID; the student licence marks it instead.
        [Fact]
        public void NotActivatedIsVoidAndStudentLicenceIsMarked()
        {
            using (var cl = new Cliente())
            {
                string[] intro = cl.SaveI(cl.dt.Intro, Cliente.Record(270));
                string[] anejo = cl.SaveI(cl.dt.AneProroga, Cliente.Record(100));
                var p = new Classprorogapdf { Direcion_Generar_pdf = cl.Salida, datasalidasyactivado = false };
                Assert.True(p.proroga_pdf(anejo, intro, 1, true, false));
                var page = PdfTexts.Read(p.pdf_generado, 1);
                PdfTexts.RightAt(page, "VOID", 612 - 20, 792 - 352, Bold);
                Assert.DoesNotContain(page, t => t.Text.Contains("LICENCIA ESTUDIANTIL"));

                var s = new Classprorogapdf { Direcion_Generar_pdf = cl.Salida, datasalidasyactivado = false, Vercionestudiantyl = true };
                Assert.True(s.proroga_pdf(anejo, intro, 1, true, false));
                page = PdfTexts.Read(s.pdf_generado, 1);
                Assert.Equal(2, page.FindAll(t => t.Text.StartsWith("LICENCIA ESTUDIANTIL")).Count);
                Assert.False(PdfTexts.Has(page, "VOID"));
            }
        }

        // Impresion.3 button1: the power of attorney from the PawerA record, the state form
        // (SC 2745) in Spanish and the federal one (2848) in English.
        [Fact]
        public void PowersOfAttorneyPrintTheHeadingAndTheRepresentative()
        {
            using (var cl = new Cliente())
            {
                string[] intro = cl.SaveI(cl.dt.Intro, Cliente.Record(100, 37, "ACME INC", 10, "66-0123456", 28, "123-45-6789", 24, "JUAN", 23, "DEL", 22, "PUEBLO", 29, "JR"));
                string[] pawer = cl.SaveI(cl.dt.PawerA, Cliente.Record(100, 1, "ANA", 2, "RIOS", 6, "CPA", 7, "LLC"));
                var p = new Classprorogapdf { Direcion_Generar_pdf = cl.Salida, datasalidasyactivado = true };

                Assert.True(p.pawerAterny(intro, pawer));
                Assert.Equal(cl.Salida + "Pawer1.pdf", p.pdf_generado);
                var page = PdfTexts.Read(p.pdf_generado, 1);
                PdfTexts.At(page, "ACME INC", 40, 625);
                PdfTexts.At(page, "66-0123456", 400, 590);
                PdfTexts.At(page, "ANA RIOS CPA LLC", 40, 625 - 35 - 18 - 5 - 35 - 70);

                Assert.True(p.pawerAternyFederal(intro, pawer));
                Assert.Equal(cl.Salida + "PawerF.pdf", p.pdf_generado);
                page = PdfTexts.Read(p.pdf_generado, 1);
                PdfTexts.At(page, "JUAN  DEL  PUEBLO  JR", 45, 648);
                PdfTexts.At(page, "123     45        6789", 364, 648);
                PdfTexts.At(page, "66  0123456", 475, 623);
            }
        }
    }
}
