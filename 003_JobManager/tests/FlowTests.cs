/*
 * Exercises the simulation flows of the LiPEC10Matrix tool and the refile mockup. Run serializes a
 * ProcessingObjectsPackage to in.xml, hands the file to the checkout or the checkin/unlock flow,
 * and deserializes the out.xml the flow writes as a ProcessedObjectsPackage. Toplevel derives an
 * object's BUSID, name and CLI name from one name, always with revision A. The refile test instead
 * writes a JobData XML package, lets the flow rewrite it in place, and reads it back. It also
 * calls ProcessDataTools directly to check how result codes combine.
 */
using System.Collections.Generic;
using System.IO;
using System.Linq;
using FileProperties = JobManager.CmdTools.FileProperties;
using UGMasterProperties = JobManager.CmdTools.UGMasterProperties;
using JobManager.CmdTools.LiPEC10Matrix_2012_03.Flows;
using VALSALOR.PlmJobManager.JobServer;
using Xunit;

namespace JobManager.Tests
{
    public class FlowTests
    {
        static ProcessingToplevelObject Toplevel(string name, SubActionType subAction = SubActionType.CheckIn)
        {
            return new ProcessingToplevelObject { BUSID = "B" + name, Name = name, Revision = "A", SubAction = subAction, JobServerIds = new JobServerIds { CliName = "@DB/" + name + "/A" } };
        }

        static ProcessedObjectsPackage Run(string dir, ProcessingObjectsPackage input, bool checkout)
        {
            var inFile = new FileInfo(Path.Combine(dir, "in.xml"));
            var outFile = new FileInfo(Path.Combine(dir, "out.xml"));
            input.SerializeTo(inFile.FullName);
            // Only the checkout flow gets the parts and cache folders, which the test then
            // inspects for the files it put there.
            if (checkout) new CheckoutSimulateFlow().Process(inFile, outFile, new DirectoryInfo(Path.Combine(dir, "parts")), new DirectoryInfo(Path.Combine(dir, "cache")));
            else new CheckinUnlockSimulateFlow().Process(inFile, outFile);
            return new System.Xml.Serialization.XmlSerializer(typeof(ProcessedObjectsPackage)).Deserialize(File.OpenRead(outFile.FullName)) as ProcessedObjectsPackage;
        }

        [Fact]
        public void CheckoutPutsFilesInPartsOrCacheAndFailsLevelNine()
        {
            string dir = TestFiles.NewDir();
            var input = new ProcessingObjectsPackage();
            // Expected results: the first object keeps APLevels 2, gets its file under
            // parts/ABCDEFG31_A, two additional objects with BUSIDs ending _0 and _1, and a file
            // in the cache; the second gets a WIP additional object and its file in parts; the
            // third gets ten additional objects, each with one error message and no file.
            input.ToplevelObjects.AddRange(new[] { Toplevel("ABCDEFG31"), Toplevel("ABCDEFG61"), Toplevel("ABCDEFG19") });
            input.ToplevelObjects[0].UgMasterProperties = new UGMasterProperties { APLevels = 2 };

            var result = Run(dir, input, true).ToplevelObjects;

            Assert.Equal(2, result[0].UgMasterProperties.APLevels);
            Assert.Equal("File Checkout ok.", result[0].Messages.Single().Text);
            Assert.Equal(Path.Combine(dir, "parts", "ABCDEFG31_A", "ABCDEFG31.prt"), result[0].FilePropertiesCollection.Single().FileDPNE);
            Assert.Equal(new[] { "B" + "ABCDEFG31_0", "BABCDEFG31_1" }, result[0].AdditionalProcessedObjects.Select(o => o.BUSID));
            Assert.True(File.Exists(Path.Combine(dir, "cache", "1ABCDEFG31.prt")));
            Assert.Equal(ObjectStatus.WIP, result[1].AdditionalProcessedObjects[0].Status);
            Assert.True(File.Exists(Path.Combine(dir, "parts", "ABCDEFG61_A", "1ABCDEFG61.prt")));
            Assert.Equal(10, result[2].AdditionalProcessedObjects.Count);
            Assert.All(result[2].AdditionalProcessedObjects, o => Assert.Equal(MessageType.Error, o.Messages.Single().Type));
            Assert.Empty(result[2].AdditionalProcessedObjects[0].FilePropertiesCollection);
        }

        [Fact]
        public void CheckinSaysOneMessagePerSubAction()
        {
            var top = Toplevel("ABCDEFG31");
            // The toplevel carries two files and two additional objects, so its CheckIn message
            // counts 2, while the UndoCheckout object reports its own file count of 0 rather than
            // the toplevel's.
            top.FilePropertiesCollection.AddRange(new[] { new FileProperties(), new FileProperties() });
            top.AdditionalProcessingObjects = new List<ProcessingObject> { new ProcessingObject { SubAction = SubActionType.UnlockTitleblock }, new ProcessingObject { SubAction = SubActionType.UndoCheckout } };
            var input = new ProcessingObjectsPackage();
            input.ToplevelObjects.Add(top);

            var result = Run(TestFiles.NewDir(), input, false).ToplevelObjects.Single();

            Assert.Equal("CheckIn 2 Files OK.", result.Messages.Single().Text);
            Assert.Equal("Object unlocked OK.", result.AdditionalProcessedObjects[0].Messages.Single().Text);
            Assert.Equal("UndoCheckout 0 Files OK.", result.AdditionalProcessedObjects[1].Messages.Single().Text);
        }

        [Fact]
        public void RefileFailsTheSecondOpenObjectAndKeepsTheWorstCode()
        {
            string file = Path.Combine(TestFiles.NewDir(), "JobData.xml");
            var package = new JobDataObjectsPackage_cls();
            // Item names I0 to I3 come from the running count. After refiling, "0" stays 0 with
            // [Rf:OK]; "2" stays untouched with a null message; "1" becomes 2 with [Rf:ERR], being
            // the second object not already failed; null becomes 0 with [Rf:OK].
            foreach (var code in new[] { "0", "2", "1", null })
            {
                var obj = new ObjectData_cls();
                obj.ObjectIr.ItemName = "I" + package.ObjectDataSet_Obj.Count;
                obj.ProcessData_Obj.ProcessResultCode = code;
                package.ObjectDataSet_Obj.Add(obj.ObjectIr.ItemNameRev, obj);
            }
            package.WriteToXml(file);

            RefileProcessMockupFlow.Process(new FileInfo(file));

            var data = JobDataObjectsPackage_cls.ReadFromXml(file).ObjectDataSet_Obj.Values.Select(o => o.ProcessData_Obj).ToArray();
            Assert.Equal(new[] { "0", "2", "2", "0" }, data.Select(d => d.ProcessResultCode));
            Assert.Equal(new[] { "[Rf:OK]", null, "[Rf:ERR]", "[Rf:OK]" }, data.Select(d => d.ProcessResultMsg));

            // Adding an OK result to data that already holds code "1" must leave "1": the worse
            // code wins.
            var warned = new ObjectProcessData_cls { ProcessResultCode = "1" };
            ProcessDataTools.AddProcessDataResult(warned, ProcessDataTools.ProcessDataResultCode.OK, "St");
            Assert.Equal("1", warned.ProcessResultCode);
        }
    }
}
