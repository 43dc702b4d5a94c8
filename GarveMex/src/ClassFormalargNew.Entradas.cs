// The entry point of the fiduciary return that Printfidecomisos calls (there under the name
// ClassFIDUCIARIOS, whose members this class holds): every page and schedule whose flag the screen
// set, in one PDF over the fiduciary template. Schedules B, N (with the E, E1 and detail pages of
// each business), O, R1 and X go through this class's page printers (anejoB_21, anejoNN, anejoO,
// anejoR1_22, anejoxx); the other pages carry the heading and the entries of their records.
using System;
using automlib;
using iTextSharp.text;

namespace GarveMex
{
    public partial class ClassFormalargNew
    {
        string[] enombres = new string[7];
        string efechahora = "";
        string econfirmacion = "";
        /// <summary>The depreciation (E) records to print: slots 0 to 4 a record name, "1" none; slot 5 "2" adds a blank page.</summary>
        public string[] Enombres { get { return enombres; } set { enombres = value; } }
        public string EFFechaHoradeRadicacion { get { return efechahora; } set { efechahora = value; } }
        public string Eileconfirmacionnum { get { return econfirmacion; } set { econfirmacion = value; } }

        /// <summary>
        /// Writes PlanillaFiduciarios.pdf: pages 1 and 2 of the return (anejos[1], anejos[2], the
        /// general record datas), then A2, B (anejoB_21), C, D, E (the records named in Enombres,
        /// and Edatas1), F, F2, F3, K, L, M, N (anejoNN), O (anejoO, Odatas one record), R (Rdatas,
        /// then every partner of R1datas by anejoR1_22), IE, H, W, V, J and X (anejoxx), each when
        /// its CKBAnejo flag is set. False when the file can't be written.
        /// </summary>
        public bool Fiduciarios(string[] heding, bool[] anejos)
        {
            try
            {
                pdf_generado = Direcion_Generar_pdf + "PlanillaFiduciarios.pdf";
                if (Vercionestudiantyl) datasalidasyactivado = true;
                PaginasPdf p = new PaginasPdf("GarveMex.planillreg.PlanillaFiduciarios.pdf", pdf_generado) { activado = datasalidasyactivado, estudiantil = Vercionestudiantyl, borrador = true, Ano = Ano };
                Efiledataextra ef = new Efiledataextra(Servidor, Clientid);
                if (anejos.Length > 1 && anejos[1]) p.Pagina(1, heding, basio, datas);
                if (anejos.Length > 2 && anejos[2]) p.Pagina(2, heding, basio, datas);
                if (CKBAnejoA2) p.Pagina(3, heding, basio, Anejoa2);
                if (CKBAnejoB)
                {
                    p.document.SetPageSize(p.reader.GetPageSize(10));
                    anejoB_21(heding, p.document, p.cb, ef, p.writer, p.reader, 0);
                }
                if (CKBAnejoC) p.Pagina(4, heding, basio, Cdatas);
                if (CKBAnejoD) p.Pagina(5, heding, basio, Ddatas, Ddatasi, Ddatasii, DdatasiiD);
                if (CKBAnejoE)
                {
                    for (int i = 0; i < 5 && i < Enombres.Length; i++)
                        if (Enombres[i] != "1")
                            p.Pagina(6, heding, basio, c.BinRecordLectorI(Clientid + Enombres[i], Servidor));
                    if (Enombres.Length > 5 && Enombres[5] == "2") p.Pagina(6, heding, true, arraytemporero);
                    if (Edatas1 != null) p.Pagina(7, heding, basio, Edatas1);
                }
                if (CKBAnejoF) p.Pagina(13, heding, basio, FFdatas);
                if (CKBAnejoF2) p.Pagina(14, heding, basio, FFdatalistvieu1, Ffdatalistview2);
                if (CKBAnejoF3) p.Pagina(15, heding, basio, Ffdatalistview3, Fdatas6);
                bool[] klm = { CKBAnejoK, CKBAnejoL, CKBAnejoM };
                string[][] klmdatas = { Kdatas, Ldatas, Mdatas };
                for (int i = 0; i < klm.Length; i++)
                    if (klm[i]) p.Pagina(16 + i, heding, basio, klmdatas[i]);
                Rectangle vertical = p.reader.GetPageSize(49);
                if (CKBAnejoN) anejoNN(heding, p.document, p.cb, ef, p.writer, p.reader, 0, p.reader, vertical.Width, vertical);
                if (CKBAnejoO)
                {
                    p.document.SetPageSize(vertical);
                    anejoO(heding, p.document, p.cb, ef, p.writer, p.reader, 0, vertical.Width, vertical, Odatas, 0);
                }
                if (CKBAnejoR)
                {
                    p.Pagina(21, heding, basio, Rdatas);
                    anejoR1_22(heding, p.document, p.cb, ef, p.writer, p.reader, 0, R1datas, 0, 3);
                }
                if (CKBAnejoIE) p.Pagina(22, heding, basio, IEdatas);
                if (CKBAnejoH) p.Pagina(23, heding, basio, Hdatas, HdatasinF);
                if (CKBAnejoW) p.Pagina(24, heding, basio, Wdatas, Wdatas2);
                if (CKBAnejoV) p.Pagina(25, heding, basio, Vdatas);
                if (CKBAnejoJ) p.Pagina(26, heding, basio, Jdatas);
                if (CKBAnejoX)
                {
                    p.document.SetPageSize(p.reader.GetPageSize(57));
                    anejoxx(heding, p.document, p.cb, ef, p.writer, p.reader, 0);
                }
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
