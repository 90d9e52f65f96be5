using System;
using VALSALOR.Tools;

namespace VALSALOR.Tools.Persistencer
{
	/// <summary>
	/// Summary description for DefaultsOnlyPersistencer.
	/// </summary>
	public class DefaultsOnlyPersistencer<t> : Persistencer<t>
	{
		public DefaultsOnlyPersistencer()
		{
		}

		/// <summary>
		/// Always null, so callers fall back to their defaults.
		/// </summary>
		public override byte[] LoadValue(string valueName)
		{
			return null;
		}

		public override System.Uri PersistenceURI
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
		/// Discards the value; nothing is kept between loads.
		/// </summary>
		public override void SaveValue(string valueName, byte[] value)
		{
		}

     

    }
}
