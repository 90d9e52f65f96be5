/*
 * The texts that head a compare report. Every property starts empty, so an unset short description
 * falls back to CB1 or CB2 in Tools_cls.
 */
namespace VALSALOR.PlmJobManager.CheckBox
{
    /// <summary>
    /// The title block of a compare report.
    /// </summary>
    public class SettingsReport_cls
    {
        public string Cb1DescFull { get; set; } = "";
        public string Cb1DescShort { get; set; } = "";
        public string Cb2DescFull { get; set; } = "";
        public string Cb2DescShort { get; set; } = "";
        public string CbReportDesc { get; set; } = "";
        public string CbVersionStamp { get; set; } = "";
    }
}
