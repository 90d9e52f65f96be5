/*
 * Tests the parser that reads a histogram text, counts black and white points, writes them as
 * batch "set" lines to a result file and returns a code. Parser puts histo.txt and result.cmd into
 * a fresh folder; with null it leaves histo.txt missing.
 */
using System.IO;
using JobManager.CmdTools.CBTools_2012_05;
using Xunit;

namespace JobManager.Tests
{
    public class HistogramTests
    {
        static PictureDif_Parse_HistoryResult_cls Parser(string histogram)
        {
            string dir = TestFiles.NewDir();
            string histo = Path.Combine(dir, "histo.txt");
            if (histogram != null) File.WriteAllText(histo, histogram);
            return new PictureDif_Parse_HistoryResult_cls { HistoFile_DPNE = histo, CmdResultFile_DPNE = Path.Combine(dir, "result.cmd") };
        }

        [Fact]
        public void CountsBlackAndWhiteAndWritesSetLines()
        {
            var parser = Parser("    2772: (  0,  0,  0) #000000 black\r\n17421464: (255,255,255) #FFFFFF white\r\n");
            Assert.Equal(0, parser.HistoParseResults());
            // Worked numbers: 2772 + 17421464 = 17424236, and 2772 / 17424236 × 1,000,000 ≈ 159.1,
            // written as 159.
            Assert.Equal("set HistoBlackPoints=2772\r\nset HistoWhitePoints=17421464\r\nset HistoSum=17424236\r\n" +
                "set HistoPPm=159\r\nset RunResultCode=0\r\nset RunResultMesseage=OK", File.ReadAllText(parser.CmdResultFile_DPNE));
        }

        [Fact]
        public void ZeroSumUnreadableAndUnwritableFilesGiveTheirCodes()
        {
            // With no black or white line the sum is 0, which gives code 1 and a hint message.
            var zero = Parser("  10: (  1,  2,  3) #010203 other\r\n");
            Assert.Equal(1, zero.HistoParseResults());
            Assert.Contains("set RunResultCode=1\r\nset RunResultMesseage=Err:Sum of Black/Withe Points=0: Hint:", File.ReadAllText(zero.CmdResultFile_DPNE));

            // A missing histogram gives code 2, keeps the exception and writes "EXP:" in place of
            // the values.
            var missing = Parser(null);
            Assert.Equal(2, missing.HistoParseResults());
            Assert.NotNull(missing.LastActionExeption);
            Assert.StartsWith("set HistoBlackPoints=EXP:\r\n", File.ReadAllText(missing.CmdResultFile_DPNE));
            Assert.Contains("set RunResultCode=EXP2\r\n", File.ReadAllText(missing.CmdResultFile_DPNE));

            var unwritable = Parser("  10: (  1,  2,  3) #010203 other\r\n");
            // The result path now goes below the result file itself, so the write cannot succeed
            // and code 5 is expected.
            unwritable.CmdResultFile_DPNE = Path.Combine(unwritable.CmdResultFile_DPNE, "no", "result.cmd");
            Assert.Equal(5, unwritable.HistoParseResults());
        }
    }
}
