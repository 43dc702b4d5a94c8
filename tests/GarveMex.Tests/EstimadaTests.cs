using System.Collections.Generic;
using System.Reflection;
using automlib;
using iTextSharp.text;
using iTextSharp.text.pdf;
using Xunit;

namespace GarveMex.Tests
{
    public class EstimadaTests
    {
        // Impresion (individual) boxes 55/79: ClassFormalargNew.Estimada from the Aemmendada record.
        [Fact]
        public void IndividualVoucherPrintsTheRecord()
        {
            using (var cl = new Cliente())
            {
                string[] intro = cl.SaveI(cl.dt.Intro, Cliente.Record(270, 78, "660123456"));
                string[] datos = cl.SaveI(cl.dt.Aemmendada, Cliente.Record(40, 27, "2024", 28, "PLU", 13, "04/15/2024"));
                var f = new ClassFormalargNew { Direcion_Generar_pdf = cl.Salida, datasalidasyactivado = true };

                Assert.True(f.Estimada(datos, intro, false, 0));

                Assert.Equal(cl.Salida + "Estimada.pdf", f.pdf_generado);
                var page = PdfTexts.Read(f.pdf_generado, 1);
                PdfTexts.At(page, "2024", 207, 722);
                PdfTexts.At(page, "PLU", 237, 722);
                PdfTexts.At(page, "04/15/2024", 152, 672);
                PdfTexts.At(page, "660123456", 302, 672);
            }
        }

        // Impresion.3 boxes 55/79: the 480-E voucher of Classpdfcorpo from the entity store.
        [Fact]
        public void CorporateVoucherPrintsTheRecord()
        {
            using (var cl = new Cliente())
            {
                string[] intro = cl.Save(cl.dt.Intro, Cliente.Record(270, 78, "660123456"));
                string[] datos = cl.Save(cl.dt.Aemmendada, Cliente.Record(40, 27, "2024", 32, "X1", 13, "1,250"));
                var p = new Classpdfcorpo { Direcion_Generar_pdf = cl.Salida, datasalidasyactivado = true };

                Assert.True(p.Estimada(datos, intro, true, 0));

                var page = PdfTexts.Read(p.pdf_generado, 1);
                PdfTexts.At(page, "2024", 207, 722);
                PdfTexts.At(page, "X1", 400, 722);
                PdfTexts.At(page, "1,250", 152, 672);
                PdfTexts.At(page, "660123456", 302, 672);
            }
        }

        // Classpdfcorpo.anejoE1 and the annex pages of its schedules (anejo18, beside Estimada):
        // fifteen rows of the taxpayer fill one annex page, and a row of another after them adds
        // none.
        [Fact]
        public void FifteenScheduleRowsTakeOneAnnexPage()
        {
            using (var cl = new Cliente())
            {
                var filas = new List<string>();
                for (int r = 1; r <= 16; r++)
                    filas.AddRange(Cliente.Record(14, 0, cl.dt.DSP, 1, "E" + r, 8, "100", 11, "1", 12, r <= 15 ? "C1" : "C2", 13, "1"));
                filas.Add("");
                cl.Save("1" + cl.dt.AnejoE1, filas.ToArray());
                var p = new Classpdfcorpo { Clientid = Cliente.Id, Servidor = cl.Servidor, datasalidasyactivado = true };
                string pdf = cl.Salida + "E1.pdf";
                var doc = PdfTexts.Open("GarveMex.clasescorp.corpor.PlanillaCorp.pdf", pdf, out var reader, out var writer);

                p.anejoE1(Cliente.Record(270), doc, writer.DirectContent, new Efiledataextra(cl.Servidor, Cliente.Id), writer, reader, 0,
                    "C1", "1", "1", reader.GetPageSize(1), 1).Close();

                Assert.Equal(2, PdfTexts.Pages(pdf));
                Assert.True(PdfTexts.Has(PdfTexts.Read(pdf, 2), "E15"));
            }
        }

        // The corporate annex pages hold fifteen rows each with no page cap: anejo17 (schedule E)
        // lists 106 rows on eight pages and anejo18 (schedule E1) 91 rows on seven, the last row on
        // the last page.
        [Fact]
        public void AnnexRowsPastTheOldPageCapAreListed()
        {
            foreach (var caso in new[] { ("anejo17", 106, 8), ("anejo18", 91, 7) })
                using (var cl = new Cliente())
                {
                    var d = new List<string>();
                    for (int r = 1; r <= caso.Item2; r++) d.AddRange(Cliente.Record(14, 0, cl.dt.DSP, 1, "E" + r, 11, "1", 12, "C1", 13, "1"));
                    d.Add("");

                    string pdf = Corpo(cl, caso.Item1, 0, "C1", "1", "1", new Rectangle(612, 792), d.ToArray(), "1", 1);

                    Assert.Equal(caso.Item3, PdfTexts.Pages(pdf));
                    Assert.True(PdfTexts.Has(PdfTexts.Read(pdf, caso.Item3), "E" + caso.Item2), caso.Item1);
                }
        }

        // Classpdfcorpo.anejoR1 for a partner that is not an entity: the collected amount is
        // offset 69, as 369 is for an entity, and it makes the page total.
        [Fact]
        public void CorporateR1ReadsTheCollectedAmountAt69()
        {
            using (var cl = new Cliente())
            {
                string pdf = Corpo(cl, "anejoR1", typeof(PdfReader), 0, Cliente.Record(400, 0, cl.dt.DSP, 67, "67", 69, "69"), 0, false);

                var page = PdfTexts.Read(pdf, 1);
                Assert.True(PdfTexts.Has(page, cl.c.FormatNumeroComayCent("69", 8)));
                Assert.False(PdfTexts.Has(page, cl.c.FormatNumeroComayCent("67", 8)));
            }
        }

        // Classpdfcorpo.detalle21 holds twenty rows above its totals and detalle15 twenty-two; the
        // next row goes on a second page, and the first rows are not drawn again.
        [Fact]
        public void CorporateDetailRowsPastThePageGoOnASecondPage()
        {
            foreach (var caso in new Dictionary<string, int> { { "detalle21", 20 }, { "detalle15", 22 } })
                using (var cl = new Cliente())
                {
                    var d = new List<string>();
                    for (int r = 1; r <= caso.Value + 1; r++) d.AddRange(Cliente.Record(11, 0, cl.dt.DSP, 1, "D" + r));
                    d.Add("");

                    string pdf = Corpo(cl, caso.Key, typeof(PdfReader), 0, d.ToArray(), 1);

                    Assert.Equal(2, PdfTexts.Pages(pdf));
                    var page = PdfTexts.Read(pdf, 2);
                    Assert.True(PdfTexts.Has(page, "D" + (caso.Value + 1)), caso.Key);
                    Assert.False(PdfTexts.Has(page, "D1"), caso.Key);
                }
        }

        // Calls the Classpdfcorpo page printer named on a document of its own over PlanillaCorp,
        // with heding, document, cb, ef and writer first; typeof(PdfReader) in the other
        // arguments stands for the template's reader.
        static string Corpo(Cliente cl, string metodo, params object[] resto)
        {
            string pdf = cl.Salida + metodo + ".pdf";
            var document = PdfTexts.Open("GarveMex.clasescorp.corpor.PlanillaCorp.pdf", pdf, out var reader, out var writer);
            var args = new List<object> { Cliente.Record(201), document, writer.DirectContent, new Efiledataextra(cl.Servidor, Cliente.Id), writer };
            foreach (object o in resto) args.Add(o == (object)typeof(PdfReader) ? reader : o);
            var p = new Classpdfcorpo { Clientid = Cliente.Id, Servidor = cl.Servidor, datasalidasyactivado = true };
            typeof(Classpdfcorpo).GetMethod(metodo, BindingFlags.Instance | BindingFlags.NonPublic).Invoke(p, args.ToArray());
            document.Close();
            return pdf;
        }
    }
}
