/*
 * Runs the command-line tool's Program.Main against job folders built in fresh temp directories,
 * and checks its exit codes, the files it writes and the results it records per object. JobRoot
 * writes a JobData1ToProcess package with one object per "item/rev" string and the process-state
 * column "Sync". Result reads back the JobData2Result.xml that the tool is expected to write into
 * the same folder. In the first test all four options run in turn on one folder, so each report
 * check reads the result file from the latest run. The failure test captures console output to
 * check the error texts.
 */
using System.IO;
using System.Linq;
using JobManager.CmdTools.Controller;
using VALSALOR.PlmJobManager.JobServer;
using Xunit;

namespace JobManager.Tests
{
    public class CmdToolTests
    {
        /// <summary>
        /// Each argument is split at slashes into item name and revision, so "4711/B" gives item
        /// 4711, revision B; a string without a slash throws at Split('/')[1].
        /// </summary>
        static string JobRoot(params string[] itemRevs)
        {
            string dir = TestFiles.NewDir();
            var package = new JobDataObjectsPackage_cls();
            package.JobData_Obj.ProcessProcStateCol = "Sync";
            foreach (string itemRev in itemRevs)
            {
                var obj = new ObjectData_cls();
                obj.ObjectIr.ItemName = itemRev.Split('/')[0];
                obj.ObjectIr.Rev = itemRev.Split('/')[1];
                package.ObjectDataSet_Obj.Add(itemRev, obj);
            }
            package.WriteToXml(dir, JobDataObjectsPackage_cls.JobDataXmlFileType.JobData1ToProcess_xml);
            return dir;
        }

        /// <summary>
        /// The assertions index this array in the order the objects were added in JobRoot, so they
        /// rely on that order being kept through the XML round trip.
        /// </summary>
        static ObjectData_cls[] Result(string dir)
        {
            return JobDataObjectsPackage_cls.ReadFromXml(Path.Combine(dir, "JobData2Result.xml")).ObjectDataSet_Obj.Values.ToArray();
        }

        [Fact]
        public void TheFourOptionsWriteTheirFiles()
        {
            string dir = JobRoot("4711/A", "4711/B", "0815/A");
            // The IrList output goes to an "out" subfolder that does not exist yet, so the tool is
            // expected to create it and write one "item/rev" line per object in input order.
            Assert.Equal(0, Program.Main(new[] { "-JobRoot_DP", dir, "-DataShare_IrList_DPNE", Path.Combine(dir, "out", "ir.txt") }));
            Assert.Equal(new[] { "4711/A", "4711/B", "0815/A" }, File.ReadAllLines(Path.Combine(dir, "out", "ir.txt")));

            // The lower-case option name must still be accepted, and the item list is expected to
            // hold each item once: 4711/A and 4711/B give a single 4711 line.
            Assert.Equal(0, Program.Main(new[] { "-jobroot_dp", dir, "-DataSync_ItemList_DPNE", Path.Combine(dir, "items.txt") }));
            Assert.Equal(new[] { "4711", "0815" }, File.ReadAllLines(Path.Combine(dir, "items.txt")));

            // Expected mapping: a "SUCCESS" line gives code 0, "Sy.OK" and status OK; any other
            // status text gives code 2, "Err:" plus that text and ERR; an object with no line
            // (0815/A) gives code 1, WRN and a message naming the report file.
            File.WriteAllLines(Path.Combine(dir, "share.txt"), new[] { "4711/A  SUCCESS", "4711/B  locked" });
            Assert.Equal(0, Program.Main(new[] { "-JobRoot_DP", dir, "-DataShare_Report_DPNE", Path.Combine(dir, "share.txt") }));
            var share = Result(dir);
            Assert.Equal(new[] { "0", "2", "1" }, share.Select(o => o.ProcessData_Obj.ProcessResultCode));
            Assert.Equal("Sy.OK", share[0].ProcessData_Obj.ProcessResultMsg);
            Assert.Equal("Err:locked", share[1].ProcessData_Obj.ProcessResultMsg);
            Assert.Equal("Err:Object not listed in:share.txt", share[2].ProcessData_Obj.ProcessResultMsg);
            Assert.Equal(new[] { "OK", "ERR", "WRN" }, share.Select(o => o.ObjectProcStateColStatusCur));
            Assert.All(share, o => Assert.Equal("Sync", o.ObjectDataTableProcStateCol));

            // Each sync line holds the item text in its first 125 characters and the message after
            // it; "ITEM (ITEM)" counts as success and any other message gives code 2.
            File.WriteAllLines(Path.Combine(dir, "sync.txt"), new[] { "4711".PadRight(125) + "ITEM (ITEM)", "0815 part".PadRight(125) + "no such item" });
            Assert.Equal(0, Program.Main(new[] { "-JobRoot_DP", dir, "-DataSync_Report_DPNE", Path.Combine(dir, "sync.txt") }));
            var sync = Result(dir);
            // The OK line for item 4711 is expected on 4711/B as well, because sync lines are
            // matched by item name, not by revision.
            Assert.Equal("Sync.OK: Obj:[4711] Msg:[ITEM (ITEM)]", sync[1].ProcessData_Obj.ProcessResultMsg);
            Assert.Equal("2", sync[2].ProcessData_Obj.ProcessResultCode);
            Assert.Equal("Sync.Err: Obj:[0815 part] Msg:[no such item]", sync[2].ProcessData_Obj.ProcessResultMsg);
        }

        [Fact]
        public void ASyncLineOfALongerItemNameIsNotTakenForTheShorterOne()
        {
            // 4711 is a prefix of 47110, so matching that only checked the start of the line would
            // mark 4711/A as done; the expected codes are 1 (not listed) for 4711/A and 0 for
            // 47110/A.
            string dir = JobRoot("4711/A", "47110/A");
            File.WriteAllLines(Path.Combine(dir, "sync.txt"), new[] { "47110".PadRight(125) + "ITEM (ITEM)" });
            Assert.Equal(0, Program.Main(new[] { "-JobRoot_DP", dir, "-DataSync_Report_DPNE", Path.Combine(dir, "sync.txt") }));
            Assert.Equal(new[] { "1", "0" }, Result(dir).Select(o => o.ProcessData_Obj.ProcessResultCode));
        }

        [Fact]
        public void MissingJobRootOrOptionFails()
        {
            // Console output goes to a StringWriter until the finally block restores it, so a
            // failing assert cannot leave later tests writing into this buffer.
            var output = new StringWriter();
            var console = System.Console.Out;
            System.Console.SetOut(output);
            try
            {
                Assert.Equal(1, Program.Main(new[] { "-JobRoot_DP", "/no/such/job", "-DataShare_IrList_DPNE", "ir.txt" }));
                // This job root exists but no option is given, which must also give exit code 1.
                Assert.Equal(1, Program.Main(new[] { "-JobRoot_DP", JobRoot("4711/A") }));
            }
            finally
            {
                System.Console.SetOut(console);
            }
            Assert.Contains("Err:On Action:[TcDataSync_2012_02] can not find -JobRoot_DP=[/no/such/job]", output.ToString());
            Assert.Contains("Err: non valid Option found for: [TcDataSync_2012_02]", output.ToString());
        }
    }
}
