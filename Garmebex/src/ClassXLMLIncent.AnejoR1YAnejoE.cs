/*
 * Writes three XML fragments to a caller-supplied XmlWriter from flat string arrays. In those
 * arrays, a record starts at any position whose value equals DSP, and its fields sit at fixed
 * distances from that position. anejoR1futoro writes ScheduleR1, with one Detail per record from
 * two arrays and then a Part2Totals block. anejosE sums two fields per record across six arrays,
 * filtered by listadeess, and writes ScheduleE; it then calls anejostatement17 so that
 * Statement17, with per-record details and totals, is nested inside the still-open ScheduleE. Each
 * method opens and closes its own elements, so the writer must already sit where these elements
 * belong.
 */
using System;
using System.Data.SqlClient;
using System.Drawing.Printing;
using System.Windows.Forms;
using automlib;
using Tribtipo2;
using System.Xml;

namespace Garmebex
{
    public partial class ClassXLMLIncent : Clasedata
    {

        /// <summary>
        /// Writes one ScheduleR1 element: a Detail for each record found in datask and then in
        /// dataseC, followed by Part2Totals, which holds sums of two per-record fields over both
        /// arrays. dataseC records use the datask field order shifted by 300 slots, so a field read
        /// at match+N in datask is read at match+300+N in dataseC. For example, R1_Name comes from
        /// match+1 in datask and from match+301 in dataseC. Errors are logged and rethrown to the
        /// caller.
        /// </summary>
        protected internal void anejoR1futoro( XmlWriter wlm,
                    string[] datask,
                    string[] dataseC
                     )
        {
            try
            {

                string[] data;
                data = new string[400];
                // Selects the offset set for the current pass: false reads fields at match+N, true
                // reads them at match+300+N.
                bool bessc = false;
                // Running sums for Part2Totals; only slots 0 and 1 are written below, from fields
                // 33 and 34 of every matched record.
                long[] totk = new long[10];

                // ScheduleR1 stays open across both passes, so every Detail and the closing
                // Part2Totals become its children.
                wlm.WriteStartElement("ScheduleR1");
                // totr holds the field read last and tk1sch the label being built; both are reused
                // for every element below.
                string totr = "";
                string tk1sch = "";
                // Two passes over the same body: pass 0 reads datask with base offsets, and pass 1
                // reads dataseC with offsets raised by 300.
                for (int i = 0; i < 2; i++)
                {
                    if (i == 0)
                    {
                        if (datask != null)
                        {
                            bessc = false;
                            data = datask;
                        }
                        else
                        {
                            // A null input is swapped for a two-entry array of empty strings, so
                            // the scan below still runs over a non-null array.
                            data = new string[2];
                            data[0] = "";
                            data[1] = "";
                        }
                    }
                    if (i == 1)
                    {
                        if (dataseC != null)
                        {
                            // Besides shifting offsets by 300, the second layout makes the form
                            // type default to EC instead of empty.
                            bessc = true;
                            data = dataseC;
                        }
                        else
                        {
                            data = new string[2];
                            data[0] = "";
                            data[1] = "";
                        }
                    }

                    // Every position is tested, so a record may start anywhere in the array. Once
                    // a position equals DSP, fields are read at fixed distances from it, so the
                    // array must reach at least match+100 for datask and match+384 for dataseC.
                    for (int ii1 = 0; ii1 < data.Length; ii1++)
                    {
                        if (DSP == data[ii1+0])
                        {

                            if (bessc)
                            {
                                totr = data[ii1 + 130];
                            }
                            else
                            {
                                totr = data[ii1 + 100];
                            }

                            if (bessc)
                            {
                                totr = data[ii1 + 302];
                            }
                            else
                            {
                                totr = data[ii1 + 2];
                            }

                            // Opens this record's Detail, which is closed after R1_Item8 and
                            // before the two totals are updated.
                            wlm.WriteStartElement("Detail");

                            if (bessc)
                            {
                                totr = data[ii1 + 376];
                            }
                            else
                            {
                                totr = data[ii1 + 76];
                            }
                            // The form type starts empty for datask records and as EC for dataseC
                            // records.
                            tk1sch = "";
                            if (bessc)
                            {
                                tk1sch = "EC";

                            }
                            // This test runs after the EC default, so "1" in field 76 (376) yields
                            // K1 in either array; with any other value, a dataseC record keeps EC.
                            if (totr == "1")
                            {

                                tk1sch = "K1";
                            }

                            wlm.WriteElementString("R1_FormType", tk1sch);
                            // The year type reads the same field 76 (376) as the form type, so "1"
                            // gives both K1 and Fiscal, and any other value gives Calendar.
                            tk1sch = "Calendar";
                            if (bessc)
                            {
                                totr = data[ii1 + 376];
                            }
                            else
                            {
                                totr = data[ii1 + 76];
                            }

                            if (totr == "1")
                            {

                                tk1sch = "Fiscal";
                            }
                            wlm.WriteElementString("R1_YearType", tk1sch);
                            // Only the exact string "1" in field 77 (377) gives Yes; anything
                            // else, including an empty entry, gives No.
                            if (bessc)
                            {
                                totr = data[ii1 + 377];
                            }
                            else
                            {
                                totr = data[ii1 + 77];
                            }

                            if (totr == "1")
                            {
                                tk1sch = "Yes";
                            }
                            else
                            {
                                tk1sch = "No";
                            }

                            wlm.WriteElementString("R1_OptionalTaxYN", tk1sch);

                            if (bessc)
                            {
                                totr = data[ii1 + 301];

                            }
                            else
                            {
                                totr = data[ii1 + 1];
                            }

                            wlm.WriteElementString("R1_Name", totr);
                            // The ID type is always the constant FEIN, whatever the record holds.
                            wlm.WriteElementString("R1_IDType", "FEIN");

                            if (bessc)
                            {
                                totr = data[ii1 + 302];

                            }
                            else
                            {
                                totr = data[ii1 + 2];
                            }

                            // Hyphens are stripped from field 2 (302) before writing, so
                            // 12-3456789 is written as 123456789.
                            wlm.WriteElementString("R1_ID", totr.Replace("-", ""));





                            if (bessc)
                            {

                                totr = data[ii1 + 335];
                            }
                            else
                            {
                                totr = data[ii1 + 35];
                            }

                            // The share percentage from field 35 (335) goes through
                            // c.FormatDeciporc; the control number and all amount elements below
                            // go through c.Formatint.
                            wlm.WriteElementString("R1_SharePct", c.FormatDeciporc(totr));

                            if (bessc)
                            {

                                totr = data[ii1 + 303];
                            }
                            else
                            {
                                totr = data[ii1 + 3];
                            }

                            wlm.WriteElementString("R1_ControlNumber", c.Formatint(totr));



                            if (bessc)
                            {

                                totr = data[ii1 + 304];
                            }
                            else
                            {
                                totr = data[ii1 + 4];
                            }

                            // The confirmation number from field 4 (304) is written exactly as
                            // stored, with no formatting call.
                            wlm.WriteElementString("R1_ConfirmationNumber", totr);
                            // Fields 81 to 84 (381 to 384) fill the partnership gross,
                            // pass-through gross, partnership volume and pass-through volume
                            // elements, in that order.
                            if (bessc)
                            {

                                totr = data[ii1 + 381];
                            }
                            else
                            {
                                totr = data[ii1 + 81];
                            }

                            wlm.WriteElementString("R1_PartnershipGross", c.Formatint(totr));
                            if (bessc)
                            {

                                totr = data[ii1 + 382];
                            }
                            else
                            {
                                totr = data[ii1 + 82];
                            }


                            wlm.WriteElementString("R1_PassThroughGross", c.Formatint(totr));



                            if (bessc)
                            {

                                totr = data[ii1 + 383];
                            }
                            else
                            {
                                totr = data[ii1 + 83];
                            }

                            wlm.WriteElementString("R1_PartnershipVolume", c.Formatint(totr));




                            if (bessc)
                            {
                                totr = data[ii1 + 384];
                            }
                            else
                            {
                                totr = data[ii1 + 84];
                            }
                            wlm.WriteElementString("R1_PassThroughVolume", c.Formatint(totr));


                            // Item1 and Items 2A to 2F take consecutive fields 5 to 11 (305 to
                            // 311).
                            if (bessc)
                            {

                                totr = data[ii1 + 305];
                            }
                            else
                            {
                                totr = data[ii1 + 5];
                            }

                            wlm.WriteElementString("R1_Item1", c.Formatint(totr));
                            if (bessc)
                            {

                                totr = data[ii1 + 306];
                            }
                            else
                            {
                                totr = data[ii1 + 6];
                            }

                            wlm.WriteElementString("R1_Item2A", c.Formatint(totr));

                            if (bessc)
                            {
                                totr = data[ii1 + 307];
                            }
                            else
                            {
                                totr = data[ii1 + 7];
                            }
                            wlm.WriteElementString("R1_Item2B", c.Formatint(totr));

                            if (bessc)
                            {

                                totr = data[ii1 + 308];
                            }
                            else
                            {
                                totr = data[ii1 + 8];
                            }

                            wlm.WriteElementString("R1_Item2C", c.Formatint(totr));



                            if (bessc)
                            {

                                totr = data[ii1 + 309];
                            }
                            else
                            {
                                totr = data[ii1 + 9];
                            }
                            wlm.WriteElementString("R1_Item2D", c.Formatint(totr));



                            if (bessc)
                            {

                                totr = data[ii1 + 310];
                            }
                            else
                            {
                                totr = data[ii1 + 10];
                            }
                            wlm.WriteElementString("R1_Item2E", c.Formatint(totr));



                            if (bessc)
                            {

                                totr = data[ii1 + 311];
                            }
                            else
                            {
                                totr = data[ii1 + 11];
                            }

                            wlm.WriteElementString("R1_Item2F", c.Formatint(totr));




                            // Items 3A to 3J take fields 13 to 22 (313 to 322), stepping over
                            // field 12, which feeds Item5D further down.
                            if (bessc)
                            {

                                totr = data[ii1 + 313];
                            }
                            else
                            {
                                totr = data[ii1 + 13];
                            }
                            wlm.WriteElementString("R1_Item3A", c.Formatint(totr));


                            if (bessc)
                            {

                                totr = data[ii1 + 314];
                            }
                            else
                            {
                                totr = data[ii1 + 14];
                            }
                            wlm.WriteElementString("R1_Item3B", c.Formatint(totr));


                            if (bessc)
                            {

                                totr = data[ii1 + 315];
                            }
                            else
                            {
                                totr = data[ii1 + 15];
                            }
                            wlm.WriteElementString("R1_Item3C", c.Formatint(totr));


                            if (bessc)
                            {

                                totr = data[ii1 + 316];
                            }
                            else
                            {
                                totr = data[ii1 + 16];
                            }
                            wlm.WriteElementString("R1_Item3D", c.Formatint(totr));

                            if (bessc)
                            {

                                totr = data[ii1 + 317];
                            }
                            else
                            {
                                totr = data[ii1 + 17];
                            }
                            wlm.WriteElementString("R1_Item3E", c.Formatint(totr));



                            if (bessc)
                            {

                                totr = data[ii1 + 318];
                            }
                            else
                            {
                                totr = data[ii1 + 18];
                            }
                            wlm.WriteElementString("R1_Item3F", c.Formatint(totr));



                            if (bessc)
                            {

                                totr = data[ii1 + 319];
                            }
                            else
                            {
                                totr = data[ii1 + 19];
                            }
                            wlm.WriteElementString("R1_Item3G", c.Formatint(totr));

                            if (bessc)
                            {

                                totr = data[ii1 + 320];
                            }
                            else
                            {
                                totr = data[ii1 + 20];
                            }
                            wlm.WriteElementString("R1_Item3H", c.Formatint(totr));


                            if (bessc)
                            {

                                totr = data[ii1 + 321];
                            }
                            else
                            {
                                totr = data[ii1 + 21];
                            }
                            wlm.WriteElementString("R1_Item3I", c.Formatint(totr));


                            if (bessc)
                            {

                                totr = data[ii1 + 322];
                            }
                            else
                            {
                                totr = data[ii1 + 22];
                            }
                            wlm.WriteElementString("R1_Item3J", c.Formatint(totr));


                            // Items 4, 5A, 5B and 5C take consecutive fields 23 to 26 (323 to
                            // 326).
                            if (bessc)
                            {

                                totr = data[ii1 + 323];
                            }
                            else
                            {
                                totr = data[ii1 + 23];
                            }
                            wlm.WriteElementString("R1_Item4", c.Formatint(totr));



                            if (bessc)
                            {

                                totr = data[ii1 + 324];
                            }
                            else
                            {
                                totr = data[ii1 + 24];
                            }
                            wlm.WriteElementString("R1_Item5A", c.Formatint(totr));


                            if (bessc)
                            {

                                totr = data[ii1 + 325];
                            }
                            else
                            {
                                totr = data[ii1 + 25];
                            }
                            wlm.WriteElementString("R1_Item5B", c.Formatint(totr));








                            if (bessc)
                            {

                                totr = data[ii1 + 326];
                            }
                            else
                            {
                                totr = data[ii1 + 26];
                            }
                            wlm.WriteElementString("R1_Item5C", c.Formatint(totr));


                            // Item5D comes from field 12 (312), out of sequence with its
                            // neighbours 5A to 5C.
                            if (bessc)
                            {

                                totr = data[ii1 + 312];
                            }
                            else
                            {
                                totr = data[ii1 + 12];
                            }
                            wlm.WriteElementString("R1_Item5D", c.Formatint(totr));


                            // Items 6A to 6D take fields 27 to 30 and Item7A takes field 31, each
                            // with the 300 shift for dataseC.
                            if (bessc)
                            {

                                totr = data[ii1 + 327];
                            }
                            else
                            {
                                totr = data[ii1 + 27];
                            }

                            wlm.WriteElementString("R1_Item6A", c.Formatint(totr));

                            if (bessc)
                            {

                                totr = data[ii1 + 328];
                            }
                            else
                            {
                                totr = data[ii1 + 28];
                            }

                            wlm.WriteElementString("R1_Item6B", c.Formatint(totr));


                            if (bessc)
                            {

                                totr = data[ii1 + 329];
                            }
                            else
                            {
                                totr = data[ii1 + 29];
                            }

                            wlm.WriteElementString("R1_Item6C", c.Formatint(totr));


                            if (bessc)
                            {

                                totr = data[ii1 + 330];
                            }
                            else
                            {
                                totr = data[ii1 + 30];
                            }
                            wlm.WriteElementString("R1_Item6D", c.Formatint(totr));


                            if (bessc)
                            {

                                totr = data[ii1 + 331];
                            }
                            else
                            {
                                totr = data[ii1 + 31];
                            }
                            wlm.WriteElementString("R1_Item7A", c.Formatint(totr));

                            // Items 7B and 7C jump to fields 68 and 69 (368, 369), and Item8 then
                            // returns to field 32 (332).
                            if (bessc)
                            {

                                totr = data[ii1 + 368];
                            }
                            else
                            {
                                totr = data[ii1 + 68];
                            }
                            wlm.WriteElementString("R1_Item7B", c.Formatint(totr));

                            if (bessc)
                            {

                                totr = data[ii1 + 369];
                            }
                            else
                            {
                                totr = data[ii1 + 69];
                            }
                            wlm.WriteElementString("R1_Item7C", c.Formatint(totr));


                            if (bessc)
                            {

                                totr = data[ii1 + 332];
                            }
                            else
                            {
                                totr = data[ii1 + 32];
                            }
                            wlm.WriteElementString("R1_Item8", c.Formatint(totr));

                            // Closes the Detail; fields 33 and 34 are not written per record but
                            // only summed into Part2Totals.
                            wlm.WriteEndElement();

                            if (bessc)
                            {
                                totr = data[ii1 + 333];
                            }
                            else
                            {
                                totr = data[ii1 + 33];
                            }
                            // Adds the value c.tranformacadealong returns for field 33 (333); both
                            // arrays feed the same sum. For example, results of 100 for a datask
                            // record and 50 for a dataseC record make R1_Item9 the formatted 150.
                            totk[0] +=  c.tranformacadealong(totr);
                            if (bessc)
                            {
                                totr = data[ii1 + 334];
                            }
                            else
                            {
                                totr = data[ii1 + 34];
                            }
                            // Field 34 (334) is summed the same way into the second slot, later
                            // written as R1_Item10.
                            totk[1] +=  c.tranformacadealong(totr);



                        }
                    }
                }




                // Part2Totals is written once after both passes, even when nothing matched, in
                // which case both items carry the formatted zero.
                wlm.WriteStartElement("Part2Totals");
                wlm.WriteElementString("R1_Item9", c.Formatint(totk[0].ToString()));
                wlm.WriteElementString("R1_Item10", c.Formatint( totk[1].ToString()));
                wlm.WriteEndElement();


                // Closes ScheduleR1, the element opened before the passes.
                wlm.WriteEndElement();

            }
            catch (Exception ex)
            {
                // The error is logged and passed on: ScheduleR1 and its Detail may be left open.
                c.trampa(1, "Error Anejo R1" + ex.Message.ToString());
                throw;
            }


        }







        /// <summary>
        /// Sums two fields per record across six arrays and, when any record matches both DSP and
        /// listadeess, writes a ScheduleE element with the column sums, their total and a nested
        /// Statement17. Arrays one to five share one layout: the key at match+12, the Column4
        /// amount at match+6 and the Column6 amount at match+8. The sixth array uses a short
        /// layout. Errors are logged and not rethrown.
        /// </summary>
        protected internal void anejosE(XmlWriter wlm,
         string[] datasE,
         string[] datasE2,
         string[] datasE3,
         string[] datasE4,
         string[] datasE5,
         string[] datasE6,
                  string listadeess, int esequence
                    )
        {
            try
            {
                // Slots 1 to 5 hold the Column4 sums of arrays one to five, and slot 6 holds the
                // sixth array's match+1 sum. Slots 7 to 12 hold the Column6 sums of arrays one to
                // six.
                long[] supertotR = new long[14];
                // Total of the Column6 sums, extended right after each array's scan.
                long totR = 0;
                int totkook = 0;
                // Set when any array has a record matching both DSP and listadeess; it alone
                // decides whether ScheduleE is written.
                bool entro = false;

                // A null array is skipped, adds nothing to its slots and leaves entro unchanged.
                if (datasE != null)
                {
                 // A record counts only when its start equals DSP and the entry twelve slots later
                 // equals listadeess, so records under other keys are left to calls made with
                 // those keys.
                 for (int ii1 = 0; ii1 < datasE.Length; ii1++)
                    {
                        if (DSP == datasE[ii1 + 0] && datasE[12 + ii1] == listadeess)
                        {
                            entro = true;

                            // For array one, match+6 adds into slot 1 for Column4 and match+8 adds
                            // into slot 7 for Column6.
                            supertotR[1] +=  c.tranformacadealong(datasE[6 + ii1]);

                            supertotR[7] +=  c.tranformacadealong(datasE[8 + ii1]);
                        }
                    }
                }

                // totR starts from array one's Column6 sum, and each later array's sum is added
                // right after its scan. For example, Column6 sums of 50, 30 and four zeros give an
                // E_Total of 80.
                totR = supertotR[7];

                if (datasE2 != null)
                {
                    for (int ii1 = 0; ii1 < datasE2.Length; ii1++)
                    {
                     if (DSP == datasE2[ii1 + 0] && datasE2[12 + ii1] == listadeess)
                        {
                            entro = true;

                            supertotR[2] +=  c.tranformacadealong(datasE2[6 + ii1]);

                            supertotR[8] +=  c.tranformacadealong(datasE2[8 + ii1]);
                        }
                    }
                }

                // Arrays three to five repeat the same scan with their own slot pairs: 3 and 9, 4
                // and 10, 5 and 11.
                totR += supertotR[8]; if (datasE3 != null)
                {
                 for (int ii1 = 0; ii1 < datasE3.Length; ii1++)
                    {
                     if (DSP == datasE3[ii1 + 0] && datasE3[12 + ii1] == listadeess)
                        {
                            entro = true;

                            supertotR[3] +=  c.tranformacadealong(datasE3[6 + ii1]);

                            supertotR[9] +=  c.tranformacadealong(datasE3[8 + ii1]);
                        }
                    }
                }

                totR += supertotR[9];
                if (datasE4 != null)
                {
                    for (int ii1 = 0; ii1 < datasE4.Length; ii1++)
                    {
                        if (DSP == datasE4[ii1 + 0] && datasE4[12 + ii1] == listadeess)
                        {
                            entro = true;

                            supertotR[4] +=  c.tranformacadealong(datasE4[6 + ii1]);

                            supertotR[10] +=  c.tranformacadealong(datasE4[8 + ii1]);
                        }
                    }
                }

                totR += supertotR[10];

                if (datasE5 != null)
                {
                    for (int ii1 = 0; ii1 < datasE5.Length; ii1++)
                    {
                        if (DSP == datasE5[ii1 + 0] && datasE5[12 + ii1] == listadeess)
                        {
                            entro = true;

                            supertotR[5] +=  c.tranformacadealong(datasE5[6 + ii1]);

                            supertotR[11] +=  c.tranformacadealong(datasE5[8 + ii1]);
                        }
                    }
                }

                totR += supertotR[11];

                if (datasE6 != null)
                {
                    for (int ii1 = 0; ii1 < datasE6.Length; ii1++)
                    {
                        // The sixth array has its own layout: the key at match+3, match+1 summed
                        // into slot 6 and match+2 summed into slot 12.
                        if (DSP == datasE6[ii1 + 0] && datasE6[3 + ii1] == listadeess)
                        {
                            entro = true;

                            supertotR[6] +=  c.tranformacadealong(datasE6[1 + ii1]);

                            supertotR[12] +=  c.tranformacadealong(datasE6[2 + ii1]);
                        }
                    }
                }
                totR += supertotR[12];


                // totkook becomes 1 exactly when entro is set, so the test below is equivalent to
                // testing entro.
                if (entro)
                {
                    totkook++;
                }





                if (totkook > 0)
                {

                    wlm.WriteStartElement("ScheduleE");
                    // E_Sequence carries the caller's esequence; the same number is stamped on
                    // every Statement17 record copied further down.
                    wlm.WriteElementString("E_Sequence", c.Formatint(esequence.ToString()));
                    // Column4 lists only arrays one to five; the sixth array's match+1 sum appears
                    // instead as the E_Vehicles attribute of E_Col6_ItemF.
                    wlm.WriteStartElement("Column4");
                    wlm.WriteElementString("E_Col4_ItemA", c.Formatint(supertotR[1].ToString()));
                    wlm.WriteElementString("E_Col4_ItemB", c.Formatint(supertotR[2].ToString()));
                    wlm.WriteElementString("E_Col4_ItemC", c.Formatint(supertotR[3].ToString()));
                    wlm.WriteElementString("E_Col4_ItemD", c.Formatint(supertotR[4].ToString()));
                    wlm.WriteElementString("E_Col4_ItemE", c.Formatint(supertotR[5].ToString()));

                    wlm.WriteEndElement();
                    wlm.WriteStartElement("Column6");
                    wlm.WriteElementString("E_Col6_ItemA", c.Formatint(supertotR[7].ToString()));
                    wlm.WriteElementString("E_Col6_ItemB", c.Formatint(supertotR[8].ToString()));
                    wlm.WriteElementString("E_Col6_ItemC", c.Formatint(supertotR[9].ToString()));
                    wlm.WriteElementString("E_Col6_ItemD", c.Formatint(supertotR[10].ToString()));
                    wlm.WriteElementString("E_Col6_ItemE", c.Formatint(supertotR[11].ToString()));

                    // E_Col6_ItemF is built from a start element, a value and an end element,
                    // rather than WriteElementString, so that it can carry an attribute.
                    wlm.WriteStartElement("E_Col6_ItemF");
                    // The attribute is added only when the sixth array's Column6 sum is positive.
                    // It must come before WriteValue, because XmlWriter accepts attributes only
                    // before an element's content.
                    if (supertotR[12] > 0)
                    {
                        wlm.WriteAttributeString("E_Vehicles", c.Formatint(supertotR[6].ToString()));
                    }
                    // The element text is supertotR[12], the same amount already included in totR.
                    wlm.WriteValue(c.Formatint(supertotR[12].ToString()));
                    wlm.WriteEndElement();


                    wlm.WriteEndElement();

                    // E_Total follows Column6 as its sibling and carries the sum of Column6 items
                    // A to F.
                    wlm.WriteElementString("E_Total", c.Formatint(totR.ToString()));





                    // Runs while ScheduleE is still open, so Statement17 becomes a child of
                    // ScheduleE after E_Total. Only the first five arrays are passed, with the
                    // same filter, so its details cover the records summed in items A to E of both
                    // columns.
                    anejostatement17(wlm,
               datasE,
               datasE2,
               datasE3,
               datasE4,
               datasE5,
               listadeess, esequence

               );





                    // Closes ScheduleE; this must follow the statement call so that Statement17
                    // stays nested inside it.
                    wlm.WriteEndElement();
                }
            }
            catch (Exception ex)
            {
                // The error is logged with c.trampa and not rethrown, so the caller continues, and
                // an element opened here may stay open on the writer.
                c.trampa(1, "Error Anejo e" + ex.Message.ToString());
            }
        }

        /// <summary>
        /// Copies every record of the five arrays that matches DSP and listadeess into one list per
        /// array, then writes a Statement17 element. Statement17 holds a Detail per copied record
        /// and per-array totals of the previous and current depreciation fields. Nothing is written
        /// when no array matches. Each copied record is fourteen entries long, and source slots 10
        /// and 11 are replaced by the array number and esequence.
        /// </summary>
        protected internal void anejostatement17(XmlWriter wlm,
                string[] datasE,
                string[] datasE2,
                string[] datasE3,
                string[] datasE4,
                string[] datasE5,
                
                
                string listadeess, int esequence
                  )
        {
            try
            {

                string[] todedata;



                todedata = new string[100];

                bool entroess = false;
                // One list per input array, each a flat run of fourteen-entry records in the order
                // the matches were found.
                System.Collections.ArrayList datas1 = new System.Collections.ArrayList();
                System.Collections.ArrayList datas2 = new System.Collections.ArrayList();
                System.Collections.ArrayList datas3 = new System.Collections.ArrayList();
                 System.Collections.ArrayList datas4 = new System.Collections.ArrayList();
                 System.Collections.ArrayList datas5 = new System.Collections.ArrayList();
                System.Collections.ArrayList datas6 = new System.Collections.ArrayList();


                // A null array is skipped and leaves its list empty, so the later loop over that
                // list writes nothing.
                if (datasE != null)
                {
                    for (int ii1 = 0; ii1 < datasE.Length; ii1++)
                    {
                        // Uses the same filter as anejosE: the start equals DSP and the entry
                        // twelve slots later equals listadeess.
                        if (DSP == datasE[ii1 + 0] && datasE[12 + ii1] == listadeess)
                        {
                            entroess = true;
                            // Copied layout: DSP, source slots 1 to 9, the array number,
                            // esequence, then source slots 12 and 13; source slots 10 and 11 are
                            // not copied.
                            datas1.Add(DSP);
                            datas1.Add(datasE[1 + ii1]);

                            datas1.Add(datasE[2 + ii1]);
                            datas1.Add(datasE[3 + ii1]);
                            datas1.Add(datasE[4 + ii1]);
                            datas1.Add(datasE[5 + ii1]);
                            datas1.Add(datasE[6 + ii1]);
                            datas1.Add(datasE[7 + ii1]);
                            datas1.Add(datasE[8 + ii1]);
                            datas1.Add(datasE[9 + ii1]);
                            // Entry 10 tags the record with its array number; it is later written
                            // as Stm17_Item1 and decides which total the record feeds.
                            datas1.Add("1");
                            datas1.Add(esequence.ToString());

                            datas1.Add(datasE[12 + ii1]);

                            datas1.Add(datasE[13 + ii1]);


                        }
                    }
                }
                if (datasE2 != null)
                {
                    for (int ii1 = 0; ii1 < datasE2.Length; ii1++)
                    {
                        if (DSP == datasE2[ii1 + 0] && datasE2[12 + ii1] == listadeess)
                        {
                            entroess = true;

                            datas2.Add(DSP);
                            datas2.Add(datasE2[1 + ii1]);
                            datas2.Add(datasE2[2 + ii1]);
                            datas2.Add(datasE2[3 + ii1]);
                            datas2.Add(datasE2[4 + ii1]);
                            datas2.Add(datasE2[5 + ii1]); 
                            datas2.Add(datasE2[6 + ii1]);
                            datas2.Add(datasE2[7 + ii1]);
                            datas2.Add(datasE2[8 + ii1]);
                            datas2.Add(datasE2[9 + ii1]);
                            datas2.Add("2");
                            datas2.Add(esequence.ToString());

                            datas2.Add(datasE2[12 + ii1]);
                             
                            datas2.Add(datasE2[13 + ii1]);                            
                        }
                    }
                }
                if (datasE3 != null)
                {
                    for (int ii1 = 0; ii1 < datasE3.Length; ii1++)
                    {
                        if (DSP == datasE3[ii1 + 0] && datasE3[12 + ii1] == listadeess)
                        {
                            entroess = true;

                            datas3.Add(DSP);
                            datas3.Add(datasE3[1 + ii1]);
                            datas3.Add(datasE3[2 + ii1]);
                            datas3.Add(datasE3[3 + ii1]);
                            datas3.Add(datasE3[4 + ii1]);
                            datas3.Add(datasE3[5 + ii1]);
                            datas3.Add(datasE3[6 + ii1]);
                            datas3.Add(datasE3[7 + ii1]);
                            datas3.Add(datasE3[8 + ii1]);
                            datas3.Add(datasE3[9 + ii1]);
                            datas3.Add("3");
                            datas3.Add(esequence.ToString());

                            datas3.Add(datasE3[12 + ii1]);
                             
                            datas3.Add(datasE3[13 + ii1]);
                        }
                    }
                }
                if (datasE4 != null)
                {
                    for (int ii1 = 0; ii1 < datasE4.Length; ii1++)
                    {
                        if (DSP == datasE4[ii1 + 0] && datasE4[12 + ii1] == listadeess)
                        {
                            entroess = true;

                            datas4.Add(DSP);
                            datas4.Add(datasE4[1 + ii1]);
                            datas4.Add(datasE4[2 + ii1]);
                            datas4.Add(datasE4[3 + ii1]);
                            datas4.Add(datasE4[4 + ii1]);
                            datas4.Add(datasE4[5 + ii1]);
                            datas4.Add(datasE4[6 + ii1]);
                            datas4.Add(datasE4[7 + ii1]);
                            datas4.Add(datasE4[8 + ii1]);
                            datas4.Add(datasE4[9 + ii1]);
                            datas4.Add("4");
                            datas4.Add(esequence.ToString());

                            datas4.Add(datasE4[12 + ii1]);
                            
                            datas4.Add(datasE4[13 + ii1]);
                        }
                    }
                }
                if (datasE5 != null)
                {
                    for (int ii1 = 0; ii1 < datasE5.Length; ii1++)
                    {
                        if (DSP == datasE5[ii1 + 0] && datasE5[12 + ii1] == listadeess)
                        {
                            entroess = true;

                            datas5.Add(DSP);
                            datas5.Add(datasE5[1 + ii1]);
                            datas5.Add(datasE5[2 + ii1]);
                            datas5.Add(datasE5[3 + ii1]);
                            datas5.Add(datasE5[4 + ii1]);
                            datas5.Add(datasE5[5 + ii1]);
                            datas5.Add(datasE5[6 + ii1]);
                            datas5.Add(datasE5[7 + ii1]);
                            datas5.Add(datasE5[8 + ii1]);
                            datas5.Add(datasE5[9 + ii1]);
                            datas5.Add("5");
                            datas5.Add(esequence.ToString());

                            datas5.Add(datasE5[12 + ii1]);
                             
                            datas5.Add(datasE5[13 + ii1]);
                        }
                    }
                }

                // Statement17 is written only when at least one array had a match.
                if (entroess)
                {
                    // For lists one to five, slots 1 to 5 of supertotr sum entry 6 and the same
                    // slots of supertota sum entry 8.
                    long[] supertotr = new long[10];
                    long[] supertota = new long[10];
                    string totr = "";
                    wlm.WriteStartElement("Statement17");
                    // Lists are written in array order, so all Details from array one come before
                    // those from array two, and so on.
                    for (int ii1 = 0; ii1 < datas1.Count; ii1++)
                    {
                        // The list is scanned at every position like the source arrays; at a
                        // record start, entries are read at fixed distances 1 to 10 from it.
                        if (DSP == datas1[ii1 + 0].ToString())
                        {
                            wlm.WriteStartElement("Detail");
                            wlm.WriteElementString("Stm17_Item1", datas1[10 + ii1].ToString());
                            // clave22 is what c.tranformacadeainte returns for the array tag; the
                            // record feeds the totals only when that equals this list's number,
                            // here 1.
                            int clave22 =  c.tranformacadeainte(datas1[10 + ii1].ToString());
                            wlm.WriteElementString("Stm17_TypeOfProperty", datas1[ii1 + 1].ToString());




                            // The date comes from entry 3 and passes through
                            // fc.fConviertedd_mm_YYaCCYY_MM_DDE with "2030" as the second argument
                            // for list one; lists two to five pass "2025".
                            totr = "";
                            totr = datas1[3 + ii1].ToString();
                            totr = fc.fConviertedd_mm_YYaCCYY_MM_DDE(totr, "2030");
                            wlm.WriteElementString("Stm17_DateAcquired", totr);

                            // Entries 4, 6, 7 and 8 fill the cost, previous depreciation, useful
                            // life and current depreciation elements, each through c.Formatint.
                            wlm.WriteElementString("Stm17_OriginalCost", c.Formatint(datas1[4 + ii1].ToString()));

                            wlm.WriteElementString("Stm17_DepreciationClaimedPrevious", c.Formatint(datas1[6 + ii1].ToString()));
                            wlm.WriteElementString("Stm17_EstimatedUsefulLife", c.Formatint(datas1[7 + ii1].ToString()));


                            wlm.WriteElementString("Stm17_DepreciationClaimedCurrent", c.Formatint(datas1[8 + ii1].ToString()));





                            // For example, two list-one records whose entry 6 converts to 300 and
                            // 200 give Stm17_Col4_Total1 the formatted 500; entry 8 sums reach
                            // Column6 the same way.
                            if (clave22 == 1)
                            {
                                supertotr[1] +=  c.tranformacadealong(datas1[6 + ii1].ToString());
                            }
                            if (clave22 == 1)
                            {
                                supertota[1] +=  c.tranformacadealong(datas1[8 + ii1].ToString());
                            }
                            wlm.WriteEndElement();

                        }
                    }

                    // List two repeats the list-one block, totalling into slot 2 when its tag
                    // converts to 2.
                    for (int ii1 = 0; ii1 < datas2.Count; ii1++)
                    {
                        if (DSP == datas2[ii1 + 0].ToString())
                        {
                            wlm.WriteStartElement("Detail");
                            wlm.WriteElementString("Stm17_Item1", datas2[10 + ii1].ToString());
                            int clave22 =  c.tranformacadeainte(datas2[10 + ii1].ToString());
                            wlm.WriteElementString("Stm17_TypeOfProperty", datas2[ii1 + 1].ToString());





                            totr = "";
                            totr = datas2[3 + ii1].ToString();
                            totr = fc.fConviertedd_mm_YYaCCYY_MM_DDE(totr, "2025");
                            wlm.WriteElementString("Stm17_DateAcquired", totr);

                            wlm.WriteElementString("Stm17_OriginalCost", c.Formatint(datas2[4 + ii1].ToString()));

                            wlm.WriteElementString("Stm17_DepreciationClaimedPrevious", c.Formatint(datas2[6 + ii1].ToString()));
                            wlm.WriteElementString("Stm17_EstimatedUsefulLife", c.Formatint(datas2[7 + ii1].ToString()));


                            wlm.WriteElementString("Stm17_DepreciationClaimedCurrent", c.Formatint(datas2[8 + ii1].ToString()));







                            if (clave22 == 2)
                            {
                                supertotr[2] +=  c.tranformacadealong(datas2[6 + ii1].ToString());
                            }
                            if (clave22 == 2)
                            {
                                supertota[2] +=  c.tranformacadealong(datas2[8 + ii1].ToString());
                            }

                            wlm.WriteEndElement();
                        }
                    }
                    // List three follows the same steps and totals into slot 3.
                    for (int ii1 = 0; ii1 < datas3.Count; ii1++)
                    {
                        if (DSP == datas3[ii1 + 0].ToString())
                        {
                            wlm.WriteStartElement("Detail");
                            wlm.WriteElementString("Stm17_Item1", datas3[10 + ii1].ToString());
                            int clave22 =  c.tranformacadeainte(datas3[10 + ii1].ToString());
                            wlm.WriteElementString("Stm17_TypeOfProperty", datas3[ii1 + 1].ToString());

                            totr = "";
                            totr = datas3[3 + ii1].ToString();
                            totr = fc.fConviertedd_mm_YYaCCYY_MM_DDE(totr, "2025");
                            wlm.WriteElementString("Stm17_DateAcquired", totr);

                            wlm.WriteElementString("Stm17_OriginalCost", c.Formatint(datas3[4 + ii1].ToString()));

                            wlm.WriteElementString("Stm17_DepreciationClaimedPrevious", c.Formatint(datas3[6 + ii1].ToString()));
                            wlm.WriteElementString("Stm17_EstimatedUsefulLife", c.Formatint(datas3[7 + ii1].ToString()));


                            wlm.WriteElementString("Stm17_DepreciationClaimedCurrent", c.Formatint(datas3[8 + ii1].ToString()));



                            if (clave22 == 3)
                            {
                                supertotr[3] +=  c.tranformacadealong(datas3[6 + ii1].ToString());
                            }
                            if (clave22 == 3)
                            {
                                supertota[3] +=  c.tranformacadealong(datas3[8 + ii1].ToString());
                            }


                            wlm.WriteEndElement();

                        }
                    }
                    // List four follows the same steps and totals into slot 4.
                    for (int ii1 = 0; ii1 < datas4.Count; ii1++)
                    {
                        if (DSP == datas4[ii1 + 0].ToString())
                        {
                            wlm.WriteStartElement("Detail");
                            wlm.WriteElementString("Stm17_Item1", datas4[10 + ii1].ToString());
                            int clave22 =  c.tranformacadeainte(datas4[10 + ii1].ToString());
                            wlm.WriteElementString("Stm17_TypeOfProperty", datas4[ii1 + 1].ToString());


                            totr = "";
                            totr = datas4[3 + ii1].ToString();
                            totr = fc.fConviertedd_mm_YYaCCYY_MM_DDE(totr, "2025");
                            wlm.WriteElementString("Stm17_DateAcquired", totr);

                            wlm.WriteElementString("Stm17_OriginalCost", c.Formatint(datas4[4 + ii1].ToString()));

                            wlm.WriteElementString("Stm17_DepreciationClaimedPrevious", c.Formatint(datas4[6 + ii1].ToString()));
                            wlm.WriteElementString("Stm17_EstimatedUsefulLife", c.Formatint(datas4[7 + ii1].ToString()));


                            wlm.WriteElementString("Stm17_DepreciationClaimedCurrent", c.Formatint(datas4[8 + ii1].ToString()));

                            if (clave22 == 4)
                            {
                                supertotr[4] +=  c.tranformacadealong(datas4[6 + ii1].ToString());
                            }
                            if (clave22 == 4)
                            {
                                supertota[4] +=  c.tranformacadealong(datas4[8 + ii1].ToString());
                            }

                            wlm.WriteEndElement();
                        }
                    }
                    // List five follows the same steps and totals into slot 5.
                    for (int ii1 = 0; ii1 < datas5.Count; ii1++)
                    {
                        if (DSP == datas5[ii1 + 0].ToString())
                        {

                            wlm.WriteStartElement("Detail");
                            wlm.WriteElementString("Stm17_Item1", datas5[10 + ii1].ToString());
                            int clave22 =  c.tranformacadeainte(datas5[10 + ii1].ToString());
                            wlm.WriteElementString("Stm17_TypeOfProperty", datas5[ii1 + 1].ToString());
                            totr = "";
                            totr = datas5[3 + ii1].ToString();
                            totr = fc.fConviertedd_mm_YYaCCYY_MM_DDE(totr, "2025");
                            wlm.WriteElementString("Stm17_DateAcquired", totr);

                            wlm.WriteElementString("Stm17_OriginalCost", c.Formatint(datas5[4 + ii1].ToString()));

                            wlm.WriteElementString("Stm17_DepreciationClaimedPrevious", c.Formatint(datas5[6 + ii1].ToString()));
                            wlm.WriteElementString("Stm17_EstimatedUsefulLife", c.Formatint(datas5[7 + ii1].ToString()));


                            wlm.WriteElementString("Stm17_DepreciationClaimedCurrent", c.Formatint(datas5[8 + ii1].ToString()));



                            if (clave22 == 5)
                            {
                                supertotr[5] +=  c.tranformacadealong(datas5[6 + ii1].ToString());
                            }
                            if (clave22 == 5)
                            {
                                supertota[5] +=  c.tranformacadealong(datas5[8 + ii1].ToString());
                            }

                            wlm.WriteEndElement();

                        }
                    }

                    // Totals follows all Details inside Statement17. Its Column4 holds the entry-6
                    // sums and its Column6 the entry-8 sums, matching the source fields behind
                    // ScheduleE's Column4 and Column6.
                    wlm.WriteStartElement("Totals");

                    wlm.WriteStartElement("Column4");
                    wlm.WriteElementString("Stm17_Col4_Total1", c.Formatint(supertotr[1].ToString()));
                    wlm.WriteElementString("Stm17_Col4_Total2", c.Formatint(supertotr[2].ToString()));
                    wlm.WriteElementString("Stm17_Col4_Total3", c.Formatint(supertotr[3].ToString()));
                    wlm.WriteElementString("Stm17_Col4_Total4", c.Formatint(supertotr[4].ToString()));
                    wlm.WriteElementString("Stm17_Col4_Total5", c.Formatint(supertotr[5].ToString()));
                    wlm.WriteEndElement();
                    wlm.WriteStartElement("Column6");
                    wlm.WriteElementString("Stm17_Col6_Total1", c.Formatint(supertota[1].ToString()));
                    wlm.WriteElementString("Stm17_Col6_Total2", c.Formatint(supertota[2].ToString()));
                    wlm.WriteElementString("Stm17_Col6_Total3", c.Formatint(supertota[3].ToString()));
                    wlm.WriteElementString("Stm17_Col6_Total4", c.Formatint(supertota[4].ToString()));
                    wlm.WriteElementString("Stm17_Col6_Total5", c.Formatint(supertota[5].ToString()));
                    wlm.WriteEndElement();

                    // Closes Totals; the next call closes Statement17, balancing the two starts
                    // above.
                    wlm.WriteEndElement();

                    wlm.WriteEndElement();

                }


            }
            catch (Exception ex)
            {
                // The error is logged and not rethrown, so anejosE goes on to its closing
                // WriteEndElement, which then closes whichever element is innermost at that point.
                c.trampa(1, "Error Posible No Hay Data Guardada" + ex.Message.ToString());
            }

        }







    }
}
