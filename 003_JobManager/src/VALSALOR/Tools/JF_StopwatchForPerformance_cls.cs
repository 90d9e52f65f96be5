/*
 * Marked obsolete; it only passes its name on to the JF_Stopwatch_cls constructor.
 */
using System;

namespace VALSALOR.Tools
{
	[System.Obsolete("Methode ist veraltet bitte ersetzen durch: JF_Stopwatch_cls")]
    public class JF_StopwatchForPerformance_cls : JF_Stopwatch_cls
    {
        public JF_StopwatchForPerformance_cls(String NameIn)
            : base(NameIn) {}
    }
}
