using System;
using System.IO;
using System.Linq;
using automlib;
using Xunit;

namespace automlib.Tests
{
    public class AutomlibTests : IDisposable
    {
        readonly string server = Path.Combine(Path.GetTempPath(), "automlib-tests-" + Guid.NewGuid().ToString("N"));
        readonly Cautom c = new Cautom();

        public void Dispose()
        {
            if (Directory.Exists(server)) Directory.Delete(server, true);
        }

        [Fact]
        public void RecordStoreRoundTripsAndGivesNullForAMissingRecord()
        {
            var data = new[] { null, "1,234.56", "", "two\nlines \\ slash", "last" };
            c.GuardadatabinI(data, "123in.amf", server);
            Assert.Equal(new[] { "", "1,234.56", "", "two\nlines \\ slash", "last" }, c.BinRecordLectorI("123in.amf", server));
            Assert.True(c.chekeaexitefileI("123in.amf", server));

            Assert.Null(c.BinRecordLectorI("999in.amf", server));
            Assert.False(c.chekeaexitefile("999in.amf", server));

            c.Guardadatabin(new[] { "a" }, "gtest.xml", server);
            c.killdat("gtest.xml", 1, server);
            Assert.Null(c.BinRecordLector("gtest.xml", server));
        }

        [Fact]
        public void ParsersAcceptCommasDollarsAndCentsAndGiveZeroForBlankOrText()
        {
            Assert.Equal(1234, c.tranformacadealong("$1,234.99"));
            Assert.Equal(-50, c.tranformacadealong("(50)"));
            Assert.Equal(0, c.tranformacadealong(""));
            Assert.Equal(0, c.tranformacadealong(null));
            Assert.Equal(0, c.tranformacadeainte("abc"));
            Assert.Equal(1234.56, c.tranformacadeadouble("1,234.56"), 6);
            Assert.Equal(0.25, c.Sacaporciento(25), 6);
        }

        [Fact]
        public void AmountFormattersFollowTheirModesAndBlankRules()
        {
            Assert.Equal("1,234.50", c.FormatNumeroComayCent("1234.5", 5));
            Assert.Equal("1,235", c.FormatNumeroComayCent("1,234.50", 8));
            Assert.Equal("", c.FormatNumeroComayCent("", 8));
            Assert.Equal("0", new Cautom { pegaserosibasio = true }.FormatNumeroComayCent("", 8));
            Assert.Equal("1235", c.Formatint("1,234.50"));
            Assert.Equal("1234", c.Formatint2("1,234.50"));
            Assert.Equal("0", c.Formatint(""));
            Assert.Equal("1234.50", c.FormatDeci("$1,234.5"));
            Assert.Equal("1,234", c.quitarcentabos("1,234.56"));
            Assert.Equal("", c.quitarcentabos(null));
            Assert.Equal("", c.quitarcentabosSolamente(""));
        }

        [Fact]
        public void IdentifierFormattersAndChecks()
        {
            Assert.Equal("00926-1234", c.FormatZZ("00926-1234"));
            Assert.Equal("00926", c.FormatZZ("00926-"));
            Assert.Equal("00926-1234", c.formatoZippxxxx_xxxx("009261234"));
            Assert.Equal("123-45-6789", c.formatear_seguro_sexsualPatron("123456789"));
            Assert.False(c.formatear_ChekeoteleEfile("787-555-5555"));
            Assert.False(c.formatear_ChekeoteleEfile("123-456-7890"));
            Assert.True(c.formatear_ChekeoteleEfile("787-555-1234"));
            Assert.True(c.formatear_ChekeoteleEfile(""));
            Assert.Equal("US-PR", c.iso3Astat("PR", true));
            Assert.Equal("", c.iso3Astat("PUERTO RICO", true));
            Assert.Equal("CA-ON", c.iso3Astat("CA-ON", false));
            Assert.Equal("", c.iso3Astat("CA-XX", false));
        }

        [Fact]
        public void LookupsFindTheShippedData()
        {
            var zip = new ClassZipcodes();
            Assert.Equal(new[] { "SAN JUAN", "PR" }, zip.metodo_que_traepuebloyestadoporzip("00926"));
            Assert.Equal(new[] { "", "" }, zip.metodo_que_traepuebloyestadoporzip("10001"));
            var p = new Classpueblos_crimypat();
            Assert.Equal("021000021", p.numeroruta("021000021"));
            Assert.Equal("", p.numeroruta("021000022"));
            Assert.Contains("23 Construction", p.NAICSdesc());
        }

        [Fact]
        public void DateConversionTakesValidDatesAndRejectsInvalidOnes()
        {
            var f = new Classfechas1();
            Assert.Equal("2024-12-31", f.fConviertedd_mm_YYaCCYY_MM_DDE("31-12-2024", "2024"));
            Assert.Equal("2024-02-29", f.fConviertedd_mm_YYaCCYY_MM_DDE("2024-02-29", "2024"));
            Assert.Equal("1985-06-01", f.fConviertedd_mm_YYaCCYY_MM_DDE("01-06-85", "2024"));
            Assert.Equal("", f.fConviertedd_mm_YYaCCYY_MM_DDE("31-02-2024", "2024"));
            Assert.Equal("", f.fConviertedd_mm_YYaCCYY_MM_DDE("01-01-2025", "2024"));
            Assert.Equal("", f.fConviertedd_mm_YYaCCYY_MM_DDE("--", "2024"));
            Assert.True(f.FecharangocorectoReturntrue("1/1/2024", "31/12/2024"));
            Assert.False(f.menosdeunanoatrue("1/1/2024", "31/12/2024"));
            Assert.True(f.menosdeunanoatrue("1/7/2024", "31/12/2024"));
            Assert.True(f.FechaMayorQueAnoReturntrue("1/1/2025", "31/12/2024"));
            Assert.Equal("05-03-2025", f.fechaEntraYYYY_MM_DDsaled_m_YYYY("2025-03-05"));
            Assert.Equal("00-00-", f.fechaEntraYYYY_MM_DDsaled_m_YYYY(""));
            Assert.True(f.Enrangoactivo("4/1/2025", "4/16/2025", "04-15-2025"));
            Assert.False(f.Enrangoactivo("4/1/2025", "4/16/2025", "04-31-2025"));
            Assert.Equal("4/16/2025", f.Fecha_trae_mayor("1/2/2025", "4/16/2025"));
        }

        [Fact]
        public void EfiledataextraKeepsEveryPropertyThroughGuardaAndCarga()
        {
            string[] runtime = { "Servidor", "Clientid", "Direcion_Generar_pdf", "pdf_generado", "datasalidasyactivado", "Vercionestudiantyl", "Efiletienedata" };
            var props = typeof(Efiledataextra).GetProperties().Where(p => p.CanWrite && !runtime.Contains(p.Name)).ToArray();
            var e = new Efiledataextra { Servidor = server, Clientid = "777" };
            int n = 0;
            foreach (var p in props)
            {
                n++;
                p.SetValue(e, p.PropertyType == typeof(int) ? (object)(n + 1) : p.PropertyType == typeof(bool) ? (object)true : "v" + n);
            }
            e.guarda();
            var back = new Efiledataextra(server, "777");
            foreach (var p in props) Assert.True(Equals(p.GetValue(e), p.GetValue(back)), p.Name);
        }

        [Fact]
        public void TrampaAndLaunchNeverThrow()
        {
            c.trampa(1, "a failure message");
            c.trampa(null);
            Assert.False(new lasador_de_programas("no-such-program-automlib", "", false).Launch());
        }

        [Fact]
        public void WrapBreaksAtSpacesWithinTheWidth()
        {
            Assert.Equal(new[] { "one two", "three" }, new Classtudu().Wrap("one two three", 7));
        }
    }
}
