/*
 * Persistencer that stores nothing: LoadValue returns null for every name, SaveValue ignores its
 * data, and PersistenceURI only reads and writes the inherited field.
 */
using System;

namespace VALSALOR.Tools.Persistencer
{
    public class DefaultsOnlyPersistencer<t> : Persistencer<t>
    {
        public DefaultsOnlyPersistencer() : base() { }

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
