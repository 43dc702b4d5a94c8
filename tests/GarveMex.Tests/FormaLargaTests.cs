using System;
using System.Collections.Generic;
using System.IO;
using System.Reflection;
using iTextSharp.text;
using iTextSharp.text.pdf;
using Xunit;

namespace GarveMex.Tests
{
    public class FormaLargaTests
    {
        // Impresion box 16: the senior (65 and over) credit form, which reads its AnejoCR65 record
        // itself; a record whose slot 32 is "1" skips the preparer's section.
        [Fact]
        public void SeniorCreditFormPrintsTheHeadingAndItsRecord()
        {
            using (var cl = new Cliente())
            {
                string[] intro = cl.SaveI(cl.dt.Intro, Cliente.Record(270, 24, "JUAN", 23, "DEL", 22, "PUEBLO", 29, "JR", 28, "123-45-6789"));
                cl.SaveI(cl.dt.AnejoCR65, Cliente.Record(200, 41, "LIC-77", 32, "1"));
                var f = new ClassFormalargNew { Direcion_Generar_pdf = cl.Salida, datasalidasyactivado = true, Clientid = Cliente.Id, Servidor = cl.Servidor };

                Assert.True(f.Fomacreditopendejo(intro, false, 0));

                Assert.Equal(cl.Salida + "JUAN_PUEBLO_JRCt.pdf", f.pdf_generado);
                var page = PdfTexts.Read(f.pdf_generado, 1);
                PdfTexts.At(page, "JUAN", 30, 670);
                PdfTexts.At(page, "PUEBLO", 146, 670);
                PdfTexts.At(page, "123-45-6789", 315, 670);
                PdfTexts.At(page, "LIC-77", 304.5f, 485.64f);

                // An output folder with a space is kept as given; only the name loses its spaces.
                string carpeta = cl.Salida + "mis pdf" + Path.DirectorySeparatorChar;
                Directory.CreateDirectory(carpeta);
                f.Direcion_Generar_pdf = carpeta;
                intro[24] = "JUAN CARLOS";
                Assert.True(f.Fomacreditopendejo(intro, false, 0));
                Assert.Equal(carpeta + "JUANCARLOS_PUEBLO_JRCt.pdf", f.pdf_generado);
                Assert.True(File.Exists(f.pdf_generado));
            }
        }

        // Printfidecomisos box 20: the extra lines of schedule F part 1, from the fifth record on.
        [Fact]
        public void ExtraLinesPrintTheRecordsPastTheFourthOnABlankPage()
        {
            using (var cl = new Cliente())
            {
                string[] intro = cl.SaveI(cl.dt.Intro, Cliente.Record(270, 24, "JUAN", 23, "DEL", 22, "PUEBLO", 29, "JR", 28, "123-45-6789"));
                var f2 = new List<string>();
                for (int r = 1; r <= 5; r++)
                {
                    f2.Add(cl.dt.DSP);
                    for (int k = 1; k <= 12; k++) f2.Add("R" + r + "C" + k);
                }
                f2.Add("");
                var f = new ClassFormalargNew { Direcion_Generar_pdf = cl.Salida, datasalidasyactivado = true, Ano = "2024" };
                f.Fdatas2 = cl.SaveI(cl.dt.AnejoFp2, f2.ToArray());

                Assert.True(f.Lineaextrad_Individuo_f(intro, new bool[6] { true, false, false, false, false, false }));

                Assert.Equal(cl.Salida + "123-45-6789_JUAN_PUEBLO_JREXtraD_F.pdf", f.pdf_generado);
                var page = PdfTexts.Read(f.pdf_generado, 1);
                PdfTexts.At(page, "JUAN  DEL  PUEBLO  JR 123-45-6789", 57, 750);
                PdfTexts.At(page, "PARA EL AÑO CONTRIBUTIVO 2024", 23, 719.75f);
                PdfTexts.At(page, "ANEJO F DETALLE LINEAS EXTRAS PARTE 1", 180, 695.55f);
                PdfTexts.At(page, "R5C1", 22, 635.3f);
                PdfTexts.At(page, "R5C2", 150, 635.3f);
                PdfTexts.At(page, "R5C10", 530, 635.3f);
                PdfTexts.At(page, " H", 610, 665.3f);
                PdfTexts.At(page, "R5C11", 610, 635.3f);
                Assert.False(PdfTexts.Has(page, "R4C1"));
            }
        }

        // Extra lines of D part 2 and of the education contribution: each skips its own first two
        // records, whatever D part 2 counted before.
        [Fact]
        public void EducationExtraLinesSkipTheirOwnFirstTwo()
        {
            using (var cl = new Cliente())
            {
                string[] intro = cl.SaveI(cl.dt.Intro, Cliente.Record(270, 24, "JUAN", 22, "PUEBLO", 28, "123-45-6789"));
                var d = new List<string>();
                var e = new List<string>();
                for (int r = 1; r <= 2; r++)
                {
                    d.AddRange(Cliente.Record(12, 0, cl.dt.DSP, 1, "D" + r));
                    e.AddRange(Cliente.Record(13, 0, cl.dt.DSP, 1, "E" + r));
                }
                e.AddRange(Cliente.Record(14, 0, cl.dt.DSP, 1, "E3"));
                var f = new ClassFormalargNew { Direcion_Generar_pdf = cl.Salida, datasalidasyactivado = true, Clientid = Cliente.Id, Servidor = cl.Servidor };
                f.Ddatasii = d.ToArray();
                cl.SaveI(cl.dt.AnejDEP2, e.ToArray());

                Assert.True(f.Lineaextrad_Individuo_f(intro, new bool[6] { true, true, false, false, false, false }));

                Assert.Equal(1, PdfTexts.Pages(f.pdf_generado));
                var page = PdfTexts.Read(f.pdf_generado, 1);
                Assert.True(PdfTexts.Has(page, "Nombre E3   "));
                Assert.False(PdfTexts.Has(page, "Nombre E1   "));
            }
        }

        // Printfidecomisos box 20: the extra lines of schedule FF part 1, from the tenth record on,
        // with the G column after F.
        [Fact]
        public void ExtraLinesOfFFPrintTheGColumnAfterF()
        {
            using (var cl = new Cliente())
            {
                string[] intro = cl.SaveI(cl.dt.Intro, Cliente.Record(270, 24, "JUAN", 23, "DEL", 22, "PUEBLO", 29, "JR", 28, "123-45-6789"));
                var ff = new List<string>();
                for (int r = 1; r <= 10; r++)
                {
                    ff.Add(cl.dt.DSP);
                    for (int k = 1; k <= 12; k++) ff.Add("R" + r + "C" + k);
                }
                ff.Add("");
                var f = new ClassFormalargNew { Direcion_Generar_pdf = cl.Salida, datasalidasyactivado = true, Ano = "2024" };
                f.FFdatalistvieu1 = cl.SaveI("2" + cl.dt.AnejoFp2, ff.ToArray());

                Assert.True(f.Lineaextrad_Individuo_f(intro, new bool[6] { true, false, false, false, false, false }));

                var page = PdfTexts.Read(f.pdf_generado, 1);
                PdfTexts.At(page, "ANEJO FF DETALLE LINEAS EXTRAS PARTE 1", 180, 695.55f);
                PdfTexts.At(page, " G", 530, 665.3f);
                PdfTexts.At(page, "R10C5", 290, 635.3f);
                PdfTexts.At(page, "R10C10", 530, 635.3f);

                // A last record with nine values after its mark is not listed, and the page still
                // prints.
                ff.RemoveAt(ff.Count - 1);
                ff.Add(cl.dt.DSP);
                for (int k = 1; k <= 9; k++) ff.Add("R11C" + k);
                f.FFdatalistvieu1 = cl.SaveI("2" + cl.dt.AnejoFp2, ff.ToArray());

                Assert.True(f.Lineaextrad_Individuo_f(intro, new bool[6] { true, false, false, false, false, false }));

                page = PdfTexts.Read(f.pdf_generado, 1);
                PdfTexts.At(page, "R10C10", 530, 635.3f);
                Assert.False(PdfTexts.Has(page, "R11C1"));
            }
        }

        // Fiduciarios box N: page 2 of schedule N lists four detail rows of the business, then
        // "VER DETALLE 26" with the totals in the fifth slot when it has more than five.
        [Fact]
        public void ScheduleNShowsTheSummaryLineInTheFifthSlotOnly()
        {
            using (var cl = new Cliente())
            {
                string[] intro = cl.SaveI(cl.dt.Intro, Cliente.Record(270, 24, "SUCESION", 22, "PEREZ"));
                var filas = new List<string>();
                for (int r = 1; r <= 7; r++) filas.AddRange(new[] { cl.dt.DSP, "D" + r, "10", "20", "NEG1" });
                filas.Add("");
                cl.SaveI("1" + cl.dt.AnejoN, filas.ToArray());
                var f = new ClassFormalargNew { Direcion_Generar_pdf = cl.Salida, datasalidasyactivado = true, Clientid = Cliente.Id, Servidor = cl.Servidor };
                f.CKBAnejoN = true;
                f.Ndatas = Cliente.Record(500, 0, cl.dt.DSP, 55, "NEG1", 159, "N159", 160, "N160");

                Assert.True(f.Fiduciarios(intro, new bool[3]));

                // Like every other row, the lower slot goes in the left column (514), the next in the right (578).
                var uno = PdfTexts.Read(f.pdf_generado, 2);
                Assert.True(uno.Find(t => t.Text == "N159").X < uno.Find(t => t.Text == "N160").X);

                var page = PdfTexts.Read(f.pdf_generado, 3);
                PdfTexts.At(page, "D4", 35, 569.58f);
                PdfTexts.At(page, "VER DETALLE 26", 35, 560.28f);
                Assert.False(PdfTexts.Has(page, "D6"));
                Assert.False(PdfTexts.Has(page, "D7"));
            }
        }

        // anejoR1New for an entity (entidad): a partner's fields lie 100 places past the
        // individual's, the fourth short text at 304 in place of 204.
        [Fact]
        public void EntityPartnerPrintsTheFieldsOfTheEntityLayout()
        {
            using (var cl = new Cliente())
            {
                var f = new ClassFormalargNew { Clientid = Cliente.Id, Servidor = cl.Servidor, datasalidasyactivado = true };
                string pdf = Detalle(cl, f, "anejoR1New", typeof(PdfReader), 0, Cliente.Record(500, 0, cl.dt.DSP, 19, "R-19", 304, "R-304"), 1, 3, true);

                var page = PdfTexts.Read(pdf, 1);
                Assert.True(PdfTexts.Has(page, "R-304"));
                Assert.False(PdfTexts.Has(page, "R-19"));
            }
        }

        // anejoR1New draws three entries a page, so fourteen take five pages.
        [Fact]
        public void ScheduleR1NewPrintsEveryEntryThreeAPage()
        {
            using (var cl = new Cliente())
            {
                var f = new ClassFormalargNew { Clientid = Cliente.Id, Servidor = cl.Servidor, datasalidasyactivado = true };
                var r1 = new List<string>();
                for (int s = 1; s <= 14; s++) r1.AddRange(Cliente.Record(400, 0, cl.dt.DSP, 204, "E" + s));

                string pdf = Detalle(cl, f, "anejoR1New", typeof(PdfReader), 0, r1.ToArray(), 1, 3, false);

                Assert.Equal(5, PdfTexts.Pages(pdf));
                Assert.True(PdfTexts.Has(PdfTexts.Read(pdf, 5), "E14"));
            }
        }

        // anejoR1New: the second schedule lists every kept entry three a page, even when only the
        // last one has an amount.
        [Fact]
        public void ScheduleR1NewSecondScheduleCountsEveryEntry()
        {
            using (var cl = new Cliente())
            {
                var f = new ClassFormalargNew { Clientid = Cliente.Id, Servidor = cl.Servidor, datasalidasyactivado = true };
                var r1 = new List<string>();
                for (int s = 1; s <= 7; s++) r1.AddRange(Cliente.Record(400, 0, cl.dt.DSP, 265, s == 7 ? "7000" : ""));

                string pdf = Detalle(cl, f, "anejoR1New", typeof(PdfReader), 0, r1.ToArray(), 1, 3, false);

                Assert.Equal(3 + 3, PdfTexts.Pages(pdf));
                Assert.True(PdfTexts.Has(PdfTexts.Read(pdf, 6), "7000"));
            }
        }

        // PrintLarga94 boxes 10 and 183: schedule F page 1 and B2 of the long form, in English too.
        [Fact]
        public void ScheduleFAndB2PrintTheHeadingInBothLanguages()
        {
            using (var cl = new Cliente())
            {
                string[] intro = cl.SaveI(cl.dt.Intro, Cliente.Record(270, 12, "01", 13, "15"));
                string[] f1 = cl.SaveI("94" + cl.dt.AnejoF, Cliente.Record(200, 0, cl.dt.DSP));
                string[] blank = Cliente.Record(270);
                for (int tIp = 0; tIp <= 1; tIp++)
                {
                    var p = new ClasspdfFormalargaind { Direcion_Generar_pdf = cl.Salida, datasalidasyactivado = true, Clientid = Cliente.Id, Servidor = cl.Servidor };
                    p.FF = true;
                    p.AnejoB2 = true;
                    p.BNdatas = Cliente.Record(60);

                    Assert.True(p.AnejoFyB2(f1, blank, blank, intro, tIp));

                    Assert.Equal(2, PdfTexts.Pages(p.pdf_generado));
                    var page = PdfTexts.Read(p.pdf_generado, 1);
                    PdfTexts.At(page, "01", 792 - 448, 612 - 77);
                    PdfTexts.At(page, "15", 792 - 418, 612 - 77);
                    PdfTexts.At(PdfTexts.Read(p.pdf_generado, 2), "01", 340, 612 - 82);
                }

                // Two F records in English: the second page puts its columns where the first does.
                var f2 = new ClasspdfFormalargaind { Direcion_Generar_pdf = cl.Salida, datasalidasyactivado = true, Clientid = Cliente.Id, Servidor = cl.Servidor };
                f2.FF = true;
                Assert.True(f2.AnejoFyB2(Cliente.Record(400, 0, cl.dt.DSP, 3, "C3", 200, cl.dt.DSP, 203, "C3"), blank, blank, intro, 1));
                for (int pagina = 1; pagina <= 2; pagina++)
                    PdfTexts.At(PdfTexts.Read(f2.pdf_generado, pagina), "C3", 792 - 763 + 170 + 94, 612 - 193);
            }
        }

        // AnejoFyB2, schedule F part 2: the last two rows show slots 80 and 81, one each.
        [Fact]
        public void ScheduleFPart2PrintsSlots80And81()
        {
            using (var cl = new Cliente())
            {
                var p = new ClasspdfFormalargaind { Direcion_Generar_pdf = cl.Salida, datasalidasyactivado = true, Clientid = Cliente.Id, Servidor = cl.Servidor };
                p.FF2 = true;
                string[] f2 = Cliente.Record(200, 0, cl.dt.DSP, 80, "F-80", 81, "F-81");

                Assert.True(p.AnejoFyB2(new string[0], f2, new string[0], Cliente.Record(270), 0));

                var page = PdfTexts.Read(p.pdf_generado, 1);
                Assert.Single(page.FindAll(t => t.Text == "F-80"));
                Assert.True(PdfTexts.Has(page, "F-81"));
            }
        }

        // Fiduciarios box R: schedule R1 draws three partners a page, so 14 partners take five pages
        // and 26 take nine, after the page of schedule R.
        [Fact]
        public void ScheduleR1PrintsEveryPartnerThreeAPage()
        {
            foreach (int socios in new[] { 14, 26 })
                using (var cl = new Cliente())
                {
                    var r1 = new List<string>();
                    for (int s = 1; s <= socios; s++)
                        r1.AddRange(Cliente.Record(400, 0, cl.dt.DSP, 239, "CONDUCTO", 301, "S" + s, 304, "C" + s));
                    var f = new ClassFormalargNew { Direcion_Generar_pdf = cl.Salida, datasalidasyactivado = true, Clientid = Cliente.Id, Servidor = cl.Servidor };
                    f.CKBAnejoR = true;
                    f.R1datas = r1.ToArray();

                    Assert.True(f.Fiduciarios(Cliente.Record(201), new bool[0]));

                    int paginas = (socios + 2) / 3;
                    Assert.Equal(1 + paginas, PdfTexts.Pages(f.pdf_generado));
                    var last = PdfTexts.Read(f.pdf_generado, 1 + paginas);
                    Assert.True(PdfTexts.Has(last, "S" + socios));
                    Assert.True(PdfTexts.Has(last, "C" + socios));
                    Assert.True(PdfTexts.Has(last, paginas.ToString()));
                }
        }

        // anejoF page 2: five "xp504" rows (offset 11) of the record's category (offset 10) take
        // the condensed layout, five rows and then the two RESUMEN lines.
        [Fact]
        public void ScheduleFPage2CondensesFiveXp504Rows()
        {
            using (var cl = new Cliente())
            {
                var f = new ClassFormalargNew { Clientid = Cliente.Id, Servidor = cl.Servidor, datasalidasyactivado = true, CKBAnejoF2 = true };
                f.Fdatas = Cliente.Record(200, 0, cl.dt.DSP, 10, "100", 90, "1");
                f.Fdatas2x = Cliente.Record(1);
                var f6 = new List<string>();
                for (int r = 1; r <= 7; r++) f6.AddRange(Cliente.Record(12, 0, cl.dt.DSP, 1, "P" + r, 8, "250", 10, "1", 11, r <= 5 ? "xp504" : ""));
                f.Fdatas6 = f6.ToArray();

                string pdf = Detalle(cl, f, "anejoF", typeof(PdfReader), 0, typeof(PdfReader), 0f, new Rectangle(792, 612), 0, false);

                var page = PdfTexts.Read(pdf, PdfTexts.Pages(pdf));
                Assert.True(PdfTexts.Has(page, "RESUMEN P5"));
                Assert.False(PdfTexts.Has(page, "P6"));
            }
        }

        // anejoB_21: the plain texts Bdatas[103] and [80] beside the amounts are drawn inside a
        // text object like the rest of the page.
        [Fact]
        public void ScheduleBDrawsItsPlainTextsInsideATextObject()
        {
            using (var cl = new Cliente())
            {
                var f = new ClassFormalargNew { Clientid = Cliente.Id, Servidor = cl.Servidor, datasalidasyactivado = true };
                f.Bdatas = Cliente.Record(200, 103, "B-103", 80, "B-80");
                f.Bdatas1 = Cliente.Record(100);

                string pdf = Detalle(cl, f, "anejoB_21", typeof(PdfReader), 0);

                var texts = new List<PdfText>();
                for (int p = 1; p <= PdfTexts.Pages(pdf); p++) texts.AddRange(PdfTexts.Read(pdf, p));
                foreach (string t in new[] { "B-103", "B-80" })
                    Assert.True(texts.Exists(x => x.Text == t && x.InText), t);
            }
        }

        // Calls the schedule page printer named on a document of its own over the fiduciary
        // template, with heding, document, cb, ef and writer first; typeof(PdfReader) in the other
        // arguments stands for the template's reader. Returns the file written.
        static string Detalle(Cliente cl, ClassFormalargNew f, string metodo, params object[] resto)
        {
            string pdf = cl.Salida + metodo + ".pdf";
            var document = PdfTexts.Open("GarveMex.planillreg.PlanillaFiduciarios.pdf", pdf, out var reader, out var writer);
            var args = new List<object> { Cliente.Record(201), document, writer.DirectContent, new automlib.Efiledataextra(cl.Servidor, Cliente.Id), writer };
            foreach (object o in resto) args.Add(o == (object)typeof(PdfReader) ? reader : o);
            typeof(ClassFormalargNew).GetMethod(metodo, BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic).Invoke(f, args.ToArray());
            document.Close();
            return pdf;
        }

        // Schedules E and E1 detail (anejo17, anejo18): fifteen rows fill one page, and a record of
        // another taxpayer after them adds no page; a blank form is one page.
        [Fact]
        public void DetailOfFifteenRowsIsOnePage()
        {
            foreach (string metodo in new[] { "anejo17", "anejo18" })
                foreach (bool basio in new[] { false, true })
                    using (var cl = new Cliente())
                    {
                        var d = new List<string>();
                        for (int r = 1; r <= 16; r++)
                            d.AddRange(Cliente.Record(14, 0, cl.dt.DSP, 1, "L" + r, 8, "10", 11, "1", 12, r < 16 ? "C1" : "C2", 13, "A"));
                        d.Add("");
                        var f = new ClassFormalargNew { datasalidasyactivado = true, basio = basio };

                        string pdf = Detalle(cl, f, metodo, 0, "C1", "1", "A", new Rectangle(612, 792), d.ToArray(), "1", 1);

                        Assert.Equal(1, PdfTexts.Pages(pdf));
                        Assert.Equal(!basio, PdfTexts.Has(PdfTexts.Read(pdf, 1), "L15"));
                    }
        }

        // Schedules E and E1 detail (anejo17, anejo18): 106 rows take eight pages, the last row on
        // the eighth.
        [Fact]
        public void DetailPastAHundredFiveRowsListsEveryRow()
        {
            foreach (string metodo in new[] { "anejo17", "anejo18" })
                using (var cl = new Cliente())
                {
                    var d = new List<string>();
                    for (int r = 1; r <= 106; r++) d.AddRange(Cliente.Record(14, 0, cl.dt.DSP, 1, "L" + r, 11, "1", 12, "C1", 13, "A"));
                    d.Add("");
                    var f = new ClassFormalargNew { datasalidasyactivado = true };

                    string pdf = Detalle(cl, f, metodo, 0, "C1", "1", "A", new Rectangle(612, 792), d.ToArray(), "1", 1);

                    Assert.Equal(8, PdfTexts.Pages(pdf));
                    Assert.True(PdfTexts.Has(PdfTexts.Read(pdf, 8), "L106"), metodo);
                }
        }

        // Detail 23, 33 and 36: 25 rows a page, so a 26th record goes on a second page with its own
        // total, and the first 25 are not drawn again.
        [Fact]
        public void DetailPastTwentyFiveRowsGoesOnASecondPage()
        {
            var casos = new Dictionary<string, object[]>
            {
                { "anejo23", new object[] { "1" } },
                { "anejo33", new object[] { "1", "1" } },
                { "anejo33R1", new object[] { "3", "1" } },
                { "anejo36", new object[] { "1" } },
            };
            foreach (var caso in casos)
                using (var cl = new Cliente())
                {
                    string tipo = (string)caso.Value[0];
                    var d = new List<string>();
                    for (int r = 1; r <= 26; r++)
                        d.AddRange(Cliente.Record(5, 0, cl.dt.DSP, 1, "D" + r, 2, r < 26 ? "10" : "7", 3, tipo, 4, "1"));
                    d.Add("");
                    var resto = new List<object> { typeof(PdfReader), 0, tipo, d.ToArray() };
                    if (caso.Value.Length > 1) resto.Add(caso.Value[1]);
                    var f = new ClassFormalargNew { datasalidasyactivado = true };

                    string pdf = Detalle(cl, f, caso.Key, resto.ToArray());

                    Assert.Equal(2, PdfTexts.Pages(pdf));
                    var page = PdfTexts.Read(pdf, 2);
                    Assert.True(PdfTexts.Has(page, "D26"), caso.Key);
                    Assert.False(PdfTexts.Has(page, "D1"), caso.Key);
                    Assert.True(PdfTexts.Has(page, "7"), caso.Key);
                }
        }

        // Detail 24: 23 rows a page above the totals line, so a 24th record goes on a second page
        // with its own totals, and the first 23 are not drawn again.
        [Fact]
        public void Detail24PastTwentyThreeRowsGoesOnASecondPage()
        {
            using (var cl = new Cliente())
            {
                var d = new List<string>();
                for (int r = 1; r <= 24; r++) d.AddRange(Cliente.Record(13, 0, cl.dt.DSP, 1, "D" + r, 4, r < 24 ? "10" : "7", 12, "1"));
                d.Add("");
                var f = new ClassFormalargNew { datasalidasyactivado = true, dataF1LISTVIEW3 = d.ToArray() };

                string pdf = Detalle(cl, f, "anejo24", typeof(PdfReader), 0, "1", null);

                Assert.Equal(2, PdfTexts.Pages(pdf));
                Assert.True(PdfTexts.Has(PdfTexts.Read(pdf, 1), "230"));
                var page = PdfTexts.Read(pdf, 2);
                Assert.True(PdfTexts.Has(page, "D24"));
                Assert.False(PdfTexts.Has(page, "D1"));
                Assert.True(PdfTexts.Has(page, "7"));
            }
        }

        // Detail 33 for type 3: a record of the same owner with another type is not listed and
        // not added to the total.
        [Fact]
        public void DetailOfTypeThreeListsOnlyThatType()
        {
            using (var cl = new Cliente())
            {
                var d = new List<string>();
                d.AddRange(Cliente.Record(5, 0, cl.dt.DSP, 1, "T3", 2, "10", 3, "3", 4, "1"));
                d.AddRange(Cliente.Record(5, 0, cl.dt.DSP, 1, "T1", 2, "5", 3, "1", 4, "1"));
                d.Add("");
                var f = new ClassFormalargNew { datasalidasyactivado = true };

                var page = PdfTexts.Read(Detalle(cl, f, "anejo33", typeof(PdfReader), 0, "3", d.ToArray(), "1"), 1);

                Assert.False(PdfTexts.Has(page, "T1"));
                Assert.False(PdfTexts.Has(page, "15"));
            }
        }

        // Schedule B2: column totals of business-sized amounts print in whole dollars.
        [Fact]
        public void ScheduleB2TotalsPrintEveryDigit()
        {
            using (var cl = new Cliente())
            {
                var b = new List<string>();
                for (int r = 1; r <= 3; r++) b.AddRange(Cliente.Record(11, 0, cl.dt.DSP, 8, "6000001", 9, "6000001", 10, "6000001"));
                b.Add("");
                var f = new ClassFormalargNew { datasalidasyactivado = true, BNdatas = b.ToArray(), BNdatasx = Cliente.Record(50) };

                var page = PdfTexts.Read(Detalle(cl, f, "anejob2", typeof(PdfReader), 0, "1"), 1);

                Assert.True(PdfTexts.Has(page, "18,000,003"));
            }
        }

        // The LLC return (internal class), page 4 once per Data2 record: each copy marks the two
        // boxes of its own record.
        [Fact]
        public void LlcPageFourMarksTheBoxesOfEachRecord()
        {
            using (var cl = new Cliente())
            {
                Type t = typeof(Clasxtras).Assembly.GetType("GarveMex.Classpdflimitadasrespon1");
                object f = Activator.CreateInstance(t);
                t.GetProperty("Direcion_Generar_pdf").SetValue(f, cl.Salida);
                t.GetProperty("Servidor").SetValue(f, cl.Servidor);
                t.GetProperty("Clientid").SetValue(f, Cliente.Id);
                t.GetProperty("datasalidasyactivado").SetValue(f, true);
                t.GetProperty("CKBOS3").SetValue(f, true);
                t.GetProperty("Data2").SetValue(f, Cliente.Record(60, 0, cl.dt.DSP, 21, "1", 27, cl.dt.DSP, 49, "1"));

                Assert.True((bool)t.GetMethod("FomaLimitada").Invoke(f, new object[] { Cliente.Record(140, 37, "LLC"), 0 }));

                string pdf = (string)t.GetProperty("pdf_generado").GetValue(f);
                var bf = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, BaseFont.NOT_EMBEDDED);
                PdfTexts.RightAt(PdfTexts.Read(pdf, 1), "X", 538, 630, bf);
                PdfTexts.RightAt(PdfTexts.Read(pdf, 2), "X", 568, 630, bf);

                // An output folder with a space is kept as given, and a second phone number of
                // seven digits without a dash is drawn in its two boxes.
                string carpeta = cl.Salida + "mis pdf" + Path.DirectorySeparatorChar;
                Directory.CreateDirectory(carpeta);
                t.GetProperty("Direcion_Generar_pdf").SetValue(f, carpeta);
                t.GetProperty("CKBOS1").SetValue(f, true);
                t.GetProperty("CKBOS3").SetValue(f, false);
                t.GetProperty("Data").SetValue(f, Cliente.Record(300));
                Assert.True((bool)t.GetMethod("FomaLimitada").Invoke(f, new object[] { Cliente.Record(140, 37, "LLC", 2, "787", 26, "5550100"), 0 }));
                pdf = (string)t.GetProperty("pdf_generado").GetValue(f);
                Assert.Equal(carpeta + "LLC_LLC.pdf", pdf);
                var page1 = PdfTexts.Read(pdf, 1);
                PdfTexts.At(page1, "555", 339, 605);
                PdfTexts.At(page1, "0100", 364, 605);
            }
        }
    }
}
