using System;
using System.Diagnostics;

namespace VALSALOR.Tools
{
    /// <summary>
    /// A stopwatch that carries the name of what it measures.
    /// </summary>
    public class JF_Stopwatch_cls : Stopwatch
    {
        public JF_Stopwatch_cls(String NameIn)
        {
            Name = NameIn;
        }

        public String Name { get; private set; }
    }
}
