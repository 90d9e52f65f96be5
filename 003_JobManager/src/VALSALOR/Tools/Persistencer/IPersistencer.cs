using System;

namespace VALSALOR.Tools.Persistencer
{
    /// <summary>
    /// A store of named binary values.
    /// </summary>
    public interface IPersistencer<t>
    {
        byte[] LoadValue(string valueName);
        void SaveValue(string valueName, byte[] value);
        Uri PersistenceURI { get; set; }
    }
}
