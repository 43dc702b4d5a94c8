/*
 * Turns flat string arrays of records into the XML sections Statement13, Statement20, Statement22,
 * Statement33 and Statement34, and checks a finished file against an XSD schema. In every array an
 * entry equal to the class's DSP value starts a record, and that record's fields are read at fixed
 * offsets after the marker. Each Detalle method makes two passes: the first counts matching
 * markers, and only a nonzero count lets the second pass write one Detail per record followed by
 * column totals. The methods write into a caller-supplied XmlWriter that must already be open
 * where these child elements are allowed. Valida_Conducto then validates the saved output and
 * appends the validator's messages to Erororslista.
 */
using System;
using System.Collections.Generic;
using automlib;
using System.Xml;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.Data.SqlClient;
using System.Windows.Forms;
  
namespace Garmebex
{
    public partial class ClassXLMLIncent : automlib.Clasedata
    {
        /// <summary>
        /// Writes Statement13, with one Detail per DSP record holding a name, an ID and four
        /// amounts, and then one total element for each of the four amount columns. Each record
        /// uses the marker plus six more entries, so a marker at index 10 reads the name at 11, the
        /// ID at 12 and the amounts at 13 to 16. The esequence argument is not read. Any exception,
        /// such as a marker too close to the end of datas, is caught and discarded, and elements
        /// already started on wlm are left as they are.
        /// </summary>
        protected internal void Detalle13(XmlWriter wlm, string[] datas,int esequence)
        {
            try
            {
                // This holds the marker count during the first pass and then becomes the running
                // total of the first amount column.
                long alinea13=0;
                bool datallena13 = false;
               
                // These are the running totals for the second, third and fourth amount columns,
                // filled only during the writing pass.
                long alinea13b=0;
                long alinea13c = 0;
                long alinea13d = 0;

                datallena13 = false;

                // When datas is null nothing is written and the method returns without error.
                if (datas != null)
                {

                    // This first pass only counts markers, so no element is written for an array
                    // that has no records.
                    for (int i = 0; i < datas.Length; i++)
                    {
                        if (datas[i]==DSP)
                        {
                            alinea13++;                                                
                        }
                    }
                   
                    // A nonzero count sets the flag that opens the statement element; with no
                    // markers the writer is left untouched.
                    if (alinea13 > 0)
                    {
                        datallena13 = true;                        
                    }
                    if (alinea13 < 0)
                    {
                        datallena13 = true;
                    }



                    if (datallena13 == true)
                    {
                        // The counter must go back to zero here because alinea13 is now reused as
                        // the column A sum, and keeping the count would add it to the total.
                        alinea13 = 0; alinea13b = 0; alinea13c = 0; alinea13d=0;
                        wlm.WriteStartElement("Statement13");
                        // This second pass visits the same markers that were counted above, so the
                        // number of Detail elements equals the count.
                        for (int i=0;i < datas.Length; i++)
                        {
                            if (datas[i]==DSP)
                            {
                                wlm.WriteStartElement("Detail");
                                // Item1 is always the literal "1" for every record, whatever its
                                // position in the array.
                                wlm.WriteElementString("Stm13_Item1", "1");

                                //1st
                                wlm.WriteElementString("Stm13_Name", c.tbd(datas[i + 1]));                                
                                // The ID type is written as the fixed text "FEIN" for every
                                // record, even when the ID field is empty.
                                wlm.WriteElementString("Stm13_IDType","FEIN");

                                // Hyphens are removed from the ID before c.tbd is applied, so an
                                // input of 12-3456789 is passed on as 123456789.
                                wlm.WriteElementString("Stm13_ID", c.tbd(datas[i + 2].Replace("-","")));

                                // Each amount is written through c.Formatint2, and the same raw
                                // string is also converted by c.tranformacadealong and added to
                                // its column sum on the next line.
                                wlm.WriteElementString("Stm13_First", c.Formatint2(datas[i + 3]));
                                // With two records whose first amounts convert to 100 and 250,
                                // alinea13 ends at 350, and that sum is what ColATotals writes.
                                alinea13 = alinea13 + c.tranformacadealong(datas[i + 3]);

                                wlm.WriteElementString("Stm13_Second", c.Formatint2(datas[i + 4]));
                                alinea13b = alinea13b + c.tranformacadealong(datas[i + 4]);

                                wlm.WriteElementString("Stm13_Third", c.Formatint2(datas[i + 5]));
                                alinea13c = alinea13c + c.tranformacadealong(datas[i + 5]);

                                wlm.WriteElementString("Stm13_Fourth", c.Formatint2(datas[i + 6]));
                                alinea13d = alinea13d + c.tranformacadealong(datas[i + 6]);                                

                                wlm.WriteEndElement();                                
                            }
                        }
                        // The totals are written after all Detail elements, so they hold sums over
                        // every record, each total in its own wrapper element.
                        wlm.WriteStartElement("ColATotals");
                        wlm.WriteElementString("Stm13_ColA_Total1", c.Formatint2(alinea13.ToString()));

                        wlm.WriteEndElement();

                        wlm.WriteStartElement("ColBTotals");
                        wlm.WriteElementString("Stm13_ColB_Total1", c.Formatint2(alinea13b.ToString()));
                        wlm.WriteEndElement();

                        wlm.WriteStartElement("ColCTotals");
                        wlm.WriteElementString("Stm13_ColC_Total1", c.Formatint2(alinea13c.ToString()));
                        wlm.WriteEndElement();


                        wlm.WriteStartElement("ColDTotals");
                        wlm.WriteElementString("Stm13_ColD_Total1", c.Formatint2(alinea13d.ToString()));
                        wlm.WriteEndElement();

                        // This closes Statement13; it pairs with the start element written before
                        // the detail loop.
                        wlm.WriteEndElement();

                    }
                }
            }
            catch 
            { }
        }
        /// <summary>
        /// Writes Statement20 from DSP records whose fourth entry after the marker (i+3) equals
        /// esequence as text. A record is read as far as i+131, so each one needs at least 131
        /// entries after its marker. Each Detail gets dates converted from the entry at i+1 and
        /// amounts from the entry at i+131, and the entry at i+2 feeds the running total.
        /// Exceptions are caught and discarded, as in Detalle13.
        /// </summary>
        protected internal void Detalle20(XmlWriter wlm, string[] datas, int esequence)
        {
            try
            {
                long alinea20 = 0;
                bool datallena20 = false;
                string ca = "";

                datallena20 = false;

                if (datas != null)
                {

                    // The && short-circuits, so i+3 is read only at a marker; a marker within
                    // three entries of the end throws, and the catch ends the method.
                    for (int i = 0; i < datas.Length; i++)
                    {
                        
                        
                        if (datas[i] == DSP && datas[i+3]==esequence.ToString())
                                {
                            alinea20++;
                        }
                        
                    }

                    if (alinea20 > 0)
                    {
                        datallena20 = true;
                    }
                    if (alinea20 < 0)
                    {
                        datallena20 = true;
                    }



                    // The statement is written only when at least one record carries the requested
                    // esequence.
                    if (datallena20 == true)
                    {
                        alinea20 = 0; 
                        wlm.WriteStartElement("Statement20");
                        for (int i = 0; i < datas.Length; i++)
                        {
                            // Records with another value at i+3 are skipped here as well, so
                            // Detail elements match exactly the records counted above.
                            if (datas[i] == DSP && datas[i +3] == esequence.ToString())
                            {
                                wlm.WriteStartElement("Detail");
                                // Item1 takes the esequence argument itself, not a value read from
                                // the record.
                                wlm.WriteElementString("Stm20_Item1", esequence.ToString());
                                // The entry at i+1 is converted by
                                // fc.fConviertedd_mm_YYaCCYY_MM_DDE together with the class field
                                // Ano, and the result is kept in ca for the element below.
                                ca = fc.fConviertedd_mm_YYaCCYY_MM_DDE(datas[i + 1], Ano);
                                    
                                    
                                //1st
                                wlm.WriteElementString("Stm20_LossDate", ca);  
                                // LossReturn, PrevUsed and AmoutAvailable are all written from the
                                // same entry at i+131.
                                wlm.WriteElementString("Stm20_LossReturn", c.Formatint2(datas[i+131]));
                                
                                    // The conversion is repeated on the same input, so
                                    // PrevUsedDate and, further down, Expiration get the same date
                                    // text as LossDate.
                                    ca = fc.fConviertedd_mm_YYaCCYY_MM_DDE(datas[i + 1],Ano);
                                    wlm.WriteElementString("Stm20_PrevUsedDate", ca);  
                                wlm.WriteElementString("Stm20_PrevUsed", c.Formatint2(datas[i+131]));
                                wlm.WriteElementString("Stm20_AmoutAvailable", c.Formatint2(datas[i + 131]));
                                
                               ca = fc.fConviertedd_mm_YYaCCYY_MM_DDE(datas[i + 1],Ano);
                                     
                              
                                  wlm.WriteElementString("Stm20_Expiration", ca);

                                  // Only the entry at i+2 is added to the total; it is not written
                                  // as its own element in the Detail.
                                  alinea20 = alinea20 + c.tranformacadealong(datas[i + 2]);
                                wlm.WriteEndElement();                                
                            }
                        }
                        // The single sum alinea20 is written as the ColA, ColB and ColC totals, so
                        // all three show the same formatted value.
                        wlm.WriteStartElement("ColATotals");
                        wlm.WriteElementString("Stm20_ColA_Total1", c.Formatint2(alinea20.ToString()));

                        wlm.WriteEndElement();

                        wlm.WriteStartElement("ColBTotals");
                        wlm.WriteElementString("Stm20_ColB_Total1", c.Formatint2(alinea20.ToString()));
                        wlm.WriteEndElement();

                        wlm.WriteStartElement("ColCTotals");
                        wlm.WriteElementString("Stm20_ColC_Total1", c.Formatint2(alinea20.ToString()));
                        wlm.WriteEndElement();


                        // This closes Statement20, which was opened before the detail loop.
                        wlm.WriteEndElement();


                    }
                }
            }
            catch
            { }
        }
        /// <summary>
        /// Writes Statement22, a four-column, nineteen-line grid per record plus totals grouped by
        /// an item code found at i+101. The tipo argument decides whether the statement is written
        /// at all and which totals appear. The detail loop instead keeps records whose code equals
        /// esequence or esequence2, so the caller's two numbers choose which records are listed.
        /// Unlike the other methods, an exception here passes its message to c.trampa.
        /// </summary>
        protected internal void Detalle22(XmlWriter wlm, string[] datas, int esequence, int esequence2,string tipo)
        {
            try
            {
                // Slot 0 holds the count of records matching tipo; slots 1 to 24 hold four column
                // sums for each code from 1 to 6, laid out as 1 + 4×(code−1) + column. Code 3, for
                // example, uses slots 9 to 12. Slots 25 to 29 are not used.
                long[] alinea22 = new long[30];
                bool datallena22 = false;
                string ca = "";

                datallena22 = false;

                if (datas != null)
                {

                    // Every marker is read at i+101 during counting, so each record must reach
                    // that far or the catch ends the method.
                    for (int i = 0; i < datas.Length; i++)
                    {


                        if (datas[i] == DSP)
                        {
                            // For "ei" codes 1 and 2 count, for "m" codes 3 and 4, for "j" only 5
                            // and for "k" only 6; any other tipo leaves slot 0 at zero and nothing
                            // is written.
                            if (tipo == "ei")
                            {
                                if (datas[i+ 101] == "1" || datas[i + 101] == "2")
                                {
                                    alinea22[0]++;
                                }
                            }

                            if (tipo == "m")
                            {
                                if (datas[i+ 101] == "3" || datas[i + 101] == "4")
                                {
                                    alinea22[0]++;
                                }
                            }
                            if (tipo == "j")
                            {
                                if (datas[i+ 101] == "5")
                                {
                                    alinea22[0]++;
                                }
                            }
                            if (tipo == "k")
                            {
                                if (datas[i+ 101] == "6")
                                {
                                    alinea22[0]++;
                                }
                            }
                        }

                    }

                    // A nonzero count in slot 0 is what opens Statement22; the count itself is not
                    // written anywhere.
                    if (alinea22[0] > 0)
                    {
                        datallena22 = true;
                    }
                    if (alinea22[0] < 0)
                    {
                        datallena22 = true;
                    }



                    if (datallena22 == true)
                    {
                        // The statement element is written only after the count check, and its
                        // matching end element comes after all four totals groups.
                        wlm.WriteStartElement("Statement22");
                        for (int i = 0; i < datas.Length; i++)
                        {
                            if (datas[i] == DSP)
                            {
                                // The comparison is made on text, so an esequence of 1 matches the
                                // code string "1" but not "01".
                                if (datas[i+ 101] == esequence.ToString() || datas[i+ 101] == esequence2.ToString())
                                {
                                    // The code string is kept in ca because it labels the Detail
                                    // and, further down, chooses which group of total slots the
                                    // record feeds.
                                    ca = datas[i + 101];
                                    wlm.WriteStartElement("Detail");
                                    wlm.WriteElementString("Stm22_Item1", ca);


                                    //1st
                                    wlm.WriteStartElement("ColA");
                                    wlm.WriteElementString("Stm22_ColA_Line1", c.Formatint2(datas[i + 1]));
                                    wlm.WriteElementString("Stm22_ColA_Line2", c.Formatint2(datas[i + 5]));
                                    wlm.WriteElementString("Stm22_ColA_Line3", c.Formatint2(datas[i + 9]));
                                    wlm.WriteElementString("Stm22_ColA_Line4", c.Formatint2(datas[i + 13]));
                                    wlm.WriteElementString("Stm22_ColA_Line5", c.Formatint2(datas[i + 17]));
                                    wlm.WriteElementString("Stm22_ColA_Line6", c.Formatint2(datas[i + 21]));
                                    wlm.WriteElementString("Stm22_ColA_Line7", c.Formatint2(datas[i + 25]));
                                    wlm.WriteElementString("Stm22_ColA_Line8", c.Formatint2(datas[i + 29]));
                                    wlm.WriteElementString("Stm22_ColA_Line9", c.Formatint2(datas[i + 33]));
                                    wlm.WriteElementString("Stm22_ColA_Line10", c.Formatint2(datas[i + 37]));
                                    wlm.WriteElementString("Stm22_ColA_Line11", c.Formatint2(datas[i + 41]));
                                    wlm.WriteElementString("Stm22_ColA_Line12", c.Formatint2(datas[i + 45]));
                                    wlm.WriteElementString("Stm22_ColA_Line13", c.Formatint2(datas[i + 49]));
                                    wlm.WriteElementString("Stm22_ColA_Line14", c.Formatint2(datas[i + 53]));
                                    wlm.WriteElementString("Stm22_ColA_Line15", c.Formatint2(datas[i + 57]));
                                    wlm.WriteElementString("Stm22_ColA_Line16", c.Formatint2(datas[i + 61]));
                                    wlm.WriteElementString("Stm22_ColA_Line17", c.Formatint2(datas[i + 65]));
                                    wlm.WriteElementString("Stm22_ColA_Line18", c.Formatint2(datas[i + 69]));
                                    wlm.WriteElementString("Stm22_ColA_Line19", c.Formatint2(datas[i + 73]));
                                    wlm.WriteEndElement();



                                    wlm.WriteStartElement("ColB");
                                    // Column B starts one entry after column A, at i+2, and keeps
                                    // the same step of four per line.
                                    wlm.WriteElementString("Stm22_ColB_Line1", c.Formatint2(datas[i + 2]));
                                    wlm.WriteElementString("Stm22_ColB_Line2", c.Formatint2(datas[i + 6]));
                                    wlm.WriteElementString("Stm22_ColB_Line3", c.Formatint2(datas[i + 10]));
                                    wlm.WriteElementString("Stm22_ColB_Line4", c.Formatint2(datas[i + 14]));
                                    wlm.WriteElementString("Stm22_ColB_Line5", c.Formatint2(datas[i + 18]));
                                    wlm.WriteElementString("Stm22_ColB_Line6", c.Formatint2(datas[i + 22]));
                                    wlm.WriteElementString("Stm22_ColB_Line7", c.Formatint2(datas[i + 26]));
                                    wlm.WriteElementString("Stm22_ColB_Line8", c.Formatint2(datas[i + 30]));
                                    wlm.WriteElementString("Stm22_ColB_Line9", c.Formatint2(datas[i + 34]));
                                    wlm.WriteElementString("Stm22_ColB_Line10", c.Formatint2(datas[i + 38]));
                                    wlm.WriteElementString("Stm22_ColB_Line11", c.Formatint2(datas[i + 42]));
                                    wlm.WriteElementString("Stm22_ColB_Line12", c.Formatint2(datas[i + 46]));
                                    wlm.WriteElementString("Stm22_ColB_Line13", c.Formatint2(datas[i + 50]));
                                    wlm.WriteElementString("Stm22_ColB_Line14", c.Formatint2(datas[i + 54]));
                                    wlm.WriteElementString("Stm22_ColB_Line15", c.Formatint2(datas[i + 58]));
                                    wlm.WriteElementString("Stm22_ColB_Line16", c.Formatint2(datas[i + 62]));
                                    wlm.WriteElementString("Stm22_ColB_Line17", c.Formatint2(datas[i + 66]));
                                    wlm.WriteElementString("Stm22_ColB_Line18", c.Formatint2(datas[i + 70]));
                                    wlm.WriteElementString("Stm22_ColB_Line19", c.Formatint2(datas[i + 74]));
                                    wlm.WriteEndElement();


                                    wlm.WriteStartElement("ColC");
                                    wlm.WriteElementString("Stm22_ColC_Line1", c.Formatint2(datas[i + 3]));
                                    wlm.WriteElementString("Stm22_ColC_Line2", c.Formatint2(datas[i + 7]));
                                    wlm.WriteElementString("Stm22_ColC_Line3", c.Formatint2(datas[i + 11]));
                                    wlm.WriteElementString("Stm22_ColC_Line4", c.Formatint2(datas[i + 15]));
                                    wlm.WriteElementString("Stm22_ColC_Line5", c.Formatint2(datas[i + 19]));
                                    wlm.WriteElementString("Stm22_ColC_Line6", c.Formatint2(datas[i + 23]));
                                    wlm.WriteElementString("Stm22_ColC_Line7", c.Formatint2(datas[i + 27]));
                                    wlm.WriteElementString("Stm22_ColC_Line8", c.Formatint2(datas[i + 31]));
                                    wlm.WriteElementString("Stm22_ColC_Line9", c.Formatint2(datas[i + 35]));
                                    wlm.WriteElementString("Stm22_ColC_Line10", c.Formatint2(datas[i + 39]));
                                    wlm.WriteElementString("Stm22_ColC_Line11", c.Formatint2(datas[i + 43]));
                                    wlm.WriteElementString("Stm22_ColC_Line12", c.Formatint2(datas[i + 47]));
                                    wlm.WriteElementString("Stm22_ColC_Line13", c.Formatint2(datas[i + 51]));
                                    wlm.WriteElementString("Stm22_ColC_Line14", c.Formatint2(datas[i + 55]));
                                    wlm.WriteElementString("Stm22_ColC_Line15", c.Formatint2(datas[i + 59]));
                                    wlm.WriteElementString("Stm22_ColC_Line16", c.Formatint2(datas[i + 63]));
                                    wlm.WriteElementString("Stm22_ColC_Line17", c.Formatint2(datas[i + 67]));
                                    wlm.WriteElementString("Stm22_ColC_Line18", c.Formatint2(datas[i + 71]));
                                    wlm.WriteElementString("Stm22_ColC_Line19", c.Formatint2(datas[i + 75]));
                                    wlm.WriteEndElement();


                                    wlm.WriteStartElement("ColD");
                                    // Column D starts at i+4 and steps by four per line, ending at
                                    // i+76, which is the last grid entry.
                                    wlm.WriteElementString("Stm22_ColD_Line1", c.Formatint2(datas[i + 4]));
                                    wlm.WriteElementString("Stm22_ColD_Line2", c.Formatint2(datas[i + 8]));
                                    wlm.WriteElementString("Stm22_ColD_Line3", c.Formatint2(datas[i + 12]));
                                    wlm.WriteElementString("Stm22_ColD_Line4", c.Formatint2(datas[i + 16]));
                                    wlm.WriteElementString("Stm22_ColD_Line5", c.Formatint2(datas[i + 20]));
                                    wlm.WriteElementString("Stm22_ColD_Line6", c.Formatint2(datas[i + 24]));
                                    wlm.WriteElementString("Stm22_ColD_Line7", c.Formatint2(datas[i + 28]));
                                    wlm.WriteElementString("Stm22_ColD_Line8", c.Formatint2(datas[i + 32]));
                                    wlm.WriteElementString("Stm22_ColD_Line9", c.Formatint2(datas[i + 36]));
                                    wlm.WriteElementString("Stm22_ColD_Line10", c.Formatint2(datas[i + 40]));
                                    wlm.WriteElementString("Stm22_ColD_Line11", c.Formatint2(datas[i + 44]));
                                    wlm.WriteElementString("Stm22_ColD_Line12", c.Formatint2(datas[i + 48]));
                                    wlm.WriteElementString("Stm22_ColD_Line13", c.Formatint2(datas[i + 52]));
                                    wlm.WriteElementString("Stm22_ColD_Line14", c.Formatint2(datas[i + 56]));
                                    wlm.WriteElementString("Stm22_ColD_Line15", c.Formatint2(datas[i + 60]));
                                    wlm.WriteElementString("Stm22_ColD_Line16", c.Formatint2(datas[i + 64]));
                                    wlm.WriteElementString("Stm22_ColD_Line17", c.Formatint2(datas[i + 68]));
                                    wlm.WriteElementString("Stm22_ColD_Line18", c.Formatint2(datas[i + 72]));
                                    wlm.WriteElementString("Stm22_ColD_Line19", c.Formatint2(datas[i + 76]));
                                    wlm.WriteEndElement();


                                    
                                    // The four totals are taken from i+89 to i+92, not from the
                                    // grid entries written above. Because ca holds a single code,
                                    // each record adds into exactly one group of four slots; a
                                    // record with code "2" adds to slots 5 to 8, and one whose
                                    // code is outside 1 to 6 adds to none.
                                    if (ca == "1")
                                        {
                                            alinea22[1] = alinea22[1] + c.tranformacadealong(datas[i + 89]);
                                        }
                                        if (ca == "1")
                                        {
                                            alinea22[2] = alinea22[2] + c.tranformacadealong(datas[i + 90]);
                                        }
                                        if (ca == "1")
                                        {
                                            alinea22[3] = alinea22[3] + c.tranformacadealong(datas[i + 91]);
                                        }
                                        if (ca == "1")
                                        {
                                            alinea22[4] = alinea22[4] + c.tranformacadealong(datas[i + 92]);
                                        }

                                        if (ca == "2")
                                        {
                                            alinea22[5] = alinea22[5] + c.tranformacadealong(datas[i + 89]);
                                        }
                                        if (ca == "2")
                                        {
                                            alinea22[6] = alinea22[6] + c.tranformacadealong(datas[i + 90]);
                                        }
                                        if (ca == "2")
                                        {
                                            alinea22[7] = alinea22[7] + c.tranformacadealong(datas[i + 91]);
                                        }
                                        if (ca == "2")
                                        {
                                            alinea22[8] = alinea22[8] + c.tranformacadealong(datas[i + 92]);
                                        }

                                        if (ca == "3")
                                        {
                                            alinea22[9] = alinea22[9] + c.tranformacadealong(datas[i + 89]);
                                        }
                                        if (ca == "3")
                                        {
                                            alinea22[10] = alinea22[10] + c.tranformacadealong(datas[i + 90]);
                                        }
                                        if (ca == "3")
                                        {
                                            alinea22[11] = alinea22[11] + c.tranformacadealong(datas[i + 91]);
                                        }
                                        if (ca == "3")
                                        {
                                            alinea22[12] = alinea22[12] + c.tranformacadealong(datas[i + 92]);
                                        }
                                        if (ca == "4")
                                        {
                                            alinea22[13] = alinea22[13] + c.tranformacadealong(datas[i + 89]);
                                        }
                                        if (ca == "4")
                                        {
                                            alinea22[14] = alinea22[14] + c.tranformacadealong(datas[i + 90]);
                                        }
                                        if (ca == "4")
                                        {
                                            alinea22[15] = alinea22[15] + c.tranformacadealong(datas[i + 91]);
                                        }
                                        if (ca == "4")
                                        {
                                            alinea22[16] = alinea22[16] + c.tranformacadealong(datas[i + 92]);
                                        }

                                        if (ca == "5")
                                        {
                                            alinea22[17] = alinea22[17] + c.tranformacadealong(datas[i + 89]);
                                        }
                                        if (ca == "5")
                                        {
                                            alinea22[18] = alinea22[18] + c.tranformacadealong(datas[i + 90]);
                                        }
                                        if (ca == "5")
                                        {
                                            alinea22[19] = alinea22[19] + c.tranformacadealong(datas[i + 91]);
                                        }
                                        if (ca == "5")
                                        {
                                            alinea22[20] = alinea22[20] + c.tranformacadealong(datas[i + 92]);
                                        }

                                        if (ca == "6")
                                        {
                                            alinea22[21] = alinea22[21] + c.tranformacadealong(datas[i + 89]);
                                        }
                                        if (ca == "6")
                                        {
                                            alinea22[22] = alinea22[22] + c.tranformacadealong(datas[i + 90]);
                                        }
                                        if (ca == "6")
                                        {
                                            alinea22[23] = alinea22[23] + c.tranformacadealong(datas[i + 91]);
                                        }
                                        if (ca == "6")
                                        {
                                            alinea22[24] = alinea22[24] + c.tranformacadealong(datas[i + 92]);
                                        }
                                    // This closes the Detail opened for the current record, after
                                    // its totals have been added.
                                    wlm.WriteEndElement();
                                }
                                
                            }
                        }




                        // Each totals wrapper is always written, but it holds elements only for
                        // the codes that belong to tipo, so any other tipo gives empty wrappers.
                        // The statement is not opened for such a tipo, though, because its count
                        // stays zero.
                        wlm.WriteStartElement("ColATotals");
                        // For "ei", Total1 and Total2 come from the code 1 and code 2 groups
                        // (slots 1 and 5); the other totals follow the same slot layout.
                        if (tipo == "ei")
                        {
                            
                            wlm.WriteElementString("Stm22_ColA_Total1", c.Formatint2(alinea22[1].ToString()));
                            wlm.WriteElementString("Stm22_ColA_Total2", c.Formatint2(alinea22[5].ToString()));

                        }
                        if (tipo == "m")
                        {
                             wlm.WriteElementString("Stm22_ColA_Total3", c.Formatint2(alinea22[9].ToString()));
                            wlm.WriteElementString("Stm22_ColA_Total4", c.Formatint2(alinea22[13].ToString()));                            

                        }
                        if (tipo == "j") {
                            wlm.WriteElementString("Stm22_ColA_Total5", c.Formatint2(alinea22[17].ToString()));
                        }
                        if (tipo == "k") {
                            wlm.WriteElementString("Stm22_ColA_Total6", c.Formatint2(alinea22[21].ToString()));
                        }
                        // The same four-way tipo selection repeats for the B, C and D totals, each
                        // reading the next slot of its code's group.
                        wlm.WriteEndElement();

                        wlm.WriteStartElement("ColBTotals");
                        if (tipo == "ei")
                        {
                            wlm.WriteElementString("Stm22_ColB_Total1", c.Formatint2(alinea22[2].ToString()));
                            wlm.WriteElementString("Stm22_ColB_Total2", c.Formatint2(alinea22[6].ToString()));
                            

                        }
                        if (tipo == "m")
                        {
                            wlm.WriteElementString("Stm22_ColB_Total3", c.Formatint2(alinea22[10].ToString()));
                            wlm.WriteElementString("Stm22_ColB_Total4", c.Formatint2(alinea22[14].ToString()));                        

                        }
                        if (tipo == "j")
                        {
                            wlm.WriteElementString("Stm22_ColB_Total5", c.Formatint2(alinea22[18].ToString()));
                        }
                        if (tipo == "k")
                        {
                            wlm.WriteElementString("Stm22_ColB_Total6", c.Formatint2(alinea22[22].ToString()));
                        }
                        wlm.WriteEndElement();

                        wlm.WriteStartElement("ColCTotals");
                        if (tipo == "ei")
                        {
                            wlm.WriteElementString("Stm22_ColC_Total1", c.Formatint2(alinea22[3].ToString()));
                            wlm.WriteElementString("Stm22_ColC_Total2", c.Formatint2(alinea22[7].ToString()));


                        }
                        if (tipo == "m")
                        {
                            wlm.WriteElementString("Stm22_ColC_Total3", c.Formatint2(alinea22[11].ToString()));
                            wlm.WriteElementString("Stm22_ColC_Total4", c.Formatint2(alinea22[15].ToString()));


                        }if(tipo=="j"){
                            wlm.WriteElementString("Stm22_ColC_Total5", c.Formatint2(alinea22[19].ToString()));
                        }if(tipo=="k"){
                            wlm.WriteElementString("Stm22_ColC_Total6", c.Formatint2(alinea22[23].ToString()));
                        }
                        wlm.WriteEndElement();

                        wlm.WriteStartElement("ColDTotals");
                        if (tipo == "ei")
                        {
                            wlm.WriteElementString("Stm22_ColD_Total1", c.Formatint2(alinea22[4].ToString()));
                            wlm.WriteElementString("Stm22_ColD_Total2", c.Formatint2(alinea22[8].ToString()));

                        }
                        if (tipo == "m")
                        {
                            wlm.WriteElementString("Stm22_ColD_Total3", c.Formatint2(alinea22[12].ToString()));
                            wlm.WriteElementString("Stm22_ColD_Total4", c.Formatint2(alinea22[16].ToString()));

                        }if(tipo=="j"){
                            wlm.WriteElementString("Stm22_ColD_Total5", c.Formatint2(alinea22[20].ToString()));
                        }if(tipo=="k"){
                            wlm.WriteElementString("Stm22_ColD_Total6", c.Formatint2(alinea22[24].ToString()));
                        }
                        wlm.WriteEndElement();

                        // This closes Statement22, which was opened before the detail loop.
                        wlm.WriteEndElement();


                    }
                }
            }
            catch (Exception ex )
            { c.trampa("detalle 22 i?"+ex.Message.ToString()); }
        }
        /// <summary>
        /// Writes Statement33, with one Detail per DSP record holding a name, an optional ID and
        /// one income amount, and then a single total. Each record uses the marker plus three
        /// entries. The esequence argument is not read, and exceptions are caught and discarded.
        /// </summary>
        protected internal void Detalle33(XmlWriter wlm, string[] datas, int esequence)
        {
            try
            {
                string flieo = "";
                long alinea33 = 0;
                bool datallena13 = false;
                


                
                datallena13 = false;

                datallena13 = false;

               

                if (datas != null)
                {

                    // Any DSP marker counts here; no other field of the record is checked.
                    for (int i = 0; i < datas.Length; i++)
                    {
                        if (datas[i] ==DSP)
                        {
                            alinea33++;
                        }
                    }

                    if (alinea33 > 0)
                    {
                        datallena13 = true;
                    }
                    if (alinea33 < 0)
                    {
                        datallena13 = true;
                    }



                    if (datallena13 == true)
                    {
                        alinea33 = 0;
                        wlm.WriteStartElement("Statement33");
                        for (int i = 0; i < datas.Length; i++)
                        {
                            if (datas[i] ==DSP)
                            {
                                // flieo carries the literal "1" into Item1 and is cleared right
                                // away, so every Detail gets the same item value.
                                flieo = "1";
                                wlm.WriteStartElement("Detail");
                                wlm.WriteElementString("Stm33_Item1", flieo);
                                flieo = "";

                                //1st
                                wlm.WriteElementString("Stm33_Name", c.tbd(datas[i + 1]));
                                // An empty ID at i+2 gives an empty IDType element, while any
                                // other value gives "FEIN"; the element is written in both cases.
                                if (datas[i + 2] == "")
                                {
                                    wlm.WriteElementString("Stm33_IDType", "");
                                }
                                else {
                                    wlm.WriteElementString("Stm33_IDType", "FEIN");
                                }
                                
                                // Hyphens are removed before c.tbd is applied, the same handling
                                // the ID gets in Detalle13.
                                wlm.WriteElementString("Stm33_ID", c.tbd(datas[i + 2].Replace("-", "")));
                                wlm.WriteElementString("Stm33_Income", c.Formatint2(datas[i + 3]));
                                alinea33 = alinea33 + c.tranformacadealong(datas[i + 3]);


                                wlm.WriteEndElement();
                            }
                        }
                        // This single Totals element holds the sum of every record's entry at i+3,
                        // written after the last Detail.
                        wlm.WriteStartElement("Totals");
                        wlm.WriteElementString("Stm33_Total1", c.Formatint2(alinea33.ToString()));
                        wlm.WriteEndElement();
                        wlm.WriteEndElement();
                    }
                }
            }
            catch
            { }
        }
        /// <summary>
        /// Writes Statement34, with one Detail per DSP record holding a name, an optional ID and a
        /// payment, and then a single total. Whether the statement appears depends on esequence,
        /// but which records are listed does not. Exceptions are caught and discarded.
        /// </summary>
        protected internal void Detalle34(XmlWriter wlm, string[] datas, int esequence)
        {
            try
            {
                long alinea34 = 0;
                bool datallena34 = false;                
                datallena34 = false;
                if (datas != null)
                {
                    for (int i = 0; i < datas.Length; i++)
                    {
                        // Only markers whose entry at i+3 equals esequence as text are counted,
                        // and this count decides whether Statement34 is written at all.
                        if (datas[i] == DSP && datas[i + 3] == esequence.ToString())
                        {
                            alinea34++;
                        }
                    }
                    if (alinea34 > 0)
                    {
                        datallena34 = true;
                    }
                    if (alinea34 < 0)
                    {
                        datallena34 = true;
                    }
                    if (datallena34 == true)
                    {
                        alinea34 = 0;
                        wlm.WriteStartElement("Statement34");
                        for (int i = 0; i < datas.Length; i++)
                        {
                            // Once the statement is open, this loop writes every DSP record,
                            // whatever value sits at i+3.
                            if (datas[i] == DSP)
                            {
                                wlm.WriteStartElement("Detail");
                                wlm.WriteElementString("Stm34_Item1", "1");

                                //1st
                                wlm.WriteElementString("Stm34_Name", c.tbd(datas[i + 1]));

                                // As in Detalle33, an empty ID gives an empty IDType element, and
                                // any other value gives "FEIN".
                                if (datas[i + 2] == "")
                                {
                                    wlm.WriteElementString("Stm34_IDType", "");
                                }
                                else {
                                    wlm.WriteElementString("Stm34_IDType", "FEIN");
                                }

                                wlm.WriteElementString("Stm34_ID", c.tbd(datas[i + 2].Replace("-", "")));
                                // The payment comes from i+3, the same entry the counting pass
                                // compared with esequence.
                                wlm.WriteElementString("Stm34_Payment", c.Formatint2(datas[i + 3]));
                                alinea34 = alinea34 + c.tranformacadealong(datas[i + 3]);
                                wlm.WriteEndElement();
                            }
                        }
                        wlm.WriteStartElement("Totals");
                        wlm.WriteElementString("Stm34_Total1", c.Formatint2(alinea34.ToString()));
                        wlm.WriteEndElement();
                        wlm.WriteEndElement();
                    }
                }
            }
            catch
            { }
        }
        /// <summary>
        /// Validates the file at achivoaguardar against the schema named
        /// "RTN.CITINPRM_Indutrial.xsd" and returns the validator's result. A new Classxlvalidator
        /// is created on each call, so no validator state carries over between calls.
        /// </summary>
        public bool Valida_Conducto(string achivoaguardar)
        {
            bool esg = true;
            Classxlvalidator e = new Classxlvalidator();

            // The initial true is always replaced by what validarXlmIndust returns.
            esg = e.validarXlmIndust(achivoaguardar, "RTN.CITINPRM_Indutrial.xsd");//archivo final,esxquema

             // The validator's message text is split on newlines and appended to Erororslista
             // whatever the result, so messages from earlier calls stay in the list.
             Erororslista.AddRange(e.ErrorMessage1.Split('\n'));

            // The caller learns pass or fail from this value, and the details from Erororslista.
            return esg;
        }



    }



}
