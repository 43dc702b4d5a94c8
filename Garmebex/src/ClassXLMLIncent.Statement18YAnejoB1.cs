/*
 * Turns flat string arrays of saved records into XML for two attachments, writing through a
 * caller-supplied XmlWriter. Records are found by scanning each array for elements equal to
 * base.DSP and reading fields at fixed offsets from that position. anejostatement18 first gathers
 * matching rows from three source arrays into three lists, then writes one Statement18 element
 * with details and per-group totals. anejosb1new writes one ScheduleB1 element per matching record
 * and nests Statement29 and Statement31 blocks read from stored files. Both methods report any
 * exception through c.trampa instead of throwing.
 */
using System;
using System.Collections;
using System.Xml;
using automlib;

namespace Garmebex
{
    public partial class ClassXLMLIncent :Clasedata
    {
        #region Anejos Statemnent superiores a Cinco
        /// <summary>
        /// Writes a Statement18 element built from three arrays, one for each of item groups 1, 2
        /// and 3. Only records whose key matches an entry of listae1e1 are included. Any array
        /// among datasE1, datasE12 and datasE13 may be null and is then skipped. If listae1e1 is
        /// null, reading its Length throws, and the catch below handles it.
        /// </summary>
        protected internal void anejostatement18(XmlWriter wlm, string[] datasE1, string[] datasE12, string[] datasE13, string[] listae1e1)
        {
            try
            {
                // Each list gets a flat run of 11 strings per matched record: DSP, source fields 1
                // to 9, then detalleco. The writing loops below rely on this layout.
                ArrayList E1 = new ArrayList();
                ArrayList E12 = new ArrayList();
                ArrayList E13 = new ArrayList();
              
                // Holds the 1-based position of the listae1e1 entry being matched. For listae1e1 =
                // {"A","B"}, a record whose key is "B" is stored with "2" as its eleventh entry.
                int detalleco = 0;

                // The outer loop runs over listae1e1, so rows land in the lists in the order of
                // that list. If the list holds a key twice, the matching record is copied twice.
                for (int j = 0; j < listae1e1.Length; j++)
                {
                    detalleco++;
                    if (datasE1 != null)
                    {
                        for (int i = 0; i < datasE1.Length; i++)
                        {
                            // A record starts where an element equals DSP. The element 12 places
                            // later is its key and must equal the current listae1e1 entry. The
                            // scan advances one element at a time, not one record at a time.
                            if (base.DSP == datasE1[i] && datasE1[12 + i] == listae1e1[j])
                            {
                                E1.Add(base.DSP);
                                E1.Add(datasE1[1 + i]);
                                E1.Add(datasE1[2 + i]);
                                E1.Add(datasE1[3 + i]);
                                E1.Add(datasE1[4 + i]);
                                E1.Add(datasE1[5 + i]);
                                E1.Add(datasE1[6 + i]);
                                E1.Add(datasE1[7 + i]);
                                E1.Add(datasE1[8 + i]);
                                E1.Add(datasE1[9 + i]);
                                E1.Add(detalleco.ToString());
                            }
                        }
                    }
                    // Same gathering as for datasE1, for the second group.
                    if (datasE12 != null)
                    {

                        for (int i = 0; i < datasE12.Length; i++)
                        {
                            if (base.DSP == datasE12[i] && datasE12[12 + i] == listae1e1[j])
                            {
                                E12.Add(base.DSP);
                                E12.Add(datasE12[1 + i]);
                                E12.Add(datasE12[2 + i]);
                                E12.Add(datasE12[3 + i]);
                                E12.Add(datasE12[4 + i]);
                                E12.Add(datasE12[5 + i]);
                                E12.Add(datasE12[6 + i]);
                                E12.Add(datasE12[7 + i]);
                                E12.Add(datasE12[8 + i]);
                                E12.Add(datasE12[9 + i]);
                                E12.Add(detalleco.ToString());
                            }
                        }
                    }
                    // Same gathering as for datasE1, for the third group.
                    if (datasE13 != null)
                    {

                        for (int i = 0; i < datasE13.Length; i++)
                        {
                            if (base.DSP == datasE13[i] && datasE13[12 + i] == listae1e1[j])
                            {
                                E13.Add(base.DSP);
                                E13.Add(datasE13[1 + i]);
                                E13.Add(datasE13[2 + i]);
                                E13.Add(datasE13[3 + i]);
                                E13.Add(datasE13[4 + i]);
                                E13.Add(datasE13[5 + i]);
                                E13.Add(datasE13[6 + i]);
                                E13.Add(datasE13[7 + i]);
                                E13.Add(datasE13[8 + i]);
                                E13.Add(datasE13[9 + i]);
                                E13.Add(detalleco.ToString());
                            }
                        }
                    }
                }
              
                // Only slots 1 to 6 are filled. Slots 1, 2 and 3 total current-year depreciation
                // (offset 8) for groups 1, 2 and 3. Slots 4, 5 and 6 total previous depreciation
                // (offset 5) for the same groups.
                long[] sumas = new long[10];

                string dss = "";

               
                // Statement18 is written even when no records matched. It then holds only the
                // Totals block, whose sums stay at zero.
                wlm.WriteStartElement("Statement18");
                // Treats each list element equal to DSP as the start of an 11-entry record and
                // reads its fields by offset from there. Offsets 2, 6, 9 and 10 of a record are
                // not written.
                for (int i = 0; i < E1.Count; i++)
                {
                    
                    if(base.DSP==E1[i].ToString())
                    {
                       
                     // Item1 holds the group number, here "1" for records from datasE1.
                     wlm.WriteStartElement("Detail");
                     wlm.WriteElementString("Stm18_Item1", "1");
                     wlm.WriteElementString("Stm18_TypeOfProperty", E1[i + 1].ToString());
                     
                     dss = "";
                     dss=E1[3 + i].ToString();
                     // The acquisition date at offset 3 is passed through
                     // fc.fConviertedd_mm_YYaCCYY_MM_DDE with the literal "2025" before it is
                     // written.
                     dss = fc.fConviertedd_mm_YYaCCYY_MM_DDE(dss,"2025");
                     wlm.WriteElementString("Stm18_DateAcquired",dss);
                     wlm.WriteElementString("Stm18_OriginalCost", c.Formatint(E1[4 + i].ToString()));
                     wlm.WriteElementString("Stm18_DepreciationClaimedPrevious", c.Formatint(E1[5 + i].ToString()));
                     wlm.WriteElementString("Stm18_EstimatedUsefulLife", c.Formatint(E1[7 + i].ToString()));
                    wlm.WriteElementString("Stm18_DepreciationClaimedCurrent",c.Formatint( E1[8 + i].ToString()));
                    // Sums are built from the raw strings through c.tranformacadealong. The
                    // formatted text written above is not used for this.
                    sumas[1] += c.tranformacadealong(E1[8 + i].ToString());
                    sumas[4] += c.tranformacadealong(E1[5 + i].ToString());
                    wlm.WriteEndElement();
                     }
                }
                // Same rendering as for E1, with group number "2" and sums in slots 2 and 5.
                for (int i = 0; i < E12.Count; i++)
                {

                    if (base.DSP == E12[i].ToString())
                    {

                        wlm.WriteStartElement("Detail");
                        wlm.WriteElementString("Stm18_Item1", "2");
                        wlm.WriteElementString("Stm18_TypeOfProperty", E12[i + 1].ToString());
                        dss = "";
                        dss = E12[3 + i].ToString();
                        dss = fc.fConviertedd_mm_YYaCCYY_MM_DDE(dss, "2025");
                        wlm.WriteElementString("Stm18_DateAcquired", dss);
                        wlm.WriteElementString("Stm18_OriginalCost", c.Formatint(E12[4 + i].ToString()));
                        wlm.WriteElementString("Stm18_DepreciationClaimedPrevious", c.Formatint(E12[5 + i].ToString()));
                        wlm.WriteElementString("Stm18_EstimatedUsefulLife", c.Formatint(E12[7 + i].ToString()));
                        wlm.WriteElementString("Stm18_DepreciationClaimedCurrent", c.Formatint(E12[8 + i].ToString()));
                        sumas[2] += c.tranformacadealong(E12[8 + i].ToString());
                        sumas[5] += c.tranformacadealong(E12[5 + i].ToString());
                        wlm.WriteEndElement();
                    }
                }

                // Same rendering as for E1, with group number "3" and sums in slots 3 and 6.
                for (int i = 0; i < E13.Count; i++)
                {

                    if (base.DSP == E13[i].ToString())
                    {

                        wlm.WriteStartElement("Detail");
                        wlm.WriteElementString("Stm18_Item1", "3");
                        wlm.WriteElementString("Stm18_TypeOfProperty", E13[i + 1].ToString());
                        dss = "";
                        dss = E13[3 + i].ToString();

                        dss = fc.fConviertedd_mm_YYaCCYY_MM_DDE(dss, "2025");
                        wlm.WriteElementString("Stm18_DateAcquired", dss);
                        wlm.WriteElementString("Stm18_OriginalCost", c.Formatint(E13[4 + i].ToString()));
                        wlm.WriteElementString("Stm18_DepreciationClaimedPrevious", c.Formatint(E13[5 + i].ToString()));
                        wlm.WriteElementString("Stm18_EstimatedUsefulLife", c.Formatint(E13[7 + i].ToString()));
                        wlm.WriteElementString("Stm18_DepreciationClaimedCurrent", c.Formatint(E13[8 + i].ToString()));
                        sumas[3] += c.tranformacadealong(E13[8 + i].ToString());
                        sumas[6] += c.tranformacadealong(E13[5 + i].ToString());
                        wlm.WriteEndElement();
                    }
                }
                // Column4 lists previous-depreciation totals (slots 4 to 6) and Column6 lists
                // current totals (slots 1 to 3), each in group order 1, 2, 3.
                wlm.WriteStartElement("Totals");
                wlm.WriteStartElement("Column4");
                wlm.WriteElementString("Stm18_Col4_Total1", c.Formatint(sumas[4].ToString()));
                wlm.WriteElementString("Stm18_Col4_Total2", c.Formatint(sumas[5].ToString()));
                wlm.WriteElementString("Stm18_Col4_Total3", c.Formatint(sumas[6].ToString()));
                wlm.WriteEndElement();
                wlm.WriteStartElement("Column6");
                wlm.WriteElementString("Stm18_Col6_Total1", c.Formatint(sumas[1].ToString()));
                wlm.WriteElementString("Stm18_Col6_Total2", c.Formatint(sumas[2].ToString()));
                wlm.WriteElementString("Stm18_Col6_Total3", c.Formatint(sumas[3].ToString()));
                wlm.WriteEndElement();
                // The first call closes Totals and the second closes Statement18, which balances
                // the elements this method opened.
                wlm.WriteEndElement();
                wlm.WriteEndElement();
            }
            catch (Exception b)
            {
                // Any failure, such as an index past the end of a source array, is reported with
                // code 1 and the exception message. Elements already started on wlm are not closed
                // on this path.
                c.trampa(1, "Error Posible No Hay Data Guardada" + b.Message.ToString());
            }


        }
        #endregion

        /// <summary>
        /// Writes one ScheduleB1 element for each position in datas that equals DSP and whose entry
        /// 100 places later equals idrecord. Each one carries Part1, Part2, Part3 and, when stored
        /// data exists, Statement29 and Statement31. The tipo parameter is not read in this method.
        /// </summary>
        protected internal void anejosb1new(XmlWriter wlm, string[] datas,string tipo,string client,string idrecord)
        {
            try
            {
                // This local c is scoped to the try block, so the catch below calls trampa on the
                // class-level c.
                Cautom c = new Cautom();
               
                for (int i = 0; i < datas.Length; i++)
                {
                
                    // The idrecord field sits 100 entries after the DSP marker. If several
                    // positions match, several ScheduleB1 elements are written and the stored
                    // files are read again for each one.
                    if (base.DSP == datas[i] && idrecord==datas[i+100])
                    {
                        wlm.WriteStartElement("ScheduleB1");
                        // Because idrecirdnumerical is an instance field, the sequence continues
                        // across calls on the same object. It is incremented before it is written,
                        // so a counter at 0 gives sequence "1".
                        idrecirdnumerical++;
                         wlm.WriteElementString("B1_Sequence", idrecirdnumerical.ToString());
                        wlm.WriteStartElement("Part1");
                       
                        
                        wlm.WriteStartElement("ColumnA");
                        wlm.WriteElementString("B1_P1_ColA_Line1", c.Formatint(datas[i + 1]));
                        wlm.WriteElementString("B1_P1_ColA_Line2", c.Formatint(datas[i + 4]));
                        wlm.WriteElementString("B1_P1_ColA_Line3", c.Formatint(datas[i + 7]));
                        if (c.tranformacadeadouble(datas[i + 7]) > 0)
                        {
                            evidencia20 = true;
                        }
                        wlm.WriteElementString("B1_P1_ColA_Line4", c.Formatint(datas[i + 10]));
                        wlm.WriteElementString("B1_P1_ColA_Line5", c.Formatint(datas[i + 13]));
                        wlm.WriteElementString("B1_P1_ColA_Line6", c.Formatint(datas[i + 16]));
                        wlm.WriteElementString("B1_P1_ColA_Line7", c.Formatint(datas[i + 19]));
                        if (c.tranformacadeadouble(datas[i + 19]) > 0)
                        {
                            evidencia22 = true;
                        }
                        wlm.WriteElementString("B1_P1_ColA_Line8", c.Formatint(datas[i + 22]));
                        wlm.WriteElementString("B1_P1_ColA_Line9", c.Formatint(datas[i + 25]));
                        wlm.WriteElementString("B1_P1_ColA_Line10", c.Formatint(datas[i + 28]));
                        wlm.WriteElementString("B1_P1_ColA_Line11", c.Formatint(datas[i + 31]));
                        wlm.WriteElementString("B1_P1_ColA_Line12", c.Formatint(datas[i + 34]));
                        wlm.WriteElementString("B1_P1_ColA_Line13", c.Formatint(datas[i + 37]));
                        wlm.WriteElementString("B1_P1_ColA_Line14", c.Formatint(datas[i + 40]));
                        wlm.WriteElementString("B1_P1_ColA_Line15", c.Formatint(datas[i + 43]));
                        wlm.WriteElementString("B1_P1_ColA_Line16", c.Formatint(datas[i + 46]));
                        wlm.WriteElementString("B1_P1_ColA_Line17", c.Formatint(datas[i + 49]));
                        wlm.WriteElementString("B1_P1_ColA_Line18", c.Formatint(datas[i + 52]));
                        wlm.WriteElementString("B1_P1_ColA_Line19", c.Formatint(datas[i + 55]));
                        wlm.WriteElementString("B1_P1_ColA_Line20", c.Formatint(datas[i + 58]));
                        wlm.WriteEndElement();

                        wlm.WriteStartElement("ColumnB");
                        wlm.WriteElementString("B1_P1_ColB_Line1", c.Formatint(datas[i + 2]));
                        wlm.WriteElementString("B1_P1_ColB_Line2", c.Formatint(datas[i + 5]));
                        wlm.WriteElementString("B1_P1_ColB_Line3", c.Formatint(datas[i + 8]));
                        if (c.tranformacadeadouble(datas[i + 8]) > 0)
                        {
                            evidencia20 = true;
                        }
                        wlm.WriteElementString("B1_P1_ColB_Line4", c.Formatint(datas[i + 11]));
                        wlm.WriteElementString("B1_P1_ColB_Line5", c.Formatint(datas[i + 14]));
                        wlm.WriteElementString("B1_P1_ColB_Line6", c.Formatint(datas[i + 17]));
                        wlm.WriteElementString("B1_P1_ColB_Line7", c.Formatint(datas[i + 20]));
                        wlm.WriteElementString("B1_P1_ColB_Line8", c.Formatint(datas[i + 23]));
                        wlm.WriteElementString("B1_P1_ColB_Line9", c.Formatint(datas[i + 26]));
                        wlm.WriteElementString("B1_P1_ColB_Line10", c.Formatint(datas[i + 29]));
                        wlm.WriteElementString("B1_P1_ColB_Line11", c.Formatint(datas[i + 32]));
                        wlm.WriteElementString("B1_P1_ColB_Line12", c.Formatint(datas[i + 35]));
                        wlm.WriteElementString("B1_P1_ColB_Line13", c.Formatint(datas[i + 38]));
                        wlm.WriteElementString("B1_P1_ColB_Line14", c.Formatint(datas[i + 41]));
                        wlm.WriteElementString("B1_P1_ColB_Line15", c.Formatint(datas[i + 44]));
                        wlm.WriteElementString("B1_P1_ColB_Line16", c.Formatint(datas[i + 47]));
                        wlm.WriteElementString("B1_P1_ColB_Line17", c.Formatint(datas[i + 50]));
                        wlm.WriteElementString("B1_P1_ColB_Line18", c.Formatint(datas[i + 53]));
                        wlm.WriteElementString("B1_P1_ColB_Line19", c.Formatint(datas[i + 56]));
                        wlm.WriteElementString("B1_P1_ColB_Line20", c.Formatint(datas[i + 59]));
                        wlm.WriteElementString("B1_P1_ColB_Line21", c.Formatint(datas[i + 61]));
                        wlm.WriteEndElement();

                        wlm.WriteStartElement("ColumnC");
                        wlm.WriteElementString("B1_P1_ColC_Line1", c.Formatint(datas[i + 3]));
                        wlm.WriteElementString("B1_P1_ColC_Line2", c.Formatint(datas[i + 6]));
                        wlm.WriteElementString("B1_P1_ColC_Line3", c.Formatint(datas[i + 9]));
                        wlm.WriteElementString("B1_P1_ColC_Line4", c.Formatint(datas[i + 12]));
                        wlm.WriteElementString("B1_P1_ColC_Line5", c.Formatint(datas[i + 15]));
                        wlm.WriteElementString("B1_P1_ColC_Line6", c.Formatint(datas[i + 18]));
                        wlm.WriteElementString("B1_P1_ColC_Line7", c.Formatint(datas[i + 21]));
                        wlm.WriteElementString("B1_P1_ColC_Line8", c.Formatint(datas[i + 24]));
                        wlm.WriteElementString("B1_P1_ColC_Line9", c.Formatint(datas[i + 27]));
                        wlm.WriteElementString("B1_P1_ColC_Line10", c.Formatint(datas[i + 30]));
                        wlm.WriteElementString("B1_P1_ColC_Line11", c.Formatint(datas[i + 33]));
                        wlm.WriteElementString("B1_P1_ColC_Line12", c.Formatint(datas[i + 36]));
                        wlm.WriteElementString("B1_P1_ColC_Line13", c.Formatint(datas[i + 39]));
                        wlm.WriteElementString("B1_P1_ColC_Line14", c.Formatint(datas[i + 42]));
                        wlm.WriteElementString("B1_P1_ColC_Line15", c.Formatint(datas[i + 45]));
                        wlm.WriteElementString("B1_P1_ColC_Line16", c.Formatint(datas[i + 48]));
                        wlm.WriteElementString("B1_P1_ColC_Line17", c.Formatint(datas[i + 51]));
                        wlm.WriteElementString("B1_P1_ColC_Line18", c.Formatint(datas[i + 54]));
                        wlm.WriteElementString("B1_P1_ColC_Line19", c.Formatint(datas[i + 57]));
                        wlm.WriteElementString("B1_P1_ColC_Line20", c.Formatint(datas[i + 60]));
                        // Column C's last element is named Line22 and reads offset 62. No Line21
                        // is written for column C.
                        wlm.WriteElementString("B1_P1_ColC_Line22", c.Formatint(datas[i + 62]));
                        wlm.WriteEndElement();
                        wlm.WriteEndElement();

                        // Part2 reads 22 consecutive entries, with line n at offset 62+n, from 63
                        // through 84.
                        wlm.WriteStartElement("Part2");
                        wlm.WriteStartElement("PostBCM");
                        wlm.WriteElementString("B1_P2_Post_Line1", c.Formatint(datas[i + 63]));
                        wlm.WriteElementString("B1_P2_Post_Line2", c.Formatint(datas[i + 64]));
                        wlm.WriteElementString("B1_P2_Post_Line3", c.Formatint(datas[i + 65]));
                        wlm.WriteElementString("B1_P2_Post_Line4", c.Formatint(datas[i + 66]));
                        wlm.WriteElementString("B1_P2_Post_Line5", c.Formatint(datas[i + 67]));
                        wlm.WriteElementString("B1_P2_Post_Line6", c.Formatint(datas[i + 68]));
                        wlm.WriteElementString("B1_P2_Post_Line7", c.Formatint(datas[i + 69]));
                        wlm.WriteElementString("B1_P2_Post_Line8", c.Formatint(datas[i + 70]));
                        wlm.WriteElementString("B1_P2_Post_Line9", c.Formatint(datas[i + 71]));
                        wlm.WriteElementString("B1_P2_Post_Line10", c.Formatint(datas[i + 72]));
                        wlm.WriteElementString("B1_P2_Post_Line11", c.Formatint(datas[i + 73]));
                        wlm.WriteElementString("B1_P2_Post_Line12", c.Formatint(datas[i + 74]));
                        wlm.WriteElementString("B1_P2_Post_Line13", c.Formatint(datas[i + 75]));
                        wlm.WriteElementString("B1_P2_Post_Line14", c.Formatint(datas[i + 76]));
                        wlm.WriteElementString("B1_P2_Post_Line15", c.Formatint(datas[i + 77]));
                        wlm.WriteElementString("B1_P2_Post_Line16", c.Formatint(datas[i + 78]));
                        wlm.WriteElementString("B1_P2_Post_Line17", c.Formatint(datas[i + 79]));
                        wlm.WriteElementString("B1_P2_Post_Line18", c.Formatint(datas[i + 80]));
                        wlm.WriteElementString("B1_P2_Post_Line19", c.Formatint(datas[i + 81]));
                        wlm.WriteElementString("B1_P2_Post_Line20", c.Formatint(datas[i + 82]));
                        wlm.WriteElementString("B1_P2_Post_Line21", c.Formatint(datas[i + 83]));
                        wlm.WriteElementString("B1_P2_Post_Line22", c.Formatint(datas[i + 84]));
                        wlm.WriteEndElement();
                        wlm.WriteEndElement();

                        // Part3 reads the three entries at offsets 85, 86 and 87.
                        wlm.WriteStartElement("Part3");
                        wlm.WriteElementString("B1_P3_Line1", c.Formatint(datas[i + 85]));
                        wlm.WriteElementString("B1_P3_Line2", c.Formatint(datas[i + 86]));
                        wlm.WriteElementString("B1_P3_Line3", c.Formatint(datas[i + 87]));
                        wlm.WriteEndElement();
                        // Reads the stored records for this client from the file named by client,
                        // "Con" and base.AnejDETA29 on Servidor. A null result skips Statement29
                        // entirely.
                        string[] tempp = c.BinRecordLector(client + "Con" + base.AnejDETA29,Servidor);


                        if (tempp != null)
                        {
                            bool principal = false;
                            for (int j = 0; j < tempp.Length; j++)
                            {
                                // The length check comes before tempp[j+7] is read, so a DSP
                                // marker within 7 entries of the end cannot index past the array.
                                // Only rows whose entry 7 places later equals idrecord belong to
                                // this schedule.
                                if (tempp[j] == base.DSP && tempp.Length > j + 7 && idrecord == tempp[j + 7])
                                {
                                    principal = true;
                                }
                            }
                            // The first pass only detects whether any row matches, so that an
                            // empty Statement29 element is never written.
                            if (principal)
                            {
                                wlm.WriteStartElement("Statement29");
                                for (int j = 0; j < tempp.Length; j++)
                                {
                                        if (tempp[j] == base.DSP && tempp.Length > j + 7 && idrecord == tempp[j + 7])
                                        {
                                            wlm.WriteStartElement("Detail");
                                            wlm.WriteElementString("Stm29_Item1", "1");
                                            // The description at offset 1 goes through c.tbd and
                                            // the amount comes from offset 2.
                                            wlm.WriteElementString("Stm29_Description", c.tbd(tempp[j + 1]));
                                            wlm.WriteElementString("Stm29_Amount", c.Formatint(tempp[j + 2]));
                                            wlm.WriteEndElement();
                                        }
                                }
                                wlm.WriteStartElement("Totals");
                                wlm.WriteElementString("Stm29_Total1", c.Formatint(datas[i + 2]));
                                wlm.WriteEndElement();
                                wlm.WriteEndElement();
                            }
                        }


                        // The Statement31 file name omits "Con". Rows are matched on DSP alone
                        // with no idrecord check, so every ScheduleB1 written in this call carries
                        // the same Statement31 rows.
                        tempp = c.BinRecordLector(client + base.AnejDETA34,Servidor);
                        bool principal2 = false;
                       
                        if (tempp != null)
                        {

                            for (int j = 0; j < tempp.Length; j++)
                            {
                                if (tempp[j] == base.DSP)
                                {
                                    principal2 = true;
                                }
                            }

                        }
                        // principal2 can only become true when tempp was not null, so the loop
                        // below reads a non-null array.
                        if (principal2)
                        {
                            
                            // Only slots 1, 2 and 3 are used. They hold the sums of amounts A, B
                            // and C, taken from offsets 2, 3 and 4 of each matching row.
                            long[] summvariable = new long[20];
                            
                            wlm.WriteStartElement("Statement31");
                            for (int j = 0; j < tempp.Length; j++)
                            {
                                if (tempp[j] == base.DSP)
                                {
                                    wlm.WriteStartElement("Detail");
                                    wlm.WriteElementString("Stm31_Item1", "1");
                                    wlm.WriteElementString("Stm31_Description", tempp[j + 1]);
                                    wlm.WriteElementString("Stm31_AmountA", c.Formatint(tempp[j + 2]));
                                    wlm.WriteElementString("Stm31_AmountB", c.Formatint(tempp[j + 3]));
                                    wlm.WriteElementString("Stm31_AmountC", c.Formatint(tempp[j + 4]));
                                    summvariable[1] += c.tranformacadealong(tempp[j + 2]);
                                    summvariable[2] += c.tranformacadealong(tempp[j + 3]);
                                    summvariable[3] += c.tranformacadealong(tempp[j + 4]);
                                    wlm.WriteEndElement();
                                }
                            }
                            // Each column total sits in its own wrapper element, written in A, B,
                            // C order.
                            wlm.WriteStartElement("ColA_Totals");
                            wlm.WriteElementString("Stm31_ColA_Total1", c.Formatint(summvariable[1].ToString()));
                            wlm.WriteEndElement();
                            wlm.WriteStartElement("ColB_Totals");
                            wlm.WriteElementString("Stm31_ColB_Total1", c.Formatint(c.Formatint(summvariable[2].ToString())));
                            wlm.WriteEndElement();
                            wlm.WriteStartElement("ColC_Totals");
                            wlm.WriteElementString("Stm31_ColC_Total1", c.Formatint(c.Formatint(summvariable[3].ToString())));
                            wlm.WriteEndElement();

                            

                            // Closes Statement31. The next call closes ScheduleB1, so both
                            // statements end up nested inside the schedule.
                            wlm.WriteEndElement();
                        }
                        wlm.WriteEndElement();
                    }
                   
                }
                
            }
            catch(Exception k)
            {
                // Any exception ends the scan of datas, and the remaining records are not written.
                // Elements already open on wlm are left unclosed, and the error is reported with
                // code 1.
                c.trampa(1, "Error Posible No Hay Data Guardada" + k.Message.ToString());
            }
           
        }
    }
}
