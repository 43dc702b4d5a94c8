using automlib;
using Xunit;

namespace GarveMex.Tests
{
    public class LargaTests
    {
        // PrintLarga94 (option 94): AUTO SELECT ticks both long-form pages and schedule A from
        // their records; PREVIEW prints them (FomaLargaPagina1) with the tax year; PRINT prints
        // schedule R (AnejoRcorrejido), the detail lists (Classpdflistasgenericas) and Anejo A1
        // (FomaCorta1), again with the year.
        [Fact]
        public void AutoSelectPreviewAndPrintTheLongForm()
        {
            using (var cl = new Cliente())
            {
                cl.SaveI(cl.dt.Intro, Cliente.Record(270, 24, "LUIS", 22, "ORTIZ", 28, "222-33-4444"));
                cl.SaveI("94" + cl.dt.FLarga, Cliente.Record(200, 10, "30,000"));
                cl.SaveI("94" + cl.dt.AnejA, Cliente.Record(100, 43, "150"));
                cl.SaveI(cl.dt.AnejoR, Cliente.Record(100, 0, cl.dt.DSP, 1, "SOCIEDAD ESPECIAL UNO"));
                cl.SaveI("list1fl.amf", new string[] { "INTERESES BANCO POPULAR", "1,200" });
                cl.SaveI(cl.dt.AnejA1, Cliente.Record(100, 3, "A1-TRES"));
                using (var f = Pantalla.Abre<PrintLarga94>(cl, s => s.TipoPlanilla = 1))
                {
                    Pantalla.Marca(f, 30);
                    Assert.True(Pantalla.Caja(f, 25).Checked && Pantalla.Caja(f, 27).Checked && Pantalla.Caja(f, 1).Checked);
                    Assert.False(Pantalla.Caja(f, 26).Checked || Pantalla.Caja(f, 3).Checked);
                    string larga = new Cautom().DirecionDataI + "PlanillaLarga.pdf";
                    Pantalla.Imprime(f, false);
                    Pantalla.Lector(larga);
                    var paginas = Pantalla.Paginas(larga);
                    Assert.Equal(3, paginas.Count);
                    PdfTexts.At(paginas[0], "LUIS ORTIZ", 40, 720);
                    PdfTexts.At(paginas[0], "30,000", 74, 682);
                    PdfTexts.RightAt(paginas[0], "2024", 572, 706, Pantalla.Negrita);
                    PdfTexts.At(paginas[1], "30,000", 74, 682);
                    PdfTexts.At(paginas[2], "150", 74, 682);

                    Pantalla.Marca(f, 23, 53, 37);
                    Pantalla.Imprime(f, true);
                    string r = new Cautom().DirecionDataI + "AnejoR.pdf";
                    string listas = new Cautom().DirecionDataI + "ListasGenericas.pdf";
                    string corta = new Cautom().DirecionDataI + "PlanillaCorta.pdf";
                    Pantalla.Lector("/p " + r);
                    Pantalla.Lector("/p " + listas);
                    Pantalla.Lector("/p " + corta);
                    var a1 = Pantalla.Paginas(corta)[0];
                    PdfTexts.At(a1, "A1-TRES", 74, 682);
                    PdfTexts.RightAt(a1, "2024", 572, 706, Pantalla.Negrita);
                    PdfTexts.At(Pantalla.Paginas(r)[0], "SOCIEDAD ESPECIAL UNO", 74, 682);
                    var lista = Pantalla.Paginas(listas)[0];
                    PdfTexts.At(lista, "LUIS ORTIZ", 40, 720);
                    PdfTexts.At(lista, "INTERESES BANCO POPULAR", 74, 682);
                    PdfTexts.At(lista, "1,200", 74, 672);
                }
            }
        }
    }
}
