/*
 * Reads a histogram text file, takes the black and white pixel counts from it, and writes them as
 * batch-style "set" lines to a result file. Set HistoFile_DPNE and CmdResultFile_DPNE before
 * calling HistoParseResults. The method also works out the black share in parts per million. Its
 * return code reports the outcome: 0 when counts were found, 1 when their sum is zero, 2 when
 * reading or parsing threw, and 4 is added if the result file could not be written.
 */
using System;
using System.Text;
using VALSALOR.Tools;

namespace JobManager.CmdTools.CBTools_2012_05
{
    public class PictureDif_Parse_HistoryResult_cls
    {
        #region Constructors & ResetToDefaultValue
        public PictureDif_Parse_HistoryResult_cls()
        {
            ResetToDefaultValue();
        }
        /// <summary>
        /// Only clears the last exception; the two file paths keep their values between runs.
        /// </summary>
        public void ResetToDefaultValue()
        {
            LastActionExeption = null;
        }
        #endregion
        #region Properties
        private String _CmdResultFile_DPNE;
        public String CmdResultFile_DPNE
        {
            get { return _CmdResultFile_DPNE; }
            set { _CmdResultFile_DPNE = value; }
        }
        private String _HistoFile_DPNE;
        public String HistoFile_DPNE
        {
            get { return _HistoFile_DPNE; }
            set { _HistoFile_DPNE = value; }
        }
        private Exception _LastActionExeption;
        public Exception LastActionExeption
        {
            get { return _LastActionExeption; }
            set { _LastActionExeption = value; }
        }
        #endregion
        #region Exec

        public int HistoParseResults()
        {
            // Clears any exception left over from an earlier call, so LastActionExeption only
            // describes this run.
            ResetToDefaultValue();
            Int64 HistoBlackPoints = 0;
            Int64 HistoWhitePoints = 0;
            Int64 HistoSum = 0;
            Int64 HistoPPm = 0;
            String CmdResultFile_CntLines = "";
            Int32 RunResultCode = 0;
            try
            {
                String InfoIn;
                InfoIn = JobManager.CmdTools.My.MyProject.Computer.FileSystem.ReadAllText(HistoFile_DPNE);
                // Each text piece is checked for the black and white markers, and a later match
                // overwrites an earlier one.
                foreach (String Line in InfoIn.Split(new String[] { "\r\n" }, StringSplitOptions.None))
                {
                    // The count comes before the first colon, so SubStr[0] holds it, for example
                    // "2772" from "2772: (  0,  0,  0) #000000 black".
                    String[] SubStr = Line.Trim().Split(':');
                    if (Line.Trim().EndsWith("#000000 black") && SubStr.Length > 0)
                    {
                        // Text that is not a number throws here, which leads to the catch block
                        // and code 2.
                        HistoBlackPoints = Microsoft.VisualBasic.CompilerServices.Conversions.ToLong(SubStr[0].Trim());
                    }
                    if (Line.Trim().EndsWith("#FFFFFF white") && SubStr.Length > 0)
                    {
                        HistoWhitePoints = Microsoft.VisualBasic.CompilerServices.Conversions.ToLong(SubStr[0].Trim());
                    }
                    // Scanning stops early only once both counts are non-zero; if either stays 0,
                    // the whole file is read.
                    if (HistoBlackPoints > 0 && HistoWhitePoints > 0)
                    {
                        break;
                    }
                }
                // The checked arithmetic here and below turns overflow into an exception, which
                // also ends in code 2.
                HistoSum = checked(HistoBlackPoints + HistoWhitePoints);
                if (HistoSum > 0)
                {
                    // Example: 2772 black and 17421464 white give a sum of 17424236; 2772000000 /
                    // 17424236 ≈ 159.09, which rounds to 159.
                    HistoPPm = (Int64)Math.Round((Double)checked(HistoBlackPoints * 1000000) / HistoSum);
                }
                else
                {
                    HistoPPm = 0;
                }
                CmdResultFile_CntLines = "set HistoBlackPoints=" + HistoBlackPoints.ToString() + "\r\n";
                CmdResultFile_CntLines += "set HistoWhitePoints=" + HistoWhitePoints.ToString() + "\r\n";
                CmdResultFile_CntLines += "set HistoSum=" + HistoSum.ToString() + "\r\n";
                CmdResultFile_CntLines += "set HistoPPm=" + HistoPPm.ToString() + "\r\n";
                if (HistoSum > 0)
                {
                    RunResultCode = 0;
                    CmdResultFile_CntLines += "set RunResultCode=" + RunResultCode.ToString() + "\r\n";
                    CmdResultFile_CntLines += "set RunResultMesseage=OK";
                }
                else
                {
                    // When neither count was found, nothing failed, but the code is 1 and the
                    // message gives a hint about the expected lines.
                    RunResultCode += 1;
                    CmdResultFile_CntLines += "set RunResultCode=" + RunResultCode.ToString() + "\r\n";
                    CmdResultFile_CntLines += "set RunResultMesseage=Err:Sum of Black/Withe Points=0: Hint: [maybe wrong file must contain line:'   2772: (  0,  0,  0) #000000 black' and or line:'17421464: (255,255,255) #FFFFFF white']";
                }
            }
            catch (Exception ex)
            {
                LastActionExeption = ex;
                // Every value line is filled with "EXP" instead, so the result file still has
                // every variable set.
                RunResultCode += 2;
                CmdResultFile_CntLines = "set HistoBlackPoints=EXP:\r\n";
                CmdResultFile_CntLines += "set HistoWhitePoints=EXP:\r\n";
                CmdResultFile_CntLines += "set HistoSum=EXP\r\n";
                CmdResultFile_CntLines += "set HistoPPm=EXP\r\n";
                CmdResultFile_CntLines += "set RunResultCode=EXP" + RunResultCode.ToString() + "\r\n";
                CmdResultFile_CntLines += "set RunResultMesseage=EXP" + ex.Message;
				Console.WriteLine(
					JF_ErrHandler_cls.MyAppl_ExToStr(JF_ErrHandler_cls.Appl_ErrMsg_Enum.err0002_GeneralException, ex, ""));
            }
            // Runs after both branches, so a result file is attempted even after a parse
            // exception. It is overwritten, not appended, and written in code page 1252.
            try
            {
				JobManager.CmdTools.My.MyProject.Computer.FileSystem.WriteAllText(CmdResultFile_DPNE,
															CmdResultFile_CntLines, false, System.Text.Encoding.GetEncoding(1252));
            }
            catch (Exception ex)
            {
                // Adding 4 keeps the earlier code, so 5 or 6 mean a failed parse plus a failed
                // write.
                RunResultCode += 4;
                Console.WriteLine(ex.Message);
            }
            return RunResultCode;
        }
        #endregion
    }
}
