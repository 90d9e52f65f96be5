/*
 * Simulates a refile step over a JobData XML file. It loads all objects, picks those whose current
 * code is OK or WRN, and appends an "Rf" result to each through ProcessDataTools. The second
 * picked object gets ERR and the others get OK, which gives one predictable failure for tests. The
 * updated package is written back over the same file.
 */
using System.Collections.Generic;
using System.Linq;
using System.IO;
using System.Diagnostics;

using VALSALOR.PlmJobManager.JobServer;
using JobManager.CmdTools.Controller;

namespace JobManager.CmdTools.LiPEC10Matrix_2012_03.Flows
{
    public class RefileProcessMockupFlow
    {
        public RefileProcessMockupFlow()
        {

        }

        public static void Process(FileInfo jobDataXmlFile)
        {
            Tools.PrintMsg(Tools.PrintType_enum.DoPrint, "Executes dummy refile process and appropriate modify the JobData XML informations.", true);

            Tools.PrintMsg(Tools.PrintType_enum.DoPrint, "Loading JobData XML...", true);

            JobDataObjectsPackage_cls JobDataObjectsPackage_Obj = JobDataObjectsPackage_cls.ReadFromXml(jobDataXmlFile.FullName);
            // Objects whose stored code is missing or unreadable count as OK and are picked, while
            // objects already at ERR are skipped. The query runs lazily, one object at a time,
            // inside the foreach.
            IEnumerable<ObjectData_cls> SelectedObjects = 
                from obj in JobDataObjectsPackage_Obj.ObjectDataSet_Obj.Values
                    let actualResultCode = ProcessDataTools.GetProcessDataResultCode(obj.ProcessData_Obj)
                    where (actualResultCode == (int)ProcessDataTools.ProcessDataResultCode.OK | actualResultCode == (int)ProcessDataTools.ProcessDataResultCode.WRN)
                    select obj;

            int processCounter = 0;
            foreach (ObjectData_cls dataObj in SelectedObjects)
            {
                processCounter++;

                // Only the second selected object, by enumeration order of Values, is marked ERR.
                // With fewer than two selected objects, no error is added.
                if (processCounter != 2)
                {
                    ProcessDataTools.AddProcessDataResult(dataObj.ProcessData_Obj, ProcessDataTools.ProcessDataResultCode.OK, "Rf");
                }
                else
                {
                    ProcessDataTools.AddProcessDataResult(dataObj.ProcessData_Obj, ProcessDataTools.ProcessDataResultCode.ERR, "Rf");
                }
            }

            Tools.PrintMsg(Tools.PrintType_enum.DoPrint, "Saving JobDataOutput XML...", true);

            // The input file is overwritten in place.
            JobDataObjectsPackage_Obj.WriteToXml(jobDataXmlFile.FullName);

        }
    }

}
