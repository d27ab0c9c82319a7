// Stand-in for the CodePPC helper library (CodePPC.General.Tools.ShellExecute): opens a file or
// program through Process.Start.
using System.Diagnostics;

namespace CodePPC.General
{
    public static class Tools
    {
        /// <summary>Opens the file with the program the system associates with it.</summary>
        public static void ShellExecute(string fileName)
        {
            Process.Start(new ProcessStartInfo(fileName) { UseShellExecute = true });
        }
    }
}
