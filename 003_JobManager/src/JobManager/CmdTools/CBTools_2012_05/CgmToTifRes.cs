/*
 * Holds two path strings, one for a TIF and one for a CGM, as a plain settable object with no
 * validation.
 */
namespace JobManager.CmdTools.CBTools_2012_05
{
    public class CgmToTifRes
    {
        string _tif_DPNE;
        string _cgm_DPNE;

        /// <summary>
        /// Both paths stay null until their setters are called.
        /// </summary>
        public CgmToTifRes()
        { }

        public string tif_DPNE
        {
            get { return _tif_DPNE; }
            set { _tif_DPNE = value; }
        }
        public string cgm_DPNE
        {
            get { return _cgm_DPNE; }
            set { _cgm_DPNE = value; }
        }
    }
}
