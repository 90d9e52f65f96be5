/*
 * Keeps a running result on an ObjectProcessData_cls. The code is the worst severity seen so far,
 * stored as a numeric string, and the message is a trail of "[step:CODE]" tags appended in call
 * order.
 */
using System;

using VALSALOR.PlmJobManager.JobServer;

namespace JobManager.CmdTools.LiPEC10Matrix_2012_03.Flows
{
    public class ProcessDataTools
    {
        /// <summary>
        /// The enum values OK=0, WRN=1 and ERR=2 rise with severity, and AddProcessDataResult
        /// relies on that order.
        /// </summary>
        public enum ProcessDataResultCode { OK, WRN, ERR };

        public ProcessDataTools()
        {

        }

        public static void AddProcessDataResult(ObjectProcessData_cls processDataObject, ProcessDataResultCode processDataResultCode, string stepShortName)
        {
            int processResultCodeNumeric = ProcessDataTools.GetProcessDataResultCode(processDataObject);

            processDataObject.ProcessResultCode = processResultCodeNumeric.ToString();
            // The stored code only ever rises. An ERR stays ERR even when a later step reports OK.
            if (((int)processDataResultCode) > processResultCodeNumeric)
            {
                processDataObject.ProcessResultCode = ((int)processDataResultCode).ToString();
            }


            // For example, a message "[Ck:OK]" with an ERR from step "Rf" becomes
            // "[Ck:OK][Rf:ERR]" and the code becomes "2".
            processDataObject.ProcessResultMsg = string.Format("{0}[{1}:{2}]", processDataObject.ProcessResultMsg, stepShortName, processDataResultCode.ToString().ToUpper());
        }

        /// <summary>
        /// A missing or non-numeric code reads as 0, the same as OK.
        /// </summary>
        public static int GetProcessDataResultCode(ObjectProcessData_cls processDataObject)
        {
            int processResultCodeNumeric = 0;

            if (int.TryParse(processDataObject.ProcessResultCode, out processResultCodeNumeric))
            {
                return processResultCodeNumeric;
            }
            else
            {
                return 0;
            }

        }
    }
}
