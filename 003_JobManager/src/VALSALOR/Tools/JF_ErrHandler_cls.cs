using System;

namespace VALSALOR.Tools
{
    public class JF_ErrHandler_cls
    {
        public enum Appl_ErrMsg_Enum
        {
            err0000_NoErr = 0,
            err0001_NotSpec = 1,
            err0002_GeneralException = 2,
        }

        /// <summary>
        /// One text for the console: the error, the exception's message and the extra info.
        /// </summary>
        public static String MyAppl_ExToStr(Appl_ErrMsg_Enum errMsg, Exception ex, String info)
        {
            return String.Format("Err:[{0}] {1} {2}", errMsg, ex == null ? "" : ex.Message, info).Trim();
        }
    }
}
