/*
 * Builds three sections of an XML document through a caller-supplied XmlWriter: ScheduleR1,
 * Statement12 and Statement13. Every method reads flat string arrays in which any element equal to
 * DSP starts a record, and the record's fields sit at fixed offsets after that element.
 * anejoR1futoro writes straight from its two arrays. The two statement methods first copy the
 * records whose slot 12 matches a key list into ArrayLists, one per source array, and then write
 * Details and column totals from those copies. Each method opens and closes its own elements, so
 * the writer must already stand where the section belongs. On an exception the elements opened so
 * far are left open.
 */
using System;
using System.Windows.Forms;
using System.Collections;
using System.Xml;
using System.Xml.Schema;



namespace Garmebex
{
   public partial class ClassXLMLConduct : automlib.Clasedata
    { 
      
      /// <summary>
      /// Writes one ScheduleR1 element. It holds a Detail for each record in datask, then a Detail
      /// for each record in dataseC, then a Part2Totals summed over both arrays. A dataseC record
      /// keeps each field exactly 300 slots further from its marker than a datask record does, so
      /// every read below chooses between offset n and n+300 by ss. Either array may be null; that
      /// pass then scans a small blank array and adds nothing.
      /// </summary>
      protected internal void anejoR1futoro( System.Xml.XmlWriter wlm, string[] datask, string[] dataseC)
      {
        try
         {
             
            // Only points at the array the current pass scans. Both passes replace it before the
            // first read, so its initial 400 slots are never used.
            string[] datasp = new string[400];
            // Chooses the offset set for the current pass: false reads the datask layout, true
            // adds 300 to every offset for the dataseC layout.
            bool ss = false;
            // Only slots 0 and 1 are used. They gather the offset 33 and offset 34 fields of every
            // record in both passes and are written once, at the end, as items 9 and 10.
            System.Int64[] totales = new Int64[10]; 
            wlm.WriteStartElement("ScheduleR1");
         
            string valor = "";
            string ty = "";

            // There are two passes in fixed order, datask first and then dataseC. All datask
            // Details therefore come before any dataseC Detail, and both passes feed the same
            // totals.
            for (int i = 0; i < 2; i++)
            {
                if (i == 0)
                {
                    if (datask != null)
                    {
                        // Set explicitly, so the first pass always uses the unshifted offsets.
                        ss = false;
                        datasp = datask;

                    }
                    else
                    {

                        // A null array is replaced by a two-slot array so the scan below always
                        // has an array to walk instead of a null.
                        datasp = new string[2];
                        datasp[0] = "";
                        datasp[1] = "";
                    }


                }
                if (i == 1)
                {
                    if (dataseC != null)
                    {
                        // ss becomes true only when dataseC is present. If it is null, ss keeps
                        // the false left by the first pass, but the blank array then gives the
                        // scan no fields to read.
                        ss = true;
                        datasp = dataseC;

                    }
                    else
                    {

                        datasp = new string[2];
                        datasp[0] = "";
                        datasp[1] = "";
                    }

                }

                // Walks every slot, not record by record. Any slot equal to DSP is taken as a
                // record start, and fields are read at fixed offsets from it. A datask marker
                // therefore needs at least 85 slots after it, because the highest offset is 84,
                // and a dataseC marker needs 385. A shorter array throws an index exception into
                // the catch below.
                for (int icount = 0; icount < datasp.Length; icount++)
                {



                    if (DSP == datasp[icount])
                    {

                        if (ss == true)
                        {
                            valor = datasp[icount + 130];
                        }
                        else
                        {
                            valor = datasp[icount + 100];
                        }


                        if (ss == true)
                        {
                            valor = datasp[icount + 302];
                        }
                        else
                        {
                            valor = datasp[icount + 2];
                        }



                       


                        // The Detail opened here is closed after R1_Item8. The two total fields
                        // are read only after it is closed, so they never appear inside a Detail.
                        wlm.WriteStartElement("Detail");

                        if (ss == true)
                        {
                            valor = datasp[icount + 376];
                        }
                        else
                        {
                            // Offset 76 (376) drives both R1_FormType and R1_YearType below, so
                            // the two elements always change together.
                            valor = datasp[icount + 76];
                        }



                        // Each record starts from no form type, so the last record's item 10 left
                        // in ty does not carry over.
                        ty = "";
                        // Trace for the form type: a dataseC record with "1" at +376 gives "K1",
                        // and with any other value gives "EC". A datask record with "1" at +76
                        // gives "K1"; otherwise the element is written empty.
                        if (ss == true)
                        {
                            ty = "EC"; 
                        }

                        if (valor == "1")
                        {
                            ty = "K1";
                        }

                        wlm.WriteElementString("R1_FormType", ty);

                     // Because ty is overwritten here, nothing from the form-type choice leaks in.
                     // Only an exact "1" at offset 76 (376) turns the default Calendar into
                     // Fiscal.
                     ty = "Calendar";
                        if (ss == true)
                        {
                            valor = datasp[icount + 376];
                        }
                        else
                        {
                            valor = datasp[icount + 76];
                        }

                        if (valor == "1")
                        {
                            ty = "Fiscal";
                        }


                        wlm.WriteElementString("R1_YearType", ty);



                        if (ss == true)
                        {
                            valor = datasp[icount + 377];
                        }
                        else
                        {
                            valor = datasp[icount + 77];
                        }

                        // Only the exact string "1" yields Yes. Every other value, blank included,
                        // yields No, so the element is always written.
                        if (valor == "1")
                        {
                            ty = "Yes";
                        }
                        else {
                            ty = "No";
                        }

                        wlm.WriteElementString("R1_OptionalTaxYN", ty );


                        if (ss == true)
                        {
                             valor = datasp[icount + 301];
                        }
                        else
                        {
                             valor = datasp[icount + 1];
                        }

                        wlm.WriteElementString("R1_Name", valor);


                        // This value is fixed for every Detail and is not read from the record.
                        wlm.WriteElementString("R1_IDType", "FEIN");



                        if (ss == true)
                        {
                            valor = datasp[icount + 302];
                        }
                        else
                        {
                            valor = datasp[icount + 2];
                        }

                       

                        // Only hyphens are removed, so "12-3456789" becomes "123456789". Spaces or
                        // other separators stay in the value.
                        wlm.WriteElementString("R1_ID", valor.Replace("-", "") );


                        if (ss == true)
                        {
                            valor = datasp[icount + 335];
                        }
                        else
                        {
                            valor = datasp[icount + 35];
                        }


                        // SharePct is the one field in this Detail passed to c.FormatDeciporc. The
                        // numeric items go through c.Formatint instead.
                        wlm.WriteElementString("R1_SharePct", c.FormatDeciporc(valor)    );



                        if (ss == true)
                        {
                            valor = datasp[icount + 303];
                        }
                        else
                        {
                            valor = datasp[icount + 3];
                        }

                        wlm.WriteElementString("R1_ControlNumber", c.Formatint(valor));


                        if (ss == true)
                        {
                            valor = datasp[icount + 304];
                        }
                        else
                        {
                            valor = datasp[icount + 4];
                        }
                        // The confirmation number is written exactly as stored, with no formatting
                        // call. The control number above does get one.
                        wlm.WriteElementString("R1_ConfirmationNumber", valor );




                        if (ss == true)
                        {
                            valor = datasp[icount + 381];
                        }
                        else
                        {
                            valor = datasp[icount + 81];
                        }

                        // The four gross and volume fields come from offsets 81 to 84 (381 to
                        // 384). These are the highest offsets read, and they set the minimum
                        // record length noted at the scan.
                        wlm.WriteElementString("R1_PartnershipGross", c.Formatint(valor));


                        if (ss == true)
                        {
                            valor = datasp[icount + 382];
                        }
                        else
                        {
                            valor = datasp[icount + 82];
                        }
                        wlm.WriteElementString("R1_PassThroughGross", c.Formatint( valor)    );



                        if (ss == true)
                        {
                            valor = datasp[icount + 383];
                        }
                        else
                        {
                            valor = datasp[icount + 83];
                        }
                        wlm.WriteElementString("R1_PartnershipVolume", c.Formatint(valor));


                        if (ss == true)
                        {
                            valor = datasp[icount + 384];
                        }
                        else
                        {
                            valor = datasp[icount + 84];
                        }
                        wlm.WriteElementString("R1_PassThroughVolume", c.Formatint(valor)   );



                        if (ss == true)
                        {
                            // From here on each item is passed straight to the writer without
                            // staging in valor. Item1 to Item2F use consecutive offsets 5 to 11
                            // (305 to 311).
                            wlm.WriteElementString("R1_Item1", c.Formatint(datasp[icount + 305])); 
                        }
                        else
                        {
                            wlm.WriteElementString("R1_Item1", c.Formatint(datasp[icount + 5]));
                        }




                        if (ss == true)
                        {
                            wlm.WriteElementString("R1_Item2A", c.Formatint(datasp[icount + 306]));
                        }
                        else
                        {
                            wlm.WriteElementString("R1_Item2A", c.Formatint(datasp[icount + 6]));
                        }


                        if (ss == true)
                        {
                            wlm.WriteElementString("R1_Item2B", c.Formatint(datasp[icount + 307]));
                        }
                        else
                        {
                            wlm.WriteElementString("R1_Item2B", c.Formatint(datasp[icount + 7]));
                        }


                        if (ss == true)
                        {
                            wlm.WriteElementString("R1_Item2C", c.Formatint(datasp[icount + 308]));
                        }
                        else
                        {
                            wlm.WriteElementString("R1_Item2C", c.Formatint(datasp[icount + 8]));
                        }


                        if (ss == true)
                        {
                            wlm.WriteElementString("R1_Item2D", c.Formatint(datasp[icount + 309]));
                        }
                        else
                        {
                            wlm.WriteElementString("R1_Item2D", c.Formatint(datasp[icount + 9]));
                        }



                        if (ss == true)
                        {
                            wlm.WriteElementString("R1_Item2E", c.Formatint(datasp[icount + 310]));
                        }
                        else
                        {
                            wlm.WriteElementString("R1_Item2E", c.Formatint(datasp[icount + 10]));
                        }


                        if (ss == true)
                        {
                            wlm.WriteElementString("R1_Item2F", c.Formatint(datasp[icount + 311]));
                        }
                        else
                        {
                            wlm.WriteElementString("R1_Item2F", c.Formatint(datasp[icount + 11]));
                        }





                        // Items 3A to 3J use offsets 13 to 22. Offset 12 is skipped here because
                        // R1_Item5D reads it.
                        if (ss == true)
                        {
                            wlm.WriteElementString("R1_Item3A", c.Formatint(datasp[icount + 313]));
                        }
                        else
                        {
                            wlm.WriteElementString("R1_Item3A", c.Formatint(datasp[icount + 13]));
                        }


                        if (ss == true)
                        {
                            wlm.WriteElementString("R1_Item3B", c.Formatint(datasp[icount + 314]));
                        }
                        else
                        {
                            wlm.WriteElementString("R1_Item3B", c.Formatint(datasp[icount + 14]));
                        }


                        if (ss == true)
                        {
                            wlm.WriteElementString("R1_Item3C", c.Formatint(datasp[icount + 315]));
                        }
                        else
                        {
                            wlm.WriteElementString("R1_Item3C", c.Formatint(datasp[icount + 15]));
                        }




                        if (ss == true)
                        {
                            wlm.WriteElementString("R1_Item3D", c.Formatint(datasp[icount + 316]));
                        }
                        else
                        {
                            wlm.WriteElementString("R1_Item3D", c.Formatint(datasp[icount + 16]));
                        }


                        if (ss == true)
                        {
                            wlm.WriteElementString("R1_Item3E", c.Formatint(datasp[icount + 317]));
                        }
                        else
                        {
                            wlm.WriteElementString("R1_Item3E", c.Formatint(datasp[icount + 17]));
                        }


                        if (ss == true)
                        {
                            wlm.WriteElementString("R1_Item3F", c.Formatint(datasp[icount + 318]));
                        }
                        else
                        {
                            wlm.WriteElementString("R1_Item3F", c.Formatint(datasp[icount + 18]));
                        }


                        if (ss == true)
                        {
                            wlm.WriteElementString("R1_Item3G", c.Formatint(datasp[icount + 319]));
                        }
                        else
                        {
                            wlm.WriteElementString("R1_Item3G", c.Formatint(datasp[icount + 19]));
                        }


                        if (ss == true)
                        {
                            wlm.WriteElementString("R1_Item3H", c.Formatint(datasp[icount + 320]));
                        }
                        else
                        {
                            wlm.WriteElementString("R1_Item3H", c.Formatint(datasp[icount + 20]));
                        }


                        if (ss == true)
                        {
                            wlm.WriteElementString("R1_Item3I", c.Formatint(datasp[icount + 321]));
                        }
                        else
                        {
                            wlm.WriteElementString("R1_Item3I", c.Formatint(datasp[icount + 21]));
                        }



                        if (ss == true)
                        {
                            wlm.WriteElementString("R1_Item3J", c.Formatint(datasp[icount + 322]));
                        }
                        else
                        {
                            wlm.WriteElementString("R1_Item3J", c.Formatint(datasp[icount + 22]));
                        }


                        // Item4 continues the run at offset 23, and Items 5A to 5C follow at 24 to
                        // 26.
                        if (ss == true)
                        {
                            wlm.WriteElementString("R1_Item4", c.Formatint(datasp[icount + 323]));
                        }
                        else
                        {
                            wlm.WriteElementString("R1_Item4", c.Formatint(datasp[icount + 23]));
                        }

                        if (ss == true)
                        {
                            wlm.WriteElementString("R1_Item5A", c.Formatint(datasp[icount + 324]));
                        }
                        else
                        {
                            wlm.WriteElementString("R1_Item5A", c.Formatint(datasp[icount + 24]));
                        }



                        if (ss == true)
                        {
                            wlm.WriteElementString("R1_Item5B", c.Formatint(datasp[icount + 325]));
                        }
                        else
                        {
                            wlm.WriteElementString("R1_Item5B", c.Formatint(datasp[icount + 25]));
                        }

                        if (ss == true)
                        {
                            wlm.WriteElementString("R1_Item5C", c.Formatint(datasp[icount + 326]));
                        }
                        else
                        {
                            wlm.WriteElementString("R1_Item5C", c.Formatint(datasp[icount + 26]));
                        }




                        // Item5D reads offset 12 (312), out of step with its neighbours. Element
                        // order and slot order differ here, so moving fields around needs care.
                        if (ss == true)
                        {
                            wlm.WriteElementString("R1_Item5D", c.Formatint(datasp[icount + 312]));
                        }
                        else
                        {
                            wlm.WriteElementString("R1_Item5D", c.Formatint(datasp[icount + 12]));
                        }


                        // Items 6A to 6D and 7A take offsets 27 to 31.
                        if (ss == true)
                        {
                            wlm.WriteElementString("R1_Item6A", c.Formatint(datasp[icount + 327]));
                        }
                        else
                        {
                            wlm.WriteElementString("R1_Item6A", c.Formatint(datasp[icount + 27]));
                        }



                        if (ss == true)
                        {
                            wlm.WriteElementString("R1_Item6B", c.Formatint(datasp[icount + 328]));
                        }
                        else
                        {
                            wlm.WriteElementString("R1_Item6B", c.Formatint(datasp[icount + 28]));
                        }



                        if (ss == true)
                        {
                            wlm.WriteElementString("R1_Item6C", c.Formatint(datasp[icount + 329]));
                        }
                        else
                        {
                            wlm.WriteElementString("R1_Item6C", c.Formatint(datasp[icount + 29]));
                        }



                        if (ss == true)
                        {
                            wlm.WriteElementString("R1_Item6D", c.Formatint(datasp[icount + 330]));
                        }
                        else
                        {
                            wlm.WriteElementString("R1_Item6D", c.Formatint(datasp[icount + 30]));
                        }



                        if (ss == true)
                        {
                            wlm.WriteElementString("R1_Item7A", c.Formatint(datasp[icount + 331]));
                        }
                        else
                        {
                            wlm.WriteElementString("R1_Item7A", c.Formatint(datasp[icount + 31]));
                        }


                        // Items 7B and 7C jump to offsets 68 and 69 (368 and 369). Offset 32 is
                        // used by Item8 below.
                        if (ss == true)
                        {
                            wlm.WriteElementString("R1_Item7B", c.Formatint(datasp[icount + 368]));
                        }
                        else
                        {
                            wlm.WriteElementString("R1_Item7B", c.Formatint(datasp[icount + 68]));
                        }


                        if (ss == true)
                        {
                            wlm.WriteElementString("R1_Item7C", c.Formatint(datasp[icount + 369]));
                        }
                        else
                        {
                            wlm.WriteElementString("R1_Item7C", c.Formatint(datasp[icount + 69]));
                        }



                        if (ss == true)
                        {
                            wlm.WriteElementString("R1_Item8", c.Formatint(datasp[icount + 332]));
                        }
                        else
                        {
                            wlm.WriteElementString("R1_Item8", c.Formatint(datasp[icount + 32]));
                        }




                        // Closes this record's Detail. The two fields read next belong only to
                        // Part2Totals.
                        wlm.WriteEndElement();





                        if (ss == true)
                        {
                            // ty is reused to hold raw field values for the totals. After this
                            // record it still holds the offset 34 value, which is why the form
                            // type resets it at the start of the next record.
                            ty = datasp[icount + 333];
                        }
                        else
                        {
                            ty = datasp[icount + 33];
                        }

                        // Running sums span both passes. Example: if one datask record gives 100
                        // and one dataseC record gives 250 here, R1_Item9 is built from 350.
                        totales[0] += c.tranformacadealong(ty);



                        if (ss == true)
                        {
                            ty = datasp[icount + 334];
                        }
                        else
                        {
                            ty = datasp[icount + 34];
                        }

                        // Same accumulation for the offset 34 field, later written as R1_Item10.
                        totales[1] += c.tranformacadealong(ty);




                    }


                }



            }

            


            // Written once after both passes, even when no record matched. Both items are then
            // built from the string "0".
            wlm.WriteStartElement("Part2Totals") ;
            wlm.WriteElementString("R1_Item9", c.Formatint(totales[0].ToString()));
            wlm.WriteElementString("R1_Item10", c.Formatint(totales[1].ToString()));

            wlm.WriteEndElement();
            // Closes the ScheduleR1 element opened at the top of the method.
            wlm.WriteEndElement();

            
         }//try
       catch (Exception y)
        {
            // Logged and passed on, so Guarda_condu reports the failure.
            c.trampa(1, y.Message);
            throw;
        }

     }//fin de metodo






      /// <summary>
      /// Writes a Statement12 element only when at least one record in the five arrays matches a
      /// key in listadeess. Each array stands for one category, numbered 1 to 5. Its matching
      /// records are copied into the list with the same number, stamped with that number and with
      /// esequence, and then written as Details. Column4 and Column6 totals are kept per category.
      /// </summary>
      protected internal void anejostatement12(System.Xml.XmlWriter wlm, string[] datasE, 
          string[] datasE2, string[] datasE3, string[] datasE4,
          string[] datasE5, string[] listadeess, int esequence)
      {
        try
         {
            string[] datasp = new string[100];
             // Set by the first match in any array and never reset. It alone decides whether
             // anything is written.
             bool ss = false;

            // list to list5 each hold 14-entry records: DSP, source fields 1 to 9, the category
            // number, esequence, the matched key and source field 13. The fixed length lets the
            // writing loops find each record by its leading DSP.
            System.Collections.ArrayList list = new System.Collections.ArrayList();
            System.Collections.ArrayList list2 = new System.Collections.ArrayList();
            System.Collections.ArrayList list3 = new System.Collections.ArrayList();
            System.Collections.ArrayList list4 = new System.Collections.ArrayList();
            System.Collections.ArrayList list5 = new System.Collections.ArrayList();
            System.Collections.ArrayList list6 = new System.Collections.ArrayList();



            // Records are gathered key by key, so output follows the order of listadeess. A key
            // listed twice copies its records twice, and a record whose slot 12 matches no key is
            // dropped.
            for (int g = 0; g < listadeess.Length; g++)
            {

               

                if (datasE != null)
                {
                    for (int icount = 0; icount < datasE.Length; icount++)
                    {

                        // The && stops before slot 12 is read unless a marker is found. A marker
                        // still needs 14 slots after its start, up to offset 13, or the copy
                        // throws.
                        if (DSP == datasE[icount] && datasE[12 + icount] == listadeess[g])
                        {

                            ss = true;

                            // Source slots 0 to 9 are copied in place. Source slots 10 and 11 are
                            // not copied; the category number and esequence take their places.
                            list.Add(DSP);
                            list.Add(datasE[1 + icount]);
                            list.Add(datasE[2 + icount]);
                            list.Add(datasE[3 + icount]);
                            list.Add(datasE[4 + icount]);
                            list.Add(datasE[5 + icount]);
                            list.Add(datasE[6 + icount]);
                            list.Add(datasE[7 + icount]);
                            list.Add(datasE[8 + icount]);
                            list.Add(datasE[9 + icount]);

                            // The category stamped here is what Stm12_Item1 shows. It also decides
                            // which total slot this record may feed.
                            list.Add("1");
                            // Every record from this call gets the same sequence value, whatever
                            // its key.
                            list.Add(esequence.ToString());

                            list.Add(datasE[12 + icount]);

                            list.Add(datasE[13 + icount]);



                        }


                    }//for

                }

                if (datasE2 != null)
                {
                    for (int icount = 0; icount < datasE2.Length; icount++)
                    {

                        if (DSP == datasE2[icount] && datasE2[12 + icount] == listadeess[g])
                        {

                            ss = true;

                            list2.Add(DSP);
                            list2.Add(datasE2[1 + icount]);
                            list2.Add(datasE2[2 + icount]);
                            list2.Add(datasE2[3 + icount]);
                            list2.Add(datasE2[4 + icount]);
                            list2.Add(datasE2[5 + icount]);
                            list2.Add(datasE2[6 + icount]);
                            list2.Add(datasE2[7 + icount]);
                            list2.Add(datasE2[8 + icount]);
                            list2.Add(datasE2[9 + icount]);
                            // Records from datasE2 carry category "2", and so on up to "5" for
                            // datasE5.
                            list2.Add("2");
                            list2.Add(esequence.ToString());
                            list2.Add(datasE2[12 + icount]);
                            list2.Add(datasE2[13 + icount]);



                        }


                    }//for

                }




                if (datasE3 != null)
                {
                    for (int icount = 0; icount < datasE3.Length; icount++)
                    {

                        if (DSP == datasE3[icount] && datasE3[12 + icount] == listadeess[g])
                        {

                            ss = true;

                            list3.Add(DSP);
                            list3.Add(datasE3[1 + icount]);
                            list3.Add(datasE3[2 + icount]);
                            list3.Add(datasE3[3 + icount]);
                            list3.Add(datasE3[4 + icount]);
                            list3.Add(datasE3[5 + icount]);
                            list3.Add(datasE3[6 + icount]);
                            list3.Add(datasE3[7 + icount]);
                            list3.Add(datasE3[8 + icount]);
                            list3.Add(datasE3[9 + icount]);
                            list3.Add("3");
                            list3.Add(esequence.ToString());
                            list3.Add(datasE3[12 + icount]);
                            list3.Add(datasE3[13 + icount]);



                        }


                    }//for

                }





                if (datasE4 != null)
                {
                    for (int icount = 0; icount < datasE4.Length; icount++)
                    {

                        if (DSP == datasE4[icount] && datasE4[12 + icount] == listadeess[g])
                        {

                            ss = true;

                            list4.Add(DSP);
                            list4.Add(datasE4[1 + icount]);
                            list4.Add(datasE4[2 + icount]);
                            list4.Add(datasE4[3 + icount]);
                            list4.Add(datasE4[4 + icount]);
                            list4.Add(datasE4[5 + icount]);
                            list4.Add(datasE4[6 + icount]);
                            list4.Add(datasE4[7 + icount]);
                            list4.Add(datasE4[8 + icount]);
                            list4.Add(datasE4[9 + icount]);
                            list4.Add("4");
                            list4.Add(esequence.ToString());
                            list4.Add(datasE4[12 + icount]);
                            list4.Add(datasE4[13 + icount]);



                        }


                    }//for

                }





                if (datasE5 != null)
                {
                    for (int icount = 0; icount < datasE5.Length; icount++)
                    {

                        if (DSP == datasE5[icount] && datasE5[12 + icount] == listadeess[g])
                        {

                            ss = true;

                            list5.Add(DSP);
                            list5.Add(datasE5[1 + icount]);
                            list5.Add(datasE5[2 + icount]);
                            list5.Add(datasE5[3 + icount]);
                            list5.Add(datasE5[4 + icount]);
                            list5.Add(datasE5[5 + icount]);
                            list5.Add(datasE5[6 + icount]);
                            list5.Add(datasE5[7 + icount]);
                            list5.Add(datasE5[8 + icount]);
                            list5.Add(datasE5[9 + icount]);
                            list5.Add("5");
                            list5.Add(esequence.ToString());
                            list5.Add(datasE5[12 + icount]);
                            list5.Add(datasE5[13 + icount]);



                        }


                    }//for

                }

            }//no de socios



            // When nothing matched, not even an empty Statement12 element is written. Statement13
            // behaves differently and is always written.
            if (ss)
            {


                // Both arrays are indexed by category 1 to 5. totalesD sums field 6 for Column4
                // and totales sums field 8 for Column6; slots 0 and 6 to 9 stay zero.
                System.Int64[] totales = new Int64[10];
                System.Int64[] totalesD = new Int64[10];
               
                string ty = "";


                wlm.WriteStartElement("Statement12");


                // Each record copied above begins with DSP, so markers fall every 14 entries and
                // icount lands on each record start.
                for (int icount = 0; icount < list.Count; icount++)
                {

                    if (DSP == list[icount].ToString())
                    {

                        wlm.WriteStartElement("Detail");

                        // Written as the raw stamped string, while anco below holds its converted
                        // value for the total checks.
                        wlm.WriteElementString("Stm12_Item1",list[10 + icount].ToString() ); 

                        int anco = c.tranformacadeainte(list[10 + icount].ToString());

                        wlm.WriteElementString("Stm12_Sequence",c.Formatint( list[11 + icount].ToString()));

                        // Only fields 1, 3, 4, 6, 7 and 8 are written. Fields 2, 5 and 9, the key
                        // and field 13 are carried in the list but not output.
                        wlm.WriteElementString("Stm12_TypeOfProperty", list[icount + 1].ToString()); 

                        ty = "";
                        ty = list[3 + icount].ToString();
                        // The acquisition date in slot 3 is passed to
                        // fc.fConviertedd_mm_YYaCCYY_MM_DDE with the fixed second argument "2025"
                        // before it is written.
                        ty = fc.fConviertedd_mm_YYaCCYY_MM_DDE(ty, "2025");

                        wlm.WriteElementString("Stm12_DateAcquired", ty); 

                        wlm.WriteElementString("Stm12_OriginalCost", c.Formatint( list[4 + icount].ToString()));


                        wlm.WriteElementString("Stm12_DepreciationClaimedPrevious", c.Formatint(  list[6 + icount].ToString()));

                        wlm.WriteElementString("Stm12_EstimatedUsefulLife", c.Formatint(list[7 + icount].ToString()));

                        wlm.WriteElementString("Stm12_DepreciationClaimedCurrent", c.Formatint(  list[8 + icount].ToString()));


                        // Totals grow only when anco equals this list's own category, 1 here.
                        // Example: a record with field 6 "1500" and field 8 "300" adds 1500 to
                        // totalesD[1] and 300 to totales[1].
                        if (anco == 1)
                        {
                            totalesD[1] += c.tranformacadealong(list[6 + icount].ToString());
                        }
                        if (anco == 1)
                        {
                            totales[1] += c.tranformacadealong(list[8 + icount].ToString());
                        }


                        wlm.WriteEndElement();



                    }



                }



                // Same Detail layout for category 2 records. They are all written after every
                // category 1 Detail, whatever their key order.
                for (int icount = 0; icount < list2.Count; icount++)
                {

                    if (DSP == list2[icount].ToString())
                    {

                        wlm.WriteStartElement("Detail");

                        wlm.WriteElementString("Stm12_Item1",list2[10 + icount].ToString() );


                        int anco = c.tranformacadeainte(list2[10 + icount].ToString());

                        wlm.WriteElementString("Stm12_Sequence",c.Formatint( list2[11 + icount].ToString()));

                        wlm.WriteElementString("Stm12_TypeOfProperty", list2[icount + 1].ToString()); 

                        ty = "";
                        ty = list2[3 + icount].ToString();
                        ty = fc.fConviertedd_mm_YYaCCYY_MM_DDE(ty, "2025");

                        wlm.WriteElementString("Stm12_DateAcquired", ty); 

                        wlm.WriteElementString("Stm12_OriginalCost", c.Formatint( list2[4 + icount].ToString()));


                        wlm.WriteElementString("Stm12_DepreciationClaimedPrevious", c.Formatint(  list2[6 + icount].ToString()));

                        wlm.WriteElementString("Stm12_EstimatedUsefulLife", c.Formatint(list2[7 + icount].ToString()));

                        wlm.WriteElementString("Stm12_DepreciationClaimedCurrent", c.Formatint(  list2[8 + icount].ToString())); 


                        // The check against 2 keeps these records out of the other categories'
                        // totals.
                        if (anco == 2)
                        {
                            totalesD[2] += c.tranformacadealong(list2[6 + icount].ToString());
                        }
                        if (anco == 2)
                        {
                            totales[2] += c.tranformacadealong(list2[8 + icount].ToString());
                        }



                        wlm.WriteEndElement();



                    }



                }


                // Category 3 records. Their sums land in slot 3 of both total arrays.
                for (int icount = 0; icount < list3.Count; icount++)
                {

                    if (DSP == list3[icount].ToString())
                    {

                        wlm.WriteStartElement("Detail");

                        wlm.WriteElementString("Stm12_Item1",list3[10 + icount].ToString() );


                        int anco = c.tranformacadeainte(list3[10 + icount].ToString());

                        wlm.WriteElementString("Stm12_Sequence",c.Formatint( list3[11 + icount].ToString()));

                        wlm.WriteElementString("Stm12_TypeOfProperty", list3[icount + 1].ToString()); 

                        ty = "";
                        ty = list3[3 + icount].ToString();
                        ty = fc.fConviertedd_mm_YYaCCYY_MM_DDE(ty, "2025");

                        wlm.WriteElementString("Stm12_DateAcquired", ty); 

                        wlm.WriteElementString("Stm12_OriginalCost", c.Formatint( list3[4 + icount].ToString()));


                        wlm.WriteElementString("Stm12_DepreciationClaimedPrevious", c.Formatint(  list3[6 + icount].ToString()));

                        wlm.WriteElementString("Stm12_EstimatedUsefulLife", c.Formatint(list3[7 + icount].ToString()));

                        wlm.WriteElementString("Stm12_DepreciationClaimedCurrent", c.Formatint(  list3[8 + icount].ToString())); 


                        if (anco == 3)
                        {
                            totalesD[3] += c.tranformacadealong(list3[6 + icount].ToString());
                        }
                        if (anco == 3)
                        {
                            totales[3] += c.tranformacadealong(list3[8 + icount].ToString());
                        }



                        wlm.WriteEndElement();



                    }



                }


                // Category 4 records. Their sums land in slot 4.
                for (int icount = 0; icount < list4.Count; icount++)
                {

                    if (DSP == list4[icount].ToString())
                    {

                        wlm.WriteStartElement("Detail");

                        wlm.WriteElementString("Stm12_Item1",list4[10 + icount].ToString() );


                        int anco = c.tranformacadeainte(list4[10 + icount].ToString());

                        wlm.WriteElementString("Stm12_Sequence",c.Formatint( list4[11 + icount].ToString()));

                        wlm.WriteElementString("Stm12_TypeOfProperty", list4[icount + 1].ToString()); 

                        ty = "";
                        ty = list4[3 + icount].ToString();
                        ty = fc.fConviertedd_mm_YYaCCYY_MM_DDE(ty, "2025");

                        wlm.WriteElementString("Stm12_DateAcquired", ty); 

                        wlm.WriteElementString("Stm12_OriginalCost", c.Formatint( list4[4 + icount].ToString()));


                        wlm.WriteElementString("Stm12_DepreciationClaimedPrevious", c.Formatint(  list4[6 + icount].ToString()));

                        wlm.WriteElementString("Stm12_EstimatedUsefulLife", c.Formatint(list4[7 + icount].ToString()));

                        wlm.WriteElementString("Stm12_DepreciationClaimedCurrent", c.Formatint(  list4[8 + icount].ToString())); 


                        if (anco == 4)
                        {
                            totalesD[4] += c.tranformacadealong(list4[6 + icount].ToString());
                        }
                        if (anco == 4)
                        {
                            totales[4] += c.tranformacadealong(list4[8 + icount].ToString());
                        }



                        wlm.WriteEndElement();



                    }



                }



                // Category 5 records. Their sums land in slot 5, the last category slot written to
                // Totals.
                for (int icount = 0; icount < list5.Count; icount++)
                {

                    if (DSP == list5[icount].ToString())
                    {

                        wlm.WriteStartElement("Detail");

                        wlm.WriteElementString("Stm12_Item1",list5[10 + icount].ToString() );


                        int anco = c.tranformacadeainte(list5[10 + icount].ToString());

                        wlm.WriteElementString("Stm12_Sequence",c.Formatint( list5[11 + icount].ToString()));

                        wlm.WriteElementString("Stm12_TypeOfProperty", list5[icount + 1].ToString()); 

                        ty = "";
                        ty = list5[3 + icount].ToString();
                        ty = fc.fConviertedd_mm_YYaCCYY_MM_DDE(ty, "2025");

                        wlm.WriteElementString("Stm12_DateAcquired", ty); 

                        wlm.WriteElementString("Stm12_OriginalCost", c.Formatint( list5[4 + icount].ToString()));


                        wlm.WriteElementString("Stm12_DepreciationClaimedPrevious", c.Formatint(  list5[6 + icount].ToString()));

                        wlm.WriteElementString("Stm12_EstimatedUsefulLife", c.Formatint(list5[7 + icount].ToString()));

                        wlm.WriteElementString("Stm12_DepreciationClaimedCurrent", c.Formatint(  list5[8 + icount].ToString())); 


                        if (anco == 5)
                        {
                            totalesD[5] += c.tranformacadealong(list5[6 + icount].ToString());
                        }
                        if (anco == 5)
                        {
                            totales[5] += c.tranformacadealong(list5[8 + icount].ToString());
                        }



                        wlm.WriteEndElement();



                    }



                }



                // A single Totals element follows every Detail. It holds Column4, then Column6.
                wlm.WriteStartElement("Totals"); 


                wlm.WriteStartElement("Column4");
                // Column4 gives each category's sum of field 6, DepreciationClaimedPrevious.
                // Total1 to Total5 line up with categories 1 to 5.
                wlm.WriteElementString("Stm12_Col4_Total1", c.Formatint(totalesD[1].ToString())); 




                wlm.WriteElementString("Stm12_Col4_Total2", c.Formatint(totalesD[2].ToString())); 



                wlm.WriteElementString("Stm12_Col4_Total3", c.Formatint(totalesD[3].ToString())); 



                wlm.WriteElementString("Stm12_Col4_Total4", c.Formatint(totalesD[4].ToString()));




                wlm.WriteElementString("Stm12_Col4_Total5", c.Formatint(totalesD[5].ToString()));
                wlm.WriteEndElement();



                wlm.WriteStartElement("Column6");
                // Column6 gives each category's sum of field 8, DepreciationClaimedCurrent, in the
                // same category order.
                wlm.WriteElementString("Stm12_Col6_Total1", c.Formatint(totales[1].ToString()));
                wlm.WriteElementString("Stm12_Col6_Total2", c.Formatint(totales[2].ToString()));
                wlm.WriteElementString("Stm12_Col6_Total3", c.Formatint(totales[3].ToString()));
                wlm.WriteElementString("Stm12_Col6_Total4", c.Formatint(totales[4].ToString())); 
                wlm.WriteElementString("Stm12_Col6_Total5", c.Formatint(totales[5].ToString()));
                wlm.WriteEndElement();



                // Closes Totals. The next end closes Statement12.
                wlm.WriteEndElement();



                wlm.WriteEndElement();



            }




         }//try
       catch (Exception y)
        {
            // Logged and passed on, so Guarda_condu reports the failure.
            c.trampa(1, y.Message);
            throw;
        }

     }//fin de metodo




      /// <summary>
      /// Writes a Statement13 element from three arrays, each given a fixed Item1 value of 1, 2 or
      /// 3. Records whose slot 12 matches a key in listae1e1 are copied with a sequence number
      /// taken from that key's position in the list. The Details follow array by array, then
      /// Column4 and Column6 totals per array. Unlike Statement12, the element is written even when
      /// no record matches.
      /// </summary>
      protected internal void anejostatement13(System.Xml.XmlWriter wlm, string[] datasE1,
           string[] datasE12, string[] datasE13,  string[] listae1e1)
      {
        try
         {
            string[] datasp = new string[100];
            

            System.Collections.ArrayList list = new System.Collections.ArrayList();
            System.Collections.ArrayList list2 = new System.Collections.ArrayList();
            System.Collections.ArrayList list3 = new System.Collections.ArrayList();

            // A 1-based position counter for the keys. Every record matching the key at position g
            // gets g+1 as its sequence. Example: for keys ["X","Y"], records matching Y get "2" in
            // all three arrays.
            int nume = 0;

            
            for (int g = 0; g < listae1e1.Length; g++)
            {
                    // Incremented before the scans, so the first key gets 1. It advances even for
                    // a key that matches nothing, so written sequence numbers can skip values.
                    nume = nume + 1;

                    if (datasE1 != null)
                    {
                        for (int icount = 0; icount < datasE1.Length; icount++)
                        {

                            if (DSP == datasE1[icount] && datasE1[12 + icount] == listae1e1[g])
                            {

                                // Each copy is 11 entries long: DSP, source fields 1 to 9, and the
                                // key's sequence number. The key and field 13 are not kept.
                                list.Add(DSP);
                                list.Add(datasE1[1 + icount]);
                                list.Add(datasE1[2 + icount]);
                                list.Add(datasE1[3 + icount]);
                                list.Add(datasE1[4 + icount]);
                                list.Add(datasE1[5 + icount]);
                                list.Add(datasE1[6 + icount]);
                                list.Add(datasE1[7 + icount]);
                                list.Add(datasE1[8 + icount]);
                                list.Add(datasE1[9 + icount]);

                                // The sequence number sits at slot 10, where the writer reads
                                // Stm13_Sequence.
                                list.Add(nume.ToString());



                            }


                        }//for

                    }

                    if (datasE12 != null)
                    {
                        for (int icount = 0; icount < datasE12.Length; icount++)
                        {

                            if (DSP == datasE12[icount] && datasE12[12 + icount] == listae1e1[g])
                            {

                                list2.Add(DSP);
                                list2.Add(datasE12[1 + icount]);
                                list2.Add(datasE12[2 + icount]);
                                list2.Add(datasE12[3 + icount]);
                                list2.Add(datasE12[4 + icount]);
                                list2.Add(datasE12[5 + icount]);
                                list2.Add(datasE12[6 + icount]);
                                list2.Add(datasE12[7 + icount]);
                                list2.Add(datasE12[8 + icount]);
                                list2.Add(datasE12[9 + icount]);
                                list2.Add(nume.ToString());



                            }


                        }//for

                    }




                    if (datasE13 != null)
                    {
                        for (int icount = 0; icount < datasE13.Length; icount++)
                        {

                            if (DSP == datasE13[icount] && datasE13[12 + icount] == listae1e1[g])
                            {

                                list3.Add(DSP);
                                list3.Add(datasE13[1 + icount]);
                                list3.Add(datasE13[2 + icount]);
                                list3.Add(datasE13[3 + icount]);
                                list3.Add(datasE13[4 + icount]);
                                list3.Add(datasE13[5 + icount]);
                                list3.Add(datasE13[6 + icount]);
                                list3.Add(datasE13[7 + icount]);
                                list3.Add(datasE13[8 + icount]);
                                list3.Add(datasE13[9 + icount]);
                                list3.Add(nume.ToString());



                            }


                        }//for

                    }


            }//no de elemntos



                // Slots 1 to 3 sum field 8 for arrays 1 to 3 (Column6), and slots 4 to 6 sum field
                // 6 for the same arrays (Column4).
                System.Int64[] totales = new Int64[10];
                string ty = "";


                // Opened with no check, so an empty match list still gives a Statement13
                // containing only Totals with every total built from "0".
                wlm.WriteStartElement("Statement13");


                for (int icount = 0; icount < list.Count; icount++)
                {

                    if (DSP == list[icount].ToString())
                    {

                        wlm.WriteStartElement("Detail");
                            // Item1 is a constant per source list, "1" for records from datasE1,
                            // and is not read from the data.
                            wlm.WriteElementString("Stm13_Item1", "1");
                        wlm.WriteElementString("Stm13_Sequence",c.Formatint( list[icount + 10].ToString()));

                        wlm.WriteElementString("Stm13_TypeOfProperty", list[icount + 1].ToString()); 

                        ty = "";
                        ty = list[3 + icount].ToString();
                        ty = fc.fConviertedd_mm_YYaCCYY_MM_DDE(ty, "2025");

                        wlm.WriteElementString("Stm13_DateAcquired", ty); 

                        wlm.WriteElementString("Stm13_OriginalCost", c.Formatint( list[4 + icount].ToString()));


                        wlm.WriteElementString("Stm13_DepreciationClaimedPrevious", c.Formatint(  list[6 + icount].ToString()));

                        wlm.WriteElementString("Stm13_EstimatedUsefulLife", c.Formatint(list[7 + icount].ToString()));

                        wlm.WriteElementString("Stm13_DepreciationClaimedCurrent", c.Formatint(  list[8 + icount].ToString()));


                            // Every record here adds to the totals; there is no category check as
                            // in Statement12. Field 8 goes to slot 1 for Column6 Total1.
                            totales[1] += c.tranformacadealong(list[8 + icount].ToString());


                        // Field 6 goes to slot 4, which Column4 Total1 reads.
                        totales[4] += c.tranformacadealong(list[6 + icount].ToString());


                        wlm.WriteEndElement();



                    }


                }



                for (int icount = 0; icount < list2.Count; icount++)
                {

                    if (DSP == list2[icount].ToString())
                    {

                        wlm.WriteStartElement("Detail");

                        // Records from datasE12 are labelled "2" and feed slots 2 and 5.
                        wlm.WriteElementString("Stm13_Item1", "2");
                        wlm.WriteElementString("Stm13_Sequence",c.Formatint(  list2[icount + 10].ToString()));

                        wlm.WriteElementString("Stm13_TypeOfProperty", list2[icount + 1].ToString()); 

                        ty = "";
                        ty = list2[3 + icount].ToString();
                        ty = fc.fConviertedd_mm_YYaCCYY_MM_DDE(ty, "2025");

                        wlm.WriteElementString("Stm13_DateAcquired", ty); 

                        wlm.WriteElementString("Stm13_OriginalCost", c.Formatint( list2[4 + icount].ToString()));


                        wlm.WriteElementString("Stm13_DepreciationClaimedPrevious", c.Formatint(  list2[6 + icount].ToString()));

                        wlm.WriteElementString("Stm13_EstimatedUsefulLife", c.Formatint(list2[7 + icount].ToString()));

                        wlm.WriteElementString("Stm13_DepreciationClaimedCurrent", c.Formatint(  list2[8 + icount].ToString()));


                        totales[2] += c.tranformacadealong(list2[8 + icount].ToString());


                        totales[5] += c.tranformacadealong(list2[6 + icount].ToString());


                        wlm.WriteEndElement();



                    }


                }

                for (int icount = 0; icount < list3.Count; icount++)
                {

                    if (DSP == list3[icount].ToString())
                    {

                        wlm.WriteStartElement("Detail");

                        // Records from datasE13 are labelled "3" and feed slots 3 and 6.
                        wlm.WriteElementString("Stm13_Item1", "3");
                        wlm.WriteElementString("Stm13_Sequence",c.Formatint(  list3[icount + 10].ToString()));

                        wlm.WriteElementString("Stm13_TypeOfProperty", list3[icount + 1].ToString()); 

                        ty = "";
                        ty = list3[3 + icount].ToString();
                        ty = fc.fConviertedd_mm_YYaCCYY_MM_DDE(ty, "2025");

                        wlm.WriteElementString("Stm13_DateAcquired", ty); 

                        wlm.WriteElementString("Stm13_OriginalCost", c.Formatint( list3[4 + icount].ToString()));


                        wlm.WriteElementString("Stm13_DepreciationClaimedPrevious", c.Formatint(  list3[6 + icount].ToString()));

                        wlm.WriteElementString("Stm13_EstimatedUsefulLife", c.Formatint(list3[7 + icount].ToString()));

                        wlm.WriteElementString("Stm13_DepreciationClaimedCurrent", c.Formatint(  list3[8 + icount].ToString()));


                        totales[3] += c.tranformacadealong(list3[8 + icount].ToString());


                        totales[6] += c.tranformacadealong(list3[6 + icount].ToString());


                        wlm.WriteEndElement();



                    }


                }



                wlm.WriteStartElement("Totals"); 


                wlm.WriteStartElement("Column4");
                // Column4 reads slots 4, 5 and 6, the field 6 sums, for arrays 1, 2 and 3 in that
                // order.
                wlm.WriteElementString("Stm13_Col4_Total1",  c.Formatint(totales[4].ToString())); 




                wlm.WriteElementString("Stm13_Col4_Total2", c.Formatint(totales[5].ToString())); 



                wlm.WriteElementString("Stm13_Col4_Total3", c.Formatint(totales[6].ToString())); 

                wlm.WriteEndElement();



                wlm.WriteStartElement("Column6");
                // Column6 reads slots 1, 2 and 3, the field 8 sums, for the same arrays.
                wlm.WriteElementString("Stm13_Col6_Total1", c.Formatint(totales[1].ToString()));
                wlm.WriteElementString("Stm13_Col6_Total2", c.Formatint(totales[2].ToString()));
                wlm.WriteElementString("Stm13_Col6_Total3", c.Formatint(totales[3].ToString()));

                wlm.WriteEndElement();



                // Closes Totals. The next end closes Statement13.
                wlm.WriteEndElement();



                wlm.WriteEndElement();



         }//try
       catch (Exception y)
        {
            // Logged and passed on, so Guarda_condu reports the failure.
            c.trampa(1, y.Message);
            throw;
        }

     }



    }
}
