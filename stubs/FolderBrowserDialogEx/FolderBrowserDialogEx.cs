// Stands in for Ionic.Utils.FolderBrowserDialogEx (SelectedPath, ShowNewFolderButton, ShowBothFilesAndFolders, ShowDialog): opens the WinForms folder browser, or a file dialog when files may be picked too.
using System.ComponentModel;
using System.Windows.Forms;

namespace Ionic.Utils
{
    public class FolderBrowserDialogEx : Component
    {
        public string SelectedPath { get; set; } = "";
        public bool ShowNewFolderButton { get; set; } = true;
        /// <summary>True lets the user pick a file as well as a folder.</summary>
        public bool ShowBothFilesAndFolders { get; set; }
        public string Description { get; set; } = "";

        public DialogResult ShowDialog() => ShowDialog(null);

        public DialogResult ShowDialog(IWin32Window owner)
        {
            if (ShowBothFilesAndFolders)
            {
                // A file dialog that also accepts the folder it stands in ("folder" as the file name).
                using (var d = new OpenFileDialog { CheckFileExists = false, ValidateNames = false, FileName = "folder", Title = Description })
                {
                    if (SelectedPath != "") d.InitialDirectory = SelectedPath;
                    var r = owner == null ? d.ShowDialog() : d.ShowDialog(owner);
                    if (r == DialogResult.OK)
                        SelectedPath = System.IO.File.Exists(d.FileName) ? d.FileName : System.IO.Path.GetDirectoryName(d.FileName);
                    return r;
                }
            }
            using (var d = new FolderBrowserDialog { ShowNewFolderButton = ShowNewFolderButton, SelectedPath = SelectedPath, Description = Description })
            {
                var r = owner == null ? d.ShowDialog() : d.ShowDialog(owner);
                if (r == DialogResult.OK) SelectedPath = d.SelectedPath;
                return r;
            }
        }
    }
}
