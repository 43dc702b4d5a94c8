// The entry points of the entity return that the print screens call: FomaCorpPagina1 builds every
// page and schedule whose flag the screen set, over the corporate template, and AnejoRcorp the B3
// and R schedules. Schedule A and the R partner pages go through the page printers of this class
// (anejoA, anejoR1); the other pages carry the heading and the entries of their records.
using System;
using automlib;
using iTextSharp.text;

namespace GarveMex
{
    public partial class Classpdfcorpo
    {
        const string plantillacorp = "GarveMex.clasescorp.corpor.PlanillaCorp.pdf";

        /// <summary>Page 1 of the return (DataS).</summary>
        public bool CKBOSor { get; set; }
        /// <summary>Page 2 of the return (DataCorpPag2).</summary>
        public bool CKBOSor2 { get; set; }
        /// <summary>Page 3 of the return (DataS32 and datas32).</summary>
        public bool CKBOS3 { get; set; }
        /// <summary>Page 4 of the return (DataS4).</summary>
        public bool CKBOS4 { get; set; }
        /// <summary>Page 2 of Anejo B, printed with CKBOBP2.</summary>
        public string[] DataBp2 { get; set; } = new string[100];

        public bool FomaCorpPagina1(string[] heding, int tIp)
        {
            return FomaCorpPagina1(heding, tIp, false);
        }

        /// <summary>
        /// Writes PlanillaCorp.pdf with the ticked pages in the order of the template: the return
        /// pages 1 to 4, B, B page 2, A (anejoA), B1, C, D, D2, F, F page 2, S, E, T, IE, the
        /// conduit supplement and R (anejoR1, three partners a page). ceros is the screen's
        /// INCLUIR CEROS; the pages print the records as saved. False when the file can't be
        /// written.
        /// </summary>
        public bool FomaCorpPagina1(string[] heding, int tIp, bool ceros)
        {
            try
            {
                pdf_generado = Direcion_Generar_pdf + "PlanillaCorp.pdf";
                if (Vercionestudiantyl) datasalidasyactivado = true;
                PaginasPdf p = Paginas(pdf_generado);
                Efiledataextra ef = new Efiledataextra(Servidor, Clientid);
                if (CKBOSor) p.Pagina(1, heding, basio, DataS);
                if (CKBOSor2) p.Pagina(2, heding, basio, DataCorpPag2);
                if (CKBOS3) p.Pagina(3, heding, basio, DataS32, datas32);
                if (CKBOS4) p.Pagina(4, heding, basio, DataS4);
                if (CKBOB) p.Pagina(5, heding, basio, DataB, DataBcb);
                if (CKBOBP2) p.Pagina(6, heding, basio, DataBp2);
                if (CKBOA)
                {
                    p.document.SetPageSize(p.reader.GetPageSize(7));
                    anejoA(heding, p.document, p.cb, ef, p.writer, p.reader, tIp);
                }
                if (CKBOB1) p.Pagina(9, heding, basio, DataB1);
                if (CKBOC) p.Pagina(10, heding, basio, DataBC);
                if (CKBOD) p.Pagina(11, heding, basio, DataBD);
                if (CKBOD2) p.Pagina(12, heding, basio, DataBD2);
                if (CKBOF) p.Pagina(14, heding, basio, DataBF);
                if (CKBOF2) p.Pagina(15, heding, basio, DataBF);
                if (CKBOS) p.Pagina(16, heding, basio, DataBS);
                if (CKBOE) p.Pagina(17, heding, basio, DataBE);
                if (CKBOT) p.Pagina(19, heding, basio, DataBT);
                if (CKBOT2) p.Pagina(20, heding, basio, DataIE);
                if (CKBOCONDUCTO) p.Pagina(21, heding, basio, DataCoNDU);
                if (CKBOR) SocioR(p, ef, heding, tIp);
                p.Cerrar();
                return true;
            }
            catch (Exception ex)
            {
                new Cautom().trampa(1, ex.Message);
                return false;
            }
        }

        /// <summary>
        /// Writes AnejoRcorp.pdf: B3 (Bdatas3) when AnejoB3 is set, and the R pages of datasR when
        /// it holds a partner (a dt.DSP record mark). False when the file can't be written.
        /// </summary>
        public bool AnejoRcorp(string[] heding, int tIp)
        {
            try
            {
                pdf_generado = Direcion_Generar_pdf + "AnejoRcorp.pdf";
                if (Vercionestudiantyl) datasalidasyactivado = true;
                PaginasPdf p = Paginas(pdf_generado);
                if (AnejoB3) p.Pagina(22, heding, basio, Bdatas3);
                SocioR(p, new Efiledataextra(Servidor, Clientid), heding, tIp);
                p.Cerrar();
                return true;
            }
            catch (Exception ex)
            {
                new Cautom().trampa(1, ex.Message);
                return false;
            }
        }

        PaginasPdf Paginas(string salida)
        {
            return new PaginasPdf(plantillacorp, salida) { activado = datasalidasyactivado, estudiantil = Vercionestudiantyl, borrador = true, entidad = true, Ano = Ano };
        }

        /// <summary>One anejoR1 page (template page 26) for each three partners of datasR.</summary>
        void SocioR(PaginasPdf p, Efiledataextra ef, string[] heding, int tIp)
        {
            int socios = 0;
            for (int i = 0; datasR != null && i < datasR.Length; i++)
                if (datasR[i] == dt.DSP && socios++ % 3 == 0)
                    anejoR1(heding, p.document, p.cb, ef, p.writer, p.reader, tIp, datasR, i, true);
        }
    }
}
