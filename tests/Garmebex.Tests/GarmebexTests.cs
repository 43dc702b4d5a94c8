using System;
using System.IO;
using System.Linq;
using System.Xml.Linq;
using Garmebex;
using Xunit;

// The validators keep their messages in static fields, so the tests run one at a time.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace Garmebex.Tests
{
    /// <summary>
    /// The XML writers, the schema check and the pre-filing checks, as the e-file screens call
    /// them (Efile1.vb): records saved through automlib.Cautom into a temp data folder, the files
    /// written and parsed back. The validators load their schemas from the current directory, as
    /// the program does from its folder. A check that passes writes its trial XML ("g" + employer
    /// id + "test.xml") there, valid; one that fails names the reason.
    /// </summary>
    public class GarmebexTests
    {
        readonly automlib.Cautom c = new automlib.Cautom();
        readonly automlib.Clasedata dt = new automlib.Clasedata();
        readonly string data;

        public GarmebexTests()
        {
            Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory;
            data = Path.Combine(Path.GetTempPath(), "garmebex-" + Guid.NewGuid().ToString("N")) + Path.DirectorySeparatorChar;
            Directory.CreateDirectory(data);
        }

        static string[] Blank(int n) { return Enumerable.Repeat("", n).ToArray(); }

        [Fact]
        public void ShortFormAndCreditsAreWrittenFromSavedRecords()
        {
            string[] form = Blank(400);
            form[0x47] = "1";                       // US citizen
            c.GuardadatabinI(form, "C1" + dt.FCortaEF, data);
            string[] credits = Blank(200);
            credits[1] = "1";                       // questionnaire item A
            credits[8] = "1";                       // item D, with no item E
            c.GuardadatabinI(credits, "C1" + dt.AnejoCR65, data);
            string[] heding = Blank(251);
            heding[0x1c] = "123-45-6789";
            heding[0x18] = "ANA";
            heding[0x26] = "1";                     // the taxpayer died during the year

            var xx = new ClassXLmcorta { Servidor = data };
            string corta = data + "corta.xml", credito = data + "credito.xml";
            Assert.True(xx.Guarda_FormacortaxlmNUEVA(corta, "C1", heding, "2023"));
            Assert.True(xx.Guarda_creditopendejo(credito, "C1", heding, "2023"));

            XNamespace xsi = "http://www.w3.org/2001/XMLSchema-instance";
            XElement root = XDocument.Load(corta).Root;
            Assert.Equal("{http://Hac.ETie.Tax.schemas2012.ShortForm}PR481_2012", root.Name.ToString());
            Assert.Equal(xsi.NamespaceName, root.GetNamespaceOfPrefix("xsi").NamespaceName);
            Assert.Equal("123456789", root.Element("IndividualInfo").Element("SocialSecurityNo").Value);
            Assert.Equal("Y", root.Element("IndividualInfo").Element("DeseasedDuringTheYear").Value);
            Assert.Equal("Y", root.Element("Questionnaire").Element("USCitizen").Value);
            Assert.Equal("N", root.Element("Questionnaire").Element("PRResident").Value);

            root = XDocument.Load(credito).Root;
            Assert.Equal("{http://Hac.ETie.Tax.schemas2012.ShortFormCredits}PR4811_2012", root.Name.ToString());
            Assert.Equal(xsi.NamespaceName, root.GetNamespaceOfPrefix("xsi").NamespaceName);
            Assert.Equal("ANA", root.Element("IndividualInfo").Element("FirstName").Value);
            Assert.Equal("Y", root.Element("IndividualInfo").Element("DeseasedDuringTheYear").Value);
            Assert.Equal("Y", root.Element("Questionnaire").Element("ItemA").Value);
            Assert.Equal("2", root.Element("Questionnaire").Element("ItemD").Value);
            Assert.Equal("", root.Element("Questionnaire").Element("ItemE").Value);
        }

        [Fact]
        public void LongFormIsWrittenFromTheHeader()
        {
            string[] heding = Blank(251);
            heding[0x1c] = "123-45-6789";
            heding[0x16] = "DEL PUEBLO";
            heding[6] = "00901";
            heding[0x45] = "1";                     // the spouse died during the year

            var xL = new ClassXLMLARGA { Servidor = data, TSoftwareIdm = "77", CantidadaReintNeto = "1,250.40" };
            string larga = data + "larga.xml";
            Assert.True(xL.Guarda_FormaLargaxlm(larga, "C1", heding, "2023"));

            XElement root = XDocument.Load(larga).Root;
            Assert.Equal("{http://Hac.ETie.Tax.schemas2011.LongForm}PR482_2011", root.Name.ToString());
            Assert.Equal("77", root.Attribute("SoftwareId").Value);
            XElement info = root.Element("IndividualInfo");
            Assert.Equal("123456789", info.Element("SocialSecurityNo").Value);
            Assert.Equal("Y", info.Element("DeseasedDuringTheYear").Value);
            Assert.Equal("Spouse", info.Element("DeseasedPerson").Value);
            Assert.Equal("DEL PUEBLO", info.Element("LastName").Value);
            Assert.Equal("00901", info.Element("ZipCode").Value);
            Assert.Equal("1250", root.Element("TaxRefund").Element("Item1").Value);
        }

        [Fact]
        public void The1040EnvelopeIsWritten()
        {
            string file = data + "1040.xml";
            Assert.True(new ClassEfile1040l().Guarda_1040(file, Blank(10), Blank(10), 1, Blank(10)));
            XNamespace soap = "http://schemas.xmlsoap.org/soap/envelope/";
            XElement header = XDocument.Parse("<r>" + File.ReadAllText(file) + "</r>").Root
                .Element(soap + "Envelope").Element(soap + "Header");
            Assert.NotNull(header.Element(XName.Get("TransmissionHeader", "http://www.irs.gov/efile")));
        }

        [Fact]
        public void SchemaCheckAcceptsTheWrittenReturnAndRejectsABadOne()
        {
            Guarda("1" + dt.AnejoR, 400, "0=" + dt.DSP, "1=SOCIEDAD UNO", "2=660123456", "33=1200");
            string[] heding = Blank(251);
            heding[10] = "66-0999999"; heding[37] = "CORPORACION UNO";
            var efs = new automlib.Efiledataextra { fechapagoarealisar = "2024-04-15" };

            var corp = new ClassXLMLcorp { Servidor = data };
            string good = data + "corp.xml";
            Assert.True(corp.Guarda_FormaCorp(good, "C1", heding, "2023", efs));
            Assert.Equal("", corp.listaqerrores);
            XElement root = XDocument.Load(good).Root;
            Assert.Equal("660999999", root.Element("ReturnHeader").Element("EmployerIdNo").Value);
            Assert.Equal("SOCIEDAD UNO", root.Element("ScheduleR1").Element("Detail").Element("R1_Name").Value);
            Assert.Equal("1200", root.Element("ScheduleR1").Element("Part2Totals").Element("R1_Item9").Value);

            // The same return without its header.
            root.Element("ReturnHeader").Remove();
            string bad = data + "bad.xml";
            root.Document.Save(bad);
            corp.Valida_FormaLargaxlm(bad);
            Assert.StartsWith("ERROR", corp.listaqerrores);
            Assert.Contains("ReturnHeader", corp.listaqerrores);

            // The conduit and exempt organisation schemas reject a return without its header too;
            // the exempt organisation's error is also marked in cadenaerror, which its check reads.
            File.WriteAllText(data + "bad2.xml", "<n1:PR480.2_2023 xmlns:n1=\"http://suri.hacienda.pr.gov.CITECPRM2023.schema\"/>");
            var conducto = new ClassXLMLConduct();
            conducto.Valida_Conducto(data + "bad2.xml");
            Assert.Contains("ReturnHeader", conducto.listaqerrores1);
            File.WriteAllText(data + "bad3.xml", "<n1:PR4807_2023 xmlns:n1=\"http://suri.hacienda.pr.gov.CITNPPRM2023.schema\"/>");
            var exenta = new ClassXLMLSinlucro();
            exenta.Valida_Sinfin(data + "bad3.xml");
            Assert.Contains("ReturnHeader", exenta.listaqerrores1);
            Assert.Equal(dt.DSP, exenta.cadenaerror[0]);
            // A file cut short, or one that is not there, is listed as an error the same way.
            File.WriteAllText(data + "bad4.xml", "<n1:PR4807_2023 xmlns:n1=\"http://suri.hacienda.pr.gov.CITNPPRM2023.schema\">");
            foreach (string f in new[] { data + "bad4.xml", data + "none.xml" })
            {
                exenta = new ClassXLMLSinlucro();
                exenta.Valida_Sinfin(f);
                Assert.StartsWith("ERROR", exenta.listaqerrores1);
                Assert.Equal(dt.DSP, exenta.cadenaerror[0]);
            }
        }

        [Fact]
        public void ValidatorsListEachMessageOnceAndLetTheFileGo()
        {
            // An undeclared attribute, an unexpected element and stray text, with nodes between and after.
            Func<string, string, string> bad = (root, ns) =>
            {
                string f = data + root + ".xml";
                File.WriteAllText(f, "<n1:" + root + " Otro=\"1\" xmlns:n1=\"" + ns + "\">\n<Otro/>\n<Otro/>texto\n<Otro/>\n</n1:" + root + ">");
                return f;
            };
            Action<string, string> once = (f, text) =>
            {
                string[] lines = text.Split(new[] { '\n' }, StringSplitOptions.RemoveEmptyEntries);
                Assert.NotEmpty(lines);
                Assert.Equal(lines.Distinct(), lines);
                using (new FileStream(f, FileMode.Open, FileAccess.ReadWrite, FileShare.None)) { }
            };
            var corp = new ClassXLMLcorp();
            string f1 = bad("PR4802_2022", "http://suri.hacienda.pr.gov.CITPRM2023.schema");
            corp.Valida_FormaLargaxlm(f1);
            once(f1, corp.listaqerrores);
            var conducto = new ClassXLMLConduct();
            string f2 = bad("PR480.2_2023", "http://suri.hacienda.pr.gov.CITECPRM2023.schema");
            conducto.Valida_Conducto(f2);
            once(f2, conducto.listaqerrores1);
            var incentivo = new ClassXLMLIncent();
            string f3 = bad("PR4803_2023", "http://suri.hacienda.pr.gov.CITINPRM2023.schema");
            Assert.False(incentivo.Valida_Conducto(f3));
            once(f3, string.Join("\n", incentivo.Erororslista.ToArray()));
            var exenta = new ClassXLMLSinlucro();
            string f4 = bad("PR4807_2023", "http://suri.hacienda.pr.gov.CITNPPRM2023.schema");
            exenta.Valida_Sinfin(f4);
            once(f4, exenta.listaqerrores1);
        }

        /// <summary>A complete header: tax year 2023, a San Juan address, incorporated in Puerto Rico.</summary>
        static string[] Heading(string id, string nombre, string tipo)
        {
            string[] h = Blank(251);
            h[12] = "01"; h[13] = "01"; h[14] = "2023"; h[21] = "31"; h[16] = "12"; h[15] = "2023";
            h[17] = "2010"; h[18] = "05"; h[19] = "10";
            h[10] = id; h[37] = nombre; h[163] = tipo; h[4] = "PO BOX 1"; h[6] = "00901"; h[76] = "SAN JUAN"; h[74] = "PR";
            h[7] = "CALLE 1"; h[75] = "SAN JUAN"; h[3] = "00901"; h[27] = "a@b.com"; h[40] = "1"; h[20] = "US-PR"; h[45] = "1";
            return h;
        }

        /// <summary>Saves a record of the corporate store: size blank slots, then each "slot=value".</summary>
        void Guarda(string key, int size, params string[] slots)
        {
            string[] r = Blank(size);
            foreach (string s in slots)
            {
                int i = s.IndexOf('=');
                r[int.Parse(s.Substring(0, i))] = s.Substring(i + 1);
            }
            c.Guardadatabin(r, "C1" + key, data);
        }

        static XElement Prueba(string id)
        {
            return XDocument.Load("g" + id + "test.xml").Root;
        }

        [Fact]
        public void CorporationCheck()
        {
            // Part XII answered, the calendar year chosen (checkBoxN is slot 500 + N).
            Guarda(dt.FormaCorp1, 700, "310=7875551234", "311=ANA RIVERA", "313=x@y.com", "548=1", "579=1", "585=1",
                "512=1", "513=1", "590=1", "557=1", "560=1", "561=1", "564=1", "565=1", "566=1", "567=1", "568=1",
                "569=1", "570=1", "571=1", "644=1", "575=1", "576=1", "577=1", "659=1");
            var cualific = new ClassCualifica(data, "C1", Heading("660000001", "CORPORACION UNO", "PRCORP"))
            { Ano = "2023", efs = new automlib.Efiledataextra(data, "C1") };
            string[] porque;
            Assert.True(cualific.Cualifica(out porque), string.Join("|", porque));
            Assert.Equal("", cualific.estadopersonalfinalano);
            XElement xml = Prueba("660000001");
            Assert.Equal("{http://suri.hacienda.pr.gov.CITPRM2023.schema}PR4802_2022", xml.Name.ToString());
            Assert.Equal("CORPORACION UNO", xml.Element("ReturnHeader").Element("Name").Value);

            // A 480.6C voucher with a bad zip code.
            Guarda(dt.forma4806C, 10, "0=" + dt.DSP, "1=PAGADOR", "2=660111111", "3=0", "4=0", "5=660000001", "6=123", "7=C1", "8=CONF1");
            cualific = new ClassCualifica(data, "C1", Heading("660000001", "CORPORACION UNO", "PRCORP")) { Ano = "2023" };
            Assert.False(cualific.Cualifica(out porque));
            Assert.Contains("ZIP CODE INVALIDO EN 4806C", porque);

            // Question 13 answered yes (checkBox27) while schedule R is empty.
            Guarda(dt.FormaCorp1, 700, "310=7875551234", "311=ANA RIVERA", "313=x@y.com", "548=1", "579=1", "585=1", "527=1");
            cualific = new ClassCualifica(data, "C1", Heading("660000001", "CORPORACION UNO", "PRCORP")) { Ano = "2023" };
            Assert.False(cualific.Cualifica(out porque));
            Assert.Contains("Falta Llenar Anejo R Contesto si en Página 5, Parte XII Pregunta 13", porque);

            // An amount that asks question 6b (textBox17) with none of its boxes checked, on a filed
            // return marked amended on the start screen (Heading[36]), which may then be sent again.
            Guarda(dt.FormaCorp1, 700, "310=7875551234", "311=ANA RIVERA", "313=x@y.com", "548=1", "579=1", "585=1", "17=1000");
            string[] enmendada = Heading("660000001", "CORPORACION UNO", "PRCORP");
            enmendada[36] = "1";
            cualific = new ClassCualifica(data, "C1", enmendada)
            { Ano = "2023", efs = new automlib.Efiledataextra { Eileconfirmacionnum = "CONF1", EfileConfirmado = 20 } };
            Assert.False(cualific.Cualifica(out porque));
            Assert.Contains("Falta Contestar  Parte XII Pregunta 6 b  ", porque);
            Assert.DoesNotContain("PLANILLA RADICADA Para retrasmitir  favor marcar ", porque);

            // Incorporated on 25/05/99 (day Heading[17], month [18], year [19], the year in two
            // digits): a valid date, which the check reads day first.
            string[] incorporada = Heading("660000001", "CORPORACION UNO", "PRCORP");
            incorporada[17] = "25"; incorporada[18] = "05"; incorporada[19] = "99";
            cualific = new ClassCualifica(data, "C1", incorporada) { Ano = "2023" };
            cualific.Cualifica(out porque);
            Assert.DoesNotContain("FECHA INCORPORACION INCORRECTA FAVOR COREGIR EN VENTANA DE INICIO ", porque);
        }

        [Fact]
        public void ConduitCheck()
        {
            Guarda(dt.FormaCond, 800, "409=1", "394=7875551234", "395=ANA RIVERA", "397=x@y.com", "567=ANA RIVERA", "663=1");
            Guarda(dt.forma4806EC, 400, "0=" + dt.DSP, "3=123456789", "20=812345678", "133=1", "145=1", "294=1");
            Guarda("c1" + dt.AnejoR, 400, "0=" + dt.DSP, "1=SOCIEDAD DOS", "2=660123456", "33=1200", "34=700", "76=1",
                "100=" + dt.DSP, "101=SOCIEDAD TRES", "102=660123457");
            Guarda("Con" + dt.AnejDETA21, 10, "0=" + dt.DSP, "1=AJUSTE", "2=500", "3=300", "5=1");
            Guarda("1" + dt.AnejoE, 20, "0=" + dt.DSP, "1=EQUIPO", "2=5", "4=10000", "6=4000", "8=2000", "12=1");
            Guarda("2" + dt.AnejoE1, 20, "0=" + dt.DSP, "1=EDIFICIO", "2=10", "4=50000", "6=3000", "8=1500", "12=1");
            var check = new ClassCualificaConduct(data, "C1", Heading("660000002", "SOCIEDAD UNO", "GNPART")) { Ano = "2023" };
            string[] porque;
            Assert.True(check.Cualifica(out porque), string.Join("|", porque));
            XElement xml = Prueba("660000002");
            Assert.Equal("{http://suri.hacienda.pr.gov.CITECPRM2023.schema}PR480.2_2023", xml.Name.ToString());
            Assert.Equal("SOCIEDAD DOS", xml.Element("ScheduleR1").Element("Detail").Element("R1_Name").Value);
            Assert.Equal("1200", xml.Element("ScheduleR1").Element("Part2Totals").Element("R1_Item9").Value);
            Assert.Equal("500", xml.Element("Statement22").Element("RegTotals").Element("Stm22_Reg_Total1").Value);
            // Each R1 entity carries its own form type: the second isn't given the first's item 10.
            Assert.Equal(new[] { "K1", "" }, xml.Element("ScheduleR1").Elements("Detail").Select(d => d.Element("R1_FormType").Value));
            Assert.Equal("4000", xml.Element("Statement12").Element("Totals").Element("Column4").Element("Stm12_Col4_Total1").Value);
            Assert.Equal("1500", xml.Element("Statement13").Element("Totals").Element("Column6").Element("Stm13_Col6_Total2").Value);

            // The voucher's entity closes its year in June.
            Guarda(dt.forma4806EC, 400, "0=" + dt.DSP, "3=123456789", "20=812345678", "29=6", "133=1", "145=1", "294=1");
            check = new ClassCualificaConduct(data, "C1", Heading("660000002", "SOCIEDAD UNO", "GNPART")) { Ano = "2023" };
            Assert.False(check.Cualifica(out porque));
            Assert.Contains(porque, s => s != null && s.StartsWith("PARTICIPACION DISTRIBUIBLE EN ENTIDAD CON CIERRE"));
            Assert.True(check.CKNOEFILE);

            // Filed before and now marked amended on the start screen (Heading[36]): it may be sent again.
            string[] enmendada = Heading("660000002", "SOCIEDAD UNO", "GNPART");
            enmendada[36] = "1";
            check = new ClassCualificaConduct(data, "C1", enmendada)
            { Ano = "2023", efs = new automlib.Efiledataextra { Eileconfirmacionnum = "CONF1", EfileConfirmado = 20 } };
            Assert.False(check.Cualifica(out porque));
            Assert.Contains(porque, s => s != null && s.StartsWith("PARTICIPACION DISTRIBUIBLE EN ENTIDAD CON CIERRE"));
            Assert.DoesNotContain("PLANILLA RADICADA Para retrasmitir  favor marcar ", porque);

            // An association whose CPA information (textBox518, 548, 549) is all filled in passes
            // that check; with the signer (textBox567) left blank, the return is sent back for it.
            Guarda(dt.FormaCond, 800, "409=1", "394=7875551234", "395=ANA RIVERA", "397=x@y.com", "663=1",
                "518=LUIS CPA", "548=1234", "549=787555000");
            check = new ClassCualificaConduct(data, "C1", Heading("660000002", "ASOCIACION UNO", "CDASSC")) { Ano = "2023" };
            Assert.False(check.Cualifica(out porque));
            Assert.DoesNotContain(" Falta Marcar Inf CPA    la planilla deberá estar certificada como revisada o preparada por un CPA", porque);
            Assert.Contains("FAVOR REGRESAR AL COMIENZO DEL FORMULARIO DE CORPORACIONES Y COMPLETAR LA INFORMACION DE Firmante DE LA COMPAÑIA ", porque);

            // The same association with its CPA information blank.
            Guarda(dt.FormaCond, 800, "409=1", "394=7875551234", "395=ANA RIVERA", "397=x@y.com", "567=ANA RIVERA", "663=1");
            check = new ClassCualificaConduct(data, "C1", Heading("660000002", "ASOCIACION UNO", "CDASSC")) { Ano = "2023" };
            Assert.False(check.Cualifica(out porque));
            Assert.Contains(" Falta Marcar Inf CPA    la planilla deberá estar certificada como revisada o preparada por un CPA", porque);
        }

        class Conducto : ClassXLMLConduct { public void R1(System.Xml.XmlWriter w, string[] b) { anejoR1futoro(w, null, b); } }
        class Incentivo : ClassXLMLIncent
        {
            public void R1(System.Xml.XmlWriter w, string[] b) { anejoR1futoro(w, null, b); }
            public void J1(System.Xml.XmlWriter w, string[] b) { anejosJ1jotauno(w, b, 1); }
            public void S20(System.Xml.XmlWriter w, string[] b) { Detalle20(w, b, 1); }
        }
        class Corporacion : ClassXLMLcorp { public void R1(System.Xml.XmlWriter w, string[] b) { anejoR1(w, null, b); } }

        static XElement Escribe(Action<System.Xml.XmlWriter> escribe)
        {
            var sb = new System.Text.StringBuilder();
            using (var w = System.Xml.XmlWriter.Create(sb)) { w.WriteStartElement("r"); escribe(w); w.WriteEndElement(); }
            return XElement.Parse(sb.ToString());
        }

        [Fact]
        public void ScheduleR1TakesTheSecondArraysConfirmationNumber()
        {
            string[] b = Blank(400);
            b[0] = dt.DSP; b[301] = "SOCIEDAD"; b[304] = "CONF9"; b[19] = "55";
            foreach (Action<System.Xml.XmlWriter> r1 in new Action<System.Xml.XmlWriter>[] {
                w => new Conducto().R1(w, b), w => new Incentivo().R1(w, b), w => new Corporacion().R1(w, b) })
            {
                XElement detail = Escribe(r1).Element("ScheduleR1").Element("Detail");
                Assert.Equal("CONF9", detail.Elements().First(e => e.Name.LocalName.StartsWith("R1_Confirmation")).Value);
            }
        }

        [Fact]
        public void ScheduleJ1PassesOnTheErrorOfAShortRecord()
        {
            // A sequence-1 record cut short after its sequence slot: Part 2 reads past the end.
            string[] b = Blank(0x52);
            b[0] = dt.DSP; b[0x51] = "1";
            var w = System.Xml.XmlWriter.Create(new System.Text.StringBuilder());
            Assert.Throws<IndexOutOfRangeException>(() => new Incentivo().J1(w, b));
        }

        [Fact]
        public void ScheduleR1PassesOnTheErrorOfAShortRecord()
        {
            // An R1 record cut short before its amounts: the writer passes the error on, and the
            // corporation and conduit returns fail with it rather than with a schedule cut short.
            // The conduit's Statements 12 and 13 do the same with a schedule E or E1 line cut short.
            string[] b = Blank(200);
            b[0] = dt.DSP;
            var w = System.Xml.XmlWriter.Create(new System.Text.StringBuilder());
            Assert.Throws<IndexOutOfRangeException>(() => new Incentivo().R1(w, b));
            Guarda("1" + dt.AnejoR, 50, "0=" + dt.DSP, "1=SOCIEDAD UNO");
            Guarda("c1" + dt.AnejoR, 50, "0=" + dt.DSP, "1=SOCIEDAD UNO");
            var efs = new automlib.Efiledataextra { fechapagoarealisar = "2024-04-15" };
            var corp = new ClassXLMLcorp { Servidor = data };
            Assert.False(corp.Guarda_FormaCorp(data + "corp.xml", "C1", Heading("660000001", "CORPORACION UNO", "PRCORP"), "2023", efs));
            Assert.Equal(new IndexOutOfRangeException().Message, corp.listaqerrores);
            var conducto = new ClassXLMLConduct { Servidor = data };
            Assert.False(conducto.Guarda_condu(data + "conducto.xml", "C1", Heading("660000002", "SOCIEDAD UNO", "GNPART"), "2023", efs));
            Assert.Equal(new IndexOutOfRangeException().Message, conducto.listaqerrores1);
            Guarda("c1" + dt.AnejoR, 400, "0=" + dt.DSP, "1=SOCIEDAD UNO");
            foreach (string anejo in new[] { "1" + dt.AnejoE, "1" + dt.AnejoE1 })
            {
                Guarda(anejo, 5, "0=" + dt.DSP, "1=EQUIPO");
                conducto = new ClassXLMLConduct { Servidor = data };
                Assert.False(conducto.Guarda_condu(data + "conducto.xml", "C1", Heading("660000002", "SOCIEDAD UNO", "GNPART"), "2023", efs));
                Assert.Equal(new IndexOutOfRangeException().Message, conducto.listaqerrores1);
                c.killdat("C1" + anejo, 0, data);
            }
        }

        [Fact]
        public void ScheduleJ1RecordsKeepTheirOwnFields()
        {
            // Two sequence-1 records: the first a type-1 decree with an end date, the second with no
            // decree flag; line 8 of column C (+0x35) differs from column B's (+0x34).
            string[] b = Blank(200);
            foreach (int j in new[] { 0, 100 })
            {
                b[j] = dt.DSP; b[j + 0x51] = "1"; b[j + 3] = "31/12/2030"; b[j + 0x34] = "3"; b[j + 0x35] = "7";
            }
            b[0x47] = "1";
            var j1 = Escribe(w => new Incentivo().J1(w, b)).Elements("ScheduleJ1").ToList();
            Assert.Equal(new[] { "1", "" }, j1.Select(e => e.Element("J1_DecreeType").Value));
            Assert.Equal("7", j1[0].Element("Part1").Element("J1_P1_ColC_8").Value);
        }

        [Fact]
        public void Statement20DetailsTakeTheirOwnRecordsDate()
        {
            string[] b = Blank(300);
            b[0] = dt.DSP; b[3] = "1"; b[1] = "15/03/2020";
            b[150] = dt.DSP; b[153] = "1"; b[151] = "20/06/2021";
            var details = Escribe(w => new Incentivo().S20(w, b)).Element("Statement20").Elements("Detail");
            Assert.Equal(new[] { "2020-03-15", "2021-06-20" }, details.Select(d => d.Element("Stm20_LossDate").Value));
            Assert.Equal(new[] { "2020-03-15", "2021-06-20" }, details.Select(d => d.Element("Stm20_Expiration").Value));
        }

        [Fact]
        public void ExemptOrganisationCheck()
        {
            Guarda(dt.infoExentaorga, 400, "291=2015-01-01", "292=ABC1", "286=FUNDACION", "329=1", "164=X");
            var check = new ClassCualificaOX(data, "C1", Heading("660000003", "FUNDACION UNO", "NPCORP")) { Ano = "2023" };
            string[] porque;
            Assert.True(check.Cualifica(out porque), string.Join("|", porque));
            XElement xml = Prueba("660000003");
            Assert.Equal("{http://suri.hacienda.pr.gov.CITNPPRM2023.schema}PR4807_2023", xml.Name.ToString());
            Assert.Equal("660000003", xml.Element("ReturnHeader").Element("EmployerIdNo").Value);

            // Assets and liabilities that don't balance.
            Guarda(dt.infoExentaorga, 400, "291=2015-01-01", "292=ABC1", "286=FUNDACION", "329=1", "164=X", "148=100", "161=90");
            check = new ClassCualificaOX(data, "C1", Heading("660000003", "FUNDACION UNO", "NPCORP")) { Ano = "2023" };
            Assert.False(check.Cualifica(out porque));
            Assert.Contains("ESTADO DE SITUACION DESCUADRADO ACTIVOS Y PASIVOS", porque);

            // A foreign address (Heading[95]) with an Anejo D sale of 31/12/2018 in the second list and
            // none in the third; filed before and now marked amended (Heading[36]).
            Guarda(dt.AnejoD3Corp, 20, "0=" + dt.DSP, "5=31/12/2018");
            new automlib.Efiledataextra { Servidor = data, Clientid = "C1", Eileconfirmacionnum = "CONF1", EfileConfirmado = 20 }.guarda();
            string[] h = Heading("660000003", "FUNDACION UNO", "NPCORP");
            h[95] = "1"; h[36] = "1";
            check = new ClassCualificaOX(data, "C1", h) { Ano = "2023" };
            Assert.False(check.Cualifica(out porque));
            Assert.Contains("ANEJO D VENTA DESPUES  31 de diciembre de 2018 y solicito devolución de la cantidad retenida, 1062.08(g)(3) y 1062.11 ", porque);
            Assert.True(check.CKNOEFILE);
            Assert.DoesNotContain("PLANILLA RADICADA Para retrasmitir  favor marcar ", porque);
        }
    }
}
