using System;
using System.Diagnostics;

namespace automlib
{
    /// <summary>Starts a program with arguments, or opens a file with the program the system gives it.</summary>
    public class lasador_de_programas
    {
        readonly ProcessStartInfo info;

        /// <summary>Opens a file (a generated XML or PDF) with the system's program for it.</summary>
        public lasador_de_programas(string archivo)
        {
            info = new ProcessStartInfo(archivo) { UseShellExecute = true };
        }

        /// <summary>Starts programa with argumentos; shell says whether the system shell starts it, directorio (when not blank) is its working folder.</summary>
        public lasador_de_programas(string programa, string argumentos, bool shell, string directorio = "")
        {
            // The callers build Windows paths; elsewhere the arguments' "\" would be read as escapes.
            if (Environment.OSVersion.Platform == PlatformID.Unix && argumentos != null) argumentos = argumentos.Replace('\\', '/');
            info = new ProcessStartInfo(programa, argumentos ?? "") { UseShellExecute = shell };
            if (!string.IsNullOrEmpty(directorio)) info.WorkingDirectory = directorio;
        }

        /// <summary>True when the program started; false (the reason to trampa) when it could not.</summary>
        public bool Launch()
        {
            try
            {
                Process.Start(info);
                return true;
            }
            catch (Exception ex)
            {
                new Cautom().trampa(1, "lasador_de_programas " + info.FileName + ": " + ex.Message);
                return false;
            }
        }
    }
}
