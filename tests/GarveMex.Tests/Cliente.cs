// A client's saved records for the tests: a temporary data folder that stands for the screens'
// Servidor, records written and read through automlib.Cautom as the screens read them, and an
// output folder for the PDFs.
using System;
using System.IO;
using automlib;

namespace GarveMex.Tests
{
    public sealed class Cliente : IDisposable
    {
        public const string Id = "5550001";
        public readonly Cautom c = new Cautom();
        public readonly Clasedata dt = new Clasedata();
        public readonly string Servidor;
        public readonly string Salida;

        public Cliente()
        {
            Servidor = Path.Combine(Path.GetTempPath(), "gmtest" + Guid.NewGuid().ToString("N"));
            Salida = Path.Combine(Servidor, "pdf") + Path.DirectorySeparatorChar;
            Directory.CreateDirectory(Salida);
        }

        /// <summary>A record of n empty slots with the given slot/value pairs set.</summary>
        public static string[] Record(int n, params object[] pairs)
        {
            var r = new string[n];
            for (int i = 0; i < n; i++) r[i] = "";
            for (int i = 0; i < pairs.Length; i += 2) r[(int)pairs[i]] = (string)pairs[i + 1];
            return r;
        }

        /// <summary>Saves a record of the individual store and reads it back as the screens do.</summary>
        public string[] SaveI(string suffix, string[] record)
        {
            c.GuardadatabinI(record, Id + suffix, Servidor);
            return c.BinRecordLectorI(Id + suffix, Servidor);
        }

        /// <summary>The same through the store of the other returns (BinRecordLector).</summary>
        public string[] Save(string suffix, string[] record)
        {
            c.Guardadatabin(record, Id + suffix, Servidor);
            return c.BinRecordLector(Id + suffix, Servidor);
        }

        public void Dispose()
        {
            try { Directory.Delete(Servidor, true); } catch (IOException) { }
        }
    }
}
