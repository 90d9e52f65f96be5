/*
 * Gives each test its own new empty folder under the system temp path, named by a fresh GUID.
 */
using System;
using System.IO;

namespace JobManager.Tests
{
    static class TestFiles
    {
        public static string NewDir()
        {
            string dir = Path.Combine(Path.GetTempPath(), "JobManagerTests", Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(dir);
            return dir;
        }
    }
}
