// Drives a print screen as a user does: the screen shown with the client set, its boxes ticked,
// PREVIEW or PRINT chosen and its print button's handler run. The PDF reader it starts
// (AcroRd32.exe) is a scratch script on PATH that appends its arguments to a log, and a timer
// answers the dialogs the handler opens: the folder dialog is cancelled (the screens read the
// folder it was given) and a message box is closed and recorded.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace GarveMex.Tests
{
    public static class Pantalla
    {
        static readonly string lector = Path.Combine(Path.GetTempPath(), "gmlector" + Guid.NewGuid().ToString("N"));
        static readonly string log = Path.Combine(lector, "log");
        public static readonly List<string> Mensajes = new List<string>();
        /// <summary>The fonts of the headings and of the entries.</summary>
        public static readonly iTextSharp.text.pdf.BaseFont Negrita = iTextSharp.text.pdf.BaseFont.CreateFont("Helvetica-Bold", "Cp1252", false);
        public static readonly iTextSharp.text.pdf.BaseFont Courier = iTextSharp.text.pdf.BaseFont.CreateFont("Courier", "Cp1252", false);

        static Pantalla()
        {
            Directory.CreateDirectory(lector);
            string exe = Path.Combine(lector, "AcroRd32.exe");
            File.WriteAllText(exe, "#!/bin/sh\necho \"$*\" >> '" + log + "'\n");
            System.Diagnostics.Process.Start("chmod", "+x " + exe).WaitForExit();
            Environment.SetEnvironmentVariable("PATH", lector + Path.PathSeparator + Environment.GetEnvironmentVariable("PATH"));
        }

        /// <summary>The screen shown, with Clientid, Servidor and (where it has one) Ano of the client.</summary>
        public static T Abre<T>(Cliente cl, Action<T> ajusta = null) where T : Form, new()
        {
            T f = new T();
            Pon(f, "Clientid", Cliente.Id);
            Pon(f, "Servidor", cl.Servidor);
            if (f.GetType().GetProperty("Ano") != null) Pon(f, "Ano", "2024");
            if (ajusta != null) ajusta(f);
            Responde(f.Show);
            Application.DoEvents();
            return f;
        }

        public static void Pon(object o, string propiedad, object valor)
        {
            o.GetType().GetProperty(propiedad).SetValue(o, valor);
        }

        public static CheckBox Caja(Form f, int n)
        {
            return (CheckBox)f.GetType().GetField("checkBox" + n, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public).GetValue(f);
        }

        public static void Marca(Form f, params int[] cajas)
        {
            foreach (int n in cajas) Caja(f, n).Checked = true;
        }

        public static object Campo(Form f, string nombre)
        {
            return f.GetType().GetField(nombre, BindingFlags.Instance | BindingFlags.NonPublic).GetValue(f);
        }

        /// <summary>Runs the print button's handler, PREVIEW or PRINT (the reader's log restarts); a folder dialog returns carpeta.</summary>
        public static void Imprime(Form f, bool print, string carpeta = "")
        {
            ((RadioButton)Campo(f, print ? "radioButton2" : "radioButton1")).Checked = true;
            ((FolderBrowserDialog)Campo(f, "folderBrowserDialog1")).SelectedPath = carpeta;
            File.Delete(log);
            Mensajes.Clear();
            Corre(f, "button8_Click");
        }

        /// <summary>Runs a private handler of the form (sender the form, empty event arguments).</summary>
        public static void Corre(Form f, string manejador)
        {
            Responde(() => f.GetType().GetMethod(manejador, BindingFlags.Instance | BindingFlags.NonPublic).Invoke(f, new object[] { f, EventArgs.Empty }));
        }

        /// <summary>Runs accion, answering the dialogs it opens: each is closed, a message box's text recorded.</summary>
        static void Responde(Action accion)
        {
            var t = new System.Windows.Forms.Timer { Interval = 200 };
            t.Tick += (s, e) =>
            {
                foreach (Form o in Application.OpenForms.Cast<Form>().Where(o => o.Modal).ToList())
                {
                    if (o.GetType().Name == "MessageBoxForm")
                        Mensajes.Add((string)o.GetType().GetField("msgbox_text", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(o));
                    o.Close();
                }
            };
            t.Start();
            try { accion(); }
            finally { t.Stop(); t.Dispose(); }
        }

        /// <summary>Waits for the reader to be started with these arguments (the file, or "/p" and the file).</summary>
        public static void Lector(string argumentos)
        {
            for (int i = 0; i < 100 && !Leido(argumentos); i++) Thread.Sleep(100);
            Assert.True(Leido(argumentos), "the reader was not started with \"" + argumentos + "\"; it was started with: " + (File.Exists(log) ? File.ReadAllText(log) : "nothing") + "; messages: " + string.Join(" | ", Mensajes));
        }

        static bool Leido(string argumentos)
        {
            return File.Exists(log) && File.ReadAllLines(log).Contains(argumentos);
        }

        /// <summary>The PDF's pages, read back; the file is then deleted from the data folder it was written to.</summary>
        public static List<List<PdfText>> Paginas(string pdf)
        {
            Assert.True(File.Exists(pdf), pdf + " was not written; messages: " + string.Join(" | ", Mensajes));
            var paginas = Enumerable.Range(1, PdfTexts.Pages(pdf)).Select(p => PdfTexts.Read(pdf, p)).ToList();
            File.Delete(pdf);
            return paginas;
        }
    }
}
