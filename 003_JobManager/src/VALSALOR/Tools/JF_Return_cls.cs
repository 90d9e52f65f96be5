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

        public void ResetToDefaultValues()
        {
            ErrMsg_enum = JF_ErrHandler_cls.Appl_ErrMsg_Enum.err0000_NoErr;
            ErrMsg = "";
        }
    }
}
