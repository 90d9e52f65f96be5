/*
 * A fixed version stamp string, read through a static property without an instance.
 */
namespace VALSALOR.PlmJobManager.CheckBox
{
    public class CBTools_2012_05_Main_VersionStamp
    {
        public static string VersionStampStatic { get { return "(V2012-05-15.01/A.Doe)"; } }
    }
}
