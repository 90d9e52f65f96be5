using System;
using VALSALOR.PlmJobManager.JobServer;

namespace JobManager.CmdTools.Controller
{
    public static class Tools
    {
        public enum PrintType_enum { DoPrint }

        public static void PrintMsg(PrintType_enum printType, string text, bool newLine)
        {
            if (newLine) Console.WriteLine(text);
            else Console.Write(text);
        }

        /// <summary>
        /// The title with the version stamp, then a line per object: item and revision, with
        /// results also its code and message.
        /// </summary>
        public static void JobDataObjectsPrint(JobDataObjectsPackage_cls package, string title, string versionStamp, bool withResults)
        {
            PrintMsg(PrintType_enum.DoPrint, string.Format("{0} {1}", title, versionStamp), true);
            foreach (ObjectData_cls obj in package.ObjectDataSet_Obj.Values)
            {
                string line = "  " + obj.ObjectIr.ItemNameRev;
                if (withResults)
                {
                    line += string.Format(" [{0}] {1}", obj.ProcessData_Obj.ProcessResultCode, obj.ProcessData_Obj.ProcessResultMsg);
                }
                PrintMsg(PrintType_enum.DoPrint, line, true);
            }
        }
    }
}
