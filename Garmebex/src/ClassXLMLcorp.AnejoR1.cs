/*
 * Builds the ScheduleR1 section of an XML document on a caller-supplied XmlWriter from two flat
 * string arrays, validates a saved XML file against the RTN.CITPRM.xsd schema, and maps country
 * names to numeric code strings. anejoR1 scans each array for entries equal to the member DSP and
 * treats each match as the start of a record. It reads that record's fields at fixed offsets from
 * the match, writes one Detail element per record, and sums two fields across every record into a
 * Part2Totals element. Valida_FormaLargaxlm reports its findings through the member listaqerrores
 * rather than through its return value. codigopais is a self-contained lookup whose unmatched
 * input falls back to a fixed code.
 */
using System;
namespace Garmebex
{
    public partial class ClassXLMLcorp : automlib.Clasedata
    {
        #region "ANEXOS"

        /// <summary>
        /// Writes one ScheduleR1 element with a Detail child per record, first for datask and then
        /// for dataseC, followed by a single Part2Totals child. The two arrays share one field
        /// layout, but most dataseC fields sit 300 positions higher than their datask counterparts:
        /// the name is at i+1 in datask and at i+301 in dataseC. The method returns true when at
        /// least one dataseC record passes the participation test below. Any exception is logged
        /// through c.trampa and then rethrown.
        /// </summary>
        protected internal bool  anejoR1(System.Xml.XmlWriter wlm, string[] datask, string[] dataseC)
        {
            // Becomes true only in the dataseC pass, and once set it is never reset, so one
            // qualifying record is enough.
            bool qese = false;
            try
            {
                string[] data = new string[400];
                bool sk = false;

                // Running totals that last across both passes. Slot 0 feeds R1_Item9 and slot 1
                // feeds R1_Item10; both start at zero.
                Int64[] numeros = new Int64[10];

                // Opened before any record is read and closed only after Part2Totals, so every
                // Detail from both arrays is nested inside this one element.
                wlm.WriteStartElement("ScheduleR1");
                string temp="";
                string temp2="";

                // Pass 0 reads datask with the low offsets and pass 1 reads dataseC with the high
                // offsets. The order is fixed, so all datask Details come before all dataseC
                // Details in the output.
                for (int bbb = 0; bbb < 2; bbb++)
                {

                    if (bbb == 0)
                    {
                        // A null array is swapped for a two-element array of empty strings, so the
                        // scan below still has something to loop over.
                        if (datask != null)
                        {
                            // sk stays false for datask, which selects the unshifted offsets in
                            // every branch below.
                            sk = false;
                            data = datask;
                        }

                        else
                        {
                            data = new string[2];
                            data[0] = "";
                            data[1] = "";
                        }
                    }

                    if (bbb == 1)
                    {
                        if (dataseC != null)
                        {
                            // sk switches to true for dataseC. From here on every field branch
                            // takes its high-offset read, and dataseC records also become eligible
                            // to set qese.
                            sk = true;
                            data = dataseC;
                        }

                        else
                        {
                            data = new string[2];
                            data[0] = "";
                            data[1] = "";
                        }
                    }

                    // Every element of the array is compared, and the loop keeps going after a
                    // match. An array holding DSP at three positions therefore yields three Detail
                    // elements, each read relative to its own position.
                    for (int i = 0; i < data.Length; i++)
                    {
                        // A match fixes i as the base index of a record, and every field below is
                        // read at a fixed distance from it.
                        if (DSP == data[i])
                        {

                            // These reads still index the array, so they set the minimum record
                            // size. A datask record needs elements up to i+100, and a dataseC
                            // record needs elements up to i+384 (reached later by the i+384 read).
                            // A shorter array makes the read throw, which sends control to the
                            // catch block.
                            if (sk)
                            {
                                temp = data[i + 130];
                            }
                            else
                            {
                                temp = data[i + 100];
                            }

                            if (sk)
                            {
                                temp = data[i + 302];
                            }
                            else
                            {
                                temp = data[i + 2];
                            }
                           

                            // Opened once per matched record and closed only after R1_Item8, so
                            // every field element in between belongs to this record.
                            wlm.WriteStartElement("Detail");

                            // Cleared so that a datask record whose flag matches neither case
                            // below writes an empty R1_FormType.
                            temp = "";

                            // temp2 holds the form-type flag, read from i+376 for dataseC and from
                            // i+76 for datask.
                            if(sk)
                            {
                                temp2 = data[i + 376];
                            }
                            else
                            {
                                temp2 = data[i + 76];
                                // For datask only, a "1" at i+44 overrides the flag to "2". For
                                // example, i+76 = "1" together with i+44 = "1" gives "F" rather
                                // than "K1".
                                if(data[i+44]== "1")
                                {
                                    temp2 = "2";
                                }
                            }

                            // "EC" is only the starting value for dataseC; the two checks that
                            // follow can still replace it.
                            if (sk)
                            {
                                temp = "EC";
                            }
                            // The flag outranks the default. A dataseC record with flag "1"
                            // becomes "K1", one with "2" becomes "F", and any other value leaves
                            // "EC" (dataseC) or "" (datask).
                            if (temp2 == "1")
                            {
                                temp = "K1";
                            }
                            if (temp2 == "2")
                            {
                                temp = "F";
                            }
                           

                            wlm.WriteElementString("R1_FormType", temp);

                            // The year type starts as "Calendar" and is overridden only below.
                            temp = "Calendar";

                          
                                // The flag is read again from the same offsets, so the i+44
                                // override applied to the form type does not reach the year type.
                                // For example, i+76 = "1" with i+44 = "1" gives R1_FormType "F"
                                // but R1_YearType "Fiscal".
                                if (sk)
                                {
                                    temp2 = data[i + 376];
                                    
                                }
                                else
                                {
                                    temp2 = data[i + 76];
                                    
                                }
                            if (temp2 == "1")
                            {
                                temp = "Fiscal";
                            }

                            wlm.WriteElementString("R1_YearType", temp);

                            // The optional-tax flag is read from i+377 for dataseC and from i+77
                            // for datask.
                            if (sk)
                            {
                                temp2 = data[i + 377];
                            }
                            else
                            {
                                temp2 = data[i + 77];
                            }

                            // Only the exact string "1" gives "Yes". An empty string, "0", "Y" or
                            // any other value gives "No".
                            if (temp2 == "1")
                            {
                                temp = "Yes";
                            }
                            else  temp = "No";
                            

                            wlm.WriteElementString("R1_OptionalTaxYN", temp);

                            // The record name is read from i+1, or i+301 for dataseC, and written
                            // without formatting.
                            if (sk)
                            {
                                temp = data[i + 301];
                                
                            }
                            else
                            {
                                temp = data[i + 1];

                            }

                            wlm.WriteElementString("R1_Name", temp);

                            // The ID type is written as the constant "FEIN" for every record from
                            // either array.
                            wlm.WriteElementString("R1_IDType","FEIN");

                            if (sk)
                            {
                                temp = data[i + 302];
                            }
                            else
                            {
                                temp = data[i + 2];
                            }
                            // Hyphens are removed before writing. For example, "12-3456789" is
                            // written as "123456789". Other characters pass through unchanged.
                            wlm.WriteElementString("R1_ID", temp.Replace("-",""));

                            // The participation value is read from i+35, or i+335 for dataseC.
                            // temp still holds this raw string when the qese test below runs.
                            if (sk)
                            {
                                temp = data[i + 335];
                            }
                            else
                            {
                                temp = data[i + 35];
                            }
                            wlm.WriteElementString("R1_EntityPctParticipation",c.FormatDeciporc(temp));

                            // The test applies only in the dataseC pass. For example, if
                            // c.tranformacadeainte returns 60 for the raw value, qese becomes
                            // true; if it returns exactly 50, qese is left as it was.
                            if ((sk)&& (c.tranformacadeainte(temp) > 50 ))
                            {
                              qese = true;
                            }

                            if (sk)
                            {
                                temp = data[i + 303];
                            }
                            else
                            {
                                temp = data[i + 3];
                            }
                            // The control number goes through c.Formatint, as do most of the
                            // numeric items below, while the confirmation number that follows is
                            // written raw.
                            wlm.WriteElementString("R1_ControlNo", c.Formatint(temp));

                            if (sk)
                            {
                                temp = data[i + 304];
                            }
                            else
                            {
                                temp = data[i + 4];
                            }
                            wlm.WriteElementString("R1_ConfirmationNo", temp);

                            // The four gross-income fields occupy the consecutive offsets 81 to 84
                            // (381 to 384 for dataseC), and they are written in that same order.
                            if (sk)
                            {
                                temp = data[i + 381];
                            }
                            else
                            {
                                temp = data[i + 81];
                            }
                            wlm.WriteElementString("R1_ProvisionPartnershipGross", c.Formatint(temp));

                            if (sk)
                            {
                                temp = data[i + 382];
                            }
                            else
                            {
                                temp = data[i + 82];
                            }
                            wlm.WriteElementString("R1_ProvisionPassThroughGross", c.Formatint(temp));
                            if (sk)
                            {
                                temp = data[i + 383];
                            }
                            else
                            {
                                temp = data[i + 83];
                            }
                            wlm.WriteElementString("R1_PartnershipGross", c.Formatint(temp));
                            if (sk)
                            {
                                temp = data[i + 384];
                            }
                            else
                            {
                                temp = data[i + 84];
                            }
                            wlm.WriteElementString("R1_PassThroughGross", c.Formatint(temp));
                            if (sk)
                            {
                                temp = data[i + 305];
                            }
                            else
                            {
                                temp = data[i + 5];
                            }
                            // Items 1 through 2E come from the consecutive offsets 5 to 10 (305 to
                            // 310 for dataseC).
                            wlm.WriteElementString("R1_Item1", c.Formatint(temp));
                            if (sk)
                            {
                                temp = data[i + 306];
                            }
                            else
                            {
                                temp = data[i + 6];
                            }
                            wlm.WriteElementString("R1_Item2A", c.Formatint(temp));
                            if (sk)
                            {
                                temp = data[i + 307];
                            }
                            else
                            {
                                temp = data[i + 7];
                            }
                            wlm.WriteElementString("R1_Item2B", c.Formatint(temp));
                            if (sk)
                            {
                                temp = data[i + 308];
                            }
                            else
                            {
                                temp = data[i + 8];
                            }
                            wlm.WriteElementString("R1_Item2C", c.Formatint(temp));
                            if (sk)
                            {
                                temp = data[i + 309];
                            }
                            else
                            {
                                temp = data[i + 9];
                            }
                            wlm.WriteElementString("R1_Item2D", c.Formatint(temp));
                            if (sk)
                            {
                                temp = data[i + 310];
                            }
                            else
                            {
                                temp = data[i + 10];
                            }
                            wlm.WriteElementString("R1_Item2E", c.Formatint(temp));
                            // Item 2F breaks the run: it reads offset 36 (336 for dataseC), not
                            // 11, which goes to Item 2G instead.
                            if (sk)
                            {
                                temp = data[i + 336];
                            }
                            else
                            {
                                temp = data[i + 36];
                            }
                            wlm.WriteElementString("R1_Item2F", c.Formatint(temp));
                            if (sk)
                            {
                                temp = data[i + 311];
                            }
                            else
                            {
                                temp = data[i + 11];
                            }
                            wlm.WriteElementString("R1_Item2G", c.Formatint(temp));
                            // Items 3A through 3I come from offsets 13 to 21. Offset 12 is skipped
                            // here and used later for Item 5D.
                            if (sk)
                            {
                                temp = data[i + 313];
                            }
                            else
                            {
                                temp = data[i + 13];
                            }
                            wlm.WriteElementString("R1_Item3A", c.Formatint(temp));
                            if (sk)
                            {
                                temp = data[i + 314];
                            }
                            else
                            {
                                temp = data[i + 14];
                            }
                            wlm.WriteElementString("R1_Item3B", c.Formatint(temp));
                            if (sk)
                            {
                                temp = data[i + 315];
                            }
                            else
                            {
                                temp = data[i + 15];
                            }
                            wlm.WriteElementString("R1_Item3C", c.Formatint(temp));
                            if (sk)
                            {
                                temp = data[i + 316];
                            }
                            else
                            {
                                temp = data[i + 16];
                            }
                            wlm.WriteElementString("R1_Item3D", c.Formatint(temp));
                            if (sk)
                            {
                                temp = data[i + 317];
                            }
                            else
                            {
                                temp = data[i + 17];
                            }
                            wlm.WriteElementString("R1_Item3E", c.Formatint(temp));
                            if (sk)
                            {
                                temp = data[i + 318];
                            }
                            else
                            {
                                temp = data[i + 18];
                            }
                            wlm.WriteElementString("R1_Item3F", c.Formatint(temp));
                            if (sk)
                            {
                                temp = data[i + 319];
                            }
                            else
                            {
                                temp = data[i + 19];
                            }
                            wlm.WriteElementString("R1_Item3G", c.Formatint(temp));
                            if (sk)
                            {
                                temp = data[i + 320];
                            }
                            else
                            {
                                temp = data[i + 20];
                            }
                            wlm.WriteElementString("R1_Item3H", c.Formatint(temp));
                            if (sk)
                            {
                                temp = data[i + 321];
                            }
                            else
                            {
                                temp = data[i + 21];
                            }
                            wlm.WriteElementString("R1_Item3I", c.Formatint(temp));
                            // Item 3J reads offset 37 (337 for dataseC), placed between Items 3I
                            // and 3K, which come from offsets 21 and 22.
                            if (sk)
                            {
                                temp = data[i + 337];
                            }
                            else
                            {
                                temp = data[i + 37];
                            }
                            wlm.WriteElementString("R1_Item3J", c.Formatint(temp));
                            if (sk)
                            {
                                temp = data[i + 322];
                            }
                            else
                            {
                                temp = data[i + 22];
                            }
                            wlm.WriteElementString("R1_Item3K", c.Formatint(temp));
                            if (sk)
                            {
                                temp = data[i + 323];
                            }
                            else
                            {
                                temp = data[i + 23];
                            }
                            // Item 4 reads offset 23, and Items 5A to 5C continue with offsets 24
                            // to 26.
                            wlm.WriteElementString("R1_Item4", c.Formatint(temp));
                            if (sk)
                            {
                                temp = data[i + 324];
                            }
                            else
                            {
                                temp = data[i + 24];
                            }
                            wlm.WriteElementString("R1_Item5A", c.Formatint(temp));
                            if (sk)
                            {
                                temp = data[i + 325];
                            }
                            else
                            {
                                temp = data[i + 25];
                            }
                            wlm.WriteElementString("R1_Item5B", c.Formatint(temp));
                            if (sk)
                            {
                                temp = data[i + 326];
                            }
                            else
                            {
                                temp = data[i + 26];
                            }
                            wlm.WriteElementString("R1_Item5C", c.Formatint(temp));
                            // Item 5D reads offset 12 (312 for dataseC), the gap left between
                            // Items 2G and 3A.
                            if (sk)
                            {
                                temp = data[i + 312];
                            }
                            else
                            {
                                temp = data[i + 12];
                            }
                            wlm.WriteElementString("R1_Item5D", c.Formatint(temp));
                            if (sk)
                            {
                                temp = data[i + 327];
                            }
                            else
                            {
                                temp = data[i + 27];
                            }
                            // Items 6A to 6D and 7A come from the consecutive offsets 27 to 31.
                            wlm.WriteElementString("R1_Item6A", c.Formatint(temp));
                            if (sk)
                            {
                                temp = data[i + 328];
                            }
                            else
                            {
                                temp = data[i + 28];
                            }
                            wlm.WriteElementString("R1_Item6B", c.Formatint(temp));
                            if (sk)
                            {
                                temp = data[i + 329];
                            }
                            else
                            {
                                temp = data[i + 29];
                            }
                            wlm.WriteElementString("R1_Item6C", c.Formatint(temp));
                            if (sk)
                            {
                                temp = data[i + 330];
                            }
                            else
                            {
                                temp = data[i + 30];
                            }
                            wlm.WriteElementString("R1_Item6D", c.Formatint(temp));
                            if (sk)
                            {
                                temp = data[i + 331];
                            }
                            else
                            {
                                temp = data[i + 31];
                            }
                            wlm.WriteElementString("R1_Item7A", c.Formatint(temp));
                            // Items 7B and 7C read offsets 68 and 69 (368 and 369 for dataseC),
                            // well away from the neighbouring items.
                            if (sk)
                            {
                                temp = data[i + 368];
                            }
                            else
                            {
                                temp = data[i + 68];
                            }
                            wlm.WriteElementString("R1_Item7B", c.Formatint(temp));
                            if (sk)
                            {
                                temp = data[i + 369];
                            }
                            else
                            {
                                temp = data[i + 69];
                            }
                            wlm.WriteElementString("R1_Item7C", c.Formatint(temp));
                            if (sk)
                            {
                                temp = data[i + 332];
                            }
                            else
                            {
                                temp = data[i + 32];
                            }
                            // Item 8 reads offset 32 (332 for dataseC), which closes the Detail
                            // fields.
                            wlm.WriteElementString("R1_Item8", c.Formatint(temp));


                            // The Detail is closed before the two sums are updated. Offsets 33 and
                            // 34 therefore appear only in the totals, never inside a Detail.
                            wlm.WriteEndElement();
                            if (sk)
                            {
                                temp2 = data[i + 333];
                            }
                            else
                            {
                                temp2 = data[i + 33];
                            }
                            // Adds the value at i+33 (i+333 for dataseC) to the total shared by
                            // both arrays. For example, records holding "100" and "250" give 350
                            // in numeros[0], assuming c.tranformacadealong returns those numbers.
                            numeros[0] = numeros[0] + c.tranformacadealong(temp2);


                            if (sk)
                            {
                                temp2 = data[i + 334];
                            }
                            else
                            {
                                temp2 = data[i + 34];
                            }
                            // The same accumulation for i+34 (i+334 for dataseC), kept in
                            // numeros[1].
                            numeros[1] = numeros[1] + c.tranformacadealong(temp2);

                        }
                    }//for

                }//for grande

                // Written once, after both passes have finished. It is written even when no record
                // matched, in which case both items are formatted from zero.
                wlm.WriteStartElement("Part2Totals");

                // The Int64 sums are turned back into strings so they can go through the same
                // c.Formatint call as the per-record items.
                wlm.WriteElementString("R1_Item9", c.Formatint(numeros[0].ToString()));
                wlm.WriteElementString("R1_Item10", c.Formatint(numeros[1].ToString()));

                wlm.WriteEndElement();

                

                // Closes ScheduleR1, the element opened at the start of the method.
                wlm.WriteEndElement();


            }
            catch (Exception y)
            {
                // An exception, such as an index past the end of data, is logged and passed on
                // to the caller, which reports the failure. Elements already started stay open
                // on wlm.
                c.trampa(1, y.Message);
                throw;
            }
            // Reached only when no exception occurred.
            return qese;

        }




    /// <summary>
    /// Runs the schema check on the file at the given path and stores the validator's ErrorMessage
    /// in listaqerrores. Callers must read listaqerrores to learn the outcome, because the return
    /// value is always true.
    /// </summary>
    public bool Valida_FormaLargaxlm(string achivoaguardar)
    {
    
         Classxlvalidator erroreslarx;
        erroreslarx = new Classxlvalidator();
        // The schema is named "RTN.CITPRM.xsd" and is passed to the validator by that name
        // alongside the file path.
        erroreslarx.validarXlm(achivoaguardar, "RTN.CITPRM.xsd");
        // The previous contents of listaqerrores are replaced by this validation's messages, not
        // added to.
        listaqerrores = erroreslarx.ErrorMessage; ;
        // This is returned whatever validarXlm found.
        return true;

        }

    #endregion


        /// <summary>
        /// Maps a country name to a numeric code held as a string, by exact, case-sensitive ordinal
        /// comparison against a fixed list. Input with different case or with surrounding spaces
        /// matches no entry and falls through to the default at the end.
        /// </summary>
        private string codigopais(string pais)
        {
             string codepais="";
       // An empty name is first marked "0", and that marker is turned into the default code at the
       // end.
       if(pais=="")
       {
         codepais="0" ;
       }

       
// Each test is a separate if with no else. Every comparison runs for every call, so if two entries
// ever shared a name, the later one would win.
if ( pais=="AFGHANISTAN"  )
{
codepais="1" ;
}
if ( pais=="ALBANIA"  )
{
codepais="4" ;
}
if ( pais=="ALGERIA"  )
{
codepais="7" ;
}
if ( pais=="ANDORRA"  )
{
codepais="10" ;
}
if ( pais=="ANGOLA"  )
{
codepais="13" ;
}
if ( pais=="ANGUILLA"  )
{
codepais="16" ;
}
if ( pais=="ANTARCTICA"  )
{
codepais="19" ;
}
if ( pais=="ANTIGUA AND BERBUDA"  )
{
codepais="22" ;
}
if ( pais=="ARGENTINA"  )
{
codepais="25" ;
}
if ( pais=="ARMENIA"  )
{
codepais="28" ;
}
if ( pais=="ARUBA"  )
{
codepais="31" ;
}
if ( pais=="ASHMORE AND CARTIER"  )
{
codepais="34" ;
}
if ( pais=="AUSTRALIA"  )
{
codepais="37" ;
}
if ( pais=="AUSTRIA"  )
{
codepais="40" ;
}
if ( pais=="AZERBAIJAN"  )
{
codepais="43" ;
}
if ( pais=="AZORES"  )
{
codepais="46" ;
}
if ( pais=="BAHAMAS"  )
{
codepais="49" ;
}
if ( pais=="BAHRAIN"  )
{
codepais="52" ;
}
if ( pais=="BAKER ISLAND"  )
{
codepais="55" ;
}
if ( pais=="BANGLADESH"  )
{
codepais="58" ;
}
if ( pais=="BARBADOS"  )
{
codepais="61" ;
}
if ( pais=="BASSAS DA INDIA"  )
{
codepais="64" ;
}
if ( pais=="BELARUS"  )
{
codepais="67" ;
}
if ( pais=="BELGIUM"  )
{
codepais="70" ;
}
if ( pais=="BELIZE"  )
{
codepais="73" ;
}
if ( pais=="BENIN"  )
{
codepais="76" ;
}
if ( pais=="BERMUDA"  )
{
codepais="79" ;
}
if ( pais=="BHUTAN"  )
{
codepais="82" ;
}
if ( pais=="BIRKINA FASO"  )
{
codepais="85" ;
}
if ( pais=="BOLIVIA"  )
{
codepais="88" ;
}
if ( pais=="BOSNIA-HERZEGOVINA"  )
{
codepais="91" ;
}
if ( pais=="BOTWSANA"  )
{
codepais="94" ;
}
if ( pais=="BOUVET ISLAND"  )
{
codepais="97" ;
}
if ( pais=="BRAZIL"  )
{
codepais="100" ;
}
if ( pais=="BRITISH INDIAN OCEAN"  )
{
codepais="103" ;
}
if ( pais=="BRUNEI"  )
{
codepais="106" ;
}
if ( pais=="BULGARIA"  )
{
codepais="109" ;
}
if ( pais=="BURKINA"  )
{
codepais="112" ;
}
if ( pais=="BURMA"  )
{
codepais="115" ;
}
if ( pais=="BURUNDI"  )
{
codepais="118" ;
}
if ( pais=="BYELO SSR"  )
{
codepais="121" ;
}
if ( pais=="CAMBODIA"  )
{
codepais="124" ;
}
if ( pais=="CAMEROON"  )
{
codepais="127" ;
}
if ( pais=="CANADA"  )
{
codepais="130" ;
}
if ( pais=="CANARY ISLANDS"  )
{
codepais="133" ;
}
if ( pais=="CAPE VERDE"  )
{
codepais="136" ;
}
if ( pais=="CAYMAN ISLANDS"  )
{
codepais="139" ;
}
// Several keys are cut to twenty characters, as in "CENTRAL AFRICAN REPU". The caller must pass
// that exact shortened form; the full name would not match.
if ( pais=="CENTRAL AFRICAN REPU"  )
{
codepais="142" ;
}
if ( pais=="CHAND"  )
{
codepais="145" ;
}
if ( pais=="CHILE"  )
{
codepais="148" ;
}
if ( pais=="CHINA"  )
{
codepais="151" ;
}
if ( pais=="CHRISTMAS ISLAND (IN"  )
{
codepais="154" ;
}
if ( pais=="CHRISTMAS ISLAND (PA"  )
{
codepais="157" ;
}
if ( pais=="CLIPPERTON ISLAND"  )
{
codepais="160" ;
}
if ( pais=="COCOS(KEELING) ISLAN"  )
{
codepais="163" ;
}
if ( pais=="COLOMBIA"  )
{
codepais="166" ;
}
if ( pais=="COMOROS"  )
{
codepais="169" ;
}
if ( pais=="CONGO"  )
{
codepais="172" ;
}
if ( pais=="COOK ISLANDS"  )
{
codepais="175" ;
}
if ( pais=="CORAL SEA ISLANDS TE"  )
{
codepais="178" ;
}
if ( pais=="CORSICA"  )
{
codepais="181" ;
}
if ( pais=="COSTA RICA"  )
{
codepais="184" ;
}
if ( pais=="COTE D IVOIRE"  )
{
codepais="187" ;
}
if ( pais=="CROATIA"  )
{
codepais="190" ;
}
if ( pais=="CUBA"  )
{
codepais="193" ;
}
if ( pais=="CYPRUS"  )
{
codepais="196" ;
}
if ( pais=="CZECH REPUBLIC"  )
{
codepais="199" ;
}
if ( pais=="DEM KAMPUC"  )
{
codepais="202" ;
}
if ( pais=="DEM YEMEN"  )
{
codepais="205" ;
}
if ( pais=="DENMARK"  )
{
codepais="208" ;
}
if ( pais=="DJIBOUTI"  )
{
codepais="211" ;
}
if ( pais=="DOM REPUBLIC"  )
{
codepais="214" ;
}
if ( pais=="DOMINICA"  )
{
codepais="217" ;
}
if ( pais=="ECUADOR"  )
{
codepais="220" ;
}
if ( pais=="EGYPT"  )
{
codepais="223" ;
}
if ( pais=="EL SALVADOR"  )
{
codepais="226" ;
}
if ( pais=="EQUATORIAL GUINEA"  )
{
codepais="229" ;
}
if ( pais=="ERITREA"  )
{
codepais="232" ;
}
if ( pais=="ESTONIA"  )
{
codepais="235" ;
}
if ( pais=="ETHIOPIA"  )
{
codepais="238" ;
}
if ( pais=="EUROPA ISLAND"  )
{
codepais="241" ;
}
if ( pais=="FALKLAND ISLANDS"  )
{
codepais="244" ;
}
if ( pais=="FAROE ISLANDS"  )
{
codepais="247" ;
}
if ( pais=="FIJI"  )
{
codepais="250" ;
}
if ( pais=="FINLAND"  )
{
codepais="253" ;
}
if ( pais=="FRANCE"  )
{
codepais="256" ;
}
if ( pais=="FRENCH GUIANA"  )
{
codepais="259" ;
}
if ( pais=="FRENCH POLYNESIA"  )
{
codepais="262" ;
}
if ( pais=="FRENCH SOUTHERN AND"  )
{
codepais="265" ;
}
if ( pais=="GABON"  )
{
codepais="268" ;
}
if ( pais=="GAMBIA"  )
{
codepais="271" ;
}
if ( pais=="GAZA STRIP"  )
{
codepais="274" ;
}
if ( pais=="GEORGIA"  )
{
codepais="277" ;
}
if ( pais=="GERMANY"  )
{
codepais="280" ;
}
if ( pais=="GHANA"  )
{
codepais="283" ;
}
if ( pais=="GIBRALTAR"  )
{
codepais="286" ;
}
if ( pais=="GLORIOSO ISLANDS"  )
{
codepais="289" ;
}
if ( pais=="GREECE"  )
{
codepais="292" ;
}
if ( pais=="GREENLAND"  )
{
codepais="295" ;
}
if ( pais=="GRENADA"  )
{
codepais="298" ;
}
if ( pais=="GUADALOUPE"  )
{
codepais="301" ;
}
if ( pais=="GUATEMALA"  )
{
codepais="304" ;
}
if ( pais=="GUERNSEY"  )
{
codepais="307" ;
}
if ( pais=="GUINEA"  )
{
codepais="310" ;
}
if ( pais=="GUINEA-BISSAU"  )
{
codepais="313" ;
}
if ( pais=="GUYANA"  )
{
codepais="316" ;
}
if ( pais=="HAITI"  )
{
codepais="319" ;
}
if ( pais=="HEARD ISLAND & MCDON"  )
{
codepais="322" ;
}
if ( pais=="HONDURAS"  )
{
codepais="325" ;
}
if ( pais=="HONG KONG"  )
{
codepais="328" ;
}
if ( pais=="HOWLAND ISLAND"  )
{
codepais="331" ;
}
if ( pais=="HUNGARY"  )
{
codepais="334" ;
}
if ( pais=="ICELAND"  )
{
codepais="337" ;
}
if ( pais=="INDIA"  )
{
codepais="340" ;
}
if ( pais=="INDONESIA"  )
{
codepais="343" ;
}
if ( pais=="IRAN"  )
{
codepais="346" ;
}
if ( pais=="IRAQ"  )
{
codepais="349" ;
}
if ( pais=="IRAQ-SAUDI ARABIA NE"  )
{
codepais="352" ;
}
if ( pais=="IRELAND"  )
{
codepais="355" ;
}
if ( pais=="ISLE OF MAN"  )
{
codepais="358" ;
}
if ( pais=="ISRAEL"  )
{
codepais="361" ;
}
if ( pais=="ITALY"  )
{
codepais="364" ;
}
if ( pais=="IVORY CST"  )
{
codepais="367" ;
}
if ( pais=="JAMAICA"  )
{
codepais="370" ;
}
if ( pais=="JAN MAYAN"  )
{
codepais="373" ;
}
if ( pais=="JAPAN"  )
{
codepais="376" ;
}
if ( pais=="JERSEY"  )
{
codepais="379" ;
}
if ( pais=="JOHNSTON ATOLL"  )
{
codepais="382" ;
}
if ( pais=="JORDAN"  )
{
codepais="385" ;
}
if ( pais=="JUAN DE NOVA ISLAND"  )
{
codepais="388" ;
}
if ( pais=="KAZAKHSTAN"  )
{
codepais="391" ;
}
if ( pais=="KENYA"  )
{
codepais="394" ;
}
if ( pais=="KINGMAN REEF"  )
{
codepais="397" ;
}
if ( pais=="KIRIBATI"  )
{
codepais="400" ;
}
if ( pais=="KOREA"  )
{
codepais="403" ;
}
if ( pais=="KOREA, DPR (NORTH)"  )
{
codepais="406" ;
}
if ( pais=="KOREA, DPR (SOUTH)"  )
{
codepais="409" ;
}
if ( pais=="KUWAIT"  )
{
codepais="412" ;
}
if ( pais=="KYRGYZSTAN"  )
{
codepais="415" ;
}
if ( pais=="LAOS"  )
{
codepais="418" ;
}
if ( pais=="LATVIA"  )
{
codepais="421" ;
}
if ( pais=="LEBANON"  )
{
codepais="424" ;
}
if ( pais=="LEICHTENSTEIN"  )
{
codepais="427" ;
}
if ( pais=="LESOTHO"  )
{
codepais="430" ;
}
if ( pais=="LIBERIA"  )
{
codepais="433" ;
}
if ( pais=="LIBYA"  )
{
codepais="436" ;
}
if ( pais=="LITHUANIA"  )
{
codepais="439" ;
}
if ( pais=="LUXEMBOURG"  )
{
codepais="442" ;
}
if ( pais=="MACAU"  )
{
codepais="445" ;
}
if ( pais=="MACEDONIA"  )
{
codepais="448" ;
}
if ( pais=="MADAGASCAR"  )
{
codepais="451" ;
}
if ( pais=="MALAWI"  )
{
codepais="454" ;
}
if ( pais=="MALAYSIA"  )
{
codepais="457" ;
}
if ( pais=="MALDIVES"  )
{
codepais="460" ;
}
if ( pais=="MALI"  )
{
codepais="463" ;
}
if ( pais=="MALTA"  )
{
codepais="466" ;
}
if ( pais=="MARSHALL ISLANDS"  )
{
codepais="469" ;
}
if ( pais=="MARTINIQUE"  )
{
codepais="472" ;
}
if ( pais=="MAURITANIA"  )
{
codepais="475" ;
}
if ( pais=="MAURITIUS"  )
{
codepais="478" ;
}
if ( pais=="MEXICO"  )
{
codepais="481" ;
}
if ( pais=="MICRONESIA, FEDERATE"  )
{
codepais="484" ;
}
if ( pais=="MIDWAY ISLANDS"  )
{
codepais="487" ;
}
if ( pais=="MOLDOVA"  )
{
codepais="490" ;
}
if ( pais=="MONACO"  )
{
codepais="493" ;
}
if ( pais=="MONGOLIA"  )
{
codepais="496" ;
}
if ( pais=="MONTENEGRO"  )
{
codepais="499" ;
}
if ( pais=="MONTSERRAT"  )
{
codepais="502" ;
}
if ( pais=="MOROCCO"  )
{
codepais="505" ;
}
if ( pais=="MOZAMBIQUE"  )
{
codepais="508" ;
}
if ( pais=="NAMBIA"  )
{
codepais="511" ;
}
if ( pais=="NAURU"  )
{
codepais="514" ;
}
if ( pais=="NAVASSA ISLAND"  )
{
codepais="517" ;
}
if ( pais=="NEPAL"  )
{
codepais="520" ;
}
if ( pais=="NETHERLAND"  )
{
codepais="523" ;
}
if ( pais=="NETHERLAND ANTILLES"  )
{
codepais="526" ;
}
if ( pais=="NEW CALEDONIA"  )
{
codepais="529" ;
}
if ( pais=="NEW ZEALAND"  )
{
codepais="532" ;
}
if ( pais=="NICARAGUA"  )
{
codepais="535" ;
}
if ( pais=="NIGER"  )
{
codepais="538" ;
}
if ( pais=="NIGERIA"  )
{
codepais="541" ;
}
if ( pais=="NIUE"  )
{
codepais="544" ;
}
if ( pais=="NORFOLK ISLAND"  )
{
codepais="547" ;
}
if ( pais=="NORTHERN IRELAND"  )
{
codepais="550" ;
}
if ( pais=="NORTHERN MARIANA ISL"  )
{
codepais="553" ;
}
if ( pais=="NORWAY"  )
{
codepais="556" ;
}
if ( pais=="OMAN"  )
{
codepais="559" ;
}
if ( pais=="PAKISTAN"  )
{
codepais="562" ;
}
if ( pais=="PALMYRA ATOLL"  )
{
codepais="565" ;
}
if ( pais=="PANAMA"  )
{
codepais="568" ;
}
if ( pais=="PAPUA NEW GUINEA"  )
{
codepais="571" ;
}
if ( pais=="PARACEL ISLANDS"  )
{
codepais="574" ;
}
if ( pais=="PARAGUAY"  )
{
codepais="577" ;
}
if ( pais=="PERU"  )
{
codepais="580" ;
}
if ( pais=="PHILIPPINES"  )
{
codepais="583" ;
}
if ( pais=="PICTAIRN ISLAND"  )
{
codepais="586" ;
}
if ( pais=="POLAND"  )
{
codepais="589" ;
}
if ( pais=="PORTUGAL"  )
{
codepais="592" ;
}
// "595" is also the fallback code, so "PUERTO RICO", an empty string, null and any unrecognised
// name all return the same value.
if ( pais=="PUERTO RICO"  )
{
codepais="595" ;
}
if ( pais=="QATAR"  )
{
codepais="598" ;
}
if ( pais=="REUNION"  )
{
codepais="601" ;
}
if ( pais=="ROMANIA"  )
{
codepais="604" ;
}
if ( pais=="RUSSIA"  )
{
codepais="607" ;
}
if ( pais=="RWANDA"  )
{
codepais="610" ;
}
if ( pais=="SAMOA"  )
{
codepais="613" ;
}
if ( pais=="SAN MARINO"  )
{
codepais="616" ;
}
// This key contains two spaces after "TOME", and input must contain both spaces to match.
if ( pais=="SAO TOME  AND PRINCI"  )
{
codepais="619" ;
}
if ( pais=="SAUDI ARABIA"  )
{
codepais="622" ;
}
if ( pais=="SCOTLAND"  )
{
codepais="625" ;
}
if ( pais=="SENEGAL"  )
{
codepais="628" ;
}
if ( pais=="SERBIA"  )
{
codepais="631" ;
}
if ( pais=="SEYCHELLES"  )
{
codepais="634" ;
}
if ( pais=="SIERRA LEONE"  )
{
codepais="637" ;
}
if ( pais=="SINGAPORE"  )
{
codepais="640" ;
}
if ( pais=="SLOVAKIA"  )
{
codepais="643" ;
}
if ( pais=="SLOVENIA"  )
{
codepais="646" ;
}
if ( pais=="SOLOMON ISLANDS"  )
{
codepais="649" ;
}
if ( pais=="SOMALIA"  )
{
codepais="652" ;
}
if ( pais=="SOUTH AFRICA"  )
{
codepais="655" ;
}
if ( pais=="SOUTH GEORGIA AND SA"  )
{
codepais="658" ;
}
if ( pais=="SPAIN"  )
{
codepais="661" ;
}
if ( pais=="SPATRY ISLANDS"  )
{
codepais="664" ;
}
if ( pais=="SRI LANKA"  )
{
codepais="667" ;
}
if ( pais=="ST HELENA"  )
{
codepais="670" ;
}
if ( pais=="ST KITTS AND NEVIS"  )
{
codepais="673" ;
}
if ( pais=="ST LUCIA"  )
{
codepais="676" ;
}
if ( pais=="ST PIERRE AND MIQUEL"  )
{
codepais="679" ;
}
if ( pais=="ST VINCENT AND THE G"  )
{
codepais="682" ;
}
if ( pais=="SUDAN"  )
{
codepais="685" ;
}
if ( pais=="SURINAME"  )
{
codepais="688" ;
}
if ( pais=="SVALBARD"  )
{
codepais="691" ;
}
if ( pais=="SWAZILAND"  )
{
codepais="694" ;
}
if ( pais=="SWEDEN"  )
{
codepais="697" ;
}
if ( pais=="SWITZERLAND"  )
{
codepais="700" ;
}
if ( pais=="SYRIA"  )
{
codepais="703" ;
}
if ( pais=="TAIWAN"  )
{
codepais="706" ;
}
if ( pais=="TAJIKISTAN"  )
{
codepais="709" ;
}
if ( pais=="TANZANIA"  )
{
codepais="712" ;
}
if ( pais=="THAILAND"  )
{
codepais="715" ;
}
if ( pais=="TOBAGO"  )
{
codepais="718" ;
}
if ( pais=="TOGO"  )
{
codepais="721" ;
}
if ( pais=="TOKELAU"  )
{
codepais="724" ;
}
if ( pais=="TONGA"  )
{
codepais="727" ;
}
if ( pais=="TRINIDAD & TOBAGO"  )
{
codepais="730" ;
}
if ( pais=="TROMELIN"  )
{
codepais="733" ;
}
if ( pais=="TRUST TERRITORY PACI"  )
{
codepais="736" ;
}
if ( pais=="TUNISIA"  )
{
codepais="739" ;
}
if ( pais=="TURKEY"  )
{
codepais="742" ;
}
if ( pais=="TURKMENISTAN"  )
{
codepais="745" ;
}
if ( pais=="TURKS AND CAICOS ISL"  )
{
codepais="748" ;
}
if ( pais=="TUVALU"  )
{
codepais="751" ;
}
if ( pais=="UGANDA"  )
{
codepais="754" ;
}
if ( pais=="UKRAIN SSR"  )
{
codepais="757" ;
}
if ( pais=="UKRAINE"  )
{
codepais="760" ;
}
if ( pais=="UNITED ARAB EMIRATES"  )
{
codepais="763" ;
}
if ( pais=="UNITED KINGDOM"  )
{
codepais="766" ;
}
if ( pais=="UNITED STATES"  )
{
codepais="769" ;
}
if ( pais=="URUGUAY"  )
{
codepais="772" ;
}
if ( pais=="USSR"  )
{
codepais="775" ;
}
if ( pais=="UZBEKISTAN"  )
{
codepais="778" ;
}
if ( pais=="VANUATU"  )
{
codepais="781" ;
}
if ( pais=="VATICAN CITY"  )
{
codepais="784" ;
}
if ( pais=="VENEZUELA"  )
{
codepais="787" ;
}
if ( pais=="VIET NAM"  )
{
codepais="790" ;
}
if ( pais=="VIRGIN ISLANDS (BRIT"  )
{
codepais="793" ;
}
if ( pais=="WAKE ISLAND"  )
{
codepais="796" ;
}
if ( pais=="WALES"  )
{
codepais="799" ;
}
if ( pais=="WALLIS AND FUTUNA"  )
{
codepais="802" ;
}
if ( pais=="WEST BANK"  )
{
codepais="805" ;
}
if ( pais=="WESTERN SAHARA"  )
{
codepais="808" ;
}
if ( pais=="WESTERN SAMOA"  )
{
codepais="811" ;
}
if ( pais=="YEMEN"  )
{
codepais="814" ;
}
if ( pais=="YUGOSLAVIA"  )
{
codepais="817" ;
}
if ( pais=="ZAIRE"  )
{
codepais="820" ;
}
if ( pais=="ZAMBIA"  )
{
codepais="823" ;
}
if ( pais=="ZIMBABWE"  )
{
codepais="826" ;
}
// "UNKNOWN" is the only key that maps to "999". Any other unrecognised text returns the fallback
// "595" instead.
if ( pais=="UNKNOWN"  )
{
codepais="999" ;
}

      // This covers names that matched no entry, including null, since the == operator on a null
      // string returns false for every key above without throwing.
      if(codepais=="")
      {
        codepais ="595";
      }
      // This turns the "0" marker set for an empty name into the same fallback code.
      if(codepais=="0")
      {
        codepais ="595";
      }

// The result is never empty: it is either a code from the table or "595".
return codepais;

       
               
        }
    }
}
