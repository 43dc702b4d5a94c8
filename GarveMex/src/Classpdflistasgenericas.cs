// The detail lists that the print screens add to a return (ImpresionSociedades box 76, PrintLarga94
// box 53): the rows of the client's list records on blank pages, under the taxpayer's heading.
using System;
using automlib;

namespace GarveMex
{
    public class Classpdflistasgenericas
    {
        public string Servidor { get; set; } = "";
        public string Ano { get; set; } = "";
        /// <summary>2 heads the pages with the entity's name and number, else with the individual's.</summary>
        public int TipoPlanilla { get; set; }
        public bool datasalidasyactivado { get; set; }
        public bool Vercionestudiantyl { get; set; }
        public string Direcion_Generar_pdf { get; set; } = "";
        public string pdf_generado { get; set; }

        /// <summary>
        /// Writes ListasGenericas.pdf: the rows as numbered lines, as many pages as they fill (the
        /// screens pass pagina 1, the first). False when the file can't be written.
        /// </summary>
        public bool Listagenerica(string[] heding, string[] filas, int pagina)
        {
            try
            {
                pdf_generado = Direcion_Generar_pdf + "ListasGenericas.pdf";
                if (Vercionestudiantyl) datasalidasyactivado = true;
                PaginasPdf p = new PaginasPdf("GarveMex.PDFENBLANCO.pdf", pdf_generado) { activado = datasalidasyactivado, estudiantil = Vercionestudiantyl, entidad = TipoPlanilla == 2, Ano = Ano };
                p.Pagina(1, heding, false, filas);
                p.Cerrar();
                return true;
            }
            catch (Exception ex)
            {
                new Cautom().trampa(1, ex.Message);
                return false;
            }
        }
    }
}
