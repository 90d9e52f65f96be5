/*
 * Simulates a check-in or undo-checkout step over a package of objects and records the outcome as
 * messages instead of doing real work. Process runs three steps in a fixed order. It reads the
 * processing package from XML, builds a processed package that mirrors it, and writes that package
 * to the output XML path. Each top-level object is converted with
 * ProcessedToplevelObject.FromProcessingToplevelObject, and then it and each of its additional
 * processed objects get an info message chosen by their sub-action.
 */
using System;
using System.IO;
using System.Diagnostics;


namespace JobManager.CmdTools.LiPEC10Matrix_2012_03.Flows
{
    using VALSALOR.PlmJobManager.JobServer;
    public class CheckinUnlockSimulateFlow
    {
        public CheckinUnlockSimulateFlow()
        {
            
        }

        /// <summary>
        /// The input file is only read and the output file is overwritten or created by
        /// SerializeTo, so the same path may be given for both.
        /// </summary>
        public void Process(FileInfo processingObjectsPackageXmlFile, FileInfo processedObjectsPackageXmlFile)
        {

            ProcessingObjectsPackage ProcessingObjectsPackage_Obj = this.LoadProcessingObjectsPackageXml(processingObjectsPackageXmlFile);
            ProcessedObjectsPackage ProcessedObjectsPackage_Obj = this.CheckinUnlockFilesAndGenerateResultFile(ProcessingObjectsPackage_Obj);
            ProcessedObjectsPackage_Obj.SerializeTo(processedObjectsPackageXmlFile.FullName);
        }

        private ProcessingObjectsPackage LoadProcessingObjectsPackageXml(FileInfo processingObjectsPackageXmlFile)
        {
            return ProcessingObjectsPackage.DeserializeFrom(processingObjectsPackageXmlFile.FullName);                                                                                                    
        }

        /// <summary>
        /// Keeps the input order of top-level objects, and each output top-level carries its
        /// converted additional objects.
        /// </summary>
        private ProcessedObjectsPackage CheckinUnlockFilesAndGenerateResultFile(ProcessingObjectsPackage processingObjectsPackage)
        {
            ProcessedObjectsPackage ProcessedObjectsPackage_Obj = new ProcessedObjectsPackage();

            foreach (ProcessingToplevelObject ProcessingToplevelObject_Obj in processingObjectsPackage.ToplevelObjects)
            {
                ProcessedToplevelObject ProcessedToplevelObject_Obj = ProcessedToplevelObject.FromProcessingToplevelObject(ProcessingToplevelObject_Obj);

                // Checkin/Unlock ToplevelObject
                CheckinUnlockObject(ProcessedToplevelObject_Obj);

                // Checkin/Unlock additional objects
                if (ProcessingToplevelObject_Obj.AdditionalProcessingObjects != null)
                {
                    // The loop runs over the converted object's AdditionalProcessedObjects, which
                    // FromProcessingToplevelObject is expected to fill from the input's additional
                    // objects.
                    foreach (VALSALOR.PlmJobManager.JobServer.ProcessedObject ProcessedObject_Obj in ProcessedToplevelObject_Obj.AdditionalProcessedObjects)
                    {
                        this.CheckinUnlockObject(ProcessedObject_Obj);
                    }
                }

                ProcessedObjectsPackage_Obj.ToplevelObjects.Add(ProcessedToplevelObject_Obj);
            }

            return ProcessedObjectsPackage_Obj;
        }

        /// <summary>
        /// Sub-actions other than CheckIn, UndoCheckout and UnlockTitleblock leave the object
        /// without any message.
        /// </summary>
        private void CheckinUnlockObject(ProcessedObject processedObject)
        {
            switch (processedObject.SubAction)
            {
                case SubActionType.CheckIn:
                case SubActionType.UndoCheckout:
                    {
                        int filesCount = 0;
                        if (processedObject.FilePropertiesCollection != null)
                        {
                            filesCount = processedObject.FilePropertiesCollection.Count;
                        }
                        // For example, a CheckIn object with 3 file properties gets "CheckIn 3
                        // Files OK.", and a null collection reports 0 files.
                        string infoMessage = string.Format("{0} {1} Files OK.", processedObject.SubAction, filesCount);
                        processedObject.Messages.AddInfoMessage(infoMessage);
                    }
                    break;
                // Title-block unlocks do not count files and only get a fixed message.
                case SubActionType.UnlockTitleblock:
                    {
                        processedObject.Messages.AddInfoMessage("Object unlocked OK.");
                    }
                    break;
            }
        }
    }
}
