// The entry points of the long form 482 that PrintLarga94 calls: FomaLargaPagina1, every page and
// schedule whose flag the screen set, and AnejoRcorrejido, schedule R, over the long-form template
// of this class (PLANILLALARGAPDF, whose pages 7 and 17 to 19 AnejoFyB2 prints and page 34
// Estimada). The pages carry the heading and the entries of their records.
using System;
using automlib;

namespace GarveMex
{
    public partial class ClasspdfFormalargaind
    {
        const string plantillalarga = "GarveMex.planillreg.PLANILLALARGAPDF.pdf";

        string[] ddatasi = new string[100];
        string[] ddatasii = new string[100];
        string efechahora = "";
        bool gratis;
        string ano = "";
        /// <summary>Blank forms: the pages carry no entries.</summary>
        public bool basio;
        /// <summary>Schedule D, the records beside Ddatas.</summary>
        public string[] Ddatasi { get { return ddatasi; } set { ddatasi = value; } }
        public string[] Ddatasii { get { return ddatasii; } set { ddatasii = value; } }
        public string EFFechaHoradeRadicacion { get { return efechahora; } set { efechahora = value; } }
        public bool Verciongratis { get { return gratis; } set { gratis = value; } }
        public string Ano { get { return ano; } set { ano = value; } }

        /// <summary>
        /// Writes PlanillaLarga.pdf: pages 1 and 2 (datas, with the CO records datasco and
        /// datasco2 on page 1), A, A1, B, B page 2, C, CH, CO, CO page 2, D, D page 2, D1, D2, G,
        /// H, I, I page 2, J, K to P, T, and with EE one E page for each record named in Enombres
        /// (slots 0 to 4; "1" names none, and slot 5 "2" adds a blank page). False when the file
        /// can't be written.
        /// </summary>
        public bool FomaLargaPagina1(string[] datas, string[] heding, string[] datasco, string[] datasco2, int tIp)
        {
            try
            {
                pdf_generado = Direcion_Generar_pdf + "PlanillaLarga.pdf";
                if (Vercionestudiantyl) datasalidasyactivado = true;
                PaginasPdf p = Paginas(pdf_generado);
                if (CKBO25) p.Pagina(1, heding, basio, datas, datasco, datasco2);
                if (CKBO27) p.Pagina(2, heding, basio, datas);
                if (CKBO1) p.Pagina(3, heding, basio, Anejoa);
                if (CKBO2) p.Pagina(4, heding, basio, A1dat);
                if (CKBO3) p.Pagina(5, heding, basio, Bdatas, Bdatas1);
                if (CKBO56) p.Pagina(6, heding, basio, Bdatas2, Bdatas21);
                if (CKBO5) p.Pagina(8, heding, basio, Cdatas);
                if (CKBO4) p.Pagina(9, heding, basio, Chdatas);
                if (CO1) p.Pagina(10, heding, basio, DatasCO, CodatasCOW, CodatasCOY, CodatasCOX);
                if (CO2) p.Pagina(11, heding, basio, DatasCO);
                if (CKBO6) p.Pagina(12, heding, basio, Ddatas, Ddatasi, Ddatasii);
                if (CKBO31) p.Pagina(13, heding, basio, Ddatas);
                if (CKBO7) p.Pagina(14, heding, basio, D1datas, D1datasc);
                if (CKBO8) p.Pagina(15, heding, basio, D2datas);
                if (CKBO11) p.Pagina(16, heding, basio, Gdatas, Gdatas1);
                if (CKBO12) p.Pagina(20, heding, basio, Hdatas);
                if (CKBO13) p.Pagina(21, heding, basio, ILdatas);
                if (CKBO35) p.Pagina(22, heding, basio, ILdatas);
                if (CKBO14) p.Pagina(23, heding, basio, Jdatas);
                bool[] kp = { CKBO15, CKBO16, CKBO17, CKBO18, CKBO19, CKBO20 };
                string[][] kpdatas = { Kdatas, Ldatas, Mdatas, Ndatas, Odatas, Pdatas };
                for (int i = 0; i < kp.Length; i++)
                    if (kp[i]) p.Pagina(24 + i, heding, basio, kpdatas[i]);
                if (CKBO145) p.Pagina(30, heding, basio, Tdatas, T2datas);
                if (EE && Enombres != null)
                {
                    Cautom c = new Cautom();
                    for (int i = 0; i < 5 && i < Enombres.Length; i++)
                        if (Enombres[i] != "1")
                            p.Pagina(31, heding, basio, c.BinRecordLectorI(Clientid + Enombres[i], Servidor));
                    if (Enombres.Length > 5 && Enombres[5] == "2") p.Pagina(31, heding, true, arraytemporero);
                }
                p.Cerrar();
                return true;
            }
            catch (Exception ex)
            {
                new Cautom().trampa(1, ex.Message);
                return false;
            }
        }

        /// <summary>Writes AnejoR.pdf, schedule R from datas (its partners, each after a dt.DSP mark). False when the file can't be written.</summary>
        public bool AnejoRcorrejido(string[] datas, string[] heding, int tIp)
        {
            try
            {
                pdf_generado = Direcion_Generar_pdf + "AnejoR.pdf";
                if (Vercionestudiantyl) datasalidasyactivado = true;
                PaginasPdf p = Paginas(pdf_generado);
                p.Pagina(32, heding, basio, datas);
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
            return new PaginasPdf(plantillalarga, salida) { activado = datasalidasyactivado, estudiantil = Vercionestudiantyl, Ano = Ano };
        }
    }
}
