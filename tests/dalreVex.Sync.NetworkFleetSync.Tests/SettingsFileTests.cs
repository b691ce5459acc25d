/*
 * Runs the built sync program under mono as a child process and checks what it prints. With no
 * settings file, it must create one holding a single Job row; with two Job rows, it must refuse to
 * go on. The test saves any settings file already present and restores it afterwards. It then
 * removes only the log files and empty folders that the runs added.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Xml.Linq;
using Xunit;

namespace dalreVex.Sync.NetworkFleetSync.Tests
{
    public class SettingsFileTests
    {
        static string Run()
        {
            string dir = AppDomain.CurrentDomain.BaseDirectory;
            // Walks up from the test's base folder until it finds a folder that holds
            // bin/dalreVex.Sync.NetworkFleetSync.exe.
            while (!File.Exists(Path.Combine(dir, "bin", "dalreVex.Sync.NetworkFleetSync.exe")))
                dir = Path.GetDirectoryName(dir.TrimEnd(Path.DirectorySeparatorChar));
            var psi = new ProcessStartInfo("mono", "\"" + Path.Combine(dir, "bin", "dalreVex.Sync.NetworkFleetSync.exe") + "\"")
            { UseShellExecute = false, RedirectStandardInput = true, RedirectStandardOutput = true };
            using (var p = Process.Start(psi))
            {
                // Closing input at once means any console read in the program gets end of input
                // instead of waiting.
                p.StandardInput.Close();
                // Output is read to the end before waiting, so the child cannot stall on a full
                // output pipe. The wait is then capped at 60 seconds.
                string output = p.StandardOutput.ReadToEnd();
                p.WaitForExit(60000);
                return output;
            }
        }

        [Fact]
        public void SeedsAMissingFileAndRefusesTwoJobRows()
        {
            // The program's own path: <common app data>/dalreVex/Sync And Save/NetworkfleetSync.xml.
            string top = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "dalreVex");
            string folder = Path.Combine(top, "Sync And Save");
            string file = Path.Combine(folder, "NetworkfleetSync.xml");
            // Everything under the top folder before the runs is listed, so cleanup can tell the
            // runs' own files and folders apart from older ones.
            var before = Directory.Exists(top) ? Directory.GetFileSystemEntries(top, "*", SearchOption.AllDirectories).ToList() : new System.Collections.Generic.List<string>();
            if (Directory.Exists(top)) before.Add(top);
            string saved = File.Exists(file) ? File.ReadAllText(file) : null;
            try
            {
                if (saved != null) File.Delete(file);
                Assert.Contains("New file created at " + file, Run());
                var doc = XDocument.Load(file);
                var job = Assert.Single(doc.Root.Elements("Job"));
                Assert.Equal("MyTable", (string)job.Element("SqlTable"));

                // new XElement(job) copies the element, so the saved file holds two identical Job
                // rows.
                doc.Root.Add(new XElement(job));
                doc.Save(file);
                Assert.Contains("There should only be one record", Run());
            }
            finally
            {
                if (saved != null) File.WriteAllText(file, saved);
                else if (File.Exists(file)) File.Delete(file);
                // The runs' own log files and folders go too; what was there before stays.
                if (Directory.Exists(top))
                {
                    foreach (var log in Directory.GetFiles(top, "dalreVex.Sync.NetworkFleetSync_*", SearchOption.AllDirectories).Except(before)) File.Delete(log);
                    // Sorting by longest path first puts child folders before their parents, so a
                    // parent emptied by deleting its children can go in the same pass.
                    foreach (var d in Directory.GetDirectories(top, "*", SearchOption.AllDirectories).Concat(new[] { top }).Except(before).OrderByDescending(d => d.Length))
                        if (!Directory.EnumerateFileSystemEntries(d).Any()) Directory.Delete(d);
                }
            }
        }
    }
}
