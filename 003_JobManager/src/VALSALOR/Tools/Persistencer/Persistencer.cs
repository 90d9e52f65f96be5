using System;
using VALSALOR.Tools;

namespace VALSALOR.Tools.Persistencer
{
    /// <summary>
    /// The base implementation of a persistent store used internally by PersistentObject.
    /// Can Load and Save string and binary data that has named object owners. To implement
    /// a Persistencer strategy, inherit from this class and implement:
    /// LoadValue, SaveValue, PersistenceURI (read-only)
    /// </summary>
    public abstract class Persistencer<t> : IPersistencer<t>
    {
        /// <summary>
        /// Backing field for PersistenceURI, shared with derived stores.
        /// </summary>
        protected Uri _persistenceURI;

        /// <summary>
        /// Returns the stored bytes for valueName; a derived store may return null when nothing is
        /// stored.
        /// </summary>
        public abstract byte[] LoadValue(string valueName);
 
        public abstract void SaveValue(string valueName, byte[] value);

        /// <summary>
        /// Location of the store, settable by derived classes.
        /// </summary>
        public abstract Uri PersistenceURI {get; set;}
	}
}
