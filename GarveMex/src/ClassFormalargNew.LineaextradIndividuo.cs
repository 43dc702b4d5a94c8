/*
 * Builds a PDF of continuation pages for schedule detail lines and education contributions, using
 * page 1 of an embedded blank PDF as the background of every page it adds. Lineaextrad_Individuo_f
 * runs each part in turn over the same open document. For each part it scans a string array for
 * records that begin with an entry equal to dt.DSP, copies the records past that part's skip count
 * into the shared dat list, and then draws them page by page until its printed-row counter reaches
 * the number of records collected. The counters, dat and the posiciones column table are shared
 * across parts and are reset or adjusted between them, so the order of the parts matters. Every
 * page gets the same header, border and column headings, plus draft stamps unless
 * datasalidasyactivado is set. The method returns true after closing the document, and false after
 * passing any exception's stack trace to c.trampa.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Web;
using System.Windows.Forms;
using System.Reflection;

using Microsoft.Win32;

using TributaLib;
using iTextSharp.text;
using iTextSharp.text.pdf;

using automlib; 
 


namespace GarveMex
{
    public partial class ClassFormalargNew
    {

        /// <summary>
        /// Reads heding at indices 22, 23, 24, 28 and 29, and cualba at 0 and 1, so heding needs at
        /// least 30 entries and cualba at least 2. A shorter array throws inside the try and the
        /// method returns false. cualba[0] turns on the schedule parts and cualba[1] the education
        /// contribution part. Both can be true, and then all pages go into the same file.
        /// </summary>
        public bool Lineaextrad_Individuo_f(string[] heding, bool[] cualba)
        {

            try
            {
                // Holds the title of the part being drawn. Each scan loop sets it when it accepts
                // a record, and the page loop prints it under the year line. It keeps its last
                // value, so a part that accepts no records draws no page and never shows a stale
                // title.
                string decla = "";
                Assembly Xassem = Assembly.GetExecutingAssembly();
                 string Xasem =  "GarveMex.PDFENBLANCO.pdf"; 

                // The template is read from a manifest resource of the executing assembly. The
                // same reader is imported again for every page added below, so it has to stay open
                // until document.Close.
                PdfReader reader = new PdfReader(Xassem.GetManifestResourceStream(Xasem));

                int n = reader.NumberOfPages;

                // The size of template page 1 sets the size of the new document. Its width w and
                // height h also place the footer and the draft stamps.
                Rectangle pageSize = reader.GetPageSize(1);


                float w = pageSize.Width;
                float h = pageSize.Height;





                float w1 = w;
                float h1 = h;
                automlib.Cautom m = new automlib.Cautom();


                float x = w1; float y = h1;
                float velep = w1; float velace = h1;
                // Vertical step used for the header lines. 2.5 × 12.10 gives 30.25 points and 2 ×
                // 12.10 gives 24.2 points.
                float espacio = 12.10f;


                // The file name joins Direcion_Generar_pdf with heding[28], heding[24], heding[22]
                // and heding[29], separated by underscores, followed by a fixed suffix. Running
                // again with the same heading values writes to the same path.
                pdf_generado = Direcion_Generar_pdf + heding[28] + "_" + heding[24] + "_" + heding[22] + "_" + heding[29] + "EXtraD_F.pdf";
                Document document = new Document(pageSize, 50, 50, 50, 50);
                // FileMode.Create makes a new file or truncates an existing one at pdf_generado.
                // The writer is bound to the document, so everything placed on cb ends up in this
                // file.
                PdfWriter writer = PdfWriter.GetInstance(document, new FileStream(pdf_generado, FileMode.Create));
                document.Open();
                // cb is taken once and reused on every page. After each document.NewPage, its
                // drawing goes to the page that was just started.
                PdfContentByte cb = writer.DirectContent;
                // Standard bold Helvetica is used without embedding. The CP1252 encoding covers
                // the Ñ in the year label.
                BaseFont f_cn = BaseFont.CreateFont("Helvetica-Bold", BaseFont.CP1252, BaseFont.NOT_EMBEDDED);

                // These are column x offsets added to x = 20. The adjustments below change them
                // before any part uses them.
                float[] posiciones = {  150, 200, 250, 300, 350, 400, 450, 500, 550, 590, 612 };


                // After these subtractions the table holds 130, 180, 230, 270, 313, 363, 410, 460,
                // 510, 590 and 612. Column positions on the page are therefore 150, 200, 250, 290,
                // 333, 383, 430, 480, 530 and 610.
                posiciones[0] -= 20;
                posiciones[1] -= 20;
                posiciones[2] -= 20;

                posiciones[3] -= 30;
                posiciones[4] -= 37;
                posiciones[5] -= 37;

                posiciones[6] -= 40;
                posiciones[7] -= 40;
                posiciones[8] -= 40;
                posiciones[9] -= 0;

                
                // State shared by every part. cuantos counts records seen during a scan. dat holds
                // the accepted records as flat entries. morehojas marks that at least one record
                // was accepted. lineashojas counts accepted records, and i counts rows drawn so
                // far.
                int cuantos = 0;
                ArrayList dat = new ArrayList();

                bool morehojas = false;

                int lineashojas = 0;
                int i = 0;

                // Schedule parts run in a fixed order: F part 1, F part 5, FF parts 1 to 3, then D
                // parts 1 and 2. Each part resets the shared counters and dat before its scan, and
                // each can add zero or more pages.
                if (cualba[0])
                {//planilla F det de lpineas extras

                    if (Fdatas2 != null)
                    {
                        // An entry equal to dt.DSP starts a record, and the values that follow it
                        // are that record's fields. Entries that are not dt.DSP are passed over.
                        for (int v = 0; v < Fdatas2.Length; v++)
                        {
                            if (Fdatas2[v] == dt.DSP)
                            {
                                // cuantos counts every record that passes this length check,
                                // including the ones skipped below. A record too close to the end
                                // of the array is neither counted nor copied.
                                if (Fdatas2.Length >= v + 12)
                                {


                                    cuantos++;
                                    if (Fdatas2.Length > (v + 11))
                                    {
                                        // The first four counted records are not copied. With
                                        // seven records, cuantos runs from 1 to 7, records 5, 6
                                        // and 7 are added, lineashojas ends at 3 and dat holds 39
                                        // entries.
                                        if (cuantos > 4)
                                        {
                                            lineashojas++;
                                            morehojas = true;
                                            decla = "ANEJO F DETALLE LINEAS EXTRAS PARTE 1";
                                            // Each accepted record is stored as dt.DSP followed by
                                            // the values at v+1 through v+12, so it takes 13
                                            // consecutive entries in dat. The draw loop finds
                                            // records again by that leading dt.DSP.
                                            dat.Add(dt.DSP);

                                            dat.Add(Fdatas2[v + 1]);
                                            dat.Add(Fdatas2[v + 2]);
                                            dat.Add(Fdatas2[v + 3]);
                                            dat.Add(Fdatas2[v + 4]);
                                            dat.Add(Fdatas2[v + 5]);
                                            dat.Add(Fdatas2[v + 6]);
                                            dat.Add(Fdatas2[v + 7]);
                                            dat.Add(Fdatas2[v + 8]);
                                            dat.Add(Fdatas2[v + 9]);
                                            dat.Add(Fdatas2[v + 10]);
                                            dat.Add(Fdatas2[v + 11]);
                                            dat.Add(Fdatas2[v + 12]);
                                        }
                                    }
                                }
                            
                            }
                        }
                    }
                    // No page is added for this part unless at least one record was accepted. A
                    // part with too few records therefore leaves the document unchanged.
                    if (morehojas)
                    {
                         bool moredatosaun = false;

                        // Each pass draws one page with up to 25 rows. The pass repeats while i,
                        // the running row count, is still below lineashojas.
                        do
                        {
                            moredatosaun = false;

                            
                            // Starts the page that this pass writes on. The first part to draw
                            // therefore starts the document's first page.
                            document.NewPage();

                            // Page 1 of the template is imported and placed at origin 0,0,
                            // underneath everything drawn afterwards on this page.
                            PdfImportedPage page = writer.GetImportedPage(reader, 1);

                            cb.AddTemplate(page, 0, 0);


                            cb.SetFontAndSize(f_cn, 8.5f);

                            // velep and velace fix the header line at x 57, y 750. velace also
                            // sets the border's bottom edge at 750 − 700 = 50.
                            velep = 57;
                            velace = 750;

                            x = 20;
                            y = 750;

                          

                            // The border runs from (20, 50) to (570, 770). It is built and stroked
                            // before BeginText, because PDF does not allow path drawing inside a
                            // text object.
                            cb.Rectangle(x, velace - 700, 550, 720);
                            cb.SetLineWidth(1);
                            cb.Stroke();


                            // Every text call from here on belongs to this text object, which
                            // EndText closes at the bottom of the pass. A font and size must be
                            // set inside it before any text is drawn.
                            cb.BeginText();

                            // The header line joins heding[24], [23], [22], [29] and [28] in that
                            // order and is drawn at the 8.5-point size set above.
                            cb.ShowTextAligned(Element.ALIGN_LEFT, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29] + " " + heding[28], velep, velace, 0);

                            // y moves from 750 to 719.75 for the year line, then to 695.55 for the
                            // part title, then to 665.3 for the column headings.
                            y -= espacio * 2.5f;

                            cb.ShowTextAligned(Element.ALIGN_LEFT, "PARA EL AÑO CONTRIBUTIVO " + Ano, x + 3, y, 0);

                            y -= espacio * 2;

                            cb.SetFontAndSize(f_cn, 12f);
                            // The title is drawn at 12 points from a fixed x of 180. The next
                            // SetFontAndSize returns to 7 points for the headings.
                            cb.ShowTextAligned(Element.ALIGN_LEFT, decla, 180, y, 0);


                            y -= espacio * 2.5f;

                            x = 20;
                            cb.SetFontAndSize(f_cn, 7);

                            // The headings line up with the columns used by the row calls below.
                            // The first heading sits at x 22 and the others at 20 plus a
                            // posiciones entry.
                            cb.ShowTextAligned(Element.ALIGN_LEFT, "PERSONA ", x + 2, y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, "#Patronal ", x + posiciones[0], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, "Cuenta ", x + posiciones[1], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " A", x + posiciones[2], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " B", x + posiciones[3], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " C ", x + posiciones[4], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " D", x + posiciones[5], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " E", x + posiciones[6], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " F", x + posiciones[7], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " G", x + posiciones[8], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " H", x + posiciones[9], y, 0);
                            
                            
                            // reinici tells the next loop step to restart the scan of dat from
                            // index 0. It is set after a record's entries are removed, because
                            // removal shifts every later entry.
                            bool reinici = false;

                            y -= 15;
                            int cuanto = 0;

                            // dat.Count is checked again on every step, so the loop ends once the
                            // remaining entries have been scanned without a restart. Rows that do
                            // not fit on this page stay in dat for the next pass.
                            for (int j = 0; j < dat.Count; j++)
                            {
                                // The for header has already incremented j by this point, so the
                                // reset makes the scan resume at index 0 of the shortened list.
                                if (reinici)
                                {
                                    j = 0;
                                }
                                reinici = false;
                                // Caps rows per page at 25. y starts at 650.3 and each row uses 15
                                // + 4 + 4 = 23 points. The 25th row's text sits at 650.3 − 24 × 23
                                // − 15 = 83.3, and y ends at 75.3, still above the border's bottom
                                // edge at 50.
                                if (cuanto < 25)
                                {                                    

                                    // Only an entry equal to dt.DSP begins a row. Drawing reads
                                    // the fields at j+1 onward by position, so the order used when
                                    // filling dat sets the order of the columns.
                                    if (dat[j] != null && dat[j].ToString() == dt.DSP)
                                    {
                                        cb.SetFontAndSize(f_cn, 7f);
                                        cuanto++;
                                        i++;
                                        y -= 15;
                                        // The first field starts 2 points inside the border, and
                                        // each later field is placed at x + posiciones[k]. i
                                        // counts this row toward the comparison with lineashojas
                                        // after the loop.
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 1].ToString(), x + 2, y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 2].ToString(), x + posiciones[0], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 3].ToString(), x + posiciones[1], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 4].ToString(), x + posiciones[2], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 5].ToString(), x + posiciones[3], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 6].ToString(), x + posiciones[4], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 7].ToString(), x + posiciones[5], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 8].ToString(), x + posiciones[6], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 9].ToString(), x + posiciones[7], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 10].ToString(), x + posiciones[8], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 11].ToString(), x + posiciones[9], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 12].ToString(), x + posiciones[10], y, 0);

                                        // Each RemoveAt(j) shifts the remaining entries down one
                                        // place, so twelve calls at the same index take out the
                                        // twelve entries that started at j. The row just drawn is
                                        // therefore gone when the next pass rescans dat.
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        // A rule of underscores, 4 points under the row, separates
                                        // it from the next one. With the 4-point gap after it, a
                                        // row takes 23 points in total.
                                        y -= 4;
                                        cb.SetFontAndSize(f_cn, 8.5f);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, "________________________________"+
                                            "____________________________________________________________________________________________", x, y, 0);
                                        y -= 4;
                                        reinici = true;
                                    }
                                    
                                }
                            }


                            // If 30 records were accepted, the first pass draws 25 and i becomes
                            // 25, which is below 30, so another page follows. The second pass
                            // draws the remaining 5, i reaches 30, and the loop ends.
                            if (i < lineashojas)
                            {
                                moredatosaun = true;
                            }
                            else if (i >= lineashojas)
                            {
                                moredatosaun = false;
                            }



                            cb.SetFontAndSize(f_cn, 7f);
                          // The footer is right-aligned 25 points from the page's right edge. Its
                          // baseline is at h − h + 29, which is always 29.
                          cb.ShowTextAligned(Element.ALIGN_RIGHT, m.Company, w - 25, h - h + 29, 0);
                            // The draft stamps appear whenever datasalidasyactivado is false.
                            // Three lines are right-aligned at x 500 and y values h − 652, h − 400
                            // and h − 200. For a page 792 points tall, those are 140, 392 and 592.
                            if (!datasalidasyactivado)
                            {

                                cb.SetFontAndSize(f_cn, 15);
                                cb.ShowTextAligned(Element.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, h - 652, 0);
                                cb.ShowTextAligned(Element.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, h - 400, 0);
                                cb.ShowTextAligned(Element.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, h - 200, 0);


                            }

                            // Closes the text object opened for this page before the loop decides
                            // whether to add another one.
                            cb.EndText();

                        } while (moredatosaun);
                    }




                    // Clears the shared state so the next part counts, collects and numbers its
                    // rows from zero. Without this reset, the next part would inherit this part's
                    // leftover entries and row counts.
                    morehojas = false;
                    cuantos = 0;
                    dat.Clear();

                    morehojas = false;

                    lineashojas = 0;
                    i = 0;


                    // Records here are accepted from the third counted one onward. Each is stored
                    // as dt.DSP plus the values at v+1 through v+9.
                    if (Fdatas2x != null)
                    {
                        for (int v = 0; v < Fdatas2x.Length; v++)
                        {
                            if (Fdatas2x[v] == dt.DSP)
                            {
                                if (Fdatas2x.Length >= v + 8)
                                {


                                    cuantos++;
                                    if (Fdatas2x.Length > (v + 8))
                                    {
                                        // The first two counted records are skipped. With five
                                        // records, records 3, 4 and 5 are added and lineashojas
                                        // ends at 3.
                                        if (cuantos > 2)
                                        {

                                            
                                            lineashojas++;
                                            morehojas = true;
                                            decla = "ANEJO F DETALLE LINEAS EXTRAS PARTE 5";
                                            dat.Add(dt.DSP);

                                            dat.Add(Fdatas2x[v + 1]);
                                            dat.Add(Fdatas2x[v + 2]);
                                            dat.Add(Fdatas2x[v + 3]);
                                            dat.Add(Fdatas2x[v + 4]);
                                            dat.Add(Fdatas2x[v + 5]);
                                            dat.Add(Fdatas2x[v + 6]);
                                            dat.Add(Fdatas2x[v + 7]);
                                            dat.Add(Fdatas2x[v + 8]);
                                            dat.Add(Fdatas2x[v + 9]);
                                        }
                                    }
                                }
                            }
                        }
                    }
                    // Same page loop as the part above: template, border, header and up to 25 rows
                    // per page, repeating until i reaches lineashojas. Only the headings and the
                    // number of fields per row differ.
                    if (morehojas)
                    {
                        bool moredatosaun = false;

                        do
                        {
                            moredatosaun = false;
                            
                            document.NewPage();

                            PdfImportedPage page = writer.GetImportedPage(reader, 1);

                            cb.AddTemplate(page, 0, 0);


                            cb.SetFontAndSize(f_cn, 8.5f);
                            velep = 57;
                            velace = 750;

                            x = 20;
                            y = 750;



                            cb.Rectangle(x, velace - 700, 550, 720);
                            cb.SetLineWidth(1);
                            cb.Stroke();


                            cb.BeginText();

                            cb.ShowTextAligned(Element.ALIGN_LEFT, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29] + " " + heding[28], velep, velace, 0);

                            y -= espacio * 2.5f;

                            cb.ShowTextAligned(Element.ALIGN_LEFT, "  PARA EL AÑO CONTRIBUTIVO " + Ano, x + 3, y, 0);

                            y -= espacio * 2;

                            cb.SetFontAndSize(f_cn, 12f);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, decla, 180, y, 0);


                            y -= espacio * 2.5f;
                            x = 20;
                            cb.SetFontAndSize(f_cn, 7);

                            // This part prints four lettered columns, A to D, after the person,
                            // #Patronal and Cuenta columns, matching the seven fields drawn per
                            // row.
                            cb.ShowTextAligned(Element.ALIGN_LEFT, "PERSONA ", x + 2, y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, "#Patronal ", x + posiciones[0], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, "Cuenta ", x + posiciones[1], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " A", x + posiciones[2], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " B", x + posiciones[3], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, "C", x + posiciones[4], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, "D", x + posiciones[5], y, 0);

                            bool reinici = false;
                            y -= 15;

                            int cuanto = 0;

                            // Rows are found and restarted the same way as above. The reinici flag
                            // rescans from index 0 after every removal.
                            for (int j = 0; j < dat.Count; j++)
                            {
                                if (reinici)
                                {
                                    j = 0;
                                }
                                reinici = false;
                                if (cuanto < 25)
                                {
                                    if (dat[j] != null && dat[j].ToString() == dt.DSP)
                                    {
                                        cb.SetFontAndSize(f_cn, 7f);
                                        cuanto++;
                                        i++;
                                        y -= 15;
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 1].ToString(), x + 2, y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 2].ToString(), x + posiciones[0], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 3].ToString(), x + posiciones[1], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 4].ToString(), x + posiciones[2], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 5].ToString(), x + posiciones[3], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 6].ToString(), x + posiciones[4], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 7].ToString(), x + posiciones[5], y, 0);


                                        // Seven removals at index j drop the entries that started
                                        // at the row's dt.DSP.
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        y -= 4;
                                        cb.SetFontAndSize(f_cn, 8.5f);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, "________________________________" +
                                            "____________________________________________________________________________________________", x, y, 0);
                                        y -= 4;
                                        reinici = true;
                                    }
                                }
                            }


                            // Another page is added while fewer rows have been drawn than records
                            // were accepted for this part.
                            if (i < lineashojas)
                            {
                                moredatosaun = true;
                            }
                            else if (i >= lineashojas)
                            {
                                moredatosaun = false;
                            }

                            cb.SetFontAndSize(f_cn, 7f);
                            cb.ShowTextAligned(Element.ALIGN_RIGHT, m.Company, w - 25, h - h + 29, 0);
                            if (!datasalidasyactivado)
                            {

                                cb.SetFontAndSize(f_cn, 15);
                                cb.ShowTextAligned(Element.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, h - 652, 0);
                                cb.ShowTextAligned(Element.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, h - 400, 0);
                                cb.ShowTextAligned(Element.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, h - 200, 0);


                            }

                            cb.EndText();

                        } while (moredatosaun);
                    }

                    morehojas = false;

                    cuantos = 0;

                    dat.Clear();
                    morehojas = false;

                    lineashojas = 0;
                    i = 0;



                    // Records here count only after the ninth one. A record is counted when the
                    // array has at least v+10 entries, and its entries at v+1 through v+12 are
                    // copied after dt.DSP.
                    if (FFdatalistvieu1 != null)
                    {
                        for (int v = 0; v < FFdatalistvieu1.Length; v++)
                        {
                            if (FFdatalistvieu1[v] == dt.DSP)
                            {
                                if (FFdatalistvieu1.Length >= v + 10)
                                {


                                    cuantos++;
                                    // Only a record with all twelve values after its mark is copied.
                                    if (FFdatalistvieu1.Length > (v + 12))
                                    {

                                        // With twelve counted records, the first nine are skipped
                                        // and records 10 to 12 are added, giving lineashojas 3.
                                        if (cuantos > 9)
                                        {
                                            lineashojas++;
                                            morehojas = true;
                                            decla = "ANEJO FF DETALLE LINEAS EXTRAS PARTE 1";
                                            dat.Add(dt.DSP);

                                            dat.Add(FFdatalistvieu1[v + 1]);
                                            dat.Add(FFdatalistvieu1[v + 2]);
                                            dat.Add(FFdatalistvieu1[v + 3]);
                                            dat.Add(FFdatalistvieu1[v + 4]);
                                            dat.Add(FFdatalistvieu1[v + 5]);
                                            dat.Add(FFdatalistvieu1[v + 6]);
                                            dat.Add(FFdatalistvieu1[v + 7]);
                                            dat.Add(FFdatalistvieu1[v + 8]);
                                            dat.Add(FFdatalistvieu1[v + 9]);
                                            dat.Add(FFdatalistvieu1[v + 10]);
                                            dat.Add(FFdatalistvieu1[v + 11]);
                                            dat.Add(FFdatalistvieu1[v + 12]);
                                        }
                                    }
                                }
                            }
                        }
                    }
                    if (morehojas)
                    {
                        bool moredatosaun = false;

                        do
                        {
                            moredatosaun = false;
                            
                            document.NewPage();

                            PdfImportedPage page = writer.GetImportedPage(reader, 1);

                            cb.AddTemplate(page, 0, 0);


                            cb.SetFontAndSize(f_cn, 8.5f);
                            velep = 57;
                            velace = 750;

                            x = 20;
                            y = 750;



                            cb.Rectangle(x, velace - 700, 550, 720);
                            cb.SetLineWidth(1);
                            cb.Stroke();


                            cb.BeginText();

                            cb.ShowTextAligned(Element.ALIGN_LEFT, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29] + " " + heding[28], velep, velace, 0);

                            y -= espacio * 2.5f;

                            cb.ShowTextAligned(Element.ALIGN_LEFT, "  PARA EL AÑO CONTRIBUTIVO " + Ano, x + 3, y, 0);

                            y -= espacio * 2;

                            cb.SetFontAndSize(f_cn, 12f);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, decla, 180, y, 0);


                            y -= espacio * 2.5f;
                            x = 20;

                            cb.SetFontAndSize(f_cn, 7);

                            // The headings for this part run up to the G column. x + posiciones[8]
                            // is 530.
                            cb.ShowTextAligned(Element.ALIGN_LEFT, "PERSONA ", x + 2, y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, "#Patronal ", x + posiciones[0], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, "Cuenta ", x + posiciones[1], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " A", x + posiciones[2], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " B", x + posiciones[3], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " C", x + posiciones[4], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " D", x + posiciones[5], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " E", x + posiciones[6], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " F", x + posiciones[7], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " G", x + posiciones[8], y, 0);
                            bool reinici = false;
                            y -= 15;
                            int cuanto = 0;

                            // Row drawing follows the same restart-from-zero scan and 25-row page
                            // cap as the earlier parts.
                            for (int j = 0; j < dat.Count; j++)
                            {
                                if (reinici)
                                {
                                    j = 0;
                                }
                                reinici = false;
                                
                                if (cuanto < 25)
                                {
                                    if (dat[j] != null && dat[j].ToString() == dt.DSP)
                                    {
                                        cb.SetFontAndSize(f_cn, 7f);
                                        cuanto++;
                                        i++;
                                        y -= 15;
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 1].ToString(), x + 2, y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 2].ToString(), x + posiciones[0], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 3].ToString(), x + posiciones[1], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 4].ToString(), x + posiciones[2], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 5].ToString(), x + posiciones[3], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 6].ToString(), x + posiciones[4], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 7].ToString(), x + posiciones[5], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 8].ToString(), x + posiciones[6], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 9].ToString(), x + posiciones[7], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 10].ToString(), x + posiciones[8], y, 0);


                                        // Ten removals at the same index shift out the entries
                                        // that started at the row's dt.DSP.
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        y -= 4;
                                        cb.SetFontAndSize(f_cn, 8.5f);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, "________________________________" +
                                            "____________________________________________________________________________________________", x, y, 0);
                                        y -= 4;
                                        reinici = true;
                                    }
                                }
                            }


                            // If lineashojas is 40, three passes are needed (25, then 15), and the
                            // loop stops once i reaches 40.
                            if (i < lineashojas)
                            {
                                moredatosaun = true;
                            }
                            else if (i >= lineashojas)
                            {
                                moredatosaun = false;
                            }



                            cb.SetFontAndSize(f_cn, 7f);

                            if (!datasalidasyactivado)
                            {

                                cb.SetFontAndSize(f_cn, 15);
                                cb.ShowTextAligned(Element.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, h - 652, 0);
                                cb.ShowTextAligned(Element.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, h - 400, 0);
                                cb.ShowTextAligned(Element.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, h - 200, 0);


                            }

                            cb.EndText();

                        } while (moredatosaun);
                    }
                    morehojas = false;




                    cuantos = 0;
                    dat.Clear();
                    morehojas = false;

                    lineashojas = 0;
                    i = 0;




                    // Records count once the array has at least v+9 entries. From the tenth
                    // counted record onward, dt.DSP plus the values at v+1 through v+8 are added.
                    if (Ffdatalistview2 != null)
                    {
                        for (int v = 0; v < Ffdatalistview2.Length; v++)
                        {
                            if (Ffdatalistview2[v] == dt.DSP)
                            {
                                if (Ffdatalistview2.Length >= v + 9)
                                {


                                    cuantos++;
                                    if (Ffdatalistview2.Length > (v + 10))
                                    {

                                        // The first nine counted records are skipped, as in FF
                                        // part 1.
                                        if (cuantos > 9)
                                        {
                                            lineashojas++;
                                            morehojas = true;
                                            decla = "ANEJO FF DETALLE LINEAS EXTRAS PARTE 2";
                                            dat.Add(dt.DSP);

                                            dat.Add(Ffdatalistview2[v + 1]);
                                            dat.Add(Ffdatalistview2[v + 2]);
                                            dat.Add(Ffdatalistview2[v + 3]);
                                            dat.Add(Ffdatalistview2[v + 4]);
                                            dat.Add(Ffdatalistview2[v + 5]);
                                            dat.Add(Ffdatalistview2[v + 6]);
                                            dat.Add(Ffdatalistview2[v + 7]);
                                            dat.Add(Ffdatalistview2[v + 8]);

                                        }
                                    }
                                }
                            }
                        }
                    }
                    if (morehojas)
                    {
                        bool moredatosaun = false;

                        do
                        {
                            moredatosaun = false;
                            
                            document.NewPage();

                            PdfImportedPage page = writer.GetImportedPage(reader, 1);

                            cb.AddTemplate(page, 0, 0);


                            cb.SetFontAndSize(f_cn, 8.5f);
                            velep = 57;
                            velace = 750;

                            x = 20;
                            y = 750;



                            cb.Rectangle(x, velace - 700, 550, 720);
                            cb.SetLineWidth(1);
                            cb.Stroke();


                            cb.BeginText();

                            cb.ShowTextAligned(Element.ALIGN_LEFT, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29] + " " + heding[28], velep, velace, 0);

                            y -= espacio * 2.5f;

                            cb.ShowTextAligned(Element.ALIGN_LEFT, "  PARA EL AÑO CONTRIBUTIVO " + Ano, x + 3, y, 0);


                            y -= espacio * 2;

                            cb.SetFontAndSize(f_cn, 12f);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, decla, 180, y, 0);


                            y -= espacio * 2.5f;
                            x = 20;


                            cb.SetFontAndSize(f_cn, 7);

                            // The first heading here is NOMBRE, not PERSONA. Four lettered columns
                            // follow #Patronal and Cuenta.
                            cb.ShowTextAligned(Element.ALIGN_LEFT, "NOMBRE ", x + 2, y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, "#Patronal ", x + posiciones[0], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, "Cuenta ", x + posiciones[1], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " A", x + posiciones[2], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " B", x + posiciones[3], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " C ", x + posiciones[4], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " D", x + posiciones[5], y, 0);
                            bool reinici = false;
                            y -= 15;
                            int cuanto = 0;

                            for (int j = 0; j < dat.Count; j++)
                            {
                                if (reinici)
                                {
                                    j = 0;
                                }
                                reinici = false;
                                
                                if (cuanto < 25)
                                {
                                    if (dat[j] != null && dat[j].ToString() == dt.DSP)
                                    {
                                        // The first three fields are drawn at 6 points. The size
                                        // goes back to 7 points before the lettered amounts.
                                        cb.SetFontAndSize(f_cn, 6f);
                                        cuanto++;
                                        i++;
                                        y -= 15;
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 1].ToString(), x + 2, y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 2].ToString(), x + posiciones[0], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 3].ToString(), x + posiciones[1], y, 0);
                                        cb.SetFontAndSize(f_cn, 7f);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 4].ToString(), x + posiciones[2], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 5].ToString(), x + posiciones[3], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 6].ToString(), x + posiciones[4], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 7].ToString(), x + posiciones[5], y, 0);


                                        // Seven removals at j take out the entries that started at
                                        // this row's dt.DSP.
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);

                                        y -= 4;
                                        cb.SetFontAndSize(f_cn, 8.5f);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, "________________________________" +
                                            "____________________________________________________________________________________________", x, y, 0);
                                        y -= 4;
                                        reinici = true;
                                    }
                                }
                            }


                            if (i < lineashojas)
                            {
                                moredatosaun = true;
                            }
                            else if (i >= lineashojas)
                            {
                                moredatosaun = false;
                            }

                            cb.SetFontAndSize(f_cn, 7f);

                            if (!datasalidasyactivado)
                            {

                                cb.SetFontAndSize(f_cn, 15);
                                cb.ShowTextAligned(Element.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, h - 652, 0);
                                cb.ShowTextAligned(Element.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, h - 400, 0);
                                cb.ShowTextAligned(Element.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, h - 200, 0);


                            }

                            cb.EndText();

                        } while (moredatosaun);
                    }
                    morehojas = false;


                    
                    cuantos = 0;

                    dat.Clear();
                    
                    morehojas = false;

                    lineashojas = 0;
                    i = 0;




                    // Records here need at least v+5 entries to be counted. From the fifth counted
                    // record onward, dt.DSP plus the values at v+1 through v+6 are stored.
                    if (Ffdatalistview3 != null)
                    {
                        for (int v = 0; v < Ffdatalistview3.Length; v++)
                        {
                            if (Ffdatalistview3[v] == dt.DSP)
                            {
                                if (Ffdatalistview3.Length >= v + 5)


                                {
                                    cuantos++;
                                    if (Ffdatalistview3.Length > (v + 5))
                                    {

                                        // The first four counted records are skipped. A sixth
                                        // record would be the second one added.
                                        if (cuantos > 4)
                                        {
                                            lineashojas++;
                                            morehojas = true;
                                            decla = "ANEJO FF DETALLE LINEAS EXTRAS PARTE 3";
                                            dat.Add(dt.DSP);

                                            dat.Add(Ffdatalistview3[v + 1]);
                                            dat.Add(Ffdatalistview3[v + 2]);
                                            dat.Add(Ffdatalistview3[v + 3]);
                                            dat.Add(Ffdatalistview3[v + 4]);
                                            dat.Add(Ffdatalistview3[v + 5]);
                                            dat.Add(Ffdatalistview3[v + 6]);
                                        }
                                    }
                                }
                            }
                        
                        }
                    }
                    if (morehojas)
                    {
                        bool moredatosaun = false;

                        do
                        {
                            moredatosaun = false;
                            
                            document.NewPage();

                            PdfImportedPage page = writer.GetImportedPage(reader, 1);

                            cb.AddTemplate(page, 0, 0);


                            cb.SetFontAndSize(f_cn, 8.5f);
                            velep = 57;
                            velace = 750;

                            x = 20;
                            y = 750;



                            cb.Rectangle(x, velace - 700, 550, 720);
                            cb.SetLineWidth(1);
                            cb.Stroke();


                            cb.BeginText();

                            cb.ShowTextAligned(Element.ALIGN_LEFT, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29] + " " + heding[28], velep, velace, 0);

                            y -= espacio * 2.5f;

                            cb.ShowTextAligned(Element.ALIGN_LEFT, "  PARA EL AÑO CONTRIBUTIVO " + Ano, x + 3, y, 0);

                            y -= espacio * 2;

                            cb.SetFontAndSize(f_cn, 12f);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, decla, 180, y, 0);


                            y -= espacio * 2.5f;
                            x = 20;
                            cb.SetFontAndSize(f_cn, 7);

                            // Only two lettered columns follow #Patronal and Cuenta, so each row
                            // draws five fields.
                            cb.ShowTextAligned(Element.ALIGN_LEFT, "NOMBRE ", x + 2, y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, "#Patronal ", x + posiciones[0], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, "Cuenta ", x + posiciones[1], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " A", x + posiciones[2], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " B", x + posiciones[3], y, 0);
                            bool reinici = false;
                            y -= 15;
                            int cuanto = 0;

                            for (int j = 0; j < dat.Count; j++)
                            {
                                if (reinici)
                                {
                                    j = 0;
                                }
                                reinici = false;

                                if (cuanto < 25)
                                {
                                    if (dat[j] != null && dat[j].ToString() == dt.DSP)
                                    {
                                        cb.SetFontAndSize(f_cn, 7f);
                                        cuanto++;
                                        i++;
                                        y -= 15;
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 1].ToString(), x + 2, y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 2].ToString(), x + posiciones[0], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 3].ToString(), x + posiciones[1], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 4].ToString(), x + posiciones[2], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 5].ToString(), x + posiciones[3], y, 0);


                                        // Seven removals match the seven entries stored per record
                                        // here: dt.DSP and six values.
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        y -= 4;
                                        cb.SetFontAndSize(f_cn, 8.5f);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, "________________________________" +
                                            "____________________________________________________________________________________________", x, y, 0);
                                        y -= 4;
                                        reinici = true;
                                    }
                                }
                            }


                            if (i < lineashojas)
                            {
                                moredatosaun = true;
                            }
                            else if (i >= lineashojas)
                            {
                                moredatosaun = false;
                            }

                            cb.SetFontAndSize(f_cn, 7f);
                            cb.ShowTextAligned(Element.ALIGN_RIGHT, m.Company, w - 25, h - h + 29, 0);
                            if (!datasalidasyactivado)
                            {

                                cb.SetFontAndSize(f_cn, 15);
                                cb.ShowTextAligned(Element.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, h - 652, 0);
                                cb.ShowTextAligned(Element.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, h - 400, 0);
                                cb.ShowTextAligned(Element.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, h - 200, 0);


                            }

                            cb.EndText();
                        } while (moredatosaun);
                    }
                    morehojas = false;

                    // Widens columns 2 to 6 for the D parts, to 275, 325, 378, 438 and 500.
                    // Lettered columns then land at x 295, 345, 398, 458 and 520. The subtractions
                    // after D part 1 undo this.
                    posiciones[2] += 45;
                    posiciones[3] += 55;
                    posiciones[4] += 65;
                    posiciones[5] += 75;
                    posiciones[6] += 90;
                    cuantos = 0;

                    dat.Clear();
                    morehojas = false;


                    lineashojas = 0;
                    i = 0;






                  {
                            // This scan checks the length before matching dt.DSP. A record is used
                            // only if the array extends past v+12, and it counts from the record
                            // after the first one.
                            if (Ddatasi != null)
                            {
                                for (int v = 0; v < Ddatasi.Length; v++)
                                {
                                    if (Ddatasi.Length > v + 12)
                                    {

                                        if (dt.DSP == Ddatasi[v])
                                        {
                                            // cuantos starts at 0 and is incremented after this
                                            // test, so the first matching record is skipped and
                                            // every later one is added. With four records, three
                                            // are added.
                                            if (cuantos > 0)
                                            {
                                                lineashojas++;
                                                morehojas = true;
                                                decla = "ANEJO D DETALLE LINEAS EXTRAS PARTE 1";
                                                dat.Add(dt.DSP);

                                                dat.Add(Ddatasi[v + 1]);
                                                dat.Add(Ddatasi[v + 2]);
                                                dat.Add(Ddatasi[v + 3]);
                                                dat.Add(Ddatasi[v + 4]);
                                                dat.Add(Ddatasi[v + 5]);
                                                dat.Add(Ddatasi[v + 6]);
                                                dat.Add(Ddatasi[v + 7]);
                                                dat.Add(Ddatasi[v + 8]);
                                                dat.Add(Ddatasi[v + 9]);
                                            }

                                            // Counting after the copy is what skips exactly one
                                            // record. Moving this line above the test would skip
                                            // none.
                                            cuantos++;

                                        }
                                    }
                                }
                            }
                  }
                    if (morehojas)
                    {
                        bool moredatosaun = false;

                        do
                        {
                            moredatosaun = false;
                            

                            document.NewPage();

                            PdfImportedPage page = writer.GetImportedPage(reader, 1);

                            cb.AddTemplate(page, 0, 0);


                            cb.SetFontAndSize(f_cn, 8.5f);
                            velep = 57;
                            velace = 750;

                            x = 20;
                            y = 750;



                            cb.Rectangle(x, velace - 700, 550, 720);
                            cb.SetLineWidth(1);
                            cb.Stroke();


                            cb.BeginText();

                            cb.ShowTextAligned(Element.ALIGN_LEFT, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29] + " " + heding[28], velep, velace, 0);

                            y -= espacio * 2.5f;

                            cb.ShowTextAligned(Element.ALIGN_LEFT, "  PARA EL AÑO CONTRIBUTIVO " + Ano, x + 3, y, 0);

                            y -= espacio * 2;

                            cb.SetFontAndSize(f_cn, 12f);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, decla, 180, y, 0);


                            y -= espacio * 2.5f;
                            x = 20;
                            cb.SetFontAndSize(f_cn, 7);

                            cb.ShowTextAligned(Element.ALIGN_LEFT, "PROPIEDAD ", x + 2, y -= 15, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " A", x + posiciones[0], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " B", x + posiciones[1], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " C ", x + posiciones[2], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " D", x + posiciones[3], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " E", x + posiciones[4], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " F", x + posiciones[5], y, 0);
                            bool reinici = false;
                            y -= 15;
                            int cuanto = 0;

                            for (int j = 0; j < dat.Count; j++)
                            {
                                if (reinici)
                                {
                                    j = 0;
                                }
                                reinici = false;
                                
                                if (cuanto < 25)
                                {
                                    if (dat[j] != null && dat[j].ToString() == dt.DSP)
                                    {
                                        cb.SetFontAndSize(f_cn, 7f);
                                        cuanto++;
                                        i++;
                                        y -= 15;
                                        cb.SetFontAndSize(f_cn, 6f);
                                        // The property description is cut to its first 30
                                        // characters. A 42-character value keeps only indices 0 to
                                        // 29, so it fits before column A at x 150.
                                        string dddd = dat[j + 1].ToString();
                                        if (dddd.Length > 30)
                                        {
                                            dddd = dddd.Remove(30);
                                        }
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dddd, x + 2, y, 0);
                                        cb.SetFontAndSize(f_cn, 7f);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 2].ToString(), x + posiciones[0], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 3].ToString(), x + posiciones[1], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 4].ToString(), x + posiciones[2], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 5].ToString(), x + posiciones[3], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 6].ToString(), x + posiciones[4], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 7].ToString(), x + posiciones[5], y, 0);


                                        // Ten removals match the ten entries stored per record in
                                        // this part: dt.DSP and nine values.
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        y -= 4;
                                        cb.SetFontAndSize(f_cn, 8.5f);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, "________________________________" +
                                            "____________________________________________________________________________________________", x, y, 0);
                                        y -= 4;
                                        reinici = true;
                                    }
                                }
                            }



                            if (i < lineashojas)
                            {
                                moredatosaun = true;
                            }
                            else if (i >= lineashojas)
                            {
                                moredatosaun = false;
                            }

                            cb.SetFontAndSize(f_cn, 7f);
                            cb.ShowTextAligned(Element.ALIGN_RIGHT, m.Company, w - 25, h - h + 29, 0);

                            if (!datasalidasyactivado)
                            {

                                cb.SetFontAndSize(f_cn, 15);
                                cb.ShowTextAligned(Element.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, h - 652, 0);
                                cb.ShowTextAligned(Element.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, h - 400, 0);
                                cb.ShowTextAligned(Element.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, h - 200, 0);


                            }

                            cb.EndText();

                        } while (moredatosaun);
                    }
                    morehojas = false;




                    // Restores columns 2 to 6 to 230, 270, 313, 363 and 410, the same values as
                    // before the D adjustment.
                    posiciones[2] -= 45;
                    posiciones[3] -= 55;
                    posiciones[4] -= 65;
                    posiciones[5] -= 75;
                    posiciones[6] -= 90;

                    cuantos = 0;
                    dat.Clear();
                    morehojas = false;


                    lineashojas = 0;
                    i = 0;



                  {
                            // From the third counted record onward, stores dt.DSP, the value at
                            // v+1, then the values at v+3 through v+10. The value at v+2 is not
                            // copied, so the draw loop's fields shift by one after the first.
                            if (Ddatasii != null)
                            {
                                for (int v = 0; v < Ddatasii.Length; v++)
                                {
                                    if (Ddatasii.Length >= v + 12)
                                    {
                                        // An exception while reading one record is handled here
                                        // and does not reach the outer catch. The scan goes on
                                        // with the next index.
                                        try
                                        {
                                            if (dt.DSP == Ddatasii[v])
                                            {
                                                cuantos++;
                                                if (cuantos > 2)
                                                {
                                                    lineashojas++;
                                                    morehojas = true;
                                                    decla = "ANEJO D DETALLE LINEAS EXTRAS PARTE 2";
                                                    dat.Add(dt.DSP);

                                                    dat.Add(Ddatasii[v + 1]);
                                                    dat.Add(Ddatasii[v + 3]);
                                                    dat.Add(Ddatasii[v + 4]);
                                                    dat.Add(Ddatasii[v + 5]);
                                                    dat.Add(Ddatasii[v + 6]);
                                                    dat.Add(Ddatasii[v + 7]);
                                                    dat.Add(Ddatasii[v + 8]);
                                                    dat.Add(Ddatasii[v + 9]);
                                                    dat.Add(Ddatasii[v + 10]);

                                                }


                                            }
                                        }
                                        catch (Exception mm)
                                        {
                                            // Shows the exception message in a dialog box. This
                                            // blocks until the user closes it, and then the loop
                                            // continues.
                                            MessageBox.Show("Wat thefock "+mm.Message);
                                        }

                                    }
                                }
                            }
                  }
                    if (morehojas)
                    {
                        bool moredatosaun = false;

                        do
                        {
                            moredatosaun = false;
                            
                            document.NewPage();

                            PdfImportedPage page = writer.GetImportedPage(reader, 1);

                            cb.AddTemplate(page, 0, 0);


                            cb.SetFontAndSize(f_cn, 8.5f);
                            velep = 57;
                            velace = 750;

                            x = 20;
                            y = 750;



                            cb.Rectangle(x, velace - 700, 550, 720);
                            cb.SetLineWidth(1);
                            cb.Stroke();


                            cb.BeginText();

                            cb.ShowTextAligned(Element.ALIGN_LEFT, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29] + " " + heding[28], velep, velace, 0);

                            y -= espacio * 2.5f;

                            cb.ShowTextAligned(Element.ALIGN_LEFT, "  PARA EL AÑO CONTRIBUTIVO " + Ano, x + 3, y, 0);

                            y -= espacio * 2;

                            cb.SetFontAndSize(f_cn, 12f);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, decla, 180, y, 0);


                            y -= espacio * 2.5f;
                            x = 20;
                            // The first heading is drawn at 6 points and the lettered headings at
                            // 7. The lettered columns use the widened posiciones values.
                            cb.SetFontAndSize(f_cn, 6f);

                            cb.ShowTextAligned(Element.ALIGN_LEFT, "PROPIEDAD ", x + 2, y -= 15, 0);

                            cb.SetFontAndSize(f_cn, 7);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " A", x + posiciones[0], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " B", x + posiciones[1], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " C ", x + posiciones[2], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " D", x + posiciones[3], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " E", x + posiciones[4], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " F", x + posiciones[5], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " G", x + posiciones[6], y, 0);
                            bool reinici = false;
                            y -= 15;

                            int cuanto = 0;

                            for (int j = 0; j < dat.Count; j++)
                            {
                                if (reinici)
                                {
                                    j = 0;
                                }
                                reinici = false;

                                if (cuanto < 25)
                                {
                                    if (dat[j] != null && dat[j].ToString() == dt.DSP)
                                    {
                                        cb.SetFontAndSize(f_cn, 7f);
                                        cuanto++;
                                        i++;
                                        y -= 15;
                                        cb.SetFontAndSize(f_cn, 6f);
                                        string dddd = dat[j + 1].ToString();
                                        if (dddd.Length > 30)
                                        {
                                            dddd = dddd.Remove(30);
                                        }
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dddd, x + 2, y, 0);

                                        // The amount fields are drawn at 8.5 points, larger than
                                        // the 6-point description before them.
                                        cb.SetFontAndSize(f_cn, 8.5f);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 2].ToString(), x + posiciones[0], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 3].ToString(), x + posiciones[1], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 4].ToString(), x + posiciones[2], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 5].ToString(), x + posiciones[3], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 6].ToString(), x + posiciones[4], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 7].ToString(), x + posiciones[5], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, dat[j + 8].ToString(), x + posiciones[6], y, 0);

                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        
                                        y -= 4;
                                        cb.SetFontAndSize(f_cn, 8.5f);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, "________________________________" +
                                            "____________________________________________________________________________________________", x, y, 0);
                                        y -= 4;
                                        reinici = true;
                                    }
                                }
                            }


                            if (i < lineashojas)
                            {
                                moredatosaun = true;
                            }
                            else if (i >= lineashojas)
                            {
                                moredatosaun = false;
                            }

                            cb.SetFontAndSize(f_cn, 7f);
                            cb.ShowTextAligned(Element.ALIGN_RIGHT, m.Company, w - 25, h - h + 29, 0);

                            if (!datasalidasyactivado)
                            {

                                cb.SetFontAndSize(f_cn, 15);
                                cb.ShowTextAligned(Element.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, h - 652, 0);
                                cb.ShowTextAligned(Element.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, h - 400, 0);
                                cb.ShowTextAligned(Element.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, h - 200, 0);


                            }

                            cb.EndText();

                        } while (moredatosaun);
                    }
                    morehojas = false;




                }

                // The education contribution part reads its records through m instead of a field
                // of this class, and draws two text lines per record.
                if (cualba[1])
                {//aportacion educativa

                    y = 175;
                    velep = 68;

                    // m.encripta is true only around the BinRecordLectorI call and is set back to
                    // false right after it.
                    m.encripta = true;
                    // The record is requested with the key clien + dt.AnejDEP2 and with Servidor.
                    // A null result means no records and no pages for this part.
                    string[] LASPER9 = m.BinRecordLectorI(clien + dt.AnejDEP2, Servidor);
                    m.encripta = false;
                    // As in the other parts, the count starts again for this part's records.
                    cuantos = 0;
                    if (LASPER9 != null)
                    {
                        for (int v = 0; v < LASPER9.Length; v++)
                        {
                            if (LASPER9.Length > v + 12)
                            {
                                if (dt.DSP == LASPER9[v])
                                {
                                    cuantos++;
                                    // Records are added once cuantos is above 2, and lineashojas
                                    // counts each one added.
                                    if (cuantos > 2)
                                    {
                                        lineashojas++;
                                        morehojas = true;
                                        decla = "DETALLE LINEAS APORTACION EDUCATIVA";
                                        dat.Add(dt.DSP);

                                        // The values at v+1 to v+4 are joined with single spaces
                                        // into one name entry, followed by the values at v+5
                                        // through v+12. Each record takes ten entries, the first
                                        // being dt.DSP.
                                        dat.Add(LASPER9[v + 1] + " " + LASPER9[v + 2] + " " + LASPER9[v + 3] + " " + LASPER9[v + 4]);
                                        dat.Add(LASPER9[v + 5]);
                                        dat.Add(LASPER9[v + 6]);
                                        dat.Add(LASPER9[v + 7]);
                                        dat.Add(LASPER9[v + 8]);
                                        dat.Add(LASPER9[v + 9]);
                                        dat.Add(LASPER9[v + 10]);
                                        dat.Add(LASPER9[v + 11]);
                                        dat.Add(LASPER9[v + 12]);

                                    }
                                }
                            }
                        }
                    }
                    if (morehojas)
                    {
                        bool moredatosaun = false;

                        do
                        {
                            moredatosaun = false;
                            
                            document.NewPage();

                            PdfImportedPage page = writer.GetImportedPage(reader, 1);

                            cb.AddTemplate(page, 0, 0);


                            cb.SetFontAndSize(f_cn, 8.5f);
                            velep = 57;
                            velace = 750;

                            x = 20;
                            y = 750;



                            cb.Rectangle(x, velace - 700, 550, 720);
                            cb.SetLineWidth(1);
                            cb.Stroke();


                            cb.BeginText();

                            cb.ShowTextAligned(Element.ALIGN_LEFT, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29] + " " + heding[28], velep, velace, 0);

                            y -= espacio * 2.5f;

                            cb.ShowTextAligned(Element.ALIGN_LEFT, "  PARA EL AÑO CONTRIBUTIVO " + Ano, x + 3, y, 0);

                            y -= espacio * 2;

                            cb.SetFontAndSize(f_cn, 12f);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, decla, 180, y, 0);


                            y -= espacio * 2.5f;


                            x = 20;

                            cb.SetFontAndSize(f_cn, 7);

                            // The headings take two lines, 15 points apart, matching the two lines
                            // drawn for each record. y ends at 620.3 after the step below.
                            cb.ShowTextAligned(Element.ALIGN_LEFT, "Nombre ", x + 2, y -= 15, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, "Fecha Nac", x + posiciones[2], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " Parentesco", x + posiciones[3], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " Seguro Social ", x + posiciones[4], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " Institucion", x + posiciones[5], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " Numero Cuenta", x + posiciones[7], y, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " #Patronal", x, y -= 15, 0);
                            cb.ShowTextAligned(Element.ALIGN_LEFT, " Aportacion", x + posiciones[2], y, 0);
                            bool reinici = false;
                            y -= 15;
                            int cuanto = 0;

                            for (int j = 0; j < dat.Count; j++)
                            {
                                if (reinici)
                                {
                                    j = 0;
                                }
                                reinici = false;
                                
                                // Only ten records fit on a page here. Each one uses 15 + 15 + 4 +
                                // 4 = 38 points, so ten rows starting at 620.3 end at y 240.3.
                                if (cuanto < 10)
                                {
                                    if (dat[j] != null && dat[j].ToString() == dt.DSP)
                                    {
                                        cb.SetFontAndSize(f_cn, 7f);
                                        cuanto++;
                                        i++;
                                        y -= 15;
                                        // Each value is drawn after its own label. The second line
                                        // is started by the y -= 15 inside the Numero Cuenta call,
                                        // and the next two fields are drawn on that line.
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, "Nombre " + dat[j + 1].ToString(), x + 2, y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, "Fecha Nac " + dat[j + 2].ToString(), x + posiciones[1], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, " Parentesco " + dat[j + 3].ToString(), x + posiciones[3], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, " Seguro Social " + dat[j + 4].ToString(), x + posiciones[5], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, " Institucion " + dat[j + 5].ToString(), x + posiciones[7], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, " Numero Cuenta " + dat[j + 6].ToString(), x, y -= 15, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, " #Patronal " + dat[j + 7].ToString(), x + posiciones[1], y, 0);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, " Aportacion " + dat[j + 8].ToString(), x + posiciones[3], y, 0);

                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        dat.RemoveAt(j);
                                        y -= 4;
                                        cb.SetFontAndSize(f_cn, 8.5f);
                                        cb.ShowTextAligned(Element.ALIGN_LEFT, "________________________________" +
                                            "____________________________________________________________________________________________", x, y, 0);
                                        y -= 4;
                                        reinici = true;
                                    }
                                }
                            }


                            if (i < lineashojas)
                            {
                                moredatosaun = true;
                            }
                            else if (i >= lineashojas)
                            {
                                moredatosaun = false;
                            }

                            cb.SetFontAndSize(f_cn, 7f);
                            cb.ShowTextAligned(Element.ALIGN_RIGHT, m.Company, w - 25, h - h + 29, 0);

                            if (!datasalidasyactivado)
                            {

                                cb.SetFontAndSize(f_cn, 15);
                                cb.ShowTextAligned(Element.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, h - 652, 0);
                                cb.ShowTextAligned(Element.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, h - 400, 0);
                                cb.ShowTextAligned(Element.ALIGN_RIGHT, "BORRADOR        BORRADOR        BORRADOR", 500, h - 200, 0);


                            }

                            cb.EndText();
                        } while (moredatosaun);
                    }




                }
                // Every part has finished adding pages at this point. The page count depends only
                // on the records each part accepted.
                morehojas = false;


                // Closing the document finishes the PDF written to pdf_generado. Pages added after
                // this call would not be kept.
                document.Close();


                // true means every selected part was drawn and the document was closed without an
                // exception.
                return true;
            }
            catch (Exception ex)
            {
                // Any exception thrown outside the inner catch ends here: reading the template,
                // building the file path, an index past an array's end, or a PDF call. Its stack
                // trace goes to c.trampa and the method returns false.
                c.trampa(1, ex.StackTrace);
                return false;
            }


        }

    }
}
