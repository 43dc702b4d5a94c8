using System.Linq;
using automlib;
using Xunit;

namespace GarveMex.Tests
{
    public class SociedadesTests
    {
        static Cliente Sociedad()
        {
            var cl = new Cliente();
            cl.Save(cl.dt.Intro, Cliente.Record(270, 37, "SOCIEDAD XYZ", 10, "66-7654321"));
            cl.Save(cl.dt.informCurp, Cliente.Record(100, 7, "45,000"));
            cl.Save(cl.dt.AnejoACorp, Cliente.Record(200, 5, "300"));
            cl.Save(cl.dt.AnejoR, Cliente.Record(400, 0, cl.dt.DSP));
            return cl;
        }

        // ImpresionSociedades: AUTO SELECT ticks the forms whose records exist (page 1, A, R);
        // PREVIEW prints page 1 and A (anejoA, template pages 7 and 8), PRINT page 2, then B3 and R
        // (anejoR1) in the second batch.
        [Fact]
        public void AutoSelectThenPreviewAndPrintThePartnershipReturn()
        {
            using (var cl = Sociedad())
            using (var f = Pantalla.Abre<ImpresionSociedades>(cl, s => s.TipoPlanilla = 2))
            {
                Pantalla.Marca(f, 30);
                Assert.True(Pantalla.Caja(f, 68).Checked && Pantalla.Caja(f, 73).Checked && Pantalla.Caja(f, 82).Checked);
                Assert.False(Pantalla.Caja(f, 85).Checked || Pantalla.Caja(f, 61).Checked || Pantalla.Caja(f, 60).Checked);
                Pantalla.Caja(f, 82).Checked = false;

                string pdf = new Cautom().DirecionData + "PlanillaCorp.pdf";
                Pantalla.Imprime(f, false);
                Pantalla.Lector(pdf);
                var paginas = Pantalla.Paginas(pdf);
                Assert.Equal(3, paginas.Count);
                PdfTexts.At(paginas[0], "SOCIEDAD XYZ", 40, 720);
                PdfTexts.At(paginas[0], "45,000", 74, 682);

                Pantalla.Marca(f, 61, 60, 82);
                Pantalla.Imprime(f, true);
                Pantalla.Lector("/p " + pdf);
                Assert.Single(Pantalla.Paginas(pdf));
                pdf = new Cautom().DirecionData + "AnejoRcorp.pdf";
                Pantalla.Lector("/p " + pdf);
                paginas = Pantalla.Paginas(pdf);
                Assert.Equal(2, paginas.Count);
                PdfTexts.At(paginas[0], "SOCIEDAD XYZ", 40, 720);
                PdfTexts.At(paginas[1], "SOCIEDAD XYZ", 32, 544);

                // Page 3 with only its second record saved prints that record's entries.
                cl.Save(cl.dt.informsos3b, Cliente.Record(100, 4, "2,500"));
                Pantalla.Marca(f, 62);
                pdf = new Cautom().DirecionData + "PlanillaCorp.pdf";
                Pantalla.Imprime(f, false);
                Pantalla.Lector(pdf);
                Assert.True(PdfTexts.Has(Pantalla.Paginas(pdf)[0], "2,500"));
            }
        }

        // FORMAS EN BLANCO: the pages come out without the client's name or amounts.
        [Fact]
        public void BlankFormsCarryNoClientData()
        {
            using (var cl = Sociedad())
            using (var f = Pantalla.Abre<ImpresionSociedades>(cl, s => s.TipoPlanilla = 2))
            {
                Pantalla.Marca(f, 59, 68);
                string pdf = new Cautom().DirecionData + "PlanillaCorp.pdf";
                Pantalla.Imprime(f, false);
                Pantalla.Lector(pdf);
                var pagina = Pantalla.Paginas(pdf)[0];
                Assert.False(PdfTexts.Has(pagina, "SOCIEDAD XYZ") || PdfTexts.Has(pagina, "45,000"));
                Assert.True(PdfTexts.Has(pagina, "BORRADOR        BORRADOR        BORRADOR"));
            }
        }

        // The detail list prints each record of the detail files once, the last file's too.
        [Fact]
        public void DetailListPrintsTheLastFileOnce()
        {
            using (var cl = Sociedad())
            using (var f = Pantalla.Abre<ImpresionSociedades>(cl, s => s.TipoPlanilla = 2))
            {
                cl.Save("ParteIVIGcorp.txt", Cliente.Record(2, 0, "FILA UNO", 1, "FILA DOS"));
                Pantalla.Marca(f, 76);
                string pdf = new Cautom().DirecionData + "ListasGenericas.pdf";
                Pantalla.Imprime(f, false);
                Pantalla.Lector(pdf);
                var pagina = Pantalla.Paginas(pdf)[0];
                Assert.Single(pagina.Where(t => t.Text.Contains("FILA DOS")));
            }
        }
    }
}
