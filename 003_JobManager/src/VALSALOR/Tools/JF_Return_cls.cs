using System;

namespace VALSALOR.Tools
{
    /// <summary>
    /// Result of an action: everything is OK until an error enum is set.
    /// </summary>
    public class JF_Return_cls
    {
        public JF_Return_cls()
        {
            ResetToDefaultValues();
        }

        public JF_ErrHandler_cls.Appl_ErrMsg_Enum ErrMsg_enum { get; set; }
        public String ErrMsg { get; set; }

        public bool ResultIsEverythingOk
        {
            get { return ErrMsg_enum == JF_ErrHandler_cls.Appl_ErrMsg_Enum.err0000_NoErr; }
        }

        /// <summary>
        /// Records an exception as a general error, with info such as the file it concerns.
        /// </summary>
        internal void SetException(Exception ex, String info)
        {
            ErrMsg_enum = JF_ErrHandler_cls.Appl_ErrMsg_Enum.err0002_GeneralException;
            ErrMsg = JF_ErrHandler_cls.MyAppl_ExToStr(ErrMsg_enum, ex, info);
        }

        public void ResetToDefaultValues()
        {
            ErrMsg_enum = JF_ErrHandler_cls.Appl_ErrMsg_Enum.err0000_NoErr;
            ErrMsg = "";
        }
    }
}
