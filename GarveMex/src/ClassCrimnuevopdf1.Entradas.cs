// The entry point of the CRIM personal property return that the print screens call: the pages
// ticked in Idck, each through its page printer of ClassCrimpdf / ClassCrimpdf2 (each writes its
// own file), joined in slot order into one PDF.
using System;
using System.Collections.Generic;
using System.IO;
using automlib;

namespace GarveMex
{
    public partial class ClassCrimnuevopdf1
    {
        /// <summary>
        /// Writes PlanillaCrimUltima.pdf from the ticked Idck slots: 1 to 5 the AS-29 pages, 6 to
        /// 8 the AS-30 extension pages, 9 the AS-29.4 valuation (a page pair for each three
        /// records of DataTopr), 10 the BC-47 payment voucher, 11 the AS-29.2 pages, 12 and 25 the
        /// AS-29.3 inventory pages, 13 to 16 and 17 to 20 the AS-29.1 municipal breakdown pages;
        /// the forms without a page printer (21 AS-64, 22 BC-85, 23 AS-29.5, 24 AS-29.6, 26 AS-31,
        /// 27 the residual worksheet) are their template page with the heading and the record's
        /// entries as numbered lines. Every page prints DataTopr (the CRIM record), or a blank
        /// record when BAsiootrue. False when a page or the file can't be written.
        /// </summary>
        public bool FomaCrimUltima(string[] heding, int tIp, string clientid)
        {
            try
            {
                string[] datos = Lleno(BAsiootrue ? null : DataTopr, BAsiootrue ? "    " : "");
                var pdfs = new List<byte[]>();
                ClassCrimpdf p1 = new ClassCrimpdf { datasalidasyactivado = datasalidasyactivado, Vercionestudiantyl = Vercionestudiantyl, Direcion_Generar_pdf = Direcion_Generar_pdf, TipoPlanilla = TipoPlanilla, Servidor = Servidor, DataTopr = Copia(datos) };
                ClassCrimpdf2 p2 = new ClassCrimpdf2 { datasalidasyactivado = datasalidasyactivado, Vercionestudiantyl = Vercionestudiantyl, Direcion_Generar_pdf = Direcion_Generar_pdf, TipoPlanilla = TipoPlanilla, Servidor = Servidor, DataTopr = Copia(datos) };
                Func<bool, string, bool> pagina = (hecho, archivo) =>
                {
                    if (hecho) pdfs.Add(File.ReadAllBytes(archivo));
                    return hecho;
                };
                for (int s = 1; s < Idck.Length; s++)
                {
                    if (!Idck[s]) continue;
                    string[] h = Lleno(heding, "");
                    bool hecho = true;
                    switch (s)
                    {
                        case 1: hecho = pagina(p1.FomaCrim1(h, tIp), p1.pdf_generado); break;
                        case 2: hecho = pagina(p1.FomaCrim2A(Copia(datos), Copia(datos), h, tIp), p1.pdf_generado); break;
                        case 3: hecho = pagina(p2.FomaCrim3B(Copia(datos), Copia(datos), h, tIp), p2.pdf_generado); break;
                        case 4: hecho = pagina(p2.FomaCrim4(h, tIp), p2.pdf_generado); break;
                        case 5: hecho = pagina(p2.FomaCrim5(Copia(datos), h, tIp), p2.pdf_generado); break;
                        case 6: hecho = pagina(p2.FomaCrimProroga(h, tIp), p2.pdf_generado); break;
                        case 7: hecho = pagina(p2.FomaCrimProroga2A(Copia(datos), Copia(datos), h, tIp), p2.pdf_generado); break;
                        case 8: hecho = pagina(p2.FomaCrimProroga3(Copia(datos), h, tIp), p2.pdf_generado); break;
                        case 9:
                            int registros = 0;
                            for (int i = 0; i < datos.Length && hecho; i++)
                                if (datos[i] == dt.DSP && registros++ % 3 == 0)
                                    hecho = pagina(p1.FomaCrimAS294_Desglose(Copia(datos), Lleno(heding, ""), tIp, i), p1.pdf_generado)
                                        && pagina(p1.FomaCrimAS294_Desglose1(Copia(datos), Lleno(heding, ""), tIp, i), p1.pdf_generado);
                            if (registros == 0)
                                hecho = pagina(p1.FomaCrimAS294_Desglose(Copia(datos), h, tIp, 0), p1.pdf_generado)
                                    && pagina(p1.FomaCrimAS294_Desglose1(Copia(datos), Lleno(heding, ""), tIp, 0), p1.pdf_generado);
                            break;
                        case 10: hecho = pagina(p1.FomaCrimCuponpago(h, tIp, Copia(datos)), p1.pdf_generado); break;
                        case 11:
                            hecho = pagina(p1.FomaCrimdesglose29(Copia(datos), h, tIp), p1.pdf_generado)
                                && pagina(p1.FomaCrimdesglose292(Copia(datos), Lleno(heding, ""), tIp), p1.pdf_generado);
                            break;
                        case 12:
                        case 25:
                            hecho = pagina(p1.AS293eInventarios(Copia(datos), h, tIp), p1.pdf_generado)
                                && pagina(p1.AS293eInventarios1(Copia(datos), Lleno(heding, ""), tIp), p1.pdf_generado);
                            break;
                        case 13: case 17: hecho = pagina(p1.FomaCrimMunisipios(Copia(datos), h, tIp), p1.pdf_generado); break;
                        case 14: case 18: hecho = pagina(p1.FomaCrimMunisipios2(Copia(datos), h, tIp), p1.pdf_generado); break;
                        case 15: case 19: hecho = pagina(p1.FomaCrimMunisipios3(Copia(datos), h, tIp), p1.pdf_generado); break;
                        case 16: case 20: hecho = pagina(p1.FomaCrimMunisipios4(Copia(datos), h, tIp), p1.pdf_generado); break;
                        case 21: case 22: case 23: case 24: case 26: case 27:
                            string otro = Direcion_Generar_pdf + "CrimModelo" + s + ".pdf";
                            PaginasPdf p = new PaginasPdf("GarveMex.crim.OtrosModelos.pdf", otro) { activado = datasalidasyactivado || Vercionestudiantyl, estudiantil = Vercionestudiantyl, entidad = TipoPlanilla == 2, Ano = Ano };
                            p.Pagina(Array.IndexOf(new int[] { 21, 22, 23, 24, 26, 27 }, s) + 1, heding, BAsiootrue, datos);
                            p.Cerrar();
                            pdfs.Add(File.ReadAllBytes(otro));
                            break;
                    }
                    if (!hecho) return false;
                }
                pdf_generado = Direcion_Generar_pdf + "PlanillaCrimUltima.pdf";
                PaginasPdf.Junta(pdf_generado, pdfs);
                return true;
            }
            catch (Exception ex)
            {
                new Cautom().trampa(1, ex.Message);
                return false;
            }
        }

        /// <summary>The record in an array of at least 300 entries, the missing ones (and null ones) set to relleno, as the page printers index it.</summary>
        static string[] Lleno(string[] r, string relleno)
        {
            string[] a = new string[Math.Max(300, r == null ? 0 : r.Length)];
            for (int i = 0; i < a.Length; i++) a[i] = r != null && i < r.Length && r[i] != null ? r[i] : relleno;
            return a;
        }

        /// <summary>A copy for each printer, which strips the separators of the arrays it is given in place.</summary>
        static string[] Copia(string[] r)
        {
            return (string[])r.Clone();
        }
    }
}
