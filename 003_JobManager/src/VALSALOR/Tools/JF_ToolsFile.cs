/*
 * Splits file paths into folder, name and extension through System.IO.Path and creates folders. It
 * also wraps a text file as a list of lines that can be read, extended and written. DirCreate and
 * the file reads and writes do not throw; they record failures in a JF_Return_cls, with the path
 * as info.
 */
using System;
using System.Collections.Generic;
using System.IO;

namespace VALSALOR.Tools
{
    /// <summary>
    /// Path parts (DP folder, NE name with extension, N name, E extension with its dot) and
    /// text files read and written as a list of lines.
    /// </summary>
    public static class JF_ToolsFile
    {
        public static String ParsePath_DP(String file_DPNE)
        {
            // Example: for jobs/a.xml the four parsers give jobs, a.xml, a and .xml.
            return Path.GetDirectoryName(file_DPNE);
        }

        public static String ParsePath_NE(String file_DPNE)
        {
            return Path.GetFileName(file_DPNE);
        }

        public static String ParsePath_N(String file_DPNE)
        {
            return Path.GetFileNameWithoutExtension(file_DPNE);
        }

        public static String ParsePath_E(String file_DPNE)
        {
            return Path.GetExtension(file_DPNE);
        }

        public static JF_Return_cls DirCreate(String dir_DP)
        {
            var result = new JF_Return_cls();
            try
            {
                // An empty folder string is skipped and counts as success, because
                // Directory.CreateDirectory throws on it. A folder that already exists is no error
                // either.
                if (dir_DP != "") Directory.CreateDirectory(dir_DP);
            }
            catch (Exception ex)
            {
                result.SetException(ex, dir_DP);
            }
            return result;
        }

        public class FileDef_cls
        {
            public String File_DP { get; set; }
            public String File_NE { get; set; }
        }

        public class JF_FileProcessing_cls
        {
            public JF_FileProcessing_cls(String file_DPNE)
            {
                // The path is stored in two parts, and File_DPNE rebuilds it for each read or
                // write.
                FileDef = new FileDef_cls { File_DP = ParsePath_DP(file_DPNE), File_NE = ParsePath_NE(file_DPNE) };
                ListOfString = new List<String>();
                Result = new JF_Return_cls();
            }

            public FileDef_cls FileDef { get; private set; }
            public List<String> ListOfString { get; private set; }
            public JF_Return_cls Result { get; private set; }

            String File_DPNE { get { return Path.Combine(FileDef.File_DP, FileDef.File_NE); } }

            public void ListOfString_AddString(String line)
            {
                ListOfString.Add(line);
            }

            public void FileReadAllText()
            {
                // Result is replaced at the start of each read or write, so it reflects only the
                // last operation.
                Result = new JF_Return_cls();
                try
                {
                    // If the read fails, the lines from before are kept.
                    ListOfString = new List<String>(File.ReadAllLines(File_DPNE));
                }
                catch (Exception ex)
                {
                    Result.SetException(ex, File_DPNE);
                }
            }

            public void FileWriteAllText(bool append)
            {
                Result = new JF_Return_cls();
                try
                {
                    // With append false the file is replaced; with true the lines go at its end. A
                    // missing file is created either way, but a missing folder fails and is
                    // recorded in Result.
                    using (var writer = new StreamWriter(File_DPNE, append))
                    {
                        foreach (String line in ListOfString) writer.WriteLine(line);
                    }
                }
                catch (Exception ex)
                {
                    Result.SetException(ex, File_DPNE);
                }
            }
        }
    }
}
