using VALSALOR.Tools;
using VALSALOR.Tools.CLA;

namespace JobManager.CmdTools.Contracts
{
    /// <summary>
    /// A command tool: its name, version and arguments, and the action they choose.
    /// </summary>
    public interface ICmdTool
    {
        string VersionStamp { get; }
        string CmdToolName { get; }
        CLA_Base_cls LocalCLAs { get; }
        JF_Return_cls MainExecute();
    }

    /// <summary>
    /// Arguments every command tool gets: the job's root folder.
    /// </summary>
    public interface ICLAGlobal
    {
        string JobRoot_DP { get; }
    }
}
