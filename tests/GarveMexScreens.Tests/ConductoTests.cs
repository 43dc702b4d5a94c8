using automlib;
using Xunit;

namespace GarveMex.Tests
{
    public class ConductoTests
    {
        // ImpresionConducto: the 480.2(EC) pages its Load ticks, with B and GI, whose records hold
        // amounts (GI from its four records, "2c" the third), in PREVIEW; then page 1 and R in PRINT.
        [Fact]
        public void PreviewAndPrintTheConduitReturn()
        {
            using (var cl = new Cliente())
            {
                cl.Save(cl.dt.Intro, Cliente.Record(270, 37, "CONDUCTO ABC LLC", 10, "66-0123456"));
                cl.Save(cl.dt.FormaCond, Cliente.Record(300, 5, "12,500"));
                cl.Save(cl.dt.AnejoB, Cliente.Record(100, 3, "1,000"));
                cl.Save("c" + cl.dt.AnejoG, Cliente.Record(20, 1, "10"));
                cl.Save("2c" + cl.dt.AnejoG, Cliente.Record(20, 4, "777"));
                cl.Save("c" + cl.dt.AnejoR, Cliente.Record(400, 0, cl.dt.DSP, 1, "SOCIO UNO"));
                string pdf = new Cautom().DirecionData + "PlanillaConducto.pdf";
                using (var f = Pantalla.Abre<ImpresionConducto>(cl, s => s.TipoPlanilla = 2))
                {
                    Assert.True(Pantalla.Caja(f, 74).Checked && Pantalla.Caja(f, 60).Checked && !Pantalla.Caja(f, 82).Checked);
                    Pantalla.Imprime(f, false);
                    Pantalla.Lector(pdf);
                    var paginas = Pantalla.Paginas(pdf);
                    Assert.Equal(10, paginas.Count);
                    PdfTexts.At(paginas[0], "CONDUCTO ABC LLC", 40, 720);
                    PdfTexts.RightAt(paginas[0], "66-0123456", 572, 720, Pantalla.Negrita);
                    PdfTexts.At(paginas[0], "12,500", 74, 682);
                    PdfTexts.At(paginas[7], "1,000", 74, 682);
                    PdfTexts.At(paginas[8], "10", 74, 682);
                    PdfTexts.RightAt(paginas[8], "3.4", 68, 672, Pantalla.Courier);
                    PdfTexts.At(paginas[8], "777", 74, 672);

                    Pantalla.Marca(f, 82);
                    Pantalla.Imprime(f, true);
                    Pantalla.Lector("/p " + pdf);
                    paginas = Pantalla.Paginas(pdf);
                    Assert.Equal(4, paginas.Count);
                    PdfTexts.At(paginas[2], "SOCIO UNO", 74, 682);
                }
            }
        }
    }
}
