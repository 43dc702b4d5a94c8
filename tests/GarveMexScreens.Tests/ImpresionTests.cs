using System.IO;
using automlib;
using Xunit;

namespace GarveMex.Tests
{
    public class ImpresionTests
    {
        // Impresion (Reproducción) for a corporation (TipoPlanilla 2): AUTO SELECT ticks F (both pages
        // read its record), S and R, whose records exist, not T; PREVIEW prints them in the one
        // FomaCorpPagina1 call (R by anejoR1).
        [Fact]
        public void AutoSelectThenPreviewTheCorporateSchedules()
        {
            using (var cl = new Cliente())
            {
                cl.Save(cl.dt.Intro, Cliente.Record(270, 37, "EMPRESA INC", 10, "66-1112223"));
                cl.Save(cl.dt.AnejoFCorp, Cliente.Record(100, 3, "2,500"));
                cl.Save(cl.dt.AnejoSCorp, Cliente.Record(100, 9, "S-9"));
                cl.Save(cl.dt.AnejoR, Cliente.Record(400, 0, cl.dt.DSP, 19, "R-19", 304, "R-304"));
                using (var f = Pantalla.Abre<Impresion>(cl, s => s.TipoPlanilla = 2))
                {
                    Pantalla.Marca(f, 30);
                    Assert.True(Pantalla.Caja(f, 85).Checked && Pantalla.Caja(f, 46).Checked && Pantalla.Caja(f, 83).Checked && Pantalla.Caja(f, 82).Checked);
                    Assert.False(Pantalla.Caja(f, 84).Checked);
                    string pdf = new Cautom().DirecionData + "PlanillaCorp.pdf";
                    Pantalla.Imprime(f, false);
                    Pantalla.Lector(pdf);
                    var paginas = Pantalla.Paginas(pdf);
                    Assert.Equal(4, paginas.Count);
                    PdfTexts.At(paginas[0], "EMPRESA INC", 40, 720);
                    PdfTexts.At(paginas[0], "2,500", 74, 682);
                    PdfTexts.At(paginas[1], "2,500", 74, 682);
                    PdfTexts.At(paginas[2], "S-9", 74, 682);
                    PdfTexts.At(paginas[3], "EMPRESA INC", 32, 544);
                    Assert.True(PdfTexts.Has(paginas[3], "R-304") && !PdfTexts.Has(paginas[3], "R-19"));
                }
            }
        }

        // Impresion for an individual (TipoPlanilla 1): PRINT of the CRIM return pages 1 and 4
        // (FomaCrimUltima) with the AS-64, which has no page printer (the CRIM record's entries as
        // numbered lines), and of the Department of State annual report (Class_DE), each in the
        // default data folder.
        [Fact]
        public void PrintTheCrimReturnAndTheAnnualReport()
        {
            using (var cl = new Cliente())
            {
                cl.SaveI(cl.dt.Intro, Cliente.Record(270, 24, "ANA", 22, "RIVERA", 28, "123-45-6789", 37, "ANA RIVERA"));
                cl.Save(cl.dt.FormaCrim, Cliente.Record(300, 1, "2024", 5, "99,999"));
                cl.Save(cl.dt.DepartamentoEstado, Cliente.Record(50, 2, "REG-123"));
                using (var f = Pantalla.Abre<Impresion>(cl, s => s.TipoPlanilla = 1))
                {
                    Pantalla.Marca(f, 92, 95, 1, 144, 114);
                    Pantalla.Imprime(f, true);
                    string crim = new Cautom().DirecionData + "PlanillaCrimUltima.pdf";
                    string informe = new Cautom().DirecionData + "InformeAnual.pdf";
                    Pantalla.Lector("/p " + crim);
                    Pantalla.Lector("/p " + informe);
                    var paginas = Pantalla.Paginas(crim);
                    Assert.Equal(3, paginas.Count);
                    PdfTexts.At(paginas[0], "99,999", 42, 562);
                    PdfTexts.At(paginas[1], "99999", 348.25f, 660.55f);
                    PdfTexts.At(paginas[2], "99,999", 74, 672);
                    File.Delete(new Cautom().DirecionData + "PlanillCrim.pdf");
                    File.Delete(new Cautom().DirecionData + "PlnaCrim4.pdf");
                    File.Delete(new Cautom().DirecionData + "CrimModelo21.pdf");
                    paginas = Pantalla.Paginas(informe);
                    Assert.Equal(2, paginas.Count);
                    PdfTexts.At(paginas[0], "ANA RIVERA", 40, 720);
                    PdfTexts.At(paginas[0], "CORPORACION  CON FINES DE LUCRO", 40, 706);
                    PdfTexts.At(paginas[0], "REG-123", 74, 682);
                }
            }
        }

        // Ticking one entity type while another is ticked leaves the new one ticked, the old one
        // clear and the type of the new one.
        [Fact]
        public void TickingAnotherEntityTypeKeepsIt()
        {
            using (var cl = new Cliente())
            using (var f = Pantalla.Abre<Impresion>(cl, s => s.TipoPlanilla = 2))
            {
                Pantalla.Marca(f, 144, 143);
                Assert.True(Pantalla.Caja(f, 143).Checked);
                Assert.False(Pantalla.Caja(f, 144).Checked);
                Assert.Equal(2, f.TipodeEstadoSituacion);
            }
        }
    }
}
