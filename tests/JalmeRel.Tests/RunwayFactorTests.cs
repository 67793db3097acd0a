/*
 * Tests that the airport table loads for accepted FS versions and that the factor of the runway
 * under the aircraft is written to offset 0x7934. The factor is 0 when the aircraft is too high or
 * away from the airport.
 */
using System.IO;
using Xunit;
using static JalmeRel.Tests.Sim;

namespace JalmeRel.Tests {
    public class RunwayFactorTests {
        static Form1 AtDefaultAirports() {
            if (File.Exists(IcaoFile)) File.Delete(IcaoFile);
            var form = NewForm();
            Run(form, "sloped_Reader");
            Connect(form, 8);
            return form;
        }

        [Fact]
        public void AirportTablesLoadForFs9AndFsxOnly() {
            using (var form = NewForm()) {
                Connect(form, 7);
                Assert.Equal("FSUIPC Okay", form.label1.Text);
                // EDDL sits in row 51 and YSSY in row 233 of the table, with YSSY's latitude kept
                // as given.
                Assert.Equal("EDDL", Field<string[,]>(form, "airport")[51, 1]);
                Assert.Equal("YSSY", Field<string[,]>(form, "airport")[233, 1]);
                Assert.Equal(-33.9461, Field<double[,]>(form, "airportLat")[233, 1]);
                // Version 6 is not accepted, so the next poll reports that no FS was identified.
                Poke(0x3308, 6, 2);
                Run(form, "FSUIPC_Tick_1");
                Assert.Equal("No FS9 or FSX identified !", form.label1.Text);
            }
        }

        [Fact]
        public void RunwayUnderTheAircraftGivesItsFactor() {
            using (var form = AtDefaultAirports()) {
                Aircraft(51.2895, 6.7668, 230, 5);
                // Ten passes let the program pick up the aircraft. Heading 230 at 5 m on EDDL
                // gives runway 23's factor, 8.
                Fly(form, 10);
                Assert.Equal(8, Peek(0x7934));
                // A heading ten degrees off still counts as runway 23.
                Aircraft(51.2895, 6.7668, 240, 5);
                Fly(form, 4);
                Assert.Equal(8, Peek(0x7934));
                // The reciprocal heading 50 selects runway 05, whose factor in the default file is
                // 12.
                Aircraft(51.2895, 6.7668, 50, 5);
                Fly(form, 4);
                Assert.Equal(12, Peek(0x7934));
                // At 300 m the factor drops to 0.
                Aircraft(51.2895, 6.7668, 230, 300);
                Fly(form, 4);
                Assert.Equal(0, Peek(0x7934));
                // At latitude 51.9 the aircraft is off the airport, which also gives 0.
                Aircraft(51.9, 6.7668, 230, 5);
                Fly(form, 4);
                Assert.Equal(0, Peek(0x7934));
            }
        }

        [Fact]
        public void SouthernAirportIsFoundInItsRow() {
            using (var form = NewForm()) {
                File.WriteAllLines(IcaoFile, new[] { "header", "header", "EDDL,23,08", "YSSY,16,14", "CLOSE" });
                Run(form, "sloped_Reader");
                Connect(form, 8);
                // Heading 160 at YSSY selects runway 16, whose factor in this file is 14.
                Aircraft(-33.9461, 151.1772, 160, 5);
                Fly(form, 10);
                Assert.Equal(14, Peek(0x7934));
            }
        }
    }
}
