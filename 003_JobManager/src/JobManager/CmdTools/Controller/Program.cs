/*
 * Parses the command line once and builds the global arguments from it. Main_cls then gets both
 * the parsed arguments and that global set, and its MainExecute result decides the exit code: 0
 * when the result is OK, otherwise 1 after the error message is printed.
 */
using VALSALOR.Tools.CLA;
using JobManager.CmdTools.Contracts;
using JobManager.CmdTools.TcDataSync_2012_02;

namespace JobManager.CmdTools.Controller
{
    /// <summary>
    /// The global arguments: -JobRoot_DP, the job's root folder.
    /// </summary>
    public class CLAGlobal_cls : CLA_Base_cls, ICLAGlobal
    {
        public CLAGlobal_cls(CommandLineArguments commandlineArguments)
        {
            // ApplCLAs_Parse takes the object by ref as object, so this is put into a local first.
            // Only JobRoot_DP carries a Param attribute here, so hasAnyValideArguments is true
            // only when -JobRoot_DP was given.
            object thisObj = this;
            hasAnyValideArguments = VALSALOR.Tools.CLA.Tools.ApplCLAs_Parse(commandlineArguments, ref thisObj);
        }

        [VALSALOR.Tools.CLA.Tools.Param("", "-JobRoot_DP \"%JobRoot_DP%\"", "#Doc: folder holding JobData1ToProcess.xml")]
        public string JobRoot_DP { get; set; }
    }

    public static class Program
    {
        public static int Main(string[] args)
        {
            var arguments = new CommandLineArguments(args);
            var claGlobal = new CLAGlobal_cls(arguments);
            ICmdTool cmdTool = new Main_cls(new CLAs_cls(arguments, claGlobal), claGlobal);
            var result = cmdTool.MainExecute();
            if (result.ResultIsEverythingOk) return 0;
            Tools.PrintMsg(Tools.PrintType_enum.DoPrint, result.ErrMsg, true);
            return 1;
        }
    }
}
