using System;

namespace VALSALOR.Tools.Persistencer
{
    public class DefaultsOnlyPersistencer<t> : Persistencer<t>
    {
        public DefaultsOnlyPersistencer()
        {
        }

        /// <summary>
        /// Always returns null, so every read finds no stored value and the caller falls back to
        /// defaults.
        /// </summary>
        public override byte[] LoadValue(string valueName)
        {
            return null;
        }

        public override Uri PersistenceURI
        {
            get
            {
                return _persistenceURI;
            }
            set
            {
                _persistenceURI = value;
            }
        }

        /// <summary>
        /// Discards the value, so nothing saved here is ever read back.
        /// </summary>
        public override void SaveValue(string valueName, byte[] value)
        {
            return;
        }
    }
}
