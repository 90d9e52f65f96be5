using System;
using System.IO;
using System.Xml.Serialization;

namespace VALSALOR.Tools
{
    /// <summary>
    /// Reads and writes objects as XML files; a file of another shape throws on reading.
    /// </summary>
    public class JF_ObjectSerialization_cls
    {
        public T ReadFromXML_DPNE<T>(String file_DPNE)
        {
            using (var stream = File.OpenRead(file_DPNE))
            {
                return (T)new XmlSerializer(typeof(T)).Deserialize(stream);
            }
        }

        public void WriteToXML_DPNE(Object obj, String file_DPNE)
        {
            using (var stream = File.Create(file_DPNE))
            {
                new XmlSerializer(obj.GetType()).Serialize(stream, obj);
            }
        }
    }
}
