using System;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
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
        // The path as the program builds it, so that MONO_IOMAP resolves both alike.
        public static readonly string IcaoFile = Folder + "\\Config\\ICAO.txt";

        public static Form1 NewForm() {
            File.WriteAllBytes(SimFile, new byte[65536]);
            Environment.SetEnvironmentVariable("FSUIPC_SIM", SimFile);
            // A fresh program: the offsets of earlier tests' forms no longer reach the simulator.
            ((System.Collections.IList)typeof(FSUIPC.FSUIPCConnection).GetField("Offsets", BindingFlags.Static | BindingFlags.NonPublic).GetValue(null)).Clear();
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

        /// <summary>The aircraft for the simulator: position in degrees, heading in degrees true, radio altitude in metres.</summary>
        public static void Aircraft(double latitude, double longitude, double heading, int metres) {
            Poke(0x560, (long)(latitude * 10001750.0 * 4294967296.0 / 90.0), 8);
            Poke(0x568, (long)(longitude * 18446744073709551616.0 / 360.0), 8);
            Poke(0x580, (long)(heading / 360.0 * 4294967296.0), 4);
            Poke(0x31E4, metres * 65536L, 4);
        }

        /// <summary>Connects with the given FS version and loads its airport table.</summary>
        public static void Connect(Form1 form, int version) {
            Poke(0x3308, version, 2);
            Run(form, "TryFSUIPC_Tick");
            Run(form, "FSUIPC_Tick_1");
            Run(form, "Wait_Tick");
        }

        /// <summary>Polls and program passes, as the FSUIPC and Prog timers run them.</summary>
        public static void Fly(Form1 form, int passes) {
            for (int i = 0; i < passes; i++) {
                Run(form, "FSUIPC_Tick_1");
                Run(form, "Prog_Tick");
            }
        }

        /// <summary>Runs an action and closes every modal box it opens; returns the texts the boxes held.</summary>
        public static string Dismissing(Action action) {
            var said = new System.Text.StringBuilder();
            using (var closer = new Timer { Interval = 300 }) {
                closer.Tick += (s, e) => {
                    foreach (Form box in Application.OpenForms.Cast<Form>().Where(f => f.Modal).ToList()) {
                        foreach (var field in box.GetType().GetFields(BindingFlags.Instance | BindingFlags.NonPublic).Where(f => f.FieldType == typeof(string)))
                            said.AppendLine((string)field.GetValue(box));
                        box.Close();
                    }
                };
                closer.Start();
                action();
            }
            return said.ToString();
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
