/*
 * Simulates a checkout run, writing dummy part files to disk in place of real retrieval, then
 * reporting each object in an XML result package. Process stores the parts root and cache
 * directories, which CheckoutObject needs, so they must be set before the package is handled. For
 * each top-level object it checks out the object itself, copies its JobServerIds,
 * UgMasterProperties and SubAction, and then builds and checks out extra marker objects derived
 * from the top-level name. Top-level objects and objects that are not released go under the parts
 * root in a folder named from the CliName item and the revision. Other objects go to the cache
 * directory. Success or failure of each file write is recorded as a message on its processed
 * object.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Diagnostics;


namespace JobManager.CmdTools.LiPEC10Matrix_2012_03.Flows
{
    using VALSALOR.PlmJobManager.JobServer;
    public class CheckoutSimulateFlow 
    {
        /// <summary>
        /// Set by Process and read by CheckoutObject to build the folder for top-level or
        /// non-released objects.
        /// </summary>
        private DirectoryInfo partsRootDir;
        /// <summary>
        /// Set by Process and used as the default destination for released additional objects.
        /// </summary>
        private DirectoryInfo cacheDir;

        public CheckoutSimulateFlow()
        {

        }

        public void Process(FileInfo processingObjectsPackageXmlFile, FileInfo processedObjectsPackageXmlFile, DirectoryInfo partsRootDir, DirectoryInfo cacheDir)
        {
            this.partsRootDir = partsRootDir;
            this.cacheDir = cacheDir;

            ProcessingObjectsPackage ProcessingObjectsPackage_Obj = this.LoadProcessingObjectsPackageXml(processingObjectsPackageXmlFile);
            ProcessedObjectsPackage ProcessedObjectsPackage_Obj = this.CheckoutFilesAndGenerateResultFile(ProcessingObjectsPackage_Obj);
            ProcessedObjectsPackage_Obj.SerializeTo(processedObjectsPackageXmlFile.FullName);
        }

        private ProcessingObjectsPackage LoadProcessingObjectsPackageXml(FileInfo processingObjectsPackageXmlFile)
        {
            return ProcessingObjectsPackage.DeserializeFrom(processingObjectsPackageXmlFile.FullName);                                                                                                    
        }

        private ProcessedObjectsPackage CheckoutFilesAndGenerateResultFile(ProcessingObjectsPackage processingObjectsPackage)
        {
            ProcessedObjectsPackage ProcessedObjectsPackage_Obj = new ProcessedObjectsPackage();

            foreach (ProcessingToplevelObject ProcessingToplevelObject_Obj in processingObjectsPackage.ToplevelObjects)
            {
                // The top-level object is passed as both arguments, so its BUSID always matches
                // and its file always goes under partsRootDir.
                ProcessedObject ProcessedObject_Obj = this.CheckoutObject(ProcessingToplevelObject_Obj, ProcessingToplevelObject_Obj);
                ProcessedToplevelObject ProcessedToplevelObject_Obj = 
                                        ProcessedToplevelObject.FromProcessedObject(ProcessedObject_Obj);
                
                // FromProcessedObject only sees the checkout result, so these job-level fields are
                // copied from the input by hand.
                ProcessedToplevelObject_Obj.JobServerIds = ProcessingToplevelObject_Obj.JobServerIds;
                ProcessedToplevelObject_Obj.UgMasterProperties = ProcessingToplevelObject_Obj.UgMasterProperties;
                ProcessedToplevelObject_Obj.SubAction = ProcessingToplevelObject_Obj.SubAction;

                // Checkout additional objects
                IEnumerable<ProcessingObject> AdditionalProcessingObjects = this.GenerateAdditionalObjects(ProcessingToplevelObject_Obj);
                foreach (ProcessingObject ProcessingObject_Obj in AdditionalProcessingObjects)
                {
                    ProcessedToplevelObject_Obj.AdditionalProcessedObjects.Add(this.CheckoutObject(ProcessingToplevelObject_Obj, ProcessingObject_Obj));
                }

                ProcessedObjectsPackage_Obj.ToplevelObjects.Add(ProcessedToplevelObject_Obj);
            }

            return ProcessedObjectsPackage_Obj;
        }

        private IEnumerable<ProcessingObject> GenerateAdditionalObjects(ProcessingToplevelObject toplevelObject)
        {
            // Additional objects are functional upper level markers for functional assebly or
            // functional parts present in ToplevelObject.

            int functionalStructureUpperLevel = int.Parse(toplevelObject.Name[8].ToString());
            // The digit at index 8 of Name sets how many markers are made, and the digit at index
            // 7 sets their status. A Name shorter than 9 characters throws
            // IndexOutOfRangeException, and a non-digit there throws FormatException.
            ObjectStatus upperLevelMarkersStatus = ObjectStatus.Release;
            // A digit of 5 to 9 at index 7 marks all markers WIP, so they go to the parts folder.
            // A digit of 0 to 4 keeps them Release, so they go to the cache.
            if (int.Parse(toplevelObject.Name[7].ToString()) >= 5)
            {
                upperLevelMarkersStatus = ObjectStatus.WIP;
            }


            List<ProcessingObject> AdditionalProcessingObjectsCollection = new List<ProcessingObject>();
            // The bound is inclusive. For example, a digit of 2 at index 8 and BUSID "B" give
            // markers "B_0", "B_1" and "B_2", named "0"+Name, "1"+Name and "2"+Name.
            for (int i = 0; i <= functionalStructureUpperLevel; i++)
            {
                AdditionalProcessingObjectsCollection.Add(new ProcessingObject()
                {
                    BUSID = toplevelObject.BUSID + "_"+i.ToString(),
                    Name = i.ToString() + toplevelObject.Name,
                    Status = upperLevelMarkersStatus,
                    Revision = toplevelObject.Revision
                });
            }

            return AdditionalProcessingObjectsCollection;
        }

        private ProcessedObject CheckoutObject(ProcessingToplevelObject toplevelObject, 
                                                 ProcessingObject objectToCheckout)
        {
            //Simulates retrieve with checkout action
            ProcessedObject ProcessedObject_Obj = new ProcessedObject();

            string destDirPath = cacheDir.FullName;

            // Objects with the toplevel BUSID or not released go to the parts directory
            if (objectToCheckout.BUSID == toplevelObject.BUSID || objectToCheckout.Status != ObjectStatus.Release)
            {
                // The folder always comes from the top-level's JobServerIds, even when the object
                // being checked out is an additional marker.
                JobServerIds jsi = toplevelObject.JobServerIds;

                ObjectCliName_cls ObjectCliName_Obj = ObjectCliName_cls.Parse(jsi.CliName);
                string objectCliNameValue = ObjectCliName_Obj.Item;
                
                // For example, a CliName item "X" with revision "A" gives partsRootDir\X_A.
                destDirPath = Path.Combine(this.partsRootDir.FullName, objectCliNameValue + "_" + toplevelObject.Revision);

            }

            // The folder is created when missing, so the file write below does not fail just
            // because the folder is not there yet.
            if (!Directory.Exists(destDirPath))
            {
                Directory.CreateDirectory(destDirPath);
            }



            ProcessedObject_Obj.BUSID = objectToCheckout.BUSID;
            ProcessedObject_Obj.Name = objectToCheckout.Name;
            ProcessedObject_Obj.Revision = objectToCheckout.Revision;
            ProcessedObject_Obj.Status = objectToCheckout.Status;

            // The file is named after the object's Name with a ".prt" extension, and that file
            // name is what CheckoutFile tests.
            string destComponentFileDPNE = Path.Combine(destDirPath, objectToCheckout.Name + ".prt");

            if (this.CheckoutFile(destComponentFileDPNE))
            {
                // Hash and size are fixed placeholder values and are not taken from the written
                // file.
                ProcessedObject_Obj.FilePropertiesCollection.Add(new FileProperties()
                {
                    FileDPNE = destComponentFileDPNE,
                    HashCode = "HASH123",
                    SizeBytes = 1000
                });

                ProcessedObject_Obj.Messages.AddInfoMessage("File Checkout ok.");
            }
            else
            {
                ProcessedObject_Obj.Messages.AddErrorMessage("Cannot save file to checkout: [" + destComponentFileDPNE + "]");
            }

            return ProcessedObject_Obj;
        }

        /// <summary>
        /// The simulated failure depends only on the file name. It fails when the name including
        /// ".prt" is under 10 characters or its 10th character is '9'. Because a marker's name is a
        /// digit plus the top-level name, its 10th character is the top-level Name[8], so a 9 there
        /// fails every marker.
        /// </summary>
        private bool CheckoutFile(string fileDPNE)
        {
            if (Path.GetFileName(fileDPNE).Length < 10) { return false; }
            if (Path.GetFileName(fileDPNE).Substring(9, 1) == "9") { return false; }

            // The file's content is its own full path, and any existing file is overwritten.
            File.WriteAllText(fileDPNE, fileDPNE);
            return true;

        }
    }
}
