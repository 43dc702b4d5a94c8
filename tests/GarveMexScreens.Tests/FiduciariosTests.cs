using System.IO;
using automlib;
using Xunit;

namespace GarveMex.Tests
{
    public class FiduciariosTests
    {
        // Printfidecomisos: PREVIEW of the fiduciary return's pages 1 and 2, schedule K and, through
        // their page printers, B (anejoB_21, three pages), N (anejoNN, two pages) and O (anejoO)
        // (ClassFormalargNew.Fiduciarios), then PRINT of C and R, with R1 by anejoR1_22 (and K, N
        // and O, still ticked) into the folder chosen with SAVE / DIRECTORIO.
        [Fact]
        public void PreviewThenPrintIntoTheChosenFolder()
        {
            using (var cl = new Cliente())
            {
                cl.SaveI(cl.dt.Intro, Cliente.Record(270, 24, "SUCESION", 22, "PEREZ", 28, "333-44-5555"));
                cl.SaveI(cl.dt.incent, Cliente.Record(200, 4, "8,800"));
                cl.SaveI(cl.dt.AnejoK, Cliente.Record(50, 0, cl.dt.DSP, 2, "K-RENTA"));
                cl.SaveI(cl.dt.AnejoC, Cliente.Record(50, 6, "C-66"));
                cl.SaveI(cl.dt.AnejoN, Cliente.Record(500, 0, cl.dt.DSP, 101, "NEGOCIO UNO"));
                cl.SaveI(cl.dt.AnejoO, Cliente.Record(100, 2, "O-DOS"));
                cl.SaveI(cl.dt.AnejoB, Cliente.Record(200, 12, "1,500"));
                cl.SaveI(cl.dt.AnejoBcb, Cliente.Record(100));
                cl.SaveI(cl.dt.AnejoR, Cliente.Record(100, 2, "R-DOS"));
                cl.SaveI("1" + cl.dt.AnejoR, Cliente.Record(500, 0, cl.dt.DSP, 201, "SOCIO UNO", 280, "1"));
                using (var f = Pantalla.Abre<Printfidecomisos>(cl))
                {
                    Pantalla.Marca(f, 221, 222, 225, 1, 4, 5);
                    string pdf = new Cautom().DirecionDataI + "PlanillaFiduciarios.pdf";
                    Pantalla.Imprime(f, false);
                    Pantalla.Lector(pdf);
                    var paginas = Pantalla.Paginas(pdf);
                    Assert.Equal(9, paginas.Count);
                    PdfTexts.At(paginas[0], "SUCESION PEREZ", 40, 720);
                    PdfTexts.At(paginas[1], "8,800", 74, 682);
                    PdfTexts.RightAt(paginas[2], "1,500", 579, 481.8f, Pantalla.Negrita);
                    PdfTexts.At(paginas[5], "K-RENTA", 74, 682);
                    PdfTexts.At(paginas[6], "NEGOCIO UNO", 22, 685);
                    PdfTexts.At(paginas[8], "O-DOS", 552.41f, 664);

                    string carpeta = Path.Combine(cl.Servidor, "elegida");
                    Directory.CreateDirectory(carpeta);
                    Pantalla.Caja(f, 225).Checked = false;
                    Pantalla.Marca(f, 113, 226, 6);
                    Pantalla.Imprime(f, true, carpeta);
                    paginas = Pantalla.Paginas(Path.Combine(carpeta, "PlanillaFiduciarios.pdf"));
                    Assert.Equal(7, paginas.Count);
                    PdfTexts.At(paginas[0], "C-66", 74, 682);
                    PdfTexts.At(paginas[1], "K-RENTA", 74, 682);
                    PdfTexts.At(paginas[5], "R-DOS", 74, 682);
                    PdfTexts.At(paginas[6], "SOCIO UNO", 488, 483);
                    Assert.False(File.Exists(pdf));

                    // R with only its partners' record saved still prints the partner.
                    File.Delete(Path.Combine(cl.Servidor, Cliente.Id + cl.dt.AnejoR));
                    Pantalla.Marca(f, 6);
                    Pantalla.Imprime(f, true, carpeta);
                    paginas = Pantalla.Paginas(Path.Combine(carpeta, "PlanillaFiduciarios.pdf"));
                    Assert.Contains(paginas, p => PdfTexts.Has(p, "SOCIO UNO"));
                }
            }
        }

        // FORMAS EN BLANCO with schedules B, H, K and R: the marks that H and K set on their own
        // blank records ("1", the data mark) do not show on B or on R's partner page.
        [Fact]
        public void BlankFormsKeepEachScheduleMarksToItself()
        {
            using (var cl = new Cliente())
            using (var f = Pantalla.Abre<Printfidecomisos>(cl))
            {
                Pantalla.Marca(f, 59, 225, 229, 1, 6);
                string pdf = new Cautom().DirecionDataI + "PlanillaFiduciarios.pdf";
                Pantalla.Imprime(f, false);
                Pantalla.Lector(pdf);
                var paginas = Pantalla.Paginas(pdf);
                Assert.Equal(7, paginas.Count);
                Assert.DoesNotContain(paginas, p => PdfTexts.Has(p, "1") || PdfTexts.Has(p, "X"));
            }
        }

        // FORMAS EN BLANCO with the L depreciation box: one blank E page, as with the K box, not
        // a second one for L's record; on the trust return and on the long form (PrintLarga94).
        [Fact]
        public void BlankFormsPrintOneDepreciationPageForL()
        {
            using (var cl = new Cliente())
            {
                using (var f = Pantalla.Abre<Printfidecomisos>(cl))
                {
                    Pantalla.Marca(f, 59, 40);
                    string pdf = new Cautom().DirecionDataI + "PlanillaFiduciarios.pdf";
                    Pantalla.Imprime(f, false);
                    Pantalla.Lector(pdf);
                    Assert.Single(Pantalla.Paginas(pdf));
                }
                using (var f = Pantalla.Abre<PrintLarga94>(cl, s => s.TipoPlanilla = 1))
                {
                    Pantalla.Marca(f, 59, 40);
                    string pdf = new Cautom().DirecionDataI + "PlanillaLarga.pdf";
                    Pantalla.Imprime(f, false);
                    Pantalla.Lector(pdf);
                    Assert.Single(Pantalla.Paginas(pdf));
                }
            }
        }

        // FORMAS EN BLANCO with the extra-lines box: the client's extra F lines (part 3, from
        // its fifth row) don't go on the extra-lines PDF (with only filler it gets no page).
        [Fact]
        public void BlankExtraLinesCarryNoClientLines()
        {
            using (var cl = new Cliente())
            {
                var filas = new System.Collections.Generic.List<string>();
                for (int r = 1; r <= 5; r++) filas.AddRange(Cliente.Record(7, 0, cl.dt.DSP, 1, "FILA" + r));
                filas.Add("");
                cl.SaveI("4" + cl.dt.AnejoFp2, filas.ToArray());
                using (var f = Pantalla.Abre<Printfidecomisos>(cl))
                {
                    Pantalla.Marca(f, 59, 20);
                    string pdf = new Cautom().DirecionDataI + "    _    _    _    EXtraD_F.pdf";
                    Pantalla.Imprime(f, false);
                    bool lineas = File.Exists(pdf) && File.ReadAllText(pdf).Contains("%%EOF") && PdfTexts.Has(PdfTexts.Read(pdf, 1), "FILA5");
                    File.Delete(pdf);
                    Assert.False(lineas);
                }
            }
        }
    }
}
