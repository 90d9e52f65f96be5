using System.Collections.Generic;

namespace VALSALOR.PlmJobManager.CheckBox
{
    /// <summary>
    /// Content of a CheckBoxSettings*.xml file: the programs that show the compared files.
    /// </summary>
    public class Settings_cls
    {
        List<CBCmdProgDef_cls> _CBCmdProgDefs = new List<CBCmdProgDef_cls>();
        public List<CBCmdProgDef_cls> CBCmdProgDefs
        {
            get { return _CBCmdProgDefs; }
            set { _CBCmdProgDefs = value ?? new List<CBCmdProgDef_cls>(); }
        }
    }

    /// <summary>
    /// A program, the extensions (";" separated) of the files it takes, its options with the
    /// #File1_DPNE#, #File2_DPNE# ... and #File_DP# placeholders, and its working folder.
    /// </summary>
    public class CBCmdProgDef_cls
    {
        public string CmdProg { get; set; } = "";
        public string Extention { get; set; } = "";
        public string CmdOptions { get; set; } = "";
        public string CmdDefDir { get; set; } = "";
    }
}
