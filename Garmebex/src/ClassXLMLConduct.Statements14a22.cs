/*
 * Writes several statement sections into an XML document through an XmlWriter, each built from a
 * flat string array in which a record starts at every element equal to DSP and its fields follow
 * at fixed offsets from that marker. Each statement method opens its section element, writes one
 * Detail per record with amounts passed through c.Formatint, adds raw amounts into a long array at
 * slots picked by a category code, then writes the total groups and closes the section. The
 * methods share no state beyond the writer and the inherited helpers, so they can run in any order
 * the document needs. Any exception inside a statement method is caught and ignored.
 * Valida_Conducto checks a saved file against a schema and keeps the validator's messages in
 * listaqerrores1.
 */
using System;
using System.Windows.Forms;
using automlib;
using System.Xml.Schema;
using System.Xml;

namespace Garmebex
	{
	//FORMULARIO PR	
	public partial class ClassXLMLConduct : Clasedata 
		{

		/// <summary>
		/// Record layout after the DSP marker is description at +1, amount at +2 and category code
		/// at +7. Codes "1" to "9" feed the nine totals, and any other code still gets a Detail but
		/// adds to no total. If the array ends before a record's +7 field, the index exception is
		/// caught and the method writes nothing more.
		/// </summary>
		protected internal void anejostatement14(XmlWriter wlm, string[] datask)
			{
			try
				{
				string cd;
				// Ten slots so that codes 1 to 9 can index directly; slot 0 is never written.
				long[] zzsuma = new long[10];

				wlm.WriteStartElement("Statement14");

				for (int yccx0 = 0; yccx0 < datask.Length; ++yccx0)
					{
					// Every element is compared with DSP, so a field whose text equals DSP would
					// also be read as the start of a record.
					if (DSP == datask[yccx0])
						{
						wlm.WriteStartElement("Detail");
						// The code is read before the Detail fields so that it can be written
						// first and reused for the sums below.
						cd = datask[yccx0 + 7];
						wlm.WriteElementString("Stm14_Item1", cd);
						wlm.WriteElementString("Stm14_Description", datask[yccx0 + 1]);
						// The written amount is formatted, while the sums below convert the raw
						// string with tranformacadealong, so both come from the same +2 field.
						wlm.WriteElementString("Stm14_Amount", c.Formatint(datask[yccx0 + 2]));
						// The match is on exact text, so " 3" or "03" counts toward no total.
						// Example: two records with code "3" and amounts "100" and "250" leave
						// zzsuma[3] at 350, written as Stm14_Total3.
						if (cd == "1") zzsuma[1] += c.tranformacadealong(datask[2 + yccx0]);
						if (cd == "2") zzsuma[2] += c.tranformacadealong(datask[2 + yccx0]);
						if (cd == "3") zzsuma[3] += c.tranformacadealong(datask[2 + yccx0]);
						if (cd == "4") zzsuma[4] += c.tranformacadealong(datask[2 + yccx0]);
						if (cd == "5") zzsuma[5] += c.tranformacadealong(datask[2 + yccx0]);
						if (cd == "6") zzsuma[6] += c.tranformacadealong(datask[2 + yccx0]);
						if (cd == "7") zzsuma[7] += c.tranformacadealong(datask[2 + yccx0]);
						if (cd == "8") zzsuma[8] += c.tranformacadealong(datask[2 + yccx0]);
						if (cd == "9") zzsuma[9] += c.tranformacadealong(datask[2 + yccx0]);
						wlm.WriteEndElement();
						}
					}
				// Written after all details, always as nine elements; a code with no records gives
				// Formatint of "0".
				wlm.WriteStartElement("Totals");
				wlm.WriteElementString("Stm14_Total1", c.Formatint(zzsuma[1].ToString()));
				wlm.WriteElementString("Stm14_Total2", c.Formatint(zzsuma[2].ToString()));
				wlm.WriteElementString("Stm14_Total3", c.Formatint(zzsuma[3].ToString()));
				wlm.WriteElementString("Stm14_Total4", c.Formatint(zzsuma[4].ToString()));
				wlm.WriteElementString("Stm14_Total5", c.Formatint(zzsuma[5].ToString()));
				wlm.WriteElementString("Stm14_Total6", c.Formatint(zzsuma[6].ToString()));
				wlm.WriteElementString("Stm14_Total7", c.Formatint(zzsuma[7].ToString()));
				wlm.WriteElementString("Stm14_Total8", c.Formatint(zzsuma[8].ToString()));
				wlm.WriteElementString("Stm14_Total9", c.Formatint(zzsuma[9].ToString()));
				wlm.WriteEndElement();
				// This closes Statement14, one level above the Totals element closed just before.
				wlm.WriteEndElement();

				}
			catch
				{

				}

			}

		/// <summary>
		/// Layout after DSP is originating date at +1, originated amount at +2, previous-claim date
		/// at +3, previously claimed amount at +4 and currently available amount at +5. The
		/// caller's tipo is applied to every record, so one call fills at most one triple of
		/// totals.
		/// </summary>
		protected internal void anejostatement16(XmlWriter wlm, string[] datask, string tipo)
			{
			try
				{
				// Code n stores its three sums at slots 3n-2, 3n-1 and 3n, so codes "1" to "9" use
				// slots 1 to 27. Example: tipo "4" adds +2, +4 and +5 into slots 10, 11 and 12.
				long[] zzsuma = new long[100];
				string cdepilepsia = "";

				wlm.WriteStartElement("Statement16");

				for (int yccx0 = 0; yccx0 < datask.Length; ++yccx0)
					{
					if (DSP == datask[yccx0])
						{
						wlm.WriteStartElement("Detail");
						wlm.WriteElementString("Stm16_Item1", tipo);
						cdepilepsia = ""; cdepilepsia = datask[1 + yccx0];
						// Both date fields go through fc with the fixed second argument "2025"
						// before being written.
						cdepilepsia = fc.fConviertedd_mm_YYaCCYY_MM_DDE(cdepilepsia, "2025");
						wlm.WriteElementString("Stm16_TaxYearOriginated", cdepilepsia);
						wlm.WriteElementString("Stm16_AmountOriginated", c.Formatint(datask[yccx0 + 2]));
						cdepilepsia = ""; cdepilepsia = datask[3 + yccx0];
						cdepilepsia = fc.fConviertedd_mm_YYaCCYY_MM_DDE(cdepilepsia, "2025");
						wlm.WriteElementString("Stm16_TaxYearClaimedPrevious", cdepilepsia);
						wlm.WriteElementString("Stm16_AmountClaimedPrevious", c.Formatint(datask[yccx0 + 4]));
						wlm.WriteElementString("Stm16_AmountAvailableCurrent", c.Formatint(datask[yccx0 + 5]));
						if (tipo == "1") zzsuma[1] += c.tranformacadealong(datask[2 + yccx0]);
						if (tipo == "1") zzsuma[2] += c.tranformacadealong(datask[4 + yccx0]);
						if (tipo == "1") zzsuma[3] += c.tranformacadealong(datask[5 + yccx0]);
						if (tipo == "2") zzsuma[4] += c.tranformacadealong(datask[2 + yccx0]);
						if (tipo == "2") zzsuma[5] += c.tranformacadealong(datask[4 + yccx0]);
						if (tipo == "2") zzsuma[6] += c.tranformacadealong(datask[5 + yccx0]);
						if (tipo == "3") zzsuma[7] += c.tranformacadealong(datask[2 + yccx0]);
						if (tipo == "3") zzsuma[8] += c.tranformacadealong(datask[4 + yccx0]);
						if (tipo == "3") zzsuma[9] += c.tranformacadealong(datask[5 + yccx0]);
						if (tipo == "4") zzsuma[10] += c.tranformacadealong(datask[2 + yccx0]);
						if (tipo == "4") zzsuma[11] += c.tranformacadealong(datask[4 + yccx0]);
						if (tipo == "4") zzsuma[12] += c.tranformacadealong(datask[5 + yccx0]);
						if (tipo == "5") zzsuma[13] += c.tranformacadealong(datask[2 + yccx0]);
						if (tipo == "5") zzsuma[14] += c.tranformacadealong(datask[4 + yccx0]);
						if (tipo == "5") zzsuma[15] += c.tranformacadealong(datask[5 + yccx0]);
						if (tipo == "6") zzsuma[16] += c.tranformacadealong(datask[2 + yccx0]);
						if (tipo == "6") zzsuma[17] += c.tranformacadealong(datask[4 + yccx0]);
						if (tipo == "6") zzsuma[18] += c.tranformacadealong(datask[5 + yccx0]);
						if (tipo == "7") zzsuma[19] += c.tranformacadealong(datask[2 + yccx0]);
						if (tipo == "7") zzsuma[20] += c.tranformacadealong(datask[4 + yccx0]);
						if (tipo == "7") zzsuma[21] += c.tranformacadealong(datask[5 + yccx0]);
						if (tipo == "8") zzsuma[22] += c.tranformacadealong(datask[2 + yccx0]);
						if (tipo == "8") zzsuma[23] += c.tranformacadealong(datask[4 + yccx0]);
						if (tipo == "8") zzsuma[24] += c.tranformacadealong(datask[5 + yccx0]);
						if (tipo == "9") zzsuma[25] += c.tranformacadealong(datask[2 + yccx0]);
						if (tipo == "9") zzsuma[26] += c.tranformacadealong(datask[4 + yccx0]);
						if (tipo == "9") zzsuma[27] += c.tranformacadealong(datask[5 + yccx0]);
						wlm.WriteEndElement();
						}
					}
				// Totals are regrouped by column, not by code. ColA takes slots 1, 4, 7 and so on
				// (the +2 sums), ColB takes 2, 5, 8 (+4) and ColC takes 3, 6, 9 (+5), with one
				// element per code in each group.
				wlm.WriteStartElement("ColATotals");
				wlm.WriteElementString("Stm16_ColA_Total1", c.Formatint(zzsuma[1].ToString()));
				wlm.WriteElementString("Stm16_ColA_Total2", c.Formatint(zzsuma[4].ToString()));
				wlm.WriteElementString("Stm16_ColA_Total3", c.Formatint(zzsuma[7].ToString()));
				wlm.WriteElementString("Stm16_ColA_Total4", c.Formatint(zzsuma[10].ToString()));
				wlm.WriteElementString("Stm16_ColA_Total5", c.Formatint(zzsuma[13].ToString()));
				wlm.WriteElementString("Stm16_ColA_Total6", c.Formatint(zzsuma[16].ToString()));
				wlm.WriteElementString("Stm16_ColA_Total7", c.Formatint(zzsuma[19].ToString()));
				wlm.WriteElementString("Stm16_ColA_Total8", c.Formatint(zzsuma[22].ToString()));
				wlm.WriteElementString("Stm16_ColA_Total9", c.Formatint(zzsuma[25].ToString()));
				wlm.WriteEndElement();
				wlm.WriteStartElement("ColBTotals");
				wlm.WriteElementString("Stm16_ColB_Total1", c.Formatint(zzsuma[2].ToString()));
				wlm.WriteElementString("Stm16_ColB_Total2", c.Formatint(zzsuma[5].ToString()));
				wlm.WriteElementString("Stm16_ColB_Total3", c.Formatint(zzsuma[8].ToString()));
				wlm.WriteElementString("Stm16_ColB_Total4", c.Formatint(zzsuma[11].ToString()));
				wlm.WriteElementString("Stm16_ColB_Total5", c.Formatint(zzsuma[14].ToString()));
				wlm.WriteElementString("Stm16_ColB_Total6", c.Formatint(zzsuma[17].ToString()));
				wlm.WriteElementString("Stm16_ColB_Total7", c.Formatint(zzsuma[20].ToString()));
				wlm.WriteElementString("Stm16_ColB_Total8", c.Formatint(zzsuma[23].ToString()));
				wlm.WriteElementString("Stm16_ColB_Total9", c.Formatint(zzsuma[26].ToString()));
				wlm.WriteEndElement();
				wlm.WriteStartElement("ColCTotals");
				wlm.WriteElementString("Stm16_ColC_Total1", c.Formatint(zzsuma[3].ToString()));
				wlm.WriteElementString("Stm16_ColC_Total2", c.Formatint(zzsuma[6].ToString()));
				wlm.WriteElementString("Stm16_ColC_Total3", c.Formatint(zzsuma[9].ToString()));
				wlm.WriteElementString("Stm16_ColC_Total4", c.Formatint(zzsuma[12].ToString()));
				wlm.WriteElementString("Stm16_ColC_Total5", c.Formatint(zzsuma[15].ToString()));
				wlm.WriteElementString("Stm16_ColC_Total6", c.Formatint(zzsuma[18].ToString()));
				wlm.WriteElementString("Stm16_ColC_Total7", c.Formatint(zzsuma[21].ToString()));
				wlm.WriteElementString("Stm16_ColC_Total8", c.Formatint(zzsuma[24].ToString()));
				wlm.WriteElementString("Stm16_ColC_Total9", c.Formatint(zzsuma[27].ToString()));
				wlm.WriteEndElement();

				wlm.WriteEndElement();
				}
			catch
				{

				}

			}

		/// <summary>
		/// The tipo argument is overwritten by each record's +8 field, so the value passed in has
		/// no effect. Layout after DSP is date at +1, payer ID at +2, payer name at +3, control
		/// number at +4, confirmation number at +5, total withheld at +6 and amount claimed at +7.
		/// </summary>
		protected internal void anejostatement19(XmlWriter wlm, string[] datask, string tipo)
			{
			try
				{
				long[] zzsuma = new long[100];
				string cdepilepsia = "";

				wlm.WriteStartElement("Statement19");
				for (int yccx0 = 0; yccx0 < datask.Length; ++yccx0)
					{
					if (DSP == datask[yccx0])
						{
						tipo = datask[yccx0 + 8].ToString();

						wlm.WriteStartElement("Detail");
						wlm.WriteElementString("Stm19_Item1", datask[yccx0 + 8]);
						cdepilepsia = ""; cdepilepsia = datask[1 + yccx0];
						cdepilepsia = fc.fConviertedd_mm_YYaCCYY_MM_DDE(cdepilepsia, "2025");
						wlm.WriteElementString("Stm19_TaxableYear", cdepilepsia);
						// The ID type is "FEIN" only when the ID field has non-blank text; a blank
						// ID gives an empty type element.
						if (datask[yccx0 + 2].Trim().Length != 0) wlm.WriteElementString("Stm19_IDType", "FEIN");
						else wlm.WriteElementString("Stm19_IDType", "");
						// Hyphens are removed from the ID, so "12-3456789" is written as
						// "123456789".
						wlm.WriteElementString("Stm19_ID", datask[yccx0 + 2].Replace("-", ""));
						wlm.WriteElementString("Stm19_PayeerName", datask[yccx0 + 3]);
						wlm.WriteElementString("Stm19_ControlNo", datask[yccx0 + 4]);
						wlm.WriteElementString("Stm19_ConfirmationNo", datask[yccx0 + 5]);
						wlm.WriteElementString("Stm19_TotalAmountWithheld", c.Formatint(datask[yccx0 + 6]));
						wlm.WriteElementString("Stm19_AmountClaimed", c.Formatint(datask[yccx0 + 7]));
						wlm.WriteEndElement();

						// Only the claimed amount at +7 is summed, into slots 1 to 6 by code; the
						// withheld amount at +6 is written but never totalled. Other codes still
						// produce a Detail.
						if (tipo == "1") zzsuma[1] += c.tranformacadealong(datask[yccx0 + 7]);
						if (tipo == "2") zzsuma[2] += c.tranformacadealong(datask[yccx0 + 7]);
						if (tipo == "3") zzsuma[3] += c.tranformacadealong(datask[yccx0 + 7]);
						if (tipo == "4") zzsuma[4] += c.tranformacadealong(datask[yccx0 + 7]);
						if (tipo == "5") zzsuma[5] += c.tranformacadealong(datask[yccx0 + 7]);
						if (tipo == "6") zzsuma[6] += c.tranformacadealong(datask[yccx0 + 7]);
						}
					}

				wlm.WriteStartElement("Totals");
				wlm.WriteElementString("Stm19_Total1", c.Formatint(zzsuma[1].ToString()));
				wlm.WriteElementString("Stm19_Total2", c.Formatint(zzsuma[2].ToString()));
				wlm.WriteElementString("Stm19_Total3", c.Formatint(zzsuma[3].ToString()));
				wlm.WriteElementString("Stm19_Total4", c.Formatint(zzsuma[4].ToString()));
				wlm.WriteElementString("Stm19_Total5", c.Formatint(zzsuma[5].ToString()));
				wlm.WriteElementString("Stm19_Total6", c.Formatint(zzsuma[6].ToString()));
				wlm.WriteEndElement();

				wlm.WriteEndElement();
				}
			catch
				{

				}

			}

		protected internal void anejostatement20(XmlWriter wlm, string[] datask, string tipo)
			{
			try
				{
				// Code "1" fills slots 1 to 9 and code "2" fills slots 11 to 19, one slot per
				// column; slot 10 is skipped. Records with any other code are written but not
				// summed.
				long[] zzsuma = new long[300];
				wlm.WriteStartElement("Statement20");

				for (int yccx0 = 0; yccx0 < datask.Length; ++yccx0)
					{
					if (DSP == datask[yccx0])
						{
						wlm.WriteStartElement("Detail");
						tipo = datask[yccx0 + 15].ToString();
						wlm.WriteElementString("Stm20_Item1", tipo);

						wlm.WriteElementString("Stm20_EntityName", datask[yccx0 + 1]);
						if (datask[yccx0 + 2].Trim().Length != 0) wlm.WriteElementString("Stm20_IDType", "FEIN");
						else wlm.WriteElementString("Stm20_IDType", "");
						wlm.WriteElementString("Stm20_ID", datask[yccx0 + 2].Replace("-", ""));
						wlm.WriteElementString("Stm20_ControlNo", datask[yccx0 + 3]);
						wlm.WriteElementString("Stm20_ConfirmationNo", datask[yccx0 + 4]);
						wlm.WriteElementString("Stm20_ColumnA", c.Formatint(datask[yccx0 + 5]));
						wlm.WriteElementString("Stm20_ColumnB", c.Formatint(datask[yccx0 + 6]));
						wlm.WriteElementString("Stm20_ColumnC", c.Formatint(datask[yccx0 + 7]));
						wlm.WriteElementString("Stm20_ColumnD", c.Formatint(datask[yccx0 + 8]));
						wlm.WriteElementString("Stm20_ColumnE", c.Formatint(datask[yccx0 + 9]));
						wlm.WriteElementString("Stm20_ColumnF", c.Formatint(datask[yccx0 + 10]));
						wlm.WriteElementString("Stm20_ColumnG", c.Formatint(datask[yccx0 + 11]));
						wlm.WriteElementString("Stm20_ColumnH", c.Formatint(datask[yccx0 + 12]));
						wlm.WriteElementString("Stm20_ColumnI", c.Formatint(datask[yccx0 + 13]));
						// Example: a record with code "2" and a column C value of "500" adds 500
						// to slot 13, which is written as Stm20_ColC_Total2.
						if (tipo == "1") zzsuma[1] += c.tranformacadealong(datask[yccx0 + 5]);
						if (tipo == "1") zzsuma[2] += c.tranformacadealong(datask[yccx0 + 6]);
						if (tipo == "1") zzsuma[3] += c.tranformacadealong(datask[yccx0 + 7]);
						if (tipo == "1") zzsuma[4] += c.tranformacadealong(datask[yccx0 + 8]);
						if (tipo == "1") zzsuma[5] += c.tranformacadealong(datask[yccx0 + 9]);
						if (tipo == "1") zzsuma[6] += c.tranformacadealong(datask[yccx0 + 10]);
						if (tipo == "1") zzsuma[7] += c.tranformacadealong(datask[yccx0 + 11]);
						if (tipo == "1") zzsuma[8] += c.tranformacadealong(datask[yccx0 + 12]);
						if (tipo == "1") zzsuma[9] += c.tranformacadealong(datask[yccx0 + 13]);
						if (tipo == "2") zzsuma[11] += c.tranformacadealong(datask[yccx0 + 5]);
						if (tipo == "2") zzsuma[12] += c.tranformacadealong(datask[yccx0 + 6]);
						if (tipo == "2") zzsuma[13] += c.tranformacadealong(datask[yccx0 + 7]);
						if (tipo == "2") zzsuma[14] += c.tranformacadealong(datask[yccx0 + 8]);
						if (tipo == "2") zzsuma[15] += c.tranformacadealong(datask[yccx0 + 9]);
						if (tipo == "2") zzsuma[16] += c.tranformacadealong(datask[yccx0 + 10]);
						if (tipo == "2") zzsuma[17] += c.tranformacadealong(datask[yccx0 + 11]);
						if (tipo == "2") zzsuma[18] += c.tranformacadealong(datask[yccx0 + 12]);
						if (tipo == "2") zzsuma[19] += c.tranformacadealong(datask[yccx0 + 13]);

						wlm.WriteEndElement();
						}
					}

				// Nine column groups follow, each holding Total1 from code "1" records and Total2
				// from code "2" records.
				wlm.WriteStartElement("ColATotals");
				wlm.WriteElementString("Stm20_ColA_Total1", c.Formatint(zzsuma[1].ToString()));
				wlm.WriteElementString("Stm20_ColA_Total2", c.Formatint(zzsuma[11].ToString()));
				wlm.WriteEndElement();
				wlm.WriteStartElement("ColBTotals");
				wlm.WriteElementString("Stm20_ColB_Total1", c.Formatint(zzsuma[2].ToString()));
				wlm.WriteElementString("Stm20_ColB_Total2", c.Formatint(zzsuma[12].ToString()));
				wlm.WriteEndElement();
				wlm.WriteStartElement("ColCTotals");
				wlm.WriteElementString("Stm20_ColC_Total1", c.Formatint(zzsuma[3].ToString()));
				wlm.WriteElementString("Stm20_ColC_Total2", c.Formatint(zzsuma[13].ToString()));
				wlm.WriteEndElement();
				wlm.WriteStartElement("ColDTotals");
				wlm.WriteElementString("Stm20_ColD_Total1", c.Formatint(zzsuma[4].ToString()));
				wlm.WriteElementString("Stm20_ColD_Total2", c.Formatint(zzsuma[14].ToString()));
				wlm.WriteEndElement();
				wlm.WriteStartElement("ColETotals");
				wlm.WriteElementString("Stm20_ColE_Total1", c.Formatint(zzsuma[5].ToString()));
				wlm.WriteElementString("Stm20_ColE_Total2", c.Formatint(zzsuma[15].ToString()));
				wlm.WriteEndElement();
				wlm.WriteStartElement("ColFTotals");
				wlm.WriteElementString("Stm20_ColF_Total1", c.Formatint(zzsuma[6].ToString()));
				wlm.WriteElementString("Stm20_ColF_Total2", c.Formatint(zzsuma[16].ToString()));
				wlm.WriteEndElement();
				wlm.WriteStartElement("ColGTotals");
				wlm.WriteElementString("Stm20_ColG_Total1", c.Formatint(zzsuma[7].ToString()));
				wlm.WriteElementString("Stm20_ColG_Total2", c.Formatint(zzsuma[17].ToString()));
				wlm.WriteEndElement();
				wlm.WriteStartElement("ColHTotals");
				wlm.WriteElementString("Stm20_ColH_Total1", c.Formatint(zzsuma[8].ToString()));
				wlm.WriteElementString("Stm20_ColH_Total2", c.Formatint(zzsuma[18].ToString()));
				wlm.WriteEndElement();

				wlm.WriteStartElement("ColITotals");
				wlm.WriteElementString("Stm20_ColI_Total1", c.Formatint(zzsuma[9].ToString()));
				wlm.WriteElementString("Stm20_ColI_Total2", c.Formatint(zzsuma[19].ToString()));
				wlm.WriteEndElement();
				// This closes Statement20 after the ColI group has been closed.
				wlm.WriteEndElement();
				}
			catch
				{

				}

			}
		/// <summary>
		/// Layout after DSP is description at +1, regular amount at +2, alternative amount at +3
		/// and category code at +5, which replaces the tipo argument.
		/// </summary>
		protected internal void anejostatement22(XmlWriter wlm, string[] datask, string tipo)
			{
			try
				{
				long[] zzsuma = new long[100];

				wlm.WriteStartElement("Statement22");

				for (int yccx0 = 0; yccx0 < datask.Length; ++yccx0)
					{
					if (DSP == datask[yccx0])
						{
						tipo = datask[yccx0 + 5];
						// A blank category skips the whole record, with no Detail and no sums. The
						// test trims, but the comparisons below do not, so " 1" is written yet
						// counts toward no total.
						if (tipo.Trim() != "")
							{
							wlm.WriteStartElement("Detail");
							wlm.WriteElementString("Stm22_Item1", tipo);
							wlm.WriteElementString("Stm22_Description", datask[yccx0 + 1]);
							wlm.WriteElementString("Stm22_Regular", c.Formatint(datask[yccx0 + 2]));
							wlm.WriteElementString("Stm22_Alternative", c.Formatint(datask[yccx0 + 3]));

							// Only codes "1", "2" and "6" are summed, into slot pairs (1,2), (3,4)
							// and (5,6) for regular and alternative amounts. Example: code "6"
							// with regular "40" and alternative "15" raises Reg_Total3 by 40 and
							// Alt_Total3 by 15.
							if (tipo == "1") zzsuma[1] += c.tranformacadealong(datask[yccx0 + 2]);
							if (tipo == "1") zzsuma[2] += c.tranformacadealong(datask[yccx0 + 3]);
							if (tipo == "2") zzsuma[3] += c.tranformacadealong(datask[yccx0 + 2]);
							if (tipo == "2") zzsuma[4] += c.tranformacadealong(datask[yccx0 + 3]);
							if (tipo == "6") zzsuma[5] += c.tranformacadealong(datask[yccx0 + 2]);
							if (tipo == "6") zzsuma[6] += c.tranformacadealong(datask[yccx0 + 3]);


							wlm.WriteEndElement();
							}
						}
					}

				// Regular and alternative sums go into separate groups, and position 3 in each
				// holds the code "6" sums.
				wlm.WriteStartElement("RegTotals");
				wlm.WriteElementString("Stm22_Reg_Total1", c.Formatint(zzsuma[1].ToString()));
				wlm.WriteElementString("Stm22_Reg_Total2", c.Formatint(zzsuma[3].ToString()));
				wlm.WriteElementString("Stm22_Reg_Total3", c.Formatint(zzsuma[5].ToString()));
				wlm.WriteEndElement();
				wlm.WriteStartElement("AltTotals");
				wlm.WriteElementString("Stm22_Alt_Total1", c.Formatint(zzsuma[2].ToString()));
				wlm.WriteElementString("Stm22_Alt_Total2", c.Formatint(zzsuma[4].ToString()));
				wlm.WriteElementString("Stm22_Alt_Total3", c.Formatint(zzsuma[6].ToString()));
				wlm.WriteEndElement();
				wlm.WriteEndElement();
				}
			catch
				{

				}

			}

		/// <summary>
		/// A new validator checks the given file against "RTN.WPTPRM.xsd". The result is always
		/// true, so callers learn of schema errors only through listaqerrores1.
		/// </summary>
		public bool Valida_Conducto(string achivoaguardar)
			{

			Classxlvalidator ss = new Classxlvalidator();
			ss.validarXlmConducto(achivoaguardar, "RTN.WPTPRM.xsd");
			// The class field is replaced on each call, so it holds only the messages of the
			// latest validation.
			listaqerrores1 = ss.ErrorMessage1;
			return true;
			}

		}

	}
