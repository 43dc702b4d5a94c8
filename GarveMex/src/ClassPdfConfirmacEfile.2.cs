/*
 * Builds a confirmation PDF for one e-file record. It reads the record through
 * automlib.Efiledataextra using Servidor and Clientid, takes an embedded template PDF for the page
 * size and background, and writes a new file named from Direcion_Generar_pdf and heding[10]. The
 * properties are plain field wrappers that callers set before calling Eflieconfirmado, which also
 * fills EileHora and pdf_generado. When tIp is 1, the template page is stamped and header text,
 * record values, amounts and an evidence mark are drawn at fixed coordinates. Any other tIp gets
 * only the company line. Exceptions are passed to trampa and make the call return false.
 */
using System;

namespace GarveMex {
    public class ClassPdfConfirmacEfile {
        #region variables globales
        automlib.Cautom c = new automlib.Cautom();
        /// <summary>
        /// Used by Eflieconfirmado to turn the record's payment date into a day-month-year string.
        /// </summary>
        automlib.Classfechas1 fc = new automlib.Classfechas1();

        private bool valbool = false;
        private bool valff = false;
        private string servr = "";
        private string clien = "";
        private string direciongenerarpdf = "";
        private int valbool80 = 0;
        /// <summary>
        /// Supplies AnejDETA12, which builds the record key for the evidence lookup, and DSP, the
        /// entry searched for in that record.
        /// </summary>
        private automlib.Clasedata dt = new automlib.Clasedata();
        private string valbool89 = "";
        private string pdfgenerado = "";
        private string mensag = "";
        private string mensag2 = "";
        private string mensag3 = "";
        private string mensag4 = "";
        private string mensag5 = "";
        private bool mensag6;

        #endregion

        public bool datasalidasyactivado {
            get { return valbool; }
            set { valbool = value; }
        }

        public bool Vercionestudiantyl {
            get { return valff; }
            set { valff = value; }
        }

        public string Servidor {
            get { return servr; }
            set { servr = value; }
        }
        public int Tipodeforma {
            get { return valbool80; }
            set { valbool80 = value; }
        }

        /// <summary>
        /// Overwritten by Eflieconfirmado with the record's EileHorarad value.
        /// </summary>
        public string EileHora {
            get { return valbool89; }
            set { valbool89 = value; }
        }

        public string Clientid {
            get { return clien; }
            set { clien = value; }
        }
        /// <summary>
        /// Overwritten by Eflieconfirmado with the full output path it writes to.
        /// </summary>
        public string pdf_generado {
            get { return pdfgenerado; }
            set { pdfgenerado = value; }
        }

        public string Direcion_Generar_pdf {
            get { return direciongenerarpdf; }
            set { direciongenerarpdf = value; }
        }
        public string Mensage {
            get { return mensag; }
            set { mensag = value; }
        }
        public string Mensage2 {
            get { return mensag2; }
            set { mensag2 = value; }
        }
        public string Mensage3 {
            get { return mensag3; }
            set { mensag3 = value; }
        }
        public string Pregunta {
            get { return mensag4; }
            set { mensag4 = value; }
        }
        public string Contesta {
            get { return mensag5; }
            set { mensag5 = value; }
        }

        public bool versionprueva {
            get { return mensag6; }
            set { mensag6 = value; }
        }


        /// <summary>
        /// heding[10] is needed for every tIp, and heding entries up to index 37 are needed when
        /// tIp is 1. Returns true only after the document is closed and written.
        /// </summary>
        public bool Eflieconfirmado(string[] heding, int tIp) {
            
            try {
                #region leer efile
                automlib.Efiledataextra zw = new automlib.Efiledataextra(Servidor, Clientid);
                EileHora = zw.EileHorarad;
                bool x3 = zw.ConfirmaElUsUario;
                #endregion

                System.Reflection.Assembly assembly = System.Reflection.Assembly.GetExecutingAssembly();
                string ruta21 = "GarveMex.planillreg.confirm.pdf";
                // The resource name must match the template embedded in this assembly, or no
                // template stream is available.
                iTextSharp.text.pdf.PdfReader reader = new iTextSharp.text.pdf.PdfReader(assembly.GetManifestResourceStream(ruta21));
                // The new document takes the size of template page 1, so the page imported at
                // origin 0,0 covers it exactly.
                iTextSharp.text.Rectangle rectangle3 = reader.GetPageSize(1);
                float ancho = rectangle3.Width;
                float alto = rectangle3.Height;
                float anchototal = ancho;
                float altototal = alto;
                automlib.Cautom c = new automlib.Cautom();

                float sum = 20.0f;
                float altu = altototal;
                float linea = anchototal;
                long numerodelong = 0;

                // No separator is inserted, so Direcion_Generar_pdf "C:\out\" with heding[10]
                // "123" gives "C:\out\123Conf.pdf". FileMode.Create overwrites an existing file of
                // that name.
                pdf_generado = Direcion_Generar_pdf + heding[10] + "Conf.pdf";
                Document doc1 = new Document(rectangle3, 50f,
                    50f, 50f, 50f);
                iTextSharp.text.pdf.PdfWriter writer = iTextSharp.text.pdf.PdfWriter.GetInstance
                    (doc1, new System.IO.FileStream(pdf_generado,
                    System.IO.FileMode.Create));

                doc1.Open();
                iTextSharp.text.pdf.PdfContentByte content =
                    writer.DirectContent;
                iTextSharp.text.pdf.BaseFont bf =
                    iTextSharp.text.pdf.BaseFont.CreateFont(iTextSharp.text.pdf.BaseFont.HELVETICA_BOLD,
                       iTextSharp.text.pdf.BaseFont.CP1252, iTextSharp.text.pdf.BaseFont.NOT_EMBEDDED);
                doc1.NewPage();

                if (tIp == 1) {
                    iTextSharp.text.pdf.PdfImportedPage page1 = writer.GetImportedPage(reader, 1);
                    content.AddTemplate(page1, 0F, 0F);
                }


                // For tIp 1 these values are replaced with absolute positions below. For other
                // tIp, linea stays 35, which the company line at the end depends on.
                altu -= 50;
                linea = 35;
                content.BeginText();
                content.SetFontAndSize(bf, 9);
                altu -= sum;
                if (tIp == 1) {

                    // Both values are overwritten before any text is drawn; the header row
                    // actually starts at altu 665.
                    altu = 741;
                    linea = 306;

                    content.SetFontAndSize(bf, 9);

                    altu = 665;
                    linea = 35;

                    // Alignment 1 centres the joined header fields on x 306. With altu 665, the
                    // text sits at y 656.
                    content.ShowTextAligned(1, heding[12] + "-" + heding[13] + 
                        "-" + heding[14] + " - " + heding[21] + "-" + heding[16] + "-" + 
                        heding[15], 306,
                        altu - 9, 0);
                    // Rows step down by sum times a factor, so 20 × 2.2 moves 44 points: 665
                    // becomes 621.
                    altu -= sum * 2.2f;

                    // Text over 20 characters drops to 7 point. Over 39 characters, it splits into
                    // the first 39 at altu+6 and the rest at altu-2, so a 50-character value
                    // prints as 39 plus 11 on two lines around the row. The size is restored to 9
                    // afterwards.
                    if (heding[37].Length > 20) {
                        if (heding[37].Length > 39) {
                            content.SetFontAndSize(bf, 7);
                            content.ShowTextAligned(0, heding[37].Substring(0, 39), linea + 290, altu + 6, 0);
                            content.ShowTextAligned(0, heding[37].Substring(39), linea + 290, altu - 2, 0);
                            content.SetFontAndSize(bf, 9);
                        } else {
                            content.SetFontAndSize(bf, 7);
                            content.ShowTextAligned(0, heding[37], linea + 290, altu, 0);
                            content.SetFontAndSize(bf, 9);
                        }
                    } else {
                        content.ShowTextAligned(0, heding[37], linea + 290, altu, 0);
                    }

                    altu -= sum * 1.5f;
                    content.ShowTextAligned(0, heding[10], linea + 308, altu, 0);
                    altu -= sum * 1.5f;
                    content.ShowTextAligned(0, zw.Eileconfirmacionnum, linea + 308, altu, 0);
                    altu -= sum * 1.7f;
                    content.ShowTextAligned(0, c.prosesadorfechaefile(zw.EFFechaHoradeRadicacion), linea + 308, altu, 0);
                    altu -= sum * 1.7f;
                    string aqapsd = "";
                    // A converted result of "00-00-" is blanked, and the dashes become slashes for
                    // display.
                    aqapsd = fc.fechaEntraYYYY_MM_DDsaled_m_YYYY(zw.fechapagoarealisar);
                    if (aqapsd == "00-00-") {
                        aqapsd = "";
                    }
                    aqapsd = aqapsd.Replace("-", "/");
                    content.ShowTextAligned(0, aqapsd, linea + 308, altu, 0);
                    altu -= sum * 1.7f;

                    // Each amount goes string to long, then through FormatNumeroComayCent with
                    // width 8. An empty result prints as "0" so the field is never blank.
                    numerodelong = c.tranformacadealong(zw.pagoaefectuarElectr);
                    aqapsd = numerodelong.ToString();
                    aqapsd = c.FormatNumeroComayCent(numerodelong.ToString(), 8);
                    if (aqapsd == "") {
                        aqapsd = "0";
                    }

                    content.ShowTextAligned(0, aqapsd, linea + 308, altu, 0);
                    altu -= sum * 1.7f;
                    content.ShowTextAligned(0, zw.Numeroderuta, linea + 308, altu, 0);
                    aqapsd = "";

                    altu -= sum * 1.6f;
                    content.ShowTextAligned(0, zw.Numerodesucuenta, linea + 308, altu, 0);
                    altu -= sum * 1.6f;
                    // Shows the debt left after the electronic payment, floored at zero. A debt of
                    // 1500 with a payment of 2000 gives -500, which prints as 0.
                    numerodelong = c.tranformacadealong(zw.DeudaContributiva);
                    numerodelong -= c.tranformacadealong(zw.pagoaefectuarElectr);

                    if (numerodelong < 0) {
                        numerodelong = 0;
                    }

                    aqapsd = c.FormatNumeroComayCent(numerodelong.ToString(), 8);
                    if (aqapsd == "") {
                        aqapsd = "0";
                    }

                    content.ShowTextAligned(0, aqapsd, linea + 308, altu, 0);
                    altu -= sum * 1.6f;
                    numerodelong = c.tranformacadealong(zw.CantidadaReintBruto);

                    aqapsd = c.FormatNumeroComayCent(numerodelong.ToString(), 8);
                    if (aqapsd == "") {
                        aqapsd = "0";
                    }

                    content.ShowTextAligned(0, aqapsd, linea + 308, altu, 0);
                    altu -= sum * 1.7f;
                    // Unlike the other amounts, the estimated contribution is formatted straight
                    // from its string, with no long conversion.
                    aqapsd = c.FormatNumeroComayCent(zw.ContribucionEstimada, 8);
                    if (aqapsd == "") {
                        aqapsd = "0";
                    }

                    // Alignment 2 right-aligns at x 535 (35 + 500), so this column and the next
                    // three amounts line up on their right edge.
                    content.ShowTextAligned(2, aqapsd, linea + 500, altu, 0);
                    altu -= sum * 1.5f;
                    numerodelong = c.tranformacadealong(zw.EstuarioPutoBalance);

                    aqapsd = c.FormatNumeroComayCent(numerodelong.ToString(), 8);
                    if (aqapsd == "") {
                        aqapsd = "0";
                    }

                    content.ShowTextAligned(2, aqapsd, linea + 500, altu, 0);

                    altu -= sum * 1.6f;
                    numerodelong = c.tranformacadealong(zw.UPRaportacion);
                    aqapsd = c.FormatNumeroComayCent(numerodelong.ToString(), 8);
                    if (aqapsd == "") {
                        aqapsd = "0";
                    }

                    content.ShowTextAligned(2, aqapsd, linea + 500, altu, 0);

                    altu -= sum * 1.7f;
                    numerodelong = c.tranformacadealong(zw.CantidadaReintNeto);

                    aqapsd = c.FormatNumeroComayCent(numerodelong.ToString(), 8);
                    if (aqapsd == "") {
                        aqapsd = "0";
                    }

                    content.ShowTextAligned(2, aqapsd, linea + 500, altu, 0);
                    altu -= sum * 2.0f;

                    string[] arreglo_temporal2;
                    // Reads the help record for this client and looks for the entry equal to
                    // dt.DSP. The element right after a match is parsed as a number, and any value
                    // above zero marks the record as needing evidence.
                    arreglo_temporal2 = c.BinRecordLector(Clientid + "help" + dt.AnejDETA12, Servidor);
                    for (int i = 0; i < arreglo_temporal2.Length; i++) {
                        if (dt.DSP == arreglo_temporal2[i]) {
                            if (c.tranformacadealong(arreglo_temporal2[i + 1]) > 0) {
                                zw.Requiereevidencias = "1";
                            }
                        }
                    }

                    // The mark's position picks the box. With evidence it goes at x 360 on the
                    // current row; otherwise it moves down 10.2 points (20 × 0.51) to x 359.
                    if (zw.Requiereevidencias == "1") {
                        content.ShowTextAligned(0, "X", linea + 325, altu, 0);
                    } else {
                        altu -= sum * 0.51f;
                        content.ShowTextAligned(0, "X", linea + 324, altu, 0);
                    }

                }

                // linea is 35 on both paths, so the company name is always centred at x 306, y 57,
                // whatever tIp is.
                content.ShowTextAligned(1, c.Company, linea + 271, 57, 0);

                // Closes the text block opened by BeginText before the document is closed. Closing
                // the document writes the output file.
                content.EndText();
                doc1.Close();
                return (true);
            } catch (System.Exception Samsungg) {
                // Only the exception message reaches trampa, with code 1. The caller sees only the
                // false result.
                new automlib.Cautom().trampa(1, Samsungg.Message);
                return (false);
            }
        }
    }
}
