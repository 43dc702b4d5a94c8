// Schedule 3 of the municipal licence (patente): the exempt businesses, a page for each business
// record, drawn like the licence itself on the blank page under the taxpayer's heading.
using System;
using automlib;

namespace GarveMex
{
    public class Classanejo3patente
    {
        readonly Clasedata dt = new Clasedata();
        public string Clientid { get; set; } = "";
        public string Servidor { get; set; } = "";
        /// <summary>2 heads the page with the entity's name and number, else with the individual's.</summary>
        public int TipoPlanilla { get; set; }
        public bool datasalidasyactivado { get; set; }
        public bool Vercionestudiantyl { get; set; }
        public string Direcion_Generar_pdf { get; set; } = "";
        public string pdf_generado { get; set; }

        /// <summary>
        /// Writes Anejo3Patente + indice + .pdf with the business whose record starts at the dt.DSP
        /// mark datas[indice]: its entries up to the next mark. False when the file can't be
        /// written.
        /// </summary>
        public bool imprimir(string[] datas, string[] heding, int indice, string ano)
        {
            try
            {
                pdf_generado = Direcion_Generar_pdf + "Anejo3Patente" + indice + ".pdf";
                if (Vercionestudiantyl) datasalidasyactivado = true;
                int fin = indice + 1;
                while (fin < datas.Length && datas[fin] != dt.DSP) fin++;
                string[] negocio = new string[fin - indice];
                Array.Copy(datas, indice, negocio, 0, negocio.Length);
                PaginasPdf p = new PaginasPdf("GarveMex.PDFENBLANCO.pdf", pdf_generado) { activado = datasalidasyactivado, estudiantil = Vercionestudiantyl, entidad = TipoPlanilla == 2, Ano = ano };
                p.Pagina(1, heding, false, negocio);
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
