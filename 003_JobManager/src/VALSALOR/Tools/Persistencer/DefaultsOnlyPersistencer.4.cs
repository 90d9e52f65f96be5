using System;

namespace VALSALOR.Tools.Persistencer
{
    /// <summary>
    /// Stores nothing: loads return null and saves are discarded, so only defaults ever apply.
    /// </summary>
    public class DefaultsOnlyPersistencer<t> : Persistencer<t>
    {
        public DefaultsOnlyPersistencer() { }

        public override byte[] LoadValue(string valueName)
        {
            return null;
        }

        public override Uri PersistenceURI
        {
            get { return _persistenceURI; }
            set { _persistenceURI = value; }
        }

        public override void SaveValue(string valueName, byte[] value)
        {
        }
    }
}
