/*
 * Lists the objects to be processed, stored as one XML file with ProcessingObjectsPackage as the
 * root. Each ProcessingObject holds the command-line name as an attribute, with the master object,
 * revision, status and owning sites as child elements. The same fields appear in ProcessedObject,
 * which adds the outcome.
 */
using System.Collections.Generic;
using System.Xml.Serialization;
using System.Xml;


namespace JobManager.CmdTools
{
    public class ProcessingObjectsPackage : XmlSerializableObject<ProcessingObjectsPackage>
    {
        public ProcessingObjectsPackage()
        {
            Objects = new List<ProcessingObject>();
        }

        private List<ProcessingObject> _Objects;
        public List<ProcessingObject> Objects 
        { 
            get { return _Objects; } 
            set { _Objects = value; } 
        }

        public static ProcessingObjectsPackage DeseializeFrom(string xmlFileDPNE)
        {
            return XmlSerializableObject<ProcessingObjectsPackage>.DeseializeFrom(xmlFileDPNE);
        }
    }

    public class ProcessingObject : XmlSerializableObject<ProcessingObject>
    {
        /// <summary>
        /// An empty constructor is still needed to satisfy the base class's new() constraint and
        /// XmlSerializer. All fields start null, except Status, which starts at WIP.
        /// </summary>
        public ProcessingObject()
        { }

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
    }
}
