using System;
using System.Collections;
using System.Reflection;
using System.Windows.Forms;

namespace automlib
{
    /// <summary>
    /// Shared by the schedule forms that Garmebex's e-file checkers create without showing them
    /// (automlib and Tribtipo2). Crea creates every TextBox, CheckBox and ListView field a form
    /// declares, under the field's own name. A schedule is one saved record: textBoxN shows slot N,
    /// checkBoxN is checked when slot base+N is "1" (base is given by each form, past its last text
    /// slot), and a list view gets one row per entry: an entry starts at an element equal to
    /// Clasedata.DSP, the row's text is the field right after it and its sub-items are the fields
    /// that follow, up to the next entry or the end of the record.
    /// </summary>
    internal static class Formacarga
    {
        internal static void Crea(Form forma)
        {
            foreach (FieldInfo campo in Campos(forma))
            {
                if (!typeof(Control).IsAssignableFrom(campo.FieldType)) continue;
                Control control = (Control)Activator.CreateInstance(campo.FieldType);
                control.Name = campo.Name;
                campo.SetValue(forma, control);
                forma.Controls.Add(control);
            }
        }

        /// <summary>Reads a record: BinRecordLector for the corporate store, BinRecordLectorI otherwise. Null means no data.</summary>
        internal static string[] Lee(string key, string servidor, bool corporativo)
        {
            Cautom c = new Cautom();
            return corporativo ? c.BinRecordLector(key, servidor) : c.BinRecordLectorI(key, servidor);
        }

        internal static string Slot(string[] record, int n)
        {
            return record != null && n >= 0 && n < record.Length && record[n] != null ? record[n] : "";
        }

        /// <summary>textBoxN gets slot N and checkBoxN is checked when slot baseMarcas+N is "1".</summary>
        internal static void Llena(Form forma, string[] record, int baseMarcas)
        {
            foreach (FieldInfo campo in Campos(forma))
            {
                if (campo.FieldType == typeof(TextBox))
                    ((TextBox)campo.GetValue(forma)).Text = Slot(record, Numero(campo.Name));
                else if (campo.FieldType == typeof(CheckBox))
                    ((CheckBox)campo.GetValue(forma)).Checked = Slot(record, baseMarcas + Numero(campo.Name)) == "1";
            }
        }

        /// <summary>The positions of the entry markers (Clasedata.DSP) in a record; none when it is null.</summary>
        internal static ArrayList Entradas(string[] record)
        {
            ArrayList inicios = new ArrayList();
            string dsp = new Clasedata().DSP;
            if (record != null)
                for (int i = 0; i < record.Length; i++)
                    if (record[i] == dsp) inicios.Add(i);
            return inicios;
        }

        internal static void Filas(ListView lista, string[] record)
        {
            lista.Items.Clear();
            ArrayList inicios = Entradas(record);
            for (int e = 0; e < inicios.Count; e++)
            {
                int desde = (int)inicios[e] + 1;
                int hasta = e + 1 < inicios.Count ? (int)inicios[e + 1] : record.Length;
                string[] campos = new string[Math.Max(hasta - desde, 1)];
                for (int i = 0; i < campos.Length; i++) campos[i] = Slot(record, desde + i);
                lista.Items.Add(new ListViewItem(campos));
            }
        }

        /// <summary>The record's elements in order, as the checkers scan them; empty when there is no record.</summary>
        internal static ArrayList Lista(string[] record)
        {
            return record == null ? new ArrayList() : new ArrayList(record);
        }

        /// <summary>Sum of the amounts in slots desde..hasta.</summary>
        internal static long Suma(string[] record, int desde, int hasta)
        {
            Cautom c = new Cautom();
            long total = 0;
            for (int n = desde; n <= hasta; n++) total += c.tranformacadealong(Slot(record, n));
            return total;
        }

        /// <summary>True when the record holds any non-blank value besides entry markers.</summary>
        internal static bool TieneData(string[] record)
        {
            string dsp = new Clasedata().DSP;
            if (record != null)
                foreach (string v in record)
                    if (v != null && v.Trim() != "" && v != dsp) return true;
            return false;
        }

        /// <summary>A zip code is valid with 5 or 9 digits (dashes and spaces aside).</summary>
        internal static bool ZipMalo(string zip)
        {
            string d = (zip ?? "").Replace("-", "").Replace(" ", "");
            foreach (char ch in d) if (!char.IsDigit(ch)) return true;
            return d.Length != 5 && d.Length != 9;
        }

        /// <summary>True when an entry's field at +offset is blank or repeats another entry's.</summary>
        internal static bool FaltaORepetido(string[] record, int offset)
        {
            ArrayList vistos = new ArrayList();
            foreach (int i in Entradas(record))
            {
                string v = Slot(record, i + offset).Trim();
                if (v == "" || vistos.Contains(v)) return true;
                vistos.Add(v);
            }
            return false;
        }

        /// <summary>
        /// The income the informative returns 480.6C and 480.7C/D may not exceed: line 1 of part II
        /// of schedules K, L and M plus line 1 of part VII column A of schedule F. Each is the first
        /// income field of every entry of the schedule's "94" record, the field the long-form print
        /// screen tests first (PrintLarga94.cs:1674: K +9, L +8, M +6) and the first one the F
        /// printer adds (ClassFormalargNew.AnejoF.cs:84: +10).
        /// </summary>
        internal static long IngresoAnejosKLMF(string clientid, string servidor)
        {
            Clasedata dt = new Clasedata();
            Cautom c = new Cautom();
            long total = 0;
            string[] sufijos = { dt.AnejoK, dt.AnejoL, dt.AnejoM, dt.AnejoF };
            int[] campo = { 9, 8, 6, 10 };
            for (int a = 0; a < sufijos.Length; a++)
            {
                string[] record = c.BinRecordLectorI(clientid + "94" + sufijos[a], servidor);
                foreach (int i in Entradas(record)) total += c.tranformacadealong(Slot(record, i + campo[a]));
            }
            return total;
        }

        private static FieldInfo[] Campos(Form forma)
        {
            return forma.GetType().GetFields(BindingFlags.Public | BindingFlags.Instance | BindingFlags.DeclaredOnly);
        }

        private static int Numero(string nombre)
        {
            int i = nombre.Length;
            while (i > 0 && char.IsDigit(nombre[i - 1])) i--;
            return int.Parse(nombre.Substring(i));
        }
    }
}
