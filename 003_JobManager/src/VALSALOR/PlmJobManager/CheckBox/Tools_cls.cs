/*
 * Loads two XML files and walks both trees from the root in step, collecting one text line per
 * difference in attributes, leaf text and child elements. The lines sit between a header built
 * from SettingsReport_Obj and a footer with their count. Compair prints that report and can also
 * save it beside file 2. Child elements are paired by name and by position among same-named
 * siblings. So moving differently named elements around gives no difference, but swapping two
 * same-named ones does.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using System.Xml.Linq;
using VALSALOR.Tools;

namespace VALSALOR.PlmJobManager.CheckBox
{
    /// <summary>
    /// Compares two CheckBox XML files (CB1, CB2) element by element and attribute by attribute.
    /// </summary>
    public class Tools_cls
    {
        Settings_cls Settings_Obj;
        SettingsReport_cls SettingsReport_Obj;

        public Tools_cls(Settings_cls settings, SettingsReport_cls settingsReport)
        {
            Settings_Obj = settings;
            SettingsReport_Obj = settingsReport;
        }

        public Tools_cls(string settingsFile_DPNE)
            : this(new JF_ObjectSerialization_cls().ReadFromXML_DPNE<Settings_cls>(settingsFile_DPNE), new SettingsReport_cls())
        { }

        /// <summary>
        /// Writes the report to the console and, with writeDifFile, beside file 2 as
        /// "&lt;file 2's name&gt;_&lt;file 1's name after its last '_'&gt;_CBDif.txt".
        /// </summary>
        public void Compair(string file1_DPNE, string file2_DPNE, bool writeDifFile)
        {
            string report = CompairAndReturnResultString(file1_DPNE, file2_DPNE);
            Console.WriteLine(report);
            if (writeDifFile)
            {
                string file1_N = JF_ToolsFile.ParsePath_N(file1_DPNE);
                // Example: file 1 door_#CB1.xml and file 2 door_#CB2.xml give door_#CB2 + "_" +
                // #CB1 + "_CBDif.txt", which is door_#CB2_#CB1_CBDif.txt. With no '_' in file 1's
                // name, LastIndexOf is -1 and its whole name is used.
                string dif_NE = JF_ToolsFile.ParsePath_N(file2_DPNE) + "_" +
                    file1_N.Substring(file1_N.LastIndexOf('_') + 1) + "_CBDif.txt";
                File.WriteAllText(Path.Combine(JF_ToolsFile.ParsePath_DP(file2_DPNE), dif_NE), report);
            }
        }

        public string CompairAndReturnResultString(string file1_DPNE, string file2_DPNE)
        {
            var report = new StringBuilder();
            report.AppendLine(SettingsReport_Obj.CbReportDesc);
            report.AppendLine("Version: " + SettingsReport_Obj.CbVersionStamp);
            report.AppendLine(string.Format("{0}: {1} [{2}]", Cb1, SettingsReport_Obj.Cb1DescFull, file1_DPNE));
            report.AppendLine(string.Format("{0}: {1} [{2}]", Cb2, SettingsReport_Obj.Cb2DescFull, file2_DPNE));
            report.AppendLine(new string('-', 80));

            XElement root1 = Load(file1_DPNE, Cb1, report);
            XElement root2 = Load(file2_DPNE, Cb2, report);
            // A file that cannot be loaded leaves only the header and the error line; no
            // comparison and no footer follow.
            if (root1 == null || root2 == null) return report.ToString();

            var differences = new List<string>();
            // CompareElements never compares the two names it is given, so a different root name
            // is added after all other differences. The paths still use root 1's name.
            CompareElements(root1, root2, "/" + root1.Name.LocalName, differences);
            if (root1.Name != root2.Name)
            {
                differences.Add(string.Format("changed: / {0}=[{1}] {2}=[{3}]", Cb1, root1.Name, Cb2, root2.Name));
            }
            foreach (string line in differences) report.AppendLine(line);
            report.AppendLine(new string('-', 80));
            // The count is the number of difference lines, so one attribute changed and one added
            // count as two.
            report.AppendLine(differences.Count == 0 ? "No difference found." : differences.Count + " difference(s) found.");
            return report.ToString();
        }

        string Cb1 { get { return Short(SettingsReport_Obj.Cb1DescShort, "CB1"); } }
        string Cb2 { get { return Short(SettingsReport_Obj.Cb2DescShort, "CB2"); } }

        static string Short(string desc, string fallback)
        {
            return string.IsNullOrEmpty(desc) ? fallback : desc;
        }

        /// <summary>
        /// Any read or parse failure, such as a missing file or bad XML, becomes an error line in
        /// the report and a null root instead of an exception.
        /// </summary>
        static XElement Load(string file_DPNE, string cb, StringBuilder report)
        {
            try
            {
                return XDocument.Load(file_DPNE).Root;
            }
            catch (Exception ex)
            {
                report.AppendLine(string.Format("Err: can not read {0} file [{1}]: {2}", cb, file_DPNE, ex.Message));
                return null;
            }
        }

        /// <summary>
        /// The n-th child of a name in CB1 is compared with the n-th child of that name in CB2.
        /// </summary>
        void CompareElements(XElement e1, XElement e2, string path, List<string> differences)
        {
            foreach (XAttribute a1 in e1.Attributes())
            {
                XAttribute a2 = e2.Attribute(a1.Name);
                if (a2 == null) differences.Add(string.Format("only in {0}: {1}/@{2}=[{3}]", Cb1, path, a1.Name, a1.Value));
                else if (a1.Value != a2.Value)
                    differences.Add(string.Format("changed: {0}/@{1} {2}=[{3}] {4}=[{5}]", path, a1.Name, Cb1, a1.Value, Cb2, a2.Value));
            }
            foreach (XAttribute a2 in e2.Attributes().Where(a => e1.Attribute(a.Name) == null))
            {
                differences.Add(string.Format("only in {0}: {1}/@{2}=[{3}]", Cb2, path, a2.Name, a2.Value));
            }
            // Text is compared only when both elements are leaves. An element with children
            // compares its children instead, so text mixed in beside child elements is not
            // compared.
            if (!e1.HasElements && !e2.HasElements && e1.Value != e2.Value)
            {
                differences.Add(string.Format("changed: {0} {1}=[{2}] {3}=[{4}]", path, Cb1, e1.Value, Cb2, e2.Value));
            }

            // children2 starts as all children of e2 and loses each one that gets paired, so what
            // remains afterwards has no partner in e1.
            var children2 = e2.Elements().ToList();
            foreach (XElement c1 in e1.Elements())
            {
                // Example: for the second <Part> among its siblings, index is 1. It pairs with the
                // second <Part> of e2, and its path ends in Part[2]. Positions count only
                // same-named siblings.
                int index = c1.ElementsBeforeSelf(c1.Name).Count();
                XElement c2 = e2.Elements(c1.Name).ElementAtOrDefault(index);
                string childPath = string.Format("{0}/{1}[{2}]", path, c1.Name.LocalName, index + 1);
                if (c2 == null) differences.Add(string.Format("only in {0}: {1}", Cb1, childPath));
                else
                {
                    children2.Remove(c2);
                    CompareElements(c1, c2, childPath, differences);
                }
            }
            foreach (XElement c2 in children2)
            {
                // The position is counted in e2's own sibling order, so the path names where the
                // element sits in CB2.
                differences.Add(string.Format("only in {0}: {1}/{2}[{3}]", Cb2, path, c2.Name.LocalName, c2.ElementsBeforeSelf(c2.Name).Count() + 1));
            }
        }
    }
}
