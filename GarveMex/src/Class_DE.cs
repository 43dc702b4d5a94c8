// The reports to the Department of State that the Impresion screen prints for a corporation: the
// annual report, the share certificate of incorporation, the report of professional corporations,
// the annual report of banks and the request for a certificate of good standing. Each is its page
// of the Department of State template with the entity's heading and the entries of its records.
using System;
using automlib;
using iTextSharp.text;
using iTextSharp.text.pdf;

namespace GarveMex
{
    public class Class_DE
    {
        const string plantilla = "GarveMex.destado.DepartamentoEstado.pdf";

        public string Clientid { get; set; } = "";
        public string Ano { get; set; } = "";
        /// <summary>1 corporation, 2 conduit entity, 4 nonprofit, 5 special partnership (the screen's entity boxes).</summary>
        public int TipodeEstadoSituacion { get; set; }
        /// <summary>The Department of State records: DepartamentoEstado and DepartamentoEstado2.</summary>
        public string[] datas { get; set; }
        public string[] datas2 { get; set; }
        /// <summary>The financial statement of the report: the return's record of the entity.</summary>
        public string[] datasFinance { get; set; }
        public bool datasalidasyactivado { get; set; }
        public bool Vercionestudiantyl { get; set; }
        public string Direcion_Generar_pdf { get; set; } = "";
        public string pdf_generado { get; set; }

        /// <summary>InformeAnual.pdf: page 1 the entity, its type and purpose, datas and datas2; page 2 the financial statement.</summary>
        public bool Departametoestado1pdf(int tIp, bool confines, string[] heding)
        {
            return Informe("InformeAnual.pdf", heding, (p, h) =>
            {
                p.Pagina(1, h, false, datas, datas2);
                Linea(p, Tipo() + (confines ? "  CON FINES DE LUCRO" : "  SIN FINES DE LUCRO"));
                p.Pagina(2, h, false, datasFinance);
            });
        }

        /// <summary>CertificadoAcciones.pdf: the entity's Department of State record and the shares (the FormaCorp3 record).</summary>
        public bool DepartametoestadoAccionesdfPro(string[] datasde, string[] acciones, int tIp)
        {
            return Informe("CertificadoAcciones.pdf", null, (p, h) => p.Pagina(3, h, false, datasde, acciones));
        }

        /// <summary>InformeCorpProfesional.pdf: the report of a professional corporation, datas and its financial statement.</summary>
        public bool Departametoestado1pdfProf(int tIp, string[] heding)
        {
            return Informe("InformeCorpProfesional.pdf", heding, (p, h) =>
            {
                p.Pagina(4, h, false, datas, datasFinance);
                Linea(p, Tipo());
            });
        }

        /// <summary>InformeBancos.pdf: the annual report of a bank from its Department of State record.</summary>
        public bool Departametoestadobancos(string[] datasde, string[] heding, int tIp)
        {
            return Informe("InformeBancos.pdf", heding, (p, h) => p.Pagina(5, h, false, datasde, datasFinance));
        }

        /// <summary>CertificadoCumplimiento.pdf: the request for a certificate of good standing.</summary>
        public bool DepartametoestadoCertificadocumply(string[] datasde)
        {
            return Informe("CertificadoCumplimiento.pdf", null, (p, h) => p.Pagina(6, h, false, datasde));
        }

        bool Informe(string archivo, string[] heding, Action<PaginasPdf, string[]> paginas)
        {
            try
            {
                pdf_generado = Direcion_Generar_pdf + archivo;
                if (Vercionestudiantyl) datasalidasyactivado = true;
                PaginasPdf p = new PaginasPdf(plantilla, pdf_generado) { activado = datasalidasyactivado, estudiantil = Vercionestudiantyl, entidad = true, Ano = Ano };
                paginas(p, heding);
                p.Cerrar();
                return true;
            }
            catch (Exception ex)
            {
                new Cautom().trampa(1, ex.Message);
                return false;
            }
        }

        string Tipo()
        {
            switch (TipodeEstadoSituacion)
            {
                case 1: return "CORPORACION";
                case 2: return "ENTIDAD CONDUCTO";
                case 4: return "SIN FINES DE LUCRO";
                case 5: return "SOCIEDAD ESPECIAL";
                default: return "";
            }
        }

        /// <summary>A line under the heading of the page just written.</summary>
        static void Linea(PaginasPdf p, string texto)
        {
            Rectangle tam = p.document.PageSize;
            p.cb.BeginText();
            p.cb.SetFontAndSize(BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, BaseFont.NOT_EMBEDDED), 9);
            p.cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, texto, 40, tam.Height - 86, 0);
            p.cb.EndText();
        }
    }
}
