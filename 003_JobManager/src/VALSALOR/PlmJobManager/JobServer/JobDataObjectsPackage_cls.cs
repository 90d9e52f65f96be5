using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Xml.Serialization;
using VALSALOR.Tools;

namespace VALSALOR.PlmJobManager.JobServer
{
    /// <summary>
    /// The data of one job: the job itself and its objects, kept in the job's root folder as
    /// JobData1ToProcess.xml (input) and JobData2Result.xml (result).
    /// </summary>
    public class JobDataObjectsPackage_cls
    {
        public enum JobDataXmlFileType { JobData1ToProcess_xml, JobData2Result_xml }

        public JobData_cls JobData_Obj { get; set; } = new JobData_cls();

        /// <summary>
        /// The objects by their "ItemName/Rev", in the order of the file.
        /// </summary>
        [XmlIgnore]
        public Dictionary<string, ObjectData_cls> ObjectDataSet_Obj { get; set; } = new Dictionary<string, ObjectData_cls>();

        [XmlArray("ObjectDataSet_Obj")]
        public ObjectData_cls[] ObjectData
        {
            get { return ObjectDataSet_Obj.Values.ToArray(); }
            set { ObjectDataSet_Obj = value.ToDictionary(obj => obj.ObjectIr.ItemNameRev); }
        }

        static string FileName_NE(JobDataXmlFileType fileType)
        {
            return fileType.ToString().Replace("_xml", ".xml");
        }

        public static JobDataObjectsPackage_cls ReadFromXml(string file_DPNE)
        {
            return new JF_ObjectSerialization_cls().ReadFromXML_DPNE<JobDataObjectsPackage_cls>(file_DPNE);
        }

        public static JobDataObjectsPackage_cls ReadFromXml(string jobRoot_DP, JobDataXmlFileType fileType)
        {
            return ReadFromXml(Path.Combine(jobRoot_DP, FileName_NE(fileType)));
        }

        public JF_Return_cls WriteToXml(string file_DPNE)
        {
            var result = new JF_Return_cls();
            try
            {
                new JF_ObjectSerialization_cls().WriteToXML_DPNE(this, file_DPNE);
            }
            catch (Exception ex)
            {
                result.SetException(ex, file_DPNE);
            }
            return result;
        }

        public JF_Return_cls WriteToXml(string jobRoot_DP, JobDataXmlFileType fileType)
        {
            return WriteToXml(Path.Combine(jobRoot_DP, FileName_NE(fileType)));
        }
    }

    public class JobData_cls
    {
        /// <summary>
        /// The process column whose state the objects get.
        /// </summary>
        public string ProcessProcStateCol { get; set; } = "";
        public DateTime ProcessEntireTimeEnd { get; set; }
    }

    public class ObjectData_cls
    {
        public ObjectIr_cls ObjectIr { get; set; } = new ObjectIr_cls();
        public ObjectProcessData_cls ProcessData_Obj { get; set; } = new ObjectProcessData_cls();
        public string ObjectDataTableProcStateCol { get; set; } = "";
        public string ObjectProcStateColStatusCur { get; set; } = "";
    }

    /// <summary>
    /// Item and revision of an object.
    /// </summary>
    public class ObjectIr_cls
    {
        [XmlAttribute]
        public string ItemName { get; set; } = "";
        [XmlAttribute]
        public string Rev { get; set; } = "";

        public string ItemNameRev { get { return ItemName + "/" + Rev; } }
    }

    /// <summary>
    /// Result of the process step: code "0" OK, "1" warning, "2" error.
    /// </summary>
    public class ObjectProcessData_cls
    {
        public string ProcessResultCode { get; set; }
        public string ProcessResultMsg { get; set; }
        public DateTime ProcessTimeEnd { get; set; }
    }

    /// <summary>
    /// Turns an object's result code into its status for the process column.
    /// </summary>
    public class ProcessStateInterpreted_cls
    {
        public string ProcessStateInterpreted(ref ObjectData_cls objectData, JobData_cls jobData)
        {
            switch (objectData.ProcessData_Obj.ProcessResultCode)
            {
                case "0": return "OK";
                case "1": return "WRN";
                default: return "ERR";
            }
        }
    }
}
