/*
 * Writes two schedule blocks into an XmlWriter from flat string arrays, where each output element
 * comes from a fixed index or from a fixed offset after a record marker. anejosAnew emits one
 * ScheduleA with seven parts from a single array. Before writing, it bumps the shared counter
 * conterntop and appends to AnejoAsequencer. anejosG scans a detail array for the first record
 * whose sequence matches the caller's and whose two row-15 totals are not zero, then emits one
 * ScheduleG with two parts, each mixing rows gathered from another array with fixed rows from that
 * record. Amounts pass through helpers on c and dates through fc; each method catches its own
 * exceptions and returns nothing.
 */
using System;
using System.Xml;
using System.Windows.Forms;
using automlib;
using Tribtipo2;

namespace Garmebex
{
    public partial class ClassXLMLIncent : Clasedata
    {

        /// <summary>
        /// Writes one ScheduleA element at the writer's current position. Every value is read from
        /// a fixed index of datas. Writes happen in the order the lines run, so moving a line
        /// changes the element order in the XML.
        /// </summary>
        protected internal void anejosAnew(XmlWriter wlm, string[] datas, string tipo)
        {
            // Any exception is caught below and reported, and elements already written stay in
            // wlm. One example is an index past the end of a non-null datas with fewer than 167
            // entries, since the highest index read is 166.
            try
            {

                // This local c is scoped to the try block, so the c.trampa call in the catch
                // resolves to the class's own c member, not to this instance.
                Cautom c = new Cautom();


                long[] t;
                t = new long[10];
                string ds = "";
                // datae is 0 and is not changed in this method, so datas[datae + n] reads index n,
                // the same kind of index used bare for the flag checks.
                int datae= 0;
                int errore;


                // A null input becomes 200 empty strings. That keeps every index used below in
                // range and makes each element the formatted form of an empty string.
                if (datas == null)
                {
                    datas = new string[200];
                    for (int W = 0; W < datas.Length; W++)
                    {
                        datas[W] = "";
                    }
                }
                int nllllik = 0;
               
              
                // conterntop is shared across calls and is incremented before use, so if it starts
                // at 0 the first call writes A_Sequence 1 and the second writes 2.
                conterntop++;

                wlm.WriteStartElement("ScheduleA");

                // AnejoAsequencer grows by one token per call, the counter followed by h, so after
                // calls 1 and 2 it ends with 1h2h.
                AnejoAsequencer = AnejoAsequencer + conterntop.ToString() + "h";
                wlm.WriteElementString("A_Sequence", conterntop.ToString());
                // The case number comes from index 49 through c.tbd, not through the numeric
                // formatters used for the items.
                wlm.WriteElementString("A_CaseNumber", c.tbd(datas[datae + 49]));

            

                wlm.WriteStartElement("Part1");
                ds = "No";
                // Only the exact string "1" at index 155 gives Yes; an empty string or any other
                // value leaves No.
                if (datas[155] == "1")
                {
                    ds = "Yes";
                }

                wlm.WriteElementString("A_P1_CompletedForExempt", ds);
                // Part1 items read indexes 1 to 11 in order, except Item1D, which reads index 42
                // between Item1C (index 3) and Item1E (index 4).
                wlm.WriteElementString("A_P1_Item1A", c.Formatint(datas[datae + 1]));
                wlm.WriteElementString("A_P1_Item1B", c.Formatint(datas[datae + 2]));
                wlm.WriteElementString("A_P1_Item1C", c.Formatint(datas[datae + 3]));
                wlm.WriteElementString("A_P1_Item1D", c.Formatint(datas[datae + 42])); 
                wlm.WriteElementString("A_P1_Item1E", c.Formatint(datas[datae + 4]));
                wlm.WriteElementString("A_P1_Item2A", c.Formatint(datas[datae + 5]));
                wlm.WriteElementString("A_P1_Item2B", c.Formatint(datas[datae + 6]));
                wlm.WriteElementString("A_P1_Item2C", c.Formatint(datas[datae + 7]));
                wlm.WriteElementString("A_P1_Item2D", c.Formatint(datas[datae + 8]));
                wlm.WriteElementString("A_P1_Item2E", c.Formatint(datas[datae + 9]));
                wlm.WriteElementString("A_P1_Item2F", c.Formatint(datas[datae + 10]));
                wlm.WriteElementString("A_P1_Item3", c.Formatint(datas[datae + 11]));
                wlm.WriteEndElement();

                wlm.WriteStartElement("Part2");
                
                // Part2 uses Formatint2 for most items and Formatint for Items 10 to 12. Items 14
                // and 15 come from indexes 43 and 44, while Items 16 to 19 resume at 22 to 25.
                wlm.WriteElementString("A_P2_Item4", c.Formatint2(datas[datae + 12]));
                wlm.WriteElementString("A_P2_Item5", c.Formatint2(datas[datae + 13]));
                wlm.WriteElementString("A_P2_Item6", c.Formatint2(datas[datae + 14]));
                wlm.WriteElementString("A_P2_Item7", c.Formatint2(datas[datae + 15]));
                wlm.WriteElementString("A_P2_Item8", c.Formatint2(datas[datae + 16]));
                wlm.WriteElementString("A_P2_Item9", c.Formatint2(datas[datae + 17]));
                wlm.WriteElementString("A_P2_Item10", c.Formatint(datas[datae + 18]));
                wlm.WriteElementString("A_P2_Item11", c.Formatint(datas[datae + 19]));
                wlm.WriteElementString("A_P2_Item12", c.Formatint(datas[datae + 20]));
                wlm.WriteElementString("A_P2_Item13", c.Formatint2(datas[datae + 21]));
                wlm.WriteElementString("A_P2_Item14", c.Formatint2(datas[datae + 43]));
                wlm.WriteElementString("A_P2_Item15", c.Formatint2(datas[datae + 44]));
                
                wlm.WriteElementString("A_P2_Item16", c.Formatint2(datas[datae + 22]));
                wlm.WriteElementString("A_P2_Item17", c.Formatint2(datas[datae + 23]));
                wlm.WriteElementString("A_P2_Item18", c.Formatint2(datas[datae + 24]));
                wlm.WriteElementString("A_P2_Item19", c.Formatint2(datas[datae + 25]));
                wlm.WriteEndElement();



                wlm.WriteStartElement("Part3");
                // Part3 reads 26 and 27, then 45 to 48 for Items 22 to 25, then 28 to 30 for Items
                // 26 to 28.
                wlm.WriteElementString("A_P3_Item20", c.Formatint(datas[datae + 26]));
                wlm.WriteElementString("A_P3_Item21", c.Formatint(datas[datae + 27]));
                wlm.WriteElementString("A_P3_Item22", c.Formatint(datas[datae + 45]));
                wlm.WriteElementString("A_P3_Item23", c.Formatint(datas[datae + 46]));
                wlm.WriteElementString("A_P3_Item24", c.Formatint(datas[datae + 47]));
                wlm.WriteElementString("A_P3_Item25", c.Formatint(datas[datae + 48]));
                 
                wlm.WriteElementString("A_P3_Item26", c.Formatint(datas[datae + 28]));
                wlm.WriteElementString("A_P3_Item27", c.Formatint(datas[datae + 29]));
                wlm.WriteElementString("A_P3_Item28", c.Formatint(datas[datae + 30]));
                wlm.WriteEndElement();

               
                wlm.WriteStartElement("Part4");

                // Item29 is opened by hand instead of with WriteElementString because it may carry
                // an A_Rate attribute. XmlWriter accepts attributes only before the element's
                // content is written.
                wlm.WriteStartElement("A_P4_Item29");
              
                    ds = "";
                    // The checks run in sequence and each match overwrites ds, so the last true
                    // one wins: with datas[157] and datas[165] both "1" the rate is N/A. Index 31
                    // is both the amount and the 500 test, so an amount stored exactly as "500"
                    // sets rate 500 unless a later flag overrides it.
                    if (datas[31] == "500")
                    {
                        ds = "500";
                    }
                    if (datas[157] == "1")
                    {
                        ds = "18.5";
                    }
                    if (datas[158] == "1")
                    {
                        ds = "23";
                    }
                    if (datas[165] == "1")
                    {
                        ds = "N/A";
                    }

                    // With no flag matched, ds stays empty and the attribute is left out rather
                    // than written empty.
                    if (ds != "")
                    {
                        wlm.WriteAttributeString("A_Rate", ds);
                    }
                    // The element text is the Formatint2 form of index 31, written after the
                    // optional attribute.
                    wlm.WriteValue(c.Formatint2(datas[datae + 31]));

                    

                wlm.WriteEndElement();


                wlm.WriteElementString("A_P4_Item30", c.Formatint(datas[datae + 32]));
                wlm.WriteElementString("A_P4_Item31", c.Formatint(datas[datae + 33]));
                wlm.WriteElementString("A_P4_Item32", c.Formatint(datas[datae + 34]));

                // Item33 follows the Item29 pattern with flags at 166, 159 and 160 (no N/A case)
                // and takes its amount from index 35.
                wlm.WriteStartElement("A_P4_Item33");

                ds = "";
                if (datas[166] == "1")
                {
                    ds = "500";
                }
                if (datas[159] == "1")
                {
                    ds = "18.5";
                }
                if (datas[160] == "1")
                {
                    ds = "23";
                }              

                if (ds != "")
                {
                    wlm.WriteAttributeString("A_Rate", ds);
                }
                wlm.WriteValue(c.Formatint2(datas[datae + 35]));

               
               

                   

                wlm.WriteEndElement();


                // Items 34 to 36 read indexes 36 to 38. The end call after them closes Part4,
                // which encloses Items 29 to 36.
                wlm.WriteElementString("A_P4_Item34", c.Formatint(datas[datae + 36]));
                wlm.WriteElementString("A_P4_Item35", c.Formatint(datas[datae + 37]));
                wlm.WriteElementString("A_P4_Item36", c.Formatint(datas[datae + 38]));
                wlm.WriteEndElement();


                

                // Part5 reads indexes 39 to 41.
                wlm.WriteStartElement("Part5");
                wlm.WriteElementString("A_P5_Item37", c.Formatint(datas[datae + 39]));
                wlm.WriteElementString("A_P5_Item38", c.Formatint(datas[datae + 40]));
                wlm.WriteElementString("A_P5_Item39", c.Formatint(datas[datae + 41]));
                wlm.WriteEndElement();

                // Part6 reads indexes 51 to 54.
                wlm.WriteStartElement("Part6");
                wlm.WriteElementString("A_P6_Item1", c.Formatint(datas[datae + 51]));
                wlm.WriteElementString("A_P6_Item2", c.Formatint(datas[datae + 52]));
                wlm.WriteElementString("A_P6_Item3", c.Formatint(datas[datae + 53]));
                wlm.WriteElementString("A_P6_Item4", c.Formatint(datas[datae + 54]));

                wlm.WriteEndElement();


                // Part7 holds nine rows read in groups of four consecutive indexes starting at 59:
                // a year value passed through fc with the fixed argument "2025", then columns A, B
                // and C. Row k starts at 59 + 4 × (k − 1), so row 9 reads 91 to 94.
                wlm.WriteStartElement("Part7");

                //fecha1


                ds = fc.fConviertedd_mm_YYaCCYY_MM_DDE(datas[datae + 59], "2025");
                wlm.WriteElementString("A_P7_TaxYear_1", ds);
                wlm.WriteElementString("A_P7_ColumnA_1", c.Formatint(datas[datae + 60]));
                wlm.WriteElementString("A_P7_ColumnB_1", c.Formatint(datas[datae + 61]));
                wlm.WriteElementString("A_P7_ColumnC_1", c.Formatint(datas[datae + 62]));
                ds = fc.fConviertedd_mm_YYaCCYY_MM_DDE(datas[datae + 63], "2025");
                wlm.WriteElementString("A_P7_TaxYear_2", ds);
                wlm.WriteElementString("A_P7_ColumnA_2", c.Formatint(datas[datae + 64]));
                wlm.WriteElementString("A_P7_ColumnB_2", c.Formatint(datas[datae + 65]));
                wlm.WriteElementString("A_P7_ColumnC_2", c.Formatint(datas[datae + 66]));
                ds = fc.fConviertedd_mm_YYaCCYY_MM_DDE(datas[datae + 67], "2025");
                wlm.WriteElementString("A_P7_TaxYear_3", ds);
                wlm.WriteElementString("A_P7_ColumnA_3", c.Formatint(datas[datae + 68]));
                wlm.WriteElementString("A_P7_ColumnB_3", c.Formatint(datas[datae + 69]));
                wlm.WriteElementString("A_P7_ColumnC_3", c.Formatint(datas[datae + 70]));
                ds = fc.fConviertedd_mm_YYaCCYY_MM_DDE(datas[datae + 71], "2025");
                wlm.WriteElementString("A_P7_TaxYear_4", ds);
                wlm.WriteElementString("A_P7_ColumnA_4", c.Formatint(datas[datae + 72]));
                wlm.WriteElementString("A_P7_ColumnB_4", c.Formatint(datas[datae + 73]));
                wlm.WriteElementString("A_P7_ColumnC_4", c.Formatint(datas[datae + 74]));
                ds = fc.fConviertedd_mm_YYaCCYY_MM_DDE(datas[datae + 75], "2025");
                wlm.WriteElementString("A_P7_TaxYear_5", ds);
                wlm.WriteElementString("A_P7_ColumnA_5", c.Formatint(datas[datae + 76]));
                wlm.WriteElementString("A_P7_ColumnB_5", c.Formatint(datas[datae + 77]));
                wlm.WriteElementString("A_P7_ColumnC_5", c.Formatint(datas[datae + 78]));
                ds = fc.fConviertedd_mm_YYaCCYY_MM_DDE(datas[datae + 79], "2025");
                wlm.WriteElementString("A_P7_TaxYear_6", ds);
                wlm.WriteElementString("A_P7_ColumnA_6", c.Formatint(datas[datae + 80]));
                wlm.WriteElementString("A_P7_ColumnB_6", c.Formatint(datas[datae + 81]));
                wlm.WriteElementString("A_P7_ColumnC_6", c.Formatint(datas[datae + 82]));
                ds = fc.fConviertedd_mm_YYaCCYY_MM_DDE(datas[datae + 83], "2025");
                wlm.WriteElementString("A_P7_TaxYear_7", ds);
                wlm.WriteElementString("A_P7_ColumnA_7", c.Formatint(datas[datae + 84]));
                wlm.WriteElementString("A_P7_ColumnB_7", c.Formatint(datas[datae + 85]));
                wlm.WriteElementString("A_P7_ColumnC_7", c.Formatint(datas[datae + 86]));
                ds = fc.fConviertedd_mm_YYaCCYY_MM_DDE(datas[datae + 87], "2025");
                wlm.WriteElementString("A_P7_TaxYear_8", ds);
                wlm.WriteElementString("A_P7_ColumnA_8", c.Formatint(datas[datae + 88]));
                wlm.WriteElementString("A_P7_ColumnB_8", c.Formatint(datas[datae + 89]));
                wlm.WriteElementString("A_P7_ColumnC_8", c.Formatint(datas[datae + 90]));
                ds = fc.fConviertedd_mm_YYaCCYY_MM_DDE(datas[datae + 91], "2025");
                wlm.WriteElementString("A_P7_TaxYear_9", ds);
                wlm.WriteElementString("A_P7_ColumnA_9", c.Formatint(datas[datae + 92]));
                wlm.WriteElementString("A_P7_ColumnB_9", c.Formatint(datas[datae + 93]));
                wlm.WriteElementString("A_P7_ColumnC_9", c.Formatint(datas[datae + 94]));

                // Row 10 is not read from datas: its year is empty and its three columns are
                // Formatint of an empty string.
                ds = "";
                wlm.WriteElementString("A_P7_TaxYear_10", ds);
                wlm.WriteElementString("A_P7_ColumnA_10", c.Formatint(""));
                wlm.WriteElementString("A_P7_ColumnB_10", c.Formatint(""));
                wlm.WriteElementString("A_P7_ColumnC_10", c.Formatint(""));

             

              // Item11 comes from index 95 and is the last element inside Part7.
              wlm.WriteElementString("A_P7_Item11", c.Formatint(datas[datae + 95]));

              

              

              

                // This end closes Part7, and the next closes ScheduleA opened at the top. Both
                // must stay after the last write so the nesting balances.
                wlm.WriteEndElement();

               

                wlm.WriteEndElement();

               





                // errore is derived only from nllllik. A nonzero count appends text lines to
                // Erororslista and clears cualificayesno, recording the problem in shared state
                // rather than throwing.
                errore = 0;
               
              
                if (nllllik!=0)
                {
                    errore++;
              
                }
               


                // The message is added as four entries, a marker, two text lines and a dashed
                // separator, so readers of Erororslista see it as one block.
                if (errore > 0)
                {
                    Erororslista.Add("error");
                    Erororslista.Add("Anejo A falta uno de los sigientes campos");
                    Erororslista.Add(" Benefits Under, Case Number,Jobs Current,  Jobs Required.");
                    Erororslista.Add("---------------------------------");
                    cualificayesno = false;
                }

               
           

                
            }
            catch (Exception ee)
            {
                // The exception message is passed to c.trampa and the method returns normally, so
                // the caller cannot tell from the call alone that ScheduleA was cut short.
                c.trampa(1, "Error Posible No Hay Data Guardada" + ee.Message.ToString());
            }
        }




        /// <summary>
        /// Emits at most one ScheduleG, for the first datasGd record whose sequence equals
        /// esequence and whose row-15 totals in both parts sum to a nonzero value. With no such
        /// record, or a null datasGd, nothing is written. datasG and datasGG supply the variable
        /// rows of Part1 and Part2. In all three arrays, a record starts at an entry equal to DSP
        /// and its fields sit at fixed offsets from it. Unlike in anejosAnew, c here is a class
        /// member, not a local.
        /// </summary>
        protected internal void anejosG(XmlWriter wlm, string[] datasG, string[] datasGG, string[] datasGd, string esequence)
        {


           // The empty catch below swallows any exception, for example an offset past the end of
           // an array when a DSP marker sits near its end. The method then returns with whatever
           // was already written left in wlm, possibly with elements still open.
           try
            {
               string ds = "";
               long aca = 0;
               bool call = false;
           

            


                // Sets the inherited Ano to "2040", which is the fc argument for the year of every
                // matched datasG and datasGG row. It stays set on the object after the call.
                base.Ano = "2040";
         



               call = false; ;
               if (datasGd != null)
               {
                   for (int W = 0; W < datasGd.Length; W++)
                   {
                       // From a marker at W, offsets up to W+92 are read, so each marked record
                       // needs at least 93 entries for the reads below to stay in range.
                       if (datasGd[W] == DSP)
                       {
                           // Offset 90 holds the record's sequence. esequence is a string, so
                           // ToString returns it unchanged and the match is an exact ordinal
                           // string comparison.
                           if(datasGd[W+90]==esequence.ToString())
                            {

                                // aca sums offsets 45 to 49 and 79 to 83 through
                                // c.tranformacadealong; these are the fields written below as row
                                // 15 of Part1 and of Part2. Example: 100 at offset 45 and −100 at
                                // offset 79 sum to 0, so the record is skipped. aca carries into
                                // the next matching record only when it is 0, because any nonzero
                                // total ends the scan at the break.
                                aca = aca+ c.tranformacadealong(datasGd[W + 45]);
                                aca = aca + c.tranformacadealong(datasGd[W + 46]);
                                aca = aca + c.tranformacadealong(datasGd[W + 47]);
                                aca = aca + c.tranformacadealong(datasGd[W + 48]);
                                aca = aca + c.tranformacadealong(datasGd[W + 49]);
                                aca = aca + c.tranformacadealong(datasGd[W + 79]);
                                aca = aca + c.tranformacadealong(datasGd[W + 80]);
                                aca = aca + c.tranformacadealong(datasGd[W + 81]);
                                aca = aca + c.tranformacadealong(datasGd[W + 82]);
                                aca = aca + c.tranformacadealong(datasGd[W + 83]);

                                // Together the two tests select the record for any nonzero total,
                                // positive or negative.
                                if (aca >0)
                                {
                                    call = true; 
                                }
                                if (aca < 0)
                                {
                                    call = true;
                                }

                                if (call)
                                {
                                   // ScheduleG>
                                    AnejoGsequencer = AnejoGsequencer + esequence.ToString() + "h";
                                       // AnejoGsequencer, just above, appends the caller's
                                       // esequence plus h, while G_Sequence below uses Gesequence,
                                       // a separate counter incremented once per emitted schedule.
                                       // The two can differ: if Gesequence starts at 0, a record
                                       // with esequence 4 is written as G_Sequence 1 on the first
                                       // emission.
                                       wlm.WriteStartElement("ScheduleG");
                                       Gesequence++;

                                       //<G_Sequence>
                                        wlm.WriteElementString("G_Sequence", Gesequence.ToString());

                                        // TotalExempt is the default. Offset 91 set to "1" gives
                                        // FullyTaxable, and offset 92 set to "1" gives PartExempt,
                                        // which wins when both are set.
                                        ds = "TotalExempt";
                                       if (datasGd[W + 91] == "1")
                                       {
                                           ds = "FullyTaxable";
                                       }
                                       if (datasGd[W + 92] == "1")
                                       {
                                           ds = "PartExempt";
                                       }
                                      //G_IncomeType>
                                        wlm.WriteElementString("G_IncomeType", ds);

                                           // Offset 27 is written as raw text without a formatter,
                                           // which is why row 12 below skips it and reads column B
                                           // from offset 28.
                                           wlm.WriteElementString("G_PartiallyExemptIncomeAct", datasGd[W+27]);
                                           wlm.WriteStartElement("Part1");

                                               // eee numbers the Part1 rows built from datasG,
                                               // starting at 1 for the first matched record.
                                               int eee = 0;
                                           if(datasG!=null)
                                            {
                                                    for (int WW = 0; WW < datasG.Length; WW++)
                                                    {
                                                        if (datasG[WW] == DSP)
                                                        {

                                                            // Each datasG record keeps its sequence at offset 8
                                                            // and its row at offsets 1 to 7: year, columns A to
                                                            // E, expiration. Rows are numbered in the order
                                                            // matching records appear, giving names such as
                                                            // G_P1_ColYear1 and G_P1_ColYear2.
                                                            if (datasG[WW + 8] == esequence.ToString())
                                                            {
                                                                eee++;


                                                                ds = "";
                                                                ds = datasG[1 + WW];
                                                                // The year goes through fc with Ano, set to "2040"
                                                                // at the start of this method.
                                                                ds = fc.fConviertedd_mm_YYaCCYY_MM_DDE(ds, Ano);

                                                                wlm.WriteElementString("G_P1_ColYear" + eee.ToString(), ds);
                                                                wlm.WriteElementString("G_P1_ColAItem"+ eee.ToString(), c.Formatint(datasG[2 + WW]));
                                                                wlm.WriteElementString("G_P1_ColBItem" + eee.ToString(), c.Formatint(datasG[3 + WW]));
                                                                wlm.WriteElementString("G_P1_ColCItem" + eee.ToString(), c.Formatint(datasG[4 + WW]));
                                                                wlm.WriteElementString("G_P1_ColDItem" + eee.ToString(), c.Formatint(datasG[5 + WW]));
                                                                wlm.WriteElementString("G_P1_ColEItem" + eee.ToString(), c.Formatint(datasG[6 + WW]));
                                                                ds = "";
                                                                ds = datasG[7 + WW];
                                                                // The expiration goes through fc with the fixed
                                                                // argument "2045" instead of Ano.
                                                                ds = fc.fConviertedd_mm_YYaCCYY_MM_DDE(ds, "2045");

                                                                wlm.WriteElementString("G_P1_ColExpiration" + eee.ToString(), ds);
                                                                
                                                                


                                                            }

                                                        }

                                                    }

                                                }
                                                // eee holds the last row number written, so the
                                                // increment gives the first free row. The loop then
                                                // pads up to row 9 with an empty year, "0" in
                                                // columns A to E and an empty expiration. Example:
                                                // two matches write rows 1 and 2, eee becomes 3, and
                                                // rows 3 to 9 are padded; with no matches all nine
                                                // rows are padding.
                                                eee++;
                                           for (int ws = eee; ws < 10; ws++)
                                           {
                                               ds = "";
                                               wlm.WriteElementString("G_P1_ColYear" + ws.ToString(), ds);
                                               ds = "0";
                                               wlm.WriteElementString("G_P1_ColAItem" + ws.ToString(), ds);
                                               wlm.WriteElementString("G_P1_ColBItem" + ws.ToString(), ds);
                                               wlm.WriteElementString("G_P1_ColCItem" + ws.ToString(), ds);
                                               wlm.WriteElementString("G_P1_ColDItem" + ws.ToString(), ds);
                                               wlm.WriteElementString("G_P1_ColEItem" + ws.ToString(), ds);
                                               ds = "";
                                               wlm.WriteElementString("G_P1_ColExpiration" + ws.ToString(), ds);
                                           }


                                           // Rows 10 to 15 come from fixed offsets of the datasGd
                                           // record. Row 10 reads 15 to 19 and row 11 reads 20 to
                                           // 24. Rows 12 and 13 each have a year, five columns and
                                           // an expiration. Row 14 reads 40 to 44 and row 15 reads
                                           // 45 to 49.
                                           wlm.WriteElementString("G_P1_ColAItem10", c.Formatint(datasGd[W + 15]));
                                              wlm.WriteElementString("G_P1_ColBItem10", c.Formatint(datasGd[W + 16]));
                                              wlm.WriteElementString("G_P1_ColCItem10", c.Formatint(datasGd[W + 17]));
                                              wlm.WriteElementString("G_P1_ColDItem10", c.Formatint(datasGd[W + 18]));
                                              wlm.WriteElementString("G_P1_ColEItem10", c.Formatint(datasGd[W + 19]));

                                             
                                                  
                                              // The losses flag is the fixed text No and is
                                              // written between row 10 and row 11.
                                              ds = "No";
                                              wlm.WriteElementString("G_P1_2020LossesFiled", ds);
                                              wlm.WriteElementString("G_P1_ColAItem11", c.Formatint(datasGd[W + 20]));
                                              wlm.WriteElementString("G_P1_ColBItem11", c.Formatint(datasGd[W + 21]));
                                              wlm.WriteElementString("G_P1_ColCItem11", c.Formatint(datasGd[W + 22]));
                                              wlm.WriteElementString("G_P1_ColDItem11", c.Formatint(datasGd[W + 23]));
                                              wlm.WriteElementString("G_P1_ColEItem11", c.Formatint(datasGd[W + 24]));
                                              // The years and expirations of rows 12 and 13 go
                                              // through fc with "2035", not with the Ano value
                                              // used for rows 1 to 9.
                                              ds = "";
                                              ds = datasGd[W + 25];
                                              ds = fc.fConviertedd_mm_YYaCCYY_MM_DDE(ds, "2035");
                                              wlm.WriteElementString("G_P1_ColYear12", ds);
                                              wlm.WriteElementString("G_P1_ColAItem12", c.Formatint(datasGd[W + 26]));
                                              wlm.WriteElementString("G_P1_ColBItem12", c.Formatint(datasGd[W + 28]));
                                              wlm.WriteElementString("G_P1_ColCItem12", c.Formatint(datasGd[W + 29]));
                                              wlm.WriteElementString("G_P1_ColDItem12", c.Formatint(datasGd[W + 30]));
                                              wlm.WriteElementString("G_P1_ColEItem12", c.Formatint(datasGd[W + 31]));
                                              ds = "";
                                              ds = datasGd[W + 32];
                                              ds = fc.fConviertedd_mm_YYaCCYY_MM_DDE(ds, "2035");
                                              wlm.WriteElementString("G_P1_ColExpiration12", ds);
                                              ds = "";
                                              ds = datasGd[W + 33];
                                              ds = fc.fConviertedd_mm_YYaCCYY_MM_DDE(ds, "2035");
                                              wlm.WriteElementString("G_P1_ColYear13", ds);
                                              wlm.WriteElementString("G_P1_ColAItem13", c.Formatint(datasGd[W + 34]));
                                              wlm.WriteElementString("G_P1_ColBItem13", c.Formatint(datasGd[W + 35]));
                                              wlm.WriteElementString("G_P1_ColCItem13", c.Formatint(datasGd[W + 36]));
                                              wlm.WriteElementString("G_P1_ColDItem13", c.Formatint(datasGd[W + 37]));
                                              wlm.WriteElementString("G_P1_ColEItem13", c.Formatint(datasGd[W + 38]));
                                              ds = "";
                                              ds = datasGd[W + 39];
                                              ds = fc.fConviertedd_mm_YYaCCYY_MM_DDE(ds, "2035");
                                              wlm.WriteElementString("G_P1_ColExpiration13", ds);
                                              wlm.WriteElementString("G_P1_ColAItem14", c.Formatint(datasGd[W + 40]));
                                              wlm.WriteElementString("G_P1_ColBItem14", c.Formatint(datasGd[W + 41]));
                                              wlm.WriteElementString("G_P1_ColCItem14", c.Formatint(datasGd[W + 42]));
                                              wlm.WriteElementString("G_P1_ColDItem14", c.Formatint(datasGd[W + 43]));
                                              wlm.WriteElementString("G_P1_ColEItem14", c.Formatint(datasGd[W + 44]));
                                              // Row 15 reads the same five offsets that fed the
                                              // first half of aca, so these values took part in
                                              // selecting this record.
                                              wlm.WriteElementString("G_P1_ColAItem15", c.Formatint(datasGd[W + 45]));
                                              wlm.WriteElementString("G_P1_ColBItem15", c.Formatint(datasGd[W + 46]));
                                              wlm.WriteElementString("G_P1_ColCItem15", c.Formatint(datasGd[W + 47]));
                                              wlm.WriteElementString("G_P1_ColDItem15", c.Formatint(datasGd[W + 48]));
                                              wlm.WriteElementString("G_P1_ColEItem15", c.Formatint(datasGd[W + 49]));


                               
                              
                                        // Closes Part1. Part2 below repeats the same layout with
                                        // its own data array, offsets and fc arguments.
                                        wlm.WriteEndElement();

                                           


                                           // Segunda Parte.
                                           wlm.WriteStartElement("Part2");
                                           // eee restarts at 0 so Part2 rows are numbered
                                           // independently of Part1.
                                           eee = 0;

                                           if (datasGG != null)
                                           {
                                               for (int WW = 0; WW < datasGG.Length; WW++)
                                               {
                                                   if (datasGG[WW] == DSP)
                                                   {
                                                       // datasGG uses the datasG layout, with the sequence
                                                       // at offset 8 and the row at 1 to 7. Its expiration
                                                       // goes through fc with "2039".
                                                       if(datasGG[WW+8] == esequence.ToString())
                                                        {
                                                          eee++;
                                                          ds = "";
                                                          ds = datasGG[1 + WW];
                                                          ds = fc.fConviertedd_mm_YYaCCYY_MM_DDE(ds, Ano);
                                                          wlm.WriteElementString("G_P2_ColYear" + eee.ToString(), ds);
                                                          wlm.WriteElementString("G_P2_ColAItem" + eee.ToString(), c.Formatint(datasGG[2 + WW]));
                                                          wlm.WriteElementString("G_P2_ColBItem" + eee.ToString(), c.Formatint(datasGG[3 + WW]));
                                                          wlm.WriteElementString("G_P2_ColCItem" + eee.ToString(), c.Formatint(datasGG[4 + WW]));
                                                          wlm.WriteElementString("G_P2_ColDItem" + eee.ToString(), c.Formatint(datasGG[5 + WW]));
                                                          wlm.WriteElementString("G_P2_ColEItem" + eee.ToString(), c.Formatint(datasGG[6 + WW]));
                                                          ds = "";
                                                          ds = datasGG[7 + WW];
                                                          ds = fc.fConviertedd_mm_YYaCCYY_MM_DDE(ds, "2039");
                                                          wlm.WriteElementString("G_P2_ColExpiration" + eee.ToString(), ds);
                                                        }
                                                   }
                                               }
                                           }

                                           // Same padding rule as Part1: rows after the last match
                                           // up to row 9 get an empty year and expiration and "0"
                                           // in each column.
                                           eee++;
                                           for (int ws = eee; ws < 10; ws++)
                                           {
                                               ds = "";
                                               wlm.WriteElementString("G_P2_ColYear" + ws.ToString(), ds);
                                               ds = "0";
                                               wlm.WriteElementString("G_P2_ColAItem" + ws.ToString(), ds);
                                               wlm.WriteElementString("G_P2_ColBItem" + ws.ToString(), ds);
                                               wlm.WriteElementString("G_P2_ColCItem" + ws.ToString(), ds);
                                               wlm.WriteElementString("G_P2_ColDItem" + ws.ToString(), ds);
                                               wlm.WriteElementString("G_P2_ColEItem" + ws.ToString(), ds);
                                               ds = "";
                                               wlm.WriteElementString("G_P2_ColExpiration" + ws.ToString(), ds);
                                           }


                                           // Part2 fixed rows read offsets 50 to 83. Row 10 reads
                                           // 50 to 54 and row 11 reads 55 to 59. Row 12 has its
                                           // year at 60, columns at 61 to 65 and expiration at 66.
                                           // Row 13 has its year at 67, columns at 68 to 72 and
                                           // expiration at 73. Row 14 reads 74 to 78 and row 15
                                           // reads 79 to 83, with dates going through fc with
                                           // "2039".
                                           wlm.WriteElementString("G_P2_ColAItem10", c.Formatint(datasGd[W + 50]));
                                           wlm.WriteElementString("G_P2_ColBItem10", c.Formatint(datasGd[W + 51]));
                                           wlm.WriteElementString("G_P2_ColCItem10", c.Formatint(datasGd[W + 52]));
                                           wlm.WriteElementString("G_P2_ColDItem10", c.Formatint(datasGd[W + 53]));
                                           wlm.WriteElementString("G_P2_ColEItem10", c.Formatint(datasGd[W + 54]));

                                           // As in Part1, the losses flag is the fixed text No,
                                           // placed before row 11.
                                           ds = "No";
                                           wlm.WriteElementString("G_P2_2020LossesFiled", ds);
                                           wlm.WriteElementString("G_P2_ColAItem11", c.Formatint(datasGd[W + 55]));
                                           wlm.WriteElementString("G_P2_ColBItem11", c.Formatint(datasGd[W + 56]));
                                           wlm.WriteElementString("G_P2_ColCItem11", c.Formatint(datasGd[W + 57]));
                                           wlm.WriteElementString("G_P2_ColDItem11", c.Formatint(datasGd[W + 58]));
                                           wlm.WriteElementString("G_P2_ColEItem11", c.Formatint(datasGd[W + 59]));
                                           ds = "";
                                           ds = datasGd[W + 60];
                                           ds = fc.fConviertedd_mm_YYaCCYY_MM_DDE(ds, "2039");
                                           wlm.WriteElementString("G_P2_ColYear12", ds);
                                           wlm.WriteElementString("G_P2_ColAItem12", c.Formatint(datasGd[W + 61]));
                                           wlm.WriteElementString("G_P2_ColBItem12", c.Formatint(datasGd[W + 62]));
                                           wlm.WriteElementString("G_P2_ColCItem12", c.Formatint(datasGd[W + 63]));
                                           wlm.WriteElementString("G_P2_ColDItem12", c.Formatint(datasGd[W + 64]));
                                           wlm.WriteElementString("G_P2_ColEItem12", c.Formatint(datasGd[W + 65]));
                                           ds = "";
                                           ds = datasGd[W + 66];
                                           ds = fc.fConviertedd_mm_YYaCCYY_MM_DDE(ds, "2039");
                                           wlm.WriteElementString("G_P2_ColExpiration12", ds);
                                           ds = "";
                                           ds = datasGd[W + 67];
                                           ds = fc.fConviertedd_mm_YYaCCYY_MM_DDE(ds, "2039");
                                           wlm.WriteElementString("G_P2_ColYear13", ds);
                                           wlm.WriteElementString("G_P2_ColAItem13", c.Formatint(datasGd[W + 68]));
                                           wlm.WriteElementString("G_P2_ColBItem13", c.Formatint(datasGd[W + 69]));
                                           wlm.WriteElementString("G_P2_ColCItem13", c.Formatint(datasGd[W + 70]));
                                           wlm.WriteElementString("G_P2_ColDItem13", c.Formatint(datasGd[W + 71]));
                                           wlm.WriteElementString("G_P2_ColEItem13", c.Formatint(datasGd[W + 72]));
                                           ds = "";
                                           ds = datasGd[W + 73];
                                           ds = fc.fConviertedd_mm_YYaCCYY_MM_DDE(ds, "2039");
                                           wlm.WriteElementString("G_P2_ColExpiration13", ds);
                                           wlm.WriteElementString("G_P2_ColAItem14", c.Formatint(datasGd[W + 74]));
                                           wlm.WriteElementString("G_P2_ColBItem14", c.Formatint(datasGd[W + 75]));
                                           wlm.WriteElementString("G_P2_ColCItem14", c.Formatint(datasGd[W + 76]));
                                           wlm.WriteElementString("G_P2_ColDItem14", c.Formatint(datasGd[W + 77]));
                                           wlm.WriteElementString("G_P2_ColEItem14", c.Formatint(datasGd[W + 78]));
                                           // Row 15 reads offsets 79 to 83, the second half of the
                                           // aca total that selected this record.
                                           wlm.WriteElementString("G_P2_ColAItem15", c.Formatint(datasGd[W + 79]));
                                           wlm.WriteElementString("G_P2_ColBItem15", c.Formatint(datasGd[W + 80]));
                                           wlm.WriteElementString("G_P2_ColCItem15", c.Formatint(datasGd[W + 81]));
                                           wlm.WriteElementString("G_P2_ColDItem15", c.Formatint(datasGd[W + 82]));
                                           wlm.WriteElementString("G_P2_ColEItem15", c.Formatint(datasGd[W + 83]));
                                    

                                           wlm.WriteEndElement();

                                    // Closes ScheduleG opened above, balancing the ScheduleG,
                                    // Part1 and Part2 start calls.
                                    wlm.WriteEndElement();

                                // break leaves only the datasGd loop, so at most one ScheduleG is
                                // written per call even if later records also match esequence.
                                break;

                            }

                       }
                   }
               }


               }
            }
            catch
            {
            }




        }





        //FIN CLASE.//
    }
}
