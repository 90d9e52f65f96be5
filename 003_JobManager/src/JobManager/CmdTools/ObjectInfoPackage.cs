/*
 * Records the outcome of processing each object in a batch, stored as one XML file with
 * ProcessedObjectsPackage as the root. Each ProcessedObject carries the same identifying fields as
 * a ProcessingObject, plus a Result code and message and two existence flags. It can also carry a
 * full ImportObject in NewObject. The static DeseializeFrom exposes the base class's protected
 * loader.
 */
using System.Collections.Generic;
using System.Xml.Serialization;
using System.Xml;


namespace JobManager.CmdTools
{
    public class ProcessedObjectsPackage : XmlSerializableObject<ProcessedObjectsPackage>
    {
        public ProcessedObjectsPackage()
        {
            Objects = new List<ProcessedObject>();
        }

        private List<ProcessedObject> _Objects;
        public List<ProcessedObject> Objects 
        { 
            get { return _Objects; } 
            set { _Objects = value; } 
        }

        public static ProcessedObjectsPackage DeseializeFrom(string xmlFileDPNE)
        {
            return XmlSerializableObject<ProcessedObjectsPackage>.DeseializeFrom(xmlFileDPNE);
        }

    }

    public class ProcessedObject : XmlSerializableObject<ProcessedObject>
    {
        /// <summary>
        /// Both flags default to true, so only a missing object or file needs to be marked. Result
        /// is never null on a new object: it starts with Code 0 and an empty Message.
        /// </summary>
        public ProcessedObject()
        {
            Result = new Result();
            this.ObjectExists = true;
            this.FileExists = true;
        }

        [XmlAttribute]
        public string CliName;
        public string UgMasterObject;
        public string Revision;
        public ObjectStatus Status;


        private string[] _OwningSites;
        public string[] OwningSites
        {
            get { return _OwningSites; }
            set { _OwningSites = value; }
        }

        public Result Result;
        public bool ObjectExists;
        public bool FileExists;
        /// <summary>
        /// Stays null unless assigned, in which case the element is left out. When set, it nests a
        /// whole ImportObject, including its attributes and child records, under a NewObject
        /// element.
        /// </summary>
        public ImportObject NewObject;
    }

    public class Result
    {
        [XmlAttribute]
        public int Code;
        [XmlAttribute]
        public string Message;

        public Result()
        {
            this.Code = 0;
            this.Message = string.Empty;
        }
    }
}
