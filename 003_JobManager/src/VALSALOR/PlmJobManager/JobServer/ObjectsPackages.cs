/*
 * The XML-serialized shapes a job server and a flow exchange: a package of top-level objects to
 * process, each with optional additional objects, and a package of processed objects that carry
 * messages. FromProcessingToplevelObject turns an input object into its output form by copying the
 * shared values. ObjectCliName_cls takes the item out of a CLI name.
 */
using System.Collections.Generic;
using System.Linq;
using System.Xml.Serialization;
using JobManager.CmdTools;

namespace VALSALOR.PlmJobManager.JobServer
{
    public enum SubActionType { CheckIn, UndoCheckout, UnlockTitleblock }

    public enum ObjectStatus { WIP, Release }

    /// <summary>
    /// The objects a job server hands to a flow.
    /// </summary>
    public class ProcessingObjectsPackage : XmlSerializableObject<ProcessingObjectsPackage>
    {
        public List<ProcessingToplevelObject> ToplevelObjects { get; set; } = new List<ProcessingToplevelObject>();

        /// <summary>
        /// Delegates to the inherited static reader, so callers get a typed
        /// ProcessingObjectsPackage from a file path.
        /// </summary>
        public static ProcessingObjectsPackage DeserializeFrom(string xmlFileDPNE)
        {
            return DeseializeFrom(xmlFileDPNE);
        }
    }

    /// <summary>
    /// The objects a flow hands back, with their files and messages.
    /// </summary>
    public class ProcessedObjectsPackage : XmlSerializableObject<ProcessedObjectsPackage>
    {
        public List<ProcessedToplevelObject> ToplevelObjects { get; set; } = new List<ProcessedToplevelObject>();
    }

    public class ProcessingObject
    {
        /// <summary>
        /// These scalar values are written as XML attributes of the object's element, while the
        /// file list becomes a child element.
        /// </summary>
        [XmlAttribute]
        public string BUSID { get; set; }
        [XmlAttribute]
        public string Name { get; set; }
        [XmlAttribute]
        public string Revision { get; set; }
        [XmlAttribute]
        public ObjectStatus Status { get; set; }
        [XmlAttribute]
        public SubActionType SubAction { get; set; }
        public List<FileProperties> FilePropertiesCollection { get; set; } = new List<FileProperties>();
    }

    public class ProcessingToplevelObject : ProcessingObject
    {
        public JobServerIds JobServerIds { get; set; }
        public UGMasterProperties UgMasterProperties { get; set; }
        /// <summary>
        /// Unlike the processed side, this list has no initializer, so it can be null after
        /// reading. FromProcessingToplevelObject treats null as empty.
        /// </summary>
        public List<ProcessingObject> AdditionalProcessingObjects { get; set; }
    }

    public class ProcessedObject : ProcessingObject
    {
        public Messages Messages { get; set; } = new Messages();

        /// <summary>
        /// FilePropertiesCollection is assigned as the same list instance, so a change made through
        /// either object shows in both. Messages are left as they are.
        /// </summary>
        internal void CopyFrom(ProcessingObject source)
        {
            BUSID = source.BUSID;
            Name = source.Name;
            Revision = source.Revision;
            Status = source.Status;
            SubAction = source.SubAction;
            FilePropertiesCollection = source.FilePropertiesCollection;
        }
    }

    public class ProcessedToplevelObject : ProcessedObject
    {
        public JobServerIds JobServerIds { get; set; }
        public UGMasterProperties UgMasterProperties { get; set; }
        public List<ProcessedObject> AdditionalProcessedObjects { get; set; } = new List<ProcessedObject>();

        public static ProcessedToplevelObject FromProcessingToplevelObject(ProcessingToplevelObject source)
        {
            // JobServerIds and UgMasterProperties are the source's own instances, not copies.
            var result = new ProcessedToplevelObject { JobServerIds = source.JobServerIds, UgMasterProperties = source.UgMasterProperties };
            result.CopyFrom(source);
            // Each additional object becomes a ProcessedObject with an empty Messages list of its
            // own.
            foreach (ProcessingObject additional in source.AdditionalProcessingObjects ?? new List<ProcessingObject>())
            {
                var processed = new ProcessedObject();
                processed.CopyFrom(additional);
                result.AdditionalProcessedObjects.Add(processed);
            }
            return result;
        }

        public static ProcessedToplevelObject FromProcessedObject(ProcessedObject source)
        {
            // The Messages list is shared with the source. The result has no JobServerIds or
            // UgMasterProperties and an empty list of additional objects.
            var result = new ProcessedToplevelObject { Messages = source.Messages };
            result.CopyFrom(source);
            return result;
        }
    }

    public class JobServerIds
    {
        [XmlAttribute]
        public string CliName { get; set; }
    }

    public enum MessageType { Info, Error }

    public class Message
    {
        [XmlAttribute]
        public MessageType Type { get; set; }
        /// <summary>
        /// XmlText writes the message as the element's text, beside the Type attribute.
        /// </summary>
        [XmlText]
        public string Text { get; set; }
    }

    public class Messages : List<Message>
    {
        public void AddInfoMessage(string text)
        {
            Add(new Message { Type = MessageType.Info, Text = text });
        }

        public void AddErrorMessage(string text)
        {
            Add(new Message { Type = MessageType.Error, Text = text });
        }
    }

    /// <summary>
    /// A CLI name of the form "@DB/&lt;item&gt;/&lt;revision&gt;".
    /// </summary>
    public class ObjectCliName_cls
    {
        public string Item { get; private set; }

        public static ObjectCliName_cls Parse(string cliName)
        {
            return new ObjectCliName_cls { Item = cliName.Split('/')[1] };
        }
    }
}
