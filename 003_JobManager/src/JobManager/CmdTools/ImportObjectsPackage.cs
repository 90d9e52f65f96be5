/*
 * Root record for a batch of import objects, stored as one XML file. BatchResumeId is an attribute
 * of the root, and each entry in Objects is serialized with ImportObject's layout.
 */
using System.Collections.Generic;
using System.Xml.Serialization;
using System.Xml;


namespace JobManager.CmdTools
{
    public class ImportObjectsPackage : XmlSerializableObject<ImportObjectsPackage>
    {
        public ImportObjectsPackage()
        {
            Objects = new List<ImportObject>();
        }

        private string _BatchResumeId;
        [XmlAttribute]
        public string BatchResumeId 
        { 
            get { return _BatchResumeId; } 
            set { _BatchResumeId = value; }
        }

        private List<ImportObject> _Objects;
        public List<ImportObject> Objects 
        { 
            get { return _Objects; } 
            set { _Objects = value; } 
        }

        /// <summary>
        /// Public wrapper around the base class's protected loader, so code outside the class
        /// hierarchy can read a package file as this type.
        /// </summary>
        public static ImportObjectsPackage DeseializeFrom(string xmlFileDPNE)
        {
            return XmlSerializableObject<ImportObjectsPackage>.DeseializeFrom(xmlFileDPNE);
        }
    }
}
