/*
 * Writes the import, processing and processed packages to XML files and reads them back, checking
 * that values survive. It also checks a persistencer that keeps nothing it is given.
 */
using System.IO;
using JobManager.CmdTools;
using VALSALOR.Tools.Persistencer;
using Xunit;

namespace JobManager.Tests
{
    public class PackagesTests
    {
        [Fact]
        public void ImportProcessingAndProcessedPackagesRoundTrip()
        {
            string dir = TestFiles.NewDir();
            var import = new ImportObjectsPackage { BatchResumeId = "B7" };
            import.Objects.Add(new ImportObject { Name = "P1", Status = ObjectStatus.RELEASED, OwningSites = new[] { "S1" } });
            import.Objects[0].UGMasterProperties.APLevels = 3;
            import.Objects[0].FileProperties.SizeBytes = 5000000000;
            import.SerializeTo(Path.Combine(dir, "import.xml"));
            var importRead = ImportObjectsPackage.DeseializeFrom(Path.Combine(dir, "import.xml"));
            Assert.Equal("B7", importRead.BatchResumeId);
            Assert.Equal(ObjectStatus.RELEASED, importRead.Objects[0].Status);
            Assert.Equal(new[] { "S1" }, importRead.Objects[0].OwningSites);
            Assert.Equal(3, importRead.Objects[0].UGMasterProperties.APLevels);
            Assert.Equal(5000000000, importRead.Objects[0].FileProperties.SizeBytes);

            var processing = new ProcessingObjectsPackage();
            processing.Objects.Add(new ProcessingObject { CliName = "@DB/P1/A", Revision = "A", Status = ObjectStatus.WIP });
            processing.SerializeTo(Path.Combine(dir, "processing.xml"));
            Assert.Equal("@DB/P1/A", ProcessingObjectsPackage.DeseializeFrom(Path.Combine(dir, "processing.xml")).Objects[0].CliName);

            var processed = new ProcessedObjectsPackage();
            processed.Objects.Add(new ProcessedObject { CliName = "@DB/P1/A", FileExists = false });
            processed.Objects[0].Result.Code = 2;
            processed.Objects[0].Result.Message = "Err";
            processed.SerializeTo(Path.Combine(dir, "processed.xml"));
            var processedRead = ProcessedObjectsPackage.DeseializeFrom(Path.Combine(dir, "processed.xml")).Objects[0];
            Assert.Equal(2, processedRead.Result.Code);
            Assert.Equal("Err", processedRead.Result.Message);
            Assert.False(processedRead.FileExists);
            // ObjectExists and NewObject are never set, so after reading back they are expected to
            // hold true and null.
            Assert.True(processedRead.ObjectExists);
            Assert.Null(processedRead.NewObject);
        }

        [Fact]
        public void DefaultsOnlyPersistencerKeepsNothing()
        {
            // The saved bytes are dropped, so loading the same name gives null.
            IPersistencer<string> store = new DefaultsOnlyPersistencer<string>();
            store.SaveValue("name", new byte[] { 1 });
            Assert.Null(store.LoadValue("name"));
        }
    }
}
