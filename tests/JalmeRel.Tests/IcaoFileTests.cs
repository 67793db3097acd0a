/*
 * Tests how the airport file is read: a default file is written when none exists, the two header
 * lines are skipped, and lines up to CLOSE fill one slot per airport with a factor per runway
 * number. A reload clears the old table, and a malformed line is reported.
 */
using System.IO;
using Xunit;
using static JalmeRel.Tests.Sim;

namespace JalmeRel.Tests {
    public class IcaoFileTests {
        [Fact]
        public void DefaultFileIsWrittenWhenMissingAndParsed() {
            if (File.Exists(IcaoFile)) File.Delete(IcaoFile);
            using (var form = NewForm()) {
                Run(form, "sloped_Reader");
                // Each line reads airport, runway, factor.
                Assert.Contains("EDDL,23,08", File.ReadAllText(IcaoFile));
                var icao = Field<string[]>(form, "icao");
                var factors = Field<short[,]>(form, "dirFactor");
                Assert.Equal(5, Field<short>(form, "icaoMax"));
                Assert.Equal("EDDL", icao[2]);
                // Factors are held per slot and runway number, so [2, 5] and [2, 26] belong to
                // EDDL, the airport in slot 2.
                Assert.Equal(12, factors[2, 5]);
                Assert.Equal(8, factors[2, 26]);
                Assert.Equal("00CO", icao[5]);
            }
        }

        [Fact]
        public void ReloadReadsAGoodFile() {
            if (File.Exists(IcaoFile)) File.Delete(IcaoFile);
            using (var form = NewForm()) {
                Run(form, "sloped_Reader");
                File.WriteAllLines(IcaoFile, new[] { "header", "header", "YSSY,16,14", "YSSY,34,06", "EDDF,25,09", "CLOSE" });
                Run(form, "button2_Click_1");
                var factors = Field<short[,]>(form, "dirFactor");
                // Both YSSY lines share slot 1, so three airport lines give a count of two.
                Assert.Equal(2, Field<short>(form, "icaoMax"));
                Assert.Equal("EDDF", Field<string[]>(form, "icao")[2]);
                Assert.Equal(6, factors[1, 34]);
                Assert.Equal(9, factors[2, 25]);
                // Slot 2 held EDDL, runway 26 factor 8, and slot 5 00CO before the reload.
                Assert.Equal(0, factors[2, 26]);
                Assert.Null(Field<string[]>(form, "icao")[5]);
            }
        }

        [Fact]
        public void BadLineIsReportedWithItsNumber() {
            using (var form = NewForm()) {
                File.WriteAllLines(IcaoFile, new[] { "header", "header", "EDDL,23,08", "EDDS 25 11", "CLOSE" });
                // Dismissing closes the error box, which would otherwise block the read.
                string said = Dismissing(() => Run(form, "sloped_Reader"));
                // The number counts the file's lines, headers included, so the bad line is 4.
                Assert.Contains("Line number: 4)", said);
                Assert.Contains("EDDS 25 11", said);
                // Lines before the bad one stay loaded: EDDL's runway 23 keeps factor 8.
                Assert.Equal(8, Field<short[,]>(form, "dirFactor")[1, 23]);
            }
        }
    }
}
