/*
 * Adds file save and load to any record class that derives from it with itself as T. SerializeTo
 * writes the instance through an XmlSerializer built for T. The protected DeseializeFrom reads a
 * file back into a new T, and each derived class exposes it through its own public static wrapper.
 */
using System.Xml.Serialization;
using System.IO;


namespace JobManager.CmdTools
{
    public interface IXmlSerializableObject
    {
        void SerializeTo(string xmlFileDPNE);
    }

    public class XmlSerializableObject<T> : IXmlSerializableObject where T : new()
    {
        public XmlSerializableObject()
        { }

        /// <summary>
        /// FileMode.Create replaces any existing file at the path. The instance must actually be a
        /// T, because the serializer is built for typeof(T).
        /// </summary>
        public void SerializeTo(string xmlFileDPNE)
        {
            XmlSerializer xs = new XmlSerializer(typeof(T));
            using (FileStream fs = File.Open(xmlFileDPNE, FileMode.Create, FileAccess.Write))
            {
                xs.Serialize(fs, this);
            }
        }

        /// <summary>
        /// Protected, so it is reached only through the static wrappers in derived classes. The
        /// file must exist, because FileMode.Open is used.
        /// </summary>
        protected static T DeseializeFrom(string xmlFileDPNE)
        {
            XmlSerializer xs = new XmlSerializer(typeof(T));
            using (FileStream fs = File.Open(xmlFileDPNE, FileMode.Open, FileAccess.Read))
            {
                return (T)xs.Deserialize(fs);
            }
        }
    }
}
