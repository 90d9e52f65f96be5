using System;
using System.Collections.Generic;

namespace VALSALOR.Tools.CLA
{
    /// <summary>
    /// The program's arguments as "-Name value" pairs; names are matched without case.
    /// </summary>
    public class CommandLineArguments
    {
        readonly Dictionary<string, string> Values_Obj = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);

        public CommandLineArguments(string[] args)
        {
            for (int i = 0; i < args.Length; i++)
            {
                if (args[i].StartsWith("-"))
                {
                    bool hasValue = i + 1 < args.Length && !args[i + 1].StartsWith("-");
                    Values_Obj[args[i].Substring(1)] = hasValue ? args[++i] : "";
                }
            }
        }

        public bool TryGetValue(string name, out string value)
        {
            return Values_Obj.TryGetValue(name, out value);
        }
    }

    public class CLA_Base_cls
    {
        public bool hasAnyValideArguments;
    }

    public static class Tools
    {
        /// <summary>
        /// Marks a property that an argument "-PropertyName value" sets.
        /// </summary>
        [AttributeUsage(AttributeTargets.Property)]
        public class ParamAttribute : Attribute
        {
            public ParamAttribute(string defaultValue, string usage, string doc)
            {
                DefaultValue = defaultValue;
                Usage = usage;
                Doc = doc;
            }

            public string DefaultValue { get; private set; }
            public string Usage { get; private set; }
            public string Doc { get; private set; }
        }

        /// <summary>
        /// Sets each Param property of obj from its argument, or to the Param's default when the
        /// argument is absent; returns whether any was given.
        /// </summary>
        public static bool ApplCLAs_Parse(CommandLineArguments arguments, ref object obj)
        {
            bool anyGiven = false;
            foreach (var property in obj.GetType().GetProperties())
            {
                var param = (ParamAttribute)Attribute.GetCustomAttribute(property, typeof(ParamAttribute));
                if (param == null) continue;
                string value;
                bool given = arguments.TryGetValue(property.Name, out value);
                property.SetValue(obj, given ? value : param.DefaultValue, null);
                anyGiven |= given;
            }
            return anyGiven;
        }
    }
}
