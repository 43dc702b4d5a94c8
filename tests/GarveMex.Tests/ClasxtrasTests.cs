using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using automlib;
using iTextSharp.text.pdf;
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

        // Two partners: each copy of the 480.6 S, SE and CI prints the NITs trimmed once, and the
        // intro record keeps them whole for the return printed after them.
        [Fact]
        public void Forms4806TrimTheNitsOncePerPartner()
        {
            using (var cl = new Cliente())
            {
                string[] intro = Cliente.Record(270, 14, "AB1234", 15, "CD5678", 140, "24");
                string[] socios = Cliente.Record(300, 0, cl.dt.DSP, 1, "ANA RIOS", 150, cl.dt.DSP, 151, "LUIS PEREZ");
                var x = new Clasxtras { Direcion_Generar_pdf = cl.Salida, datasalidasyactivado = true };
                foreach (var forma in new Func<bool>[] {
                    () => x.forma406s(socios, intro, 0), () => x.forma406se(socios, intro, 0), () => x.forma406CI(socios, intro, 0) })
                {
                    Assert.True(forma());
                    var page = PdfTexts.Read(x.pdf_generado, 3);
                    Assert.True(PdfTexts.Has(page, "1234") && PdfTexts.Has(page, "5678"), x.pdf_generado);
                }
                Assert.Equal("AB1234", intro[14]);
                Assert.Equal("CD5678", intro[15]);
            }
        }

        // The exempt business form, page 1: its first amount is datas[1] as saved.
        [Fact]
        public void ExemptBusinessFormPrintsTheFirstAmountAsSaved()
        {
            var x = new Clasxtras { datasalidasyactivado = true };
            Assert.True(x.FomaNegoExento(Cliente.Record(40, 1, "100"), Cliente.Record(100, 26, "555-1234")));
            var page = PdfTexts.Read(x.pdf_generado, 1);
            File.Delete(x.pdf_generado);
            Assert.True(PdfTexts.Has(page, "100"));
            Assert.False(PdfTexts.Has(page, "100,456"));
            // The phone number in two pieces, its fourth character in the first only.
            Assert.True(PdfTexts.Has(page, "555-") && PdfTexts.Has(page, "1234"));
            Assert.False(PdfTexts.Has(page, "-1234"));
        }

        // The special corporate return, page 1: the phone number in two pieces, its fourth
        // character in the first only.
        [Fact]
        public void SpecialCorporateReturnPrintsThePhoneNumberOnce()
        {
            using (var cl = new Cliente())
            {
                var x = new Clasxtras { Direcion_Generar_pdf = cl.Salida, datasalidasyactivado = true, Uno = true };
                Assert.True(x.C_Sosiespecial1(Cliente.Record(300), Cliente.Record(300, 26, "555-1234"), 0, Cliente.Record(300), false));
                var page = PdfTexts.Read(x.pdf_generado, 1);
                Assert.True(PdfTexts.Has(page, "555-") && PdfTexts.Has(page, "1234"));
                Assert.False(PdfTexts.Has(page, "-1234"));
            }
        }

        // The conduit return's schedule E and its annex pages (ClassCONDUTOpdf1.anejoE, anejo12),
        // over the conduit template; rows are of plan type "C1", record "1".
        static List<string> Filas(Clasedata dt, int n, string tipo)
        {
            var filas = new List<string>();
            for (int r = 1; r <= n; r++)
                filas.AddRange(Cliente.Record(13, 0, dt.DSP, 1, "E" + r, 8, "100", 11, "1", 12, tipo));
            return filas;
        }

        static object[] Conducto(Cliente cl, string pdf, out Type t, out object c, out Document doc)
        {
            t = typeof(Clasxtras).Assembly.GetType("GarveMex.ClassCONDUTOpdf1");
            c = Activator.CreateInstance(t);
            t.GetProperty("Clientid").SetValue(c, Cliente.Id);
            t.GetProperty("Servidor").SetValue(c, cl.Servidor);
            t.GetProperty("datasalidasyactivado").SetValue(c, true);
            doc = PdfTexts.Open("GarveMex.clasescorp.conducto.4802EC.pdf", pdf, out var reader, out var writer);
            return new object[] { doc, writer.DirectContent, new Efiledataextra(cl.Servidor, Cliente.Id), writer, reader };
        }

        // One inline row in section 1 and four rows in section 2: section 2's "Ver Detalle" goes
        // in the first column, as in a summary after a summary.
        [Fact]
        public void ScheduleESummaryAfterInlineRowsDrawsItsLabelInTheFirstColumn()
        {
            using (var cl = new Cliente())
            {
                cl.Save("1" + cl.dt.AnejoE, Filas(cl.dt, 1, "C1").ToArray());
                cl.Save("2" + cl.dt.AnejoE, Filas(cl.dt, 4, "C1").ToArray());
                string pdf = cl.Salida + "E.pdf";
                Type t; object c; Document doc;
                object[] p = Conducto(cl, pdf, out t, out c, out doc);
                var pr = (PdfReader)p[4];

                t.GetMethod("anejoE", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(c, new object[] {
                    Cliente.Record(270), doc, p[1], p[2], p[3], pr, pr, 0, "C1", "1", "1", pr.GetPageSize(1), 0 });
                doc.Close();

                var page = PdfTexts.Read(pdf, 1);
                PdfTexts.At(page, "E1", 32, 530);
                PdfTexts.At(page, "Ver Detalle 12", 32, 439);
            }
        }

        // Fifteen rows of the filer and one of another take one annex page; with no page cap, 106
        // rows take eight, on anejo12 and anejo13 alike.
        [Fact]
        public void FifteenAnnexRowsTakeOnePage()
        {
            using (var cl = new Cliente())
            {
                var filas = Filas(cl.dt, 15, "C1");
                filas.AddRange(Filas(cl.dt, 1, "C2"));
                string pdf = cl.Salida + "12.pdf";
                Type t; object c; Document doc;
                object[] p = Conducto(cl, pdf, out t, out c, out doc);
                var pr = (PdfReader)p[4];

                t.GetMethod("anejo12", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(c, new object[] {
                    pr, Cliente.Record(270), doc, p[1], p[2], p[3], 0, "C1", "1", "1", pr.GetPageSize(1), filas.ToArray(), "2", 1 });
                doc.Close();

                Assert.Equal(1, PdfTexts.Pages(pdf));
                Assert.True(PdfTexts.Has(PdfTexts.Read(pdf, 1), "E15"));
            }

            foreach (string metodo in new[] { "anejo12", "anejo13" })
                using (var cl = new Cliente())
                {
                    var d = new List<string>();
                    for (int r = 1; r <= 106; r++) d.AddRange(Cliente.Record(14, 0, cl.dt.DSP, 1, "E" + r, 11, "1", 12, "C1", 13, "1"));
                    string pdf = cl.Salida + metodo + ".pdf";
                    Type t; object c; Document doc;
                    object[] p = Conducto(cl, pdf, out t, out c, out doc);
                    var pr = (PdfReader)p[4];

                    t.GetMethod(metodo, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(c, new object[] {
                        pr, Cliente.Record(270), doc, p[1], p[2], p[3], 0, "C1", "1", "1", pr.GetPageSize(1), d.ToArray(), "1", 1 });
                    doc.Close();

                    Assert.Equal(8, PdfTexts.Pages(pdf));
                    Assert.True(PdfTexts.Has(PdfTexts.Read(pdf, 8), "E106"), metodo);
                }
        }

        // The conduit return whose schedule DDC fails in the middle of its text, here on short
        // records, returns false and leaves PlanillaConducto.pdf free to be written again.
        [Fact]
        public void FailedConduitReturnReleasesItsFile()
        {
            using (var cl = new Cliente())
            {
                Type t = typeof(Clasxtras).Assembly.GetType("GarveMex.ClassCONDUTOpdf1");
                object c = Activator.CreateInstance(t);
                t.GetProperty("Servidor").SetValue(c, cl.Servidor);
                t.GetProperty("Direcion_Generar_pdf").SetValue(c, cl.Salida);
                t.GetProperty("CKBODDC").SetValue(c, true);
                t.GetProperty("DataBDDDC").SetValue(c, new string[0]);
                Assert.False((bool)t.GetMethod("Conductoynewcorp").Invoke(c, new object[] { Cliente.Record(270), 0, false }));
                new FileStream(cl.Salida + "PlanillaConducto.pdf", FileMode.Open, FileAccess.ReadWrite, FileShare.None).Close();
            }
        }

        // The CRIM extension's second page: a rate of two digits takes the same boxes as one of
        // three, and the datas[18] row after it stays in place.
        [Fact]
        public void CrimExtensionShortRateKeepsItsBoxes()
        {
            using (var cl = new Cliente())
            {
                var x = new List<float>();
                foreach (string tasa in new[] { "125", "25" })
                {
                    var c2 = new ClassCrimpdf2 { Direcion_Generar_pdf = cl.Salida, TipoPlanilla = 1, datasalidasyactivado = true };
                    Assert.True(c2.FomaCrimProroga2A(Cliente.Record(30, 8, tasa, 18, "7"), Cliente.Record(10), Cliente.Record(40), 0));
                    var page = PdfTexts.Read(c2.pdf_generado, 1);
                    x.Add(page.Single(t => t.Text == "5").X);
                    x.Add(page.Single(t => t.Text == "7").X);
                }
                Assert.Equal(x[0], x[2], 1);
                Assert.Equal(x[1], x[3], 1);
            }
        }

        // The schedule G page of Clasxtras and the incentive return write into an output folder
        // with a space as it is given.
        [Fact]
        public void PagesKeepAnOutputFolderWithASpace()
        {
            using (var cl = new Cliente())
            {
                string carpeta = cl.Salida + "mis pdf" + Path.DirectorySeparatorChar;
                Directory.CreateDirectory(carpeta);
                var x = new Clasxtras { Direcion_Generar_pdf = carpeta, datasalidasyactivado = true };
                Assert.True(x.AnejoGinformat(Cliente.Record(200), Cliente.Record(40), 0));
                Assert.Equal(carpeta + "InformatU.pdf", x.pdf_generado);

                var id = new bool[31];
                id[16] = true;
                var i = new Classincentivoindustria { Direcion_Generar_pdf = carpeta, datasalidasyactivado = true, datas = Cliente.Record(300), datasV = Cliente.Record(300) };
                Assert.True(i.incentAnchos(Cliente.Record(141), id, false));
                Assert.Equal(carpeta + "INCENTIVOS2.pdf", i.pdf_generado);
            }
        }

        // A CRIM page or the sales tax return that fails part way, here on empty arrays, returns
        // false and leaves its file free, so the page can be printed again.
        [Fact]
        public void FailedCrimAndSalesTaxPagesReleaseTheirFile()
        {
            using (var cl = new Cliente())
            {
                var e = new string[0];
                var c1 = new ClassCrimpdf { Direcion_Generar_pdf = cl.Salida, TipoPlanilla = 2, DataTopr = e };
                var c2 = new ClassCrimpdf2 { Direcion_Generar_pdf = cl.Salida, TipoPlanilla = 2, DataTopr = e };
                var iv = new Classpdfsaletax { Direcion_Generar_pdf = cl.Salida, TipoPlanilla = 2 };
                var paginas = new List<Tuple<Func<bool>, Func<string>>>();
                Action<Func<bool>, Func<string>> a = (f, pdf) => paginas.Add(Tuple.Create(f, pdf));
                a(() => c1.FomaCrim1(e, 0), () => c1.pdf_generado);
                a(() => c1.FomaCrim2A(e, e, e, 0), () => c1.pdf_generado);
                a(() => c1.AS293eInventarios(e, e, 0), () => c1.pdf_generado);
                a(() => c1.AS293eInventarios1(e, e, 0), () => c1.pdf_generado);
                a(() => c1.FomaCrimAS294_Desglose(e, e, 0, 0), () => c1.pdf_generado);
                a(() => c1.FomaCrimAS294_Desglose1(e, e, 0, 0), () => c1.pdf_generado);
                a(() => c1.FomaCrimCuponpago(e, 0, e), () => c1.pdf_generado);
                a(() => c1.FomaCrimdesglose29(e, e, 0), () => c1.pdf_generado);
                a(() => c1.FomaCrimdesglose292(e, e, 0), () => c1.pdf_generado);
                a(() => c1.FomaCrimMunisipios(e, e, 0), () => c1.pdf_generado);
                a(() => c1.FomaCrimMunisipios2(e, e, 0), () => c1.pdf_generado);
                a(() => c1.FomaCrimMunisipios3(e, e, 0), () => c1.pdf_generado);
                a(() => c1.FomaCrimMunisipios4(e, e, 0), () => c1.pdf_generado);
                a(() => c2.FomaCrim3B(e, e, e, 0), () => c2.pdf_generado);
                a(() => c2.FomaCrim5(e, e, 0), () => c2.pdf_generado);
                a(() => c2.FomaCrim4(e, 0), () => c2.pdf_generado);
                a(() => c2.FomaCrimProroga(e, 0), () => c2.pdf_generado);
                a(() => c2.FomaCrimProroga2A(e, e, e, 0), () => c2.pdf_generado);
                a(() => c2.FomaCrimProroga3(e, e, 0), () => c2.pdf_generado);
                a(() => iv.mensualidad(e, e), () => iv.pdf_generado);
                foreach (var p in paginas)
                {
                    Assert.False(p.Item1());
                    new FileStream(p.Item2(), FileMode.Open, FileAccess.ReadWrite, FileShare.None).Close();
                }
            }
        }
    }
}
