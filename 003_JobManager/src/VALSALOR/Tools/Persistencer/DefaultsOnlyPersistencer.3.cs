using System;


namespace VALSALOR.Tools.Persistencer
{
	/// <summary>
	/// Persistencer that never stores anything, so callers always fall back to their default
	/// values.
	/// </summary>
	public class DefaultsOnlyPersistencer<t> : Persistencer<t>
	{
        public DefaultsOnlyPersistencer() : base()
        {

        }

        #region PersistenceURI
	    public override Uri PersistenceURI 
	    {
		    get { return this._persistenceURI; }
		    set { this._persistenceURI = value; }
	    }
        #endregion PersistenceURI

        /// <summary>
        /// Returning null means there is no stored value, for every name.
        /// </summary>
        public override byte[] LoadValue(string valueName)
		{
		    // no data is available, thus nothing is loaded, means defaults are taken
            return null;
        }

        /// <summary>
        /// Saved values are discarded, so a later load still returns null.
        /// </summary>
        public override void SaveValue(string valueName, byte[] value)
        {
            // do nothing
		}
	}
}
