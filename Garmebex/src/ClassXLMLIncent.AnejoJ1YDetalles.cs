namespace Garmebex
{
    using automlib;
    using System;
    using System.Windows.Forms;
    using System.Xml;

    public partial class ClassXLMLIncent : Clasedata
    {
        /// <summary>
        /// Writes one ScheduleJ1 element for every record whose marker equals base.DSP and whose
        /// field at offset 0x51 equals esequence as text. Records that don't match write nothing,
        /// and a null datas returns without writing. A matching record with a blank case number
        /// adds an error block to Erororslista and sets cualificayesno to false, so a caller
        /// reading those after this call sees the result of that check.
        /// </summary>
        protected internal void anejosJ1jotauno(XmlWriter wlm, string[] datas, int esequence)
        {
            // An exception is logged through c.trampa and passed on to the caller. Anything already
            // written to wlm stays there, including elements opened but not yet closed.
            try
            {
                // str is reused for the decree type and then for each converted date, so what it
                // holds changes as the record is written.
                string str = "";
                // Sets the shared base.Ano before any record is read. It is passed as the second
                // argument with the begin date below, and any code that reads base.Ano after this
                // call sees the value set here.
                base.Ano = "2025";
                // num counts matches, but it is set back to zero inside each match. It is
                // therefore 1 right after every increment, so the schedule is written for each
                // matching record, not just the first.
                long num = 0L;
                bool flag = false;
                flag = false;
                if (datas != null)
                {
                    // The scan visits every index, but only positions holding the base.DSP marker
                    // start a record; all fields are then read at fixed offsets from that
                    // position.
                    for (int j = 0; j < datas.Length; j++)
                    {
                        // The && short-circuits, so the sequence field is read only at marker
                        // positions. Field offsets reach 0x63 (99), so a marker fewer than 100
                        // slots from the end makes a read throw IndexOutOfRangeException. The
                        // catch below logs and rethrows it, possibly after part of a ScheduleJ1
                        // has been written.
                        if ((datas[j] == base.DSP) && (datas[j + 0x51] == esequence.ToString()))
                        {
                            num += 1L;
                            if (num > 0L)
                            {
                                flag = true;
                            }
                            if (num < 0L)
                            {
                                flag = true;
                            }
                            if (flag)
                            {
                                int num2 = 0;
                                bool flag2 = false;
                                bool flag3 = false;
                                bool flag4 = false;
                                // Resetting num here makes the next matching record count from
                                // zero again, which keeps the flag test above true for each match.
                                num = 0L;
                                wlm.WriteStartElement("ScheduleJ1");
                                // The sequence written is the esequence argument itself, not the
                                // record's offset 0x51 field, though the two are equal as text for
                                // any record that reaches this point.
                                wlm.WriteElementString("J1_Sequence", esequence.ToString());
                                // str may still hold the previous record's end date, so the type starts
                                // empty and stays empty when none of the four flags is set.
                                str = "";
                                // The four decree flags at offsets 0x47 to 0x4a are checked in
                                // order, and a later one overwrites an earlier one. With offsets
                                // 0x47 and 0x49 both equal to "1", the type written is "3"; a flag
                                // must be exactly "1", so "1 " or "Y" counts as unset.
                                if (datas[j + 0x47] == "1")
                                {
                                    str = "1";
                                }
                                if (datas[j + 0x48] == "1")
                                {
                                    str = "2";
                                }
                                if (datas[j + 0x49] == "1")
                                {
                                    str = "3";
                                }
                                if (datas[j + 0x4a] == "1")
                                {
                                    str = "4";
                                }
                                wlm.WriteElementString("J1_DecreeType", str);
                                // Text fields pass through c.tbd and numeric fields through
                                // c.Formatint, so each element holds whatever those helpers return
                                // for the raw field.
                                wlm.WriteElementString("J1_BusinessType", this.c.tbd(datas[j + 1]));
                                wlm.WriteElementString("J1_CaseNumber", this.c.tbd(datas[j + 4]));
                                // Because of Trim, a case number made only of spaces counts as
                                // blank here. The J1_CaseNumber element above has already been
                                // written with whatever c.tbd returned for it.
                                if (datas[j + 4].Trim() == "")
                                {
                                    flag2 = true;
                                }
                                // Jobs current and jobs required come from offsets 5 and 6; the
                                // converted dates below come from offsets 2 and 3.
                                wlm.WriteElementString("J1_JobsCurrent", this.c.Formatint(datas[j + 5]));
                                wlm.WriteElementString("J1_JobsRequired", this.c.Formatint(datas[j + 6]));
                                str = "";
                                // The begin date at offset 2 is converted with base.Ano, just set
                                // to "2025", as the second argument, and the end date at offset 3
                                // with the literal "2040". fConviertedd_mm_YYaCCYY_MM_DDE decides
                                // how that argument shapes the result.
                                str = this.fc.fConviertedd_mm_YYaCCYY_MM_DDE(datas[j + 2], base.Ano);
                                wlm.WriteElementString("J1_DecreeEffectiveBegin", str);
                                str = this.fc.fConviertedd_mm_YYaCCYY_MM_DDE(datas[j + 3], "2040");
                                wlm.WriteElementString("J1_DecreeEffectiveEnd", str);
                                // Part1 writes columns A to D in that order, each element from its
                                // own offset. Offsets don't follow element order (ColA_2 reads
                                // offset 12 while ColB_1 reads 9), so moving or adding an element
                                // must keep its specific offset.
                                wlm.WriteStartElement("Part1");
                                wlm.WriteElementString("J1_P1_ColA_1", this.c.Formatint(datas[j + 8]));
                                wlm.WriteElementString("J1_P1_ColA_2", this.c.Formatint(datas[j + 12]));
                                wlm.WriteElementString("J1_P1_ColA_3", this.c.Formatint(datas[j + 13]));
                                wlm.WriteElementString("J1_P1_ColA_4B", this.c.Formatint(datas[j + 0x13]));
                                wlm.WriteElementString("J1_P1_ColA_4C", this.c.Formatint(datas[j + 0x15]));
                                wlm.WriteElementString("J1_P1_ColA_4D", this.c.Formatint(datas[j + 0x17]));
                                wlm.WriteElementString("J1_P1_ColA_4E", this.c.Formatint(datas[j + 0x1a]));
                                wlm.WriteElementString("J1_P1_ColA_5", this.c.Formatint(datas[j + 0x1d]));
                                wlm.WriteElementString("J1_P1_ColA_6A1", this.c.Formatint(datas[j + 0x21]));
                                wlm.WriteElementString("J1_P1_ColA_6A2", this.c.Formatint(datas[j + 0x22]));
                                wlm.WriteElementString("J1_P1_ColA_6A3", this.c.Formatint(datas[j + 0x23]));
                                wlm.WriteElementString("J1_P1_ColA_7A", this.c.Formatint(datas[j + 0x29]));
                                wlm.WriteElementString("J1_P1_ColA_7C", this.c.Formatint(datas[j + 0x2f]));
                                wlm.WriteElementString("J1_P1_ColA_8", this.c.Formatint(datas[j + 0x33]));
                                wlm.WriteElementString("J1_P1_ColB_1", this.c.Formatint(datas[j + 9]));
                                wlm.WriteElementString("J1_P1_ColB_3", this.c.Formatint(datas[j + 14]));
                                wlm.WriteElementString("J1_P1_ColB_4A", this.c.Formatint(datas[j + 0x11]));
                                wlm.WriteElementString("J1_P1_ColB_4C", this.c.Formatint(datas[j + 0x16]));
                                wlm.WriteElementString("J1_P1_ColB_4D", this.c.Formatint(datas[j + 0x18]));
                                wlm.WriteElementString("J1_P1_ColB_4E", this.c.Formatint(datas[j + 0x1b]));
                                wlm.WriteElementString("J1_P1_ColB_5", this.c.Formatint(datas[j + 30]));
                                wlm.WriteElementString("J1_P1_ColB_6B", this.c.Formatint(datas[j + 0x26]));
                                wlm.WriteElementString("J1_P1_ColB_7A", this.c.Formatint(datas[j + 0x2a]));
                                wlm.WriteElementString("J1_P1_ColB_7C", this.c.Formatint(datas[j + 0x30]));
                                wlm.WriteElementString("J1_P1_ColB_8", this.c.Formatint(datas[j + 0x34]));
                                wlm.WriteElementString("J1_P1_ColC_1", this.c.Formatint(datas[j + 10]));
                                wlm.WriteElementString("J1_P1_ColC_3", this.c.Formatint(datas[j + 15]));
                                wlm.WriteElementString("J1_P1_ColC_4A", this.c.Formatint(datas[j + 0x12]));
                                wlm.WriteElementString("J1_P1_ColC_4B", this.c.Formatint(datas[j + 20]));
                                wlm.WriteElementString("J1_P1_ColC_4D", this.c.Formatint(datas[j + 0x19]));
                                wlm.WriteElementString("J1_P1_ColC_4E", this.c.Formatint(datas[j + 0x1c]));
                                wlm.WriteElementString("J1_P1_ColC_5", this.c.Formatint(datas[j + 0x1f]));
                                wlm.WriteElementString("J1_P1_ColC_6C", this.c.Formatint(datas[j + 0x27]));
                                wlm.WriteElementString("J1_P1_ColC_7A", this.c.Formatint(datas[j + 0x2b]));
                                wlm.WriteElementString("J1_P1_ColC_7B", this.c.Formatint(datas[j + 0x2d]));
                                wlm.WriteElementString("J1_P1_ColC_7C", this.c.Formatint(datas[j + 0x31]));
                                wlm.WriteElementString("J1_P1_ColC_8", this.c.Formatint(datas[j + 0x35]));
                                wlm.WriteElementString("J1_P1_ColC_9", this.c.Formatint(datas[j + 0x37]));
                                wlm.WriteElementString("J1_P1_ColD_1", this.c.Formatint(datas[j + 11]));
                                wlm.WriteElementString("J1_P1_ColD_3", this.c.Formatint(datas[j + 0x10]));
                                wlm.WriteElementString("J1_P1_ColD_5", this.c.Formatint(datas[j + 0x20]));
                                wlm.WriteElementString("J1_P1_ColD_6D", this.c.Formatint(datas[j + 40]));
                                wlm.WriteElementString("J1_P1_ColD_7A", this.c.Formatint(datas[j + 0x2c]));
                                wlm.WriteElementString("J1_P1_ColD_7B", this.c.Formatint(datas[j + 0x2e]));
                                wlm.WriteElementString("J1_P1_ColD_7C", this.c.Formatint(datas[j + 50]));
                                wlm.WriteElementString("J1_P1_ColD_8", this.c.Formatint(datas[j + 0x36]));
                                wlm.WriteElementString("J1_P1_ColD_9", this.c.Formatint(datas[j + 0x38]));
                                wlm.WriteEndElement();
                                // Part2 reads offsets 0x39 to 0x46 and then jumps to 0x5a through
                                // 0x63. It skips the block holding the decree flags at 0x47 to
                                // 0x4a and the sequence at 0x51.
                                wlm.WriteStartElement("Part2");
                                wlm.WriteElementString("J1_P2_Item1", this.c.Formatint(datas[j + 0x39]));
                                wlm.WriteElementString("J1_P2_Item2A", this.c.Formatint(datas[j + 0x3a]));
                                wlm.WriteElementString("J1_P2_Item2B", this.c.Formatint(datas[j + 0x3b]));
                                wlm.WriteElementString("J1_P2_Item2C", this.c.Formatint(datas[j + 60]));
                                wlm.WriteElementString("J1_P2_Item3", this.c.Formatint(datas[j + 0x3d]));
                                wlm.WriteElementString("J1_P2_Item4", this.c.Formatint(datas[j + 0x3e]));
                                wlm.WriteElementString("J1_P2_Item5", this.c.Formatint(datas[j + 0x3f]));
                                wlm.WriteElementString("J1_P2_Item6", this.c.Formatint(datas[j + 0x40]));
                                wlm.WriteElementString("J1_P2_Item7", this.c.Formatint(datas[j + 0x41]));
                                wlm.WriteElementString("J1_P2_Item8", this.c.Formatint(datas[j + 0x42]));
                                wlm.WriteElementString("J1_P2_Item9", this.c.Formatint(datas[j + 0x43]));
                                wlm.WriteElementString("J1_P2_Item10A", this.c.Formatint(datas[j + 0x44]));
                                wlm.WriteElementString("J1_P2_Item10B", this.c.Formatint(datas[j + 0x45]));
                                wlm.WriteElementString("J1_P2_Item10C", this.c.Formatint(datas[j + 70]));
                                // From Item11 on, fields come from 0x5a (90) upward, past the
                                // sequence field. This is why a record must span at least 100
                                // slots after its marker.
                                wlm.WriteElementString("J1_P2_Item11", this.c.Formatint(datas[j + 90]));
                                wlm.WriteElementString("J1_P2_Item12", this.c.Formatint(datas[j + 0x5b]));
                                wlm.WriteElementString("J1_P2_Item13", this.c.Formatint(datas[j + 0x5c]));
                                wlm.WriteElementString("J1_P2_Item14", this.c.Formatint(datas[j + 0x5d]));
                                wlm.WriteElementString("J1_P2_Item15A", this.c.Formatint(datas[j + 0x5e]));
                                wlm.WriteElementString("J1_P2_Item15B", this.c.Formatint(datas[j + 0x5f]));
                                wlm.WriteElementString("J1_P2_Item15C", this.c.Formatint(datas[j + 0x60]));
                                wlm.WriteElementString("J1_P2_Item16", this.c.Formatint(datas[j + 0x61]));
                                wlm.WriteElementString("J1_P2_Item17", this.c.Formatint(datas[j + 0x62]));
                                wlm.WriteElementString("J1_P2_Item18", this.c.Formatint(datas[j + 0x63]));
                                wlm.WriteEndElement();
                                // The third close in a row ends ScheduleJ1, after Part1 and Part2.
                                // Each matching record thus yields a complete sibling element
                                // before the scan goes on.
                                wlm.WriteEndElement();
                                // num3 counts missing-field conditions. num2, flag3 and flag4 keep
                                // their starting values in this method, so only flag2, a blank
                                // case number, makes it positive.
                                int num3 = 0;
                                if (num2 != 0)
                                {
                                    num3++;
                                }
                                if (flag2)
                                {
                                    num3++;
                                }
                                if (flag3)
                                {
                                    num3++;
                                }
                                if (flag4)
                                {
                                    num3++;
                                }
                                // Each failing record appends its own four-entry block, so two
                                // records with blank case numbers add eight entries.
                                // cualificayesno is only cleared here and never set back to true
                                // in this method.
                                if (num3 > 0)
                                {
                                    // The first entry, "error", opens the block and the dashed
                                    // line closes it. Whatever reads Erororslista gets them in
                                    // that order.
                                    this.Erororslista.Add("error");
                                    this.Erororslista.Add("Anejo J1 falta uno de los sigientes campos");
                                    this.Erororslista.Add(" Benefits Under, Case Number,Jobs Current,  Jobs Required.");
                                    this.Erororslista.Add("---------------------------------");
                                    this.cualificayesno = false;
                                }
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                // The logged text joins a fixed prefix with the exception message. The bare throw
                // that follows keeps the original stack trace for the caller.
                c.trampa(1, "Error Posible No Hay Data Guardada" + ex.Message.ToString());
                throw;
            }
        }

        /// <summary>
        /// Writes a Statement8 block for records whose field at offset 3 equals esequence, with the
        /// description at offset 1 and the amount at offset 2, and Stm8_Item1 fixed at "1" in each
        /// Detail. Any exception, including a read past the end of datas, is discarded silently,
        /// and elements already opened stay open in the writer.
        /// </summary>
        protected internal void Detalle12(XmlWriter wlm, string[] datas, int esequence)
        {
            try
            {
                // num first counts matches and then, after a reset, holds the running total of
                // amounts. The counting pass keeps an empty Statement8 wrapper from being written
                // when nothing matches.
                long num = 0L;
                bool flag = false;
                flag = false;
                if (datas != null)
                {
                    for (int i = 0; i < datas.Length; i++)
                    {
                        // A marker within three slots of the end makes this read throw, and the
                        // empty catch ends the method with nothing written.
                        if ((datas[i] == base.DSP) && (datas[i + 3] == esequence.ToString()))
                        {
                            num += 1L;
                        }
                    }
                    if (num > 0L)
                    {
                        flag = true;
                    }
                    if (num < 0L)
                    {
                        flag = true;
                    }
                    // flag is true exactly when at least one record matched in the counting pass.
                    if (flag)
                    {
                        num = 0L;
                        wlm.WriteStartElement("Statement8");
                        // The second pass repeats the same match test, so the Details written are
                        // exactly the records that were counted.
                        for (int j = 0; j < datas.Length; j++)
                        {
                            if ((datas[j] == base.DSP) && (datas[j + 3] == esequence.ToString()))
                            {
                                wlm.WriteStartElement("Detail");
                                wlm.WriteElementString("Stm8_Item1", "1");
                                wlm.WriteElementString("Stm8_Description", this.c.tbd(datas[j + 1]));
                                wlm.WriteElementString("Stm8_Amount", this.c.Formatint2(datas[j + 2]));
                                // Each written amount goes through c.Formatint2, but the total
                                // adds the long values from c.tranformacadealong, not the written
                                // text. Amounts read as 100 and 250 give a total of 350, which is
                                // then formatted once.
                                num += this.c.tranformacadealong(datas[j + 2]);
                                wlm.WriteEndElement();
                            }
                        }
                        wlm.WriteStartElement("Totals");
                        // The long total is turned back into a string so it passes through the
                        // same Formatint2 as each amount.
                        wlm.WriteElementString("Stm8_Total1", this.c.Formatint2(num.ToString()));
                        wlm.WriteEndElement();
                        // Closes Statement8 after Totals. An exception inside the second pass
                        // would skip these closes and leave the writer nested deeper.
                        wlm.WriteEndElement();
                    }
                }
            }
            catch
            {
            }
        }

        /// <summary>
        /// Follows the same two-pass pattern as Detalle12 but writes Statement6, with no item
        /// field, and puts the sum in Stm6_Total. The sequence is at offset 3, the description at 1
        /// and the amount at 2, and exceptions are discarded silently.
        /// </summary>
        protected internal void Detalle6(XmlWriter wlm, string[] datas, int esequence)
        {
            try
            {
                long num = 0L;
                bool flag = false;
                flag = false;
                if (datas != null)
                {
                    for (int i = 0; i < datas.Length; i++)
                    {
                        // Counting pass: no Statement6 is written unless at least one record has
                        // this sequence.
                        if ((datas[i] == base.DSP) && (datas[i + 3] == esequence.ToString()))
                        {
                            num += 1L;
                        }
                    }
                    if (num > 0L)
                    {
                        flag = true;
                    }
                    if (num < 0L)
                    {
                        flag = true;
                    }
                    if (flag)
                    {
                        // num is cleared here so it goes from match count to running sum.
                        num = 0L;
                        wlm.WriteStartElement("Statement6");
                        for (int j = 0; j < datas.Length; j++)
                        {
                            if ((datas[j] == base.DSP) && (datas[j + 3] == esequence.ToString()))
                            {
                                wlm.WriteStartElement("Detail");
                                wlm.WriteElementString("Stm6_Description", this.c.tbd(datas[j + 1]));
                                wlm.WriteElementString("Stm6_Amount", this.c.Formatint2(datas[j + 2]));
                                // The sum uses the long returned by c.tranformacadealong for each
                                // amount. Three records with amounts 10, 20 and 30 give a
                                // Stm6_Total built from 60.
                                num += this.c.tranformacadealong(datas[j + 2]);
                                wlm.WriteEndElement();
                            }
                        }
                        wlm.WriteStartElement("Totals");
                        wlm.WriteElementString("Stm6_Total", this.c.Formatint2(num.ToString()));
                        wlm.WriteEndElement();
                        // Closes Statement6, with the single Totals element after all Details.
                        wlm.WriteEndElement();
                    }
                }
            }
            catch
            {
            }
        }

        /// <summary>
        /// Writes Statement7 for records whose field at offset 4 equals esequence. Each Detail
        /// carries a regular amount from offset 2 and an alternative amount from offset 3, with a
        /// separate total for each. A non-empty numerorec2 also requires a match at offset 5.
        /// Detalle_L2 calls this with sequence 4 and an empty numerorec2. Exceptions are discarded
        /// silently.
        /// </summary>
        protected internal void Detalle7(XmlWriter wlm, string[] datas, int esequence, string numerorec2)
        {
            try
            {
                // num totals the regular amounts and num2 the alternative ones; num is first
                // reused as the match count.
                long num = 0L;
                bool flag = false;
                long num2 = 0L;
                flag = false;
                if (datas != null)
                {
                    // This first count ignores numerorec2 and only decides whether any record with
                    // this sequence exists.
                    for (int i = 0; i < datas.Length; i++)
                    {
                        if ((datas[i] == base.DSP) && (datas[i + 4] == esequence.ToString()))
                        {
                            num += 1L;
                        }
                    }
                    if (num > 0L)
                    {
                        flag = true;
                    }
                    if (num < 0L)
                    {
                        flag = true;
                    }
                    if (flag)
                    {
                        // Only the exact empty string picks the unfiltered branch. Any other
                        // value, null included, goes to the filtered branch and is compared with
                        // offset 5.
                        if (numerorec2 == "")
                        {
                            num = 0L;
                            num2 = 0L;
                            wlm.WriteStartElement("Statement7");
                            for (int k = 0; k < datas.Length; k++)
                            {
                                if ((datas[k] == base.DSP) && (datas[k + 4] == esequence.ToString()))
                                {
                                    wlm.WriteStartElement("Detail");
                                    wlm.WriteElementString("Stm7_Description", this.c.tbd(datas[k + 1]));
                                    wlm.WriteElementString("Stm7_Regular", this.c.Formatint2(datas[k + 2]));
                                    // Regular and alternative amounts add up independently: rows
                                    // of (100, 40) and (50, 10) give a regular total of 150 and an
                                    // alternative total of 50.
                                    num += this.c.tranformacadealong(datas[k + 2]);
                                    wlm.WriteElementString("Stm7_Alternative", this.c.Formatint2(datas[k + 3]));
                                    num2 += this.c.tranformacadealong(datas[k + 3]);
                                    wlm.WriteEndElement();
                                }
                            }
                            // RegTotals and AltTotals are separate sibling elements after all
                            // Details, each holding one formatted total.
                            wlm.WriteStartElement("RegTotals");
                            wlm.WriteElementString("Stm7_Reg_Total", this.c.Formatint2(num.ToString()));
                            wlm.WriteEndElement();
                            wlm.WriteStartElement("AltTotals");
                            wlm.WriteElementString("Stm7_Alt_Total", this.c.Formatint2(num2.ToString()));
                            wlm.WriteEndElement();
                            wlm.WriteEndElement();
                        }
                        else
                        {
                            // The filtered branch counts again with the extra key, because records
                            // for the sequence may exist while none carry numerorec2; in that case
                            // nothing is written. Three records for the sequence with keys A, A
                            // and B and numerorec2 "A" write two Details.
                            flag = false;
                            num = 0L;
                            num2 = 0L;
                            for (int j = 0; j < datas.Length; j++)
                            {
                                // A marker within five slots of the end makes the offset 5 read
                                // throw once the first two tests pass.
                                if (((datas[j] == base.DSP) && (datas[j + 4] == esequence.ToString())) && (datas[j + 5] == numerorec2))
                                {
                                    num += 1L;
                                }
                            }
                            if (num > 0L)
                            {
                                flag = true;
                            }
                            if (num < 0L)
                            {
                                flag = true;
                            }
                            if (flag)
                            {
                                // num2 was already cleared before the counting loop and is
                                // untouched by it, so only num needs resetting before the sums.
                                num = 0L;
                                wlm.WriteStartElement("Statement7");
                                for (int i = 0; i < datas.Length; i++)
                                {
                                    if (((datas[i] == base.DSP) && (datas[i + 4] == esequence.ToString())) && (datas[i + 5] == numerorec2))
                                    {
                                        wlm.WriteStartElement("Detail");
                                        wlm.WriteElementString("Stm7_Description", this.c.tbd(datas[i + 1]));
                                        wlm.WriteElementString("Stm7_Regular", this.c.Formatint2(datas[i + 2]));
                                        num += this.c.tranformacadealong(datas[i + 2]);
                                        wlm.WriteElementString("Stm7_Alternative", this.c.Formatint2(datas[i + 3]));
                                        num2 += this.c.tranformacadealong(datas[i + 3]);
                                        wlm.WriteEndElement();
                                    }
                                }
                                wlm.WriteStartElement("RegTotals");
                                wlm.WriteElementString("Stm7_Reg_Total", this.c.Formatint2(num.ToString()));
                                wlm.WriteEndElement();
                                wlm.WriteStartElement("AltTotals");
                                wlm.WriteElementString("Stm7_Alt_Total", this.c.Formatint2(num2.ToString()));
                                wlm.WriteEndElement();
                                // Closes the filtered Statement7 after its two totals blocks.
                                wlm.WriteEndElement();
                            }
                        }
                    }
                }
            }
            catch
            {
            }
        }

        /// <summary>
        /// Writes Statement8 for records whose field at offset 3 equals esequence; when numerorec2
        /// is not empty, the field at offset 4 must equal it too. Unlike Detalle12, it writes no
        /// Stm8_Item1 and names the total Stm8_Total. Exceptions are discarded silently.
        /// </summary>
        protected internal void Detalle8(XmlWriter wlm, string[] datas, int esequence, string numerorec2)
        {
            try
            {
                long num = 0L;
                bool flag = false;
                flag = false;
                if (datas != null)
                {
                    for (int i = 0; i < datas.Length; i++)
                    {
                        // Counts records by sequence alone to decide whether any Statement8 output
                        // can happen.
                        if ((datas[i] == base.DSP) && (datas[i + 3] == esequence.ToString()))
                        {
                            num += 1L;
                        }
                    }
                    if (num > 0L)
                    {
                        flag = true;
                    }
                    if (num < 0L)
                    {
                        flag = true;
                    }
                    if (flag)
                    {
                        // An empty numerorec2 writes every record of the sequence; any other value
                        // filters on offset 4.
                        if (numerorec2 == "")
                        {
                            num = 0L;
                            wlm.WriteStartElement("Statement8");
                            for (int j = 0; j < datas.Length; j++)
                            {
                                if ((datas[j] == base.DSP) && (datas[j + 3] == esequence.ToString()))
                                {
                                    wlm.WriteStartElement("Detail");
                                    wlm.WriteElementString("Stm8_Description", this.c.tbd(datas[j + 1]));
                                    wlm.WriteElementString("Stm8_Amount", this.c.Formatint2(datas[j + 2]));
                                    num += this.c.tranformacadealong(datas[j + 2]);
                                    wlm.WriteEndElement();
                                }
                            }
                            wlm.WriteStartElement("Totals");
                            // This unfiltered total goes through c.Formatint, while every amount,
                            // and the filtered total below, go through c.Formatint2.
                            wlm.WriteElementString("Stm8_Total", this.c.Formatint(num.ToString()));
                            wlm.WriteEndElement();
                            wlm.WriteEndElement();
                        }
                        else
                        {
                            // Counts again with the extra key, so a sequence with no record
                            // matching numerorec2 writes no Statement8.
                            flag = false;
                            num = 0L;
                            for (int k = 0; k < datas.Length; k++)
                            {
                                if (((datas[k] == base.DSP) && (datas[k + 3] == esequence.ToString())) && (datas[k + 4] == numerorec2))
                                {
                                    num += 1L;
                                }
                            }
                            if (num > 0L)
                            {
                                flag = true;
                            }
                            if (num < 0L)
                            {
                                flag = true;
                            }
                            if (flag)
                            {
                                num = 0L;
                                wlm.WriteStartElement("Statement8");
                                for (int i = 0; i < datas.Length; i++)
                                {
                                    if (((datas[i] == base.DSP) && (datas[i + 3] == esequence.ToString())) && (datas[i + 4] == numerorec2))
                                    {
                                        wlm.WriteStartElement("Detail");
                                        wlm.WriteElementString("Stm8_Description", this.c.tbd(datas[i + 1]));
                                        wlm.WriteElementString("Stm8_Amount", this.c.Formatint2(datas[i + 2]));
                                        // The running total covers only the filtered records. With
                                        // amounts 5, 7 and 9, of which only 5 and 9 carry the key,
                                        // the total is built from 14.
                                        num += this.c.tranformacadealong(datas[i + 2]);
                                        wlm.WriteEndElement();
                                    }
                                }
                                wlm.WriteStartElement("Totals");
                                // The filtered total uses the same Formatint2 as the amounts above
                                // it.
                                wlm.WriteElementString("Stm8_Total", this.c.Formatint2(num.ToString()));
                                wlm.WriteEndElement();
                                wlm.WriteEndElement();
                            }
                        }
                    }
                }
            }
            catch
            {
            }
        }

        /// <summary>
        /// Writes at most one ScheduleL2, for the first base.DSP marker, then stops the scan with
        /// break. L2_Sequence is always "1" because num starts at 1 and the loop ends after one
        /// record. Fields are read at offsets up to 0xb0 (176) from the marker. datas is not
        /// null-checked, so a null array throws on datas.Length; that exception, like any other
        /// here, is discarded, along with anything left half written.
        /// </summary>
        protected internal void Detalle_L2(XmlWriter wlm, string[] datas, int esequence, string clienteid)
        {
            try
            {
                int num = 1;
                bool flag = false;
                for (int i = 0; i < datas.Length; i++)
                {
                    // The first slot equal to base.DSP is taken as the start of the record; no
                    // sequence field is compared.
                    if (base.DSP == datas[i])
                    {
                        wlm.WriteStartElement("ScheduleL2");
                        // Written from num, not from the esequence argument.
                        wlm.WriteElementString("L2_Sequence", num.ToString());
                        num++;
                        wlm.WriteStartElement("Part1");
                        wlm.WriteElementString("L2_P1_Item1", this.c.Formatint2(datas[i + 10]));
                        wlm.WriteElementString("L2_P1_Item2", this.c.Formatint2(datas[i + 11]));
                        wlm.WriteElementString("L2_P1_Item3", this.c.Formatint2(datas[i + 12]));
                        // Elements with attributes are written as start, attributes, value, end.
                        // XmlWriter rejects an attribute after content, so each WriteValue must
                        // stay after its attributes.
                        wlm.WriteStartElement("L2_P1_Item4");
                        wlm.WriteAttributeString("L2_4A", this.c.Formatint2(datas[i + 13]));
                        wlm.WriteAttributeString("L2_4A1", this.c.Formatint2(datas[i + 14]));
                        // Item4's value comes from offset 170 while its attributes use 13 and 14;
                        // Part1 then continues with offsets 0xab to 0xb0.
                        wlm.WriteValue(this.c.Formatint2(datas[i + 170]));
                        wlm.WriteEndElement();
                        wlm.WriteElementString("L2_P1_Item5", this.c.Formatint2(datas[i + 0xab]));
                        wlm.WriteStartElement("L2_P1_Item6");
                        wlm.WriteAttributeString("L2_Short", this.c.Formatint2(datas[i + 0xac]));
                        wlm.WriteAttributeString("L2_Long", this.c.Formatint2(datas[i + 0xad]));
                        wlm.WriteValue(this.c.Formatint2(datas[i + 0xae]));
                        wlm.WriteEndElement();
                        wlm.WriteElementString("L2_P1_Item7", this.c.Formatint2(datas[i + 0xaf]));
                        wlm.WriteElementString("L2_P1_Item8", this.c.Formatint2(datas[i + 0xb0]));
                        wlm.WriteEndElement();
                        // Part2 nests Regular and then ItemA, ItemB and ItemC. The three
                        // WriteEndElement calls after Line57 close ItemC, Regular and Part2 in
                        // that order.
                        wlm.WriteStartElement("Part2");
                        wlm.WriteStartElement("Regular");
                        wlm.WriteStartElement("ItemA");
                        wlm.WriteElementString("L2_P2_Reg_Line1", this.c.Formatint2(datas[i + 15]));
                        wlm.WriteElementString("L2_P2_Reg_Line2", this.c.Formatint2(datas[i + 0x10]));
                        wlm.WriteElementString("L2_P2_Reg_Line3", this.c.Formatint2(datas[i + 0x11]));
                        wlm.WriteStartElement("L2_P2_Reg_Line4");
                        wlm.WriteAttributeString("L2_YoungStudentTotal", this.c.Formatint2(datas[i + 1]));
                        wlm.WriteAttributeString("L2_InternTotal", this.c.Formatint2(datas[i + 1]));
                        wlm.WriteValue(this.c.Formatint2(datas[i + 0x12]));
                        wlm.WriteEndElement();
                        wlm.WriteElementString("L2_P2_Reg_Line5", this.c.Formatint2(datas[i + 0x13]));
                        wlm.WriteElementString("L2_P2_Reg_Line6", this.c.Formatint2(datas[i + 20]));
                        wlm.WriteElementString("L2_P2_Reg_Line7", this.c.Formatint2(datas[i + 0x17]));
                        // Line8's attributes read offsets 0x1f and 0x20 while its value reads
                        // 0x18. Attribute and element offsets interleave, so the record layout is
                        // not in element order.
                        wlm.WriteStartElement("L2_P2_Reg_Line8");
                        wlm.WriteAttributeString("L2_Personal", this.c.Formatint2(datas[i + 0x1f]));
                        wlm.WriteAttributeString("L2_Real", this.c.Formatint2(datas[i + 0x20]));
                        wlm.WriteValue(this.c.Formatint2(datas[i + 0x18]));
                        wlm.WriteEndElement();
                        wlm.WriteElementString("L2_P2_Reg_Line9", this.c.Formatint2(datas[i + 0x19]));
                        wlm.WriteElementString("L2_P2_Reg_Line10", this.c.Formatint2(datas[i + 0x1a]));
                        wlm.WriteElementString("L2_P2_Reg_Line11", this.c.Formatint2(datas[i + 0x1b]));
                        wlm.WriteElementString("L2_P2_Reg_Line12", this.c.Formatint2(datas[i + 0x1c]));
                        wlm.WriteElementString("L2_P2_Reg_Line13", this.c.Formatint2(datas[i + 0x1d]));
                        wlm.WriteElementString("L2_P2_Reg_Line14", this.c.Formatint2(datas[i + 30]));
                        wlm.WriteElementString("L2_P2_Reg_Line15", this.c.Formatint2(datas[i + 0x21]));
                        wlm.WriteElementString("L2_P2_Reg_Line16", this.c.Formatint2(datas[i + 0x22]));
                        wlm.WriteElementString("L2_P2_Reg_Line17", this.c.Formatint2(datas[i + 0x23]));
                        wlm.WriteElementString("L2_P2_Reg_Line18", this.c.Formatint2(datas[i + 0x24]));
                        wlm.WriteElementString("L2_P2_Reg_Line19", this.c.Formatint2(datas[i + 0x25]));
                        wlm.WriteElementString("L2_P2_Reg_Line20", this.c.Formatint2(datas[i + 0x26]));
                        wlm.WriteEndElement();
                        // ItemA has been closed; ItemB opens as its sibling inside Regular.
                        wlm.WriteStartElement("ItemB");
                        wlm.WriteStartElement("L2_P2_Reg_Line21");
                        wlm.WriteAttributeString("L2_Mortgages", this.c.Formatint2(datas[i + 0x27]));
                        wlm.WriteAttributeString("L2_Leasing", this.c.Formatint2(datas[i + 40]));
                        wlm.WriteAttributeString("L2_Other", this.c.Formatint2(datas[i + 0x29]));
                        wlm.WriteValue(this.c.Formatint2(datas[i + 0x2a]));
                        wlm.WriteEndElement();
                        wlm.WriteStartElement("L2_P2_Reg_Line22A");
                        wlm.WriteAttributeString("L2_Personal", this.c.Formatint2(datas[i + 0x2b]));
                        wlm.WriteAttributeString("L2_Real", this.c.Formatint2(datas[i + 0x2c]));
                        wlm.WriteValue(this.c.Formatint2(datas[i + 0x2d]));
                        wlm.WriteEndElement();
                        wlm.WriteStartElement("L2_P2_Reg_Line22B");
                        wlm.WriteAttributeString("L2_Patents", this.c.Formatint2(datas[i + 0x2e]));
                        wlm.WriteAttributeString("L2_Licenses", this.c.Formatint2(datas[i + 70]));
                        wlm.WriteAttributeString("L2_Other", this.c.Formatint2(datas[i + 90]));
                        wlm.WriteValue(this.c.Formatint2(datas[i + 0x2f]));
                        wlm.WriteEndElement();
                        wlm.WriteElementString("L2_P2_Reg_Line22C", this.c.Formatint2(datas[i + 0x30]));
                        wlm.WriteElementString("L2_P2_Reg_Line22D", this.c.Formatint2(datas[i + 0x31]));
                        wlm.WriteElementString("L2_P2_Reg_Line22E", this.c.Formatint2(datas[i + 50]));
                        wlm.WriteElementString("L2_P2_Reg_Line23", this.c.Formatint2(datas[i + 0x33]));
                        wlm.WriteElementString("L2_P2_Reg_Line24", this.c.Formatint2(datas[i + 0x34]));
                        wlm.WriteElementString("L2_P2_Reg_Line25", this.c.Formatint2(datas[i + 0x35]));
                        wlm.WriteElementString("L2_P2_Reg_Line26", this.c.Formatint2(datas[i + 0x36]));
                        wlm.WriteElementString("L2_P2_Reg_Line27", this.c.Formatint2(datas[i + 0x37]));
                        wlm.WriteElementString("L2_P2_Reg_Line28", this.c.Formatint2(datas[i + 0x38]));
                        wlm.WriteElementString("L2_P2_Reg_Line29", this.c.Formatint2(datas[i + 0x39]));
                        wlm.WriteElementString("L2_P2_Reg_Line30", this.c.Formatint2(datas[i + 0x3a]));
                        wlm.WriteStartElement("L2_P2_Reg_Line31");
                        wlm.WriteAttributeString("L2_HandicapPeople", this.c.Formatint2(datas[i + 1]));
                        wlm.WriteAttributeString("L2_LactationPeriod", this.c.Formatint2(datas[i + 2]));
                        wlm.WriteValue(this.c.Formatint2(datas[i + 0x3b]));
                        wlm.WriteEndElement();
                        wlm.WriteElementString("L2_P2_Reg_Line32", this.c.Formatint2(datas[i + 60]));
                        wlm.WriteEndElement();
                        wlm.WriteStartElement("ItemC");
                        wlm.WriteStartElement("L2_P2_Reg_Line33");
                        wlm.WriteAttributeString("L2_Mileage", this.c.Formatint2(datas[i + 80]));
                        wlm.WriteValue(this.c.Formatint2(datas[i + 0x3d]));
                        wlm.WriteEndElement();
                        wlm.WriteElementString("L2_P2_Reg_Line34", this.c.Formatint2(datas[i + 0x3e]));
                        wlm.WriteElementString("L2_P2_Reg_Line35", this.c.Formatint2(datas[i + 0x3f]));
                        wlm.WriteStartElement("L2_P2_Reg_Line36");
                        wlm.WriteAttributeString("L2_TotalExpenses", this.c.Formatint2(datas[i + 0x6f]));
                        wlm.WriteValue(this.c.Formatint2(datas[i + 0x40]));
                        wlm.WriteEndElement();
                        wlm.WriteStartElement("L2_P2_Reg_Line37");
                        wlm.WriteAttributeString("L2_TotalExpenses", this.c.Formatint2(datas[i + 0x72]));
                        wlm.WriteValue(this.c.Formatint2(datas[i + 0x41]));
                        wlm.WriteEndElement();
                        wlm.WriteElementString("L2_P2_Reg_Line38", this.c.Formatint2(datas[i + 0x42]));
                        wlm.WriteElementString("L2_P2_Reg_Line39", this.c.Formatint2(datas[i + 0x43]));
                        wlm.WriteElementString("L2_P2_Reg_Line40", this.c.Formatint2(datas[i + 0x44]));
                        wlm.WriteElementString("L2_P2_Reg_Line41", this.c.Formatint2(datas[i + 0x45]));
                        wlm.WriteElementString("L2_P2_Reg_Line42", this.c.Formatint2(datas[i + 0x47]));
                        wlm.WriteElementString("L2_P2_Reg_Line43", this.c.Formatint2(datas[i + 0x48]));
                        wlm.WriteElementString("L2_P2_Reg_Line44", this.c.Formatint2(datas[i + 0x49]));
                        wlm.WriteElementString("L2_P2_Reg_Line45", this.c.Formatint2(datas[i + 0x4a]));
                        wlm.WriteElementString("L2_P2_Reg_Line46", this.c.Formatint2(datas[i + 0x4b]));
                        wlm.WriteElementString("L2_P2_Reg_Line47", this.c.Formatint2(datas[i + 0x4c]));
                        wlm.WriteStartElement("L2_P2_Reg_Line48");
                        wlm.WriteAttributeString("L2_Total", this.c.Formatint2(datas[i + 0x8b]));
                        wlm.WriteValue(this.c.Formatint2(datas[i + 0x4d]));
                        wlm.WriteEndElement();
                        wlm.WriteElementString("L2_P2_Reg_Line49", this.c.Formatint2(datas[i + 0x4e]));
                        wlm.WriteElementString("L2_P2_Reg_Line50", this.c.Formatint2(datas[i + 0x51]));
                        wlm.WriteElementString("L2_P2_Reg_Line51", this.c.Formatint2(datas[i + 0x52]));
                        wlm.WriteElementString("L2_P2_Reg_Line52", this.c.Formatint2(datas[i + 0x55]));
                        // flag is cleared just before Line53 and set only when that line's value
                        // at offset 0x56, as c.tranformacadealong returns it, is above zero. Zero
                        // or a negative value leaves Statement7 out.
                        flag = false;
                        wlm.WriteElementString("L2_P2_Reg_Line53", this.c.Formatint2(datas[i + 0x56]));
                        if (this.c.tranformacadealong(datas[i + 0x56]) > 0L)
                        {
                            flag = true;
                        }
                        wlm.WriteElementString("L2_P2_Reg_Line54", this.c.Formatint2(datas[i + 0x57]));
                        wlm.WriteElementString("L2_P2_Reg_Line55", this.c.Formatint2(datas[i + 0x58]));
                        wlm.WriteElementString("L2_P2_Reg_Line56", this.c.Formatint2(datas[i + 3]));
                        wlm.WriteElementString("L2_P2_Reg_Line57", this.c.Formatint2(datas[i + 0x59]));
                        wlm.WriteEndElement();
                        wlm.WriteEndElement();
                        wlm.WriteEndElement();
                        wlm.WriteStartElement("Part3");
                        wlm.WriteElementString("L2_P3_Line1", this.c.Formatint2(datas[i + 0x9c]));
                        wlm.WriteElementString("L2_P3_Line2", this.c.Formatint2(datas[i + 0x9d]));
                        wlm.WriteElementString("L2_P3_Line3", this.c.Formatint2(datas[i + 0x9e]));
                        wlm.WriteElementString("L2_P3_Line5", this.c.Formatint2(datas[i + 0xa1]));
                        wlm.WriteElementString("L2_P3_Line7", this.c.Formatint2(datas[i + 0xa2]));
                        wlm.WriteEndElement();
                        if (flag)
                        {
                            string[] records = this.c.BinRecordLector(clienteid + base.AnejDETA7, this.Servidor);
                            if (records != null)
                            {
                                // Detalle7 runs while ScheduleL2 is still open, so Statement7
                                // lands inside ScheduleL2 after Part3. Sequence 4 with an empty
                                // numerorec2 selects every record in that set whose offset 4 field
                                // is "4". Any exception inside Detalle7 is discarded there, and
                                // this method carries on.
                                this.Detalle7(wlm, records, 4, "");
                            }
                        }
                        // Closes ScheduleL2 after the optional Statement7; break then ends the
                        // scan, so later markers are never written.
                        wlm.WriteEndElement();
                        break;
                    }
                }
            }
            catch
            {
            }
        }
    }
}
