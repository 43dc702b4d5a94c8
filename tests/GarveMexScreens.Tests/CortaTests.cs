using automlib;
using Xunit;

namespace GarveMex.Tests
{
    public class CortaTests
    {
        static Cliente Individuo()
        {
            var cl = new Cliente();
            cl.SaveI(cl.dt.Intro, Cliente.Record(270, 24, "ANA", 22, "RIVERA", 29, "", 28, "123-45-6789"));
            return cl;
        }

        // PrintCortaEF: its Load preselects pages 1 and 2, CH (its record has an entry) and B2 (its
        // BN record has a credit); PREVIEW prints the pages and CH in PlanillaCorta.pdf
        // (FomaCorta1) and B2 on its own (FomaCortaAnchos).
        [Fact]
        public void PreselectThenPreviewTheShortForm()
        {
            using (var cl = Individuo())
            {
                cl.SaveI(cl.dt.FCortaEF, Cliente.Record(100, 3, "5,000"));
                cl.SaveI(cl.dt.AnejoCH, Cliente.Record(50, 2, "CH-DEP"));
                cl.SaveI(cl.dt.AnejoBN, Cliente.Record(60, 41, "800"));
                using (var f = Pantalla.Abre<PrintCortaEF>(cl))
                {
                    Assert.True(Pantalla.Caja(f, 6).Checked && Pantalla.Caja(f, 7).Checked && Pantalla.Caja(f, 11).Checked && Pantalla.Caja(f, 9).Checked);
                    Assert.False(Pantalla.Caja(f, 14).Checked || Pantalla.Caja(f, 15).Checked);
                    Pantalla.Imprime(f, false);
                    string corta = new Cautom().DirecionDataI + "PlanillaCorta.pdf";
                    string b2 = new Cautom().DirecionDataI + "AnejoF_R_yO_b2.pdf";
                    Pantalla.Lector(corta);
                    Pantalla.Lector(b2);
                    var paginas = Pantalla.Paginas(corta);
                    Assert.Equal(3, paginas.Count);
                    PdfTexts.At(paginas[0], "ANA RIVERA", 40, 720);
                    PdfTexts.At(paginas[0], "5,000", 74, 682);
                    PdfTexts.At(paginas[1], "5,000", 74, 682);
                    PdfTexts.At(paginas[2], "CH-DEP", 74, 682);
                    Assert.Single(Pantalla.Paginas(b2));
                }
            }
        }

        // PrintCortaEF once the credit return is filed (EfileConfirmado 3): PRINT of the senior
        // credit form and of its e-file receipt (Eflieconfirmadocreditop) with the saved filing.
        [Fact]
        public void PrintTheCreditFormAndItsReceipt()
        {
            using (var cl = Individuo())
            {
                var ef = new Efiledataextra(cl.Servidor, Cliente.Id) { EfileConfirmado = 3, Eileconfirmacionnum = "CR-2024-77", C65antidadaReintBruto = "450" };
                ef.guarda();
                using (var f = Pantalla.Abre<PrintCortaEF>(cl, s => s.EfileConfirmado = 3))
                {
                    Assert.True(Pantalla.Caja(f, 16).Enabled && Pantalla.Caja(f, 17).Enabled);
                    Pantalla.Marca(f, 16, 17);
                    Pantalla.Imprime(f, true);
                    string credito = new Cautom().DirecionDataI + "ANA_RIVERA_Ct.pdf";
                    string recibo = new Cautom().DirecionDataI + "123-45-6789ConfirmCredito.pdf";
                    Pantalla.Lector("/p " + credito);
                    Pantalla.Lector("/p " + recibo);
                    Assert.False(Pantalla.Caja(f, 17).Checked);
                    Pantalla.Paginas(credito);
                    var pagina = Pantalla.Paginas(recibo)[0];
                    PdfTexts.At(pagina, "ANA    RIVERA  ", 343, 621);
                    PdfTexts.At(pagina, "123-45-6789", 343, 591);
                    PdfTexts.At(pagina, "CR-2024-77", 343, 489);
                    PdfTexts.At(pagina, "450", 343, 421);

                    // FORMAS EN BLANCO opens the return pages, locked for the filed credit.
                    Pantalla.Marca(f, 4);
                    Assert.True(Pantalla.Caja(f, 6).Enabled && Pantalla.Caja(f, 15).Enabled);
                }
            }
        }
    }
}
