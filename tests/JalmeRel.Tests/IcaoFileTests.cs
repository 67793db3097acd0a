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
                Assert.Contains("EDDL,23,08", File.ReadAllText(IcaoFile));
                var icao = Field<string[]>(form, "icao");
                var factors = Field<short[,]>(form, "dirFactor");
                Assert.Equal(5, Field<short>(form, "icaoMax"));
                Assert.Equal("EDDL", icao[2]);
                Assert.Equal(12, factors[2, 5]);
                Assert.Equal(8, factors[2, 26]);
                Assert.Equal("00CO", icao[5]);
            }
        }
    }
}
