using System.Collections.Generic;
using System.IO;
using automlib;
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
                f.Ndatas = Cliente.Record(500, 0, cl.dt.DSP, 55, "NEG1");

                Assert.True(f.Fiduciarios(intro, new bool[3]));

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
                string pdf = cl.Salida + "R1.pdf";
                var reader = new PdfReader(typeof(ClassFormalargNew).Assembly.GetManifestResourceStream("GarveMex.planillreg.PlanillaFiduciarios.pdf"));
                var doc = new Document(reader.GetPageSize(1));
                var writer = PdfWriter.GetInstance(doc, new FileStream(pdf, FileMode.Create));
                doc.Open();

                f.anejoR1New(Cliente.Record(270), doc, writer.DirectContent, new Efiledataextra(cl.Servidor, Cliente.Id), writer, reader, 0,
                    Cliente.Record(500, 0, cl.dt.DSP, 19, "R-19", 304, "R-304"), 1, 3, true).Close();

                var page = PdfTexts.Read(pdf, 1);
                Assert.True(PdfTexts.Has(page, "R-304"));
                Assert.False(PdfTexts.Has(page, "R-19"));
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
            }
        }
    }
}
