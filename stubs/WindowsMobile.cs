// Stand-in for Microsoft.WindowsMobile.Forms.CameraCaptureDialog (the Windows Mobile camera).
// There is no camera here: the dialog asks for an existing picture file and copies it to
// InitialDirectory\DefaultFileName, as the camera would have saved the shot there.
// If the environment variable CAMERA_PICTURE_FILE names an existing file, that file is taken
// without asking (for unattended runs).
using System;
using System.ComponentModel;
using System.IO;
using System.Windows.Forms;

namespace Microsoft.WindowsMobile.Forms
{
    public enum CameraCaptureMode { Still, VideoOnly, VideoWithAudio }

    public enum CameraCaptureStillQuality { Default, Low, Normal, High }

    public class CameraCaptureDialog : Component
    {
        public const string PictureFileVariable = "CAMERA_PICTURE_FILE";

        public string InitialDirectory { get; set; } = "";
        public string DefaultFileName { get; set; } = "";
        public CameraCaptureMode Mode { get; set; }
        public CameraCaptureStillQuality StillQuality { get; set; }
        public Form Owner { get; set; }
        public string Title { get; set; } = "";
        /// <summary>Full path of the saved picture after OK.</summary>
        public string FileName { get; private set; } = "";

        public DialogResult ShowDialog()
        {
            string source = Environment.GetEnvironmentVariable(PictureFileVariable);
            if (string.IsNullOrEmpty(source) || !File.Exists(source))
            {
                using (var dialog = new OpenFileDialog())
                {
                    dialog.Title = Title;
                    dialog.Filter = "Images|*.jpg;*.jpeg;*.png;*.bmp;*.gif|All files|*.*";
                    dialog.CheckFileExists = true;
                    if ((Owner == null ? dialog.ShowDialog() : dialog.ShowDialog(Owner)) != DialogResult.OK)
                        return DialogResult.Cancel;
                    source = dialog.FileName;
                }
            }
            string folder = LocalPath(InitialDirectory);
            string name = string.IsNullOrEmpty(DefaultFileName) ? Path.GetFileName(source) : LocalPath(DefaultFileName);
            string target = string.IsNullOrEmpty(folder) ? name : Path.Combine(folder, name);
            string dir = Path.GetDirectoryName(Path.GetFullPath(target));
            Directory.CreateDirectory(dir);
            File.Copy(source, target, true);
            FileName = target;
            return DialogResult.OK;
        }

        /// <summary>Device paths use '\'; on Unix they become '/' paths ("\My Documents\x" -> "/My Documents/x").</summary>
        static string LocalPath(string path)
        {
            if (path == null) return "";
            return Path.DirectorySeparatorChar == '/' ? path.Replace('\\', '/') : path;
        }
    }
}
