/*
 * Describes one part or assembly to import as an XML record. Name, PartName, PartRevision and
 * Status are written as attributes on the element, and the other properties as child elements.
 * UGMasterProperties and FileProperties are nested records whose fields become attributes of their
 * own child elements. The class inherits file save and load from its generic base, which is why it
 * needs the parameterless constructor.
 */
using System;
using System.Xml.Serialization;
using System.Xml;


namespace JobManager.CmdTools
{
    public class ImportObject : XmlSerializableObject<ImportObject>
    {
        /// <summary>
        /// Both nested records are created here so callers can set their fields directly without
        /// null checks, and a new object always writes both child elements.
        /// </summary>
        public ImportObject()
        {
            UGMasterProperties = new UGMasterProperties();
            FileProperties = new FileProperties();
        }

        private string _Name;
        [XmlAttribute]
        public string Name
        {
            get { return _Name; }
            set { _Name = value; }
        }
        private string _PartName;
        [XmlAttribute]
        public string PartName
        {
            get { return _PartName; }
            set { _PartName = value; }
        }
        private string _PartRevision;
        [XmlAttribute]
        public string PartRevision
        {
            get { return _PartRevision; }
            set { _PartRevision = value; }
        }
        private ObjectStatus _Status;
        [XmlAttribute]
        public ObjectStatus Status
        {
            get { return _Status; }
            set { _Status = value; }
        }
        private string _Description;
        public string Description
        {
            get { return _Description; }
            set { _Description = value; }
        }

        private string _FromSite;
        public string FromSite
        {
            get { return _FromSite; }
            set { _FromSite = value; }
        }

        /// <summary>
        /// Stays null until assigned, and XmlSerializer then leaves the element out. When set, each
        /// site is written as a string child element.
        /// </summary>
        private string[] _OwningSites;
        public string[] OwningSites
        {
            get { return _OwningSites; }
            set { _OwningSites = value; }
        }

        private ObjectType _ObjectType;
        public ObjectType ObjectType 
        { 
            get { return _ObjectType; } 
            set { _ObjectType = value; } 
        }
        
        private UGMasterProperties _UGMasterProperties;
        public UGMasterProperties UGMasterProperties 
        { 
            get { return _UGMasterProperties; } 
            set { _UGMasterProperties = value; } 
        }

        private string _ObjectGroup;
        public string ObjectGroup
        {
            get { return _ObjectGroup; }
            set { _ObjectGroup = value; }
        }

        /// <summary>
        /// Left unset, this holds DateTime.MinValue and is still written as an element.
        /// </summary>
        private DateTime _LastCheckinDate;
        public DateTime LastCheckinDate
        {
            get { return _LastCheckinDate; }
            set { _LastCheckinDate = value; }
        }

        private FileProperties _FileProperties;
        public FileProperties FileProperties
        {
            get { return _FileProperties; }
            set { _FileProperties = value; }
        }
    }

    /// <summary>
    /// Holds extra data for objects whose ObjectType is UGMASTER. Type defaults to AP, the zero
    /// enum value, and the counts default to 0.
    /// </summary>
    public class UGMasterProperties
    {
        [XmlAttribute]
        public UGMasterType Type;

        [XmlAttribute]
        public int APLevels;
        [XmlAttribute]
        public int ComponentCount;
        [XmlAttribute]
        public int ComponentCountUnic;


        [XmlAttribute]
        public string PartFamilyName;
        [XmlAttribute]
        public string PartFamilyRev;

        /// <summary>
        /// The family name and revision start as empty strings rather than null, so XmlSerializer
        /// still writes them as empty attributes.
        /// </summary>
        public UGMasterProperties()
        { 
            this.PartFamilyName = string.Empty;
            this.PartFamilyRev = string.Empty;
        }
    }

    /// <summary>
    /// Has no constructor, so SizeBytes starts at 0 and HashCode and FileDPNE start as null;
    /// XmlSerializer leaves null attributes out.
    /// </summary>
    public class FileProperties
    {
        [XmlAttribute]
        public long SizeBytes;
        [XmlAttribute]
        public string HashCode;
        [XmlAttribute]
        public string FileDPNE;
    }

}
