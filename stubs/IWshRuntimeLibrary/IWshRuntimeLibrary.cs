// Stands in for the Windows Script Host object model (IWshRuntimeLibrary: WshShellClass.CreateShortcut, IWshShortcut):
// a shortcut is a small text file, "TargetPath|WorkingDirectory|Description|IconLocation", read back by CreateShortcut.
using System.IO;

namespace IWshRuntimeLibrary
{
    public interface IWshShortcut
    {
        string FullName { get; }
        string TargetPath { get; set; }
        string WorkingDirectory { get; set; }
        string Description { get; set; }
        string IconLocation { get; set; }
        void Save();
    }

    public class WshShellClass
    {
        public object CreateShortcut(string PathLink) => new Shortcut(PathLink);

        private class Shortcut : IWshShortcut
        {
            public Shortcut(string path)
            {
                FullName = path;
                var parts = File.Exists(path) ? File.ReadAllText(path).Split('|') : new string[0];
                string Part(int i) => i < parts.Length ? parts[i] : "";
                TargetPath = Part(0); WorkingDirectory = Part(1); Description = Part(2); IconLocation = Part(3);
            }
            public string FullName { get; }
            public string TargetPath { get; set; }
            public string WorkingDirectory { get; set; }
            public string Description { get; set; }
            public string IconLocation { get; set; }
            /// <summary>
            /// Writes the four fields as pipe-separated text, where Windows Script Host writes a
            /// binary .lnk shell link.
            /// </summary>
            public void Save() => File.WriteAllText(FullName, string.Join("|", TargetPath, WorkingDirectory, Description, IconLocation));
        }
    }
}
