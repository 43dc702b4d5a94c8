/*
 * Fills pages of a PDF template embedded in the running assembly with values from string arrays
 * and writes the result to a new PDF file, returning true on success and false when anything
 * throws. Up to four sections run in a fixed order, each gated by its own flag: template page 17
 * once for each entry of datas equal to dt.DSP (FF), page 18 for datas2 (FF2), page 19 for datas3
 * (FF3), and a single page 7 filled from BNdatas (AnejoB2). Every section stamps its template page
 * as a background, draws text and marks through the writer's direct content at fixed coordinates,
 * then adds the same footer and watermark steps. State shared across sections includes the e-file
 * fields copied at the start, the reused column-width array, and the datasalidasyactivado field.
 * The student branch sets that field to true, and it stays true, so the VOID stamp is skipped on
 * that page and on every page drawn after it.
 */
using System;
using System.IO;
using iTextSharp.text;
using iTextSharp.text.pdf;
using iTextSharp.text.xml;
namespace GarveMex
{
   public partial class ClasspdfFormalargaind
    {
        /// <summary>
        /// datas, datas2 and datas3 are flat arrays read at fixed offsets from the index where each
        /// matches dt.DSP. heding supplies header and name texts by fixed index, from 12 up to 29.
        /// tIp equal to 1 applies a second set of small position and width adjustments on every
        /// page. Any exception inside the body turns into a false result, including an index past
        /// the end of any array.
        /// </summary>
        public bool AnejoFyB2(string[]datas,string[]datas2,string[]datas3,string[]heding,int tIp)
        {
            // Result flag. It becomes true only after doc.Close has run, so true means the whole
            // output file was written.
            bool regresar;
            try {
                // The support object is built from the Servidor and Clientid values of this class.
                // Its four e-file values are copied into fields before any page is drawn, and
                // every footer below reads EfileConfirmado and Eileconfirmacionnum from those
                // fields.
                Garmebex.ClassEfilesuport cesuporte = new Garmebex.ClassEfilesuport(Servidor, Clientid);

                EfileConfirmado=cesuporte.EfileConfirmado;
                Eileconfecha=cesuporte.Eileconfecha;
                Eileconfirmacionnum=cesuporte.Eileconfirmacionnum;
                EileHora=cesuporte.EileHorarad;

                 System.Reflection.Assembly miAssembly;
                 // The template is not read from disk. It is loaded as a manifest resource of the
                 // assembly that holds this code, so the resource name below must match the
                 // embedded file's namespace-qualified name exactly.
                 miAssembly = System.Reflection.Assembly.GetExecutingAssembly();

                 int correrlado;
                 string usarlogo;

                // correrlado is the template page used by the first section. PdfReader numbers
                // pages from 1. The same page also sets the size of every output page, through
                // pagSize below.
                correrlado=17;
                 // Manifest resource name of the embedded template. The dotted form follows the
                 // assembly's default namespace plus the folder path, so moving or renaming the
                 // embedded file also changes this string.
                 usarlogo="GarveMex.planillreg.PLANILLALARGAPDF.pdf";
                 // The template and its page 17 are the same in both languages.
                 if(tIp==1)
                 {
                 correrlado=17;

                 }

                 Stream inputStream;
                // The reader stays open for the whole method, because all four sections import
                // pages from it through the writer.
                inputStream=miAssembly.GetManifestResourceStream(usarlogo);
                PdfReader reader=new PdfReader(inputStream);

                int totalc;
                // Page count of the template. The sections below do not check the fixed page
                // numbers 17, 18, 19 and 7 against it.
                totalc=reader.NumberOfPages;
                // Page 17's size is used for the output Document, so every output page gets this
                // size, including the pages stamped from template pages 18, 19 and 7. Fx and Fy
                // below are its width and height in points.
                iTextSharp.text.Rectangle pagSize=reader.GetPageSize(correrlado);

                float pagSizeWidth=pagSize.Width;
                float pagSizeHeight=pagSize.Height;

                // PDF coordinates start at the bottom-left corner with y growing upward. Most
                // positions below are written as Fx minus an offset or Fy minus an offset, which
                // means a distance from the right edge or from the top edge of the page.
                float Fx=pagSizeWidth;
                float Fy=pagSizeHeight;

                automlib.Cautom cuser;
                // cuser is only used to read Company, which every footer prints in small type near
                // the bottom right.
                cuser=new automlib.Cautom();

                // Shared drawing cursors. na is the running text baseline and nx the running x
                // position of table cells. nenf and rrr hold header positions, and rrr is later
                // reused as an x value on page 18. auxes, auxesx and auxesy hold the positions of
                // marks, white covers and name lines. Each section resets them before drawing.
                float na;
                                float ny;
                                float nx;
                                float nenf;
                                nx=Fx;
                                ny=Fy;
                                nenf=Fy;

                                float auxes;
                                float auxesy;
                                float auxesx;

                               nx=Fx;
                                ny=Fy;
                float ilacon;
                               // ilacon is the base row spacing in points. Each section resets it
                               // to 12.1 and then scales or adjusts it, so row gaps on one page
                               // never depend on an earlier page.
                               ilacon=12.1f;

                                float rrr;
                                rrr=Fy;

                                nenf=Fx;
                                // The directory and the fixed file name are joined by plain string
                                // concatenation, so Direcion_Generar_pdf needs its trailing
                                // separator for the file to land inside that directory. The full
                                // path is kept in the pdf_generado field.
                                pdf_generado=Direcion_Generar_pdf + "AnejoF_R_yO_b2.pdf";

                                // The 50-point margins only affect flowing content added through
                                // doc.Add. Everything here is drawn through direct content at
                                // absolute coordinates, so the margins do not move anything.
                                Document doc=new Document(pagSize, 50, 50, 50, 50);

                                // FileMode.Create replaces any existing file at that path. The
                                // writer takes the stream, and doc.Close at the end flushes and
                                // closes it.
                                iTextSharp.text.pdf.PdfWriter writer = iTextSharp.text.pdf.PdfWriter.GetInstance(doc, new FileStream(pdf_generado, FileMode.Create));

                                // The document must be open before DirectContent is used and
                                // before any page is started.
                                doc.Open();

                                // Direct content draws at absolute page coordinates on top of
                                // whatever was placed earlier on the same page, here the imported
                                // template.
                                iTextSharp.text.pdf.PdfContentByte cb = writer.DirectContent;

                                // bf, Helvetica Bold in CP1252 and not embedded, is used for all
                                // data, headers, footers and the VOID stamp. bf2, Courier in
                                // CP1250, is used only for the e-file and student-license
                                // watermarks.
                                iTextSharp.text.pdf.BaseFont bf=iTextSharp.text.pdf.BaseFont.CreateFont(iTextSharp.text.pdf.BaseFont.HELVETICA_BOLD,iTextSharp.text.pdf.BaseFont.CP1252,false);
                                iTextSharp.text.pdf.BaseFont bf2=iTextSharp.text.pdf.BaseFont.CreateFont(iTextSharp.text.pdf.BaseFont.COURIER, BaseFont.CP1250, false);

                // Column widths. Each entry is the distance from one cell anchor to the next, and
                // nx accumulates them along a row. The page 17 section rebuilds the array for each
                // page, while the page 18 and page 19 sections overwrite the entries they read
                // before using them. The page 7 section uses its own bnwe values instead.
                float[] calculoseditar={170,80,145,67,67,67,67,67,67};

               na=0;
               float xmedia;
               xmedia=0;

               int numtt;


                              // Each entry of datas that equals dt.DSP, compared by string
                              // content, produces one page. All fields for that page are read at
                              // offsets added to the matching index. For example, a match at
                              // datas[0] puts datas[1] to datas[9] on the first row, and a match
                              // at datas[2] reads datas[3] to datas[11]. The array must reach
                              // index 127 plus the matching index, or an IndexOutOfRangeException
                              // ends in the catch.
                              if(FF==true)
                              {
                                for(numtt=0;numtt<datas.Length;numtt++)
                                {
                                if(dt.DSP==datas[numtt])
                                {
                               // Cursors and row spacing go back to their starting values for each
                               // matching entry, so every page is laid out from the same origin no
                               // matter how many pages came before.
                               auxesy=Fy;
                                                             auxes=Fy;
                                                               auxesx=Fx;
                                                nx=Fx;
                                                ny=Fy;
                                      ilacon=12.1f;

                                                rrr=Fy;

                                                nenf=Fx;
                                                    // NewPage starts a fresh output page. iText does not
                                                    // add a blank page when the current one is still
                                                    // empty, so the first match fills page one.
                                                    doc.NewPage();
                                                // Imports template page 17 into the writer.
                                                // AddTemplate at 0,0 then stamps it unscaled as the
                                                // background, and everything drawn afterwards lands
                                                // on top of it.
                                                iTextSharp.text.pdf.PdfImportedPage page = writer.GetImportedPage(reader, correrlado);

                                                cb.AddTemplate(page, 0, 0);

                                      // The header row baseline sits 77 points below the top. The
                                      // header x position starts 448 points from the right edge.
                                      rrr-=77;
                                                                            nenf-=448;
                                                                                         cb.BeginText();
                                                          cb.SetFontAndSize(bf, 9);

                                      // Header cells are left-aligned (alignment 0) at these x
                                      // positions: heding[12] at Fx-448, [13] at Fx-418, [14] at
                                      // Fx-378 (Fx-388 with tIp 1), [21] at Fx-323 in both cases,
                                      // [16] at Fx-293 and [15] at Fx-253.
                                      cb.ShowTextAligned(0,heding[12],nenf,rrr,0);

                                                                            nenf+=30;
                                                          cb.ShowTextAligned(0,heding[13],nenf,rrr,0);
                                                                                  nenf+=40;
                                                               // With tIp 1, heding[14] moves 10 points left. The
                                                               // extra 10 added after it brings the following cells
                                                               // back to the same x as without tIp 1.
                                                               if(tIp==1)
                                                                                            {
                                                                                                nenf-=10;
                                                                                            }



                                                          cb.ShowTextAligned(0,heding[14],nenf,rrr,0);
                                                                            nenf+=55;
                                                               // This undoes the 10-point shift applied before
                                                               // heding[14], so heding[21], [16] and [15] keep
                                                               // their positions in both cases.
                                                               if(tIp==1)
                                                                                            {
                                                                                                nenf+=10;
                                                                                            }



                                                          cb.ShowTextAligned(0,heding[21],nenf,rrr,0);
                                                                            nenf+=30;
                                                          cb.ShowTextAligned(0,heding[16],nenf,rrr,0);
                                                                            nenf+=40;
                                                          cb.ShowTextAligned(0,heding[15],nenf,rrr,0);


                                                          // The text object must be closed before drawing
                                                          // paths. Ellipses and fills are graphics operations
                                                          // that cannot sit inside a BeginText/EndText pair,
                                                          // so each mark below is drawn between text blocks.
                                                          cb.EndText();



                                                auxesy=Fy;
                                                                             auxesx=Fx;
                                                // Paints a white-filled circle over part of the
                                                // template near the top left. With tIp 1 it spans 48
                                                // points from (Fx-724, Fy-83); otherwise it spans 43
                                                // points from (Fx-723, Fy-83). 92-9 evaluates to 83.
                                                // The fill colour is set back to black so later text
                                                // and marks are not drawn in white.
                                                if(tIp==1)
                                                                            {
                                                                                                auxesx-=724;
                                                                                                auxesy-=92-9;

                                                                                                cb.Ellipse(0+auxesx,auxesy,48+auxesx,48+auxesy);
                                                                                                cb.SetColorFill(iTextSharp.text.Color.WHITE);
                                                                                                cb.Fill();
                                                                                                cb.Stroke();
                                                                                                cb.SetColorFill(iTextSharp.text.Color.BLACK);
                                                                            }
                                                                            else
                                                                            {
                                                                                auxesx-=723;
                                                                                                auxesy-=92-9;

                                                                                                cb.Ellipse(0+auxesx,auxesy,43+auxesx,43+auxesy);
                                                                                                cb.SetColorFill(iTextSharp.text.Color.WHITE);
                                                                                                cb.Fill();
                                                                                                cb.Stroke();
                                                                                                cb.SetColorFill(iTextSharp.text.Color.BLACK);
                                                                            }



                                // Positions of the three option marks are absolute page
                                // coordinates, not offsets from Fx or Fy. y is 504, or 500 with
                                // tIp 1. The marks sit at x 427, 508 and 578, or at 485, 547 and
                                // 602 with tIp 1, as the per-mark steps below trace.
                                auxes=449+55;
                                auxesx=427;
                                if(tIp==1)
                                                            {
                                                                ilacon+=0;
                                                                auxesx+=58;
                                                                auxes-=4;
                                                            }


                                // A mark is drawn only when the flag string is exactly "1". Any
                                // other value, including an empty string, leaves the option blank.
                                // Each mark is a black-filled ellipse 12 points wide and 8 points
                                // tall.
                                if(datas[125+numtt]=="1")
                                {
                                                                        cb.Ellipse(0+auxesx,auxes,12+auxesx,8+auxes);
                                                                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                                                                        cb.Fill();
                                                                        cb.Stroke();
                                }

                                // The gap to the second mark is 81 points, or 62 with tIp 1 (81
                                // minus 19). So the second mark sits at x 508, or at 485 + 62 =
                                // 547.
                                if(tIp==1)
                                {
                                                                auxesx-=19;
                                }
                                auxesx+=81;
                                if(datas[126+numtt]=="1")
                                {
                                        cb.Ellipse(0+auxesx,auxes,12+auxesx,8+auxes);
                                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                                        cb.Fill();
                                        cb.Stroke();
                                }

                                // The gap to the third mark is 70 points, or 55 with tIp 1. That
                                // gives x 578, or 547 + 55 = 602.
                                if(tIp==1)
                                {
                                                                auxesx-=15;
                                }
                                auxesx+=70;
                                if(datas[127+numtt]=="1")
                                {
                                        cb.Ellipse(0+auxesx,auxes,12+auxesx,8+auxes);
                                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                                        cb.Fill();
                                        cb.Stroke();
                                }

                                            // The name line is drawn 750 points left of the right
                                            // edge and 110 below the top. No font is set in this
                                            // block, so it uses bf at 9 points left from the
                                            // header block. Font state carries over after EndText.
                                            auxesx=Fx-750;
                                            auxesy=Fy-110;

                                            cb.BeginText();
                                            // heding[24], [23], [22] and [29] are joined with two
                                            // spaces into one left-aligned string. heding[28] is
                                            // drawn separately 610 points further right, at
                                            // Fx-140.
                                            cb.ShowTextAligned(0,heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29] ,auxesx,auxesy,0);
                                            auxesx+=610;
                                            cb.ShowTextAligned(0,heding[28] ,auxesx,auxesy,0);

                                              // Table cells use 7.5-point text.
                                              cb.SetFontAndSize(bf, 7.5f);

                                              // The first table row sits 193 points below the top.
                                              // The row step becomes 12.1 + 14.5 = 26.6 points, so
                                              // the eight full rows fall at Fy-193, Fy-219.6 and
                                              // so on, down to Fy-379.2.
                                              na=Fy-193;
                                              ilacon+=14.5f;

                                              xmedia=Fx-550;


                                              // Each page starts from the default widths. With tIp 1
                                              // the widths become 170, 94, 139, 67, 67, 67, 67, 65 and
                                              // 67, moving columns 2 to 8.
                                              calculoseditar=new float[]{170,80,145,67,67,67,67,67,67};
                                              if(tIp==1)
                                              {
                                                                                        calculoseditar[1]+=14;
                                                                                        calculoseditar[2]-=6;
                                                                                        calculoseditar[7]-=2;
                                              }

                                                // xmedia is the left anchor of every row, 763 points
                                                // from the right edge. With the default widths the
                                                // cells fall at Fx-763, Fx-593 and Fx-513 for
                                                // left-aligned text, then at right edges Fx-368,
                                                // Fx-301, Fx-234, Fx-167, Fx-100 and Fx-33. With tIp
                                                // 1 the amount edges become Fx-360, Fx-293, Fx-226,
                                                // Fx-159, Fx-92 and Fx-27.
                                                xmedia=Fx - 763;
                                              nx=xmedia;
                                              // Each full row has three left-aligned text cells
                                              // (alignment 0), then six cells with alignment 2.
                                              // For those, the x is the right edge of the text, so
                                              // amounts line up on their last character under the
                                              // template's columns.
                                              cb.ShowTextAligned(0,datas[1 + numtt],nx,na,0);
                                              nx+=calculoseditar[0];
                                              cb.ShowTextAligned(0,datas[2 + numtt],nx,na,0);
                                              nx+=calculoseditar[1];
                                              cb.ShowTextAligned(0,datas[3 + numtt],nx,na,0);
                                              nx+=calculoseditar[2];
                                              cb.ShowTextAligned(2,datas[4 + numtt],nx,na,0);
                                              nx+=calculoseditar[3];
                                              cb.ShowTextAligned(2,datas[5 + numtt],nx,na,0);
                                              nx+=calculoseditar[4];
                                              cb.ShowTextAligned(2,datas[6 + numtt],nx,na,0);
                                              nx+=calculoseditar[5];
                                              cb.ShowTextAligned(2,datas[7 + numtt],nx,na,0);
                                              nx+=calculoseditar[6];
                                              cb.ShowTextAligned(2,datas[8 + numtt],nx,na,0);
                                              nx+=calculoseditar[7];
                                              cb.ShowTextAligned(2,datas[9 + numtt],nx,na,0);

                                              // The eight full rows read blocks of ten entries
                                              // starting at offsets 1, 11, 21 and so on up to 71.
                                              // Each block draws nine cells; the tenth entry of
                                              // each block (offset 10, 20, ...) is not printed.
                                              na=na-ilacon;

                                              nx=xmedia;
                                              cb.ShowTextAligned(0,datas[11 + numtt],nx,na,0);
                                              nx+=calculoseditar[0];
                                              cb.ShowTextAligned(0,datas[12 + numtt],nx,na,0);
                                              nx+=calculoseditar[1];
                                              cb.ShowTextAligned(0,datas[13 + numtt],nx,na,0);
                                              nx+=calculoseditar[2];
                                              cb.ShowTextAligned(2,datas[14 + numtt],nx,na,0);
                                              nx+=calculoseditar[3];
                                              cb.ShowTextAligned(2,datas[15 + numtt],nx,na,0);
                                              nx+=calculoseditar[4];
                                              cb.ShowTextAligned(2,datas[16 + numtt],nx,na,0);
                                              nx+=calculoseditar[5];
                                              cb.ShowTextAligned(2,datas[17 + numtt],nx,na,0);
                                              nx+=calculoseditar[6];
                                              cb.ShowTextAligned(2,datas[18 + numtt],nx,na,0);
                                              nx+=calculoseditar[7];
                                              cb.ShowTextAligned(2,datas[19 + numtt],nx,na,0);

                                              na=na-ilacon;

                                              nx=xmedia;
                                              cb.ShowTextAligned(0,datas[21 + numtt],nx,na,0);
                                              nx+=calculoseditar[0];
                                              cb.ShowTextAligned(0,datas[22 + numtt],nx,na,0);
                                              nx+=calculoseditar[1];
                                              cb.ShowTextAligned(0,datas[23 + numtt],nx,na,0);
                                              nx+=calculoseditar[2];
                                              cb.ShowTextAligned(2,datas[24 + numtt],nx,na,0);
                                              nx+=calculoseditar[3];
                                              cb.ShowTextAligned(2,datas[25 + numtt],nx,na,0);
                                              nx+=calculoseditar[4];
                                              cb.ShowTextAligned(2,datas[26 + numtt],nx,na,0);
                                              nx+=calculoseditar[5];
                                              cb.ShowTextAligned(2,datas[27 + numtt],nx,na,0);
                                              nx+=calculoseditar[6];
                                              cb.ShowTextAligned(2,datas[28 + numtt],nx,na,0);
                                              nx+=calculoseditar[7];
                                              cb.ShowTextAligned(2,datas[29 + numtt],nx,na,0);

                                              na=na-ilacon;

                                              nx=xmedia;
                                              cb.ShowTextAligned(0,datas[31 + numtt],nx,na,0);
                                              nx+=calculoseditar[0];
                                              cb.ShowTextAligned(0,datas[32 + numtt],nx,na,0);
                                              nx+=calculoseditar[1];
                                              cb.ShowTextAligned(0,datas[33 + numtt],nx,na,0);
                                              nx+=calculoseditar[2];
                                              cb.ShowTextAligned(2,datas[34 + numtt],nx,na,0);
                                              nx+=calculoseditar[3];
                                              cb.ShowTextAligned(2,datas[35 + numtt],nx,na,0);
                                              nx+=calculoseditar[4];
                                              cb.ShowTextAligned(2,datas[36 + numtt],nx,na,0);
                                              nx+=calculoseditar[5];
                                              cb.ShowTextAligned(2,datas[37 + numtt],nx,na,0);
                                              nx+=calculoseditar[6];
                                              cb.ShowTextAligned(2,datas[38 + numtt],nx,na,0);
                                              nx+=calculoseditar[7];
                                              cb.ShowTextAligned(2,datas[39 + numtt],nx,na,0);

                                              na=na-ilacon;

                                              nx=xmedia;
                                              cb.ShowTextAligned(0,datas[41 + numtt],nx,na,0);
                                              nx+=calculoseditar[0];
                                              cb.ShowTextAligned(0,datas[42 + numtt],nx,na,0);
                                              nx+=calculoseditar[1];
                                              cb.ShowTextAligned(0,datas[43 + numtt],nx,na,0);
                                              nx+=calculoseditar[2];
                                              cb.ShowTextAligned(2,datas[44 + numtt],nx,na,0);
                                              nx+=calculoseditar[3];
                                              cb.ShowTextAligned(2,datas[45 + numtt],nx,na,0);
                                              nx+=calculoseditar[4];
                                              cb.ShowTextAligned(2,datas[46 + numtt],nx,na,0);
                                              nx+=calculoseditar[5];
                                              cb.ShowTextAligned(2,datas[47 + numtt],nx,na,0);
                                              nx+=calculoseditar[6];
                                              cb.ShowTextAligned(2,datas[48 + numtt],nx,na,0);
                                              nx+=calculoseditar[7];
                                              cb.ShowTextAligned(2,datas[49 + numtt],nx,na,0);

                                              na=na-ilacon;

                                              nx=xmedia;
                                              cb.ShowTextAligned(0,datas[51 + numtt],nx,na,0);
                                              nx+=calculoseditar[0];
                                              cb.ShowTextAligned(0,datas[52 + numtt],nx,na,0);
                                              nx+=calculoseditar[1];
                                              cb.ShowTextAligned(0,datas[53 + numtt],nx,na,0);
                                              nx+=calculoseditar[2];
                                              cb.ShowTextAligned(2,datas[54 + numtt],nx,na,0);
                                              nx+=calculoseditar[3];
                                              cb.ShowTextAligned(2,datas[55 + numtt],nx,na,0);
                                              nx+=calculoseditar[4];
                                              cb.ShowTextAligned(2,datas[56 + numtt],nx,na,0);
                                              nx+=calculoseditar[5];
                                              cb.ShowTextAligned(2,datas[57 + numtt],nx,na,0);
                                              nx+=calculoseditar[6];
                                              cb.ShowTextAligned(2,datas[58 + numtt],nx,na,0);
                                              nx+=calculoseditar[7];
                                              cb.ShowTextAligned(2,datas[59 + numtt],nx,na,0);
                                              na=na-ilacon;

                                              nx=xmedia;
                                              cb.ShowTextAligned(0,datas[61 + numtt],nx,na,0);
                                              nx+=calculoseditar[0];
                                              cb.ShowTextAligned(0,datas[62 + numtt],nx,na,0);
                                              nx+=calculoseditar[1];
                                              cb.ShowTextAligned(0,datas[63 + numtt],nx,na,0);
                                              nx+=calculoseditar[2];
                                              cb.ShowTextAligned(2,datas[64 + numtt],nx,na,0);
                                              nx+=calculoseditar[3];
                                              cb.ShowTextAligned(2,datas[65 + numtt],nx,na,0);
                                              nx+=calculoseditar[4];
                                              cb.ShowTextAligned(2,datas[66 + numtt],nx,na,0);
                                              nx+=calculoseditar[5];
                                              cb.ShowTextAligned(2,datas[67 + numtt],nx,na,0);
                                              nx+=calculoseditar[6];
                                              cb.ShowTextAligned(2,datas[68 + numtt],nx,na,0);
                                              nx+=calculoseditar[7];
                                              cb.ShowTextAligned(2,datas[69 + numtt],nx,na,0);
                                              na=na-ilacon;

                                              nx=xmedia;
                                              cb.ShowTextAligned(0,datas[71 + numtt],nx,na,0);
                                              nx+=calculoseditar[0];
                                              cb.ShowTextAligned(0,datas[72 + numtt],nx,na,0);
                                              nx+=calculoseditar[1];
                                              cb.ShowTextAligned(0,datas[73 + numtt],nx,na,0);
                                              nx+=calculoseditar[2];
                                              cb.ShowTextAligned(2,datas[74 + numtt],nx,na,0);
                                              nx+=calculoseditar[3];
                                              cb.ShowTextAligned(2,datas[75 + numtt],nx,na,0);
                                              nx+=calculoseditar[4];
                                              cb.ShowTextAligned(2,datas[76 + numtt],nx,na,0);
                                              nx+=calculoseditar[5];
                                              cb.ShowTextAligned(2,datas[77 + numtt],nx,na,0);
                                              nx+=calculoseditar[6];
                                              cb.ShowTextAligned(2,datas[78 + numtt],nx,na,0);
                                              nx+=calculoseditar[7];
                                              cb.ShowTextAligned(2,datas[79 + numtt],nx,na,0);

                                              // The row step falls from 26.6 to 14.1 points for
                                              // the summary rows. The next baseline drops by 14.1
                                              // + 5 = 19.1, from Fy-379.2 to Fy-398.3.
                                              ilacon-=12.5f;

                                              na=na-ilacon-5;

                                              // The summary rows leave the text columns empty. nx
                                              // moves past the first three widths without drawing,
                                              // so the entries start under the first amount
                                              // column, at the same right edges as the rows above.
                                              nx=xmedia;

                                              nx+=calculoseditar[0];

                                              nx+=calculoseditar[1];

                                              nx+=calculoseditar[2];
                                              // Entries 81 to 86 fill the six amount columns in
                                              // order. Entry 87 is not printed.
                                              cb.ShowTextAligned(2,datas[81 + numtt],nx,na,0);
                                              nx+=calculoseditar[3];
                                              cb.ShowTextAligned(2,datas[82 + numtt],nx,na,0);
                                              nx+=calculoseditar[4];
                                              cb.ShowTextAligned(2,datas[83 + numtt],nx,na,0);
                                              nx+=calculoseditar[5];
                                              cb.ShowTextAligned(2,datas[84 + numtt],nx,na,0);
                                              nx+=calculoseditar[6];
                                              cb.ShowTextAligned(2,datas[85 + numtt],nx,na,0);
                                              nx+=calculoseditar[7];
                                              cb.ShowTextAligned(2,datas[86 + numtt],nx,na,0);

                                              na=na-ilacon;

                                              nx=xmedia;

                                              nx+=calculoseditar[0];

                                              nx+=calculoseditar[1];

                                              nx+=calculoseditar[2];

                                              nx+=calculoseditar[3];
                                              // This row also skips the first amount column.
                                              // Entries 88 to 92 fill amount columns two to six.
                                              cb.ShowTextAligned(2,datas[88 + numtt],nx,na,0);
                                              nx+=calculoseditar[4];
                                              cb.ShowTextAligned(2,datas[89 + numtt],nx,na,0);
                                              nx+=calculoseditar[5];
                                              cb.ShowTextAligned(2,datas[90 + numtt],nx,na,0);
                                              nx+=calculoseditar[6];
                                              cb.ShowTextAligned(2,datas[91 + numtt],nx,na,0);
                                              nx+=calculoseditar[7];
                                              cb.ShowTextAligned(2,datas[92 + numtt],nx,na,0);

                                              na=na-ilacon;

                                              nx=xmedia;

                                              nx+=calculoseditar[0];

                                              nx+=calculoseditar[1];

                                              nx+=calculoseditar[2];
                                              // Entries 93 to 97 fill the first five amount
                                              // columns. The sixth column reads datas[99 + numtt],
                                              // and datas[100 + numtt] goes one row lower under
                                              // that same last column.
                                              cb.ShowTextAligned(2,datas[93 + numtt],nx,na,0);
                                              nx+=calculoseditar[3];
                                              cb.ShowTextAligned(2,datas[94 + numtt],nx,na,0);
                                              nx+=calculoseditar[4];
                                              cb.ShowTextAligned(2,datas[95 + numtt],nx,na,0);
                                              nx+=calculoseditar[5];
                                              cb.ShowTextAligned(2,datas[96 + numtt],nx,na,0);
                                              nx+=calculoseditar[6];
                                              cb.ShowTextAligned(2,datas[97 + numtt],nx,na,0);
                                              nx+=calculoseditar[7];
                                              cb.ShowTextAligned(2,datas[99 + numtt],nx,na,0);

                                              na=na-ilacon;
                                              cb.ShowTextAligned(2,datas[100 + numtt],nx,na,0);

                                              na=na-ilacon;

                                              nx=xmedia;

                                              nx+=calculoseditar[0];

                                              nx+=calculoseditar[1];

                                              nx+=calculoseditar[2];
                                              // Entries 101, 102 and 103 go under the first three
                                              // amount columns. The fourth column stays empty
                                              // because both width 5 and width 6 are added before
                                              // entry 104 is drawn in the fifth amount column.
                                              cb.ShowTextAligned(2,datas[101 + numtt],nx,na,0);
                                              nx+=calculoseditar[3];
                                              cb.ShowTextAligned(2,datas[102 + numtt],nx,na,0);
                                              nx+=calculoseditar[4];
                                              cb.ShowTextAligned(2,datas[103 + numtt],nx,na,0);
                                              nx+=calculoseditar[5];
                                              nx+=calculoseditar[6];
                                              cb.ShowTextAligned(2,datas[104 + numtt],nx,na,0);

                                              // The next baseline drops 2.15 × 14.1 = 30.3 points.
                                              // Adding calculoseditar[8] (67) moves from the fifth
                                              // amount column to the last one: 663 + 67 = 730,
                                              // which is Fx-33 by default, or 671 + 67 = 738,
                                              // which is Fx-25 with tIp 1.
                                              na=na-(ilacon * 2.15f);
                                              nx+=calculoseditar[8];

                                              cb.ShowTextAligned(2,datas[105 + numtt],nx,na,0);

                                              na=na-ilacon;

                                              nx=xmedia;

                                              nx+=calculoseditar[0];

                                              nx+=calculoseditar[1];

                                              nx+=calculoseditar[2];
                                              // Same layout as the group above: entries 107, 108
                                              // and 109 in the first three amount columns, then
                                              // 110 in the fifth. Entry 111 is not printed.
                                              cb.ShowTextAligned(2,datas[107 + numtt],nx,na,0);
                                              nx+=calculoseditar[3];
                                              cb.ShowTextAligned(2,datas[108 + numtt],nx,na,0);
                                              nx+=calculoseditar[4];
                                              cb.ShowTextAligned(2,datas[109 + numtt],nx,na,0);
                                              nx+=calculoseditar[5];
                                              nx+=calculoseditar[6];
                                              cb.ShowTextAligned(2,datas[110 + numtt],nx,na,0);

                                              // Entries 112, 113 and 114 stack down the last
                                              // column. The first drops 1.1 × 14.1 = 15.5 points,
                                              // and each of the others drops 14.1.
                                              na=na-(ilacon * 1.1f);
                                              nx+=calculoseditar[8];
                                              cb.ShowTextAligned(2,datas[112 + numtt],nx,na,0);

                                              na=na-ilacon;
                                              cb.ShowTextAligned(2,datas[113 + numtt],nx,na,0);

                                              na=na-ilacon;
                                              cb.ShowTextAligned(2,datas[114 + numtt],nx,na,0);

                                              // The footer prints the company text right-aligned
                                              // 24 points from the right edge. Fy-Fy+51 is simply
                                              // y 51, measured from the bottom edge.
                                              cb.SetFontAndSize(bf, 6);
                                              cb.ShowTextAligned(2,cuser.Company,Fx-24,Fy-Fy+51,0);

                                              // When the e-file was confirmed, two texts are
                                              // added. The first is a 17-point Courier line
                                              // rotated 90 degrees, so it runs vertically through
                                              // the page. The second is the confirmation number,
                                              // left-aligned at (40, 6) near the bottom-left
                                              // corner.
                                              if(EfileConfirmado){

                                                  cb.SetFontAndSize(bf2, 17);
                                                  cb.ShowTextAligned(2,"RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE",Fx-300,Fy-352,90);
                                                  cb.SetFontAndSize(bf2, 10);
                                                  cb.ShowTextAligned(0,"NUMERO DE CONFIRMACION: " + Eileconfirmacionnum,40,6,0);

                                              }
                                              // This closes the text object opened for the name
                                              // line. The table, footer and e-file texts all share
                                              // that one block.
                                              cb.EndText();

                                              // In student mode the datasalidasyactivado field is
                                              // set to true before the check below, so the VOID
                                              // stamp is skipped on this page. The field is never
                                              // reset in this method, so later pages skip it too.
                                              // Two rotated license lines are drawn right-aligned
                                              // at Fx-420 and Fx-220.
                                              if(Vercionestudiantyl)
                                              {
                                                datasalidasyactivado=true;
                                                cb.SetFontAndSize(bf2, 17);

                                                cb.BeginText();
                                                                cb.ShowTextAligned(2,"LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL",Fx-420,Fy-52,90);
                                                cb.ShowTextAligned(2,"LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL",Fx-220,Fy-52,90);

                                                                cb.EndText();


                                              }



                                              // When datasalidasyactivado is still false, both
                                              // here and from earlier use of the class, a
                                              // 170-point VOID is drawn right-aligned 20 points
                                              // from the right edge, 352 points below the top,
                                              // across the page content.
                                              if(datasalidasyactivado==false)
                                              {
                                                cb.SetFontAndSize(bf, 170);

                                                cb.BeginText();
                                                                cb.ShowTextAligned(2,"VOID",Fx-20,Fy-352,0);
                                                                cb.EndText();
                                              }
                                }
                                }
                                }

                             // Works like the first section, over datas2, but each matching entry
                             // produces a page from template page 18. Indexes reach 98 plus the
                             // matching index, so a shorter array ends in the catch.
                             if(FF2==true)
                              {

                                for(numtt=0;numtt<datas2.Length;numtt++)
                                {
                                if(dt.DSP==datas2[numtt])
                                {
                               // Cursors and spacing are reset per matching entry, as on page 17.
                               auxesy=Fy;
                                                             auxes=Fy;
                                                               auxesx=Fx;
                                                nx=Fx;
                                                ny=Fy;
                                      ilacon=12.1f;

                                                rrr=Fy;

                                                nenf=Fx;
                                                    doc.NewPage();
                                                // Template page 18 is fixed here rather than taken
                                                // from correrlado, and it is stamped at 0,0 on a
                                                // page sized like page 17.
                                                iTextSharp.text.pdf.PdfImportedPage page = writer.GetImportedPage(reader, 18);

                                                cb.AddTemplate(page, 0, 0);

                                                              // This page uses 8.5-point text. Its row step is
                                                              // 12.1 + 6 = 18.1 points, and the first row sits 87
                                                              // points below the top.
                                                              cb.SetFontAndSize(bf, 8.5f);
                                                              ilacon+=6;
                                                              na=Fy-87;

                                                              // Widths for the upper table of this page. With
                                                              // xmedia at Fx-733, the text cells fall at Fx-733,
                                                              // Fx-373 and Fx-268, and the two amounts end at
                                                              // Fx-114 and Fx-34.
                                                              calculoseditar[0]=360;
                                                              calculoseditar[1]=105;
                                                              calculoseditar[2]=154;
                                                              calculoseditar[3]=80;
                                                              calculoseditar[4]=80;
                                                              calculoseditar[5]=80;
                                                              calculoseditar[6]=67;
                                                              calculoseditar[7]=67;
                                                              calculoseditar[8]=67;


                                                              xmedia=Fx-733;
                                                              string nun1;
                                                              // The title line joins the name parts and the
                                                              // heding[28] text, then adds one word for each of
                                                              // flags 93, 97 and 98 that equals "1". Several can
                                                              // apply: flags 93 and 98 both set give the string
                                                              // ending in " Contribuyente Ambos". It is drawn
                                                              // left-aligned at Fx-550, Fy-15.
                                                              nun1=heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29] + "  " + heding[28];

                                                              if(datas2[93 + numtt]=="1")
                                                              {
                                                                nun1+=" Contribuyente";

                                                              }

                                                              if(datas2[97 + numtt]=="1")
                                                              {
                                                                nun1+=" Cónyuge";

                                                              }

                                                              if(datas2[98 + numtt]=="1")
                                                              {
                                                                nun1+=" Ambos";

                                                              }




                                                              nx=xmedia;
                                                              ny=na;
                                                              cb.BeginText();
                                                              cb.ShowTextAligned(0,nun1,Fx-550,Fy-15,0);

                                                                      // With tIp 1 the first row moves 7 points lower, to
                                                                      // Fy-94. The first width drops to 350 and the third
                                                                      // rises to 159, which moves the amount edges to
                                                                      // Fx-119 and Fx-39. The row step becomes 16.6.
                                                                      if(tIp==1)
                                                                      {
                                                                        na=na-7;
                                                                        calculoseditar[0]=calculoseditar[0]-10;
                                                                        calculoseditar[2]=calculoseditar[2]+5;

                                                                        ilacon-=1.5f;
                                                                      }


                                                              // The five upper rows read contiguous groups of five
                                                              // entries: 1 to 5, 6 to 10, 11 to 15, 16 to 20 and
                                                              // 21 to 25. Each group is three text cells and two
                                                              // amounts. Rows step by 1.0, 0.9, 0.8 and 0.8 times
                                                              // the spacing. By default this gives baselines
                                                              // Fy-87, Fy-105.1, Fy-121.39, Fy-135.87 and
                                                              // Fy-150.35.
                                                              cb.ShowTextAligned(0,datas2[1 + numtt],nx,na,0);
                                                               nx+=calculoseditar[0];
                                                              cb.ShowTextAligned(0,datas2[2 + numtt],nx,na,0);
                                                               nx+=calculoseditar[1];
                                                              cb.ShowTextAligned(0,datas2[3 + numtt],nx,na,0);
                                                               nx+=calculoseditar[2];
                                                              cb.ShowTextAligned(2,datas2[4 + numtt],nx,na,0);
                                                               nx+=calculoseditar[3];
                                                              cb.ShowTextAligned(2,datas2[5 + numtt],nx,na,0);




                                                              na=na-ilacon;

                                                              nx=xmedia;
                                                              cb.ShowTextAligned(0,datas2[6 + numtt],nx,na,0);
                                                               nx+=calculoseditar[0];
                                                              cb.ShowTextAligned(0,datas2[7 + numtt],nx,na,0);
                                                               nx+=calculoseditar[1];
                                                              cb.ShowTextAligned(0,datas2[8 + numtt],nx,na,0);
                                                               nx+=calculoseditar[2];
                                                              cb.ShowTextAligned(2,datas2[9 + numtt],nx,na,0);
                                                               nx+=calculoseditar[3];
                                                              cb.ShowTextAligned(2,datas2[10 + numtt],nx,na,0);



                                                              na=na-(ilacon*0.9f);

                                                              nx=xmedia;
                                                              cb.ShowTextAligned(0,datas2[11 + numtt],nx,na,0);
                                                               nx+=calculoseditar[0];
                                                              cb.ShowTextAligned(0,datas2[12 + numtt],nx,na,0);
                                                               nx+=calculoseditar[1];
                                                              cb.ShowTextAligned(0,datas2[13 + numtt],nx,na,0);
                                                               nx+=calculoseditar[2];
                                                              cb.ShowTextAligned(2,datas2[14 + numtt],nx,na,0);
                                                               nx+=calculoseditar[3];
                                                              cb.ShowTextAligned(2,datas2[15 + numtt],nx,na,0);

                                                              na=na-(ilacon*0.8f);

                                                              nx=xmedia;
                                                              cb.ShowTextAligned(0,datas2[16 + numtt],nx,na,0);
                                                               nx+=calculoseditar[0];
                                                              cb.ShowTextAligned(0,datas2[17 + numtt],nx,na,0);
                                                               nx+=calculoseditar[1];
                                                              cb.ShowTextAligned(0,datas2[18 + numtt],nx,na,0);
                                                               nx+=calculoseditar[2];
                                                              cb.ShowTextAligned(2,datas2[19 + numtt],nx,na,0);
                                                               nx+=calculoseditar[3];
                                                              cb.ShowTextAligned(2,datas2[20 + numtt],nx,na,0);

                                                              na=na-(ilacon*0.8f);
                                                              nx=xmedia;
                                                              cb.ShowTextAligned(0,datas2[21 + numtt],nx,na,0);
                                                               nx+=calculoseditar[0];
                                                              cb.ShowTextAligned(0,datas2[22 + numtt],nx,na,0);
                                                               nx+=calculoseditar[1];
                                                              cb.ShowTextAligned(0,datas2[23 + numtt],nx,na,0);
                                                               nx+=calculoseditar[2];
                                                              cb.ShowTextAligned(2,datas2[24 + numtt],nx,na,0);
                                                               nx+=calculoseditar[3];
                                                              cb.ShowTextAligned(2,datas2[25 + numtt],nx,na,0);

                                                                if(tIp==1)
                                                                {
                                                                  na=na-6.0f;
                                                                }

                                                              // The totals block skips the text columns. Entries
                                                              // 36 and 37 go under the two amount columns. Entries
                                                              // 40 and 41 then stack under the second amount
                                                              // column, and 42 and 43 under the first, each 0.7 ×
                                                              // 18.1 = 12.67 points lower than the one before.
                                                              na=na-(ilacon*0.8f);

                                                              nx=xmedia;
                                                              nx+=calculoseditar[0];
                                                              nx+=calculoseditar[1];
                                                              nx+=calculoseditar[2];
                                                              cb.ShowTextAligned(2,datas2[36 + numtt],nx,na,0);
                                                               nx+=calculoseditar[3];
                                                              cb.ShowTextAligned(2,datas2[37 + numtt],nx,na,0);

                                                              na=na-(ilacon*0.7f);
                                                              cb.ShowTextAligned(2,datas2[40 + numtt],nx,na,0);
                                                              na=na-(ilacon*0.7f);
                                                              cb.ShowTextAligned(2,datas2[41 + numtt],nx,na,0);
                                                              na=na-(ilacon*0.7f);

                                                              nx=xmedia;
                                                              nx+=calculoseditar[0];
                                                              nx+=calculoseditar[1];
                                                              nx+=calculoseditar[2];
                                                              cb.ShowTextAligned(2,datas2[42 + numtt],nx,na,0);
                                                              na=na-(ilacon*0.7f);
                                                              cb.ShowTextAligned(2,datas2[43 + numtt],nx,na,0);
                                                              // A gap of 3 × 18.1 = 54.3 points separates the
                                                              // upper block from the three-column list below. With
                                                              // tIp 1 the list starts 6 points lower.
                                                              na=na-(ilacon*3.0f);

                                                              if(tIp==1)
                                                                {
                                                                  na=na-6.0f;
                                                                }


                                                              // List rows have a left-aligned text at xmedia, a
                                                              // second left-aligned text 535 points to the right,
                                                              // and a right-aligned amount at xmedia + 700, which
                                                              // is Fx-33. Entries 48 to 56 fill three such rows.
                                                              // Entry 57 stands alone in the amount column, 0.8 ×
                                                              // 18.1 = 14.48 points per row lower.
                                                              nx=xmedia;
                                                              cb.ShowTextAligned(0,datas2[48 + numtt],nx,na,0);
                                                              nx+=535;
                                                              cb.ShowTextAligned(0,datas2[49 + numtt],nx,na,0);
                                                              nx+=165;
                                                              cb.ShowTextAligned(2,datas2[50 + numtt],nx,na,0);
                                                              na=na-(ilacon*0.8f);

                                                              nx=xmedia;
                                                              cb.ShowTextAligned(0,datas2[51 + numtt],nx,na,0);
                                                              nx+=535;
                                                              cb.ShowTextAligned(0,datas2[52 + numtt],nx,na,0);
                                                              nx+=165;
                                                              cb.ShowTextAligned(2,datas2[53 + numtt],nx,na,0);
                                                              na=na-(ilacon*0.8f);

                                                              nx=xmedia;
                                                              cb.ShowTextAligned(0,datas2[54 + numtt],nx,na,0);
                                                              nx+=535;
                                                              cb.ShowTextAligned(0,datas2[55 + numtt],nx,na,0);
                                                              nx+=165;
                                                              cb.ShowTextAligned(2,datas2[56 + numtt],nx,na,0);
                                                              na=na-(ilacon*0.8f);

                                                              nx=xmedia;
                                                              nx+=535;
                                                              nx+=165;
                                                              cb.ShowTextAligned(2,datas2[57 + numtt],nx,na,0);
                                                              // A gap of 2 × 18.1 = 36.2 points, plus 10.5 more
                                                              // with tIp 1, comes before the second list. Entries
                                                              // 58 to 66 form three full rows, and 67, 68 and 69
                                                              // stand alone in the amount column.
                                                              na=na-(ilacon*2.0f);

                                                              if(tIp==1)
                                                                {
                                                                  na=na-10.5f;
                                                                }


                                                              nx=xmedia;
                                                              cb.ShowTextAligned(0,datas2[58 + numtt],nx,na,0);
                                                              nx+=535;
                                                              cb.ShowTextAligned(0,datas2[59 + numtt],nx,na,0);
                                                              nx+=165;
                                                              cb.ShowTextAligned(2,datas2[60 + numtt],nx,na,0);
                                                              na=na-(ilacon*0.8f);

                                                              nx=xmedia;
                                                              cb.ShowTextAligned(0,datas2[61 + numtt],nx,na,0);
                                                              nx+=535;
                                                              cb.ShowTextAligned(0,datas2[62 + numtt],nx,na,0);
                                                              nx+=165;
                                                              cb.ShowTextAligned(2,datas2[63 + numtt],nx,na,0);
                                                              na=na-(ilacon*0.8f);

                                                              nx=xmedia;
                                                              cb.ShowTextAligned(0,datas2[64 + numtt],nx,na,0);
                                                              nx+=535;
                                                              cb.ShowTextAligned(0,datas2[65 + numtt],nx,na,0);
                                                              nx+=165;
                                                              cb.ShowTextAligned(2,datas2[66 + numtt],nx,na,0);
                                                              na=na-(ilacon*0.8f);

                                                              nx=xmedia;
                                                              nx+=535;
                                                              nx+=165;
                                                              cb.ShowTextAligned(2,datas2[67 + numtt],nx,na,0);
                                                              na=na-(ilacon*0.8f);

                                                              nx=xmedia;
                                                              nx+=535;
                                                              nx+=165;
                                                              cb.ShowTextAligned(2,datas2[68 + numtt],nx,na,0);
                                                              na=na-(ilacon*0.8f);

                                                              nx=xmedia;
                                                              nx+=535;
                                                              nx+=165;
                                                              cb.ShowTextAligned(2,datas2[69 + numtt],nx,na,0);
                                                              // A drop of 4.4 × 18.1 = 79.64 points leads to the
                                                              // bottom table. Its widths replace entries 1 to 5 of
                                                              // the array, and entry 1 becomes 89 with tIp 1.
                                                              na=na-(ilacon*4.4f);

                                                              calculoseditar[1]=95;
                                                              calculoseditar[2]=67;
                                                              calculoseditar[3]=65;
                                                              calculoseditar[4]=68;
                                                              calculoseditar[5]=60;

                                                  if(tIp==1)
                                                  {
                                                          calculoseditar[1]=calculoseditar[1]-6;
                                                  }

                                                              // The bottom table is anchored at Fx-460. rrr, used
                                                              // earlier as a y value, now holds the x of the
                                                              // option marks at Fx-490, or Fx-492 with tIp 1.
                                                              xmedia=Fx-460;

                                                              rrr=Fx-490;

                                                              cb.EndText();

                                                              // The first mark sits 7 points above the row
                                                              // baseline, or 2 points with tIp 1. The second mark
                                                              // below uses the baseline itself.
                                                              auxes=na;

                                                                                                                        auxes+=7;

                                                              nx=xmedia;

                                                                                                     if(tIp==1)
                                                                                                     {
                                                                                                            auxes-=5;
                                                                                                            rrr-=2;
                                                                                                     }

                                                              // When flag 91 is "1", a filled 12×8 ellipse is
                                                              // drawn at (rrr, auxes). It is drawn after EndText
                                                              // and before BeginText, because paths cannot go
                                                              // inside a text object.
                                                              if(datas2[91 + numtt]=="1")
                                                                {
                                                                        cb.Ellipse(0+rrr,auxes,12+rrr,8+auxes);
                                                                        cb.SetColorFill(iTextSharp.text.Color.BLACK);
                                                                        cb.Fill();
                                                                        cb.Stroke();
                                                                }
                                                                cb.BeginText();
                                                                cb.SetFontAndSize(bf, 6);
                                                              // The row label is drawn in 6-point text. The font
                                                              // switches back to 8.5 for the amounts, which are
                                                              // right-aligned at xmedia plus 95, 162, 227 and 295
                                                              // (89, 156, 221 and 289 with tIp 1).
                                                              cb.ShowTextAligned(0,datas2[70 + numtt],nx,na,0);
                                                                cb.SetFontAndSize(bf, 8.5f);

                                                               nx+=calculoseditar[1];
                                                            cb.ShowTextAligned(2,datas2[71 + numtt],nx,na,0);
                                                               nx+=calculoseditar[2];
                                                            cb.ShowTextAligned(2,datas2[72 + numtt],nx,na,0);
                                                               nx+=calculoseditar[3];
                                                            cb.ShowTextAligned(2,datas2[73 + numtt],nx,na,0);
                                                               nx+=calculoseditar[4];
                                                            cb.ShowTextAligned(2,datas2[74 + numtt],nx,na,0);

                                                          // The second row is 0.9 × 18.1 = 16.29 points lower.
                                                          // Its mark uses flag 92.
                                                          na=na-(ilacon*0.9f);

                                                          nx=xmedia;

                                                          auxes=na;

                                                                                                        cb.EndText();
                                                                        if(datas2[92 + numtt]=="1")
                                                                        {
                                                                                cb.Ellipse(0+rrr,auxes,12+rrr,8+auxes);
                                                                cb.SetColorFill(iTextSharp.text.Color.BLACK);
                                                                cb.Fill();
                                                                cb.Stroke();
                                                                        }

                                                                                                        cb.BeginText();
                                                                        cb.SetFontAndSize(bf, 6);
                                                          cb.ShowTextAligned(0,datas2[75 + numtt],nx,na,0);
                                                                cb.SetFontAndSize(bf, 8.5f);

                                                               nx+=calculoseditar[1];
                                                            cb.ShowTextAligned(2,datas2[76 + numtt],nx,na,0);
                                                               nx+=calculoseditar[2];
                                                            cb.ShowTextAligned(2,datas2[77 + numtt],nx,na,0);
                                                               // Two widths are skipped and the sixth is stretched
                                                               // by 1.1 (60 × 1.1 = 66). So entry 78 ends at xmedia
                                                               // + 361 and entry 79 at xmedia + 427, with tIp 1
                                                               // shifting both 6 points left. Entries 80 and 81
                                                               // stack under entry 79.
                                                               nx+=calculoseditar[3];
                                                               nx+=calculoseditar[4];
                                                               nx+=(calculoseditar[5]*1.1f);
                                                            cb.ShowTextAligned(2,datas2[78 + numtt],nx,na,0);
                                                            nx+=(calculoseditar[5]*1.1f);
                                                            cb.ShowTextAligned(2,datas2[79 + numtt],nx,na,0);

                                                              na=na-(ilacon*0.8f);

                                                              cb.ShowTextAligned(2,datas2[80 + numtt],nx,na,0);
                                                              na=na-(ilacon*0.8f);
                                                              cb.ShowTextAligned(2,datas2[81 + numtt],nx,na,0);


                                                              cb.SetFontAndSize(bf, 6);

                                              // The footer and watermark steps match page 17. The
                                              // company text is at y 52 here.
                                              cb.ShowTextAligned(2,cuser.Company,Fx-24,Fy-Fy+52,0);

                                              if(EfileConfirmado){

                                                  cb.SetFontAndSize(bf2, 17);
                                                  cb.ShowTextAligned(2,"RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE",Fx-300,Fy-352,90);
                                                  cb.SetFontAndSize(bf2, 10);
                                                  cb.ShowTextAligned(0,"NUMERO DE CONFIRMACION: " + Eileconfirmacionnum,40,6,0);

                                              }
                                              cb.EndText();

                                              if(Vercionestudiantyl)
                                              {
                                                datasalidasyactivado=true;
                                                cb.SetFontAndSize(bf2, 17);

                                                cb.BeginText();
                                                                cb.ShowTextAligned(2,"LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL",Fx-420,Fy-52,90);
                                                cb.ShowTextAligned(2,"LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL",Fx-220,Fy-52,90);

                                                                cb.EndText();


                                              }



                                              if(datasalidasyactivado==false)
                                              {
                                                cb.SetFontAndSize(bf, 170);

                                                cb.BeginText();
                                                                cb.ShowTextAligned(2,"VOID",Fx-20,Fy-352,0);
                                                                cb.EndText();
                                              }




                                              }

                                              }

                                              }

                                                // Works like the first section, over datas3, using
                                                // template page 19. Flags are read up to offset 122,
                                                // so datas3 must reach index 122 plus the matching
                                                // index.
                                                if(FF3==true)
                                                {
                                                      for(numtt=0;numtt<datas3.Length;numtt++)
                                                      {
                                                          if(dt.DSP==datas3[numtt])
                                                          {

                                                       auxesy=Fy;
                                                                                    auxes=Fy;
                                                                                      auxesx=Fx;
                                                       nx=Fx;
                                                       ny=Fy;
                                             ilacon=12.1f;

                                                       rrr=Fy;

                                                       nenf=Fx;
                                                           doc.NewPage();
                                                       iTextSharp.text.pdf.PdfImportedPage page = writer.GetImportedPage(reader, 19);

                                                       cb.AddTemplate(page, 0, 0);

                                                  // This page uses 9.5-point text. The header anchor
                                                  // is 680 points from the right edge and 41 below the
                                                  // top, or 38 with tIp 1.
                                                  cb.SetFontAndSize(bf, 9.5f);

                                                           auxesx=Fx-680;
                                                                          auxesy=Fy-41;
                                                                          cb.BeginText();

                                                                          if(tIp==1)
                                                                          {
                                                                            auxesy+=3.0f;
                                                                          }
                                                                          // The filer text starts empty and gets one word for
                                                                          // each of flags 120, 121 and 122 that equals "1". It
                                                                          // is drawn 17 points above the name line, and
                                                                          // nothing visible is drawn when no flag is set.
                                                                          string nun1;
                                                                          nun1="";
                                                                          if(datas3[120 + numtt]=="1")
                                                                          {
                                                                            nun1+=" Contribuyente";

                                                                          }

                                                                          if(datas3[121 + numtt]=="1")
                                                                          {
                                                                            nun1+=" Cónyuge";

                                                                          }

                                                                          if(datas3[122 + numtt]=="1")
                                                                          {
                                                                            nun1+=" Ambos";

                                                                          }

                                                                          cb.ShowTextAligned(0,nun1,auxesx,auxesy+17,0);




                                                                          // The name parts are drawn left-aligned at the
                                                                          // header anchor. heding[28] is placed 590 points
                                                                          // further right, at Fx-90.
                                                                          cb.ShowTextAligned(0,heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29] ,auxesx,auxesy,0);
                                                                          auxesx+=590;
                                                                          cb.ShowTextAligned(0,heding[28] ,auxesx,auxesy,0);
                                                                          // The row step is 18.1 points and the first table
                                                                          // row sits 112 points below the top.
                                                                          ilacon+=6;
                                                                          na=Fy-112;

                                                                          // With xmedia at Fx-765, the default widths put the
                                                                          // text cells at Fx-765, Fx-566 and Fx-488, and the
                                                                          // amount edges at Fx-328, Fx-227, Fx-123 and Fx-33.
                                                                          // With tIp 1 the widths become 215, 83, 160, 92 and
                                                                          // 91, so the text cells are at Fx-550 and Fx-467 and
                                                                          // the amounts end at Fx-307, Fx-215, Fx-124 and
                                                                          // Fx-34.
                                                                          calculoseditar[0]=199;
                                                                          calculoseditar[1]=78;
                                                                          calculoseditar[2]=160;
                                                                          calculoseditar[3]=101;
                                                                          calculoseditar[4]=104;
                                                                          calculoseditar[5]=90;
                                                                          calculoseditar[6]=67;
                                                                          calculoseditar[7]=67;
                                                                          calculoseditar[8]=67;
                                                                          if(tIp==1)
                                                                              {
                                                                                    calculoseditar[0]=calculoseditar[0]+16;
                                                                                    calculoseditar[1]=calculoseditar[1]+5;
                                                                                    calculoseditar[3]=calculoseditar[3]-9;
                                                                                    calculoseditar[4]=calculoseditar[4]-13;
                                                                              }
                                                                          xmedia=Fx-765;
                                                                          auxesx=xmedia;
                                                                          nx=auxesx;

                                                                          // Three rows read contiguous groups of seven entries
                                                                          // (1 to 7, 8 to 14, 15 to 21): three text cells,
                                                                          // then four right-aligned amounts, each row 18.1
                                                                          // points lower.
                                                                          cb.ShowTextAligned(0,datas3[1 + numtt],nx,na,0);
                                                                          nx+=calculoseditar[0];
                                                                          cb.ShowTextAligned(0,datas3[2 + numtt],nx,na,0);
                                                                          nx+=calculoseditar[1];
                                                                          cb.ShowTextAligned(0,datas3[3 + numtt],nx,na,0);
                                                                          nx+=calculoseditar[2];
                                                                          cb.ShowTextAligned(2,datas3[4 + numtt],nx,na,0);
                                                                          nx+=calculoseditar[3];
                                                                          cb.ShowTextAligned(2,datas3[5 + numtt],nx,na,0);
                                                                          nx+=calculoseditar[4];
                                                                          cb.ShowTextAligned(2,datas3[6 + numtt],nx,na,0);
                                                                          nx+=calculoseditar[5];
                                                                          cb.ShowTextAligned(2,datas3[7 + numtt],nx,na,0);




                                                                          na=na-ilacon;
                                                                          nx=auxesx;
                                                                          cb.ShowTextAligned(0,datas3[8 + numtt],nx,na,0);
                                                                          nx+=calculoseditar[0];
                                                                          cb.ShowTextAligned(0,datas3[9 + numtt],nx,na,0);
                                                                          nx+=calculoseditar[1];
                                                                          cb.ShowTextAligned(0,datas3[10 + numtt],nx,na,0);
                                                                          nx+=calculoseditar[2];
                                                                          cb.ShowTextAligned(2,datas3[11 + numtt],nx,na,0);
                                                                          nx+=calculoseditar[3];
                                                                          cb.ShowTextAligned(2,datas3[12 + numtt],nx,na,0);
                                                                          nx+=calculoseditar[4];
                                                                          cb.ShowTextAligned(2,datas3[13 + numtt],nx,na,0);
                                                                          nx+=calculoseditar[5];
                                                                          cb.ShowTextAligned(2,datas3[14 + numtt],nx,na,0);

                                                                          na=na-ilacon;
                                                                          nx=auxesx;
                                                                          cb.ShowTextAligned(0,datas3[15 + numtt],nx,na,0);
                                                                          nx+=calculoseditar[0];
                                                                          cb.ShowTextAligned(0,datas3[16 + numtt],nx,na,0);
                                                                          nx+=calculoseditar[1];
                                                                          cb.ShowTextAligned(0,datas3[17 + numtt],nx,na,0);
                                                                          nx+=calculoseditar[2];
                                                                          cb.ShowTextAligned(2,datas3[18 + numtt],nx,na,0);
                                                                          nx+=calculoseditar[3];
                                                                          cb.ShowTextAligned(2,datas3[19 + numtt],nx,na,0);
                                                                          nx+=calculoseditar[4];
                                                                          cb.ShowTextAligned(2,datas3[20 + numtt],nx,na,0);
                                                                          nx+=calculoseditar[5];
                                                                          cb.ShowTextAligned(2,datas3[21 + numtt],nx,na,0);

                                                                          // The totals row puts entries 22 to 25 under the
                                                                          // four amount columns, 0.9 × 18.1 = 16.29 points
                                                                          // lower. Entries 26 and 27 stack under the last
                                                                          // column. With tIp 1, entry 27 is raised 3 points.
                                                                          na=na-(ilacon*0.9f);
                                                                          nx=auxesx;
                                                                          nx+=calculoseditar[0];
                                                                          nx+=calculoseditar[1];
                                                                          nx+=calculoseditar[2];
                                                                          cb.ShowTextAligned(2,datas3[22 + numtt],nx,na,0);
                                                                          nx+=calculoseditar[3];
                                                                          cb.ShowTextAligned(2,datas3[23 + numtt],nx,na,0);
                                                                          nx+=calculoseditar[4];
                                                                          cb.ShowTextAligned(2,datas3[24 + numtt],nx,na,0);
                                                                          nx+=calculoseditar[5];
                                                                          cb.ShowTextAligned(2,datas3[25 + numtt],nx,na,0);


                                                                          na=na-(ilacon*1.0f);
                                                                          cb.ShowTextAligned(2,datas3[26 + numtt],nx,na,0);
                                                                          na=na-(ilacon*1.0f);
                                                                          if(tIp==1)
                                                                            {
                                                                              na+=3.0f;
                                                                            }
                                                                          cb.ShowTextAligned(2,datas3[27 + numtt],nx,na,0);

                                                                          // A gap of 5.3 × 18.1 = 95.93 points leads to the
                                                                          // second table. With tIp 1 it is raised 4 points.
                                                                          // The new widths place the cells at xmedia plus 0,
                                                                          // 180, 250, 422, 499, 579, 655 and 731.
                                                                          na=na-(ilacon*5.3f);

                                                                          calculoseditar[0]=180;
                                                                          calculoseditar[1]=70;
                                                                          calculoseditar[2]=172;
                                                                          calculoseditar[3]=77;
                                                                          calculoseditar[4]=80;
                                                                          calculoseditar[5]=76;
                                                                          calculoseditar[6]=76;
                                                                          calculoseditar[7]=77;
                                                                          calculoseditar[8]=100;
                                                                          if(tIp==1)
                                                                            {
                                                                              na+=4.0f;
                                                                            }


                                                                          // Each row of the second table draws three
                                                                          // left-aligned text cells, then an option mark, then
                                                                          // right-aligned amounts. The amounts of this first
                                                                          // row come from entries 79, 80, 31, 32 and 33 in
                                                                          // that order. auxesx still equals xmedia here.
                                                                          nx=auxesx;
                                                                          cb.ShowTextAligned(0,datas3[28 + numtt],nx,na,0);
                                                                          nx+=calculoseditar[0];
                                                                          cb.ShowTextAligned(0,datas3[29 + numtt],nx,na,0);
                                                                          nx+=calculoseditar[1];
                                                                          cb.ShowTextAligned(0,datas3[30 + numtt],nx,na,0);

                                                                          // The option marks of this table sit at Fx-430,
                                                                          // moved 2.5 points left with tIp 1. Their y is the
                                                                          // row baseline, so the 8-point-high ellipse rises
                                                                          // from the text baseline.
                                                                          auxesx=Fx-430;
                                                                          auxes=na;
                                                                          // Each row closes its text object before the mark
                                                                          // and reopens one afterwards. Removing these calls
                                                                          // would put path drawing inside a text object.
                                                                          cb.EndText();

                          if(tIp==1)
                          {
                              auxesx-=2.5f;
                          }

                                                                          // Flags 112 to 117 control the marks of the six rows
                                                                          // of this table, in row order. A mark is drawn only
                                                                          // for "1".
                                                                          if(datas3[112 + numtt]=="1")
                                                                          {
                                                                                  cb.Ellipse(0+auxesx,auxes,12+auxesx,8+auxes);
                                                                  cb.SetColorFill(iTextSharp.text.Color.BLACK);
                                                                  cb.Fill();
                                                                  cb.Stroke();
                                                                          }

                                                                          cb.BeginText();

                                                                          // nx continues from xmedia + 250, the third text
                                                                          // cell. Adding the widths yields amount edges at
                                                                          // xmedia + 422, 499, 579, 655 and 731, which are
                                                                          // Fx-343, Fx-266, Fx-186, Fx-110 and Fx-34.
                                                                          nx+=calculoseditar[2];
                                                                          cb.ShowTextAligned(2,datas3[79 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[3];
                                                                          cb.ShowTextAligned(2,datas3[80 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[4];
                                                                          cb.ShowTextAligned(2,datas3[31 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[5];
                                                                          cb.ShowTextAligned(2,datas3[32 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[6];
                                                                          cb.ShowTextAligned(2,datas3[33 + numtt],nx,na,0);



                                                                          na=na-(ilacon*0.9f);


                                                                          // Later rows restart from xmedia rather than auxesx,
                                                                          // because auxesx now holds the mark position. Both
                                                                          // values were Fx-765 when the table started.
                                                                          nx=xmedia;

                                                                          cb.ShowTextAligned(0,datas3[35 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[0];
                                                                          cb.ShowTextAligned(0,datas3[36 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[1];
                                                                          cb.ShowTextAligned(0,datas3[37 + numtt],nx,na,0);

                                                                          auxes=na;
                                                                          cb.EndText();

                                                                          if(datas3[113 + numtt]=="1")
                                                                          {
                                                                                  cb.Ellipse(0+auxesx,auxes,12+auxesx,8+auxes);
                                                                  cb.SetColorFill(iTextSharp.text.Color.BLACK);
                                                                  cb.Fill();
                                                                  cb.Stroke();
                                                                          }

                                                                          cb.BeginText();

                                                                            nx+=calculoseditar[2];
                                                                          cb.ShowTextAligned(2,datas3[81 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[3];
                                                                          cb.ShowTextAligned(2,datas3[82 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[4];
                                                                          cb.ShowTextAligned(2,datas3[38 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[5];
                                                                          cb.ShowTextAligned(2,datas3[39 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[6];
                                                                          cb.ShowTextAligned(2,datas3[40 + numtt],nx,na,0);
                                                                          nx+=calculoseditar[7];




                                                                          na=na-(ilacon*0.9f);

                                                                          nx=xmedia;

                                                                          cb.ShowTextAligned(0,datas3[42 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[0];
                                                                          cb.ShowTextAligned(0,datas3[43 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[1];
                                                                          cb.ShowTextAligned(0,datas3[44 + numtt],nx,na,0);

                                                                          auxes=na;

                                                                          cb.EndText();

                                                                          if(datas3[114 + numtt]=="1")
                                                                          {
                                                                                  cb.Ellipse(0+auxesx,auxes,12+auxesx,8+auxes);
                                                                  cb.SetColorFill(iTextSharp.text.Color.BLACK);
                                                                  cb.Fill();
                                                                  cb.Stroke();
                                                                          }

                                                                          cb.BeginText();

                                                                            nx+=calculoseditar[2];
                                                                          cb.ShowTextAligned(2,datas3[83 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[3];
                                                                          cb.ShowTextAligned(2,datas3[84 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[4];
                                                                          cb.ShowTextAligned(2,datas3[45 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[5];
                                                                          cb.ShowTextAligned(2,datas3[46 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[6];
                                                                          cb.ShowTextAligned(2,datas3[47 + numtt],nx,na,0);



                                                                          na=na-(ilacon*0.9f);

                                                                          nx=xmedia;

                                                                          cb.ShowTextAligned(0,datas3[49 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[0];
                                                                          cb.ShowTextAligned(0,datas3[50 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[1];
                                                                          cb.ShowTextAligned(0,datas3[51 + numtt],nx,na,0);

                                                                          auxes=na;

                                                                          cb.EndText();

                                                                          if(datas3[115 + numtt]=="1")
                                                                          {
                                                                                  cb.Ellipse(0+auxesx,auxes,12+auxesx,8+auxes);
                                                                  cb.SetColorFill(iTextSharp.text.Color.BLACK);
                                                                  cb.Fill();
                                                                  cb.Stroke();
                                                                          }

                                                                          cb.BeginText();

                                                                            nx+=calculoseditar[2];
                                                                          cb.ShowTextAligned(2,datas3[84 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[3];
                                                                          cb.ShowTextAligned(2,datas3[85 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[4];
                                                                          cb.ShowTextAligned(2,datas3[52 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[5];
                                                                          cb.ShowTextAligned(2,datas3[53 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[6];
                                                                          cb.ShowTextAligned(2,datas3[54 + numtt],nx,na,0);






                                                                          na=na-(ilacon*0.9f);

                                                                          nx=xmedia;

                                                                          cb.ShowTextAligned(0,datas3[56 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[0];
                                                                          cb.ShowTextAligned(0,datas3[57 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[1];
                                                                          cb.ShowTextAligned(0,datas3[58 + numtt],nx,na,0);

                                                                          auxes=na;

                                                                                          cb.EndText();


                                                                          if(datas3[116 + numtt]=="1")
                                                                          {
                                                                                  cb.Ellipse(0+auxesx,auxes,12+auxesx,8+auxes);
                                                                                  cb.SetColorFill(iTextSharp.text.Color.BLACK);
                                                                                  cb.Fill();
                                                                                  cb.Stroke();
                                                                          }

                                                                              cb.BeginText();

                                                                            nx+=calculoseditar[2];
                                                                          cb.ShowTextAligned(2,datas3[86 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[3];
                                                                          cb.ShowTextAligned(2,datas3[87 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[4];
                                                                          cb.ShowTextAligned(2,datas3[59 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[5];
                                                                          cb.ShowTextAligned(2,datas3[60 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[6];
                                                                          cb.ShowTextAligned(2,datas3[61 + numtt],nx,na,0);






                                                                          na=na-(ilacon*0.9f);

                                                                          nx=xmedia;

                                                                          // This row reads its text cells from entries 70, 69
                                                                          // and 68, in that order from left to right. Its
                                                                          // amounts come from 88, 89, 64, 65, 66 and 67.
                                                                          cb.ShowTextAligned(0,datas3[70 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[0];
                                                                          cb.ShowTextAligned(0,datas3[69 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[1];
                                                                          cb.ShowTextAligned(0,datas3[68 + numtt],nx,na,0);

                                                                          auxes=na;

                                                                          cb.EndText();

                                                                          if(datas3[117 + numtt]=="1")
                                                                          {
                                                                                  cb.Ellipse(0+auxesx,auxes,12+auxesx,8+auxes);
                                                                  cb.SetColorFill(iTextSharp.text.Color.BLACK);
                                                                  cb.Fill();
                                                                  cb.Stroke();
                                                                          }

                                                                          cb.BeginText();

                                                                            nx+=calculoseditar[2];
                                                                          cb.ShowTextAligned(2,datas3[88 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[3];
                                                                          cb.ShowTextAligned(2,datas3[89 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[4];
                                                                          cb.ShowTextAligned(2,datas3[64 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[5];
                                                                          cb.ShowTextAligned(2,datas3[65 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[6];
                                                                          cb.ShowTextAligned(2,datas3[66 + numtt],nx,na,0);
                                                                          nx+=calculoseditar[7];
                                                                          cb.ShowTextAligned(2,datas3[67 + numtt],nx,na,0);

                                                                          // The totals row fills the amount columns with
                                                                          // entries 101, 102, 63, 71 and 72. Entries 74, 75,
                                                                          // 77 and 78 then stack under the last column,
                                                                          // stepping 1.0, 0.81, 1.0 and 1.0 times 18.1 points.
                                                                          na=na-ilacon;

                                                                          nx=xmedia;
                                                                          nx+=calculoseditar[0];
                                                                          nx+=calculoseditar[1];
                                                                          nx+=calculoseditar[2];
                                                                          cb.ShowTextAligned(2,datas3[101 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[3];
                                                                          cb.ShowTextAligned(2,datas3[102 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[4];
                                                                          cb.ShowTextAligned(2,datas3[63 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[5];
                                                                          cb.ShowTextAligned(2,datas3[71 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[6];
                                                                          cb.ShowTextAligned(2,datas3[72 + numtt],nx,na,0);

                                                                          na=na-(ilacon*1.0f);
                                                                          cb.ShowTextAligned(2,datas3[74 + numtt],nx,na,0);
                                                                          na=na-(ilacon*0.81f);
                                                                          cb.ShowTextAligned(2,datas3[75 + numtt],nx,na,0);
                                                                          na=na-(ilacon*1.0f);
                                                                          cb.ShowTextAligned(2,datas3[77 + numtt],nx,na,0);
                                                                          na=na-(ilacon*1.0f);
                                                                          cb.ShowTextAligned(2,datas3[78 + numtt],nx,na,0);
                                                                                // A gap of 3.1 × 18.1 = 56.11 points comes before
                                                                                // the last two rows. With tIp 1 the gap shrinks by
                                                                                // 2.5. The new widths place a left-aligned text at
                                                                                // xmedia + 432 (Fx-333) and amounts ending at xmedia
                                                                                // + 575, 651 and 730.
                                                                                na=na-(ilacon*3.1f);

                                                                                calculoseditar[0]=174;
                                                                                calculoseditar[1]=60;
                                                                                calculoseditar[2]=170;
                                                                                calculoseditar[3]=28;
                                                                                calculoseditar[4]=143;
                                                                                calculoseditar[5]=76;
                                                                                calculoseditar[6]=79;
                                                                                calculoseditar[7]=76;

                                                                                if(tIp==1)
                                                                                    {
                                                                                        na+=2.5f;
                                                                                    }

                                                                          nx=xmedia;
                                                                          nx+=calculoseditar[0];

                                                                                                                    nx+=calculoseditar[1];


                                                                          // The mark of the first closing row sits at Fx-379,
                                                                          // or Fx-378 with tIp 1. Flag 118 controls it.
                                                                          auxesx=Fx-379;
                                                                          auxes=na;

                                     cb.EndText();

                                     if(tIp==1)
                                     {
                                       auxesx+=1;
                                     }
                                                                          if(datas3[118 + numtt]=="1")
                                                                          {
                                                                                  cb.Ellipse(0+auxesx,auxes,12+auxesx,8+auxes);
                                                                  cb.SetColorFill(iTextSharp.text.Color.BLACK);
                                                                  cb.Fill();
                                                                  cb.Stroke();
                                                                          }

                                                                          cb.BeginText();

                                                                            // nx moves from xmedia + 234 by 170 and 28 to reach
                                                                            // the left-aligned text at xmedia + 432. Entries 92,
                                                                            // 93 and 94 follow right-aligned.
                                                                            nx+=calculoseditar[2];
                                                                          nx+=calculoseditar[3];
                                                                          cb.ShowTextAligned(0,datas3[91 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[4];

                                                                             cb.ShowTextAligned(2,datas3[92 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[5];
                                                                          cb.ShowTextAligned(2,datas3[93 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[6];
                                                                          cb.ShowTextAligned(2,datas3[94 + numtt],nx,na,0);

                                                                          // The last row is 3 × 18.1 = 54.3 points lower. Its
                                                                          // mark is at Fx-379.5 and is controlled by flag 119.
                                                                          na=na-(ilacon*3);

                                                                          nx=xmedia;
                                                                          nx+=calculoseditar[0];

                                                                                                                    nx+=calculoseditar[1];
                                                                          auxesx=Fx-379.5f;
                                                                          auxes=na;
                                      cb.EndText();

                                      // With tIp 1 the row text moves 0.5 points up after the mark
                                      // position was saved, so only the text moves. Width 4 drops
                                      // to 141, which moves the amounts to xmedia + 573, 649 and
                                      // 728, and the mark moves to Fx-382.5.
                                      if(tIp==1)
                                      {
                                        na+=0.5f;
                                        calculoseditar[4]-=2;
                                        auxesx-=3;
                                      }
                                                                          if(datas3[119 + numtt]=="1")
                                                                          {
                                                                                  cb.Ellipse(0+auxesx,auxes,12+auxesx,8+auxes);
                                                                  cb.SetColorFill(iTextSharp.text.Color.BLACK);
                                                                  cb.Fill();
                                                                  cb.Stroke();
                                                                          }

                                                                          cb.BeginText();

                                                                            nx+=calculoseditar[2];
                                                                          nx+=calculoseditar[3];
                                                                          // The last row draws entry 55 as left-aligned text,
                                                                          // then 34, 41 and 48 as amounts. Entry 76 goes under
                                                                          // the last amount, 0.75 × 18.1 = 13.575 points
                                                                          // lower.
                                                                          cb.ShowTextAligned(0,datas3[55 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[4];
                                                                          cb.ShowTextAligned(2,datas3[34 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[5];
                                                                          cb.ShowTextAligned(2,datas3[41 + numtt],nx,na,0);
                                                                           nx+=calculoseditar[6];
                                                                          cb.ShowTextAligned(2,datas3[48 + numtt],nx,na,0);

                                                                          na=na-(ilacon*0.75f);

                                                                          cb.ShowTextAligned(2,datas3[76 + numtt],nx,na,0);

                                                                          cb.SetFontAndSize(bf, 6);
                                                                          // The company footer sits at y 12 on this page, or
                                                                          // 23 with tIp 1.
                                                                          auxesx=12;
                                                                          if(tIp==1)
                                                                          {
                                                                            auxesx+=11;
                                                                          }
                                              cb.ShowTextAligned(2,cuser.Company,Fx-24,Fy-Fy+auxesx,0);

                                              if(EfileConfirmado){

                                                  cb.SetFontAndSize(bf2, 17);
                                                  cb.ShowTextAligned(2,"RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE",Fx-300,Fy-352,90);
                                                  cb.SetFontAndSize(bf2, 10);
                                                  cb.ShowTextAligned(0,"NUMERO DE CONFIRMACION: " + Eileconfirmacionnum,40,6,0);

                                              }
                                              cb.EndText();

                                              na=na-(ilacon*3.1f);

                                              // Same student and VOID rule as the other sections.
                                              // Because the field stays set, a student page drawn
                                              // earlier in this call also suppresses VOID here.
                                              if(Vercionestudiantyl)
                                              {
                                                datasalidasyactivado=true;
                                                cb.SetFontAndSize(bf2, 17);

                                                cb.BeginText();
                                                                cb.ShowTextAligned(2,"LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL",Fx-420,Fy-52,90);
                                                cb.ShowTextAligned(2,"LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL",Fx-220,Fy-52,90);

                                                                cb.EndText();


                                              }



                                              if(datasalidasyactivado==false)
                                              {
                                                cb.SetFontAndSize(bf, 170);

                                                cb.BeginText();
                                                                cb.ShowTextAligned(2,"VOID",Fx-20,Fy-352,0);
                                                                cb.EndText();
                                              }






                                                          }


                                                      }


                                                }

                                          // Draws a single page from template page 7 when AnejoB2
                                          // is set. It does not depend on the datas arrays or on
                                          // dt.DSP, and all of its values come from the BNdatas
                                          // field, which must hold at least 49 entries.
                                          if(AnejoB2==true)
                                          {
                                                                  // Here the template is stamped before the cursors
                                                                  // are reset. That order is safe because the stamp
                                                                  // uses only 0,0.
                                                                  doc.NewPage(); iTextSharp.text.pdf.PdfImportedPage page = writer.GetImportedPage(reader, 7);

                                           cb.AddTemplate(page, 0, 0);

                                           auxesy=Fy;
                                                            auxes=Fy;
                                                             auxesx=Fx;
                                            nx=Fx;
                                            ny=Fy;
                                             ilacon=12.1f;

                                            rrr=Fy;

                                           nenf=Fx;

                                              // The header row is 82 points below the top. Its
                                              // cells are at absolute x positions 340, 370, 404,
                                              // 461, 491 and 531, in 6-point text. The 9-point
                                              // size set afterwards carries into the name line
                                              // below.
                                              rrr-=82;
                                                                                         nenf=340;
                                                                                                        cb.BeginText();
                                                                                         cb.SetFontAndSize(bf, 6);
                                                                          cb.ShowTextAligned(0,heding[12],nenf,rrr,0);

                                                                                                                nenf+=30;
                                                                                         cb.ShowTextAligned(0,heding[13],nenf,rrr,0);
                                                                                                                    nenf+=34;
                                                                              cb.ShowTextAligned(0,heding[14],nenf,rrr,0);
                                                                                                                nenf+=57;
                                                                              cb.ShowTextAligned(0,heding[21],nenf,rrr,0);
                                                                                                                nenf+=30;
                                                                              cb.ShowTextAligned(0,heding[16],nenf,rrr,0);
                                                                                                                nenf+=40;
                                                                              cb.ShowTextAligned(0,heding[15],nenf,rrr,0);

                                               cb.SetFontAndSize(bf, 9);
                                              cb.EndText();

                                                                            // Paints a white circle over part of the template
                                                                            // near the top left. With tIp 1 it starts at (50,
                                                                            // Fy-102) and is 55 points across; otherwise it
                                                                            // starts at (67, Fy-84) and is 45 points across.
                                                                            if(tIp==1)
                                                                            {
                                                                              auxesx=50;
                                                                              auxesy-=102;

                                                                cb.Ellipse(0+auxesx,auxesy,55+auxesx,55+auxesy);
                                                                cb.SetColorFill(iTextSharp.text.Color.WHITE);
                                                                cb.Fill();
                                                                cb.Stroke();
                                                                cb.SetColorFill(iTextSharp.text.Color.BLACK);
                                                                            }
                                                                            else
                                                                            {
                                                                              auxesx=67;
                                                                              auxesy-=84;

                                                                cb.Ellipse(0+auxesx,auxesy,45+auxesx,45+auxesy);
                                                                cb.SetColorFill(iTextSharp.text.Color.WHITE);
                                                                cb.Fill();
                                                                cb.Stroke();
                                                                cb.SetColorFill(iTextSharp.text.Color.BLACK);
                                                                            }
                                                                                                                auxesx=695;
                                                                                                                auxesy=3+104;

                                                                                // A white 20×15 rectangle at the absolute point
                                                                                // (695, 107) is painted over the template, followed
                                                                                // by a reset to black fill.
                                                                                cb.Rectangle(0+auxesx,auxesy,20,15);
                                                                                cb.SetColorFill(iTextSharp.text.Color.WHITE);
                                                                                cb.Fill();
                                                                                cb.Stroke();
                                                                                cb.SetColorFill(iTextSharp.text.Color.BLACK);

                                                                                // The name text starts 25 points left of the anchor,
                                                                                // at Fx-595, 108 points below the top. With tIp 1 it
                                                                                // is raised 0.7 × 12.1 = 8.47 points. heding[28] is
                                                                                // placed at Fx-140.
                                                                                auxesx=Fx-570;
                                                                                                    auxesy=Fy-108;

                                                                cb.BeginText();

                                                                if(tIp==1)
                                                                {
                                                                  auxesy+=ilacon*0.7f;
                                                                  auxesx-=0;
                                                                  ilacon+=0;
                                                                }



                                                                cb.ShowTextAligned(0,heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29],auxesx-25,auxesy,0);
                                                                auxesx+=430;
                                                                cb.ShowTextAligned(0,heding[28] ,auxesx,auxesy,0);
                                                                cb.SetFontAndSize(bf, 8.5f);

                                                              // These are column widths for this page, measured
                                                              // from the left edge. Summing them gives cell
                                                              // positions 25, 255, 344, 425, 505, 590, 675 and
                                                              // 760. The first cell is left-aligned and the others
                                                              // are right-aligned at those x values.
                                                              float bnwe1;
                                                              float bnwe2;

                                                              float bnwe3;
                                                              float bnwe4;
                                                              float bnwe5;
                                                              float bnwe6;
                                                              float bnwe7;
                                                              float bnwe8;


                                                              bnwe1=25;
                                                              bnwe2=230;
                                                              bnwe3=89;

                                                                bnwe4=81;

                                                              bnwe5=80;
                                                             bnwe6=85;
                                                            bnwe7=85;
                                                            bnwe8=85;
                                                            // The row spacing stays 12.1 here. The first row is
                                                            // at 490 - 5.1 × 12.1 = 428.29, and each following
                                                            // row drops 2.3 × 12.1 = 27.83, giving 400.46,
                                                            // 372.63, 344.8 and 316.97. The five rows read
                                                            // BNdatas 1 to 40 in groups of eight.
                                                            auxes=490;
                                                                auxes-=(ilacon*5.1f);
                                            cb.ShowTextAligned(0,BNdatas[1],bnwe1,auxes,0);
                                            cb.ShowTextAligned(2,BNdatas[2],bnwe1+bnwe2,auxes,0);
                                            cb.ShowTextAligned(2,BNdatas[3],bnwe1+bnwe2+bnwe3,auxes,0);
                                            cb.ShowTextAligned(2,BNdatas[4],bnwe1+bnwe2+bnwe3+bnwe4,auxes,0);
                                            cb.ShowTextAligned(2,BNdatas[5],bnwe1+bnwe2+bnwe3+bnwe4+bnwe5,auxes,0);
                                            cb.ShowTextAligned(2,BNdatas[6],bnwe1+bnwe2+bnwe3+bnwe4+bnwe5+bnwe6,auxes,0);
                                            cb.ShowTextAligned(2,BNdatas[7],bnwe1+bnwe2+bnwe3+bnwe4+bnwe5+bnwe6+bnwe7,auxes,0);
                                            cb.ShowTextAligned(2,BNdatas[8],bnwe1+bnwe2+bnwe3+bnwe4+bnwe5+bnwe6+bnwe7+bnwe8,auxes,0);

                                            auxes-=(ilacon*2.3f);

                                            cb.ShowTextAligned(0,BNdatas[9],bnwe1,auxes,0);
                                            cb.ShowTextAligned(2,BNdatas[10],bnwe1+bnwe2,auxes,0);
                                            cb.ShowTextAligned(2,BNdatas[11],bnwe1+bnwe2+bnwe3,auxes,0);
                                            cb.ShowTextAligned(2,BNdatas[12],bnwe1+bnwe2+bnwe3+bnwe4,auxes,0);
                                            cb.ShowTextAligned(2,BNdatas[13],bnwe1+bnwe2+bnwe3+bnwe4+bnwe5,auxes,0);
                                            cb.ShowTextAligned(2,BNdatas[14],bnwe1+bnwe2+bnwe3+bnwe4+bnwe5+bnwe6,auxes,0);
                                            cb.ShowTextAligned(2,BNdatas[15],bnwe1+bnwe2+bnwe3+bnwe4+bnwe5+bnwe6+bnwe7,auxes,0);
                                            cb.ShowTextAligned(2,BNdatas[16],bnwe1+bnwe2+bnwe3+bnwe4+bnwe5+bnwe6+bnwe7+bnwe8,auxes,0);

                                            auxes-=(ilacon*2.3f);

                                            cb.ShowTextAligned(0,BNdatas[17],bnwe1,auxes,0);
                                            cb.ShowTextAligned(2,BNdatas[18],bnwe1+bnwe2,auxes,0);
                                            cb.ShowTextAligned(2,BNdatas[19],bnwe1+bnwe2+bnwe3,auxes,0);
                                            cb.ShowTextAligned(2,BNdatas[20],bnwe1+bnwe2+bnwe3+bnwe4,auxes,0);
                                            cb.ShowTextAligned(2,BNdatas[21],bnwe1+bnwe2+bnwe3+bnwe4+bnwe5,auxes,0);
                                            cb.ShowTextAligned(2,BNdatas[22],bnwe1+bnwe2+bnwe3+bnwe4+bnwe5+bnwe6,auxes,0);
                                            cb.ShowTextAligned(2,BNdatas[23],bnwe1+bnwe2+bnwe3+bnwe4+bnwe5+bnwe6+bnwe7,auxes,0);
                                            cb.ShowTextAligned(2,BNdatas[24],bnwe1+bnwe2+bnwe3+bnwe4+bnwe5+bnwe6+bnwe7+bnwe8,auxes,0);

                                            auxes-=(ilacon*2.3f);
                                            cb.ShowTextAligned(0,BNdatas[25],bnwe1,auxes,0);
                                            cb.ShowTextAligned(2,BNdatas[26],bnwe1+bnwe2,auxes,0);
                                            cb.ShowTextAligned(2,BNdatas[27],bnwe1+bnwe2+bnwe3,auxes,0);
                                            cb.ShowTextAligned(2,BNdatas[28],bnwe1+bnwe2+bnwe3+bnwe4,auxes,0);
                                            cb.ShowTextAligned(2,BNdatas[29],bnwe1+bnwe2+bnwe3+bnwe4+bnwe5,auxes,0);
                                            cb.ShowTextAligned(2,BNdatas[30],bnwe1+bnwe2+bnwe3+bnwe4+bnwe5+bnwe6,auxes,0);
                                            cb.ShowTextAligned(2,BNdatas[31],bnwe1+bnwe2+bnwe3+bnwe4+bnwe5+bnwe6+bnwe7,auxes,0);
                                            cb.ShowTextAligned(2,BNdatas[32],bnwe1+bnwe2+bnwe3+bnwe4+bnwe5+bnwe6+bnwe7+bnwe8,auxes,0);

                                            auxes-=(ilacon*2.3f);
                                            cb.ShowTextAligned(0,BNdatas[33],bnwe1,auxes,0);
                                            cb.ShowTextAligned(2,BNdatas[34],bnwe1+bnwe2,auxes,0);
                                            cb.ShowTextAligned(2,BNdatas[35],bnwe1+bnwe2+bnwe3,auxes,0);
                                            cb.ShowTextAligned(2,BNdatas[36],bnwe1+bnwe2+bnwe3+bnwe4,auxes,0);
                                            cb.ShowTextAligned(2,BNdatas[37],bnwe1+bnwe2+bnwe3+bnwe4+bnwe5,auxes,0);
                                            cb.ShowTextAligned(2,BNdatas[38],bnwe1+bnwe2+bnwe3+bnwe4+bnwe5+bnwe6,auxes,0);
                                            cb.ShowTextAligned(2,BNdatas[39],bnwe1+bnwe2+bnwe3+bnwe4+bnwe5+bnwe6+bnwe7,auxes,0);
                                            cb.ShowTextAligned(2,BNdatas[40],bnwe1+bnwe2+bnwe3+bnwe4+bnwe5+bnwe6+bnwe7+bnwe8,auxes,0);

                                            auxes-=(ilacon*2.3f);
                                            // BNdatas[41] goes alone under the last column at x
                                            // 760, at y 289.14. The next gap is 3.2 × 12.1 = 38.72
                                            // points.
                                            cb.ShowTextAligned(2,BNdatas[41],bnwe1+bnwe2+bnwe3+bnwe4+bnwe5+bnwe6+bnwe7+bnwe8,auxes,0);

                                            auxes-=(ilacon*3.2f);

                                            // Subtracting bnwe8 (85) from the first width makes
                                            // the summed position 675 instead of 760. So BNdatas
                                            // 42 to 46 line up under the seventh column, at y
                                            // 250.42, 222.59, 194.76, 166.93 and 139.1.
                                            bnwe1-=bnwe8;

                                          cb.ShowTextAligned(2,BNdatas[42],bnwe1+bnwe2+bnwe3+bnwe4+bnwe5+bnwe6+bnwe7+bnwe8,auxes,0);

                                            auxes-=(ilacon*2.3f);

                                          cb.ShowTextAligned(2,BNdatas[43],bnwe1+bnwe2+bnwe3+bnwe4+bnwe5+bnwe6+bnwe7+bnwe8,auxes,0);

                                            auxes-=(ilacon*2.3f);

                                          cb.ShowTextAligned(2,BNdatas[44],bnwe1+bnwe2+bnwe3+bnwe4+bnwe5+bnwe6+bnwe7+bnwe8,auxes,0);

                                            auxes-=(ilacon*2.3f);

                                          cb.ShowTextAligned(2,BNdatas[45],bnwe1+bnwe2+bnwe3+bnwe4+bnwe5+bnwe6+bnwe7+bnwe8,auxes,0);

                                            auxes-=(ilacon*2.3f);

                                          cb.ShowTextAligned(2,BNdatas[46],bnwe1+bnwe2+bnwe3+bnwe4+bnwe5+bnwe6+bnwe7+bnwe8,auxes,0);

                                            auxes-=(ilacon*2.3f);

                                            // Adding bnwe8 back restores the sum to 760, so
                                            // BNdatas 47 and 48 return to the last column at y
                                            // 111.27 and 83.44.
                                            bnwe1+=bnwe8;

                                          cb.ShowTextAligned(2,BNdatas[47],bnwe1+bnwe2+bnwe3+bnwe4+bnwe5+bnwe6+bnwe7+bnwe8,auxes,0);

                                            auxes-=(ilacon*2.3f);

                                          cb.ShowTextAligned(2,BNdatas[48],bnwe1+bnwe2+bnwe3+bnwe4+bnwe5+bnwe6+bnwe7+bnwe8,auxes,0);





                                            cb.EndText();




                                                              auxesx=Fx-326.5f;
                                                              auxesy=Fy -514.0f;

                                                              if(tIp==1)
                                                              {
                                                                auxesy+=ilacon*0.45f;
                                                                auxesx-=35;
                                                                ilacon+=0;
                                                              }



                                                              cb.BeginText();
                                                              cb.SetFontAndSize(bf, 6);

                                                              // The company footer sits at y 45, 25 points from
                                                              // the right edge. Here the e-file, student and VOID
                                                              // texts are all drawn inside this one text object,
                                                              // with no extra BeginText or EndText calls.
                                                              cb.ShowTextAligned(2,cuser.Company,Fx-25,Fy-Fy+45,0);
                                                              if(EfileConfirmado){

                                                                  cb.SetFontAndSize(bf2, 17);
                                                                  cb.ShowTextAligned(2,"RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE",Fx-300,Fy-352,90);
                                                                  cb.SetFontAndSize(bf2, 10);
                                                                  cb.ShowTextAligned(0,"NUMERO DE CONFIRMACION: " + Eileconfirmacionnum,40,6,0);

                                                              }
                                                              if(Vercionestudiantyl)
                                                              {
                                                                datasalidasyactivado=true;
                                                                cb.SetFontAndSize(bf2, 17);
                                                                cb.ShowTextAligned(2,"LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL",Fx-420,Fy-52,90);
                                                                cb.ShowTextAligned(2,"LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL",Fx-220,Fy-52,90);
                                              }




                                                              if(datasalidasyactivado==false)
                                                                  {
                                                                      cb.SetFontAndSize(bf, 170);

                                                                      cb.ShowTextAligned(2,"VOID",Fx-20,Fy-352,0);
                                                                  }
                                                              cb.EndText();

                                          }

//----------------------FIN ANEJO B2------------------------



                doc.Close();

                // This is reached only after every enabled section has drawn and doc.Close has
                // written the file.
                regresar=true;
            }
            catch(System.Exception w)
            {
                 // Any exception from the steps above reaches this handler, for example a template
                 // page number beyond the template, an array index beyond its length, or a failure
                 // creating the output file. Its message is passed to trampa with code 1, and the
                 // method returns false.
                 automlib.Cautom cau=new automlib.Cautom();
                 cau.trampa(1,w.Message);
                 regresar=false;
                return regresar;
            }


            return regresar;
        }
    }
}
