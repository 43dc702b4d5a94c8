// The entry points of the short form 481 that PrintCortaEF and PrintLarga94 call: FomaCorta1, the
// pages and schedules whose slots the screen set, over the short-form template; FomaCortaAnchos,
// schedule B2, through the long form's B2 printer; Fomacreditopendejo, the senior credit form,
// through ClassFormalargNew's.
using System;
using automlib;

namespace GarveMex
{
    public partial class Classformacortapdf1old
    {
        string[] jdat = new string[100];
        string[] jdat2 = new string[100];
        string ano = "";
        /// <summary>Anejo A page 2 (CKBO slot 3), the two records of schedule J.</summary>
        public string[] Jdatas { get { return jdat; } set { jdat = value; } }
        public string[] Jdatas2 { get { return jdat2; } set { jdat2 = value; } }
        public string Ano { get { return ano; } set { ano = value; } }

        /// <summary>
        /// Writes PlanillaCorta.pdf from the CKBO slots: 1 and 2 the return pages, 3 Anejo A page 2
        /// (Jdatas, Jdatas2), 4 Anejo A page 1 (Codatas2), 5 CH (Codatas3), 6 H (Codatas4), 7 and
        /// 8 (Codatas5: IE, or the two pages of I), CKBOCO and CKBOCO2 the CO pages, pagina4 page
        /// 4, and with autoryefile the SC2778 authorization. The return pages print the client's
        /// short-form record: the e-filed one (FCortaEF), else the option 94 records (FCorta1 on
        /// page 1, FCorta2 on page 2, FCorta3 on page 4). basio prints no entries. False when the
        /// file can't be written.
        /// </summary>
        public bool FomaCorta1(string[] heding, bool basio, int tIp)
        {
            try
            {
                pdf_generado = Direcion_Generar_pdf + "PlanillaCorta.pdf";
                if (Vercionestudiantyl) datasalidasyactivado = true;
                PaginasPdf p = new PaginasPdf("GarveMex.planillreg.PLANILLACORTA.pdf", pdf_generado) { activado = datasalidasyactivado, estudiantil = Vercionestudiantyl, Ano = Ano };
                string[] ef = c.BinRecordLectorI(Clientid + dt.FCortaEF, Servidor);
                if (CKBO[1]) p.Pagina(1, heding, basio, ef ?? c.BinRecordLectorI(Clientid + "94" + dt.FCorta1, Servidor));
                if (CKBO[2]) p.Pagina(2, heding, basio, ef ?? c.BinRecordLectorI(Clientid + dt.FCorta2, Servidor));
                string[][] anejos = { null, null, null, null, Codatas2, Codatas3, Codatas4, Codatas5, Codatas5 };
                for (int i = 3; i <= 8 && i < CKBO.Length; i++)
                    if (CKBO[i]) p.Pagina(i, heding, basio, i == 3 ? Jdatas : anejos[i], i == 3 ? Jdatas2 : null);
                if (CKBOCO) p.Pagina(9, heding, basio, CodatasCO, CodatasCOW, CodatasCOY, CodatasCOX);
                if (CKBOCO2) p.Pagina(10, heding, basio, CodatasCO);
                if (pagina4) p.Pagina(11, heding, basio, c.BinRecordLectorI(Clientid + dt.FCorta3, Servidor));
                if (autoryefile) p.Pagina(12, heding, true);
                p.Cerrar();
                return true;
            }
            catch (Exception ex)
            {
                c.trampa(1, ex.Message);
                return false;
            }
        }

        /// <summary>
        /// Schedule B2 of the client's BN record (blank with basio) through
        /// ClasspdfFormalargaind.AnejoFyB2, into its AnejoF_R_yO_b2.pdf.
        /// </summary>
        public bool FomaCortaAnchos(string[] heding, bool basio, int tIp)
        {
            string[] bn = basio ? null : c.BinRecordLectorI(Clientid + dt.AnejoBN, Servidor);
            if (bn == null)
            {
                bn = new string[270];
                for (int i = 0; i < bn.Length; i++) bn[i] = "    ";
            }
            ClasspdfFormalargaind b2 = new ClasspdfFormalargaind { Clientid = Clientid, Servidor = Servidor, Direcion_Generar_pdf = Direcion_Generar_pdf, datasalidasyactivado = datasalidasyactivado, Vercionestudiantyl = Vercionestudiantyl, AnejoB2 = true, BNdatas = bn };
            bool hecho = b2.AnejoFyB2(new string[0], new string[0], new string[0], heding, tIp);
            pdf_generado = b2.pdf_generado;
            return hecho;
        }

        /// <summary>The senior and low-income credit form of ClassFormalargNew, with this object's settings.</summary>
        public bool Fomacreditopendejo(string[] heding, bool basio, int tIp)
        {
            ClassFormalargNew f = new ClassFormalargNew { Clientid = Clientid, Servidor = Servidor, Direcion_Generar_pdf = Direcion_Generar_pdf, datasalidasyactivado = datasalidasyactivado, Vercionestudiantyl = Vercionestudiantyl, Verciongratis = Verciongratis };
            bool hecho = f.Fomacreditopendejo(heding, basio, tIp);
            pdf_generado = f.pdf_generado;
            return hecho;
        }
    }
}
