using System;
using System.IO;
using System.Reflection;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace JalmeRel.Tests {
    /// <summary>
    /// Feeds the simulator's stand-in file (FSUIPC_SIM) and reaches ICAO Position's private
    /// members, so that tests run the program's own handlers.
    /// </summary>
    static class Sim {
        public static readonly string Folder = Path.GetDirectoryName(typeof(Form1).Assembly.Location);
        public static readonly string SimFile = Path.Combine(Path.GetTempPath(), "icao-test.sim");
        public static readonly string IcaoFile = Path.Combine(Folder, "Config", "ICAO.txt");

        public static Form1 NewForm() {
            File.WriteAllBytes(SimFile, new byte[65536]);
            Environment.SetEnvironmentVariable("FSUIPC_SIM", SimFile);
            var form = new Form1();
            // The program's folder: the test host's, not the one ICAO Position.exe stands in.
            typeof(Form1).GetField("path", BindingFlags.Instance | BindingFlags.NonPublic).SetValue(form, Folder + "\\");
            return form;
        }

        public static void Poke(int address, long value, int size) {
            using (var sim = new FileStream(SimFile, FileMode.Open)) {
                sim.Seek(address, SeekOrigin.Begin);
                sim.Write(BitConverter.GetBytes(value), 0, size);
            }
        }

        public static byte Peek(int address) { return File.ReadAllBytes(SimFile)[address]; }

        /// <summary>Calls a private method; handlers get (null, EventArgs.Empty).</summary>
        public static void Run(object form, string name) {
            var method = form.GetType().GetMethod(name, BindingFlags.Instance | BindingFlags.NonPublic);
            method.Invoke(form, method.GetParameters().Length == 0 ? null : new object[] { null, EventArgs.Empty });
        }

        public static T Field<T>(object form, string name) {
            return (T)form.GetType().GetField(name, BindingFlags.Instance | BindingFlags.NonPublic).GetValue(form);
        }
    }
}
