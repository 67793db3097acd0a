/*
 * Checks the program's shutdown when the file it watches disappears: the close timer starts, the
 * Close button is disabled, and the config and the log record the end.
 */
using System.IO;
using System.Text;
using Xunit;
using static JalmeRel.Tests.Sim;

namespace JalmeRel.Tests {
    public class CloseTests {
        [Fact]
        public void SessionEndsWhenTheAutoBrakeIsGone() {
            using (var form = NewForm()) {
                Connect(form, 8);
                string marker = Path.Combine(Folder, "MassLog.csi");
                File.WriteAllText(marker, "");
                Run(form, "FileChecker_Tick");
                Assert.False(form.CloseProg.Enabled);
                File.Delete(marker);
                Run(form, "FileChecker_Tick");
                Assert.True(form.CloseProg.Enabled);
                Assert.False(form.Button1.Enabled);
                // Connect used version 8, which the program records as FS-X.
                Assert.Contains("FS-Version = FS-X", File.ReadAllText(Folder + "\\config\\ICAO Position.ini"));
                Assert.Contains("Session break off", File.ReadAllText(Path.Combine(Folder, "ICAOLog.txt")));
                // The closing text reaches offset 0x3380 only through the program's own passes, so
                // two run first.
                Fly(form, 2);
                Assert.Equal("ICAO Position - Closed", Encoding.ASCII.GetString(File.ReadAllBytes(SimFile), 0x3380, 22));
            }
        }
    }
}
