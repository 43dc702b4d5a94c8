/*
 * Moves one client's record between this form's controls and a string array with fixed slot
 * positions. cargaHacienda first fills three dropdowns from NAICSdesc. It then copies array slots
 * into text boxes and check boxes. guardanuevorecordHacienda builds the same array from the
 * controls and hands it to GuardadatabinI, using the same Clientid + dt.Saletax3 key and Servidor.
 * Both methods must agree slot by slot: text fields at 1 to 110, empty strings at 111 to 114, and
 * check box flags at 115 to 153.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using automlib;




namespace GarveMex
{
    public partial class Formhacienda : Form
    {        

        /// <summary>
        /// Has an empty body, so a click on label1 runs no code.
        /// </summary>
        private void label1_Click(object sender, EventArgs e)
        {
        }

        /// <summary>
        /// Runs the dropdown fill and the record load as one guarded block. A failure anywhere
        /// stops the remaining steps and leaves the boxes already set as they are. That includes a
        /// throw from NAICSdesc or BinRecordLectorI, or an array that is too short. It also skips
        /// callheading and goes straight to the message box.
        /// </summary>
        void cargaHacienda()
        {
            try
            {

                // Creates a new instance on every call, and each dropdown below gets its own
                // NAICSdesc call.
                Classpueblos_crimypat pp = new Classpueblos_crimypat();
                // AddRange appends to whatever items the list already holds, so running this
                // method again adds the descriptions a second time.
                comboBox7.Items.AddRange(pp.NAICSdesc());
                comboBox8.Items.AddRange(pp.NAICSdesc());
                comboBox9.Items.AddRange(pp.NAICSdesc());

                string[] sa;

                // The key is built as Clientid + dt.Saletax3, exactly as in
                // guardanuevorecordHacienda. Changing the expression in only one of the two
                // methods would make loads look under a different key than saves.
                sa = c.BinRecordLectorI(Clientid + dt.Saletax3,Servidor);
                // A null result skips every control assignment but still reaches callheading. The
                // form keeps its current values and no message is shown.
                if (sa != null)
                {
                    // g starts at 1 and is bumped to 2 before the first read, so textBox71 reads
                    // sa[2]. sa[1], which the save method fills from textBox70, is not copied to
                    // any box.
                    int g = 1;
                    g++;
                    textBox71.Text = sa[g]; g++;
                    textBox72.Text = sa[g]; g++;
                    textBox73.Text = sa[g]; g++;
                    textBox74.Text = sa[g]; g++;
                    textBox75.Text = sa[g]; g++;
                    textBox76.Text = sa[g]; g++;
                    textBox77.Text = sa[g]; g++;
                    textBox78.Text = sa[g]; g++;
                    textBox79.Text = sa[g]; g++;
                    // Steps over sa[11], the slot the save method fills from textBox80, so
                    // textBox81 reads sa[12], the same index it is saved to. Removing this
                    // increment would shift every later text field down by one slot.
                    g++;

                    //eje
                    textBox81.Text = sa[g]; g++;
                    // Together with the line above, textBox81 to textBox115 take sa[12] to sa[46],
                    // and g reaches 47 after textBox115.
                    textBox82.Text = sa[g]; g++;
                    textBox83.Text = sa[g]; g++;
                    textBox84.Text = sa[g]; g++;
                    textBox85.Text = sa[g]; g++;
                    textBox86.Text = sa[g]; g++;
                    textBox87.Text = sa[g]; g++;
                    textBox88.Text = sa[g]; g++;
                    textBox89.Text = sa[g]; g++;
                    textBox90.Text = sa[g]; g++;
                    textBox91.Text = sa[g]; g++;
                    textBox92.Text = sa[g]; g++;
                    textBox93.Text = sa[g]; g++;
                    textBox94.Text = sa[g]; g++;
                    textBox95.Text = sa[g]; g++;
                    textBox96.Text = sa[g]; g++;
                    textBox97.Text = sa[g]; g++;
                    textBox98.Text = sa[g]; g++;
                    textBox99.Text = sa[g]; g++;
                    textBox100.Text = sa[g]; g++;
                    textBox101.Text = sa[g]; g++;
                    textBox102.Text = sa[g]; g++;
                    textBox103.Text = sa[g]; g++;
                    textBox104.Text = sa[g]; g++;
                    textBox105.Text = sa[g]; g++;
                    textBox106.Text = sa[g]; g++;
                    textBox107.Text = sa[g]; g++;
                    textBox108.Text = sa[g]; g++;
                    textBox109.Text = sa[g]; g++;
                    textBox110.Text = sa[g]; g++;
                    textBox111.Text = sa[g]; g++;
                    textBox112.Text = sa[g]; g++;
                    textBox113.Text = sa[g]; g++;
                    textBox114.Text = sa[g]; g++;
                    textBox115.Text = sa[g]; g++;

                    //seif
                    textBox116.Text = sa[g]; g++;
                    // With the line above, textBox116 to textBox138 take sa[47] to sa[69], 23
                    // slots, leaving g at 70.
                    textBox117.Text = sa[g]; g++;
                    textBox118.Text = sa[g]; g++;
                    textBox119.Text = sa[g]; g++;
                    textBox120.Text = sa[g]; g++;
                    textBox121.Text = sa[g]; g++;
                    textBox122.Text = sa[g]; g++;
                    textBox123.Text = sa[g]; g++;
                    textBox124.Text = sa[g]; g++;
                    textBox125.Text = sa[g]; g++;
                    textBox126.Text = sa[g]; g++;
                    textBox127.Text = sa[g]; g++;
                    textBox128.Text = sa[g]; g++;
                    textBox129.Text = sa[g]; g++;
                    textBox130.Text = sa[g]; g++;
                    textBox131.Text = sa[g]; g++;
                    textBox132.Text = sa[g]; g++;
                    textBox133.Text = sa[g]; g++;
                    textBox134.Text = sa[g]; g++;
                    textBox135.Text = sa[g]; g++;
                    textBox136.Text = sa[g]; g++;
                    textBox137.Text = sa[g]; g++;
                    textBox138.Text = sa[g]; g++;

                    //shf
                    textBox139.Text = sa[g]; g++;
                    // With the line above, textBox139 to textBox177 take sa[70] to sa[108], 39
                    // slots, leaving g at 109.
                    textBox140.Text = sa[g]; g++;
                    textBox141.Text = sa[g]; g++;
                    textBox142.Text = sa[g]; g++;
                    textBox143.Text = sa[g]; g++;
                    textBox144.Text = sa[g]; g++;
                    textBox145.Text = sa[g]; g++;
                    textBox146.Text = sa[g]; g++;
                    textBox147.Text = sa[g]; g++;
                    textBox148.Text = sa[g]; g++;
                    textBox149.Text = sa[g]; g++;
                    textBox150.Text = sa[g]; g++;
                    textBox151.Text = sa[g]; g++;
                    textBox152.Text = sa[g]; g++;
                    textBox153.Text = sa[g]; g++;
                    textBox154.Text = sa[g]; g++;
                    textBox155.Text = sa[g]; g++;
                    textBox156.Text = sa[g]; g++;
                    textBox157.Text = sa[g]; g++;
                    textBox158.Text = sa[g]; g++;
                    textBox159.Text = sa[g]; g++;
                    textBox160.Text = sa[g]; g++;
                    textBox161.Text = sa[g]; g++;
                    textBox162.Text = sa[g]; g++;
                    textBox163.Text = sa[g]; g++;
                    textBox164.Text = sa[g]; g++;
                    textBox165.Text = sa[g]; g++;
                    textBox166.Text = sa[g]; g++;
                    textBox167.Text = sa[g]; g++;
                    textBox168.Text = sa[g]; g++;
                    textBox169.Text = sa[g]; g++;
                    textBox170.Text = sa[g]; g++;
                    textBox171.Text = sa[g]; g++;
                    textBox172.Text = sa[g]; g++;
                    textBox173.Text = sa[g]; g++;
                    textBox174.Text = sa[g]; g++;
                    textBox175.Text = sa[g]; g++;
                    textBox176.Text = sa[g]; g++;
                    textBox177.Text = sa[g]; g++;

                    //general
                    textBox178.Text = sa[g]; g++;
                    // textBox178 and textBox179 read sa[109] and sa[110] through g. The save
                    // method writes those two slots by fixed index, so both sides must stay at 109
                    // and 110 for the values to come back to the same boxes.
                    textBox179.Text = sa[g]; g++;


                    // The check boxes start at a fixed index rather than continuing from g, which
                    // stops at 111, so slots 111 to 114 are passed over. checkBox19 to checkBox57
                    // read sa[115] to sa[153], so the returned array needs at least 154 entries. A
                    // shorter one throws IndexOutOfRangeException partway, after some boxes are
                    // already set.
                    int m = 115;
                    // Only the exact string "1" checks a box; "0", an empty string or a null slot
                    // all clear it. Comparing a null string with == does not throw.
                    if (sa[m] == "1")
                    { checkBox19.Checked = true; } else { checkBox19.Checked = false; } m++;
                    if (sa[m] == "1")
                    { checkBox20.Checked = true; } else { checkBox20.Checked = false; } m++;
                    if (sa[m] == "1")
                    { checkBox21.Checked = true; } else { checkBox21.Checked = false; } m++;
                    if (sa[m] == "1")
                    { checkBox22.Checked = true; } else { checkBox22.Checked = false; } m++;
                    if (sa[m] == "1")
                    { checkBox23.Checked = true; } else { checkBox23.Checked = false; } m++;
                    if (sa[m] == "1")
                    { checkBox24.Checked = true; } else { checkBox24.Checked = false; } m++;
                    if (sa[m] == "1")
                    { checkBox25.Checked = true; } else { checkBox25.Checked = false; } m++;
                    if (sa[m] == "1")
                    { checkBox26.Checked = true; } else { checkBox26.Checked = false; } m++;
                    if (sa[m] == "1")
                    { checkBox27.Checked = true; } else { checkBox27.Checked = false; } m++;
                    if (sa[m] == "1")
                    { checkBox28.Checked = true; } else { checkBox28.Checked = false; } m++;
                    if (sa[m] == "1")
                    { checkBox29.Checked = true; } else { checkBox29.Checked = false; } m++;
                    if (sa[m] == "1")
                    { checkBox30.Checked = true; } else { checkBox30.Checked = false; } m++;
                    if (sa[m] == "1")
                    { checkBox31.Checked = true; } else { checkBox31.Checked = false; } m++;
                    if (sa[m] == "1")
                    { checkBox32.Checked = true; } else { checkBox32.Checked = false; } m++;
                    if (sa[m] == "1")
                    { checkBox33.Checked = true; } else { checkBox33.Checked = false; } m++;
                    if (sa[m] == "1")
                    { checkBox34.Checked = true; } else { checkBox34.Checked = false; } m++;
                    if (sa[m] == "1")
                    { checkBox35.Checked = true; } else { checkBox35.Checked = false; } m++;
                    if (sa[m] == "1")
                    { checkBox36.Checked = true; } else { checkBox36.Checked = false; } m++;
                    if (sa[m] == "1")
                    { checkBox37.Checked = true; } else { checkBox37.Checked = false; } m++;
                    if (sa[m] == "1")
                    { checkBox38.Checked = true; } else { checkBox38.Checked = false; } m++;
                    if (sa[m] == "1")
                    { checkBox39.Checked = true; } else { checkBox39.Checked = false; } m++;
                    if (sa[m] == "1")
                    { checkBox40.Checked = true; } else { checkBox40.Checked = false; } m++;
                    if (sa[m] == "1")
                    { checkBox41.Checked = true; } else { checkBox41.Checked = false; } m++;
                    if (sa[m] == "1")
                    { checkBox42.Checked = true; } else { checkBox42.Checked = false; } m++;
                    if (sa[m] == "1")
                    { checkBox43.Checked = true; } else { checkBox43.Checked = false; } m++;
                    if (sa[m] == "1")
                    { checkBox44.Checked = true; } else { checkBox44.Checked = false; } m++;
                    if (sa[m] == "1")
                    { checkBox45.Checked = true; } else { checkBox45.Checked = false; } m++;
                    if (sa[m] == "1")
                    { checkBox46.Checked = true; } else { checkBox46.Checked = false; } m++;
                    if (sa[m] == "1")
                    { checkBox47.Checked = true; } else { checkBox47.Checked = false; } m++;
                    if (sa[m] == "1")
                    { checkBox48.Checked = true; } else { checkBox48.Checked = false; } m++;
                    if (sa[m] == "1")
                    { checkBox49.Checked = true; } else { checkBox49.Checked = false; } m++;
                    if (sa[m] == "1")
                    { checkBox50.Checked = true; } else { checkBox50.Checked = false; } m++;
                    if (sa[m] == "1")
                    { checkBox51.Checked = true; } else { checkBox51.Checked = false; } m++;
                    if (sa[m] == "1")
                    { checkBox52.Checked = true; } else { checkBox52.Checked = false; } m++;
                    if (sa[m] == "1")
                    { checkBox53.Checked = true; } else { checkBox53.Checked = false; } m++;
                    if (sa[m] == "1")
                    { checkBox54.Checked = true; } else { checkBox54.Checked = false; } m++;
                    if (sa[m] == "1")
                    { checkBox55.Checked = true; } else { checkBox55.Checked = false; } m++;
                    if (sa[m] == "1")
                    { checkBox56.Checked = true; } else { checkBox56.Checked = false; } m++;
                    if (sa[m] == "1")
                    { checkBox57.Checked = true; } else { checkBox57.Checked = false; } m++;
                }
                // Reached after a successful read or a null result, but not after any exception
                // above.
                callheading();
            }
            catch (Exception)
            {
                // The same text is shown for every exception type, so a failed read, a short array
                // and a dropdown failure look alike to the user.
                MessageBox.Show("Error Posible No Hay Data Guardada");
            }
        }

        /// <summary>
        /// Has an empty body, so clicking linkLabel14 runs no code.
        /// </summary>
        private void linkLabel14_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {

        }

        /// <summary>
        /// Builds a 160-slot array whose layout mirrors what cargaHacienda reads, then passes it to
        /// GuardadatabinI under the same key. Every text box from textBox70 to textBox179 and every
        /// check box from checkBox19 to checkBox57 is read. Fields the user did not touch are sent
        /// with their current values too.
        /// </summary>
        void guardanuevorecordHacienda()
        {
            try
            {
                int g = 1;
                // Slots 154 to 159 are never assigned and are still null when the array is handed
                // over.
                string[] sa = new string[160];
                // Index 0 always carries this fixed text, and cargaHacienda never reads it.
                sa[0] = "marcador";
                // sa[1] comes from textBox70, a box cargaHacienda does not fill.
                sa[g] = textBox70.Text; g++;
                sa[g] = textBox71.Text; g++;
                sa[g] = textBox72.Text; g++;
                sa[g] = textBox73.Text; g++;
                sa[g] = textBox74.Text; g++;
                sa[g] = textBox75.Text; g++;
                sa[g] = textBox76.Text; g++;
                sa[g] = textBox77.Text; g++;
                sa[g] = textBox78.Text; g++;
                sa[g] = textBox79.Text; g++;

                //eje
                sa[g] = textBox80.Text; g++;
                // With the line above, textBox80 to textBox115 fill sa[11] to sa[46]. On load
                // sa[11] is stepped over, so only textBox81 onward get their values back.
                sa[g] = textBox81.Text; g++;
                sa[g] = textBox82.Text; g++;
                sa[g] = textBox83.Text; g++;
                sa[g] = textBox84.Text; g++;
                sa[g] = textBox85.Text; g++;
                sa[g] = textBox86.Text; g++;
                sa[g] = textBox87.Text; g++;
                sa[g] = textBox88.Text; g++;
                sa[g] = textBox89.Text; g++;
                sa[g] = textBox90.Text; g++;
                sa[g] = textBox91.Text; g++;
                sa[g] = textBox92.Text; g++;
                sa[g] = textBox93.Text; g++;
                sa[g] = textBox94.Text; g++;
                sa[g] = textBox95.Text; g++;
                sa[g] = textBox96.Text; g++;
                sa[g] = textBox97.Text; g++;
                sa[g] = textBox98.Text; g++;
                sa[g] = textBox99.Text; g++;
                sa[g] = textBox100.Text; g++;
                sa[g] = textBox101.Text; g++;
                sa[g] = textBox102.Text; g++;
                sa[g] = textBox103.Text; g++;
                sa[g] = textBox104.Text; g++;
                sa[g] = textBox105.Text; g++;
                sa[g] = textBox106.Text; g++;
                sa[g] = textBox107.Text; g++;
                sa[g] = textBox108.Text; g++;
                sa[g] = textBox109.Text; g++;
                sa[g] = textBox110.Text; g++;
                sa[g] = textBox111.Text; g++;
                sa[g] = textBox112.Text; g++;
                sa[g] = textBox113.Text; g++;
                sa[g] = textBox114.Text; g++;
                sa[g] = textBox115.Text; g++;

                //seif
                sa[g] = textBox116.Text; g++;
                // With the line above, textBox116 to textBox138 fill sa[47] to sa[69], 23 slots,
                // so g is 70 when the next block starts.
                sa[g] = textBox117.Text; g++;
                sa[g] = textBox118.Text; g++;
                sa[g] = textBox119.Text; g++;
                sa[g] = textBox120.Text; g++;
                sa[g] = textBox121.Text; g++;
                sa[g] = textBox122.Text; g++;
                sa[g] = textBox123.Text; g++;
                sa[g] = textBox124.Text; g++;
                sa[g] = textBox125.Text; g++;
                sa[g] = textBox126.Text; g++;
                sa[g] = textBox127.Text; g++;
                sa[g] = textBox128.Text; g++;
                sa[g] = textBox129.Text; g++;
                sa[g] = textBox130.Text; g++;
                sa[g] = textBox131.Text; g++;
                sa[g] = textBox132.Text; g++;
                sa[g] = textBox133.Text; g++;
                sa[g] = textBox134.Text; g++;
                sa[g] = textBox135.Text; g++;
                sa[g] = textBox136.Text; g++;
                sa[g] = textBox137.Text; g++;
                sa[g] = textBox138.Text; g++;

                //shf
                sa[g] = textBox139.Text; g++;
                // With the line above, textBox139 to textBox177 fill sa[70] to sa[108], leaving g
                // at 109.
                sa[g] = textBox140.Text; g++;
                sa[g] = textBox141.Text; g++;
                sa[g] = textBox142.Text; g++;
                sa[g] = textBox143.Text; g++;
                sa[g] = textBox144.Text; g++;
                sa[g] = textBox145.Text; g++;
                sa[g] = textBox146.Text; g++;
                sa[g] = textBox147.Text; g++;
                sa[g] = textBox148.Text; g++;
                sa[g] = textBox149.Text; g++;
                sa[g] = textBox150.Text; g++;
                sa[g] = textBox151.Text; g++;
                sa[g] = textBox152.Text; g++;
                sa[g] = textBox153.Text; g++;
                sa[g] = textBox154.Text; g++;
                sa[g] = textBox155.Text; g++;
                sa[g] = textBox156.Text; g++;
                sa[g] = textBox157.Text; g++;
                sa[g] = textBox158.Text; g++;
                sa[g] = textBox159.Text; g++;
                sa[g] = textBox160.Text; g++;
                sa[g] = textBox161.Text; g++;
                sa[g] = textBox162.Text; g++;
                sa[g] = textBox163.Text; g++;
                sa[g] = textBox164.Text; g++;
                sa[g] = textBox165.Text; g++;
                sa[g] = textBox166.Text; g++;
                sa[g] = textBox167.Text; g++;
                sa[g] = textBox168.Text; g++;
                sa[g] = textBox169.Text; g++;
                sa[g] = textBox170.Text; g++;
                sa[g] = textBox171.Text; g++;
                sa[g] = textBox172.Text; g++;
                sa[g] = textBox173.Text; g++;
                sa[g] = textBox174.Text; g++;
                sa[g] = textBox175.Text; g++;
                sa[g] = textBox176.Text; g++;
                sa[g] = textBox177.Text; g++;

                //general
                sa[109] = textBox178.Text;
                // sa[109] above and sa[110] here use fixed indexes while g sits unused at 109.
                // Adding a text box to an earlier block would push g to 110, and those sequential
                // writes would then land on the same slots these two lines overwrite.
                sa[110] = textBox179.Text;
                // Slots 111 to 114 are sent as empty strings rather than null, and cargaHacienda
                // does not read them.
                sa[111] = "";
                sa[112] = "";
                sa[113] = "";
                sa[114] = "";

                // checkBox19 to checkBox57 map to sa[115] to sa[153], one slot each, as "1" when
                // checked and "0" otherwise. For example, checkBox19 checked gives sa[115] = "1",
                // and checkBox57 unchecked gives sa[153] = "0".
                int m = 115;
                if (checkBox19.Checked == true)
                { sa[m] = "1"; } else { sa[m] = "0"; } m++;
                if (checkBox20.Checked == true)
                { sa[m] = "1"; } else { sa[m] = "0"; } m++;
                if (checkBox21.Checked == true)
                { sa[m] = "1"; } else { sa[m] = "0"; } m++;
                if (checkBox22.Checked == true)
                { sa[m] = "1"; } else { sa[m] = "0"; } m++;
                if (checkBox23.Checked == true)
                { sa[m] = "1"; } else { sa[m] = "0"; } m++;
                if (checkBox24.Checked == true)
                { sa[m] = "1"; } else { sa[m] = "0"; } m++;
                if (checkBox25.Checked == true)
                { sa[m] = "1"; } else { sa[m] = "0"; } m++;
                if (checkBox26.Checked == true)
                { sa[m] = "1"; } else { sa[m] = "0"; } m++;
                if (checkBox27.Checked == true)
                { sa[m] = "1"; } else { sa[m] = "0"; } m++;
                if (checkBox28.Checked == true)
                { sa[m] = "1"; } else { sa[m] = "0"; } m++;
                if (checkBox29.Checked == true)
                { sa[m] = "1"; } else { sa[m] = "0"; } m++;
                if (checkBox30.Checked == true)
                { sa[m] = "1"; } else { sa[m] = "0"; } m++;
                if (checkBox31.Checked == true)
                { sa[m] = "1"; } else { sa[m] = "0"; } m++;
                if (checkBox32.Checked == true)
                { sa[m] = "1"; } else { sa[m] = "0"; } m++;
                if (checkBox33.Checked == true)
                { sa[m] = "1"; } else { sa[m] = "0"; } m++;
                if (checkBox34.Checked == true)
                { sa[m] = "1"; } else { sa[m] = "0"; } m++;
                if (checkBox35.Checked == true)
                { sa[m] = "1"; } else { sa[m] = "0"; } m++;
                if (checkBox36.Checked == true)
                { sa[m] = "1"; } else { sa[m] = "0"; } m++;
                if (checkBox37.Checked == true)
                { sa[m] = "1"; } else { sa[m] = "0"; } m++;
                if (checkBox38.Checked == true)
                { sa[m] = "1"; } else { sa[m] = "0"; } m++;
                if (checkBox39.Checked == true)
                { sa[m] = "1"; } else { sa[m] = "0"; } m++;
                if (checkBox40.Checked == true)
                { sa[m] = "1"; } else { sa[m] = "0"; } m++;
                if (checkBox41.Checked == true)
                { sa[m] = "1"; } else { sa[m] = "0"; } m++;
                if (checkBox42.Checked == true)
                { sa[m] = "1"; } else { sa[m] = "0"; } m++;
                if (checkBox43.Checked == true)
                { sa[m] = "1"; } else { sa[m] = "0"; } m++;
                if (checkBox44.Checked == true)
                { sa[m] = "1"; } else { sa[m] = "0"; } m++;
                if (checkBox45.Checked == true)
                { sa[m] = "1"; } else { sa[m] = "0"; } m++;
                if (checkBox46.Checked == true)
                { sa[m] = "1"; } else { sa[m] = "0"; } m++;
                if (checkBox47.Checked == true)
                { sa[m] = "1"; } else { sa[m] = "0"; } m++;
                if (checkBox48.Checked == true)
                { sa[m] = "1"; } else { sa[m] = "0"; } m++;
                if (checkBox49.Checked == true)
                { sa[m] = "1"; } else { sa[m] = "0"; } m++;
                if (checkBox50.Checked == true)
                { sa[m] = "1"; } else { sa[m] = "0"; } m++;
                if (checkBox51.Checked == true)
                { sa[m] = "1"; } else { sa[m] = "0"; } m++;
                if (checkBox52.Checked == true)
                { sa[m] = "1"; } else { sa[m] = "0"; } m++;
                if (checkBox53.Checked == true)
                { sa[m] = "1"; } else { sa[m] = "0"; } m++;
                if (checkBox54.Checked == true)
                { sa[m] = "1"; } else { sa[m] = "0"; } m++;
                if (checkBox55.Checked == true)
                { sa[m] = "1"; } else { sa[m] = "0"; } m++;
                if (checkBox56.Checked == true)
                { sa[m] = "1"; } else { sa[m] = "0"; } m++;
                if (checkBox57.Checked == true)
                { sa[m] = "1"; } else { sa[m] = "0"; } m++;

                // Reached only if every assignment above succeeded, so an exception while building
                // the array means nothing is sent.
                c.GuardadatabinI(sa, Clientid + dt.Saletax3,Servidor);

            }
            catch (Exception)
            {

                // The message text is shared with cargaHacienda, so a failed save shows the same
                // wording as a failed load.
                MessageBox.Show("Error Posible No Hay Data Guardada");
            }
        }


    }
}
