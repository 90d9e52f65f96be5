/*
 * Exercises the CheckBox compare through XML files written into a folder from TestFiles.NewDir.
 * The tests check the line layout and order of a report, equal and unreadable inputs, the dif file
 * written by Compair, and the settings file round trip.
 */
using System;
using System.IO;
using VALSALOR.PlmJobManager.CheckBox;
using VALSALOR.Tools;
using Xunit;

namespace JobManager.Tests
{
    public class CheckBoxCompareTests
    {
        static string Write(string dir, string name, string xml)
        {
            string file = Path.Combine(dir, name);
            File.WriteAllText(file, xml);
            return file;
        }

        static Tools_cls Engine()
        {
            // The short descriptions OLD and NEW replace CB1 and CB2 in the report lines, and the
            // asserts depend on them.
            var report = new SettingsReport_cls { CbReportDesc = "Nightly", CbVersionStamp = "V1", Cb1DescFull = "Before", Cb1DescShort = "OLD", Cb2DescFull = "After", Cb2DescShort = "NEW" };
            return new Tools_cls(new Settings_cls(), report);
        }

        [Fact]
        public void ReportListsEachDifferenceInDocumentOrder()
        {
            string dir = TestFiles.NewDir();
            string cb1 = Write(dir, "door_#CB1.xml", "<CB><Part id='1' mat='steel'><Note>a</Note></Part><Part id='2'/><Gone/></CB>");
            string cb2 = Write(dir, "door_#CB2.xml", "<CB><Part id='1' mat='wood' x='y'><Note>b</Note></Part><Part id='2'/><New/></CB>");

            // Splitting on Environment.NewLine matches AppendLine's line ends. Indexes 0 to 4 are
            // the header and the dash line, so the first difference is at index 5.
            string[] lines = Engine().CompairAndReturnResultString(cb1, cb2).Split(new[] { Environment.NewLine }, StringSplitOptions.None);

            Assert.Equal("Nightly", lines[0]);
            Assert.Contains("V1", lines[1]);
            Assert.Equal("OLD: Before [" + cb1 + "]", lines[2]);
            Assert.Equal("NEW: After [" + cb2 + "]", lines[3]);
            // Expected order: Part[1]'s attributes first (mat changed, then x only in NEW), then
            // the Note leaf inside it. Gone follows, unmatched in e1's loop, and New comes last
            // from the remaining e2 children. Part[2] is equal and adds nothing.
            Assert.Equal("changed: /CB/Part[1]/@mat OLD=[steel] NEW=[wood]", lines[5]);
            Assert.Equal("only in NEW: /CB/Part[1]/@x=[y]", lines[6]);
            Assert.Equal("changed: /CB/Part[1]/Note[1] OLD=[a] NEW=[b]", lines[7]);
            Assert.Equal("only in OLD: /CB/Gone[1]", lines[8]);
            Assert.Equal("only in NEW: /CB/New[1]", lines[9]);
            // Index 10 is the closing dash line and index 11 the count of the five differences.
            Assert.Equal("5 difference(s) found.", lines[11]);
        }

        [Fact]
        public void EqualFilesAndUnreadableFilesAreSaid()
        {
            string dir = TestFiles.NewDir();
            string cb1 = Write(dir, "a.xml", "<CB><Part id='1'/></CB>");
            // Whitespace between elements is dropped on load, so this indented file equals the
            // one-line file.
            string cb2 = Write(dir, "b.xml", "<CB>\n  <Part id='1' />\n</CB>");
            Assert.Contains("No difference found.", Engine().CompairAndReturnResultString(cb1, cb2));
            string missing = Path.Combine(dir, "missing.xml");
            // The missing file is the second one, so the error line calls it NEW.
            Assert.Contains("Err: can not read NEW file [" + missing + "]", Engine().CompairAndReturnResultString(cb1, missing));
        }

        [Fact]
        public void CompairWritesTheDifFileBesideFileTwo()
        {
            string dir = TestFiles.NewDir();
            string settingsFile = Path.Combine(dir, "CheckBoxSettings.xml");
            new JF_ObjectSerialization_cls().WriteToXML_DPNE(new Settings_cls(), settingsFile);
            string cb1 = Write(dir, "door_#CB1.xml", "<CB a='1'/>");
            string cb2 = Write(dir, "door_#CB2.xml", "<CB a='2'/>");

            // Built from the settings file, the report has empty short descriptions, so its lines
            // use CB1 and CB2.
            new Tools_cls(settingsFile).Compair(cb1, cb2, true);

            // door_#CB2, plus the part of door_#CB1 after its last '_', which is #CB1, plus
            // _CBDif.txt.
            Assert.Contains("changed: /CB/@a CB1=[1] CB2=[2]", File.ReadAllText(Path.Combine(dir, "door_#CB2_#CB1_CBDif.txt")));
        }

        [Fact]
        public void SettingsFileKeepsProgramDefinitionsAndRefusesOtherXml()
        {
            string dir = TestFiles.NewDir();
            var serializer = new JF_ObjectSerialization_cls();
            var settings = new Settings_cls();
            settings.CBCmdProgDefs.Add(new CBCmdProgDef_cls { CmdProg = "/bin/view", Extention = ".tif;.cgm", CmdOptions = "#File1_DPNE# #File2_DPNE#" });
            serializer.WriteToXML_DPNE(settings, Path.Combine(dir, "CheckBoxSettings.xml"));

            var read = serializer.ReadFromXML_DPNE<Settings_cls>(Path.Combine(dir, "CheckBoxSettings.xml"));
            Assert.Equal("/bin/view", read.CBCmdProgDefs[0].CmdProg);
            Assert.Equal(".tif;.cgm", read.CBCmdProgDefs[0].Extention);
            // CmdDefDir was never set and comes back as its empty default.
            Assert.Equal("", read.CBCmdProgDefs[0].CmdDefDir);

            // An empty settings element reads as an empty list. A file whose root is not
            // Settings_cls makes XmlSerializer throw InvalidOperationException.
            Assert.Empty(serializer.ReadFromXML_DPNE<Settings_cls>(Write(dir, "bare.xml", "<Settings_cls/>")).CBCmdProgDefs);
            Assert.ThrowsAny<InvalidOperationException>(() => serializer.ReadFromXML_DPNE<Settings_cls>(Write(dir, "other.xml", "<CB a='1'/>")));
        }
    }
}
