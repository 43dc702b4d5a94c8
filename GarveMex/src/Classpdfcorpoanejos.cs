/*
 * Builds tax annex pages into an iTextSharp PDF. anejoE1 reads three record sets through
 * Cautom.BinRecordLector and sums an amount field over the records that match the given taxpayer,
 * record number and sequence. If any sum is positive, it stamps a summary page over page 18 of the
 * supplied reader and then passes each set with a positive sum to anejo18. anejo17 loads a
 * template PDF from the assembly's embedded resources and lays the matching records out as detail
 * rows, at most 15 per page, with per-page column sums. Both methods draw through the caller's
 * Document, PdfWriter and PdfContentByte, and read the partial class's shared flags (basio,
 * datasalidasyactivado, CKNOEFILE, Organisacionexenta) to decide blanking, watermarks and template
 * layout.
 */
using System;
using System.Reflection;
using System.Windows.Forms;
using TributaLib;
using iTextSharp.text;
using iTextSharp.text.pdf;

using automlib;
namespace GarveMex
{
	public partial class Classpdfcorpo
	{
        /// <summary>
        /// Reads heding at indexes 10, 12 to 16, 21, 37, 38 and 200, so heding needs at least 201
        /// entries. tIp 1 moves several header positions. The returned Document is the one passed
        /// in, or whatever anejo18 returns for it. The page size is always reset to psize before
        /// returning, whether or not any page was added.
        /// </summary>
        public Document anejoE1(string[] heding,Document document, PdfContentByte cb, Efiledataextra ef,PdfWriter writer, PdfReader reader,  int tIp,
                                 string contribullente,string numeroderecordenjklm, string numerosecuencia, Rectangle psize,int numerosecuenciaE)
		{
            // One Cautom instance does all record reading, amount parsing, number formatting and
            // error reporting for this call.
            Cautom c = new Cautom();
		    try
		    {
                
                 BaseFont bf11 = BaseFont.CreateFont(BaseFont.COURIER, BaseFont.CP1252, BaseFont.NOT_EMBEDDED);
                BaseFont bf12 = BaseFont.CreateFont(BaseFont.COURIER_BOLD, BaseFont.CP1252, BaseFont.NOT_EMBEDDED);
                // bf13 draws the header, the amounts and the draft watermarks. bfun1 (Courier,
                // CP1250) is used only for the electronic-filing stamp and the confirmation
                // number.
                BaseFont bf13 = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, BaseFont.NOT_EMBEDDED);
                BaseFont bfun1 = BaseFont.CreateFont(BaseFont.COURIER, BaseFont.CP1250, BaseFont.NOT_EMBEDDED);
                // Base for the draft watermark heights. 762 minus 652, 500, 400, 252 and 100
                // places the five lines at y 110, 262, 362, 510 and 662.
                float cachalos = 762f;

                // Slots 1 to 3 hold the sums of record sets 1 to 3, matching the digit in each
                // set's key. The other slots stay zero.
                long[] totalanejo18 = new long[10];
                bool documentosecontinuan = false;
                // Each set is looked up under clien plus a digit plus dt.AnejoE1 on Servidor. A
                // null result means the set is skipped and its sum stays zero.
                string[] cadena1 = c.BinRecordLector(clien + "1" + dt.AnejoE1, Servidor);
                string[] cadena2 = c.BinRecordLector(clien + "2" + dt.AnejoE1, Servidor);
                string[] cadena3 = c.BinRecordLector(clien + "3" + dt.AnejoE1, Servidor);

                if (cadena1 != null)
                {
                    // Any element equal to dt.DSP marks the start of a record, and its fields are
                    // read at fixed offsets from that marker: +8 amount, +11 record number, +12
                    // taxpayer, +13 sequence. A marker with fewer than 13 elements after it makes
                    // the index run past the array, and the catch block then returns the document
                    // unchanged.
                    for (int f = 0; f < cadena1.Length; f++)
                    {
                        if (cadena1[f] == dt.DSP)
                        {
                            // Counts how many of the three key fields match. Only a full match of
                            // all three adds the amount.
                            int forocontribuyente = 0;

                            if (contribullente == cadena1[f + 12])
                            {
                                forocontribuyente++;
                            }
                            if (numeroderecordenjklm == cadena1[f + 11])
                            {
                                forocontribuyente++;
                            }

                            if (numerosecuencia == cadena1[f + 13])
                            {
                                forocontribuyente++;
                            }

                            if (forocontribuyente == 3)
                            {
                                // Adds the amount parsed from field +8. For example, two matching
                                // records parsed as 1500 and 250 leave totalanejo18[1] at 1750.
                                totalanejo18[1] = totalanejo18[1] +
                                                  c.tranformacadealong(cadena1[f + 8]);
                            }
                        }
                    }
                }

                /////////// anejo 2
                ///

                if (cadena2 != null)
                {
                    // Same scan as for set 1, with results going to slot 2.
                    for (int f = 0; f < cadena2.Length; f++)
                    {
                        if (cadena2[f] == dt.DSP)
                        {
                            int forocontribuyente = 0;

                            if (contribullente == cadena2[f + 12])
                            {
                                forocontribuyente++;
                            }
                            if (numeroderecordenjklm == cadena2[f + 11])
                            {
                                forocontribuyente++;
                            }

                            if (numerosecuencia == cadena2[f + 13])
                            {
                                forocontribuyente++;
                            }

                            if (forocontribuyente == 3)
                            {
                                totalanejo18[2] = totalanejo18[2] +
                                                  c.tranformacadealong(cadena2[f + 8]);
                            }
                        }
                    }
                }



                ////////////////
                ///

                if (cadena3 != null)
                {
                    // Same scan again, with results going to slot 3.
                    for (int f = 0; f < cadena3.Length; f++)
                    {
                        if (cadena3[f] == dt.DSP)
                        {
                            int forocontribuyente = 0;

                            if (contribullente == cadena3[f + 12])
                            {
                                forocontribuyente++;
                            }
                            if (numeroderecordenjklm == cadena3[f + 11])
                            {
                                forocontribuyente++;
                            }

                            if (numerosecuencia == cadena3[f + 13])
                            {
                                forocontribuyente++;
                            }

                            if (forocontribuyente == 3)
                            {
                                totalanejo18[3] = totalanejo18[3] +
                                                  c.tranformacadealong(cadena3[f + 8]);
                            }
                        }
                    }
                }
                

                // A set triggers output only when its sum is strictly positive. A set whose
                // matching amounts add up to zero or less adds neither a line on the summary page
                // nor its detail pages.
                if (totalanejo18[1] > 0)
                {
                    documentosecontinuan = true;
                }

                if (totalanejo18[2] > 0)
                {
                    documentosecontinuan = true;
                }

                if (totalanejo18[3] > 0)
                {
                    documentosecontinuan = true;
                }

                if (documentosecontinuan)
                {
                    float p0 = 612f;
                    float p_ridodpo = 792f;
                    float posixc = 612f;
                    float posiy = 792f;

                    float sube = 12.1f;

                    float ypb = 792f;
                    float xpb = 612f;
                    // 1 nueva pagina

                    int pagdude = 18;
                    if (tIp == 1)
                    {
                        pagdude = 18;
                    }


                    {
                        // Starts a fresh page and draws page 18 of the caller's reader at the
                        // origin as the background. The reader must have at least 18 pages, and
                        // page 18 is used for both tIp values.
                        document.NewPage();
                        PdfImportedPage page2 = writer.GetImportedPage(reader, pagdude);


                        cb.AddTemplate(page2, 0f, 0f);

                        // Header row at y 713, with text walked from left to right. With tIp 0 the
                        // x positions are 239, 269, 313, 368, 393 and 441. With tIp 1 they are
                        // 248, 269, 304, 379, 395 and 434.
                        ypb = 713;
                        xpb = 239;
                        cb.BeginText();
                        cb.SetFontAndSize(bf13, 6);

                        if (tIp == 1)
                            xpb = xpb + 9;


                        string compara = "";

                        cb.ShowTextAligned(0, heding[12], xpb, ypb, 0);
                        xpb = xpb + 30;

                        if (tIp == 1)
                            xpb = xpb - 9;

                        compara = "enero";
                        compara = heding[13];
                        // basio blanks the starting period. heding[13] is shown otherwise.
                        if (basio) compara = "";
                        cb.ShowTextAligned(0, compara, xpb, ypb, 0);

                        xpb = xpb + 44;
                        if (tIp == 1)
                            xpb = xpb - 9;
                        cb.ShowTextAligned(0, heding[14], xpb, ypb, 0);

                        if (tIp == 1)
                            xpb = xpb + 20;

                        xpb = xpb + 55;
                        cb.ShowTextAligned(0, heding[21], xpb, ypb, 0);
                        if (tIp == 1)
                            xpb = xpb - 9;
                        xpb = xpb + 28;
                        compara = "diciembre";
                        // The ending period reads "diciembre" unless heding[38] or heding[200] is
                        // "1", in which case heding[16] is shown. basio blanks it in every case.
                        if (heding[38] == "1") compara = heding[16];
                        if (heding[200] == "1") compara = heding[16];
                        if (basio) compara = "";
                        cb.ShowTextAligned(0, compara, xpb - 3, ypb, 0);
                        xpb = xpb + 45;
                        if (tIp == 1)
                            xpb = xpb - 9;
                        cb.ShowTextAligned(0, heding[15], xpb, ypb, 0);
                        // The annex sequence number goes 100 points to the right of heding[15],
                        // for example at x 541 with tIp 0.
                        cb.ShowTextAligned(0, numerosecuenciaE.ToString(), xpb + 100, ypb, 0.0f);

                        // No font is set before the name line in the next text block, so that line
                        // is drawn with this 9-point bf13.
                        cb.SetFontAndSize(bf13, 9);

                        cb.EndText();

                        float dix2 = 612f;
                        float diy2 = 792f;
                        // For tIp 1 only, a white-filled ellipse spanning x 57 to 114 and y 689 to
                        // 749 is painted over that area of the template.
                        if (tIp == 1)
                        {
                            dix2 = 57;
                            diy2 = 689;
                            cb.Ellipse(0f + dix2, diy2, 57f + dix2, 60f + diy2);
                            cb.SetColorFill(Color.WHITE);
                            cb.Fill();
                            cb.Stroke();
                            cb.SetColorFill(Color.BLACK);

                        }

                        posixc = 42f;
                        posiy = 682f;

                        cb.BeginText();
                        int comaprita = 0;
                        if (tIp == 1)
                            posiy = posiy + 3;
                        // When heding[10] contains "000002", heding[37] is left out. heding[10] is
                        // still drawn 430 points to the right, at x 472.
                        if (heding[10].Contains("000002"))
                            comaprita = 2;
                        if (comaprita == 0)
                        {
                            cb.ShowTextAligned(0, heding[37],
                                                  posixc, posiy, 0);
                        }

                        posixc = posixc + 430;


                        cb.ShowTextAligned(0, heding[10],
                                              posixc, posiy, 0);



                        cb.SetFontAndSize(bf13, 7.5f);
                        // abajo

                        xpb = 605;
                        // Row step for the amount block: 12.1 + 7 = 19.1 points.
                        sube = sube + 7;

                        float ffffe = 32;

                        float ffffe1 = 175;
                        float ffffe2 = 125;
                        float ffffe3 = 95;
                        float ffffe4 = 15;
                        float ffffe5 = 130;

                        // Only xpb changes for tIp 1, moving from 605 to 610. The other column
                        // offsets get zero added.
                        if (tIp == 1)
                        {
                            xpb = xpb + 5;
                            ffffe1 = ffffe1 + 0;
                            ffffe2 = ffffe2 + 0;
                            ffffe3 = ffffe3 - 0;
                            ffffe4 = ffffe4 + 0;
                        }

                        long acum = totalanejo18[1];

                        p0 = ffffe;
                        cb.ShowTextAligned(0, "Ver Detalle 18",
                                              p0, xpb, 0);
                        p0 = p0 + ffffe1;
                        p0 = p0 + ffffe2;
                        p0 = p0 + ffffe3;
                        p0 = p0 + ffffe4;
                        p0 = p0 + ffffe5;
                        // The amount column edge is 32 + 175 + 125 + 95 + 15 + 130 = 572. Amounts
                        // are right-aligned (alignment 2) against it, and labels start at x 32.
                        posixc = p0;




                        p0 = ffffe;

                        // Each set's sum is printed twice: on its label row and again 5 row steps
                        // (95.5 points) lower. With tIp 0 the rows fall at y 605 and 509.5 for set
                        // 1, 467.48 and 371.98 for set 2, 324.23 and 228.73 for set 3, and 205.81
                        // for the grand total.
                        cb.ShowTextAligned(2, c.quitarcentabosSolamente(acum.ToString()),
                        posixc, xpb, 0);
                        xpb = xpb - sube * 5;

                        cb.ShowTextAligned(2, c.quitarcentabosSolamente(acum.ToString()),
                        posixc, xpb, 0);


                        xpb = xpb - sube * 2.2f;
                        cb.ShowTextAligned(0, "Ver Detalle 18",
                                             p0, xpb, 0);

                        acum = totalanejo18[2];
                        cb.ShowTextAligned(2, c.quitarcentabosSolamente(acum.ToString()),
                        posixc, xpb, 0);

                        xpb = xpb - sube * 5;
                        cb.ShowTextAligned(2, c.quitarcentabosSolamente(acum.ToString()),
                        posixc, xpb, 0);

                        xpb = xpb - sube * 2.5f;
                        cb.ShowTextAligned(0, "Ver Detalle 18",
                                            p0, xpb, 0);
                        acum = totalanejo18[3];
                        cb.ShowTextAligned(2, c.quitarcentabosSolamente(acum.ToString()),
                        posixc, xpb, 0);

                        xpb = xpb - sube * 5;
                        cb.ShowTextAligned(2, c.quitarcentabosSolamente(acum.ToString()),
                        posixc, xpb, 0);

                        xpb = xpb - sube * 1.2f;
                        // The grand total adds all three slots and is printed with plain ToString.
                        // The per-set lines go through quitarcentabosSolamente instead.
                        acum = totalanejo18[1];
                        acum = acum + totalanejo18[2];
                        acum = acum + totalanejo18[3];
                        cb.ShowTextAligned(2, acum.ToString(),
                        posixc, xpb, 0);

                        cb.SetFontAndSize(bf13, 6);


                        // Status 2 or 4 adds a stamp rotated 90 degrees at (300, 652) and the
                        // confirmation number near the bottom edge at (40, 6).
                        if (ef.EfileConfirmado == 2 || ef.EfileConfirmado == 4)
                        {
                            cb.SetFontAndSize(bfun1, 17);
                            cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 300, 652, 90f);
                            //CONFIRMATION NUMBER
                            cb.SetFontAndSize(bfun1, 10);
                            cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 40, 6, 0f);
                        }
                        // When datasalidasyactivado is false, five draft lines are drawn at the
                        // heights derived from cachalos.
                        if (datasalidasyactivado == false)
                        {
                            cb.SetFontAndSize(bf13, 15);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR"
                          , 500, cachalos - 652, 00);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR"
                          , 500, cachalos - 500, 00);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR"
                          , 500, cachalos - 400, 00);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR"
                          , 500, cachalos - 252, 00);
                            cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR"
                          , 500, cachalos - 100, 00);


                        }
                        // Status 0 or 4 gets the "requires electronic filing" watermark here. A
                        // status 4 page therefore carries both this watermark and the
                        // electronic-filing stamp.
                        if (datasalidasyactivado && CKNOEFILE == false)
                        {
                            if (ef.EfileConfirmado == 0 || ef.EfileConfirmado == 4)
                            {
                                cb.SetFontAndSize(bf13, 15);
                                cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA"
                              , 500, cachalos - 652, 00);
                                cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA"
                              , 500, cachalos - 500, 00);
                                cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA"
                              , 500, cachalos - 400, 00);
                                cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA"
                              , 500, cachalos - 252, 00);
                                cb.ShowTextAligned(2, "BORRADOR REQUIERE RADICACION ELECTRONICA"
                              , 500, cachalos - 100, 00);

                            }

                        }

                        cb.EndText();
                       
                        // Detail pages follow the summary page in set order 1, 2, 3. Each call
                        // gets its own record array and the matching digit as the type, and the
                        // document it returns replaces the local reference.
                        if (totalanejo18[1] > 0)
                            document = anejo18(heding,document, cb,ef, writer,tIp , contribullente,numeroderecordenjklm,numerosecuencia ,psize, cadena1,"1",numerosecuenciaE);

                        if (totalanejo18[2] > 0)
                            document = anejo18(heding, document, cb,ef, writer,tIp , contribullente,numeroderecordenjklm,numerosecuencia ,psize,  cadena2,"2",numerosecuenciaE);

                        if (totalanejo18[3] > 0)
                            document = anejo18(heding,  document, cb,ef, writer,tIp , contribullente,numeroderecordenjklm,numerosecuencia ,psize, cadena3,"3",numerosecuenciaE);
                    }


                }
                // Restores the caller's page size so that pages added after this method are not
                // sized like the annex templates.
                document.SetPageSize(psize);
		       
		        return document;
		    
		    }catch (Exception Exep)
			{
				// Any exception is reported through trampa with code 1. The document is returned
				// as it stands, possibly with a partly drawn page.
				c.trampa(1,Exep .Message +".errror  creando d1");
				return document;

			}
		}

    
        /// <summary>
        /// Draws detail pages for one record set. Records are selected by taxpayer and record
        /// number only, and the sequence field is not compared. tipodep "1" to "5" chooses which
        /// type box gets an X, and any other value marks no box. Nothing is drawn when no record
        /// matches.
        /// </summary>
        private Document anejo17(string[] heding, Document document, PdfContentByte cb, Efiledataextra ef, PdfWriter writer, int tIp, string contribullente,
            string numeroderecordenjklm, string numerosecuencia, Rectangle psize, string[] cadenadinamica1,string tipodep,int numerosecuenciaE)
		{
            Cautom c = new Cautom();

             try
             {
                 // The template PDF is read from this assembly's manifest resources, not from the
                 // caller's reader.
                 Assembly ensamblessd = Assembly.GetExecutingAssembly();


                 // Resource choice: the default template, the tIp 1 template instead, and the
                 // exempt-organization template overriding both when Organisacionexenta is set.
                 string reposi = "GarveMex.clasescorp.corpor.Plantillas16.pdf";
                 if (tIp == 1)
                         {
                             reposi = "GarveMex.clasescorp.corpor.Plantillaseng.pdf";
                        
                         }

                 if (Organisacionexenta)
                     reposi = "GarveMex.clasescorp.Inforganisacionexenta.4807OEOrganizaciónExentaPlantillas.pdf";

                 PdfReader reader = new PdfReader(ensamblessd.GetManifestResourceStream(reposi));



                 // Cursor into cadenadinamica1 that is kept across pages, so each page resumes
                 // scanning where the previous one stopped.
                 int renglondocum = 0;

                 bool repetir = false;

                 float posiy = 0;
                 float ympo = 0;
                 float valortem = 0;
                 int cantidadreg = 0;

                 // Row capacity of one page.
                 int paginadoanejo = 15;


                 // Counting pass that uses the same two-field match as the drawing loop. Its count
                 // only sets the page estimate p.
                 for (int f = 0; f < cadenadinamica1.Length; f++)
                 {
                     if (cadenadinamica1[f].ToString() == dt.DSP)
                     {
                         int forocontribuyente = 0;

                         if (contribullente == cadenadinamica1[f + 12])
                         {
                             forocontribuyente++;
                         }
                         if (numeroderecordenjklm == cadenadinamica1[f + 11])
                         {
                             forocontribuyente++;
                         }

                         if (forocontribuyente == 2)
                         {
                             cantidadreg++;
                         }
                     }
                 }


                 //////documento numero 2 paginado

                 int p = 1;
                 // Page estimate at 15 rows per page, with no cap: e.g. 40 records gives p = 3,
                 // and 100 records gives 7.
                 if (cantidadreg > 15)
                     p = 2;

                 if (cantidadreg > 30)
                     p = 3;

                 if (cantidadreg > 45)
                     p = 4;

                 if (cantidadreg > 60)
                     p = 5;

                 if (cantidadreg > 75)
                     p = 6;

                 if (cantidadreg > 90)
                     p = (cantidadreg + 14) / 15;

                 // Guard: with no matching record, no page is added and the document is returned
                 // as it was.
                 if (cantidadreg > 0)
                 {


                     // The exempt layout takes the size of page 16 of its template. Every other
                     // layout uses a 792 by 612 landscape rectangle.
                     if (Organisacionexenta)
                     {


                        

                         Rectangle plantilla2 = reader.GetPageSize(16);
                         document.SetPageSize(plantilla2);

                     }
                     else
                     {
                         Rectangle plantilla = new Rectangle(
                            0,
                            0,
                            792,
                            612
                        );
                         document.SetPageSize(plantilla);

                     }

                     float heighthojacotinu = 20;
                     float heitotalpnr = 780;
                     float sube17 = heighthojacotinu;
                     float lineform17 = heitotalpnr;

                     float interliner17 = 11;

                     float precisi0n17 = heitotalpnr;
                     float x17 = heighthojacotinu;

                     BaseFont bf8 = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, BaseFont.NOT_EMBEDDED);
                     float[] etapoderoso = new float[12];

                     BaseFont bf11 = BaseFont.CreateFont(BaseFont.COURIER, BaseFont.CP1252, BaseFont.NOT_EMBEDDED);
                     BaseFont bf12 = BaseFont.CreateFont(BaseFont.COURIER_BOLD, BaseFont.CP1252, BaseFont.NOT_EMBEDDED);
                     BaseFont bfun1 = BaseFont.CreateFont(BaseFont.HELVETICA, BaseFont.CP1252, BaseFont.NOT_EMBEDDED);



                     // Each pass adds one page holding up to 15 rows, and repetir decides whether
                     // another pass follows.
                     do
                     {


                         // The background is template page 15, or page 16 for the exempt layout.
                         // It is wrapped as an Image and added at the origin at 100 percent scale.
                         int paginar2 = 15;
                         if (Organisacionexenta)
                             paginar2 = 16;
                         document.NewPage();
                         Image img = Image.GetInstance(writer.GetImportedPage(reader, paginar2));

                         if (tIp == 1)
                         {
                             img.RotationDegrees = 0.0f;
                         }
                         else
                         {
                             img.RotationDegrees = 0.0f;
                         }
                         img.ScalePercent(100f);
                         img.SetAbsolutePosition(0, 0);
                         // Border value 15 combines the top, bottom, left and right flags, so the
                         // image gets a full 1-point frame.
                         img.Border = 15;
                         img.BorderWidth = 1f;

                         document.Add(img);

                         float pordondetepoestaelcirculito = 61;
                         float haltemporal12 = 522;

                         if (Organisacionexenta)
                         {
                             pordondetepoestaelcirculito = 86;
                             haltemporal12 = 422 + 173 + 00;
                         }
                         // White-filled ellipse over the template: x 61 to 121 and y 522 to 582
                         // normally, or x 86 to 146 and y 595 to 655 for the exempt layout.
                         cb.Ellipse(0f + pordondetepoestaelcirculito, haltemporal12, 60f + pordondetepoestaelcirculito, 60f + haltemporal12);
                         cb.SetColorFill(Color.WHITE);
                         cb.Fill();
                         cb.Stroke();
                         cb.SetColorFill(Color.BLACK);

                         cb.BeginText();

                         cb.SetFontAndSize(bf8, 6);

                         // Header row. Non-exempt with tIp 0 places text at x 315, 349, 411, 493,
                         // 545 and 593 at y 517. The exempt layout adds 60 to x and 74 to y, and
                         // tIp 1 applies its own offsets on top.
                         ympo = 517;
                          valortem = 299+16;

                          if (Organisacionexenta)
                          {
                              valortem = valortem + 60;
                              ympo = ympo + 74;
                          }


                         if (tIp == 1)
                         {
                             valortem = valortem + 16;
                         }

                         string compara = "";




                         cb.ShowTextAligned(0, heding[12], valortem, ympo, 0);
                         valortem = valortem + 34;
                         if (tIp == 1)
                             valortem = valortem - 7;

                         compara = heding[13];
                         cb.ShowTextAligned(0, compara, valortem, ympo, 0);

                         valortem = valortem + 62;
                         if (tIp == 1)
                             valortem = valortem - 14;
                         cb.ShowTextAligned(0, heding[14], valortem, ympo, 0);



                         valortem = valortem + 82;

                         if (tIp == 1)
                             valortem = valortem + 6;

                         cb.ShowTextAligned(0, heding[21], valortem, ympo, 0);
                         valortem = valortem + 55;
                         // heding[16] always replaces the "diciembre" default here, and basio
                         // blanks it.
                         compara = "diciembre";
                         compara = heding[16];
                         if (basio) compara = "";
                         cb.ShowTextAligned(0, compara, valortem - 3, ympo, 0);
                         valortem = valortem + 45;
                         cb.ShowTextAligned(0, heding[15], valortem, ympo, 0);

                         // The 9-point size carries into the next text block, where heding[37] is
                         // drawn.
                         cb.SetFontAndSize(bf8, 9);

                         cb.EndText();

                         // posiy is used as the x coordinate in this block and ympo as the y
                         // coordinate.
                         posiy = 155 + 10;
                         ympo = 498;


                         cb.BeginText();
                         if (Organisacionexenta)
                         {
                             posiy = posiy + 35;
                             ympo = ympo + 70;
                         }

                        
                         // When basio is set, the name, type boxes, rows and sums are all skipped.
                         // The cursor then never moves, so only p stops the page loop.
                         if (!basio)
                         {
                             cb.ShowTextAligned(0, heding[37],
                                                  posiy, ympo, 0);
                             ympo = ympo - 20;


                             cb.ShowTextAligned(0, heding[10],
                             posiy +30, ympo, 0);


                             cb.SetFontAndSize(bf8, 8);
                             ympo = 443;

                             int valx = 135;
                             posiy = 64;
                             
                             if (Organisacionexenta)
                             {
                                 valx = valx + 20;
                                 posiy = posiy + 16;
                                 ympo = ympo + 62;
                             }


                             // The X marks sit at x 64 and y 443, 427, 411, 395 and 378 for types
                             // "1" to "5". The exempt layout uses x 80 and adds 62 to y. The
                             // sequence number is printed on the same row at valx.
                             if (tipodep == "1")
                             {
                                 cb.ShowTextAligned(0, "X", posiy, ympo, 0);
                                 cb.ShowTextAligned(0, numerosecuenciaE.ToString(), valx, ympo, 0.0f);
                             }
                             ympo = ympo - 16;
                             if (tipodep == "2")
                             {
                                 cb.ShowTextAligned(0, "X", posiy, ympo, 0);
                                 cb.ShowTextAligned(0, numerosecuenciaE.ToString(), valx, ympo, 0.0f);
                             }
                             ympo = ympo - 16;
                             if (tipodep == "3")
                             {
                                 cb.ShowTextAligned(0, "X", posiy, ympo, 0);
                                 cb.ShowTextAligned(0, numerosecuenciaE.ToString(), valx, ympo, 0.0f);
                             }
                             ympo = ympo - 16;
                             if (tipodep == "4")
                             {
                                 cb.ShowTextAligned(0, "X", posiy, ympo, 0);
                                 cb.ShowTextAligned(0, numerosecuenciaE.ToString(), valx, ympo, 0.0f);
                             }
                             ympo = ympo - 17;
                             if (tipodep == "5")
                             {
                                 cb.ShowTextAligned(0, "X", posiy, ympo, 0);
                                 cb.ShowTextAligned(0, numerosecuenciaE.ToString(), valx, ympo, 0.0f);
                             }


                             cb.SetFontAndSize(bf8, 7);
                             ympo = 302;

                             interliner17 = 13.1f;
                           


                             // Right edges, or the left edge for column 0, of the six printed
                             // fields. The exempt layout widens each one and raises the first row
                             // by 34 points.
                             etapoderoso[0] = 66;
                             etapoderoso[1] = 250;
                             etapoderoso[2] = 380;
                             etapoderoso[3] = 495;
                             etapoderoso[4] = 585;
                             etapoderoso[5] = 752;
                             // These are declared inside the page pass, so the sums and row count
                             // restart on every page and the printed sums cover only that page's
                             // rows.
                             long sum1 = 0;
                             long sum2 = 0;
                             int total = 0;

                             if (Organisacionexenta)
                             {
                                 etapoderoso[0] = 66+13;
                                 etapoderoso[1] = 250+20;
                                 etapoderoso[2] = 380+40;
                                 etapoderoso[3] = 495+60;
                                 etapoderoso[4] = 585+75;
                                 etapoderoso[5] = 752+40;
                                 ympo = ympo + 34;
                             }



                             // renglondocum is updated before the break test. After a break it
                             // points at the marker that was not printed, and the next page starts
                             // by reading that record again.
                             for (int f = renglondocum; f < cadenadinamica1.Length; f++)
                             {
                                 renglondocum = f;
                                 if (cadenadinamica1[f].ToString() == dt.DSP)
                                 {
                                     // The page limit is checked only when a marker is reached.
                                     // After 15 rows, the next marker of any record, matching or
                                     // not, ends the page.
                                     if (total > paginadoanejo - 1)
                                     {
                                         break;
                                     }




                                     int forocontribuyente = 0;

                                     if (contribullente == cadenadinamica1[f + 12])
                                     {
                                         forocontribuyente++;
                                     }
                                     if (numeroderecordenjklm == cadenadinamica1[f + 11])
                                     {
                                         forocontribuyente++;
                                     }

                                     if (forocontribuyente == 2)
                                     {
                                         total++;
                                         // Field +1 is left-aligned and fields +3, +4, +6, +7 and
                                         // +8 are right-aligned. Fields +6 and +8 feed sum1 and
                                         // sum2. With a 13.1-point step, the 15th row lands at 302
                                         // − 14 × 13.1 = 118.6.
                                         cb.ShowTextAligned(0, cadenadinamica1[f + 1],
                                                             etapoderoso[0], ympo, 0);
                                         cb.ShowTextAligned(2, cadenadinamica1[f + 3].ToString(),
                                                             etapoderoso[1], ympo, 0);
                                         cb.ShowTextAligned(2, cadenadinamica1[f + 4].ToString(),
                                                             etapoderoso[2], ympo, 0);
                                         sum1 = sum1 + c.tranformacadealong(cadenadinamica1[f + 6].ToString());
                                         cb.ShowTextAligned(2, cadenadinamica1[f + 6].ToString(),
                                                             etapoderoso[3], ympo, 0);
                                         cb.ShowTextAligned(2, cadenadinamica1[f + 7],
                                                             etapoderoso[4], ympo, 0);
                                         cb.ShowTextAligned(2, cadenadinamica1[f + 8],
                                                             etapoderoso[5], ympo, 0);
                                         sum2 = sum2 + c.tranformacadealong(cadenadinamica1[f + 8].ToString());
                                         ympo = ympo - interliner17;




                                     }
                                 }
                             }


                             // The page sums are printed at y 95 under columns 3 and 5. This
                             // height does not shift for the exempt layout.
                             ympo = 95;

                             

                             cb.ShowTextAligned(2, sum1.ToString(),
                                     etapoderoso[3], ympo, 0);

                             cb.ShowTextAligned(2, sum2.ToString(),
                                    etapoderoso[5], ympo, 0);


                         }
                         cb.SetFontAndSize(bf8, 6);


                         // Status 2 or 4 adds a gray 12-point stamp rotated 90 degrees at x 360.
                         // The fill is set back to black before the confirmation number is drawn
                         // at (40, 20).
                         if (ef.EfileConfirmado == 2 || ef.EfileConfirmado == 4)
                         {
                             cb.SetColorFill(Color.GRAY);

                             cb.SetFontAndSize(bfun1, 12);
                             cb.ShowTextAligned(2, "RADICADO ELECTRONICAMENTE   RADICADO ELECTRONICAMENTE", 360, 652, 90f);

                             cb.SetColorFill(Color.BLACK);
                             cb.SetFontAndSize(bf8, 7);
                             //CONFIRMATION NUMBER
                             cb.ShowTextAligned(0, "NUMERO DE CONFIRMACION: " + ef.Eileconfirmacionnum, 40, 20, 0f);
                         }

                         // The draft watermarks here use fixed heights 652, 500, 400, 252 and 100,
                         // not offsets from cachalos.
                         if (datasalidasyactivado == false)
                         {
                             cb.SetFontAndSize(bf8, 15);
                             cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR"
                           , 500, 652, 00);
                             cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR"
                           , 500, 500, 00);
                             cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR"
                           , 500, 400, 00);
                             cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR"
                           , 500, 252, 00);
                             cb.ShowTextAligned(2, "BORRADOR        BORRADOR        BORRADOR"
                           , 500, 100, 00);


                         }
                         if (datasalidasyactivado && CKNOEFILE == false)
                         {
                             // Only status 0 gets the "requires electronic filing" watermark on
                             // detail pages, unlike the summary page, which also applies it to
                             // status 4.
                             if (ef.EfileConfirmado == 0)
                             {
                                 cb.SetFontAndSize(bf8, 15);
                                 cb.ShowTextAligned(2,

                                     "BORRADOR REQUIERE RADICACION ELECTRONICA"

                               , 500, 652, 00);
                                 cb.ShowTextAligned(2,

                           "BORRADOR REQUIERE RADICACION ELECTRONICA"
                               , 500, 500, 00);
                                 cb.ShowTextAligned(2,

                           "BORRADOR REQUIERE RADICACION ELECTRONICA"
                               , 500, 400, 00);
                                 cb.ShowTextAligned(2,

                           "BORRADOR REQUIERE RADICACION ELECTRONICA"
                               , 500, 252, 00);
                                 cb.ShowTextAligned(2,

                        "BORRADOR REQUIERE RADICACION ELECTRONICA"
                               , 500, 100, 00);

                             }

                         }
                         cb.EndText();
                         // Another page follows when the cursor stopped before the last element,
                         // which happens after a break. The loop also stops once p is zero or
                         // less. For example, 40 matching records break after rows 15 and 30, and
                         // the third page ends at the array end. Because p is tested before it is
                         // decremented, the loop runs at most p + 1 passes.
                         repetir = false;
                         if (renglondocum + 1 < cadenadinamica1.Length)
                         {
                             repetir = true;
                         }
                         if (p <= 0)
                             repetir = false;

                         p = p - 1;
                     }

                        
                     while (repetir);
                 }








             }
             catch (Exception Exep)
             {
                 // Errors are reported the same way as in anejoE1, and the document is returned
                 // with any pages already added.
                 c.trampa(1, Exep.Message + ".errror  creando d1");
                 return document;
             }
                     
            
			 // Normal exit returns the same Document instance the caller passed in.
			 return document;

	}

 
    }
}
