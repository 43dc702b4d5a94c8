// The entry point of the conduit entity return 480.2(EC) that ImpresionConducto calls: every page
// and schedule whose flag the screen set, in one PDF over the conduit template. Anejo DDC goes
// through this class's page printer anejoDDD; the other pages carry the heading and the entries of
// their records.
using System;
using automlib;

namespace GarveMex
{
    partial class ClassCONDUTOpdf1
    {
        /// <summary>
        /// Writes PlanillaConducto.pdf: the return pages 1 to 7 (datas and datas1), L, B, CI, V,
        /// V1, D, DDC (anejoDDD), E, 480.6 EC, W, X, X1, Y, Y1, GI, AA, R, IE, Z, 6042, B B, 2909,
        /// PCI and the detail schedules, each when its flag is set. CI, W and Z read their records
        /// here, under the keys the screen's preselection checks. ceros is the screen's INCLUIR
        /// CEROS; the pages print the records as saved. False when the file can't be written.
        /// </summary>
        public bool Conductoynewcorp(string[] heding, int tIp, bool ceros)
        {
            try
            {
                pdf_generado = Direcion_Generar_pdf + "PlanillaConducto.pdf";
                if (Vercionestudiantyl) datasalidasyactivado = true;
                PaginasPdf p = new PaginasPdf("GarveMex.clasescorp.conducto.4802EC.pdf", pdf_generado) { activado = datasalidasyactivado, estudiantil = Vercionestudiantyl, borrador = true, entidad = true, Ano = Ano };
                bool[] paginas = { CKBO1, CKBO2, CKBO3, CKBO4, CKBO5, CKBO6, CKBO7 };
                for (int i = 0; i < paginas.Length; i++)
                    if (paginas[i]) p.Pagina(i + 1, heding, basio, datas, datas1);
                if (CKBOL) p.Pagina(8, heding, basio, Ldatas);
                if (CKBOB) p.Pagina(9, heding, basio, Bdatas);
                if (CKBOB1) p.Pagina(10, heding, basio, c.BinRecordLector(clien + "CIC" + dt.incent, Servidor));
                if (CKBOV) p.Pagina(11, heding, basio, datasV);
                if (CKBOV1) p.Pagina(12, heding, basio, datasV1);
                if (CKBOD) p.Pagina(13, heding, basio, DataBD, datasD1, datasD2, datasD3);
                if (CKBODDC && DataBDDDC != null)
                {
                    p.document.SetPageSize(p.reader.GetPageSize(14));
                    anejoDDD(heding, p.document, p.cb, new Efiledataextra(Servidor, clien), p.writer, p.reader, DataBDDDC);
                }
                if (CKBOE) p.Pagina(16, heding, basio, DataBE);
                if (CKBEC4806) p.Pagina(18, heding, basio, datasECCOMP);
                if (CKBOW) p.Pagina(19, heding, basio, c.BinRecordLector(clien + "W" + dt.incent, Servidor));
                if (CKBOX) p.Pagina(20, heding, basio, datasX);
                if (CKBOX1) p.Pagina(21, heding, basio, datasX1);
                if (CKBOY) p.Pagina(22, heding, basio, datasY);
                if (CKBOY1) p.Pagina(23, heding, basio, datasY1);
                if (CKBOGI) p.Pagina(24, heding, basio, Gidatas, Gidatas1, Gidatas2, Gidatas3);
                if (CKBOAA) p.Pagina(25, heding, basio, DataAA);
                if (CKBOR) p.Pagina(26, heding, basio, datasR, R1datas);
                if (CKBOIE) p.Pagina(27, heding, basio, DataIE);
                if (CKBOZ) p.Pagina(28, heding, basio, c.BinRecordLector(clien + "ZC" + dt.incent, Servidor));
                if (CKB6042) p.Pagina(29, heding, basio, data6042);
                if (CKBOBB) p.Pagina(30, heding, basio, BBdatas);
                if (CKB2909) p.Pagina(31, heding, true);
                if (CKBAnejoPCI) p.Pagina(32, heding, basio, AnejoPCI, AnejoPCI1);
                if (DataDetalles) p.Pagina(33, heding, basio, sta22, Datasgener);
                p.Cerrar();
                return true;
            }
            catch (Exception ex)
            {
                c.trampa(1, ex.Message);
                return false;
            }
        }
    }
}
