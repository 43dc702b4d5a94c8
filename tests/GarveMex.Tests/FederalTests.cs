using System;
using System.Collections.Generic;
using System.Reflection;
using Xunit;

namespace GarveMex.Tests
{
    public class FederalTests
    {
        // Impresion boxes 21/36/47/48: the 1040-PR, called with tIp 1 as the screen calls it.
        [Fact]
        public void Form1040PRPrintsTheTaxYearRow()
        {
            using (var cl = new Cliente())
            {
                string[] intro = cl.SaveI(cl.dt.Intro, Cliente.Record(270, 12, "01", 13, "01", 21, "12", 16, "31", 15, "2024"));
                string[] datos = cl.SaveI(cl.dt.Forma1040, Cliente.Record(300));
                string[] cb = cl.SaveI(cl.dt.Forma1040cb, Cliente.Record(300));
                string[] hoja = cl.SaveI(cl.dt.For1040hojatrab, Cliente.Record(300));
                var f = new Clas1040PR { Direcion_Generar_pdf = cl.Salida, datasalidasyactivado = true, Clientid = Cliente.Id, Servidor = cl.Servidor };
                f.Pajinas[1] = true;

                Assert.True(f.Foma1040PR(datos, cb, intro, 1, hoja, false));

                Assert.Equal(cl.Salida + "1040pr1.pdf", f.pdf_generado);
                Assert.Equal(2, PdfTexts.Pages(f.pdf_generado));
                var page = PdfTexts.Read(f.pdf_generado, 1);
                PdfTexts.At(page, "01", 300, 712);
                PdfTexts.At(page, "12", 403, 712);
                PdfTexts.At(page, "31", 413, 712);
                PdfTexts.At(page, "24", 466, 712);
            }
        }

        // Impresion boxes 117 ff.: the federal 1040, pages 1 and 2 (the class is internal).
        [Fact]
        public void Form1040PrintsNamesAndTheSpacedSocialSecurityNumber()
        {
            using (var cl = new Cliente())
            {
                string[] intro = cl.SaveI(cl.dt.Intro, Cliente.Record(270, 24, "JUAN", 23, "DEL", 22, "PUEBLO", 28, "111-22-3333"));
                string[] datos = cl.SaveI(cl.dt.Forma1040, Cliente.Record(400));
                string[] marcas = cl.SaveI(cl.dt.Forma1040cb, Cliente.Record(400));
                Type t = typeof(Classprorogapdf).Assembly.GetType("GarveMex.Class1040regu");
                object f = Activator.CreateInstance(t);
                t.GetProperty("Direcion_Generar_pdf").SetValue(f, cl.Salida);
                t.GetProperty("datasalidasyactivado").SetValue(f, true);

                Assert.True((bool)t.GetMethod("c1040regu").Invoke(f, new object[] { datos, marcas, intro, 0, new bool[] { false, true, true } }));

                string pdf = (string)t.GetProperty("pdf_generado").GetValue(f);
                Assert.Equal(cl.Salida + "1040.pdf", pdf);
                Assert.Equal(2, PdfTexts.Pages(pdf));
                var page = PdfTexts.Read(pdf, 1);
                PdfTexts.At(page, "JUAN  DEL", 121, 700);
                PdfTexts.At(page, "PUEBLO", 296, 700);
                PdfTexts.At(page, "111   22   3333", 485, 700);
            }
        }

        // Impresion boxes 178-180: the short estate return SC 2800 A, pages 1 to 3.
        [Fact]
        public void EstateReturnPrintsTheDecedentAndTheNumberInBoxes()
        {
            using (var cl = new Cliente())
            {
                string[] a = cl.SaveI(cl.dt.Caudal, Cliente.Record(270, 1, "ESTATE OF JUAN", 2, "JUAN", 3, "PUEBLO", 4, "DEL", 5, "123-45-6789"));
                string[] c3 = cl.SaveI(cl.dt.Caudal3, Cliente.Record(10, 0, "CASA", 3, "1,000"));
                string[] c4 = cl.SaveI(cl.dt.Caudal4, Cliente.Record(10));
                var f = new ClassCaudal { Direcion_Generar_pdf = cl.Salida, datasalidasyactivado = true };

                Assert.True(f.caudalrelic(a, c3, c4, new bool[] { false, true, true, true, false }));

                Assert.Equal(cl.Salida + "CaudalCorta.pdf", f.pdf_generado);
                Assert.Equal(3, PdfTexts.Pages(f.pdf_generado));
                var page = PdfTexts.Read(f.pdf_generado, 1);
                PdfTexts.At(page, "ESTATE OF JUAN", 31, 701);
                PdfTexts.At(page, "JUAN DEL PUEBLO", 31, 701 - 12.1f * 2.4f);
                PdfTexts.At(page, "1", 283, 701 - 12.1f * 2.4f);
                PdfTexts.At(page, "9", 283 + 8 * 18.2f, 701 - 12.1f * 2.4f);
                Assert.Contains(PdfTexts.Read(f.pdf_generado, 2), t => t.Text == "CASA" && t.X == 28);
            }
        }

        // Impresion box 177: the long estate return, its template page 5 schedule (id[4]); the page
        // totals add the two amounts drawn in its last columns.
        [Fact]
        public void EstateScheduleTotalsAddTheAmountsItDraws()
        {
            using (var cl = new Cliente())
            {
                string[] a = Cliente.Record(270, 2, "JUAN", 3, "PUEBLO", 5, "123456789");
                string[] c4 = Cliente.Record(7, 0, cl.dt.DSP, 1, "1", 2, "CASA", 3, "SOLAR", 4, "1,000", 5, "250");
                var f = new ClassCaudal { Direcion_Generar_pdf = cl.Salida, datasalidasyactivado = true };

                Assert.True(f.caudalrelicLarga(a, Cliente.Record(10), Cliente.Record(10), c4, Cliente.Record(10), new bool[] { false, false, false, false, true, false }));

                var page = PdfTexts.Read(f.pdf_generado, 1);
                Assert.Contains(page, t => t.Text == "1,000.00" && t.Y == 40);
                Assert.Contains(page, t => t.Text == "250.00" && t.Y == 40);

                // With no settings record saved, page 1 leaves datas3's amounts as they are for
                // page 3 (both long returns).
                string[] c3 = Cliente.Record(30, 5, "CASA", 8, "1,000.00", 12, "2,000.00");
                Assert.True(f.caudalrelicLarga(a, Cliente.Record(10), c3, Cliente.Record(10), Cliente.Record(10), new bool[] { false, true, false, true, false, false }));
                Assert.Contains(PdfTexts.Read(f.pdf_generado, 2), t => t.Text == "1,000.00" && t.Y == 40);
                cl.SaveI("c1" + cl.dt.Caudal3, Cliente.Record(11, 0, cl.dt.DSP, 1, "R1"));
                f = new ClassCaudal { Direcion_Generar_pdf = cl.Salida, datasalidasyactivado = true, Clientid = Cliente.Id, Servidor = cl.Servidor };
                Assert.True(f.caudalrelicLargaB(a, Cliente.Record(10), c3, Cliente.Record(10), Cliente.Record(10), new bool[] { false, true, false, true, false, false, false, false, false, false }));
                Assert.True(PdfTexts.Has(PdfTexts.Read(f.pdf_generado, 2), "2,000.00"));
            }
        }

        // The long estate return B, page 3 (id[3]): the first page holds eleven records, so a
        // twelfth goes on a continuation page.
        [Fact]
        public void EstatePageThreeCarriesTheTwelfthRecordOver()
        {
            using (var cl = new Cliente())
            {
                var filas = new List<string>();
                for (int r = 1; r <= 12; r++) filas.AddRange(Cliente.Record(11, 0, cl.dt.DSP, 1, "R" + r));
                cl.SaveI("c1" + cl.dt.Caudal3, filas.ToArray());
                var f = new ClassCaudal { Direcion_Generar_pdf = cl.Salida, datasalidasyactivado = true, Clientid = Cliente.Id, Servidor = cl.Servidor };

                Assert.True(f.caudalrelicLargaB(Cliente.Record(270, 2, "JUAN", 5, "123456789"), Cliente.Record(10), Cliente.Record(30), Cliente.Record(10), Cliente.Record(10),
                    new bool[] { false, false, false, true, false, false, false, false, false, false }));

                // Page 1, which id[3] brings with it, then page 3 and its continuation.
                Assert.Equal(3, PdfTexts.Pages(f.pdf_generado));
                Assert.True(PdfTexts.Has(PdfTexts.Read(f.pdf_generado, 2), "R11"));
                Assert.True(PdfTexts.Has(PdfTexts.Read(f.pdf_generado, 3), "R12"));
            }
        }

        // The estate returns' five-entry schedules (the short return's page 2 in both of its printers,
        // the long returns' datas3, datas4 and datas5): a last group of four entries is not a row and
        // stops nothing.
        [Fact]
        public void EstateScheduleSkipsALastGroupOfFourEntries()
        {
            using (var cl = new Cliente())
            {
                string[] a = Cliente.Record(270, 2, "JUAN", 5, "123456789");
                string[] c3 = Cliente.Record(9, 0, "CASA", 3, "1,000", 5, "SOLAR", 8, "500");
                var f = new ClassCaudal { Direcion_Generar_pdf = cl.Salida, datasalidasyactivado = true };
                Assert.True(f.caudalrelic(a, c3, Cliente.Record(10), new bool[] { false, false, true, false, false }));
                Assert.True(PdfTexts.Has(PdfTexts.Read(f.pdf_generado, 1), "CASA"));
                Assert.True(f.caudalrelicLarga(a, Cliente.Record(10), c3, Cliente.Record(10), Cliente.Record(10), new bool[] { false, false, false, true, false, false }));
                Assert.True(PdfTexts.Has(PdfTexts.Read(f.pdf_generado, 1), "CASA"));
                Assert.True(f.caudalrelicLargaB(a, Cliente.Record(10), Cliente.Record(10), c3, c3, new bool[] { false, false, false, false, true, true, false, false, false, false }));
                Assert.True(PdfTexts.Has(PdfTexts.Read(f.pdf_generado, 2), "CASA"));

                var t = new Classtulspdfff { Direcion_Generar_pdf = cl.Salida, datasalidasyactivado = true };
                Assert.True(t.caudalrelic(a, c3, Cliente.Record(10), new bool[] { false, false, true, false }));
                Assert.True(PdfTexts.Has(PdfTexts.Read(t.pdf_generado, 1), "CASA"));
            }
        }

        // Combinaarchibos joins the pages of its sources, and says when a source can't be read.
        [Fact]
        public void MergeReportsAMissingSource()
        {
            using (var cl = new Cliente())
            {
                var t = new Classtulspdfff { Direcion_Generar_pdf = cl.Salida, datasalidasyactivado = true };
                Assert.True(t.caudalrelic(Cliente.Record(270, 2, "JUAN", 5, "123456789"), Cliente.Record(9, 0, "CASA", 3, "1,000"), Cliente.Record(10), new bool[] { false, false, true, false }));
                Assert.True(t.Combinaarchibos(cl.Salida + "Junta.pdf", new[] { t.pdf_generado, t.pdf_generado }));
                Assert.Equal(2 * t.CountPageNo(t.pdf_generado), t.CountPageNo(cl.Salida + "Junta.pdf"));
                Assert.False(t.Combinaarchibos(cl.Salida + "Junta2.pdf", new[] { t.pdf_generado, cl.Salida + "Falta.pdf" }));
            }
        }
    }
}
